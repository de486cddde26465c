Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The register's operator drawers (job 6: A212 in the back office, A210's count), the article
''' situation and stock screens (job 10: A020, A205) and the menu register's graphic article search
''' (job 25: B026 opening X010 in the mode of the former X011), each opened in the running program
''' (Banco.Programma) by its route or its opener. stubs/SqlServerStandIn answers from the test's
''' data folder.
''' </summary>
Public Class RegisterTests
    Inherits Banco

    ''' <summary>The drawers' one note as SP_BANCONOTE_SELECT_ELENCO gives it: 50 €, its cut T050.</summary>
    Private Shared ReadOnly Banconota50 As String = Tabella("SIMBOLO|CODICE|NOME|VALORE:decimal(18,2)|BANCONOTA:bit|PATH_IMG|UTILIZZABILE:bit|CODICE_TAGLIO|VALORE_IMPOSTABILE:bit",
                                                           """€"",""B50"",""50"",50.00,true,"""",true,""T050"",false")

    ''' <summary>
    ''' Job 6, operator drawers (A212, route H07, then A210): the operator's postponed drawers are
    ''' listed; a click on one opens its count (A210, state 4, count only), where closing with
    ''' nothing counted is refused (count compulsory); two 50 € notes and a card total of 15.50 are
    ''' then saved as the postponed drawer's count, its summary previewed, and the list read again.
    ''' </summary>
    <Fact>
    Public Sub CassettiOperatori_CassettoPosticipatoContato()
        AvviaServer("SP_CASSETTI_OPERATORI_LISTOF_POSTICIPATI", Tabella("DENOMINAZIONE|POSTAZIONE|CODICEPOSTAZIONE|CODICECASSETTO",
                                                                        """CASSETTO 14/12 MARIO"",""Cassa 1"",""CASSA01"",""CAS0000000000007"""),
                    "SP_BANCONOTE_SELECT_ELENCO@TIPO=True", Banconota50,
                    "SP_CASSETTI_DISTINTA_SELECT", Tabella("TIPO|VALORE:decimal(18,2)|CODICE", """CARTE DI CREDITO"",0,""CAR"""),
                    "SP_CASSETTI_OPERATORI_CONTEGGIO_CASSETTO_POSTICIPATO", "{""output"":{""@ESITO"":true,""@CODICE_STATO"":""STA0000000000009""}}",
                    "SP_CASSETTI_OPERATORI_INSERT_DETTAGLI", "{""output"":{""@ESITO"":""""}}",
                    "SP_CASSETTI_DISTINTA_INSERT", "{""output"":{""@ESITO"":""""}}")
        Dim righe As Integer = -1, totale As String = Nothing, pulsanti As Boolean() = Nothing
        Dim rapporti As New List(Of String)
        Dim messaggi As String() = ProgrammaSulPercorso(Of A212_CassettiOperatoriBackOffice)(A010_Principale.StatiPanDin.DOCUMENTI, "H07", {
            Sub(a212)
                righe = a212._dgv_righe.RowCount
                ' while it is open, its own route's button (H07) is off and the others stay on
                Dim principale As A010_Principale = Application.OpenForms.OfType(Of A010_Principale)().First()
                pulsanti = {principale(A010_Principale.StatiPanDin.DOCUMENTI, A010_Principale.PulsantiPanDin.Pulsante_03), principale(A010_Principale.StatiPanDin.DOCUMENTI, A010_Principale.PulsantiPanDin.Pulsante_07)}
                a212._dgv_righe.CurrentCell = a212._dgv_righe(0, 0)
                Chiama(a212, "_dgv_righe_CellClick", a212._dgv_righe, New DataGridViewCellEventArgs(0, 0))
                a212._bnEsci.PerformClick()
            End Sub},
            Sub(f)
                If TypeOf f Is A210_Gestione_CassettiOperatori Then
                    Dim a210 As A210_Gestione_CassettiOperatori = CType(f, A210_Gestione_CassettiOperatori)
                    a210._bnChiusuraNormale.PerformClick()
                    CType(a210._pnlBanconote.Controls(0), Button).PerformClick()
                    a210._dgvDistinta.CurrentCell = a210._dgvDistinta("VALORE", 0)
                    Chiama(a210, "_dgvDistinta_CellClick", a210._dgvDistinta, New DataGridViewCellEventArgs(1, 0))
                    totale = a210._txtImporto.Text
                    a210._bnChiusuraNormale.PerformClick()
                End If
            End Sub, New Queue(Of String)({"2", "15.5"}), {"//CASSETTO_OPERATORE_ConteggioObbligatorio", "True"}, rapporti:=rapporti)

        Assert.Equal(1, righe)
        Assert.Equal({True, False}, pulsanti)
        Assert.Equal("100,00", totale)
        Assert.Equal({"Obbligatorio l'inserimento di almeno un valore", "Fonfo Cassa Agg. non impostato, Continuare comunque?"}, messaggi.ToArray())
        Dim conteggio As String = Chiamate("SP_CASSETTI_OPERATORI_CONTEGGIO_CASSETTO_POSTICIPATO").Single()
        Assert.Equal("""CAS0000000000007""", Valore(conteggio, "@CODICE_CASSETTO"))
        Assert.Equal("2", Valore(conteggio, "@POSTICIPATA"))
        Dim dettaglio As String = Chiamate("SP_CASSETTI_OPERATORI_INSERT_DETTAGLI").Single()
        Assert.Equal("""T050""", Valore(dettaglio, "@CODICE_TAGLIO"))
        Assert.Equal("2", Valore(dettaglio, "@QTA"))
        Assert.Equal("""STA0000000000009""", Valore(dettaglio, "@CODICE_STATO"))
        Dim distinta As String = Chiamate("SP_CASSETTI_DISTINTA_INSERT").Single()
        Assert.Equal("""CAR""", Valore(distinta, "@CODICE"))
        Assert.Equal("15.5", Valore(distinta, "@VALORE"))
        Assert.Contains("testo=Conteggio Posticipato Cassetto Operatore ", rapporti)
        Assert.Equal(2, Chiamate("SP_CASSETTI_OPERATORI_LISTOF_POSTICIPATI").Length)
    End Sub

    ''' <summary>
    ''' A020's stock list, one article, and what A037 reads for it, 1A0000000042 (its record, its
    ''' list prices, its stock by unit, loose and in packs): ACQUA NATURALE 1L, 12 pieces, none
    ''' loose or in packs.
    ''' </summary>
    Private Shared ReadOnly Giacenze As String() = {
        "SP_SELECT_SITUAZIONEARTICOLI", Tabella("CODARTFORNITORE|DENOMINAZIONEARTICOLO|QUANTITATOTALESINGOLO:float|GIACENZASFUSO|QUANTITASINGOLIINCONFEZIONI:float|PREZZOACQUISTO:float|PREZZOVENDITA:float|FORNITORE|CATEGORIA|GRUPPO|CODARTICOLO|CODFORNITORE|GIACENZAGLOBALE:float|LIVELLO:float",
                                                """ART-0042"",""ACQUA NATURALE 1L"",12,""0"",0,0.2,0.45,""ROSSI SRL"",""BEVANDE"","""",""1A0000000042"",""F0001"",12,0"),
        "SP_SELECT_ARTICOLO_FOR_MULTILISTINO", Tabella("DENOMINAZIONE|PREZZOVENDITA:float|PRZL1:float|PRZL2:float|PRZL3:float|PRZL4:float|PRZL5:float", """ACQUA NATURALE 1L"",0.45,0.45,0.45,0.45,0.45,0.45").Replace("]}]}", "]}],""output"":{""@listinoDefault"":""L1""}}"),
        "SP_GETQUANTITAINGIACENZA_BYCODEARTICOLO", "{""output"":{""@qta"":12}}",
        "SP_GETQUANTITAINGIACENZA_BYCODPRD_INMODEACQUISTO", "{""output"":{""@qtaFinale"":12,""@modeAcquisto"":""pezzi""}}",
        "SP_REV_GIACENZE_PRODOTTI_GET_GIACENZE", "{""output"":{""@giacenza"":12,""@giacenzaSfuso"":0,""@giacenzaInConfezioni"":0}}",
        "SP_CONVERT_QTAINUDMA_IN_PEZZI", "{""output"":{""@giacenzaFinale"":0}}",
        "SP_GET_TOTARTICOLI_INCONFEZIONI_BYCODEARTICOLO", "{""output"":{""@qta"":0}}"}.Concat(ArticoloPerCodice(False)).ToArray()

    ''' <summary>
    ''' Job 10, article situation (A020, route A01): the stock list loads with the screen; a
    ''' name's prefix typed lists the matching articles, and the one picked opens its stock
    ''' (A037) for its code.
    ''' </summary>
    <Fact>
    Public Sub SituazioneArticoli_ArticoloCercatoPerNome_GiacenzaAperta()
        AvviaServer("SP_SELECT_DEN_ART_BYPREFISSO", Tabella("DENOMINAZIONE", """ACQUA NATURALE 1L"""),
                    "SP_SELECT_CODARTICOLO_BY_DENOMINAZIONE_E_FORN", "{""output"":{""@codArticolo"":""1A0000000042""}}")
        ScriviRisposte(Giacenze)
        Dim righe As Integer = -1, giacenza As String = Nothing, fatto As Boolean = False
        Dim messaggi As List(Of String) = Programma(ApriEAttendi(Sub(principale) Percorso(principale, A010_Principale.StatiPanDin.ANAGRAFICHE, "A01"), Function() fatto),
            Sub(f)
                If TypeOf f Is A020_SituazioneArticoli Then
                    Dim a020 As A020_SituazioneArticoli = CType(f, A020_SituazioneArticoli)
                    righe = a020._dgv_SituazioneArticoli.RowCount
                    a020._txtDenominazioneArticolo.Text = "acq"
                    Evento(a020._txtDenominazioneArticolo, "OnKeyUp", New KeyEventArgs(Keys.Q))
                    a020._lstDenominazioneArticolo.SelectedIndex = 0
                    Evento(a020._lstDenominazioneArticolo, "OnClick", EventArgs.Empty)
                    a020._bnAnnulla.PerformClick()
                    fatto = True
                ElseIf TypeOf f Is A037_GiacenzeProdotto Then
                    Dim a037 As A037_GiacenzeProdotto = CType(f, A037_GiacenzeProdotto)
                    giacenza = a037._lblCodiceArticolo.Text & "|" & a037._lblDenominazione.Text & "|" & a037._lblGiacenzaArticolo.Text
                    a037._bnAnnulla.PerformClick()
                End If
            End Sub)

        Assert.Equal(1, righe)
        Assert.Equal("1A0000000042|ACQUA NATURALE 1L|12,00", giacenza)
        Assert.Empty(messaggi)
        Assert.Equal("""acq""", Valore(Chiamate("SP_SELECT_DEN_ART_BYPREFISSO").Single(), "@prefx"))
        Assert.Equal("""ACQUA NATURALE 1L""", Valore(Chiamate("SP_SELECT_CODARTICOLO_BY_DENOMINAZIONE_E_FORN").Single(), "@denArticolo"))
    End Sub

    ''' <summary>
    ''' Job 10, simplified stock count (A205, from A020's button, inventory history on): the
    ''' screen opens on the inventory A020 generated; a scanned barcode raises the article's
    ''' stock by one, records the line in the inventory and lists it; leaving A020 offers the
    ''' inventory's report.
    ''' </summary>
    <Fact>
    Public Sub GiacenzeEasy_BarcodeLetto_GiacenzaAumentataEInventariata()
        AvviaServer("SP_STORICO_INVENTARI_GENERA_INVENTARIO", "{""output"":{""@inventario"":41}}",
                    "SP_STORICO_INVENTARI_SELECT_PRODOTTO_BY_BARCODE", "{""output"":{""@codProdotto"":""1A0000000042""}}")
        ScriviRisposte(Giacenze)
        Dim righe As Integer = -1, titolo As String = Nothing, situazione As Object = Nothing, fatto As Boolean = False, articolo As String = Nothing
        Dim rapporti As New List(Of String)
        Dim messaggi As List(Of String) = Programma(ApriEAttendi(Sub(principale) Percorso(principale, A010_Principale.StatiPanDin.ANAGRAFICHE, "A01"), Function() fatto),
            Sub(f)
                If TypeOf f Is A020_SituazioneArticoli Then
                    Dim a020 As A020_SituazioneArticoli = CType(f, A020_SituazioneArticoli)
                    a020._bn_giacenzeEasy.PerformClick()
                    situazione = a020._dgv_SituazioneArticoli("QUANTITATOTALESINGOLO", 0).Value
                    a020._bnAnnulla.PerformClick()
                    fatto = True
                ElseIf TypeOf f Is A205_GiacenzeEasy Then
                    Dim a205 As A205_GiacenzeEasy = CType(f, A205_GiacenzeEasy)
                    titolo = a205.Text.Trim()
                    ScriviRisposte("SP_STORICO_INVENTARI_SELECT", Tabella("CODPRODOTTO|DESCRIZIONE|QTAINIZIALE:decimal|QTA:decimal|DIFF:decimal|CODICETGS|IDRIGA:bigint",
                                                                          """8001234567890"",""ACQUA NATURALE 1L"",12,1,13,""1A0000000042"",1"))
                    a205._txt_barcode.Text = "8001234567890"
                    Evento(a205._txt_barcode, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    righe = a205._dgv_righe.RowCount
                    articolo = CStr(a205._dgv_righe("DESCRIZIONE", 0).Value)
                    a205._bnEsci.PerformClick()
                End If
            End Sub, impostazioni:={"//STORICO_INVENTARI", "SI"}, rapporti:=rapporti)

        Assert.Equal("Inventario N° 42", titolo)
        Assert.Equal(1, righe)
        Assert.Equal("ACQUA NATURALE 1L", articolo)
        Assert.Equal(13D, CDec(situazione))
        Assert.Equal("""8001234567890""", Valore(Chiamate("SP_STORICO_INVENTARI_SELECT_PRODOTTO_BY_BARCODE").Single(), "@barCode"))
        Dim giacenza As String = Chiamate("SP_UPDATE_GIACENZA_BYPRODOTTO").Single()
        Assert.Equal("""1A0000000042""", Valore(giacenza, "@codeProdotto"))
        Assert.Equal("13.0", Valore(giacenza, "@giacenza"))
        Dim inventario As String = Chiamate("SP_STORICO_INVENTARI_INSERT").Single()
        Assert.Equal("42", Valore(inventario, "@inventario"))
        Assert.Equal("12.0", Valore(inventario, "@qtaI"))
        Assert.Equal("1.0", Valore(inventario, "@qta"))
        Assert.Equal({"Si desidera visualizzare i Prodotti Inventariati?"}, messaggi.ToArray())
        Assert.Contains("Inventario=42", rapporti)
    End Sub

    ''' <summary>
    ''' Job 25, the graphic article search (X010 in the mode of the former X011, entity 500) as the
    ''' menu register (B026, long press of the main window's menu button) opens it to add an
    ''' article to a course: the course's touch group is found by the course's name and narrows the
    ''' search; the article clicked in the list is configured for the course and the list of its
    ''' articles read again.
    ''' </summary>
    <Fact>
    Public Sub MenuAnagrafica_RicercaGrafica_ArticoloAggiuntoAllaPortata()
        AvviaServer("SP_PORTATE_SELECT_FULL", Tabella("ID|DENOMINAZIONE|ORDINE:int", """PO01"",""PRIMI"",1"),
                    "SP_PORTATE_SELECT", Tabella("KAZI|DENOMINAZIONE|ORDINE:int|UTENTE|CREATEDON:datetime|LASTMODIFIED:datetime|ELIMINATO:bit",
                                                 """001"",""PRIMI"",1,""OP001"",""2024-05-31 18:30:00"",""2024-05-31 18:30:00"",false"),
                    "SP_TOUCH_G_GET_ID_BY_DESCRIZIONE", "{""output"":{""@ID"":5}}",
                    "SP_ARTICOLI_SELECT_FULL", Tabella("CODARTICOLO|DENOMINAZIONE", """1A0000000007"",""LASAGNE""", """1A0000000008"",""RAVIOLI"""),
                    "SP_PORTATE_CONFIGURAZIONI_INSERT", "{""output"":{""@ID"":""PC0000000000001""}}",
                    "SP_PORTATE_CONFIGURAZIONI_SELECT", Tabella("KAZI|MODE:tinyint|NELGIORNO:tinyint|INDATA:datetime|IDPORTATA|CODARTICOLO|UTENTE|CREATEDON:datetime|LASTMODIFIED:datetime|ELIMINATO:bit",
                                                                """001"",0,1,""2024-05-31 00:00:00"",""PO01"",""1A0000000008"",""OP001"",""2024-05-31 18:30:00"",""2024-05-31 18:30:00"",false"))
        Dim titolo As String = Nothing, articoli As String() = Nothing, fatto As Boolean = False
        Dim messaggi As List(Of String) = Programma(ApriEAttendi(Sub(principale) Chiama(principale, "_pbp_X09_ClickPlus", principale._pbp_X09, EventArgs.Empty, True), Function() fatto),
            Sub(f)
                If TypeOf f Is B026_MenuAnagrafica Then
                    Dim b026 As B026_MenuAnagrafica = CType(f, B026_MenuAnagrafica)
                    b026._btnConfigurazionePortate.PerformClick()
                    b026._lsbPortate2.SelectedIndex = 0
                    b026._btnAggiungiArticolo.PerformClick()
                    articoli = b026._lsbArticoli.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
                    b026._btnChiudi.PerformClick()
                    fatto = True
                ElseIf TypeOf f Is X010_RicercaGeneralizzata Then
                    Dim x010 As X010_RicercaGeneralizzata = CType(f, X010_RicercaGeneralizzata)
                    titolo = x010._lblTitolo.Text
                    ScriviRisposte("SP_PORTATE_CONFIGURAZIONI_SELECT_FULL", Tabella("ID|CODARTICOLO|DENART", """PC0000000000001"",""1A0000000008"",""RAVIOLI"""))
                    x010._dgvRicerca.Rows(1).Selected = True
                    Evento(x010._dgvRicerca, "OnClick", EventArgs.Empty)
                End If
            End Sub)

        Assert.Empty(messaggi)
        Assert.Equal("RICERCA ARTICOLO PER DENOMINAZIONE", titolo)
        Assert.Equal("""PRIMI""", Valore(Chiamate("SP_TOUCH_G_GET_ID_BY_DESCRIZIONE").Single(), "@DESCRIZIONE"))
        Assert.Equal("""5""", Valore(Chiamate("SP_ARTICOLI_SELECT_FULL")(0), "@ID"))
        Dim inserimento As String = Chiamate("SP_PORTATE_CONFIGURAZIONI_INSERT").Single()
        Assert.Equal("""1A0000000008""", Valore(inserimento, "@CODARTICOLO"))
        Assert.Equal("""PO01""", Valore(inserimento, "@IDPORTATA"))
        Assert.Equal({"RAVIOLI"}, articoli)
    End Sub

    ''' <summary>
    ''' The menu register (B026, long press of the main window's menu button) opens in the
    ''' configuration mode the settings hold (1, by day of the week): its radio button shows it and
    ''' the setting keeps it.
    ''' </summary>
    <Fact>
    Public Sub MenuAnagrafica_ApertaNellaModalitaSalvata()
        AvviaServer("SP_PORTATE_SELECT_FULL", Tabella("ID|DENOMINAZIONE|ORDINE:int", """PO01"",""PRIMI"",1"))
        Dim giornaliero As Boolean = False, modalita As Integer = -1, fatto As Boolean = False
        Dim messaggi As List(Of String) = Programma(ApriEAttendi(Sub(principale) Chiama(principale, "_pbp_X09_ClickPlus", principale._pbp_X09, EventArgs.Empty, True), Function() fatto),
            Sub(f)
                If TypeOf f Is B026_MenuAnagrafica Then
                    Dim b026 As B026_MenuAnagrafica = CType(f, B026_MenuAnagrafica)
                    giornaliero = b026._rdbGiornaliero.Checked
                    modalita = _VG_MENU_ModalitaConfigurazione
                    b026._btnChiudi.PerformClick()
                    fatto = True
                End If
            End Sub, impostazioni:={"//MENU_ModalitaConfigurazione", "1"})

        Assert.Empty(messaggi)
        Assert.True(giornaliero)
        Assert.Equal(1, modalita)
    End Sub

    ''' <summary>
    ''' Job 6, the operator's drawer at the register (A210 from the login and from the register
    ''' functions, B014, drawers on): with no drawer open on the station the login opens one with
    ''' its float (one 50 € note); then B014's withdrawal is refused without a causal, and with
    ''' the causal picked it is saved on the drawer the opening created, its summary printed on the
    ''' fiscal printer.
    ''' </summary>
    <Fact>
    Public Sub CassettoOperatore_ApertoAlLogin_PrelievoConCausale()
        Installa()
        Guardian._HandycapProgramma = False
        Dim misuratore As String = Stampante()
        AvviaServer("SP_REGISTRATORI_MISCONF_POSTAZIONE", misuratore, "SP_REGISTRATORI_MISCONF_POSTAZIONE_RAPPORTI", misuratore,
                    "SP_CASSETTI_OPERATORI_CHECK_STATO_POSTAZIONE", "{""output"":{""@CODICE_CASSETTO"":""""}}",
                    "SP_CASSETTI_OPERATORI_CHECK_STATO_OPERATORE", "{""output"":{""@ESITO"":0}}",
                    "SP_BANCONOTE_SELECT_ELENCO@TIPO=True", Banconota50,
                    "SP_CASSETTI_OPERATORI_INSERT_CASSETTO", "{""output"":{""@ESITO"":true,""@CODICE_CASSETTO"":""CAS0000000000008"",""@CODICE_STATO"":""STA0000000000010""}}",
                    "SP_CASSETTI_OPERATORI_INSERT_DETTAGLI", "{""output"":{""@ESITO"":""""}}",
                    "SP_CASSETTI_OPERATORI_REPORT", Tabella("RIGA", """CASSETTO OPERATORE 50,00"""),
                    "SP_CASSETTI_OPERATORI_SELECT_CAUSALI@DEFAULT=True", Tabella("DENOMINAZIONE|CODICE"),
                    "SP_CASSETTI_OPERATORI_SELECT_CAUSALI", Tabella("DENOMINAZIONE|CODICE", """VERSAMENTO BANCA"",""CAU0000000000003"""),
                    "SP_CASSETTI_OPERATORI_UPDATE_CASSETTO", "{""output"":{""@ESITO"":true,""@CODICE_STATO"":""STA0000000000011""}}")
        Dim importi As New List(Of String), fatto As Boolean = False
        Dim messaggi As List(Of String) = Programma(ApriEAttendi(Sub(principale) principale.A012_Scontrino1.CTRLREMOTO_Registratore(), Function() fatto),
            Sub(f)
                If TypeOf f Is B014_FunzioniDispositivi Then
                    Dim b014 As B014_FunzioniDispositivi = CType(f, B014_FunzioniDispositivi)
                    b014._bnPreleva.PerformClick()
                    b014.Close()
                    fatto = True
                ElseIf TypeOf f Is A210_Gestione_CassettiOperatori Then
                    Dim a210 As A210_Gestione_CassettiOperatori = CType(f, A210_Gestione_CassettiOperatori)
                    importi.Add(a210._lblImporto.Text)
                    If a210._cmbCausali.Visible Then
                        a210._bnChiusuraNormale.PerformClick()
                        Evento(a210._cmbCausali, "OnDropDown", EventArgs.Empty)
                        a210._cmbCausali.SelectedIndex = 1
                    End If
                    CType(a210._pnlBanconote.Controls(0), Button).PerformClick()
                    a210._bnChiusuraNormale.PerformClick()
                End If
            End Sub, New Queue(Of String)({"1", "1"}), {"//CASSETTO_OPERATORE_Enabled", "True"})
        Libreria_Impostazioni._VG_CASSETTO_OPERATORE.ManualDispose()

        Assert.Equal({"FONDO CASSA", "PRELEVAMENTO"}, importi.ToArray())
        Assert.Equal({"Causale Obbligatoria"}, messaggi.ToArray())
        Dim apertura As String = Chiamate("SP_CASSETTI_OPERATORI_INSERT_CASSETTO").Single()
        Assert.Equal("""RAD001OP00000001""", Valore(apertura, "@CODOPERATORE"))
        Assert.Equal("""CASSA01""", Valore(apertura, "@CODPOSTAZIONE"))
        Dim prelievo As String = Chiamate("SP_CASSETTI_OPERATORI_UPDATE_CASSETTO").Single()
        Assert.Equal("""CAS0000000000008""", Valore(prelievo, "@CODICE_CASSETTO"))
        Assert.Equal("""CAU0000000000003""", Valore(prelievo, "@CODICE_CAUSALE"))
        Assert.Equal("2", Valore(prelievo, "@TIPO_STATO"))
        Assert.Equal({"""STA0000000000010""", """STA0000000000011"""}, Chiamate("SP_CASSETTI_OPERATORI_INSERT_DETTAGLI").Select(Function(l) Valore(l, "@CODICE_STATO")).ToArray())
        Assert.Equal(3, Stampato("CASSETTO OPERATORE 50,00", 2).Split({"CASSETTO OPERATORE 50,00"}, StringSplitOptions.None).Length)
    End Sub

End Class
