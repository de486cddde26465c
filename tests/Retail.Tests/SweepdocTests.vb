Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The sweep of jobs 15-18 (orders, documents and invoicing, the tax agency panel, prints and
''' statistics): each test opens the screen as the main window's OPEN_ method builds it, does its
''' main action and reads what reached stubs/SqlServerStandIn, started on a data folder of the
''' test's own.
''' </summary>
Public Class SweepdocTests
    Inherits Banco

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test here starts from this empty list,
    ''' whatever an earlier test left in the shared field.
    ''' </summary>
    Public Sub New()
        ' what the start loads: no vending machine configured
        Libreria_Impostazioni._VG_VENDING_MACHINES_LISTA = New listsOFVendingMachine
    End Sub

    ''' <summary>
    ''' Job 15, orders (A190, H02): 'NUOVO' with no supplier chosen is refused; with the supplier
    ''' clicked in its grid it creates the order for that supplier, and 'GENERA' runs A195's
    ''' automatic generation on the new order's code, in its four steps.
    ''' </summary>
    <Fact>
    Public Sub Ordini_NuovoOrdineDelFornitore_GenerazioneAutomatica()
        ' The insert answers with order code ORD0000000000012; the generation steps asserted below
        ' must carry that exact code, which proves the code is taken from the insert's output.
        AvviaServer("SP_NEW_ORDINI_SELECT_FORNITORI", Tabella("CODFORNITORE|DENOMINAZIONE", """F001"",""BEVANDE SRL""", """F002"",""PANIFICIO"""),
                    "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI", "{""output"":{""@categoria"":"""",""@percorsoLogista"":"""",""@Fornitore"":"""",""@Articolo"":"""",""@statoInvioNewProdotti"":""0""}}",
                    "SP_NEW_ORDINI_SELECT_IMPO_VARIE_FOR_FORNITORE", "{""output"":{""@decimalacq"":2,""@decimalqta"":0,""@percorsoPDF"":"""",""@ggvendita"":30,""@tipoGgVendita"":false,""@gestioneFocusRicerca"":false," &
                        """@tastoFocus"":0,""@rigaMultipla"":0,""@aumentoPerc"":0,""@onlyNumbers"":false,""@calcoloPrezzi"":0,""@calcoloPrezziPerc"":0,""@abilitaMultiFornitori"":false," &
                        """@rigaMultiplaGestioneQTA"":0,""@disabilitaRicInsNewProdotti"":false,""@selezionaConfByEanSingolo"":false,""@Ordinamento"":0,""@OrdinamentoCrescente"":true}}",
                    "SP_NEW_ORDINI_SELECT_TIPO_ORDINE", "{""results"":[{""columns"":[""ID:tinyint"",""TIPO""],""rows"":[[1,""ORDINE""]]}],""output"":{""@default"":1}}",
                    "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE", "{""output"":{""@totaleOrdine"":0,""@totaleRighe"":0,""@totaleKG"":0,""@totaleOrdineVendita"":0,""@infoDoc"":""""}}",
                    "SP_NEW_ORDINI_INSERT_ORDINE", "{""output"":{""@esito"":true,""@codeordine"":""ORD0000000000012"",""@numeroOrdine"":12}}",
                    "SP_NEW_ORDINI_ABILITA_IMPORTEXPORT", "{""output"":{""@esito"":false}}",
                    "SP_MULTIAZ_READ_SETTINGS", "{""output"":{""@esito"":false}}",
                    "SP_NEW_ORDINI_CHECK_BUGS", "{""output"":{""@esito"":false}}",
                    "SP_INFOSEC_GET_STATO", "{""output"":{""@stato"":true}}")
        ' Set only by the altre callback, once A195's ESEGUI is enabled, so it proves the
        ' generation dialog really opened.
        Dim generazioneAperta As Boolean = False
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                ' Nothing owners and zero arguments, as the main window's OPEN_ method passes
                ' them.
                Using a190 As New A190_New_Ordini(Nothing, Nothing, 0, 0, "", "", 0)
                    a190.Show()
                    a190._bn_nuovoOrdine.PerformClick()
                    ' Checked inside the body, between the two clicks: the first 'NUOVO', with no
                    ' supplier chosen, must have sent no insert.
                    Assert.Empty(Chiamate("SP_NEW_ORDINI_INSERT_ORDINE"))
                    ' the click on the second supplier
                    a190._dgv_fornitori.CurrentCell = a190._dgv_fornitori.Rows(1).Cells("CODFORNITORE")
                    ' Setting CurrentCell raises no mouse event, so the grid's CellMouseUp handler
                    ' is called directly for row 1, column 0, which is the supplier F002.
                    Chiama(a190, "_dgv_griglie_CellMouseUp", a190._dgv_fornitori, New DataGridViewCellMouseEventArgs(0, 1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                    a190._bn_nuovoOrdine.PerformClick()
                    ' Opens A195; its ESEGUI is clicked from altre while this click is still
                    ' running.
                    a190._bnGenera.PerformClick()
                    a190._bnEsci.PerformClick()
                End Using
            End Sub,
            altre:=Sub(f)
                ' ESEGUI, once the dialog can take the click (the button is disabled while it runs)
                If TypeOf f Is A195_New_Ordini_GenerazioneAutomatica AndAlso CType(f, A195_New_Ordini_GenerazioneAutomatica)._bnEsegui.Enabled Then
                    generazioneAperta = True
                    CType(f, A195_New_Ordini_GenerazioneAutomatica)._bnEsegui.PerformClick()
                End If
            End Sub)
        ' Single also proves that only the second 'NUOVO' reached the database.
        Dim ordine As String = Chiamate("SP_NEW_ORDINI_INSERT_ORDINE").Single()
        ' F002 is row 1 of the supplier table answered above, the row that was clicked.
        Assert.Contains("""name"":""@codFornitore"",""type"":""nchar(16)"",""out"":false,""value"":""F002", ordine)
        Assert.Contains("""name"":""@tipoOrdine"",""type"":""tinyint"",""out"":false,""value"":1", ordine)
        Assert.True(generazioneAperta)
        ' Each of these three steps runs once on the new order and its supplier.
        For Each passo As String In {"SP_NEW_ORDINI_GENERAZIONE_CREAZIONE_TABELLE_BASI", "SP_NEW_ORDINI_GENERAZIONE_CALCOLA_QTA_RIORDINO", "SP_NEW_ORDINI_GENERAZIONE_INSERT_PRODOTTI_IN_ORDINE"}
            Dim chiamata As String = Chiamate(passo).Single()
            Assert.Contains("""name"":""@codOrdine"",""type"":""nchar(16)"",""out"":false,""value"":""ORD0000000000012", chiamata)
            Assert.Contains("""value"":""F002", chiamata)
        Next
        ' The fourth step, for composites, is only checked to run exactly once.
        Assert.Single(Chiamate("SP_NEW_ORDINI_GENERAZIONE_GESTIONE_COMPOSTI"))
    End Sub

    ''' <summary>
    ''' Job 15, fast orders (A185, H08): the supplier's button generates its reorder (the settings
    ''' read for the button's id, the order header, the four generation steps on the new order),
    ''' then writes the order's lines to the distributor's spreadsheet, which reads back with the
    ''' lines the database gave.
    ''' </summary>
    <Fact>
    Public Sub OrdiniFast_PulsanteFornitore_OrdineEFoglioDelLogista()
        ' The distributor's folder and file name are private static fields of AppParameters, so
        ' they are set by reflection to a folder under the test's data folder.
        Dim cartellaLogista As String = Path.Combine(_dati, "logista") & Path.DirectorySeparatorChar
        GetType(AppParameters).GetField("_percorsoLogista", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, cartellaLogista)
        GetType(AppParameters).GetField("_nomeFileLogista", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, "ORDINE")
        ' The single row, with id 5, becomes the supplier button that the form names "5".
        AvviaServer("SP_SELECT_FORNITORI_ORDINI_FAST", Tabella("id:bigint|nomePulsante|immagine", "5,""TABACCHI"","""""),
                    "SP_MULTIAZ_READ_SETTINGS", "{""output"":{""@esito"":false}}",
                    "SP_SELECT_FORNITORE_ORDINI_FAST", "{""output"":{""@codfornitore"":""LOGISTA"",""@tiporiordino"":1,""@tipodocumentoStampa"":4,""@nomePulsante"":""TABACCHI""," &
                        """@ggFabbisogno"":7,""@ggStatistica"":30,""@ggArrivo"":2,""@castelletto"":0,""@reintegro"":false,""@tipoStatVendite"":false,""@aumentoPerc"":0," &
                        """@soloCodiciNumerici"":true,""@abilitaStatVendite"":true}}",
                    "SP_NEW_ORDINI_INSERT_ORDINE", "{""output"":{""@esito"":true,""@codeordine"":""ORD0000000000031"",""@numeroOrdine"":31}}",
                    "SP_INFOSEC_GET_STATO", "{""output"":{""@stato"":true}}",
                    "SP_NEW_ORDINI_CHECK_BUGS", "{""output"":{""@esito"":false}}",
                    "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI", "{""output"":{""@categoria"":""TABACCHI"",""@percorsoLogista"":"""",""@Fornitore"":"""",""@Articolo"":"""",""@statoInvioNewProdotti"":""0""}}",
                    "SP_NEW_ORDINI_GET_CORPO_FOR_LOGISTA", Tabella("CODICE|DESCRIZIONE|QTA:int", """1234"",""MARLBORO ROSSE"",10", """5678"",""CAMEL BLU"",4"))
        ' altre is called at every step, so this flag keeps the button from being clicked again on
        ' later steps.
        Dim cliccato As Boolean = False
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a185 As New A185_OrdiniFast(Nothing, Nothing, 0, 0)
                    ' ShowDialog blocks the body until the form closes; the click happens from
                    ' altre during its modal loop.
                    a185.ShowDialog()
                End Using
            End Sub,
            altre:=Sub(f)
                If TypeOf f Is A185_OrdiniFast AndAlso Not cliccato Then
                    cliccato = True
                    CType(f.Controls("5"), Button).PerformClick()
                End If
            End Sub)
        Assert.True(cliccato)
        ' The button's id is what selects the supplier's settings.
        Assert.Contains("""name"":""@id"",""type"":""bigint"",""out"":false,""value"":5", Chiamate("SP_SELECT_FORNITORE_ORDINI_FAST").Single())
        Assert.Contains("""value"":""LOGISTA", Chiamate("SP_NEW_ORDINI_INSERT_ORDINE").Single())
        Dim riordino As String = Chiamate("SP_NEW_ORDINI_GENERAZIONE_CALCOLA_QTA_RIORDINO").Single()
        Assert.Contains("""name"":""@codOrdine"",""type"":""nchar(16)"",""out"":false,""value"":""ORD0000000000031", riordino)
        ' This 7 can only come from @ggFabbisogno, because the other day counts answered are 30
        ' (@ggStatistica) and 2 (@ggArrivo).
        Assert.Contains("""name"":""@giorniPerMediaVenduto"",""type"":""int"",""out"":false,""value"":7", riordino)
        ' TABACCHI is the @categoria answered by SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI.
        Assert.Contains("""name"":""@denCatTabacchi"",""type"":""varchar(200)"",""out"":false,""value"":""TABACCHI", Chiamate("SP_NEW_ORDINI_GET_CORPO_FOR_LOGISTA").Single())

        ' The name is built from _nomeFileLogista ("ORDINE") and order number 31; the wildcard
        ' covers the time stamp, and Single requires exactly one such file.
        Dim foglio As String = Directory.GetFiles(cartellaLogista, "ORDINE_31 -- *.xls").Single()
        ' the program stamps the name with the time twice (file and message), so the seconds may differ
        Assert.StartsWith("Il File Excel è stato creato in : " & vbCrLf & Libreria_Impostazioni._VG_percorso_file_excel & "ORDINE_31 -- ", String.Join(" | ", messaggi))
        Using flusso As New FileStream(foglio, FileMode.Open, FileAccess.Read)
            ' The .xls file is in the binary HSSF format, so NPOI's HSSFWorkbook reads it,
            ' starting from the sheet named "Lista".
            Dim foglioLetto = New NPOI.HSSF.UserModel.HSSFWorkbook(flusso).GetSheet("Lista")
            ' Row 0 is the header, and column 1 holds the descriptions.
            Assert.Equal("DESCRIZIONE", foglioLetto.GetRow(0).GetCell(1).StringCellValue)
            Assert.Equal("MARLBORO ROSSE", foglioLetto.GetRow(1).GetCell(1).StringCellValue)
            Assert.Equal("CAMEL BLU", foglioLetto.GetRow(2).GetCell(1).StringCellValue)
            ' The 4 of CAMEL BLU comes back as a number, from the QTA:int column.
            Assert.Equal(4.0, foglioLetto.GetRow(2).GetCell(2).NumericCellValue)
        End Using
    End Sub

    ''' <summary>
    ''' Job 15, fast orders (A185, H08): when a generation step fails on the database the run ends
    ''' as cancelled: the lines already written for the new order are removed, the screen says so
    ''' and stays open, and no spreadsheet is written for the partly generated order.
    ''' </summary>
    <Fact>
    Public Sub OrdiniFast_PassoGenerazioneFallito_OrdineAnnullato()
        Dim cartellaLogista As String = Path.Combine(_dati, "logista") & Path.DirectorySeparatorChar
        GetType(AppParameters).GetField("_percorsoLogista", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, cartellaLogista)
        GetType(AppParameters).GetField("_nomeFileLogista", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, "ORDINE")
        ' Same setup as the previous test, except that CALCOLA_QTA_RIORDINO answers with an error,
        ' which makes that generation step fail.
        AvviaServer("SP_SELECT_FORNITORI_ORDINI_FAST", Tabella("id:bigint|nomePulsante|immagine", "5,""TABACCHI"","""""),
                    "SP_MULTIAZ_READ_SETTINGS", "{""output"":{""@esito"":false}}",
                    "SP_SELECT_FORNITORE_ORDINI_FAST", "{""output"":{""@codfornitore"":""LOGISTA"",""@tiporiordino"":1,""@tipodocumentoStampa"":4,""@nomePulsante"":""TABACCHI""," &
                        """@ggFabbisogno"":7,""@ggStatistica"":30,""@ggArrivo"":2,""@castelletto"":0,""@reintegro"":false,""@tipoStatVendite"":false,""@aumentoPerc"":0," &
                        """@soloCodiciNumerici"":true,""@abilitaStatVendite"":true}}",
                    "SP_NEW_ORDINI_INSERT_ORDINE", "{""output"":{""@esito"":true,""@codeordine"":""ORD0000000000031"",""@numeroOrdine"":31}}",
                    "SP_INFOSEC_GET_STATO", "{""output"":{""@stato"":true}}",
                    "SP_NEW_ORDINI_GENERAZIONE_CALCOLA_QTA_RIORDINO", "{""error"":""timeout""}",
                    "SP_NEW_ORDINI_CHECK_BUGS", "{""output"":{""@esito"":false}}",
                    "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI", "{""output"":{""@categoria"":""TABACCHI"",""@percorsoLogista"":"""",""@Fornitore"":"""",""@Articolo"":"""",""@statoInvioNewProdotti"":""0""}}",
                    "SP_NEW_ORDINI_GET_CORPO_FOR_LOGISTA", Tabella("CODICE|DESCRIZIONE|QTA:int", """1234"",""MARLBORO ROSSE"",10"))
        ' esito keeps the info label as it reads when the run is over.
        Dim cliccato As Boolean = False, esito As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a185 As New A185_OrdiniFast(Nothing, Nothing, 0, 0)
                    a185.ShowDialog()
                End Using
            End Sub,
            altre:=Sub(f)
                If TypeOf f Is A185_OrdiniFast Then
                    Dim a185 As A185_OrdiniFast = CType(f, A185_OrdiniFast)
                    ' The first step clicks the supplier button; later steps wait for the run to
                    ' end.
                    If Not cliccato Then
                        cliccato = True
                        CType(f.Controls("5"), Button).PerformClick()
                    ElseIf a185._bnEsci.Enabled AndAlso a185._bnEsci.Text = "ESCI" Then
                        esito = a185._lbl_info.Text
                        a185._bnEsci.PerformClick()
                    End If
                End If
            End Sub)
        Assert.True(cliccato)
        Assert.Equal("GENERAZIONE ANNULLATA", esito)
        ' One call only: the failed step is not tried again.
        Assert.Single(Chiamate("SP_NEW_ORDINI_GENERAZIONE_CALCOLA_QTA_RIORDINO"))
        ' The step after the failed one is never reached.
        Assert.Empty(Chiamate("SP_NEW_ORDINI_GENERAZIONE_INSERT_PRODOTTI_IN_ORDINE"))
        ' The abort deletes the lines of order 31, the order just created.
        Assert.Contains("""name"":""@codOrdine"",""type"":""nchar(16)"",""out"":false,""value"":""ORD0000000000031", Chiamate("SP_NEW_ORDINI_DELETE_RIGHE_FOR_ABORT_UTENTE").Single())
        ' No lines are read for the spreadsheet, so none is written.
        Assert.Empty(Chiamate("SP_NEW_ORDINI_GET_CORPO_FOR_LOGISTA"))
        ' Passes whether the folder was never created or is empty.
        Assert.False(Directory.Exists(cartellaLogista) AndAlso Directory.GetFiles(cartellaLogista).Any())
    End Sub

    ''' <summary>One merchant, the default, as SP_ESERCENTE_CARICADATI gives it (listOfEsercenti reads every column).</summary>
    Friend Shared Function Esercente(ByVal codice As String) As String
        ' The column names, split on spaces in this order, form the result-set header; each needs
        ' a value in the one row.
        Dim colonne As String() = ("ISDEFAULT CODICE_AZIENDA PERSONA_GIURIDICA DA_PAESE_ASSEGNANTE DA_CODICE DA_CFISCALE DA_DENOMINAZIONE DA_COGNOME DA_NOME DA_TITOLO DA_EORI_CODE DA_REGIME_FISCALE " &
            "DA_IBAN DA_INDIRIZZO DA_COMUNE DA_PROV DA_NUMCIVICO DA_CAP DA_NAZIONE DA_TELEFONO DA_FAX DA_MAIL FE_CODICE FE_PAESE_ASSEGNANTE FE_SEZIONALE FE_SEZIONALE_TIPO FE_PATH_XML_FILE " &
            "FE_DIVIDI_GG REA_ENABLED REA_UFFICIOCODE REA_NUMERO REA_CAPSOC REA_SOCIOUNICO REA_STATOLIQ SO_ENABLED SO_CAP SO_COMUNE SO_INDIRIZZO SO_NAZIONE SO_NUMCIVICO SO_PROV RF_ENABLED " &
            "RF_PERSONA_GIURIDICA RF_CFISCALE RF_CODICE RF_COGNOME RF_DENOMINAZIONE RF_EORICODE RF_PAESE_ASSEGNANTE RF_NOME RF_TITOLO PEC_ENABLED PEC_BCC_ENABLED PEC_MAIL_ADE PEC_MAIL_ESERCENTE " &
            "PEC_PORTA PEC_PWD PEC_SMTP PEC_USR PEC_INVIA_A_INTERMEDIARIO SE_ENABLED SE_PERSONA_GIURIDICA SE_CFISCALE SE_CODICE SE_COGNOME SE_DENOMINAZIONE SE_EORICODE SE_PAESE_ASSEGNANTE SE_NOME " &
            "SE_TITOLO SEM_ENABLED SEM_TIPOSOGGETTO ELIMINATO CODE FE_MAIL FE_TELEFONO FE_TIPOCARTELLA HO_ENABLED HO_URL HO_USR HO_PWD HO_IV HO_AZIENDA NF_CODICE").Split(" "c)
        ' Values are JSON literals: booleans and numbers bare, strings quoted. CODE carries the
        ' merchant code that the holes query must send.
        Dim valori As New Dictionary(Of String, String) From {
            {"ISDEFAULT", "true"}, {"PERSONA_GIURIDICA", "true"}, {"FE_SEZIONALE_TIPO", "true"}, {"RF_PERSONA_GIURIDICA", "true"}, {"SE_PERSONA_GIURIDICA", "true"}, {"PEC_PORTA", "0"},
            {"REA_CAPSOC", "0"}, {"DA_REGIME_FISCALE", """RF01"""}, {"REA_SOCIOUNICO", """SU"""}, {"REA_STATOLIQ", """LN"""}, {"SEM_TIPOSOGGETTO", """CC"""}, {"FE_TIPOCARTELLA", """SA"""},
            {"CODICE_AZIENDA", """001"""}, {"CODE", """" & codice & """"}, {"DA_DENOMINAZIONE", """BAR CENTRALE SRL"""}, {"DA_CODICE", """01234567890"""}, {"FE_SEZIONALE", """/A"""},
            {"DA_PAESE_ASSEGNANTE", """IT"""}, {"DA_NAZIONE", """IT"""}}
        ' Columns not in the dictionary get a default: a name containing ENABLED, such as
        ' PEC_ENABLED, or one of the three flags named here gets false; any other, such as
        ' DA_MAIL, gets "" (an empty JSON string).
        Dim riga As String = String.Join(",", colonne.Select(Function(c) If(valori.ContainsKey(c), valori(c),
            If(c.Contains("ENABLED") OrElse c = "FE_DIVIDI_GG" OrElse c = "ELIMINATO" OrElse c = "PEC_INVIA_A_INTERMEDIARIO", "false", """"""))))
        ' Header columns are joined with "|", the form Tabella takes, followed by the single row.
        Return Tabella(String.Join("|", colonne), riga)
    End Function

    ''' <summary>
    ''' Job 16, deferred invoicing (A131, H03), its free-number list: '+' lists the
    ''' numbers left free among the invoices (type 7) of the document date's year, for the company
    ''' and the default merchant; Down in the number field moves into the list and Enter there copies
    ''' the number and hides the list. With 'attestati' chosen the list asks for type 8, and a click
    ''' on a row copies its number. The field starts with the next number the database gives.
    ''' </summary>
    <Fact>
    Public Sub FatturazioneDifferita_NumeriLiberi_ScelteDallaLista()
        ' The holes answer holds numbers 3 and 5; the next invoice number is 8.
        AvviaServer("SP_ESERCENTE_CARICADATI", Esercente("E01"),
                    "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                    "SP_ALIQUOTE_SELECT", Tabella("CODICE:int|DENOMINAZIONE", "26,""22%""", "27,""10%"""),
                    "SP_SELECT_NEXT_ID_FOR_ATTESTATIVENDITA_EMESSI", "{""output"":{""@nextId"":4}}",
                    "SP_NEWDOCUMENTI_SELECT_HOLES", Tabella("NUMDOC|DATA", """3"",""05/02/2024""", """5"",""09/02/2024"""))
        Dim numeri As New List(Of String)
        Dim messaggi As List(Of String) = Esegui(
               Sub()
                   Using a131 As New A131_FatturazioneDifferita(Nothing, Nothing, 0, 0)
                       a131.Show()
                       ' The year of this date, 2024, is the @anno that the holes query must send.
                       a131._dtp_DataFatturaDifferita.Value = New Date(2024, 3, 1)
                       a131._rbFatture.Checked = True
                       ' The field starts with the @nextId answered, 8.
                       numeri.Add(a131._txtNumeroDoc.Text)
                       a131._bn_ManualDrop.PerformClick()
                       Assert.True(a131._dgv_ListaNumDoc.Visible)
                       ' Two rows, one for each hole answered.
                       Assert.Equal(2, a131._dgv_ListaNumDoc.Rows.Count)
                       a131._txtNumeroDoc.Focus()
                       ' The KeyUp handler is called directly with Down, the key that moves into
                       ' the list.
                       Chiama(a131, "_txtNumeroDoc_KeyUp", a131._txtNumeroDoc, New KeyEventArgs(Keys.Down))
                       a131._dgv_ListaNumDoc.CurrentCell = a131._dgv_ListaNumDoc.Rows(1).Cells(0)
                       ' Row 1 holds number 5; Enter copies it into the field and hides the list.
                       Chiama(a131, "_dgv_ListaNumDoc_KeyDown", a131._dgv_ListaNumDoc, New KeyEventArgs(Keys.Enter))
                       numeri.Add(a131._txtNumeroDoc.Text)
                       Assert.False(a131._dgv_ListaNumDoc.Visible)

                       a131._rbAttestati.Checked = True
                       a131._bn_ManualDrop.PerformClick()
                       a131._dgv_ListaNumDoc.CurrentCell = a131._dgv_ListaNumDoc.Rows(0).Cells(0)
                       ' The click handler is called directly on row 0 to copy its number.
                       Chiama(a131, "_dgv_ListaNumDoc_CellMouseClick", a131._dgv_ListaNumDoc, New DataGridViewCellMouseEventArgs(0, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                       numeri.Add(a131._txtNumeroDoc.Text)
                       Assert.False(a131._dgv_ListaNumDoc.Visible)
                       a131._bnAnnulla.PerformClick()
                   End Using
               End Sub)
        ' Joining the messages makes a failure print their text instead of a bare count.
        Assert.Equal("", String.Join(" | ", messaggi))
        ' 8 from @nextId, then 5 by Enter, then 3 by the click.
        Assert.Equal({"8", "5", "3"}, numeri.ToArray())
        ' Two lists were opened, so exactly two queries: the first for invoices, the second for
        ' attestati.
        Dim liste As String() = Chiamate("SP_NEWDOCUMENTI_SELECT_HOLES")
        Assert.Equal(2, liste.Length)
        Assert.Contains("""name"":""@anno"",""type"":""int"",""out"":false,""value"":2024", liste(0))
        Assert.Contains("""name"":""@tipoDoc"",""type"":""tinyint"",""out"":false,""value"":7", liste(0))
        ' E01 is the CODE of the default merchant loaded from SP_ESERCENTE_CARICADATI.
        Assert.Contains("""name"":""@codEsercente"",""type"":""nchar(16)"",""out"":false,""value"":""E01", liste(0))
        Assert.Contains("""name"":""@tipoDoc"",""type"":""tinyint"",""out"":false,""value"":8", liste(1))
    End Sub

End Class
