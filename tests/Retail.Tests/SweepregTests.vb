Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The registry screens of jobs 9-14 not covered by RegistriesTests: each test opens the screen as
''' the main window opens it (chiamante, no MDI container, no offsets), does its main action and
''' reads what reached stubs/SqlServerStandIn, started on a data folder of the test's own.
''' </summary>
Public Class SweepregTests
    Inherits Banco

    Private ReadOnly _permessi As Operatore._tipologiaOperatore = Operatore._permessi

    Public Sub New()
        Operatore._nome = "MARIO"
    End Sub

    Public Overrides Sub Dispose()
        Operatore._permessi = _permessi
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Job 9, articles (A030): a barcode read with Enter finds the article and loads it for update;
    ''' after the screen is reset a new article is saved, its prices read with the Italian comma,
    ''' under the supplier's code and a supplier article code the database generates; a sale price
    ''' that is not a number is refused first.
    ''' </summary>
    <Fact>
    Public Sub Articoli_TrovatoPerBarcodeENuovoArticoloSalvato()
        Operatore._permessi.ARTICOLI_INSERISCI = True
        Operatore._permessi.ARTICOLI_PREZZOVENDITA = True
        Operatore._permessi.ARTICOLI_PREZZOACQUISTO = True
        Operatore._permessi.ARTICOLI_UNITAMISURE = True
        AvviaServer("SP_SELECT_ARTICOLI_CONFEZIONI_BY_BARCODES", "{""output"":{""@codArticolo"":""1A0000000042"",""@codConfezione"":"""",""@isArticoloSingolo"":true}}",
                    "SP_SELECT_ARTICOLI_BYCODE", Tabella("DENOMINAZIONE|INPROMOZIONE|CODMARCA|CODGRUPPO|CODCATEGORIA|CODFORNITORE|CODEBARCODE|INCONFEZIONE|DESCRIZIONETUCH|IMAGE|ANNOTAZIONI|CODARTFORNITORE|PREZZOVENDITA:float|PREZZO:float|AGIO:float|MODEVENDITA|MODEACQUISTO|UDMRIORDINO|PESO:float|VENDITALIBERA|ARTICOLOCOMPOSTO|GIACENZAIMPOSTABILECOMPOSTO|DATAULTIMOAGGIORNAMENTO:datetime|VISUALIZZASUSTATISTICA|TIPOAGIO:tinyint",
                                                         """ACQUA NATURALE 1L"",false,""M01"",""G01"",""C01"",""F0001"",""8001234567890 "",false,"""","""","""",""ART-0042"",0.45,0.2,0,""pezzi"",""pezzi"",""pezzi"",1,false,false,false,""2024-05-31 18:30:00"",true,0"),
                    "SP_SELECT_MARCA_FROM_CODICE", "{""output"":{""@value"":""FONTI""}}",
                    "SP_SELECT_GRUPPO_FROM_CODICE", "{""output"":{""@value"":""""}}",
                    "SP_SELECT_CATEGORIA_FROM_CODICE", "{""output"":{""@value"":""BEVANDE""}}",
                    "SP_SELECT_FORNITORE_FROM_CODICE", "{""output"":{""@value"":""ROSSI SRL""}}",
                    "SP_SELECT_ARTICOLI_SCARTACONFEZIONE_BYCODE", "{""output"":{""@livelloGiacenza"":0,""@nConfDaScartare"":0}}",
                    "SP_SELECT_PARAMETRI_ORDINE_ARTICOLO", "{""output"":{""@lottominimo"":0,""@tipocalcolo"":0,""@qtafissa"":0,""@livellogiac"":0,""@qtafissalivello"":0,""@scorta"":0,""@ggscorta"":0}}",
                    "SP_SELECT_LOTTOSCADENZA", "{""output"":{""@LOTTO"":"""",""@SCADENZA"":""1900-01-01 00:00:00"",""@esito"":true}}",
                    "SP_SELECT_CODICE_FROM_FORNITORE", "{""output"":{""@value"":""F0001""}}",
                    "SP_SELECT_CODICE_FROM_MARCA", "{""output"":{""@value"":""M01""}}",
                    "SP_SELECT_CODICE_FROM_CATEGORIA", "{""output"":{""@value"":""C01""}}",
                    "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA", "{""output"":{""@isPresent"":false}}",
                    "SP_SELECT_IS_PRESENT_CODEBARCODE", "{""output"":{""@isPresent"":false}}",
                    "SP_CALCOLA_COD_ART_FORNITORE_BELNEZA", "{""output"":{""@codArticoloForn"":""ART-0043""}}",
                    "SP_SELECT_PROGID_ARTICOLI", "{""output"":{""@progid"":43}}",
                    "SP_INSERT_ARTICOLI", "{""rowsAffected"":1,""output"":{""@code"":""1A0000000043""}}")
        Dim trovato As String = Nothing, aggiorna As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a030 As New A030_ArticoliAnagrafica(Nothing, Nothing, 0, 0)
                    a030.Show()
                    a030._txtCodiceABarre.Text = "8001234567890"
                    Evento(a030._txtCodiceABarre, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                    trovato = a030._txtDenominazione.Text & "|" & a030._txtCodFornitore.Text & "|" & a030._txtPrezzoVendita.Text
                    aggiorna = a030._bnInserisci.Text
                    a030._bnAnnulla.PerformClick()

                    a030._txtDenominazione.Text = "ACQUA FRIZZANTE 1L"
                    a030._txtMarca.Text = "FONTI"
                    a030._txtCategoria.Text = "BEVANDE"
                    a030._txtFornitore.Text = "ROSSI SRL"
                    a030._txtCodiceABarre.Text = "8009876543210"
                    a030._txtPrezzoAcquisto.Text = "0,20"
                    a030._txtAgio.Text = "0"
                    a030._txtPrezzoVendita.Text = "cinquanta"
                    a030._bnInserisci.PerformClick()
                    a030._txtPrezzoVendita.Text = "0,50"
                    a030._bnInserisci.Focus() ' a click moves the focus first: the price box checks the margin on leaving
                    a030._bnInserisci.PerformClick()
                    a030._bnAnnulla.PerformClick()
                End Using
            End Sub)
        Assert.Equal("ACQUA NATURALE 1L|ART-0042|0,45", trovato)
        Assert.Equal(Localizzazione._DG("00050501"), aggiorna)
        Assert.Contains("""value"":""1A0000000042""", Chiamate("SP_SELECT_ARTICOLI_BYCODE").Single())
        Assert.Equal({Localizzazione._DG("88880514") & vbCrLf & Localizzazione._DG("88880515"), Localizzazione._DG("00050534")}, messaggi.ToArray())
        Dim inserimento As String = Chiamate("SP_INSERT_ARTICOLI").Single()
        Assert.Equal("""ACQUA FRIZZANTE 1L""", Valore(inserimento, "@denominazione"))
        Assert.Equal("""F0001""", Valore(inserimento, "@codfornitore"))
        Assert.Equal("""ART-0043""", Valore(inserimento, "@codartfornitore"))
        Assert.Equal("0.5", Valore(inserimento, "@prezzovendita"))
        Assert.Equal("0.2", Valore(inserimento, "@prezzoacquisto"))
        Assert.Equal("43", Valore(inserimento, "@progid"))
        Assert.Contains("""value"":43", Chiamate("SP_INSERT_CONTATOREARTICOLI").Single())
        Assert.NotEmpty(Chiamate("commit"))
    End Sub

    ''' <summary>
    ''' Job 9, articles (A030): when the articles' counter cannot be advanced, the new article is
    ''' not committed, so its code cannot be handed out again.
    ''' </summary>
    <Fact>
    Public Sub Articoli_ContatoreNonAggiornatoNessunSalvataggio()
        Operatore._permessi.ARTICOLI_INSERISCI = True
        Operatore._permessi.ARTICOLI_PREZZOVENDITA = True
        Operatore._permessi.ARTICOLI_PREZZOACQUISTO = True
        Operatore._permessi.ARTICOLI_UNITAMISURE = True
        AvviaServer("SP_SELECT_CODICE_FROM_FORNITORE", "{""output"":{""@value"":""F0001""}}",
                    "SP_SELECT_CODICE_FROM_MARCA", "{""output"":{""@value"":""M01""}}",
                    "SP_SELECT_CODICE_FROM_CATEGORIA", "{""output"":{""@value"":""C01""}}",
                    "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA", "{""output"":{""@isPresent"":false}}",
                    "SP_SELECT_IS_PRESENT_CODEBARCODE", "{""output"":{""@isPresent"":false}}",
                    "SP_CALCOLA_COD_ART_FORNITORE_BELNEZA", "{""output"":{""@codArticoloForn"":""ART-0043""}}",
                    "SP_SELECT_PROGID_ARTICOLI", "{""output"":{""@progid"":43}}",
                    "SP_INSERT_ARTICOLI", "{""rowsAffected"":1,""output"":{""@code"":""1A0000000043""}}",
                    "SP_INSERT_CONTATOREARTICOLI", "{""error"":""contatore non aggiornato""}")
        Esegui(
            Sub()
                Using a030 As New A030_ArticoliAnagrafica(Nothing, Nothing, 0, 0)
                    a030.Show()
                    a030._txtDenominazione.Text = "ACQUA FRIZZANTE 1L"
                    a030._txtMarca.Text = "FONTI"
                    a030._txtCategoria.Text = "BEVANDE"
                    a030._txtFornitore.Text = "ROSSI SRL"
                    a030._txtCodiceABarre.Text = "8009876543210"
                    a030._txtPrezzoAcquisto.Text = "0,20"
                    a030._txtAgio.Text = "0"
                    a030._txtPrezzoVendita.Text = "0,50"
                    a030._bnInserisci.Focus()
                    a030._bnInserisci.PerformClick()
                End Using
            End Sub)
        Assert.NotEmpty(Chiamate("SP_INSERT_CONTATOREARTICOLI"))
        Assert.Empty(Chiamate("commit"))
    End Sub

    ''' <summary>
    ''' The generalized search (Z010) reading an article by its code, as the remote bill and A030's
    ''' temporary packs read it: an article with no supplier's article code (NULL) fails the read,
    ''' and the next read on the same search still finds its article.
    ''' </summary>
    <Fact>
    Public Sub Ricerca_ArticoloConCampoNullo_LaLetturaSeguenteRiesce()
        Dim articolo As String() = ArticoloPerCodice(False)
        AvviaServer(articolo)
        Dim nome As String = Nothing
        Esegui(Sub()
                   Using ricerca As New Z010_RicercaGeneralizzata(Nothing, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _Enumerazioni.ModalityQuery.General)
                       ScriviRisposte(articolo(0), articolo(1).Replace("""ART-0042""", "null"))
                       Assert.Throws(Of InvalidCastException)(Function() ricerca.GetArticoloFromCode("1A0000000042"))
                       ScriviRisposte(articolo(0), articolo(1))
                       nome = ricerca.GetArticoloFromCode("1A0000000042").Denominazione
                   End Using
               End Sub)
        Assert.Equal("ACQUA NATURALE 1L", nome)
    End Sub

    ''' <summary>
    ''' Job 13, banks (A060): the bank is picked in the search by its ABI, a CAB of five digits
    ''' that is not in the archive opens a new agency, which is saved under ABI+CAB; a CAB of four
    ''' digits leaves the save disabled.
    ''' </summary>
    <Fact>
    Public Sub Banche_NuovaAgenziaSalvataSottoAbiCab()
        AvviaServer("Z0_ARCHIVIO_BANCHE_AGENZIE_SELECT_FULL", Tabella("ABI|BANCA|ABICAB|AGENZIA|PROVINCIA", """03069"",""INTESA SANPAOLO"",""0306901600"",""SEDE"",""MI"""),
                    "Z0_ARCHIVIO_BANCHE_AGENZIE_GET_ID_BY_ABICAB", "{""output"":{""@ID"":-1}}")
        Dim banca As String = Nothing, abilitato As Boolean = True
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a060 As New A060_Banche(Nothing, Nothing, 0, 0)
                    a060.Show()
                    Evento(a060._lblABI, "OnClick", EventArgs.Empty)
                    banca = a060._lblABI.Text & " " & a060._lblBanca.Text
                    a060._txtCAB.Text = "0160"
                    abilitato = a060._btnInserisci.Enabled
                    a060._txtCAB.Text = "01600"
                    a060._txtAgenzia.Text = "FILIALE 16"
                    a060._txtIndirizzo.Text = "VIA ROMA 1"
                    a060._txtCap.Text = "20121"
                    a060._txtComune.Text = "MILANO"
                    a060._txtProvincia.Text = "MI"
                    a060._btnInserisci.PerformClick()
                    a060._btnChiudi.PerformClick()
                End Using
            End Sub,
            altre:=Sub(f)
                Dim x010 As X010_RicercaGeneralizzata = TryCast(f, X010_RicercaGeneralizzata)
                If x010 Is Nothing Then Exit Sub
                If x010._txtRicerca.Text <> "03069" Then x010._txtRicerca.Text = "03069"
                Evento(x010._txtRicerca, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal("03069 INTESA SANPAOLO", banca)
        Assert.False(abilitato)
        Assert.Contains("""value"":""0306901600""", Chiamate("Z0_ARCHIVIO_BANCHE_AGENZIE_GET_ID_BY_ABICAB").Single())
        Dim inserimento As String = Chiamate("Z0_ARCHIVIO_BANCHE_AGENZIE_INSERT").Single()
        Assert.Contains("""value"":""0306901600""", inserimento)
        Assert.Contains("""value"":""FILIALE 16""", inserimento)
        Assert.Contains("""value"":""MARIO""", inserimento)
    End Sub

    ''' <summary>
    ''' Job 11, price lists (A022): the current list is read on opening; a 10% increase of every
    ''' price of list 2, rounded to 5 cents, reaches SP_LISTINI_MODIFICA_PREZZI with those modes; a
    ''' variation that is not a number is refused.
    ''' </summary>
    <Fact>
    Public Sub Listini_IncrementoPercentualeDelListino2()
        AvviaServer("SP_LISTINI_GET_CORRENTE", "{""output"":{""@codice"":""L1""}}",
                    "SP_LISTINI_SELECT_BYCODE", Tabella("CODICE|DENOMINAZIONE", """L2"",""INGROSSO"""))
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a022 As New A022_Listini(Nothing, Nothing, 0, 0)
                    a022.Show()
                    a022._rdbListino2.Checked = True
                    a022._rdbIncrementaPrezzo.Checked = True
                    a022._rdbValorePercentuale.Checked = True
                    a022._rdbART_005CENT.Checked = True
                    a022._txtVariazione.Text = "dieci"
                    a022._btnAggiorna.PerformClick()
                    a022._txtVariazione.Text = "10"
                    a022._btnAggiorna.PerformClick()
                    a022._btnChiudi.PerformClick()
                End Using
            End Sub)
        Assert.Equal({Localizzazione._DG("00390508")}, messaggi.ToArray())
        Dim modifica As String = Chiamate("SP_LISTINI_MODIFICA_PREZZI").Single()
        Assert.Equal("""L2""", Valore(modifica, "@codiceListino"))
        Assert.Equal("0", Valore(modifica, "@modalitaSelezione"))
        Assert.Equal("2", Valore(modifica, "@modalitaVariazione"))
        Assert.Equal("10.0", Valore(modifica, "@valoreVariazione"))
        Assert.Equal("5", Valore(modifica, "@arrotonda"))
    End Sub

    ''' <summary>
    ''' Job 11, price lists (A022): on a machine whose decimal separator is a dot, a variation typed
    ''' with a comma, 2,5, reaches SP_LISTINI_MODIFICA_PREZZI as 2.5.
    ''' </summary>
    <Fact>
    Public Sub Listini_VariazioneConLaVirgola_ConSeparatorePunto()
        AvviaServer("SP_LISTINI_GET_CORRENTE", "{""output"":{""@codice"":""L1""}}",
                    "SP_LISTINI_SELECT_BYCODE", Tabella("CODICE|DENOMINAZIONE", """L2"",""INGROSSO"""))
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.GetCultureInfo("en-US")
                Using a022 As New A022_Listini(Nothing, Nothing, 0, 0)
                    a022.Show()
                    a022._rdbListino2.Checked = True
                    a022._rdbIncrementaPrezzo.Checked = True
                    a022._rdbValorePercentuale.Checked = True
                    a022._rdbART_005CENT.Checked = True
                    a022._txtVariazione.Text = "2,5"
                    a022._btnAggiorna.PerformClick()
                    a022._btnChiudi.PerformClick()
                End Using
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal("2.5", Valore(Chiamate("SP_LISTINI_MODIFICA_PREZZI").Single(), "@valoreVariazione"))
    End Sub

    ''' <summary>
    ''' Job 11, operators (A023): a password confirmed wrongly is refused and both boxes emptied;
    ''' typed again, the operator is saved with the next progressive number, the town and the type
    ''' picked from their lists, and the counter is moved on.
    ''' </summary>
    <Fact>
    Public Sub Operatori_NuovoOperatoreSalvatoConIlProgressivo()
        ' the save button's caption names the insert mode through the dictionary, loaded as the start loads it
        Libreria_Impostazioni._VG_linguaRoot = Path.Combine(Radice("003_Retail/install/LINGUA/ITA.xml"), "003_Retail", "install", "LINGUA", "ITA.xml")
        Localizzazione.CaricoDizionarioLocalizzazione()
        AvviaServer("SP_SELECT_COMUNE", Tabella("COMUNE", """MILANO""", """ROMA"""),
                    "SP_SELECT_DENOMINAZIONE_TIPOLOGIEOPERATORI", Tabella("DENOMINAZIONE", """CASSIERE"""),
                    "SP_SELECT_PROGID_OPERATORI", "{""output"":{""@progid"":7}}",
                    "SP_INSERT_OPERATORI", "{""rowsAffected"":1,""output"":{""@codeOperatore"":""OP007""}}",
                    "SP_OPERATORI_CONSUMI_DELETE", "{""output"":{""@result"":true}}")
        Dim password As String = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a023 As New A023_Operatori(Nothing, Nothing, 0, 0)
                    a023.Show()
                    a023._txtDenominazione.Text = "BIANCHI LUCA"
                    a023._txtCognome.Text = "BIANCHI"
                    a023._txtNome.Text = "LUCA"
                    a023._txtUtente.Text = "LUCA"
                    Evento(a023._cmbComune, "OnDropDown", EventArgs.Empty)
                    a023._cmbComune.SelectedItem = "ROMA"
                    Evento(a023._cmbTipologiaOperatore, "OnDropDown", EventArgs.Empty)
                    a023._cmbTipologiaOperatore.SelectedItem = "CASSIERE"
                    a023._txtPwd.Text = "1234"
                    a023._txtConfermaPwd.Text = "1243"
                    a023._bnInserisce.PerformClick()
                    password = a023._txtPwd.Text & "|" & a023._txtConfermaPwd.Text
                    a023._txtPwd.Text = "1234"
                    a023._txtConfermaPwd.Text = "1234"
                    a023._bnInserisce.PerformClick()
                    a023._bnAnnulla.PerformClick()
                End Using
            End Sub)
        Assert.Equal({Localizzazione._DG("88880508")}, messaggi.ToArray())
        Assert.Equal("|", password)
        Dim inserimento As String = Chiamate("SP_INSERT_OPERATORI").Single()
        Assert.Equal("""7""", Valore(inserimento, "@progid"))
        Assert.Equal("""ROMA""", Valore(inserimento, "@comune"))
        Assert.Equal("""CASSIERE""", Valore(inserimento, "@tipologiaOperatore"))
        Assert.Equal("""1234""", Valore(inserimento, "@password"))
        Assert.Equal("7", Valore(Chiamate("SP_INSERT_CONTATOREOPERATORI").Single(), "@count"))
        Assert.NotEmpty(Chiamate("commit"))
    End Sub

End Class
