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

    ''' <summary>
    ''' Job 19, print devices (A080, G01): the model chosen loads its defaults; a save without a
    ''' port is refused; with the port taken from the free ones the device is saved for the
    ''' workstation (model, register number, port, path, roll, display) and the list reloaded.
    ''' </summary>
    <Fact>
    Public Sub DispositiviStampa_PortaMancanteRifiutata_PoiSalvato()
        ScriviRisposte("SP_REGISTRATORI_DATI_MISURATORE_DEFAULT", Tabella("BAUD|PARITA|DATO|STOP|FLUSSO|PERCORSO|RULLO|DISPLAYSIZE|DISPLAYRIGHE", """2"",""N"",""8"",""1"",""NESSUNO"",""C:\\FPMate\\"",""80"",""20"",""2"""),
                       "SP_SELECT_PORTACOMUNICAZIONE", Tabella("DENOMINAZIONE", """COM1""", """COM2"""),
                       "SP_GET_PHOTOEURO3_BY_POSTAZIONE", "{""output"":{""@porta"":0}}", "SP_SELECT_DENOMINAZIONE_PORTA_FROM_ID", "{""output"":{""@denominazione"":""""}}")
        Dim righe As String() = Nothing
        Dim messaggi As String() = ProgrammaSulPercorso(Of A080_DispositiviStampa)(A010_Principale.StatiPanDin.SETTAGGI, "G01", {
            Sub(a080)
                ' the user's choice (the combo focused) loads the model's defaults
                a080._cmbTipoMisuratore.Focus()
                a080._cmbTipoMisuratore.SelectedItem = "EPSON FPMATE"
                a080._bnInserisce.PerformClick()
            End Sub,
            Sub(a080)
                Evento(a080._CmbPorta, "OnDropDown", EventArgs.Empty)
                a080._CmbPorta.SelectedItem = "COM2"
                ScriviRisposte("SP_REGISTRATORI_SELECT_MISURATORI_IN_POSTAZIONE", Tabella("NOMEMISURATORE|NOMEPORTA|DEFAULT:tinyint|PERCORSO", """EPSON FPMATE"",""COM2"",1,""C:\\FPMate\\"""))
                a080._bnInserisce.PerformClick()
            End Sub,
            Sub(a080)
                righe = a080._lsvRegCassa.Items.Cast(Of ListViewItem)().Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray()
                a080.Close()
            End Sub})

        Assert.Equal({Localizzazione._DG("00500507")}, messaggi)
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

    ''' <summary>
    ''' Job 19, print devices (A080, G01): a click on a category of the order split moves it to the
    ''' next group; a category whose group is already past the number of categories goes back to 1.
    ''' </summary>
    <Fact>
    Public Sub DispositiviStampa_GruppoComandaOltreIlNumeroTornaA1()
        ScriviRisposte("SP_REGISTRATORI_GRUPPICOMANDE_SELECT", Tabella("CODCATEGORIA|DENOMINAZIONE|GRUPPO:int", """C01"",""BEVANDE"",1", """C02"",""PIZZE"",5"),
                       "SP_GET_PHOTOEURO3_BY_POSTAZIONE", "{""output"":{""@porta"":0}}", "SP_SELECT_DENOMINAZIONE_PORTA_FROM_ID", "{""output"":{""@denominazione"":""""}}")
        Dim righe As Integer = 0
        Dim messaggi As String() = ProgrammaSulPercorso(Of A080_DispositiviStampa)(A010_Principale.StatiPanDin.SETTAGGI, "G01", {
            Sub(a080) a080._tbcGenerale.SelectedTab = a080._tbpSuddivisioneComande,
            Sub(a080)
                righe = a080._lsvSuddivisioneComande.Items.Count
                a080._lsvSuddivisioneComande.Items(1).Selected = True
                a080.Close()
            End Sub})

        Assert.Empty(messaggi)
        Assert.Equal(2, righe)
        Dim gruppo As String = Chiamate("SP_REGISTRATORI_GRUPPICOMANDE_SET").Single()
        Assert.Contains("""value"":""C02", gruppo)
        Assert.Equal("1", Valore(gruppo, "@gruppoComande"))
    End Sub

    ''' <summary>
    ''' Job 19, card printing (A084, G05): a print without the range of customers is refused; the
    ''' two customers chosen through the search (Z010) and two cards a customer go to the report
    ''' window, whose procedure gets the range, the number and the card type.
    ''' </summary>
    <Fact>
    Public Sub StampaCards_IntervalloMancanteRifiutato_PoiAlReport()
        ScriviRisposte("SP_SELECT_CLIENTI", Tabella("CODICE|DENOMINAZIONE", """C01"",""BAR ROSSI"""),
                       "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("BAR ROSSI"), "SP_SELECT_COMUNE_FROM_CODICE", "{""output"":{""@value"":""""}}",
                       "SP_SELECT_DATI_COMUNE_FROM_CODICE", "{""output"":{""@value"":""""}}", "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""""}}")
        Dim rapporto As Object = Nothing
        Dim messaggi As String() = ProgrammaSulPercorso(Of A084_StampaCards)(A010_Principale.StatiPanDin.SETTAGGI, "G05", {
            Sub(a084)
                a084._cmbTipoFidelity.SelectedIndex = TipoFidelity.PUNTI
                a084._bnEsegui.PerformClick()
            End Sub,
            Sub(a084) a084._bnRicercaDalCliente.PerformClick(),
            Sub(a084)
                ScriviRisposte("SP_SELECT_FULL_CLIENTE_FROM_CODICE", Cliente("BAR VERDI"))
                a084._bnRicercaAlCliente.PerformClick()
            End Sub,
            Sub(a084)
                a084._bnPiu.PerformClick()
                a084._bnEsegui.PerformClick()
                Dim viewer As ReportViewer = Application.OpenForms.OfType(Of ReportViewer)().Single()
                rapporto = viewer.crptViewer.ReportSource
                viewer.Close()
                a084.Close()
            End Sub},
            SceltaDallaRicerca(0))

        Assert.Equal({Localizzazione._DG("00620504")}, messaggi)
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
        Dim collegamenti As String = "DESCRIZIONE_CATEGORIA_RIFERIMENTO|DENOMINAZIONE|ID_GRUPPO:int"
        ScriviRisposte("SELECT.AGGTAB2016_IDGRUPPI_LINK", Tabella("ID_GRUPPO:int|DESCRIZIONE_CATEGORIA_RIFERIMENTO", "1,""SIGARETTE""", "2,""SIGARI"""),
                       "SP_AGGTAB2016_MANAGE_CFG_SELECT", Tabella(collegamenti),
                       "SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", Tabella("DESCRIZIONE|CODICEFORNITORE|CODICE", """MARLBORO ROSSE"",""T001"",""P0001"""))
        Dim gruppi As String() = Nothing, collegati As String() = Nothing
        Dim cerca As Action(Of A086_GestioneRemotaProdotti) =
            Sub(a086)
                a086._txtProdotto.Text = "MARL"
                Evento(a086._txtProdotto, "OnKeyUp", New KeyEventArgs(Keys.L))
                a086._dgv_ListaXDescrizione.CurrentCell = a086._dgv_ListaXDescrizione.Item("CODICEFORNITORE", 0)
                Evento(a086._dgv_ListaXDescrizione, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(1, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
            End Sub
        Dim messaggi As String() = ProgrammaSulPercorso(Of A086_GestioneRemotaProdotti)(A010_Principale.StatiPanDin.SETTAGGI, "G06", {
            Sub(a086)
                gruppi = a086._cmbListaGruppi.Items.Cast(Of Object)().Select(Function(g) CStr(g.Value)).ToArray()
                cerca(a086)
            End Sub,
            Sub(a086)
                a086._cmbListaGruppi.SelectedIndex = 1
                ScriviRisposte("SP_AGGTAB2016_MANAGE_CFG_SELECT", Tabella(collegamenti, """SIGARI"",""MARLBORO ROSSE"",2"))
                cerca(a086)
            End Sub,
            Sub(a086)
                collegati = a086._dgvCollegamenti.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("DENOMINAZIONE").Value)).ToArray()
                a086.Close()
            End Sub})

        Assert.Equal({"{1} SIGARETTE", "{2} SIGARI", "Seleziona il Gruppo di Appartenenza...."}, gruppi)
        Assert.Equal({"Selezionare un gruppo!"}, messaggi)
        Dim collegamento As String = Chiamate("SP_AGGTAB2016_MANAGE_CFG_INSERT_LINK").Single()
        Assert.Contains("""name"":""@ID_GRUPPO"",""type"":""int"",""out"":false,""value"":2", collegamento)
        Assert.Contains("""name"":""@CODE_PRODOTTO"",""type"":""nchar(16)"",""out"":false,""value"":""P0001""", collegamento)
        Assert.Contains("""value"":""MARL""", Chiamate("SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO")(0))
        Assert.Equal({"MARLBORO ROSSE"}, collegati)
    End Sub

    ''' <summary>
    ''' Job 19, remote product update (A086, G06): a new text that finds no product hides the list
    ''' of the search before, so the Down arrow then has no row to go to and shows no error.
    ''' </summary>
    <Fact>
    Public Sub GestioneRemotaProdotti_NessunProdottoTrovato_ListaNascosta()
        ScriviRisposte("SELECT.AGGTAB2016_IDGRUPPI_LINK", Tabella("ID_GRUPPO:int|DESCRIZIONE_CATEGORIA_RIFERIMENTO", "1,""SIGARETTE"""),
                       "SP_AGGTAB2016_MANAGE_CFG_SELECT", Tabella("DESCRIZIONE_CATEGORIA_RIFERIMENTO|DENOMINAZIONE|ID_GRUPPO:int"),
                       "SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", Tabella("DESCRIZIONE|CODICEFORNITORE|CODICE", """MARLBORO ROSSE"",""T001"",""P0001"""))
        Dim primaVisibile As Boolean = False, poiVisibile As Boolean = True
        Dim messaggi As String() = ProgrammaSulPercorso(Of A086_GestioneRemotaProdotti)(A010_Principale.StatiPanDin.SETTAGGI, "G06", {
            Sub(a086)
                a086._txtProdotto.Text = "MARL"
                Evento(a086._txtProdotto, "OnKeyUp", New KeyEventArgs(Keys.L))
                primaVisibile = a086._dgv_ListaXDescrizione.Visible
                ScriviRisposte("SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", Tabella("DESCRIZIONE|CODICEFORNITORE|CODICE"))
                a086._txtProdotto.Text = "MARX"
                Evento(a086._txtProdotto, "OnKeyUp", New KeyEventArgs(Keys.X))
                Evento(a086._txtProdotto, "OnKeyUp", New KeyEventArgs(Keys.Down))
                poiVisibile = a086._dgv_ListaXDescrizione.Visible
                a086.Close()
            End Sub})

        Assert.True(primaVisibile)
        Assert.False(poiVisibile)
        Assert.Empty(messaggi)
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
        Assert.Equal("RAD001OP00000001", Operatore._codice.Trim())
        Dim uscita As String = Chiamate("SP_NEW_TRACCIAMENTO_LOGIN_OPERATORI_INSERT").First(Function(c) c.Contains("""name"":""@IN"",""type"":""bit"",""out"":false,""value"":false"))
        Assert.Contains("""name"":""@CODOPERATORE"",""type"":""nchar(16)"",""out"":false,""value"":""RAD001OP00000001", uscita)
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
                       "SP_SELECT_FORNITORE_DENOMINAZIONE", Tabella("DENOMINAZIONE|PIVA|CODICE", """LOGISTA SPA "","""",""F0007"""),
                       "SP_INSERT_ORDINI_FAST", "{""output"":{""@esito"":0}}")
        Dim modelli As Integer
        Dim messaggi As String() = ProgrammaSulPercorso(Of A140_Impostazioni)(A010_Principale.StatiPanDin.SETTAGGI, "G07", {
            Sub(a140)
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
            End Sub,
            Sub(a140)
                Evento(a140._cmb_fornitore, "OnDropDown", EventArgs.Empty)
                a140._cmb_fornitore.SelectedItem = "LOGISTA SPA"
                ScriviRisposte("SP_SELECT_ORDINI_FAST", Tabella("ID:int|DENOMINAZIONE", "1,""LOGISTA SPA"""))
                a140._bn_inserisci.PerformClick()
            End Sub,
            Sub(a140)
                modelli = a140._dgv_ordini_fast.RowCount
                a140.Close()
            End Sub})

        Assert.Equal({"Dati mancanti"}, messaggi)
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
