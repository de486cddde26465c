Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Job 9, the articles' screens (A030's own buttons and the ARTICOLI panel's B02, B03, B05), run in
''' the program behind the licence check as the user opens them, against stubs/SqlServerStandIn on a
''' data folder of the test's own. A030's search and save are in SweepregTests, A202 in RegistriesTests.
''' </summary>
Public Class ArticlesTests
    Inherits Banco

    Public Overrides Sub Dispose()
        Guardian._Mod_BAR = False
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A030 (B01) in insert mode with its sub-screens: A030_Altro's media fields, refused while
    ''' its lists are not chosen, then name the article and give its price (20 less 10%); A038
    ''' sets the loose stock, A036 the order parameters (always reorder 12), A029 the packs to
    ''' discard, A047 the CALLANIA parameters (white, 2019, 75 cl at the sale price), A027 a pack
    ''' of 6. The article's save carries them all.
    ''' </summary>
    <Fact>
    Public Sub Anagrafica_NuovoArticoloConLeSueSchermate()
        Guardian._Mod_BAR = True
        Installa()
        ScriviRisposte("SP_SELECT_CODICE_FROM_FORNITORE", "{""output"":{""@value"":""F0001""}}",
                       "SP_SELECT_CODICE_FROM_MARCA", "{""output"":{""@value"":""M01""}}",
                       "SP_SELECT_CODICE_FROM_CATEGORIA", "{""output"":{""@value"":""C01""}}",
                       "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA", "{""output"":{""@isPresent"":false}}",
                       "SP_SELECT_IS_PRESENT_CODEBARCODE", "{""output"":{""@isPresent"":false}}",
                       "SP_SELECT_PROGID_ARTICOLI", "{""output"":{""@progid"":43}}",
                       "SP_INSERT_ARTICOLI", "{""rowsAffected"":1,""output"":{""@code"":""1A0000000043""}}",
                       "SP_SELECT_PROGID_CONFEZIONITEMPORANEE", "{""output"":{""@progid"":9}}",
                       "SP_INSERT_CONFEZIONITEMPORANEE", "{""rowsAffected"":1,""output"":{""@pProgId"":9}}",
                       "SP_ARTICOLI_MEDIA_SELECT_TIPO_CONDIZIONI", Tabella("CODICE|DESCRIZIONE", """4A01"",""MINT""", """5A01"",""NEAR MINT""", """6A01"",""DISCHI""", """7A01"",""JAZZ"""),
                       "SP_ARTICOLI_MEDIA_INSERT", "{""output"":{""@MSG"":""""}}")
        Dim altri As Integer
        Dim messaggi As String() = ProgrammaSulPercorso(Of A030_ArticoliAnagrafica)(A010_Principale.StatiPanDin.ARTICOLI, "B01", {
            Sub(a030)
                CompilaArticolo(a030)
                a030._bnAltro.PerformClick()
            End Sub,
            Sub(a030) a030._bnAltro.PerformClick(),
            Sub(a030) a030._bnQta.PerformClick(),
            Sub(a030) a030._bnParametriRiordino.PerformClick(),
            Sub(a030) a030._bnScartaConfezioni.PerformClick(),
            Sub(a030) a030._btnCALLANIA.PerformClick(),
            Sub(a030) a030._bnConfezione.PerformClick(),
            Sub(a030)
                a030._bnInserisci.Focus()
                a030._bnInserisci.PerformClick()
            End Sub},
            Sub(f)
                If TypeOf f Is A030_ArticoliAnagrafica_Altro Then
                    Dim altro As A030_ArticoliAnagrafica_Altro = CType(f, A030_ArticoliAnagrafica_Altro)
                    altro._txtqtaformato.Text = "1"
                    altro._txt_PrezzoLordo.Text = "20"
                    altro._txtScontoPerc.Text = "10"
                    altro._txtEtichetta.Text = "BLUE NOTE"
                    altro._txt_titolo.Text = "BLUE TRAIN"
                    altro._txtAutore.Text = "COLTRANE"
                    altro._txt_locazione.Text = "SCAFFALE 3"
                    altri += 1
                    If altri = 2 Then
                        For Each lista As ComboBox In {altro._cmbCondizioniDisco, altro._cmbCondizioniCopertina, altro._cmbReparto, altro._cmbCategoria}
                            lista.SelectedIndex = 0
                        Next
                    End If
                    altro._bnBack.PerformClick()
                ElseIf TypeOf f Is A038_Giacenze Then
                    Dim a038 As A038_Giacenze = CType(f, A038_Giacenze)
                    a038._txtQtaSingolo.Text = "24"
                    a038._bnImposta.PerformClick()
                ElseIf TypeOf f Is A036_ParametriOrdineArticolo Then
                    Dim a036 As A036_ParametriOrdineArticolo = CType(f, A036_ParametriOrdineArticolo)
                    a036._rdbRiordinaSempre.Checked = True
                    Evento(a036._lblValoreRiordinaSempre, "OnClick", EventArgs.Empty)
                    a036._btnConferma.PerformClick()
                ElseIf TypeOf f Is A029_ScartaConfezioniParametri Then
                    Dim a029 As A029_ScartaConfezioniParametri = CType(f, A029_ScartaConfezioniParametri)
                    a029._chkImpDefault.Checked = False
                    a029._nudLivelloGiacenza.Value = 5
                    a029._nudNumeroConfezioni.Value = 2
                    a029._bnConferma.PerformClick()
                ElseIf TypeOf f Is A047_ParametriArticoloCallania Then
                    Dim a047 As A047_ParametriArticoloCallania = CType(f, A047_ParametriArticoloCallania)
                    a047._txtAnno.Text = "2019"
                    a047._rdbBIANCO.Checked = True
                    Evento(a047._lblQta1, "OnClick", EventArgs.Empty)
                    a047._btnConferma.PerformClick()
                ElseIf TypeOf f Is A027_Confezioni Then
                    Dim a027 As A027_Confezioni = CType(f, A027_Confezioni)
                    a027._txtQtaInConfezione.Text = "6"
                    a027._txtCodiceABarre.Text = "8009876543227"
                    a027._txtAliqMaggVendita.Text = "5"
                    a027._bnInserisce.PerformClick()
                    a027.Close()
                End If
            End Sub,
            tastierino:=New Queue(Of String)({"12", "75"}), impostazioni:={"//CALLANIA_State", "True", "//ARTICOLI_ALTRO_Attiva", "True"})
        Assert.Equal({"Dati Incompleti, eventuali Aggiunte/Modifiche non verrano salvate!", Localizzazione._DG("88880545") & vbCrLf & Localizzazione._DG("88880546")}, messaggi)
        Dim confezione As String = Chiamate("SP_INSERT_CONFEZIONITEMPORANEE").Single()
        Assert.Equal("6.0", Valore(confezione, "@qta"))
        Assert.Equal("""CONF. COLTRANE - BLUE TRAIN - JAZZ DA 6""", Valore(confezione, "@denominazione"))
        Assert.Equal("113.4", Valore(confezione, "@prezzovendita"))
        Assert.Equal("""8009876543227""", Valore(confezione, "@codebarcode"))
        Assert.Equal("5.0", Valore(confezione, "@aliqmaggiorazioneven"))
        Dim articolo As String = Chiamate("SP_INSERT_ARTICOLI").Single()
        Assert.Equal("""COLTRANE - BLUE TRAIN - JAZZ""", Valore(articolo, "@denominazione"))
        Assert.Equal("18.0", Valore(articolo, "@prezzovendita"))
        Assert.Equal("true", Valore(articolo, "@inconfezione"))
        Assert.Equal("24.0", Valore(articolo, "@qtaSingoli"))
        Assert.Equal("5.0", Valore(articolo, "@livelloGiacenza"))
        Assert.Equal("2.0", Valore(articolo, "@nConfDaScartare"))
        Assert.Equal("9", Valore(Chiamate("SP_LOAD_OR_CLEAR_CONFEZIONITEMPORANEE_BYCODID").Single(), "@codeIdTemporaneoSessione"))
        Dim riordino As String = Chiamate("SP_INSERT_PARAMETRI_ORDINE_ARTICOLO").Single()
        Assert.Equal("""1A0000000043""", Valore(riordino, "@codarticolo"))
        Assert.Equal("2", Valore(riordino, "@tipocalcolo"))
        Assert.Equal("12.0", Valore(riordino, "@qtafissa"))
        Dim callania As String = Chiamate("CALLANIA_ARTICOLI_INSERT_UPDATE").Single()
        Assert.Equal("""2019""", Valore(callania, "@ANNO"))
        Assert.Equal("""2""", Valore(callania, "@TIPOLOGIA"))
        Assert.Equal("75", Valore(callania, "@VOLUME1"))
        Assert.Equal("18.0", Valore(callania, "@PREZZO1"))
        Dim media As String = Chiamate("SP_ARTICOLI_MEDIA_INSERT").Single()
        Assert.Equal("""1A0000000043""", Valore(media, "@CODPRODOTTO"))
        Assert.Equal("""BLUE NOTE""", Valore(media, "@ETICHETTA"))
        Assert.Equal("""7A01""", Valore(media, "@CODCATEGORIA"))
        Assert.Equal(2, File.ReadAllText(Path.Combine(_dati, "journal.jsonl")).Split({"""type"":""commit"""}, StringSplitOptions.None).Length - 1)
    End Sub

    ''' <summary>
    ''' A034 (B05): a brand with no name is refused; a named one is saved with the next progressive
    ''' number and the counter moved on.
    ''' </summary>
    <Fact>
    Public Sub Marche_NuovaMarcaSalvataColProgressivo()
        Installa()
        ScriviRisposte("SP_SELECT_PROGID_MARCHE", "{""output"":{""@progid"":12}}", "SP_INSERT_MARCHE", "{""rowsAffected"":1}")
        Dim messaggi As String() = ProgrammaSulPercorso(Of A034_Marche)(A010_Principale.StatiPanDin.ARTICOLI, "B05", {
            Sub(a034) a034._bnInserisce.PerformClick(),
            Sub(a034)
                a034._txtDenominazione.Text = "FONTI DI VINADIO"
                a034._bnInserisce.PerformClick()
            End Sub})
        Assert.Equal({Localizzazione._DG("00420504") & Localizzazione._DG("00420505")}, messaggi)
        Dim inserimento As String = Chiamate("SP_INSERT_MARCHE").Single()
        Assert.Equal("""12""", Valore(inserimento, "@progid"))
        Assert.Equal("""FONTI DI VINADIO""", Valore(inserimento, "@denominazione"))
        Assert.Equal("12", Valore(Chiamate("SP_INSERT_CONTATOREMARCHE").Single(), "@count"))
    End Sub

    ''' <summary>
    ''' A031 (B02): a barcode the database does not know shows its message; a known one loads the
    ''' article, and a second supplier picked in the list is added with its code and price.
    ''' </summary>
    <Fact>
    Public Sub Multifornitori_FornitoreAggiuntoAllArticoloTrovato()
        Installa()
        ScriviRisposte("SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", "{""output"":{""@MSG"":""Prodotto non trovato"",""@CODPRODOTTOBYEAN"":""""}}",
                       "SP_NEW_MULTIFORNITORI_SELECT_FORNITORI", Tabella("CODICE|DENOMINAZIONE", """F0002"",""BIANCHI SPA """),
                       "SP_NEW_MULTIFORNITORI_INSERT_FORNITORE", "{""output"":{""@result"":0}}")
        Dim fornitori As String() = Nothing
        Dim messaggi As String() = ProgrammaSulPercorso(Of A031_Multifornitori)(A010_Principale.StatiPanDin.ARTICOLI, "B02", {
            Sub(a031)
                a031._txt_barcode.Text = "8000000000000"
                Evento(a031._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            End Sub,
            Sub(a031)
                ScriviRisposte("SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI_BY_PREFISSO", "{""output"":{""@MSG"":"""",""@CODPRODOTTOBYEAN"":""1A0000000042""}}")
                a031._txt_barcode.Text = "8001234567890"
                Evento(a031._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Evento(a031._cmbFornitore, "OnDropDown", EventArgs.Empty)
                fornitori = a031._cmbFornitore.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
                a031._cmbFornitore.SelectedIndex = 1
                a031._txtCodFornitore.Text = "B-42"
                a031._txtPrezzoAcquisto.Text = "0,18"
                a031._bnAdd.PerformClick()
            End Sub})
        Assert.Equal({"Prodotto non trovato"}, messaggi)
        Assert.Equal({"", "BIANCHI SPA"}, fornitori)
        Dim inserimento As String = Chiamate("SP_NEW_MULTIFORNITORI_INSERT_FORNITORE").Single()
        Assert.Equal("""1A0000000042""", Valore(inserimento, "@codarticolo"))
        Assert.Equal("""F0002""", Valore(inserimento, "@codFornitore"))
        Assert.Equal("""B-42""", Valore(inserimento, "@codProdottoFornitore"))
        Assert.Equal("0.18", Valore(inserimento, "@prezzo"))
        ' the article's grid is loaded on opening, for the article found and after the supplier's add
        Assert.Equal(3, Chiamate("SP_NEW_MULTIFORNITORI_SELECT_PRODOTTI").Count(Function(c) c.Contains("""value"":""_dgvArticoli""")))
    End Sub

    ''' <summary>
    ''' A032 (B03): the composite article and its components are picked in their searches (Z010);
    ''' a quantity that is not a number is refused, then two components in a row are each saved
    ''' with quantity and waste, the composite reloaded with them and the component's fields cleared.
    ''' </summary>
    <Fact>
    Public Sub Composti_ComponenteAggiuntoAlComposto()
        Guardian._Mod_BAR = True
        Installa()
        Dim figli As String = "CODICE|DESCRIZIONE|UNITA|ARTICOLOCOMPOSTO:bit|QUANTITAINUDMA:decimal(18,4)|SCARTOINUDMA:decimal(18,4)"
        Dim aperol As String = """1A0000000051"",""APEROL 1L"",""litri"",false,0.06,0.01", prosecco As String = """1A0000000052"",""PROSECCO"",""litri"",false,0.09,0"
        ScriviRisposte("SP_SELECT_ARTICOLI_COMPOSTI", Tabella("CODICE|DENOMINAZIONE", """1A0000000050"",""SPRITZ"""),
                       "SP_SELECT_ARTICOLI_COMPOSTI_BYCODE", Tabella("DESCRIZIONE", """SPRITZ"""),
                       "SP_SELECT_ARTICOLI", Tabella("CODICE|CODFOR|DENOMINAZIONE|BARCODE", """1A0000000051"",""A-51"",""APEROL 1L"",""8001111111111"""),
                       "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODE", Tabella(figli, aperol),
                       "SP_INSERT_ARTICOLI_COMPOSTI", "{""rowsAffected"":1}")
        Dim padre As String = Nothing, figlio As String = Nothing, svuotati As New List(Of String)
        Dim messaggi As String() = ProgrammaSulPercorso(Of A032_ArticoliComposti)(A010_Principale.StatiPanDin.ARTICOLI, "B03", {
            Sub(a032) a032._bnRicerca.PerformClick(),
            Sub(a032) a032._bnRicercaArticoloFiglio.PerformClick(),
            Sub(a032)
                padre = a032._txtCodicePadre.Text & " " & a032._txtDenominazionePadre.Text
                figlio = a032._txtCodiceArticoloFiglio.Text & " " & a032._txtDenominazioneArticoloFiglio.Text
                a032._txtQuantitaArticoloFiglio.Text = "mezzo"
                a032._bnInserisciArticoloFiglio.PerformClick()
                a032._txtQuantitaArticoloFiglio.Text = "0,06"
                a032._txtScartoArticoloFiglio.Text = "0,01"
                ScriviRisposte("SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODECOMPOSTO", Tabella(figli, aperol))
                a032._bnInserisciArticoloFiglio.PerformClick()
                svuotati.Add(a032._txtCodiceArticoloFiglio.Text & a032._txtQuantitaArticoloFiglio.Text)
                ' the second component, found by the next search
                ScriviRisposte("SP_SELECT_ARTICOLI", Tabella("CODICE|CODFOR|DENOMINAZIONE|BARCODE", """1A0000000052"",""P-52"",""PROSECCO"",""8002222222222"""),
                               "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODE", Tabella(figli, prosecco), "SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODECOMPOSTO", Tabella(figli, aperol, prosecco))
            End Sub,
            Sub(a032) a032._bnRicercaArticoloFiglio.PerformClick(),
            Sub(a032)
                a032._txtQuantitaArticoloFiglio.Text = "0,09"
                a032._bnInserisciArticoloFiglio.PerformClick()
                svuotati.Add(a032._txtCodiceArticoloFiglio.Text & a032._txtQuantitaArticoloFiglio.Text)
            End Sub},
            SceltaDallaRicerca(1))
        Assert.Equal({Localizzazione._DG("00070516")}, messaggi)
        Assert.Equal("1A0000000050 SPRITZ", padre)
        Assert.Equal("1A0000000051 APEROL 1L", figlio)
        Dim inserimenti As String() = Chiamate("SP_INSERT_ARTICOLI_COMPOSTI")
        Assert.Equal({"""1A0000000051""", """1A0000000052"""}, inserimenti.Select(Function(c) Valore(c, "@codarticolofiglio")))
        Assert.All(inserimenti, Sub(c) Assert.Equal("""1A0000000050""", Valore(c, "@codarticolocomposto")))
        Assert.Equal("0.06", Valore(inserimenti(0), "@quantitainudma"))
        Assert.Equal("0.01", Valore(inserimenti(0), "@scartoinudma"))
        Assert.Equal("0.09", Valore(inserimenti(1), "@quantitainudma"))
        Assert.Equal({"", ""}, svuotati)
        Assert.Equal(3, Chiamate("SP_SELECT_ARTICOLI_COMPOSTI_FIGLI_BYCODECOMPOSTO").Length)
    End Sub

    ''' <summary>A030's new article DISCO typed in its boxes: brand, category, supplier and its code, barcode, prices 9 and 15.</summary>
    Private Shared Sub CompilaArticolo(ByVal a030 As A030_ArticoliAnagrafica)
        a030._txtDenominazione.Text = "DISCO"
        a030._txtMarca.Text = "FONTI"
        a030._txtCategoria.Text = "BEVANDE"
        a030._txtFornitore.Text = "ROSSI SRL"
        a030._txtCodFornitore.Text = "ART-0043"
        a030._txtCodiceABarre.Text = "8009876543210"
        a030._txtPrezzoAcquisto.Text = "9"
        a030._txtAgio.Text = "0"
        a030._txtPrezzoVendita.Text = "15"
    End Sub

    ''' <summary>The answers for A030 (B01) finding the packed article 1A0000000042 by its barcode 8001234567890, with its pack.</summary>
    Private Sub ArticoloTrovato()
        ScriviRisposte(ArticoloPerBarcode(True))
        ScriviRisposte("SP_SELECT_CONFEZIONI_BYCODEARTICOLO", Tabella("CODICE|DESCRIZIONE|QUANTITA:float|ISCONFEZIONETEMPORANEA:bit", """1B0000000007"",""CONF. ACQUA X6"",6,false"))
    End Sub

    ''' <summary>A030's step that types the found article's barcode and confirms it with Enter.</summary>
    Private Shared Sub CercaPerBarcode(ByVal a030 As A030_ArticoliAnagrafica)
        a030._txtCodiceABarre.Text = "8001234567890"
        Evento(a030._txtCodiceABarre, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' Runs A030 (B01) on the packed article found by its barcode and double-clicks its pack, whose
    ''' A027 opens in update mode on the pack's answers (supplier F0001, ROSSI SRL, with those a save
    ''' asks) and is handed to 'azione'. Returns the message boxes' texts shown from the route's click on.
    ''' </summary>
    Private Function SullaConfezioneCaricata(ByVal azione As Action(Of A027_Confezioni)) As String()
        Guardian._Mod_BAR = True
        Installa()
        ArticoloTrovato()
        ScriviRisposte("SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI", Tabella("DENOMINAZIONE|CODCONFFORNITORE|SCONTO:float|MAGGIORAZIONE:float|ALIQSCONTO:float|ALIQMAGGIORAZIONE:float|PREZZOVENDITA:float|PREZZO:float|CODFORNITORE|QUANTITA|CODICEABARRE|CONFEZIONI|VALORESCMAGG:float|VALORESCMAGGVEN:float|ISDEFAULT:bit",
                                                                                   """CONF. ACQUA X6"",""ART-0042-6"",0,0,0,0,2.7,1.2,""F0001"",""6"",""8001234567906"",""3"",0,0,true"),
                       "SP_SELECT_FORNITORE_FROM_CODICE", "{""output"":{""@value"":""ROSSI SRL""}}",
                       "SP_SELECT_CODICE_FROM_FORNITORE", "{""output"":{""@value"":""F0001""}}",
                       "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA", "{""output"":{""@isPresent"":false}}",
                       "SP_SELECT_IS_PRESENT_CODEBARCODE", "{""output"":{""@isPresent"":false}}",
                       "SP_UPDATE_CONFEZIONI", "{""rowsAffected"":1}")
        Return ProgrammaSulPercorso(Of A030_ArticoliAnagrafica)(A010_Principale.StatiPanDin.ARTICOLI, "B01", {
            AddressOf CercaPerBarcode,
            Sub(a030)
                a030._lstConfezione.SelectedIndex = 0
                Evento(a030._lstConfezione, "OnDoubleClick", EventArgs.Empty)
            End Sub},
            Sub(f)
                If TypeOf f Is A027_Confezioni Then azione(CType(f, A027_Confezioni))
            End Sub)
    End Function

    ''' <summary>
    ''' A030 (B01) with an article found by its barcode: its suppliers' button opens A039, which
    ''' lists the article's other suppliers.
    ''' </summary>
    <Fact>
    Public Sub Anagrafica_FornitoriDellArticoloTrovato()
        Guardian._Mod_BAR = True
        Installa()
        ArticoloTrovato()
        ScriviRisposte("SP_SELECT_ARTICOLI_FORNITORI", Tabella("CODICE|CODFOR|DENOMINAZIONE", """F0002"",""B-42"",""BIANCHI SPA"""))
        Dim fornitori As Integer = -1
        Dim messaggi As String() = ProgrammaSulPercorso(Of A030_ArticoliAnagrafica)(A010_Principale.StatiPanDin.ARTICOLI, "B01", {
            AddressOf CercaPerBarcode,
            Sub(a030) a030._bnArtFornitore.PerformClick()},
            Sub(f)
                If TypeOf f Is A039_ArticoliRicercaArticoliFornitori Then
                    fornitori = CType(CType(f, A039_ArticoliRicercaArticoliFornitori)._gridDati.DataSource, DataTable).Rows.Count
                    f.Close()
                End If
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal(1, fornitori)
        Assert.Equal("""1A0000000042""", Valore(Chiamate("SP_SELECT_ARTICOLI_FORNITORI").Single(), "@code"))
    End Sub

    ''' <summary>
    ''' A030 (B01) with the packed article found: its pack, double-clicked, opens A027 in update mode,
    ''' whose save updates the pack under its code (the save tells update from insert by the insert
    ''' button's caption) and names it from the article and its quantity.
    ''' </summary>
    <Fact>
    Public Sub Confezioni_LaConfezioneCaricataSiAggiorna()
        Dim messaggi As String() = SullaConfezioneCaricata(Sub(a027) a027._bnInserisce.PerformClick())
        Assert.Empty(messaggi)
        Dim aggiornamento As String = Chiamate("SP_UPDATE_CONFEZIONI").Single()
        Assert.Equal("""1B0000000007""", Valore(aggiornamento, "@code"))
        Assert.Equal("""CONF. ACQUA NATURALE 1L DA 6""", Valore(aggiornamento, "@denominazione"))
        Assert.Empty(Chiamate("SP_INSERT_CONFEZIONITEMPORANEE"))
    End Sub

    ''' <summary>
    ''' A030 (B01) in insert mode: a pack of 6 (A027) that the database does not insert is neither
    ''' counted nor committed nor listed on the article.
    ''' </summary>
    <Fact>
    Public Sub Confezioni_InserimentoSenzaRighe_NonSiConferma()
        Guardian._Mod_BAR = True
        Installa()
        ScriviRisposte("SP_SELECT_CODICE_FROM_FORNITORE", "{""output"":{""@value"":""F0001""}}",
                       "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA", "{""output"":{""@isPresent"":false}}",
                       "SP_SELECT_IS_PRESENT_CODEBARCODE", "{""output"":{""@isPresent"":false}}",
                       "SP_SELECT_PROGID_CONFEZIONITEMPORANEE", "{""output"":{""@progid"":9}}",
                       "SP_INSERT_CONFEZIONITEMPORANEE", "{""rowsAffected"":0}")
        Dim confezioni As Integer = -1
        Dim messaggi As String() = ProgrammaSulPercorso(Of A030_ArticoliAnagrafica)(A010_Principale.StatiPanDin.ARTICOLI, "B01", {
            Sub(a030)
                CompilaArticolo(a030)
                a030._bnConfezione.PerformClick()
                confezioni = a030._lstConfezione.Items.Count
            End Sub},
            Sub(f)
                If TypeOf f Is A027_Confezioni Then
                    Dim a027 As A027_Confezioni = CType(f, A027_Confezioni)
                    a027._txtQtaInConfezione.Text = "6"
                    a027._txtCodiceABarre.Text = "8009876543227"
                    a027._bnInserisce.PerformClick()
                    a027.Close()
                End If
            End Sub)
        Assert.Contains(Localizzazione._DG("88880503"), messaggi)
        Assert.Equal(0, confezioni)
        Assert.Empty(Chiamate("SP_INSERT_CONTATORE_CONFEZIONITEMPORANEE"))
        Assert.Empty(Chiamate("commit"))
    End Sub

    ''' <summary>
    ''' A027 opened on the loaded pack: the sale surcharge rate, typed twice, is recalculated once
    ''' per edit, so with the stock box emptied in between its second edit warns once of that box.
    ''' </summary>
    <Fact>
    Public Sub Confezioni_LaMaggiorazioneDiVenditaSiRicalcolaUnaVoltaPerModifica()
        Dim messaggi As String() = SullaConfezioneCaricata(
            Sub(a027)
                a027._txtAliqMaggVendita.Text = "5"
                a027._txtGiacenza.Text = ""
                a027._txtAliqMaggVendita.Text = "10"
                a027.Close()
            End Sub)
        Assert.Equal({Localizzazione._DG("00170521")}, messaggi)
    End Sub

    ''' <summary>
    ''' A027 opened on the loaded pack: a supplier's pack code longer than its 16 characters is
    ''' refused before the update, which would store it cut short.
    ''' </summary>
    <Fact>
    Public Sub Confezioni_CodiceFornitoreTroppoLungoNonSiAggiorna()
        Dim messaggi As String() = SullaConfezioneCaricata(
            Sub(a027)
                a027._txtCodConfFornitore.Text = "ART-0042-6-PACKS6"
                a027._bnInserisce.PerformClick()
                a027._txtCodConfFornitore.Text = "ART-0042-6-PACKS"
                a027._bnInserisce.PerformClick()
            End Sub)
        Assert.Equal({"Codice Confezione Fornitore troppo lungo, eventuale inserimento o modifica annullati"}, messaggi)
        Assert.Equal("""ART-0042-6-PACKS""", Valore(Chiamate("SP_UPDATE_CONFEZIONI").Single(), "@codiceConfFornitore"))
    End Sub

    ''' <summary>
    ''' A030 (B01) with the packed article found: its stock button opens A038, whose pack row,
    ''' clicked, opens A028; the pack's new quantity, confirmed, is saved and the packs reloaded.
    ''' </summary>
    <Fact>
    Public Sub Giacenze_QuantitaDellaConfezioneCambiata()
        Guardian._Mod_BAR = True
        Installa()
        ArticoloTrovato()
        ScriviRisposte("SP_SELECT_CONFEZIONI_QUANTITA", Tabella("CODICE|QUANTITA:float|DESCRIZIONE|ISCONFEZIONETEMPORANEA:bit", """1B0000000007"",6,""CONF. ACQUA X6"",false"),
                       "SP_UPDATE_QUANTITACONFEZIONI", "{""rowsAffected"":1}")
        Dim messaggi As String() = ProgrammaSulPercorso(Of A030_ArticoliAnagrafica)(A010_Principale.StatiPanDin.ARTICOLI, "B01", {
            AddressOf CercaPerBarcode,
            Sub(a030) a030._bnQta.PerformClick()},
            Sub(f)
                If TypeOf f Is A038_Giacenze Then
                    Dim a038 As A038_Giacenze = CType(f, A038_Giacenze)
                    ' (the grid is laid out, and its rows found under the mouse, once its page shows)
                    a038._tabQuantita.SelectedTab = a038._pagConfezioni
                    ClicCella(a038._gridConfezioni, 0, 1)
                    a038._btnChiudi.PerformClick()
                ElseIf TypeOf f Is A028_ConfezioniQuantita Then
                    Dim a028 As A028_ConfezioniQuantita = CType(f, A028_ConfezioniQuantita)
                    a028._txtQtaConfezione.Text = "4"
                    a028._bnAggiorna.PerformClick()
                End If
            End Sub)
        Assert.Equal({Localizzazione._DG("88880545") & vbCrLf & Localizzazione._DG("88880546")}, messaggi)
        Dim aggiornamento As String = Chiamate("SP_UPDATE_QUANTITACONFEZIONI").Single()
        Assert.Equal("""1B0000000007""", Valore(aggiornamento, "@codeconfezione"))
        Assert.Equal("4.0", Valore(aggiornamento, "@qta"))
        Assert.Equal("""RAD001OP00000001""", Valore(aggiornamento, "@codiceOperatore"))
        Assert.Equal(2, Chiamate("SP_SELECT_CONFEZIONI_QUANTITA").Length)
    End Sub

    ''' <summary>
    ''' A030 (B01): its barcode's print button opens A035, which refuses to print with no article;
    ''' with the article found, the label carries the supplier's code, the name and the price (as
    ''' the settings ask), and two copies go to the system printer (stubs/DeviceStandIns "ipp",
    ''' reached through CUPS_SERVER) in one job.
    ''' </summary>
    <Fact>
    Public Sub Anagrafica_EtichetteDellArticoloTrovato()
        Guardian._Mod_BAR = True
        Installa()
        ArticoloTrovato()
        ServizioDiStampa(Path.Combine(_dati, "ipp", "journal.jsonl"))
        Dim etichetta As String = Nothing
        Dim messaggi As String() = ProgrammaSulPercorso(Of A030_ArticoliAnagrafica)(A010_Principale.StatiPanDin.ARTICOLI, "B01", {
            Sub(a030) a030._bnStampaBarcode.PerformClick(),
            AddressOf CercaPerBarcode,
            Sub(a030) a030._bnStampaBarcode.PerformClick()},
            Sub(f)
                If TypeOf f Is A035_StampaEtichette Then
                    Dim a035 As A035_StampaEtichette = CType(f, A035_StampaEtichette)
                    etichetta = a035._lblAnteprima.Text
                    a035._nudCopie.Value = 2
                    a035._btnStampa.PerformClick()
                    If a035.Visible Then a035.Close()
                End If
            End Sub, impostazioni:={"//STAMPAETICHETTE_CodFornitore", "True", "//STAMPAETICHETTE_Prezzo", "True"})
        Assert.Equal({"Nessun codice da stampare"}, messaggi)
        Assert.Equal("ART-0042 ACQUA NATURALE 1L 0,45 €" & vbCrLf & "1A0000000042", etichetta)
        Dim lavori As String() = File.ReadAllLines(Path.Combine(_dati, "ipp", "journal.jsonl")).Where(Function(l) l.Contains("""operation"":""Create-Job""") OrElse l.Contains("""operation"":""Send-Document""")).ToArray()
        Assert.Equal(2, lavori.Length)
        Assert.Contains("/printers/LABEL01""", lavori(0))
        Assert.Contains("""pages"":2", lavori(1))
    End Sub

End Class
