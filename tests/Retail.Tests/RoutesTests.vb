Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Issue 11: every screen of the main window's dynamic panel opens by its route, in the running
''' program behind the licence check, against stubs/SqlServerStandIn on a data folder of the test's own.
''' </summary>
Public Class RoutesTests
    Inherits Banco

    Private ReadOnly _radice As String = Path.Combine(_dati, "radice")
    Private ReadOnly _cartellaIniziale As String = Directory.GetCurrentDirectory()

    Public Overrides Sub Dispose()
        Directory.SetCurrentDirectory(_cartellaIniziale)
        For Each campo As String In {"_Mod_BAR", "_Mod_EDICOLA", "_Mod_MULTIAZIENDA", "_Mod_LABELSYSTEM", "_Mod_InterfVending"}
            GetType(Guardian).GetField(campo).SetValue(Nothing, False)
        Next
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Each route (panel, button code, the screen it opens) is clicked on the main window as the
    ''' user does: the panel is set, the button that carries the code is clicked; the screen that
    ''' opens is recorded with every message box shown meanwhile, then closed. Codes that switch the
    ''' panel are checked by the panel they set. Left out: E05 (the DL restore asks a confirmation
    ''' and then writes to the database; with the setting off it only says it is disabled), F01 and
    ''' F02 (the program gives them no action).
    ''' </summary>
    <Fact>
    Public Sub OgniPercorso_ApreLaSuaSchermataSenzaErrori()
        Copia(Path.Combine(Radice("003_Retail/install"), "003_Retail", "install"), _radice)
        Copia(Path.Combine(Radice("stubs/SqlServerStandIn/data"), "stubs", "SqlServerStandIn", "data"), _dati)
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
        Directory.CreateDirectory(Path.Combine(_radice, "bin", "Retail"))
        Directory.SetCurrentDirectory(Path.Combine(_radice, "bin", "Retail"))
        Dim xml As New SostitutoHandlerXml(Path.Combine(_radice, "Configs", "Impostazioni.xml"))
        xml.SetValue("//serverdb/@nome", GestioneDB.CNS.Split(";"c)(0).Substring("Data Source=".Length))
        ' the settings that put on the screens of H04, H09 (new internal orders), A11, I03 and E06
        xml.SetValue("//NewFormMultiAzOrdiniInterni", "True")
        xml.SetValue("//PROMOZIONI_State", "True")
        xml.SetValue("//_VG_REPORT_MULTIAZ_LIGHT", "SI")
        xml.SetValue("//SMARTEDI_ENABLED_TYPE", "1")
        mainModule.CaricaImpostazioni()
        ' what the activation would grant (the modules the screens ask for; SHOP off: it refuses G06)
        Guardian._Versione = Guardian.Versioni.Enterprise
        Guardian._TempoResiduo = 365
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

        ' per route: what opened (screen or panel), and the boxes (E: for an error box)
        Dim aperto(percorsi.Length - 1) As String
        Dim scatole(percorsi.Length - 1) As List(Of String)
        Dim viste As New HashSet(Of Form), primaVista As New Dictionary(Of Form, Date)
        Dim passo As Integer = -1, cliccato As Boolean = True, inizio As Date
        Dim fine As Boolean = False, entrato As Boolean = False
        Dim messaggi As List(Of String) = Esegui(
            Sub() mainModule.AvvioApplicazione(False), secondi:=420,
            altre:=Sub(f)
                       If TypeOf f Is A005_LogForm Then
                           If entrato Then Exit Sub
                           entrato = True
                           Dim login As A005_LogForm = CType(f, A005_LogForm)
                           login._lstNomeUtente.SelectedIndex = 0
                           login._txtPassword.Text = "1234"
                           login.BeginInvoke(New Action(Sub() login._btnEntra.PerformClick()))
                       ElseIf TypeOf f Is A010_Principale Then
                           Dim principale As A010_Principale = CType(f, A010_Principale)
                           ' its licence timer refuses in 30 s and then ends the process: the test stops it
                           principale._timerShareware.Enabled = False
                           If fine Then Exit Sub
                           ' the boxes open now go to the route being run
                           For Each v As V030_CommonMessageViewer In Application.OpenForms.OfType(Of V030_CommonMessageViewer)().ToList()
                           Next
                           Dim schermi As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(s) s.Visible AndAlso Not TypeOf s Is V030_CommonMessageViewer AndAlso Not TypeOf s Is A010_Principale AndAlso Not TypeOf s Is A005_LogForm AndAlso Not TypeOf s Is A003_SplashScreen).ToList()
                           For Each s As Form In schermi
                               If Not primaVista.ContainsKey(s) Then
                                   primaVista(s) = Now
                                   If passo >= 0 AndAlso aperto(passo) Is Nothing Then aperto(passo) = s.GetType().Name
                               ElseIf Now - primaVista(s) > TimeSpan.FromSeconds(1.5) AndAlso Not Application.OpenForms.OfType(Of V030_CommonMessageViewer)().Any() Then
                                   primaVista(s) = Date.MaxValue
                                   s.BeginInvoke(New Action(Sub() s.Close()))
                               End If
                           Next
                           ' the next route once the click returned, its screens closed and no box is open
                           If Not cliccato OrElse schermi.Count > 0 OrElse Application.OpenForms.OfType(Of V030_CommonMessageViewer)().Any() Then
                               If Now - inizio < TimeSpan.FromSeconds(8) OrElse passo < 0 Then Exit Sub
                           End If
                           If passo >= 0 AndAlso aperto(passo) Is Nothing AndAlso CStr(percorsi(passo)(2)) = principale._statoPannelloDinamico.ToString() Then aperto(passo) = CStr(percorsi(passo)(2))
                           passo += 1
                           If passo = percorsi.Length Then
                               fine = True
                               ' the main window's own close ends the process (End): the run stops its loop instead
                               Application.ExitThread()
                               Exit Sub
                           End If
                           scatole(passo) = New List(Of String)
                           cliccato = False
                           inizio = Now
                           Dim percorso As Object() = percorsi(passo)
                           principale.BeginInvoke(New Action(Sub()
                                                                 principale.ImpostaPannelloDinamico(CType(percorso(0), A010_Principale.StatiPanDin))
                                                                 Dim pulsante As PictureBoxPlus = {principale._pbp_S01, principale._pbp_S02, principale._pbp_S03, principale._pbp_S04, principale._pbp_S05, principale._pbp_S06, principale._pbp_S07, principale._pbp_S08,
                                                                                                    principale._pbp_S09, principale._pbp_S10, principale._pbp_S11, principale._pbp_S12, principale._pbp_S13, principale._pbp_S14}.First(Function(p) p.CODE = CStr(percorso(1)))
                                                                 GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pulsante, {EventArgs.Empty})
                                                                 cliccato = True
                                                             End Sub))
                       End If
                   End Sub)

        ' each route: the screen it opened and its error boxes (none expected)
        Dim esito As New List(Of String), tutto As New List(Of String)
        For n As Integer = 0 To percorsi.Length - 1
            Dim errori As IEnumerable(Of String) = If(scatole(n), New List(Of String)).Where(Function(m) m.StartsWith("E:"))
            esito.Add(CStr(percorsi(n)(1)) & " " & If(aperto(n), "-") & String.Concat(errori.Select(Function(m) " [" & m & "]")))
            tutto.Add(CStr(percorsi(n)(1)) & " " & If(aperto(n), "-") & " [" & String.Join(" | ", If(scatole(n), New List(Of String))) & "]")
        Next
        Dim attesi As List(Of String) = percorsi.Select(Function(p) CStr(p(1)) & " " & CStr(p(2))).ToList()
        Assert.True(attesi.SequenceEqual(esito), "routes:" & vbLf & String.Join(vbLf, tutto) & vbLf & "all boxes: " & String.Join(" | ", messaggi))
    End Sub
End Class
