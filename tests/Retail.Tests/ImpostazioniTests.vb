Imports System.Reflection
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Job 19's settings screens, each opened in the running program (behind the licence check, the
''' login, the main window) by its route on the settings panel (X03 then G01…G08), and job 3's
''' inactivity logout; stubs/SqlServerStandIn answers from a data folder of the test's own.
''' </summary>
Public Class ImpostazioniTests
    Inherits Banco

    Public Sub New()
        Installa()
    End Sub

    ''' <summary>A click on a picture button of the main window, as the mouse raises it.</summary>
    Private Shared Sub Clic(ByVal controllo As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controllo, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Job 19, print devices (A080, G01): the model chosen loads its defaults; a save without a
    ''' port is refused; with the port taken from the free ones the device is saved for the
    ''' workstation (model, register number, port, path, roll, display) and the list reloaded.
    ''' </summary>
    <Fact>
    Public Sub DispositiviStampa_PortaMancanteRifiutata_PoiSalvato()
        ScriviRisposte("SP_REGISTRATORI_DATI_MISURATORE_DEFAULT", "{""results"":[{""columns"":[""BAUD"",""PARITA"",""DATO"",""STOP"",""FLUSSO"",""PERCORSO"",""RULLO"",""DISPLAYSIZE"",""DISPLAYRIGHE""]," &
                       """rows"":[[""2"",""N"",""8"",""1"",""NESSUNO"",""C:\\FPMate\\"",""80"",""20"",""2""]]}]}",
                       "SP_SELECT_PORTACOMUNICAZIONE", "{""results"":[{""columns"":[""DENOMINAZIONE""],""rows"":[[""COM1""],[""COM2""]]}]}",
                       "SP_GET_PHOTOEURO3_BY_POSTAZIONE", "{""output"":{""@porta"":0}}", "SP_SELECT_DENOMINAZIONE_PORTA_FROM_ID", "{""output"":{""@denominazione"":""""}}")
        Dim avvisi As Integer, righe As String() = Nothing
        Programma(Function(principale, n)
                      Dim a080 As A080_DispositiviStampa = Application.OpenForms.OfType(Of A080_DispositiviStampa)().FirstOrDefault()
                      Select Case n
                          Case 1
                              avvisi = _messaggi.Count
                              Clic(principale._pbp_X03)
                              Clic(principale._pbp_S01)
                          Case 2
                              ' the user's choice (the combo focused) loads the model's defaults
                              a080._cmbTipoMisuratore.Focus()
                              a080._cmbTipoMisuratore.SelectedItem = "EPSON FPMATE"
                              a080._bnInserisce.PerformClick()
                          Case 3
                              Evento(a080._CmbPorta, "OnDropDown", EventArgs.Empty)
                              a080._CmbPorta.SelectedItem = "COM2"
                              ScriviRisposte("SP_REGISTRATORI_SELECT_MISURATORI_IN_POSTAZIONE", "{""results"":[{""columns"":[""NOMEMISURATORE"",""NOMEPORTA"",""DEFAULT:tinyint"",""PERCORSO""]," &
                                             """rows"":[[""EPSON FPMATE"",""COM2"",1,""C:\\FPMate\\""]]}]}")
                              a080._bnInserisce.PerformClick()
                          Case 4
                              righe = a080._lsvRegCassa.Items.Cast(Of ListViewItem)().Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
                              a080.Close()
                              Return False
                      End Select
                      Return True
                  End Function)

        Assert.Equal({Localizzazione._DG("00500507")}, _messaggi.Skip(avvisi).ToArray())
        Assert.Equal({"COM2|EPSON FPMATE C:\FPMate\|■"}, righe)
        Dim salvato As String = Chiamate("SP_REGISTRATORI_DATI_MISURATORE_INSERT").Single()
        Assert.Contains("""name"":""@codpostazione"",""type"":""nchar(10)"",""out"":false,""value"":""" & AppParameters.Postazione, salvato)
        Assert.Contains("""name"":""@nomemisuratore"",""type"":""nvarchar(100)"",""out"":false,""value"":""EPSON FPMATE""", salvato)
        Assert.Contains("""name"":""@velocita"",""type"":""int"",""out"":false,""value"":2", salvato)
        Assert.Contains("""name"":""@nomeporta"",""type"":""nvarchar(50)"",""out"":false,""value"":""COM2""", salvato)
        Assert.Contains("""name"":""@percorso"",""type"":""nvarchar(255)"",""out"":false,""value"":""C:\\FPMate\\""", salvato)
        Assert.Contains("""name"":""@rullo"",""type"":""int"",""out"":false,""value"":80", salvato)
        Assert.Contains("""name"":""@displaysize"",""type"":""int"",""out"":false,""value"":20", salvato)
        Assert.Contains("""name"":""@displayrighe"",""type"":""tinyint"",""out"":false,""value"":2", salvato)
        Assert.NotEmpty(Chiamate("commit"))
    End Sub

    ''' <summary>The customer as SP_SELECT_FULL_CLIENTE_FROM_CODICE gives it to the search (Z010 reads every column).</summary>
    Private Shared Function Cliente(ByVal denominazione As String) As String
        Dim colonne As String() = ("DENOMINAZIONE COGNOME NOME NOMEBREVE NUMEROCELLULARE CODICEFISCALE FAX INDIRIZZOMAIL CODICECOMUNE PIVA TELEFONO CODICEPAGAMENTO VIA IBAN IBANDESC WEB " &
            "SCONTO MAGGIORAZIONE ALIQSCONTO ALIQMAGGIORAZIONE TIPOLOGIECLIENTI INORDINE NONINAUTOMATICO NOTE DATADINASCITA SESSOM PROFESSIONE VARIAZIONESUESENTI PERSONAFISICA " &
            "SOGGETTONONOBBLIGATOFE PAESEASSEGNANTE NUMEROCIVICO NAZIONE CODICEDESTINATARIO CODICECONDIZIONEPAGAMENTO CODICEMODALITAPAGAMENTO SPECIFICASTABILEORGANIZZAZIONE " &
            "STAORG_VIA STAORG_NUMEROCIVICO STAORG_NOMECOMUNE STAORG_CAP STAORG_PROVINCIA STAORG_NAZIONE SPECIFICARAPPRESENTANTEFISCALE RAPFIS_DENOMINAZIONE RAPFIS_COGNOME RAPFIS_NOME RAPFIS_IDCODICE RAPFIS_NAZIONE ASSOCIAZIONE").Split(" "c)
        Dim valori As New Dictionary(Of String, String) From {
            {"DENOMINAZIONE", """" & denominazione & """"}, {"DATADINASCITA", """2000-01-01"""}, {"CODICECONDIZIONEPAGAMENTO", """TP02"""}, {"CODICEMODALITAPAGAMENTO", """MP01"""}}
        Dim riga As String = String.Join(",", colonne.Select(Function(c) If(valori.ContainsKey(c), valori(c),
            If({"SESSOM", "VARIAZIONESUESENTI", "PERSONAFISICA", "SOGGETTONONOBBLIGATOFE", "SPECIFICASTABILEORGANIZZAZIONE", "SPECIFICARAPPRESENTANTEFISCALE", "ASSOCIAZIONE"}.Contains(c), "false", """"""))))
        Return "{""results"":[{""columns"":[" & String.Join(",", colonne.Select(Function(c) """" & c & """")) & "],""rows"":[[" & riga & "]]}]}"
    End Function

    ''' <summary>
    ''' Job 19, card printing (A084, G05): a print without the range of customers is refused; the
    ''' two customers chosen through the search (Z010) and two cards a customer go to the report
    ''' window, whose procedure gets the range, the number and the card type.
    ''' </summary>
    <Fact>
    Public Sub StampaCards_IntervalloMancanteRifiutato_PoiAlReport()
        ScriviRisposte("SP_SELECT_CLIENTI", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""C01"",""BAR ROSSI""]]}]}",
                       "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("BAR ROSSI"), "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""""}}",
                       "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""""}}", "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""""}}")
        Dim avvisi As Integer, rapporto As Object = Nothing
        Programma(Function(principale, n)
                      Dim a084 As A084_StampaCards = Application.OpenForms.OfType(Of A084_StampaCards)().FirstOrDefault()
                      Select Case n
                          Case 1
                              avvisi = _messaggi.Count
                              Clic(principale._pbp_X03)
                              Clic(principale._pbp_S05)
                          Case 2
                              a084._cmbTipoFidelity.SelectedIndex = TipoFidelity.PUNTI
                              a084._bnEsegui.PerformClick()
                          Case 3
                              a084._bnRicercaDalCliente.PerformClick()
                          Case 4
                              ScriviRisposte("SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("BAR VERDI"))
                              a084._bnRicercaAlCliente.PerformClick()
                          Case 5
                              a084._bnPiu.PerformClick()
                              a084._bnEsegui.PerformClick()
                              Dim viewer As ReportViewer = Application.OpenForms.OfType(Of ReportViewer)().Single()
                              rapporto = viewer.crptViewer.ReportSource
                              viewer.Close()
                              a084.Close()
                              Return False
                      End Select
                      Return True
                  End Function,
                  Sub(f)
                      If TypeOf f Is Z010_RicercaGeneralizzata Then
                          Dim z010 As Z010_RicercaGeneralizzata = CType(f, Z010_RicercaGeneralizzata)
                          z010._bnQuery.PerformClick()
                          Dim cella As Drawing.Rectangle = z010._gridData.GetCellBounds(0, 0)
                          Evento(z010._gridData, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, cella.X + 2, cella.Y + 2, 0))
                      End If
                  End Sub)

        Assert.Equal({Localizzazione._DG("00620504")}, _messaggi.Skip(avvisi).ToArray())
        Dim stampa As String = Chiamate("SP_REPORT_STAMPA_FIDELITY").Single()
        Assert.Contains("""name"":""@p0"",""type"":""nvarchar(9)"",""out"":false,""value"":""BAR ROSSI""", stampa)
        Assert.Contains("""name"":""@p1"",""type"":""nvarchar(9)"",""out"":false,""value"":""BAR VERDI""", stampa)
        Assert.Contains("""name"":""@p2"",""type"":""int"",""out"":false,""value"":2", stampa)
        Assert.Contains("""name"":""@p3"",""type"":""tinyint"",""out"":false,""value"":" & CInt(TipoFidelity.PUNTI), stampa)
        Assert.EndsWith("\StampaFidelityCards.rpt", CStr(rapporto.FileName))
    End Sub

    ''' <summary>
    ''' Job 19, remote product update (A086, G06; it replaced A085 on the route): the groups come
    ''' from AGGTAB2016_IDGRUPPI_LINK; a product found by its prefix and clicked with no group chosen
    ''' is refused; with the group chosen the link group-product is saved and the links reloaded.
    ''' </summary>
    <Fact>
    Public Sub GestioneRemotaProdotti_GruppoMancanteRifiutato_PoiCollegato()
        Dim collegamenti As String = "{""results"":[{""columns"":[""DESCRIZIONE_CATEGORIA_RIFERIMENTO"",""DENOMINAZIONE"",""ID_GRUPPO:int""],""rows"":[RIGHE]}]}"
        ScriviRisposte("SELECT.AGGTAB2016_IDGRUPPI_LINK", "{""results"":[{""columns"":[""ID_GRUPPO:int"",""DESCRIZIONE_CATEGORIA_RIFERIMENTO""],""rows"":[[1,""SIGARETTE""],[2,""SIGARI""]]}]}",
                       "SP_AGGTAB2016_MANAGE_CFG_SELECT", collegamenti.Replace("RIGHE", ""),
                       "SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", "{""results"":[{""columns"":[""DESCRIZIONE"",""CODICEFORNITORE"",""CODICE""],""rows"":[[""MARLBORO ROSSE"",""T001"",""P0001""]]}]}")
        Dim avvisi As Integer, gruppi As String() = Nothing, collegati As String() = Nothing
        Dim cerca As Action(Of A086_GestioneRemotaProdotti) =
            Sub(a086)
                a086._txtProdotto.Text = "MARL"
                Evento(a086._txtProdotto, "OnKeyUp", New KeyEventArgs(Keys.L))
                a086._dgv_ListaXDescrizione.CurrentCell = a086._dgv_ListaXDescrizione.Item("CODICEFORNITORE", 0)
                Evento(a086._dgv_ListaXDescrizione, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(1, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
            End Sub
        Programma(Function(principale, n)
                      Dim a086 As A086_GestioneRemotaProdotti = Application.OpenForms.OfType(Of A086_GestioneRemotaProdotti)().FirstOrDefault()
                      Select Case n
                          Case 1
                              avvisi = _messaggi.Count
                              Clic(principale._pbp_X03)
                              Clic(principale._pbp_S06)
                          Case 2
                              gruppi = a086._cmbListaGruppi.Items.Cast(Of Object)().Select(Function(g) CStr(g.Value)).ToArray()
                              cerca(a086)
                          Case 3
                              a086._cmbListaGruppi.SelectedIndex = 1
                              ScriviRisposte("SP_AGGTAB2016_MANAGE_CFG_SELECT", collegamenti.Replace("RIGHE", "[""SIGARI"",""MARLBORO ROSSE"",2]"))
                              cerca(a086)
                          Case 4
                              collegati = a086._dgvCollegamenti.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("DENOMINAZIONE").Value)).ToArray()
                              a086.Close()
                              Return False
                      End Select
                      Return True
                  End Function)

        Assert.Equal({"{1} SIGARETTE", "{2} SIGARI", "Seleziona il Gruppo di Appartenenza...."}, gruppi)
        Assert.Equal({"Selezionare un gruppo!"}, _messaggi.Skip(avvisi).ToArray())
        Dim collegamento As String = Chiamate("SP_AGGTAB2016_MANAGE_CFG_INSERT_LINK").Single()
        Assert.Contains("""name"":""@ID_GRUPPO"",""type"":""int"",""out"":false,""value"":2", collegamento)
        Assert.Contains("""name"":""@CODE_PRODOTTO"",""type"":""nchar(16)"",""out"":false,""value"":""P0001""", collegamento)
        Assert.Contains("""value"":""MARL""", Chiamate("SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO")(0))
        Assert.Equal({"MARLBORO ROSSE"}, collegati)
    End Sub

    ''' <summary>
    ''' Job 3, the inactivity logout: with LOGOUT_AUTOMATICO (seconds of no input on the display,
    ''' read by the main window's timer) the operator idle longer is logged out, the logout traced
    ''' for the workstation, and the login asked again; the operator who logs in is connected anew.
    ''' </summary>
    <Fact>
    Public Sub Inattivita_LogoutTracciatoELoginRichiesto()
        Dim accessi As Integer = 0
        Programma(Function(principale, n)
                      If n = 1 Then accessi = Chiamate("SP_LOGIN_UTENTE").Length
                      ' until the timer has logged the operator out and the login let one in again
                      Return Chiamate("SP_LOGIN_UTENTE").Length = accessi OrElse Not Operatore._connesso
                  End Function, impostazioni:={"//LOGOUT_AUTOMATICO", "1", "//TRACCIA_INGRESSI_OPERATORI", "SI"})

        Assert.Equal(1, accessi)
        Assert.True(Operatore._connesso)
        Assert.Equal("OP001", Operatore._codice.Trim())
        Dim uscita As String = Chiamate("SP_NEW_TRACCIAMENTO_LOGIN_OPERATORI_INSERT").First(Function(c) c.Contains("""name"":""@IN"",""type"":""bit"",""out"":false,""value"":false"))
        Assert.Contains("""name"":""@CODOPERATORE"",""type"":""nchar(16)"",""out"":false,""value"":""OP001", uscita)
        Assert.Contains("""name"":""@CODPOSTAZIONE"",""type"":""nchar(10)"",""out"":false,""value"":""" & AppParameters.Postazione, uscita)
    End Sub

    ''' <summary>
    ''' Job 19, settings (A140, G07), its fast-order models: a model without its supplier is
    ''' refused; with the supplier chosen from the list the model is saved with the supplier's code,
    ''' the reorder kind, the days and the button's name, and the list of models reloaded.
    ''' </summary>
    <Fact>
    Public Sub Impostazioni_ModelloOrdineFast_FornitoreMancanteRifiutato_PoiSalvato()
        Dim anteprima As String = IO.Path.Combine(_dati, "green.png")
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(anteprima)
        End Using
        ScriviRisposte("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                       "SP_SELECT_SKIN_ATTUALE", "{""output"":{""@descrizione"":""GREEN"",""@path"":" & Newtonsoft.Json.JsonConvert.ToString(anteprima) & "}}",
                       "SP_SELECT_LINGUA_ATTUALE", "{""output"":{""@descrizione"":""ITALIANO""}}", "SP_SELECT_DOCUMENTO_ATTUALE", "{""output"":{""@descrizione"":""SCONTRINO""}}",
                       "SP_SELECT_FORNITORE_DENOMINAZIONE", "{""results"":[{""columns"":[""DENOMINAZIONE"",""PIVA"",""CODICE""],""rows"":[[""LOGISTA SPA "","""",""F0007""]]}]}",
                       "SP_INSERT_ORDINI_FAST", "{""output"":{""@esito"":0}}")
        Dim avvisi As Integer, modelli As Integer
        Programma(Function(principale, n)
                      Dim a140 As A140_Impostazioni = Application.OpenForms.OfType(Of A140_Impostazioni)().FirstOrDefault()
                      Select Case n
                          Case 1
                              avvisi = _messaggi.Count
                              Clic(principale._pbp_X03)
                              Clic(principale._pbp_S07)
                          Case 2
                              ' the "Ordini Fast" page
                              a140._tb_impostazioni.SelectedTab = a140.TabPage1
                              Evento(a140._cmb_tiporiordino, "OnDropDown", EventArgs.Empty)
                              a140._cmb_tiporiordino.SelectedItem = "VENDUTO X GIORNI"
                              a140._txt_ggStatistica.Text = "30"
                              a140._txt_ggFabbisogno.Text = "7"
                              a140._txt_ggArrivo.Text = "2"
                              a140._txt_castelletto.Text = "0,00"
                              a140._txtPLUS_AumentoPercentuale.Text = "0,00"
                              a140._txt_nomePulsante.Text = "LOGISTA"
                              a140._bn_inserisci.PerformClick()
                          Case 3
                              Evento(a140._cmb_fornitore, "OnDropDown", EventArgs.Empty)
                              a140._cmb_fornitore.SelectedItem = "LOGISTA SPA"
                              ScriviRisposte("SP_SELECT_ORDINI_FAST", "{""results"":[{""columns"":[""ID:int"",""DENOMINAZIONE""],""rows"":[[1,""LOGISTA SPA""]]}]}")
                              a140._bn_inserisci.PerformClick()
                          Case 4
                              modelli = a140._dgv_ordini_fast.RowCount
                              a140.Close()
                              Return False
                      End Select
                      Return True
                  End Function)

        Assert.Equal({"Dati mancanti"}, _messaggi.Skip(avvisi).ToArray())
        Dim modello As String = Chiamate("SP_INSERT_ORDINI_FAST").Single()
        Assert.Contains("""name"":""@fornitore"",""type"":""nchar(16)"",""out"":false,""value"":""F0007""", modello)
        Assert.Contains("""name"":""@tipoRiordino"",""type"":""varchar(200)"",""out"":false,""value"":""VENDUTO X GIORNI""", modello)
        Assert.Contains("""name"":""@ggstat"",""type"":""int"",""out"":false,""value"":30", modello)
        Assert.Contains("""name"":""@ggfabb"",""type"":""int"",""out"":false,""value"":7", modello)
        Assert.Contains("""name"":""@tipodocumentoStampa"",""type"":""varchar(100)"",""out"":false,""value"":""VUOTO""", modello)
        Assert.Contains("""name"":""@pulsante"",""type"":""varchar(30)"",""out"":false,""value"":""LOGISTA""", modello)
        Assert.Equal(1, modelli)
    End Sub

End Class
