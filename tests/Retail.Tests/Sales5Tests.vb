Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The screens of the sales jobs (4, 5, 6, 8) and the common dialogs (25) that no other test
''' opened, each from the caller that opens it in the running program: the start behind the licence
''' check (mainModule.AvvioApplicazione) on a copy of the install root, the login, then the main
''' window. stubs/SqlServerStandIn answers from the test's data folder; the fiscal printer is the
''' EPSON FPMATE file driver, its command folder watched by stubs/DeviceStandIns (folder mode).
''' </summary>
Public Class Sales5Tests
    Inherits Banco

    Private ReadOnly _comandi As String = Path.Combine(_dati, "radice", "FPMate", "Comandi") & Path.DirectorySeparatorChar

    ''' <summary>
    ''' Runs the program (Banco.Programma) on the stand-in's start data plus the answers given, with the
    ''' FPMATE printer (Banco.Stampante) and an article sold by its code: in no bundle, not a newspaper,
    ''' not exempt, no packs to discard; every message box is answered with 'risposta'.
    ''' </summary>
    Private Overloads Function Programma(ByVal risposte As String(), ByVal passo As Func(Of A010_Principale, Integer, Boolean), Optional ByVal altre As Action(Of Form) = Nothing,
                                         Optional ByVal tastierino As Queue(Of String) = Nothing, Optional ByVal impostazioni As String() = Nothing,
                                         Optional ByVal risposta As DialogResult = DialogResult.OK) As List(Of String)
        Installa()
        Guardian._HandycapProgramma = False
        Dim misuratore As String = Stampante()
        ScriviRisposte("SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO", "{""output"":{""@isInBoundle"":false}}",
                       "SP_CHECK_CODARTICOLO_EDICOLA", "{""output"":{""@isNotEdicola"":true}}",
                       "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO", "{""output"":{""@isEsente"":false}}",
                       "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO", "{""output"":{""@scartoAvvenuto"":false}}",
                       "SP_LISTINI_GET_CORRENTE", "{""output"":{""@codice"":""L1""}}",
                       "SP_GET_CODPAGAMENTO_DEFAULT", "{""output"":{""@CODPAGAMENTO"":""CON""}}",
                       "SP_AUTOINCID_SCONTRINI", "{""output"":{""@code"":""RET0000000000042""}}",
                       "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE", "{""output"":{""@value"":""CONTANTI""}}",
                       "SP_REGISTRATORI_GET_INC_PROGRESSIVO", "{""output"":{""@contatoreStorico"":42,""@contatoreGiornaliero"":7}}",
                       "SP_REGISTRATORI_MISCONF_POSTAZIONE", misuratore, "SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", misuratore)
        ScriviRisposte(risposte)
        Return Programma(passo, altre, tastierino, impostazioni, risposta:=Function(testo) CType(risposta, DialogResult?))
    End Function

    ''' <summary>
    ''' Job 4, A217: a click on the receipt's bill box opens the last sales, listing the station's
    ''' last 5 receipts; choosing "last 10" asks again with that range; a click on a receipt shows
    ''' its rows and its payment. A click on the header row is ignored (no detail asked).
    ''' </summary>
    <Fact>
    Public Sub UltimeVendite_ScontrinoCliccato_DettaglioMostrato()
        Dim righe As Integer = -1, dettagli As Integer = -1, pagamento As String = Nothing, prodotto As String = Nothing, chiesti As Integer = -1
        Dim messaggi As List(Of String) = Programma({
                "SP_ULTIMAVENDITA_OTTIENI_ULTIME_VENDITE", Tabella("NUMEROR:nvarchar(10)|DATA:nvarchar(30)|TESTO:nvarchar(50)|CODSCONTRINO:nchar(16)|SECONDARIO:bit",
                                                                  """1"",""15/12/2026 10:00"",""12,50"",""RET0000000000041"",false", """2"",""15/12/2026 10:05"",""3,00"",""RET0000000000042"",false"),
                "SP_ULTIMAVENDITA_OTTIENI_DETTAGLIO_SCONTRINO", Tabella("NUMEROR:nvarchar(10)|QTA:nvarchar(10)|RIGO:nvarchar(20)|PRODOTTO:nvarchar(100)",
                                                                       """1"",""2"",""3,00"",""ACQUA NATURALE""").Replace("]}]}", "]}],""output"":{""@PAGAMENTO"":""CONTANTI""}}")},
            Function(principale, n)
                Chiama(principale.A012_Scontrino1, "_txtConto_Click", principale.A012_Scontrino1, EventArgs.Empty)
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is A217_VisualizzaUltimeVendite AndAlso righe = -1 Then
                    Dim a217 As A217_VisualizzaUltimeVendite = CType(f, A217_VisualizzaUltimeVendite)
                    righe = a217._dgv_righe.RowCount
                    Posta(a217, Sub()
                                    Chiama(a217, "_dgv_righe_CellClick", a217._dgv_righe, New DataGridViewCellEventArgs(0, -1))
                                    chiesti = Chiamate("SP_ULTIMAVENDITA_OTTIENI_DETTAGLIO_SCONTRINO").Length
                                    a217._cmbListaNumeroScontrini.SelectedIndex = 1
                                    a217._dgv_righe.CurrentCell = a217._dgv_righe(0, 1)
                                    Chiama(a217, "_dgv_righe_CellClick", a217._dgv_righe, New DataGridViewCellEventArgs(0, 1))
                                    dettagli = a217._dgvDettagli.RowCount
                                    prodotto = CStr(a217._dgvDettagli("PRODOTTO", 0).Value)
                                    pagamento = a217._txtPagamento.Text
                                    a217._bnEsci.PerformClick()
                                End Sub)
                End If
            End Sub)

        Assert.Empty(messaggi)
        Assert.Equal(2, righe)
        Assert.Equal(1, dettagli)
        Assert.Equal("ACQUA NATURALE", prodotto)
        Assert.Equal("CONTANTI", pagamento)
        Dim liste As String() = Chiamate("SP_ULTIMAVENDITA_OTTIENI_ULTIME_VENDITE")
        Assert.Equal({"5", "10"}, liste.Select(Function(l) Valore(l, "@RANGE")).ToArray())
        ' the header click asked nothing more than the opening's empty detail ("VUOTO")
        Assert.Equal(1, chiesti)
        Assert.Equal("""RET0000000000042""", Valore(Chiamate("SP_ULTIMAVENDITA_OTTIENI_DETTAGLIO_SCONTRINO").Last(), "@CODSCONTRINO"))
    End Sub

    ''' <summary>
    ''' Job 4, A056: a touch button's newspaper (Q001) that two bundles hold (B01, whose two rows
    ''' make one title, and B02) opens the bundle choice; a click below the rows chooses nothing and
    ''' the choice stays open; a click on B02's row closes it, and the bundle, not expired, sells its
    ''' articles on the receipt (Q001 and Q002 read for B02).
    ''' </summary>
    <Fact>
    Public Sub Bundle_DueBundle_RigaSceltaVenduta()
        Guardian._Mod_EDICOLA = True
        Dim titoli As String() = Nothing, apertaDopoVuoto As Boolean
        Dim messaggi As List(Of String) = Programma({
                "SP_TOUCH_P_SELECT_PULSANTI", PulsanteTouch("Q001"),
                "SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO", "{""output"":{""@isInBoundle"":true}}",
                "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODEARTICOLO", Tabella("CODICEBOUNDLE:nchar(16)|TITOLO:nvarchar(100)|PERPETUA:bit|DATAFINE:datetime",
                                                                      """B01"",""CORRIERE"",false,""2026-12-31 00:00:00""", """B01"",""GAZZETTA"",false,""2026-12-31 00:00:00""",
                                                                      """B02"",""CORRIERE"",true,""2026-12-31 00:00:00"""),
                "SP_GET_IF_IS_NOT_EXPIRED", "{""output"":{""@isNotExpired"":true}}",
                "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODE", Tabella("CODICE:nchar(16)|TITOLO:nvarchar(100)", """Q001"",""CORRIERE""", """Q002"",""INSERTO"""),
                "SP_GET_ARTICOLO_FOR_SCONTRINO", Articolo("Q001", "CORRIERE", "1.50"),
                "SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":1},""rowsAffected"":1}"},
            Function(principale, n)
                principale.A013_Touch1.Aggiorna()
                Evento(principale.A013_Touch1._CTRLTouch.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "PictureTouch"), "OnClick", EventArgs.Empty)
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is A056_EdicolaBundleSelezione AndAlso titoli Is Nothing Then
                    Dim a056 As A056_EdicolaBundleSelezione = CType(f, A056_EdicolaBundleSelezione)
                    Dim tabellaBundle As DataTable = CType(a056._gridData.DataSource, DataTable)
                    titoli = tabellaBundle.Rows.Cast(Of DataRow)().Select(Function(r) r("CODICE").ToString() & ":" & r("TITOLO").ToString()).ToArray()
                    Posta(a056, Sub()
                                    Dim riga As Drawing.Rectangle = a056._gridData.GetCellBounds(1, 1)
                                    Evento(a056._gridData, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, riga.X + 2, riga.Bottom + riga.Height * 3, 0))
                                    apertaDopoVuoto = a056.Visible
                                    Evento(a056._gridData, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, riga.X + 2, riga.Y + 2, 0))
                                End Sub)
                End If
            End Sub)

        Assert.Empty(messaggi)
        Assert.Equal({"B01:CORRIERE - GAZZETTA", "B02:CORRIERE"}, titoli)
        Assert.True(apertaDopoVuoto)
        Assert.Equal("""B02""", Valore(Chiamate("SP_GET_IF_IS_NOT_EXPIRED").Single(), "@codBoundle"))
        Assert.Equal("""B02""", Valore(Chiamate("SP_SELECT_ANAARTICOLI_BOUNDED_BYCODE").Single(), "@codbounded"))
        Assert.Equal({"""Q001""", """Q002"""}, Chiamate("SP_GET_ARTICOLO_FOR_SCONTRINO").Select(Function(l) Valore(l, "@codarticolo")).ToArray())
        Assert.Equal(2, Chiamate("SP_SCRIVI_CONTO").Length)
    End Sub

    ''' <summary>
    ''' Job 5, B010's pre-bill: without the bar, restaurant or beach module the receipt's dynamic
    ''' bill button only says so; with the bar module it opens the bill choice on bill 5 (Tav. 3),
    ''' and "Stampa preconto" prints that bill's pre-bill: the rows read for bill 5 reach the
    ''' fiscal printer's stand-in as a non-fiscal pre-bill with the article and its amount.
    ''' Job 25, V032: with the printer bridge's pre-bill debug switch on, Plancia first shows the
    ''' rows it prints in the table viewer (F_Helper.ViewDT), titled after the step.
    ''' </summary>
    <Fact>
    Public Sub Preconto_ContoDinamico_StampatoSullaStampante()
        Dim prospetto As String = Tabella("PORTA:int|MISURATORE:nvarchar(50)|BAUD:int|PARITA:nvarchar(5)|DATO:int|STOP:int|FLUSSO:int|PERCORSO:nvarchar(200)|RULLO:int|DISPLAYSIZE:int|DISPLAYRIGHE:int|" &
                                          "VARIAZIONESUTOT:decimal(18,2)|TOTALESCONTRINO:decimal(18,2)|PAGTICKET:decimal(18,2)|PAGCREDITO:decimal(18,2)|PAGCONTANTE:decimal(18,2)|RESTOTICKET:decimal(18,2)|SCONTRINOFINALE:bit|CODARTICOLO:nchar(16)|REPARTO:int|" &
                                          "DESCRIZIONE:nvarchar(1000)|PREZZO:decimal(18,2)|QUANTITA:decimal(18,3)|PRZQTA:decimal(18,2)|IVA:decimal(18,2)|VALORESCOMAG:decimal(18,2)",
                                          "1,""EPSON FPMATE"",9600,""0"",8,1,0,""" & _comandi.Replace("\", "\\") & """,0,20,2,0,9.00,0,0,9.00,0,true,""A009"",1,""1" & "TAGLIATA".PadLeft(28, "0"c) & """,4.50,2,9.00,10,0")
        Dim aperto As Boolean, attivo As Integer, titolo As String = Nothing, righeViste As Integer = -1
        Dim interruttore As Reflection.FieldInfo = GetType(Plancia).GetField("DEBUG_ElaboraProspetto", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        interruttore.SetValue(Nothing, 1)
        Dim messaggi As List(Of String) = Programma({"SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_PRECONTI", prospetto},
            Function(principale, n)
                Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                Select Case n
                    Case 1
                        Guardian._Mod_BAR = False : Guardian._Mod_RISTORANTE = False : Guardian._Mod_PLAYA = False
                        Chiama(scontrino, "_rdbConto_Click", scontrino._rdbContoXX, EventArgs.Empty, False)
                    Case 2
                        Guardian._Mod_BAR = True
                        scontrino.CaricaDatiContoAttivo(5)
                        Chiama(scontrino, "_rdbConto_Click", scontrino._rdbContoXX, EventArgs.Empty, False)
                        Return False
                End Select
                Return True
            End Function,
            Sub(f)
                If TypeOf f Is B010_SelezioneConto AndAlso Not aperto Then
                    Dim b010 As B010_SelezioneConto = CType(f, B010_SelezioneConto)
                    aperto = True
                    attivo = b010.idContoCorrente
                    Posta(b010, Sub()
                                    b010._btnPreconto.PerformClick()
                                    b010._btnAnnulla.PerformClick()
                                End Sub)
                ElseIf TypeOf f Is V032_CommonTableViewer AndAlso titolo Is Nothing Then
                    Dim v032 As V032_CommonTableViewer = CType(f, V032_CommonTableViewer)
                    titolo = v032.Text
                    righeViste = v032.BindingContext(v032.DGPlus.DataSource).Count
                    v032.Close()
                End If
            End Sub)
        interruttore.SetValue(Nothing, 0)

        Assert.Equal({Localizzazione._DG("88880602") & ControlChars.NewLine & Localizzazione._DG("88880603") & ControlChars.NewLine & Localizzazione._DG("88880604")}, messaggi.ToArray())
        Assert.Equal(3, attivo)
        Assert.Equal("ElaboraProspetto - DT prospetto", titolo)
        Assert.Equal(1, righeViste)
        Assert.Equal("5", Valore(Chiamate("SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_PRECONTI").Single(), "@idConto"))
        ' the pre-bill: the header and tail of the settings around the article's row
        Dim carta As String = Stampato("GRAZIE")
        Assert.Contains("printerNonFiscal", carta)
        Assert.Contains("PRECONTO", carta)
        Assert.Contains("printNormal|1|1|TAGLIATA            9,00", carta)
        Assert.Contains("printNormal|1|4|TOTALE              9,00", carta)
        Assert.Contains("Tav. 3", carta)
    End Sub

    ''' <summary>
    ''' Job 6, A218: the main window's return key (T03) is refused to an operator without the
    ''' single-item return permission. With it, the RT receipt cancel opens; a serial of 10
    ''' characters leaves the fiscal return off; with the printer's 11-character serial, the
    ''' receipt number and the closure number it is confirmed: the bill's row is turned negative
    ''' and marked as a return, the bill closes, and the receipt reaches the fiscal printer's
    ''' stand-in as a refund, headed with the closure, receipt, date and serial typed.
    ''' </summary>
    <Fact>
    Public Sub AnnulloRT_ResoFiscale_StampatoConIDatiDelDocumento()
        Dim scontrinoReso As String = Tabella("PORTA:int|MISURATORE:nvarchar(50)|BAUD:int|PARITA:nvarchar(5)|DATO:int|STOP:int|FLUSSO:int|PERCORSO:nvarchar(200)|RULLO:int|DISPLAYSIZE:int|DISPLAYRIGHE:int|" &
                                              "VARIAZIONESUTOT:decimal(18,2)|TOTALESCONTRINO:decimal(18,2)|PAGTICKET:decimal(18,2)|PAGCREDITO:decimal(18,2)|PAGCONTANTE:decimal(18,2)|RESTOTICKET:decimal(18,2)|SCONTRINOFINALE:bit|ANNULLORESO:nvarchar(50)|REPARTO:int|" &
                                              "DESCRIZIONE:nvarchar(1000)|PREZZO:decimal(18,2)|QUANTITA:decimal(18,3)|PRZQTA:decimal(18,2)|IVA:decimal(18,2)|VALORESCOMAG:decimal(18,2)|NONFISCALE:bit",
                                              "1,""EPSON FPMATE"",9600,""0"",8,1,0,""" & _comandi.Replace("\", "\\") & """,0,20,2,0,-1.50,0,0,-1.50,0,true,""reso"",1,""1" & "ACQUA NATURALE".PadLeft(34, "0"c) & """,1.50,-1,-1.50,10,0,false").Replace(
                                      "]}]}", "]}],""output"":{""@ultimoScontrinoSet"":true}}")
        Dim fiscaleCon10 As Boolean = True, fiscaleCon11 As Boolean, aperto As Boolean
        Dim messaggi As List(Of String) = Programma({
                "SP_LEGGI_CONTO", Conto("", {"A001", "ACQUA NATURALE", "1", "1.50"}),
                "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO", scontrinoReso},
            Function(principale, n)
                Select Case n
                    Case 1
                        Operatore._permessi.SCONTRINO_RESOSUSINGOLO = False
                        Chiama(principale, "_pbp_T03_Timer_ClickPlus", Nothing, EventArgs.Empty, False)
                    Case 2
                        Operatore._permessi.SCONTRINO_RESOSUSINGOLO = True
                        principale.A012_Scontrino1.CaricaDatiContoAttivo(1)
                        Chiama(principale, "_pbp_T03_Timer_ClickPlus", Nothing, EventArgs.Empty, False)
                        Return False
                End Select
                Return True
            End Function,
            Sub(f)
                If TypeOf f Is A218_AnnulloScontrinoRT AndAlso Not aperto Then
                    Dim a218 As A218_AnnulloScontrinoRT = CType(f, A218_AnnulloScontrinoRT)
                    aperto = True
                    Posta(a218, Sub()
                                    a218._txtMatricola.Text = "99MEY01234"
                                    a218._txtNumeroDoc.Text = "12"
                                    a218._txtChiusuraNumero.Text = "34"
                                    fiscaleCon10 = a218._btnResoFiscale.Enabled
                                    a218._txtMatricola.Text = "99mey012345"
                                    fiscaleCon11 = a218._btnResoFiscale.Enabled
                                    a218._btnResoFiscale.PerformClick()
                                End Sub)
                End If
            End Sub)

        Assert.Equal({"Utente non abilitato.", "Effettuare l'operazione di Reso FISCALE?"}, messaggi.ToArray())
        Assert.False(fiscaleCon10)
        Assert.True(fiscaleCon11)
        Assert.Equal("-1.000000000", Valore(Chiamate("SP_UPDATE_QTA_RIGA").Single(), "@quantita"))
        Assert.Equal("true", Valore(Chiamate("SP_UPDATE_RESOSUSINGOLO_RIGA").Single(), "@RESOSUSINGOLO"))
        Dim carta As String = Stampato("printRecTotal")
        Assert.Contains("printRecMessage|1|4|1|4|RESO 0034 0012 " & Date.Today.ToString("ddMMyyyy") & " 99MEY012345", carta)
        Assert.Contains("printRecRefund|1|ACQUA NATURALE|1", carta)
    End Sub

    ''' <summary>
    ''' Job 6, B014's fiscal close, and job 25, V007: with the password asked for the reports, the
    ''' register functions (from the main window's register key) open the password keypad on the
    ''' fiscal close; a wrong password (9999) is refused and nothing is printed; the operator's own
    ''' (1234) lets the close run: it is stored for the operator and the Z report reaches the
    ''' fiscal printer's stand-in.
    ''' </summary>
    <Fact>
    Public Sub ChiusuraFiscale_PasswordErrataRifiutata_PoiZReportStampato()
        Dim digitate As New Queue(Of String)({"9999", "1234"}), aperto As Boolean, mostrate As New List(Of String), tastierini As New HashSet(Of Form)
        ' (the stand-in takes every password; this one it refuses)
        Dim messaggi As List(Of String) = Programma({"SP_LOGIN_UTENTE@PASSWORD=9999", "{""output"":{""@LOGGATO"":false}}"},
            Function(principale, n)
                Libreria_Impostazioni._VG_SCONTRINO_RichiediPasswordPerRapporti = True
                principale.A012_Scontrino1.CTRLREMOTO_Registratore()
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is B014_FunzioniDispositivi AndAlso Not aperto Then
                    aperto = True
                    Dim b014 As B014_FunzioniDispositivi = CType(f, B014_FunzioniDispositivi)
                    Posta(b014, Sub()
                                    b014._bnChiusuraFiscale.PerformClick()
                                    b014._bnChiusuraFiscale.PerformClick()
                                    b014.Close()
                                End Sub)
                ElseIf TypeOf f Is V007_CommonKeypadPWD AndAlso tastierini.Add(f) Then
                    Dim v007 As V007_CommonKeypadPWD = CType(f, V007_CommonKeypadPWD)
                    mostrate.Add(v007._lblDescrizioneOperazione.Text)
                    Dim password As String = digitate.Dequeue()
                    Posta(v007, Sub()
                                    For Each c As Char In password
                                        CType(v007.Controls.Find("_btn" & c, True)(0), Button).PerformClick()
                                    Next
                                    v007._btnInvio.PerformClick()
                                End Sub)
                End If
            End Sub)
        Libreria_Impostazioni._VG_SCONTRINO_RichiediPasswordPerRapporti = False

        Assert.Equal({"Digitare la Password...", "Digitare la Password..."}, mostrate.ToArray())
        Assert.Equal({Localizzazione._DG("88880508")}, messaggi.ToArray())
        Assert.Equal("""" & Operatore._codice & """", Valore(Chiamate("SP_INSERT_CHIUSUREFISCALI").Single(), "@CODOPERATORE"))
        Assert.Equal({"""9999""", """1234"""}, Chiamate("SP_LOGIN_UTENTE").Skip(1).Select(Function(l) Valore(l, "@PASSWORD")).ToArray())
        Assert.Contains("printZReport|1", Stampato("printZReport"))
    End Sub

    ''' <summary>
    ''' Job 8, A082 and A015: the settings panel's touch button (G03) shows the touch settings with
    ''' the stations read; copying a station's layout onto itself is refused, CASSA01 onto CASSA02
    ''' is sent. Then on the receipt's touch panel (A013) in setup mode an empty cell asks for a new
    ''' button: A015 finds the product typed (CAF), the row clicked fills the button's text and
    ''' code, and Inserisce stores the button at that cell of the group shown.
    ''' </summary>
    <Fact>
    Public Sub Touch_LayoutCopiato_PulsanteInserito()
        Dim testo As String = Nothing, codice As String = Nothing, aperto As Boolean, gruppo As Integer
        Dim messaggi As List(Of String) = Programma({
                "SP_SELECT_POSTAZIONI", Tabella("CODICE:nchar(10)|DENOMINAZIONE:nvarchar(50)", """CASSA01"",""CASSA BANCO""", """CASSA02"",""CASSA BAR"""),
                "SP_TOUCH_Z_DUPLICA", "{""output"":{""@postazioneIsEmpty"":0}}",
                "SP_TOUCH_G_SELECT_GRUPPI", Tabella("ID:tinyint|DESCRIZIONE:nvarchar(50)|PREDEFINITO:bit|COLORE:nvarchar(8)|VIEWONTABLET:bit|IMPOSTAZIONI:int", "3,""BAR"",true,""--------"",false,0"),
                "SP_TOUCH_P_SELECT_PRODOTTI", Tabella("CODICE:nvarchar(16)|CODARTFOR:nvarchar(16)|DESCRIZIONE:nvarchar(100)|IMMAGINE:nvarchar(255)", """A002"",""F-77"",""CAFFE"",""caffe.png""")},
            Function(principale, n)
                Select Case n
                    Case 1
                        principale.OPEN_ImpostazioniTouch()
                        Dim a082 As A082_ImpostazioniTouch = Application.OpenForms.OfType(Of A082_ImpostazioniTouch)().Single()
                        a082._cmbSorgente.SelectedIndex = 0
                        a082._cmbDestinazione.SelectedIndex = 0
                        a082._bnDuplica.PerformClick()
                        a082._cmbSorgente.SelectedIndex = 0
                        a082._cmbDestinazione.SelectedIndex = 1
                        a082._bnDuplica.PerformClick()
                        a082._bnAnnulla.PerformClick()
                    Case 2
                        Dim a013 As A013_Touch = principale.A013_Touch1
                        a013.Aggiorna()
                        gruppo = CInt(GetType(A013_Touch).GetField("_gruppoVisualizzato", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(a013))
                        Chiama(a013, "_CTRLTouch_INSERISCI_MODIFICA_PULSANTE", False, New PanelTouch.PULSANTE With {.posX = 2, .posY = 1, .forma = 0, .codice = "", .testo = "", .pathImmagine = ""},
                               True, True, True, True, True, True, True, True, True)
                        Return False
                End Select
                Return True
            End Function,
            Sub(f)
                If TypeOf f Is A015_Touch_GestionePulsante AndAlso Not aperto Then
                    aperto = True
                    Dim a015 As A015_Touch_GestionePulsante = CType(f, A015_Touch_GestionePulsante)
                    Posta(a015, Sub()
                                    a015._txtRicerca.Text = "CAF"
                                    a015._dgvRicerca.CurrentCell = a015._dgvRicerca(0, 0)
                                    a015._dgvRicerca.Rows(0).Selected = True
                                    Evento(a015._dgvRicerca, "OnClick", EventArgs.Empty)
                                    testo = a015._txtTesto.Text
                                    codice = a015._txtCodiceAssociato.Text
                                    a015._bnInserisce.PerformClick()
                                End Sub)
                End If
            End Sub)

        Assert.Equal({Localizzazione._DG("00350506")}, messaggi.ToArray())
        Dim copia As String = Chiamate("SP_TOUCH_Z_DUPLICA").Single()
        Assert.Equal("""CASSA01""", Valore(copia, "@postazioneSorgente"))
        Assert.Equal("""CASSA02""", Valore(copia, "@postazioneDestinazione"))
        Assert.Contains(Chiamate("SP_TOUCH_P_SELECT_PRODOTTI"), Function(l) Valore(l, "@FILTRO") = """CAF""")
        Assert.Equal("CAFFE", testo)
        Assert.Equal("A002", codice)
        Dim pulsante As String = Chiamate("SP_TOUCH_P_INSERT_PULSANTE").Single()
        Assert.Equal(3, gruppo)
        Assert.Equal({"3", "2", "1", """A002""", """CAFFE""", """caffe.png"""}, {"@NUMGRUPPO", "@X", "@Y", "@CODICE", "@TESTO", "@IMMAGINE"}.Select(Function(p) Valore(pulsante, p)).ToArray())
    End Sub

    ''' <summary>
    ''' Job 8, A015: when the database refuses the new touch button, the error is shown and the
    ''' button window stays open with the operator's text, so the save can be tried again.
    ''' </summary>
    <Fact>
    Public Sub Touch_PulsanteRifiutato_FinestraRestaAperta()
        Dim aperto As Boolean, testo As String = Nothing
        AvviaServer("SP_TOUCH_P_INSERT_PULSANTE", "{""error"":""posizione occupata""}")
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a015 As New A015_Touch_GestionePulsante(Nothing, Nothing, 0, 0, 3, False, New PanelTouch.PULSANTE With {.posX = 2, .posY = 1, .forma = 0, .codice = "A002", .testo = "CAFFE", .pathImmagine = ""},
                                                              True, True, True, True, True, True, True, True, True, New PanelTouch2.PULSANTE)
                    a015.Show()
                    a015._bnInserisce.PerformClick()
                    aperto = a015.Visible AndAlso Not a015.IsDisposed
                    testo = a015._txtTesto.Text
                End Using
            End Sub)
        Assert.Single(Chiamate("SP_TOUCH_P_INSERT_PULSANTE"))
        Assert.Single(messaggi)
        Assert.True(aperto)
        Assert.Equal("CAFFE", testo)
    End Sub

    ''' <summary>
    ''' Job 25, V021: the main window's take-away key (X08) opens A184; booking with no name is
    ''' refused. The name typed on the keyboard (V014), tomorrow, and the time chosen on the time
    ''' selector its time label opens: 2 then 7 is no hour and leaves 7; 2 then 1 gives 21, the
    ''' half hour 30; confirmed, A184 shows 21:30 and books ROSSI for tomorrow at 21:30.
    ''' </summary>
    <Fact>
    Public Sub Asporto_OraScelta_PrenotazioneInserita()
        Dim domani As Date = Date.Today.AddDays(1), dopoVentisette As String = Nothing, ora As String = Nothing, aperto, scritto, scelta As Boolean
        Dim messaggi As List(Of String) = Programma({"SP_MAP_ASPORTO_INSERT", "{""output"":{""@NUMEROCONTO"":7001},""rowsAffected"":1}"},
            Function(principale, n)
                Chiama(principale, "_pbp_X08_Click", principale, EventArgs.Empty)
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is A184_GestioneAsporto AndAlso Not aperto Then
                    aperto = True
                    Dim a184 As A184_GestioneAsporto = CType(f, A184_GestioneAsporto)
                    Posta(a184, Sub()
                                    a184._btnInserisci.PerformClick()
                                    Chiama(a184, "_lblNomePrenotazione_Click", a184._lblNomePrenotazione, EventArgs.Empty)
                                    a184.DATA_PRENOTAZIONE = domani
                                    Chiama(a184, "_lblOrario_Click", a184._lblOrario, EventArgs.Empty)
                                    ora = a184._lblOrario.Text
                                    a184._btnInserisci.PerformClick()
                                End Sub)
                ElseIf TypeOf f Is V014_CommonKeyboard AndAlso Not scritto Then
                    scritto = True
                    Posta(f, Sub()
                                 Chiama(f, "_keyboard_KeyClick", "ROSSI")
                                 Chiama(f, "_keyboard_SpecialKeyClick", V013_CTRL_Keyboard.SPECIAL_KEYS.ENTER)
                             End Sub)
                ElseIf TypeOf f Is V021_CommonTimeSelector2 AndAlso Not scelta Then
                    scelta = True
                    Dim v021 As V021_CommonTimeSelector2 = CType(f, V021_CommonTimeSelector2)
                    Posta(v021, Sub()
                                    v021._btnORE2.PerformClick()
                                    v021._btnORE7.PerformClick()
                                    dopoVentisette = v021._lblOrario.Text
                                    v021._btnORE2.PerformClick()
                                    v021._btnORE1.PerformClick()
                                    Evento(v021._pcb_30, "OnClick", EventArgs.Empty)
                                    v021._btnConferma.PerformClick()
                                End Sub)
                End If
            End Sub)

        Assert.Equal({"Inserire il nome di chi prenota"}, messaggi.ToArray())
        Assert.StartsWith("7:", dopoVentisette)
        Assert.Equal("21:30", ora)
        Dim prenotazione As String = Chiamate("SP_MAP_ASPORTO_INSERT").Single()
        Assert.Equal("""ROSSI""", Valore(prenotazione, "@NOMEPRENOTAZIONE"))
        Assert.Contains(domani.ToString("yyyy-MM-dd") & " 21:30", Valore(prenotazione, "@DATAPRENOTAZIONE"))
    End Sub

End Class
