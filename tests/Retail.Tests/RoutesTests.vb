Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Every screen of the main window's dynamic panel opens by its route, in the running
''' program behind the licence check (Banco.Programma), against stubs/SqlServerStandIn on a data folder of the test's own.
''' </summary>
Public Class RoutesTests
    Inherits Banco

    Public Overrides Sub Dispose()
        For Each campo As String In {"_Mod_BAR", "_Mod_EDICOLA", "_Mod_MULTIAZIENDA", "_Mod_LABELSYSTEM", "_Mod_InterfVending"}
            GetType(Guardian).GetField(campo).SetValue(Nothing, False)
        Next
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Each route (panel, button code, the screen it opens) is clicked on the main window as the
    ''' user does: the panel is set, the button that carries the code is clicked; the screen that
    ''' opens is recorded with every message box shown meanwhile, then closed after a second, by its
    ''' own exit button where it refuses Close (as most do until their exit sets _chiudi; A140's is its
    ''' save). No error box is expected; a screen left open fails the route. Codes that switch the
    ''' panel are checked by the panel they set. Left out: E05 (the DL restore asks a confirmation
    ''' and then writes to the database; with the setting off it only says it is disabled), F01 and
    ''' F02 (the program gives them no action).
    ''' </summary>
    <Fact>
    Public Sub OgniPercorso_ApreLaSuaSchermataSenzaErrori()
        Installa()
        Dim anteprima As String = Path.Combine(_dati, "black.png")
        Using immagine As New Drawing.Bitmap(4, 4)
            immagine.Save(anteprima)
        End Using
        ' the default merchant; A140's skin (its preview), language and document; A041's articles for the invoicing cost; A063's check of the shifts;
        ' the orders' settings (A190); the next document numbers (A131, A187, A187_MultiAz_NoteCredito, A207)
        ScriviRisposte("SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"),
                       "SP_SELECT_SKIN_ATTUALE", "{""output"":{""@descrizione"":""BLACK"",""@path"":" & Newtonsoft.Json.JsonConvert.ToString(anteprima) & "}}",
                       "SP_SELECT_LINGUA_ATTUALE", "{""output"":{""@descrizione"":""ITALIANO""}}",
                       "SP_SELECT_DOCUMENTO_ATTUALE", "{""output"":{""@descrizione"":""SCONTRINO""}}",
                       "SP_UPDATE_LINGUA_ATTUALE", "{""output"":{""@path"":""LINGUA/ITA.xml""}}",
                       "SP_SELECT_COD_DOCUMENTO_FROM_DESCRIZIONE", "{""output"":{""@coddocumento"":""1""}}",
                       "SP_SELECT_ARTICOLI_SINGOLI", "{""results"":[{""columns"":[""CODICE:nchar(16)"",""DENOMINAZIONE""],""rows"":[]}]}",
                       "SP_NEW_TURNI_VALIDAZIONE_ORARI", "{""output"":{""@msg"":""""}}",
                       "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI", "{""output"":{""@categoria"":"""",""@percorsoLogista"":"""",""@Fornitore"":"""",""@Articolo"":"""",""@statoInvioNewProdotti"":""0""}}",
                       "SP_NEW_ORDINI_SELECT_IMPO_VARIE_FOR_FORNITORE", "{""output"":{""@decimalacq"":2,""@decimalqta"":0,""@percorsoPDF"":"""",""@ggvendita"":30,""@tipoGgVendita"":false,""@gestioneFocusRicerca"":false," &
                           """@tastoFocus"":0,""@rigaMultipla"":0,""@aumentoPerc"":0,""@onlyNumbers"":false,""@calcoloPrezzi"":0,""@calcoloPrezziPerc"":0,""@abilitaMultiFornitori"":false," &
                           """@rigaMultiplaGestioneQTA"":0,""@disabilitaRicInsNewProdotti"":false,""@selezionaConfByEanSingolo"":false,""@Ordinamento"":0,""@OrdinamentoCrescente"":true}}",
                       "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE", "{""output"":{""@totaleOrdine"":0,""@totaleRighe"":0,""@totaleKG"":0,""@totaleOrdineVendita"":0,""@infoDoc"":""""}}",
                       "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                       "SP_SELECT_NEXT_ID_FOR_DDT", "{""output"":{""@nextId"":5}}",
                       "SP_SELECT_NEXT_ID_FOR_NOTE_DI_CREDITO", "{""output"":{""@nextId"":3}}",
                       "SP_SELECT_NEXT_ID_FOR_RESI_A_FORNITORE", "{""output"":{""@nextId"":2}}")
        ' one vending machine (I04 opens only with one), its type AM; no newsstand message waiting (the main window asks every 10 s)
        AvviaServer("SP_VENDING_MACHINES_LIST_MACHINES", "{""results"":[{""columns"":[""DENOMINAZIONE"",""URL"",""TIPO:tinyint"",""CODPOSTAZIONE""],""rows"":[[""AM BAR"","""",3,""CASSA01""]]}]}",
                    "SP_EVENTI_EDICOLA_SELECT", "{""output"":{""@MESSAGGIO"":""""}}",
                    "SP_ALIQUOTE_SELECT", "{""results"":[{""columns"":[""CODICE:int"",""DENOMINAZIONE""],""rows"":[[26,""22%""]]}]}",
                    "SP_SELECT_POSTAZIONI", "{""results"":[{""columns"":[""CODICE"",""DENOMINAZIONE""],""rows"":[[""CASSA01"",""Cassa 1""]]}]}",
                    "SELECT.Z0_ARCHIVIO_NAZIONI", "{""results"":[{""columns"":[""CODICE"",""DESCRIZIONE""],""rows"":[]}]}",
                    "SELECT.AGGTAB2016_IDGRUPPI_LINK", "{""results"":[{""columns"":[""ID_GRUPPO:int"",""DESCRIZIONE_CATEGORIA_RIFERIMENTO""],""rows"":[[1,""Sigarette""]]}]}",
                    "SP_RALRETOR_SELECT_PRODOTTI_EDICOLA", "{""output"":{""@righe"":0}}",
                    "SP_GET_PHOTOEURO3_BY_POSTAZIONE", "{""output"":{""@porta"":0}}",
                    "SP_SELECT_DENOMINAZIONE_PORTA_FROM_ID", "{""output"":{""@denominazione"":""""}}",
                    "SELECT.columns", "{""results"":[{""columns"":[""name:nvarchar(128)"",""system_type_id:tinyint""],""rows"":[" &
                        String.Join(",", {"ID", "DENOMINAZIONE", "NOTE", "CODENTITATIPO", "CODICE", "CODMARCA", "CODCATEGORIA", "CODPRODOTTO", "IDPROMOZIONE"}.Select(Function(k) "[""" & k & """,231]")) & "," &
                        String.Join(",", {"TIPO", "VALORE1", "VALORE2"}.Select(Function(k) "[""" & k & """,56]")) & "," & String.Join(",", {"ATTIVA", "SEMPRE", "RISERVATA"}.Select(Function(k) "[""" & k & """,104]")) & "," &
                        String.Join(",", {"DAL", "AL"}.Select(Function(k) "[""" & k & """,61]")) & "]}]}")
        ' the label printer of A300 (G02): stubs/DeviceStandIns "ipp", the print service with its printer LABEL01
        ServizioDiStampa(Path.Combine(_dati, "ipp.jsonl"))
        ' what the activation would grant (the modules the screens ask for; SHOP off: it refuses G06)
        Guardian._HandycapProgramma = False
        Guardian._Mod_BAR = True
        Guardian._Mod_EDICOLA = True
        Guardian._Mod_MULTIAZIENDA = True
        Guardian._Mod_LABELSYSTEM = True
        Guardian._Mod_InterfVending = True

        Dim A = A010_Principale.StatiPanDin.ANAGRAFICHE, B = A010_Principale.StatiPanDin.ARTICOLI, C = A010_Principale.StatiPanDin.PERSONE
        Dim D = A010_Principale.StatiPanDin.ANAGRAFICHESECONDARIE, E = A010_Principale.StatiPanDin.EDICOLA, G = A010_Principale.StatiPanDin.SETTAGGI
        Dim H = A010_Principale.StatiPanDin.DOCUMENTI, I = A010_Principale.StatiPanDin.STAMPE
        ' panel, code, screen (a panel's name for the codes that switch the panel)
        Dim percorsi As Object()() = {
            ({A, "A01", "A020_SituazioneArticoli"}), ({A, "A02", "ARTICOLI"}), ({A, "A03", "PERSONE"}), ({A, "A04", "A021_SettoriGruppiCategorie"}),
            ({A, "A05", "A022_Listini"}), ({A, "A06", "A023_Operatori"}), ({A, "A07", "EDICOLA"}), ({A, "A08", "A024_TipologieOperatori"}),
            ({A, "A09", "A045_AnagraficheVarianti"}), ({A, "A10", "ANAGRAFICHESECONDARIE"}), ({A, "A11", "A048_Promozioni"}), ({A, "A14", "DISATTIVO"}),
            ({B, "B01", "A030_ArticoliAnagrafica"}), ({B, "B02", "A031_Multifornitori"}), ({B, "B03", "A032_ArticoliComposti"}),
            ({B, "B04", "A202_New_Gestione_Barcodes"}), ({B, "B05", "A034_Marche"}),
            ({C, "C01", "A040_Fornitori"}), ({C, "C02", "A041_Clienti"}), ({C, "C03", "A042_TipologieClienti"}), ({C, "C04", "A044_Vettori"}),
            ({C, "C05", "A043_EmittentiBuoniPasto"}),
            ({D, "D01", "A060_Banche"}), ({D, "D02", "A061_Pagamenti"}), ({D, "D03", "A062_Valute"}), ({D, "D04", "A063_Turni"}),
            ({D, "D05", "A064_Comuni"}), ({D, "D06", "A211_AnaCausali"}), ({D, "D07", "C001_VendingMachine_Anagrafica"}),
            ({E, "E01", "A050_AnagraficaEdicola"}), ({E, "E02", "A051_EdicolaBundle"}), ({E, "E03", "A052_EdicolaDistribuzione"}),
            ({E, "E04", "A053_EdicolaImportazioniRalretor"}), ({E, "E06", "A058_EdicolaSmartEDI"}),
            ({G, "G01", "A080_DispositiviStampa"}), ({G, "G02", "A300_LabelSystem"}), ({G, "G03", "A082_ImpostazioniTouch"}),
            ({G, "G04", "A083_ImpronteBiometriche"}), ({G, "G05", "A084_StampaCards"}), ({G, "G06", "A086_GestioneRemotaProdotti"}),
            ({G, "G07", "A140_Impostazioni"}), ({G, "G08", "A213_Esercente"}),
            ({H, "H01", "A135_Documentistica"}), ({H, "H02", "A190_New_Ordini"}), ({H, "H03", "A131_FatturazioneDifferita"}),
            ({H, "H04", "A187_MultiAzOrdiniRicevuti"}), ({H, "H05", "A132_FatturazioneBuoniPasto"}), ({H, "H06", "A207_ResoFornitore"}),
            ({H, "H07", "A212_CassettiOperatoriBackOffice"}), ({H, "H08", "A185_OrdiniFast"}), ({H, "H09", "A187_MultiAz_NoteCredito"}),
            ({H, "H10", "A214_AdE_Pannello"}), ({H, "H11", "A214_AdE_Corrispettivi"}),
            ({I, "I01", "A090_StampeAnagrafiche"}), ({I, "I02", "A091_StampeStatistiche"}), ({I, "I03", "A092_StampeStatistiche"}),
            ({I, "I04", "C002_VendingMachine_Graphs"})}

        ' per route: what opened (its screens, or the panel it set) and the boxes shown ("E:" for an error box)
        Dim aperto(percorsi.Length - 1) As String, scatole(percorsi.Length - 1) As List(Of String), rimasti As New List(Of Form)
        Dim passo As Integer = -1
        Programma(
            Function(principale, n)
                ' the next route once the screens of this one are closed
                If Application.OpenForms.Cast(Of Form)().Any(Function(s) s.Visible AndAlso Not TypeOf s Is A010_Principale AndAlso Not rimasti.Contains(s)) Then Return True
                If passo >= 0 AndAlso aperto(passo) Is Nothing Then aperto(passo) = principale._statoPannelloDinamico.ToString()
                passo += 1
                If passo = percorsi.Length Then Return False
                scatole(passo) = New List(Of String)
                Dim percorso As Object() = percorsi(passo)
                Banco.Percorso(principale, CType(percorso(0), A010_Principale.StatiPanDin), CStr(percorso(1)))
                Return True
            End Function,
            altre:=Sub(f)
                       ' a screen of the route: closed after a second, then (the screens that refuse Close) by its own exit button
                       If passo < 0 Then Exit Sub
                       aperto(passo) &= If(aperto(passo) Is Nothing, "", "+") & f.GetType().Name
                       Dim volte As Integer = 0, t As New Timer With {.Interval = 1000}
                       AddHandler t.Tick, Sub()
                                              volte += 1
                                              If f.IsDisposed OrElse Not f.Visible Then
                                                  t.Dispose()
                                              ElseIf volte = 1 Then
                                                  f.Close()
                                              ElseIf volte < 5 Then
                                                  Dim esci As Control = {"_bnEsci", "_bn_esci", "_btnChiudi", "_bnAggiorna"}.SelectMany(Function(k) f.Controls.Find(k, True)).FirstOrDefault()
                                                  If esci IsNot Nothing Then Evento(esci, "OnClick", EventArgs.Empty)
                                              Else
                                                  t.Dispose()
                                                  rimasti.Add(f)
                                                  aperto(passo) &= "(open)"
                                              End If
                                          End Sub
                       t.Start()
                   End Sub,
            impostazioni:={"//LabelSystem_PrinterName", "LABEL01", "//NewFormMultiAzOrdiniInterni", "True", "//PROMOZIONI_State", "True", "//_VG_REPORT_MULTIAZ_LIGHT", "SI", "//SMARTEDI_ENABLED_TYPE", "1"},
            risposta:=Function(testo)
                          Dim scatola As V030_CommonMessageViewer = Application.OpenForms.OfType(Of V030_CommonMessageViewer)().First(Function(v) v._lblMessaggio.Text = testo)
                          If passo >= 0 Then scatole(passo).Add(If(scatola._picError.Visible, "E:", "") & testo)
                          ' (a screen that closes itself in its Load would bring the main window's question to end the program)
                          Return If(testo = "Chiudere l'applicazione?", DialogResult.Cancel, CType(Nothing, DialogResult?))
                      End Function, secondi:=240)

        ' each route: the screen it opened and its error boxes (none expected); all its boxes in the message
        Dim esito As New List(Of String), tutto As New List(Of String)
        For n As Integer = 0 To percorsi.Length - 1
            Dim scatoleN As List(Of String) = If(scatole(n), New List(Of String))
            esito.Add(CStr(percorsi(n)(1)) & " " & If(aperto(n), "-") & String.Concat(scatoleN.Where(Function(m) m.StartsWith("E:")).Select(Function(m) " [" & m & "]")))
            tutto.Add(CStr(percorsi(n)(1)) & " " & If(aperto(n), "-") & String.Concat(scatoleN.Select(Function(m) " [" & m & "]")))
        Next
        Dim attesi As List(Of String) = percorsi.Select(Function(p) CStr(p(1)) & " " & CStr(p(2))).ToList()
        Assert.True(attesi.SequenceEqual(esito), "routes:" & vbLf & String.Join(vbLf, tutto))
    End Sub

    ''' <summary>
    ''' The windows come out at the size their RidimensionamentoForm gives them, with the
    ''' buttons inside and the text of their masked and number boxes not in the boxes' back colour.
    ''' The main window (its keys not covered by the sale panels, the receipt within
    ''' the screen) and the login; A030, A048, A090, A091 and A131 (its grids within their frames, its
    ''' customer clicked: its delivery note's "Visualizza Documento" button as wide as its text) from
    ''' their routes; from A048 its discount keypad V006 and A049, from A049 its search X010; A184 from
    ''' the take-away key (X08), its keyboard V014 and time selector V021 from its labels; B026 from the
    ''' menu key's long press (X09); on the open bill, B013 from the change key (T13) and B019 from a
    ''' fidelity card read into the receipt's article box, their keys within their keypads. Each is
    ''' checked at its size on this 1280x1024 screen and at its size on a 1024x768 one (the size its
    ''' resizer gives it there, whose controls it follows), then closed.
    ''' </summary>
    <Fact>
    Public Sub Finestre_IPulsantiStannoDentro()
        Dim A = A010_Principale.StatiPanDin.ANAGRAFICHE, B = A010_Principale.StatiPanDin.ARTICOLI, I = A010_Principale.StatiPanDin.STAMPE, H = A010_Principale.StatiPanDin.DOCUMENTI
        Dim aperture As Action(Of A010_Principale)() = {
            Sub(p) Chiama(p, "_pbp_X08_Click", p, EventArgs.Empty), Sub(p) Chiama(p, "_pbp_X09_ClickPlus", p._pbp_X09, EventArgs.Empty, True),
            Sub(p) Percorso(p, B, "B01"), Sub(p) Percorso(p, A, "A11"), Sub(p) Percorso(p, I, "I01"), Sub(p) Percorso(p, I, "I02"), Sub(p) Percorso(p, H, "H03"),
            Sub(p) Chiama(p, "_pbp_T13_Click", p, EventArgs.Empty),
            Sub(p)
                p.A012_Scontrino1._txtCodArticolo.Text = "PAY000001"
                Evento(p.A012_Scontrino1._txtCodArticolo, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
            End Sub}
        ' what a window opens from its own controls before it is closed
        Dim dentro As New Dictionary(Of String, String()) From {{"A048_Promozioni", {"_lblValore", "_btnPromozioniRiservate"}}, {"A049_PromozioniRiservate", {"_lblPROMOZIONE"}},
                                                                {"A184_GestioneAsporto", {"_lblNomePrenotazione", "_lblOrario"}}}
        Dim fuori As New List(Of String), viste As New List(Of String), prossima As Integer = 0
        Installa()
        ' the default merchant, the next invoice number and a VAT rate (A131 asks for them), a customer with a delivery note and its total (A131 lists them); the open bill (B013 and B019 work on its total) and the fidelity card read on it
        Guardian._HandycapProgramma = False
        AvviaServer(Docs4Tests.ClienteConDdt.Concat({"SP_ESERCENTE_CARICADATI", SweepdocTests.Esercente("E01"), "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE", "{""output"":{""@nextId"":8}}",
                    "SP_ALIQUOTE_SELECT", "{""results"":[{""columns"":[""CODICE:int"",""DENOMINAZIONE""],""rows"":[[26,""22%""]]}]}", "SELECT.columns", AnagraficheTests.ColonnePromozioni, "PROMOZIONI_SELECT_FULL", Tabella("ID|DENOMINAZIONE", """PRO     7"",""SCONTO CAFFE"""),
                    "SP_PORTATE_SELECT_FULL", Tabella("ID|DENOMINAZIONE|ORDINE:int"), "SP_LEGGI_CONTO", Conto("", {"A002", "CAFFE", "1", "10.00"}),
                    "SP_SELECT_TOTALESCONTATO_BY_FIDELITY_BY_BARCODE", "{""output"":{""@esito"":0,""@totaleContoScontato"":9.00,""@scontoMaggiorazione"":1.00}}",
                    "SP_SELECT_DATI_FIDELITY_BYBARCODE", Tabella("IDTIPOLOGIA:int|IDUNITA:int|VALORECORRENTE:decimal(18,3)|CODICEFIDELITY:nvarchar(16)|DENOMINAZIONECLIENTE:nvarchar(100)|CODICECLIENTE:nvarchar(16)|DESCRIZIONETIPOLOGIA:nvarchar(50)|DESCRIZIONEUNITA:nvarchar(50)|FIDOMASSIMO:decimal(18,3)|STAMPATAGLIANDO:bit|PUNTI:int|EURO:int",
                                                                 "1,1,50,""F01"",""ROSSI MARIO"",""C01"",""PREPAGATA"",""EURO"",0,false,0,0")}).ToArray())
        Dim messaggi As List(Of String) = Programma(Function(principale, n)
                      If Application.OpenForms.Cast(Of Form)().Any(Function(s) s.Visible AndAlso Not TypeOf s Is A010_Principale) Then Return True
                      fuori.AddRange(PulsantiFuori(principale))
                      If prossima = aperture.Length Then Return False
                      aperture(prossima)(principale)
                      prossima += 1
                      Return True
                  End Function,
                  altre:=Sub(f)
                             If TypeOf f Is A003_SplashScreen Then Exit Sub
                             viste.Add(f.GetType().Name)
                             If TypeOf f Is A131_FatturazioneDifferita Then ClicCella(CType(f, A131_FatturazioneDifferita)._dgv_Clienti, 0, 1)
                             fuori.AddRange(PulsantiFuori(f))
                             For Each nome As String In If(dentro.ContainsKey(f.GetType().Name), dentro(f.GetType().Name), {})
                                 Evento(f.Controls.Find(nome, True)(0), "OnClick", EventArgs.Empty)
                             Next
                             f.Close()
                             Dim esci As Control = {"_bnEsci", "_bn_esci", "_btnChiudi", "_bnAnnulla"}.SelectMany(Function(k) f.Controls.Find(k, True)).FirstOrDefault()
                             If f.Visible AndAlso esci IsNot Nothing Then Evento(esci, "OnClick", EventArgs.Empty)
                         End Sub,
                  password:=Function()
                                fuori.AddRange(PulsantiFuori(Schermo(Of A005_LogForm)()))
                                Return "1234"
                            End Function, impostazioni:={"//PROMOZIONI_State", "True"})
        Assert.Equal({"A184_GestioneAsporto", "V014_CommonKeyboard", "V021_CommonTimeSelector2", "B026_MenuAnagrafica", "A030_ArticoliAnagrafica", "A048_Promozioni",
                      "V006_CommonKeypad", "A049_PromozioniRiservate", "X010_RicercaGeneralizzata", "A090_StampeAnagrafiche", "A091_StampeStatistiche",
                      "A131_FatturazioneDifferita", "B013_ImpostazioneResto", "B019_Fidelity"}, viste.ToArray())
        Assert.Empty(messaggi)
        Assert.True(fuori.Count = 0, String.Join(vbLf, fuori))
    End Sub

    ''' <summary>
    ''' The window's visible buttons (Button, and the PictureBoxPlus keys) and grids that lie outside
    ''' their container's client area (or their container outside its own, up to the window), its
    ''' buttons under a control in front of their container, its grids' button columns (that show
    ''' their Text) narrower than their text on a grid with rows, and its visible masked boxes and number
    ''' boxes whose text has their back colour, at the window's size and at its size on a 1024x768 screen.
    ''' </summary>
    Private Shared Function PulsantiFuori(ByVal finestra As Form) As List(Of String)
        Dim esito As New List(Of String), schermo As Drawing.Rectangle = Screen.PrimaryScreen.Bounds
        Dim stato As FormWindowState = finestra.WindowState, dimensione As Drawing.Size = finestra.Size
        For Each misura As Drawing.Size In {dimensione, New Drawing.Size(dimensione.Width * 1024 \ schermo.Width, dimensione.Height * 768 \ schermo.Height)}
            finestra.WindowState = FormWindowState.Normal
            finestra.Size = misura
            Dim pulsanti As New List(Of Control), contenitori As New Stack(Of Control)({finestra})
            Do While contenitori.Count > 0
                For Each c As Control In contenitori.Pop().Controls
                    If Not c.Visible Then Continue For
                    contenitori.Push(c)
                    If TypeOf c Is Button OrElse TypeOf c Is PictureBoxPlus OrElse TypeOf c Is DataGridView Then pulsanti.Add(c)
                    If (TypeOf c Is MaskedTextBox OrElse TypeOf c Is TextBox AndAlso TypeOf c.Parent Is NumericUpDown) AndAlso c.ForeColor.ToArgb() = c.BackColor.ToArgb() Then
                        esito.Add(finestra.GetType().Name & " " & finestra.ClientSize.ToString() & ": " & c.Parent.Name & "." & c.Name & " text " & c.ForeColor.ToString() & " on " & c.BackColor.ToString())
                    End If
                Next
            Loop
            For Each pulsante As Control In pulsanti
                Dim c As Control = pulsante
                Do Until c.Parent Is finestra OrElse Not c.Parent.ClientRectangle.Contains(c.Bounds)
                    c = c.Parent
                Loop
                Dim area As New Drawing.Rectangle(finestra.PointToClient(pulsante.Parent.PointToScreen(pulsante.Location)), pulsante.Size)
                If Not c.Parent.ClientRectangle.Contains(c.Bounds) OrElse TypeOf pulsante IsNot DataGridView AndAlso finestra.Controls.Cast(Of Control)().TakeWhile(Function(x) x IsNot c).Any(Function(x) x.Visible AndAlso x.Bounds.IntersectsWith(area)) Then
                    esito.Add(finestra.GetType().Name & " " & finestra.ClientSize.ToString() & ": " & pulsante.Name & " " & area.ToString() & " in " & c.Parent.Name & " " & c.Parent.ClientSize.ToString())
                End If
            Next
            For Each griglia As DataGridView In pulsanti.OfType(Of DataGridView)().Where(Function(g) g.Rows.Count > 0)
                For Each colonna As DataGridViewButtonColumn In griglia.Columns.OfType(Of DataGridViewButtonColumn)().Where(Function(k) k.Visible AndAlso k.UseColumnTextForButtonValue)
                    If colonna.Width < TextRenderer.MeasureText(colonna.Text, griglia.Rows(0).Cells(colonna.Index).InheritedStyle.Font).Width Then
                        esito.Add(finestra.GetType().Name & " " & finestra.ClientSize.ToString() & ": " & griglia.Name & "." & colonna.Name & " " & colonna.Width & " px for """ & colonna.Text & """")
                    End If
                Next
            Next
        Next
        finestra.Size = dimensione
        finestra.WindowState = stato
        Return esito
    End Function
End Class
