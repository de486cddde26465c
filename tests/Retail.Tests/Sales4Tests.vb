Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Job 4, selling on the receipt with the screens around it, in the running program: the start
''' behind the licence check (mainModule.AvvioApplicazione) on a copy of the install root, the login,
''' then the main window's own receipt (A012_Scontrino1) and touch panels, each screen opened by the
''' handler that opens it. stubs/SqlServerStandIn answers from the test's data folder.
''' </summary>
Public Class Sales4Tests
    Inherits Banco

    ''' <summary>
    ''' Runs the program (Programma) on the stand-in's start data plus the answers given, with an
    ''' article sold by its code: in no bundle, not a newspaper, not exempt, no packs to discard.
    ''' </summary>
    Private Overloads Function Programma(ByVal risposte As String(), ByVal passo As Func(Of A010_Principale, Integer, Boolean), Optional ByVal altre As Action(Of Form) = Nothing,
                                         Optional ByVal impostazioni As String() = Nothing) As List(Of String)
        Installa()
        Guardian._HandycapProgramma = False
        ScriviRisposte("SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO", "{""output"":{""@isInBoundle"":false}}",
                       "SP_CHECK_CODARTICOLO_EDICOLA", "{""output"":{""@isNotEdicola"":true}}",
                       "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO", "{""output"":{""@isEsente"":false}}",
                       "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO", "{""output"":{""@scartoAvvenuto"":false}}")
        ScriviRisposte(risposte)
        Return Programma(passo, altre, impostazioni:=impostazioni)
    End Function

    ''' <summary>
    ''' A013 and B020: a button of the main window's touch panel (A013_Touch1) sells its article on
    ''' the receipt (no bundle holds it, so its exact code is read and written to the bill at its
    ''' price); the receipt's variant button (FN02) opens B020 on that row, and a variant added with
    ''' CON writes the row's new price (2.00 + 0.50) and its description with the variant's segment.
    ''' Adding on the fly a variant already listed is refused with its message.
    ''' </summary>
    <Fact>
    Public Sub Touch_ArticoloVenduto_VarianteAggiunta()
        Guardian._Mod_RISTORANTE = True
        Dim variante As String = Nothing
        Dim messaggi As List(Of String) = Programma({
                "SP_TOUCH_P_SELECT_PULSANTI", PulsanteTouch("A002"),
                "SP_GET_ARTICOLO_FOR_SCONTRINO", Articolo("A002", "CAFFE", "2.00"),
                "SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":1},""rowsAffected"":1}",
                "SP_LEGGI_CONTO", Conto("", {"A002", "CAFFE", "1", "2.00"}),
                "SP_VARIANTI_SELECT_BY_CODPRODOTTO", "{""results"":[{""columns"":[""DENOMINAZIONE:nvarchar(50)"",""VARIAZIONE_POS:float"",""VARIAZIONE_NEG:float"",""CODVARIANTE:nchar(16)""],""rows"":[[""PANNA"",0.5,0,""V01""]]}],""output"":{""@LETTERS"":""P""}}",
                "SP_VARIANTI_GET_VARIAZIONEPOS_BY_CODICE", "{""output"":{""@variazionePOS"":0.5}}",
                "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE", "{""output"":{""@denominazione"":""PANNA""}}",
                "SP_CONTISCONTRINO_GET_QTA_COMANDA", "{""output"":{""@QUANTITACOMANDA"":0,""@CODICECATEGORIA"":"""",""@DESCRIZIONE"":"""",""@IDCONTO"":1}}"},
            Function(principale, n)
                Select Case n
                    Case 1
                        principale.A013_Touch1.Aggiorna()
                        Dim pulsante As Control = principale.A013_Touch1._CTRLTouch.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "PictureTouch")
                        Evento(pulsante, "OnClick", EventArgs.Empty)
                    Case 2
                        Evento(principale.A012_Scontrino1._btnPULS_FN02, "OnClick", EventArgs.Empty)
                        Return False
                End Select
                Return True
            End Function,
            Sub(f)
                If TypeOf f Is B020_SelezioneVariante AndAlso variante Is Nothing Then
                    Dim b020 As B020_SelezioneVariante = CType(f, B020_SelezioneVariante)
                    variante = ""
                    Posta(b020, Sub()
                                    b020._txtInsertOnFly.Text = "panna"
                                    Evento(b020._txtInsertOnFly, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                                    Chiama(b020, "_dgvVarianti_CellContentClick", b020._dgvVarianti, New DataGridViewCellEventArgs(2, 0))
                                    variante = b020._lblDescrizione.Text
                                    b020._bnAnnulla.PerformClick()
                                End Sub)
                End If
            End Sub)

        Assert.Equal({"Variante già presente"}, messaggi.ToArray())
        Dim scrittura As String = Chiamate("SP_SCRIVI_CONTO").Single()
        Assert.Contains("""name"":""@codarticolo"",""type"":""nchar(16)"",""out"":false,""value"":""A002""", scrittura)
        Assert.Contains("""name"":""@prezzounitario"",""type"":""decimal(18,9)"",""out"":false,""value"":2.000000000", scrittura)
        Assert.Contains("""name"":""@prezzounitario"",""type"":""decimal(18,9)"",""out"":false,""value"":2.500000000", Chiamate("SP_UPDATE_PREUNI_RIGA").Single())
        Dim descrizione As String = Chiamate("SP_UPDATE_DESC_RIGA").Single()
        Assert.Contains("§V01             +100050", descrizione)
        Assert.Contains("+ PANNA (+0,50 €)", variante)
    End Sub

    ''' <summary>
    ''' A017: the main window's value-sale button (T09) shows the free sale; its article button opens
    ''' the search (Z010) and the department article clicked there is the one sold. OK with no price
    ''' is refused; with 3,50 and quantity 2 the article goes to the receipt as a department sale,
    ''' and its row gets the price and the quantity typed.
    ''' </summary>
    <Fact>
    Public Sub VenditaLibera_PrezzoMancanteRifiutato_PoiVenduto()
        Dim a017 As A017_VenditaLibera = Nothing
        Dim visibile As Boolean
        Dim messaggi As List(Of String) = Programma({
                "SP_SELECT_ARTICOLI", Tabella("CODICE:nchar(16)|Denominazione:nvarchar(100)", """R01"",""REPARTO ALIMENTARI"""),
                "SP_GET_ARTICOLO_FOR_SCONTRINO", Articolo("R01", "REPARTO ALIMENTARI", "0"),
                "SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":1},""rowsAffected"":1}",
                "SP_LEGGI_CONTO", Conto("", {"R01", "REPARTO ALIMENTARI", "1", "0"})},
            Function(principale, n)
                a017 = principale.A017_VenditaLibera1
                Select Case n
                    Case 1
                        Chiama(principale, "_pbp_T09_Click", principale, EventArgs.Empty)
                        visibile = a017.Visible
                        Evento(a017._btnArticolo, "OnClick", EventArgs.Empty)
                    Case 2
                        a017._tastierino.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                    Case 3
                        a017._txtPrezzo.Text = "3,50"
                        a017._txtQuantita.Text = "2"
                        a017._tastierino.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                        Return False
                End Select
                Return True
            End Function,
            SceltaDallaRicerca(0))

        Assert.True(visibile)
        Assert.Equal({"Prezzo non valido"}, messaggi.ToArray())
        Assert.Equal("R01", a017.articoloRicercato)
        Assert.False(a017.Visible)
        Assert.Contains("""value"":""R01""", Chiamate("SP_SCRIVI_CONTO").Single())
        Assert.Contains("""name"":""@prezzounitario"",""type"":""decimal(18,9)"",""out"":false,""value"":3.500000000", Chiamate("SP_UPDATE_PREUNI_RIGA").Single())
        Assert.Contains("""value"":2.000000000", Chiamate("SP_UPDATE_QTA_RIGA").Single())
    End Sub

    ''' <summary>
    ''' A019: with the tobacco touch panel on in the settings, the main window's value-sale button
    ''' (T09) shows it; quantity 2 on its keypad, then a product's button: no motor of the vending
    ''' machine holds the product, and the cashier is asked whether to sell anyway; confirmed, each
    ''' unit is sold on the receipt through the main window (two rows of the product at its price).
    ''' </summary>
    <Fact>
    Public Sub Tabacchi_SenzaMotoreConfermato_DueUnitaVendute()
        Dim visibile As Boolean, quantita As String = Nothing
        Dim messaggi As List(Of String) = Programma({
                "SP_TOUCH_P2_SELECT_PULSANTI", Tabella("X:int|Y:int|FORMA:tinyint|TESTO:nvarchar(100)|IMMAGINE:nvarchar(255)|CODICE:nvarchar(100)", "0,0,0,""MARLBORO"","""",""T001"""),
                "SP_GET_ARTICOLO_FOR_SCONTRINO", Articolo("T001", "MARLBORO ROSSE", "6.20"),
                "SP_SCRIVI_CONTO", "{""output"":{""@IDRiga"":1},""rowsAffected"":1}",
                "SP_LEGGI_CONTO", Conto("", {"T001", "MARLBORO ROSSE", "1", "6.20"})},
            Function(principale, n)
                Dim a019 As A019_TouchTabacchi = principale.A019_TouchTabacchi1
                Chiama(principale, "_pbp_T09_Click", principale, EventArgs.Empty)
                visibile = a019.Visible
                principale.RIPETITORE_TOUCH_AGGIORNA()
                Evento(a019._btnPULS_2, "OnClick", EventArgs.Empty)
                quantita = a019._lblQTA.Text
                Evento(a019._CTRLTouch2.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "PictureTouch"), "OnClick", EventArgs.Empty)
                Return False
            End Function, impostazioni:={"//TOUCHTABACCHI_Attivo", "True"})

        Assert.True(visibile)
        Assert.Equal("x 2", quantita)
        Assert.Equal({"Nessun motore associato all'articolo, procedere comunque con la vendita?"}, messaggi.ToArray())
        Assert.Single(Chiamate("SP_GMVENDING_ARTICOLI_GET_MOTORS"))
        Dim scritture As String() = Chiamate("SP_SCRIVI_CONTO")
        Assert.Equal(2, scritture.Length)
        Assert.All(scritture, Sub(r) Assert.Contains("""name"":""@prezzounitario"",""type"":""decimal(18,9)"",""out"":false,""value"":6.200000000", r))
        Assert.All(scritture, Sub(r) Assert.Contains("""value"":""T001""", r))
    End Sub

    ''' <summary>
    ''' A016 and A055: with the newsstand module, the main window's bundle button (T05) shows the
    ''' bundle panel, which opens a new bundle (B07); a touch button's article that is no newspaper
    ''' is left out of it, a newspaper is added. The button again opens the bundle's data (A055) for
    ''' that bundle: a duration of 400 days is refused (the 10 read stay), and the data are saved.
    ''' </summary>
    <Fact>
    Public Sub Bundle_GiornaleAggiunto_DatiSalvati()
        Guardian._Mod_EDICOLA = True
        Dim oggi As Date = Date.Today, giorni As String = Nothing
        Dim messaggi As List(Of String) = Programma({
                "SP_SELECT_PROGID_BOUNDED", "{""output"":{""@progid"":7}}",
                "SP_INSERT_BOUNDED", "{""output"":{""@codbounded"":""B07""},""rowsAffected"":1}",
                "SP_INSERT_CONTATOREBOUNDED", "{""rowsAffected"":1}",
                "SP_SELECT_BOUNDED_BY_CODE", Tabella("GGINIZIO|MMINIZIO|YYINIZIO|GGFINE|MMFINE|YYFINE|LUN|MAR|MER|GIO|VEN|SAB|DOM|PERPETUA",
                                                     oggi.Day & "," & oggi.Month & "," & oggi.Year & "," & oggi.AddDays(10).Day & "," & oggi.AddDays(10).Month & "," & oggi.AddDays(10).Year & ",true,false,false,false,false,false,false,false"),
                "SP_TOUCH_P_SELECT_PULSANTI", PulsanteTouch("A002")},
            Function(principale, n)
                Select Case n
                    Case 1
                        Chiama(principale, "_pbp_T05_ClickPlus", principale, EventArgs.Empty, False)
                        principale.A013_Touch1.Aggiorna()
                        Evento(principale.A013_Touch1._CTRLTouch.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "PictureTouch"), "OnClick", EventArgs.Empty)
                        ScriviRisposte("SP_TOUCH_P_SELECT_PULSANTI", PulsanteTouch("Q001"),
                                       "SP_SELECT_ARTICOLI_EDICOLA_BYCODEARTICOLO", Tabella("PREZZOVENDITA:decimal(18,2)|TITOLO|SOTTOTITOLO|UBICAZIONE|PERMANENZA:int|BARCODE|BARCODEUSCITA|CODICEINFORETE|IMMAGINE|IDFORMATO:int|CODICETESTATA|DATAPUBBLICAZIONE:datetime|GIACENZAINIZIALE:int|GIACENZAATTUALE:int|ANNOTAZIONI|CODICEARTICOLO",
                                                                                            "1.50,""CORRIERE"","""","""",1,""977"",""977"",""123"","""",1,""T1"",""2026-01-01 00:00:00"",10,10,"""",""Q001"""),
                                       "SP_CHECK_ARTICOLO_BOUNDED_ISPRESENT", "{""output"":{""@isPresent"":false}}",
                                       "SP_INSERT_ANAARTICOLI_BOUNDED", "{""rowsAffected"":1}",
                                       "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODE", Tabella("CODICE:nchar(16)|TITOLO:nvarchar(100)", """Q001"",""CORRIERE"""))
                        principale.A013_Touch1.Aggiorna()
                        Evento(principale.A013_Touch1._CTRLTouch.Controls.Cast(Of Control)().Single(Function(c) c.GetType().Name = "PictureTouch"), "OnClick", EventArgs.Empty)
                    Case 2
                        Chiama(principale, "_pbp_T05_ClickPlus", principale, EventArgs.Empty, False)
                        Return False
                End Select
                Return True
            End Function,
            Sub(f)
                If TypeOf f Is A055_EdicolaBundleDati AndAlso giorni Is Nothing Then
                    Dim a055 As A055_EdicolaBundleDati = CType(f, A055_EdicolaBundleDati)
                    giorni = ""
                    Posta(a055, Sub()
                                    Evento(a055._txtGiorni, "OnGotFocus", EventArgs.Empty)
                                    a055._txtGiorni.Text = "400"
                                    Evento(a055._txtGiorni, "OnLostFocus", EventArgs.Empty)
                                    giorni = a055._txtGiorni.Text
                                    a055._bnInserisce.PerformClick()
                                End Sub)
                End If
            End Sub)

        Assert.Empty(messaggi)
        Assert.Equal("10", giorni)
        Assert.Single(Chiamate("SP_INSERT_BOUNDED"))
        Dim aggiunto As String = Chiamate("SP_INSERT_ANAARTICOLI_BOUNDED").Single()
        Assert.Contains("""name"":""@codarticolo"",""type"":""nchar(16)"",""out"":false,""value"":""Q001""", aggiunto)
        Assert.Contains("""name"":""@codbounded"",""type"":""nchar(16)"",""out"":false,""value"":""B07""", aggiunto)
        Dim salvato As String = Chiamate("SP_UPDATE_BOUNDED").Single()
        Assert.Contains("""name"":""@code"",""type"":""nchar(16)"",""out"":false,""value"":""B07""", salvato)
        Assert.Contains("""name"":""@ggfine"",""type"":""tinyint"",""out"":false,""value"":" & oggi.AddDays(10).Day & "}", salvato)
        Assert.Empty(Chiamate("SP_DELETE_BOUNDED"))
        Assert.Empty(Chiamate("SP_SCRIVI_CONTO"))
    End Sub

    ''' <summary>
    ''' B019: fidelity cards read in turn into the receipt's article box (PAY and six digits) while the
    ''' bill holds 10.00 of goods, which the card's discount brings to 9.00; the stand-in knows the
    ''' last card only, as 'carta' (a row of SP_SELECT_DATI_FIDELITY_BYBARCODE: type, unit, current
    ''' value, ..., limit). The fidelity window it opens goes to 'finestra' and is then charged on the
    ''' receipt, which goes to 'letto' once the card is read.
    ''' </summary>
    Private Function CarteFidelity(ByVal codici As String(), ByVal carta As String, ByVal finestra As Action(Of B019_Fidelity), ByVal letto As Action(Of A012_Scontrino)) As List(Of String)
        Dim aperta As Boolean = False
        Return Programma({
                "SP_LEGGI_CONTO", Conto("", {"A002", "CAFFE", "1", "10.00"}),
                "SP_SELECT_TOTALESCONTATO_BY_FIDELITY_BY_BARCODE", "{""output"":{""@esito"":0,""@totaleContoScontato"":9.00,""@scontoMaggiorazione"":1.00}}",
                "SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO", "{""output"":{""@isScontoOk"":true}}",
                "SP_SELECT_FULL_CLIENTE_FROM_CODICE", Tabella("INORDINE:bit|NONINAUTOMATICO:bit|DENOMINAZIONE|COGNOME|NOME|VIA|CODICECOMUNE|TELEFONO|CODICEPAGAMENTO|FAX|NUMEROCELLULARE|INDIRIZZOMAIL|CODICEFISCALE|PIVA|NOMEBREVE|WEB|SCONTO:decimal(18,2)|MAGGIORAZIONE:decimal(18,2)|ALIQSCONTO:decimal(18,2)|ALIQMAGGIORAZIONE:decimal(18,2)|TIPOLOGIECLIENTI|NOTE|DATADINASCITA:datetime|VARIAZIONESUESENTI:bit",
                                                              "false,false,""ROSSI MARIO"",""ROSSI"",""MARIO"","""","""","""",""CON"","""","""","""","""","""",""ROSSI"","""",0,0,0,0,""PRIVATI"","""",null,false"),
                "SELECT.ANACLIENTI", Tabella("VARIAZIONESUESENTI:bit", "false")},
            Function(principale, n)
                Dim scontrino As A012_Scontrino = principale.A012_Scontrino1
                If n = codici.Length Then
                    ScriviRisposte("SP_SELECT_DATI_FIDELITY_BYBARCODE", Tabella("IDTIPOLOGIA:int|IDUNITA:int|VALORECORRENTE:decimal(18,3)|CODICEFIDELITY:nvarchar(16)|DENOMINAZIONECLIENTE:nvarchar(100)|CODICECLIENTE:nvarchar(16)|DESCRIZIONETIPOLOGIA:nvarchar(50)|DESCRIZIONEUNITA:nvarchar(50)|FIDOMASSIMO:decimal(18,3)|STAMPATAGLIANDO:bit|PUNTI:int|EURO:int", carta))
                End If
                scontrino._txtCodArticolo.Text = codici(n - 1)
                Evento(scontrino._txtCodArticolo, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                If n < codici.Length Then Return True
                letto(scontrino)
                Return False
            End Function,
            Sub(f)
                If TypeOf f Is B019_Fidelity AndAlso Not aperta Then
                    aperta = True
                    Dim b019 As B019_Fidelity = CType(f, B019_Fidelity)
                    finestra(b019)
                    Posta(b019, AddressOf b019._bnAddebitaScontrino.PerformClick)
                End If
            End Sub)
    End Function

    ''' <summary>
    ''' B019: a card the database does not know is refused with its message; a known prepaid one has
    ''' the bill's total with the card's discount worked out (9.00) and opens the fidelity window on
    ''' it, which shows the card's new balance (50 - 9); charging it on the receipt hands the card and
    ''' its customer (C01) back to the receipt.
    ''' </summary>
    <Fact>
    Public Sub Fidelity_CartaSconosciutaRifiutata_PoiAddebitata()
        Dim nuovoValore As String = Nothing, cliente As String = Nothing, fidelity As String = Nothing
        Dim messaggi As List(Of String) = CarteFidelity({"PAY000009", "PAY000001"}, "1,1,50,""F01"",""ROSSI MARIO"",""C01"",""PREPAGATA"",""EURO"",0,false,0,0",
            Sub(b019)
                nuovoValore = b019._txtNuovoValore.Text
                cliente = b019._txtCliente.Text
            End Sub,
            Sub(scontrino) fidelity = scontrino.codiceFidelityPassata)

        Assert.Equal({Localizzazione._DG("09050528")}, messaggi.ToArray())
        Assert.Equal("ROSSI MARIO", cliente)
        Assert.Equal(41D, Decimal.Parse(nuovoValore))
        Assert.Equal("F01", fidelity)
        Assert.Contains(Chiamate("SP_INSERT_CLIENTE_IN_SCONTRINO"), Function(l) l.Contains("""name"":""@codcliente"",""type"":""nchar(16)"",""out"":false,""value"":""C01"""))
        Dim letture As String() = Chiamate("SP_SELECT_DATI_FIDELITY_BYBARCODE")
        Assert.Contains("""value"":""PAY000009""", letture(0))
        Assert.All(letture.Skip(1), Sub(l) Assert.Contains("""value"":""PAY000001""", l))
        Assert.Contains("""name"":""@barcode"",""type"":""nvarchar(50)"",""out"":false,""value"":""PAY000001""", Chiamate("SP_SELECT_TOTALESCONTATO_BY_FIDELITY_BY_BARCODE").Last())
    End Sub

    ''' <summary>
    ''' B019: a top-up card holding 30 of its limit of 45; the bill of 9.00 takes it to 39, within the
    ''' limit, so the window shows 6 left and the receipt takes the card as good for the sale.
    ''' </summary>
    <Fact>
    Public Sub Fidelity_CartaACaricoEntroIlFido_BuonaPerLaVendita()
        Dim residuo As String = Nothing, buona As Boolean = False
        Dim messaggi As List(Of String) = CarteFidelity({"PAY000001"}, "2,1,30,""F02"",""ROSSI MARIO"",""C01"",""A CARICO"",""EURO"",45,false,0,0",
            Sub(b019) residuo = b019._txtResiduoRossaFidelity.Text,
            Sub(scontrino) buona = scontrino.okCardForSell)

        Assert.Empty(messaggi)
        Assert.Equal(6D, Decimal.Parse(residuo))
        Assert.True(buona)
    End Sub

End Class
