Imports System.IO
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' Jobs 18 (prints and statistics), 19 (the label system) and 22 (the vending chart):
''' each screen built as the main window's OPEN_ method builds it, behind the licence check, with
''' the settings of a copy of the install root and the SQL Server stand-in on the test's own data
''' folder; the label printer is stubs/DeviceStandIns "ipp", the print service Mono prints to.
''' </summary>
Public Class PrintsTests
    Inherits Banco

    Public Sub New()
        Operatore._permessi = New Operatore._tipologiaOperatore
        Libreria_Impostazioni._VG_VENDING_MACHINES_LISTA = New listsOFVendingMachine
    End Sub

    ''' <summary>
    ''' Starts the stand-in and reads the settings as the start does, from a copy of the install
    ''' root whose serverdb names the stand-in, with the settings given (XPath, value).
    ''' </summary>
    Private Sub Avvia(ByVal impostazioni As String(), ParamArray risposte As String())
        Installa()
        AvviaServer(risposte)
        Imposta(impostazioni)
    End Sub

    ''' <summary>
    ''' Job 18, sales statistic (A091, X05 I02): movements with no product are refused; the sales
    ''' of the period chosen run the procedure with its dates, the company of the box and the
    ''' customer type picked in the search (Z010), and the report window loads the template named
    ''' by pathReports, with the period, the owner and the company as parameters, the rows the
    ''' stand-in gives, and its PDF copy.
    ''' </summary>
    <Fact>
    Public Sub StatisticaVendite_PeriodoEAziendaAlReportConLeRigheDelloStandIn()
        Avvia({}, "SP_SELECT_DENOMINAZIONE_AZIENDE", Tabella("DENOMINAZIONE", """BAR CENTRALE"""),
              "SP_GET_CODAZIENDA_BY_DENOMINAZIONE", "{""output"":{""@codazienda"":""001""}}",
              "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE", Tabella("CODICE|DESCRIZIONE|QTA:int|TOTALE:decimal(10,2)", """A1"",""CAFFE"",40,44.00", """A2"",""CORNETTO"",12,14.40"),
              "SP_SELECT_TIPOLOGIECLIENTI", Tabella("CODICE|DENOMINAZIONE", """TC2"",""AZIENDE"""))
        Operatore._permessi.STATISTICHE_FILTRO_VENDITE = True
        Operatore._permessi.STATISTICHE_FILTRO_MOVIMENTI = True
        Dim rapporto As Object = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim a091 As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
                a091.Show()
                a091._rbMovimenti.Checked = True
                a091._bnEsegui.PerformClick()
                a091._rbVendite.Checked = True
                a091._dtpDalladata.Value = New Date(2026, 3, 1)
                a091._dtpAlladata.Value = New Date(2026, 3, 31)
                a091._bnTipoCliente.PerformClick()
                Assert.Equal("AZIENDE", a091._txtTipoCliente.Text)
                a091._bnEsegui.PerformClick()
                Dim viewer As ReportViewer = Application.OpenForms.OfType(Of ReportViewer)().Single()
                rapporto = viewer.crptViewer.ReportSource
                viewer.Close()
                a091.Close()
            End Sub, altre:=SceltaDallaRicerca(0))
        Assert.Equal({Localizzazione._DG("88880591")}, messaggi.ToArray())
        Dim chiamata As String = Chiamate("SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL_LISTINI").Single()
        Assert.Equal("""TC2""", Valore(chiamata, "@codTipoCliente"))
        Assert.Contains("""name"":""@codazienda"",""type"":""varchar(100)"",""out"":false,""value"":""001""", chiamata)
        Assert.Contains("""name"":""@initdate"",""type"":""smalldatetime"",""out"":false,""value"":""2026-03-01 00:00:00.000""", chiamata)
        Assert.Contains("""name"":""@enddate"",""type"":""smalldatetime"",""out"":false,""value"":""2026-03-31 23:59:00.000""", chiamata)
        Assert.Equal("..\..\Reports\Templates\ReportTemplates\ListaArticoliConfezioniInData.rpt", rapporto.FileName)
        Dim parametri As Dictionary(Of String, Object) = CType(rapporto.ParameterValues, IEnumerable(Of KeyValuePair(Of String, Object))).ToDictionary(Function(p) p.Key, Function(p) p.Value)
        Assert.Equal(New Date(2026, 3, 1, 0, 0, 0), parametri("dataInizioVendita"))
        Assert.Equal(New Date(2026, 3, 31, 23, 59, 0), parametri("dataFineVendita"))
        Assert.Equal("Negozio di prova", parametri("nomeRagioneSociale"))
        Assert.Equal("BAR CENTRALE", parametri("depositoAzienda"))
        Dim righe As DataTable = CType(rapporto.DataSource, DataSet).Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE")
        Assert.Equal({"CAFFE", "CORNETTO"}, righe.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("DESCRIZIONE"))).ToArray())
        Assert.True(File.Exists(Path.Combine(_radice, "Reports", "Effettivi", "Reports", ".pdf")))
    End Sub

    ''' <summary>
    ''' Job 18, cash balancing (A091 from its route, X05 I02) filtered by a workstation: its search
    ''' button opens the search (Z010), whose pick is the workstation the procedure reads and the
    ''' report names; an end minute of 75 is set back to 00 on leaving its box, as the start's is;
    ''' its Esci closes it.
    ''' </summary>
    <Fact>
    Public Sub QuadraturaCassa_LaPostazioneScelta_FiltraIlReport()
        Installa()
        ScriviRisposte("SP_SELECT_POSTAZIONI", Tabella("CODICE|DENOMINAZIONE", """CASSA02"",""Cassa bar"""),
                       "SP_SELECT_POSTAZIONE_FROM_CODICE", Tabella("DENOMINAZIONE", """Cassa bar"""))
        Dim rapporti As New List(Of String)
        Dim messaggi As String() = ProgrammaSulPercorso(Of A091_StampeStatistiche)(A010_Principale.StatiPanDin.STAMPE, "I02", {
            Sub(a091)
                a091._rb_quadraturaCassa.Checked = True
                a091._bnPostazione.PerformClick()
            End Sub,
            Sub(a091)
                a091._dtpAlladata.Value = New Date(2026, 3, 31)
                a091._txtBoxMinFi.Text = "75"
                Evento(a091._txtBoxMinFi, "OnLostFocus", EventArgs.Empty)
                a091._bnEsegui.PerformClick()
                a091._bnAnnulla.PerformClick()
                Assert.True(a091.IsDisposed)
            End Sub},
            SceltaDallaRicerca(0), rapporti:=rapporti)
        Assert.Empty(messaggi)
        Assert.Equal("""CASSA02""", Valore(Chiamate("SP_REPORT_QUADRATURA_CASSA_BY_POSTAZIONE").Single(), "@codPostazione"))
        Assert.Contains("tipo=CASSA BAR", rapporti)
        Assert.Contains("dataFineVendita=" & New Date(2026, 3, 31, 23, 0, 0).ToString(), rapporti)
    End Sub

    ''' <summary>
    ''' Job 18, price lists (A090, X05 I01): with no print chosen the screen refuses; the price
    ''' lists go to the report window with the owner and the company the procedure hands back in
    ''' its output parameter, read once the rows are loaded.
    ''' </summary>
    <Fact>
    Public Sub Listini_AllaFinestraDiStampaConLAziendaDellaProcedura()
        Avvia({}, "SP_REPORT_LISTINI", "{""results"":[{""columns"":[""CODICE"",""PREZZO:decimal(10,2)""],""rows"":[[""A1"",1.10]]}],""output"":{""@AZIENDA"":""BAR CENTRALE""}}")
        Dim rapporti As New List(Of String)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim a090 As New A090_StampeAnagrafiche(Nothing, Nothing, 0, 0)
                a090.Show()
                a090._rbArticoli.Checked = False
                a090._bnEsegui.PerformClick()
                a090._rb_Listini.Checked = True
                a090._bnEsegui.PerformClick()
                a090.Close()
            End Sub, rapporti:=rapporti)
        Assert.Equal({Localizzazione._DG("00630503")}, messaggi.ToArray())
        Assert.Equal({"nomeRagioneSociale=Negozio di prova", "Azienda=BAR CENTRALE"}, rapporti.ToArray())
        Assert.Contains("""name"":""@CODPOSTAZIONE"",""type"":""nchar(16)"",""out"":false,""value"":""CASSA01""", Chiamate("SP_REPORT_LISTINI").Single())
    End Sub

    ''' <summary>
    ''' Job 18, price lists (A090, X05 I01): a sector picked in the search (Z010) and then cleared
    ''' with Annulla goes no more to the price lists' procedure.
    ''' </summary>
    <Fact>
    Public Sub Listini_IlSettoreAnnullatoNonFiltraLaStampa()
        Avvia({}, "SP_SELECT_SETTORI", Tabella("CODICE|DENOMINAZIONE", """S01"",""BEVANDE"""),
              "SP_SELECT_SETTORE_FROM_CODICE", Tabella("DENOMINAZIONE", """BEVANDE"""))
        Esegui(Sub()
                   Dim a090 As New A090_StampeAnagrafiche(Nothing, Nothing, 0, 0)
                   a090.Show()
                   a090._bnSettore.PerformClick()
                   a090._bnAnnulla.PerformClick()
                   a090._rb_Listini.Checked = True
                   a090._bnEsegui.PerformClick()
                   a090.Close()
               End Sub, altre:=SceltaDallaRicerca(0))
        Assert.Equal("""""", Valore(Chiamate("SP_REPORT_LISTINI").Single(), "@codiceFiltro"))
    End Sub

    ''' <summary>
    ''' Job 18, articles' registry (A090, X05 I01): a brand picked in the search (Z010) and then left
    ''' for a VAT rate picked there goes no more to the print, which gets the VAT rate alone.
    ''' </summary>
    <Fact>
    Public Sub AnagraficaArticoli_LaMarcaLasciataPerLAliquotaNonVaAlReport()
        Avvia({}, "SP_SELECT_MARCHE", Tabella("CODICE|DENOMINAZIONE", """MAR01"",""BARILLA"""),
              "SP_SELECT_ALIQUOTE", Tabella("CODICE|DENOMINAZIONE", """22"",""IVA 22%"""),
              "SP_SELECT_ALIQUOTA_FROM_CODICE", Tabella("DENOMINAZIONE", """IVA 22%"""))
        Esegui(Sub()
                   Dim a090 As New A090_StampeAnagrafiche(Nothing, Nothing, 0, 0)
                   a090.Show()
                   a090._bnMarche.PerformClick()
                   a090._bnAliquoteIva.PerformClick()
                   a090._bnEsegui.PerformClick()
                   Application.OpenForms.OfType(Of ReportViewer)().Single().Close()
                   a090.Close()
               End Sub, altre:=SceltaDallaRicerca(0))
        Dim chiamata As String = Chiamate("SP_REPORT_ANAGRAFICA_ARTICOLI").Single()
        Assert.Equal({"""22""", """"""}, {Valore(chiamata, "@p6"), Valore(chiamata, "@p7")})
    End Sub

    ''' <summary>
    ''' Job 18, sales of every company (A092, X05 I03): the period chosen on the screen, day and hour,
    ''' is the one the procedure gathers and the report window shows.
    ''' </summary>
    <Fact>
    Public Sub StatisticaMultiazienda_IlPeriodoDelloSchermoAllaProceduraEAlReport()
        Avvia({}, "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_MULTIAZ", Tabella("CODICE|QTA:int", """A1"",40"))
        Operatore._permessi.STATISTICHE_FILTRO_VENDITE = True
        Dim rapporti As New List(Of String)
        Esegui(Sub()
                   Dim a092 As New A092_StampeStatistiche(Nothing, Nothing, 0, 0)
                   a092.Show()
                   a092._rbVendite.Checked = True
                   a092._dtpDalladata.Value = New Date(2026, 3, 1)
                   a092._dtpAlladata.Value = New Date(2026, 3, 31)
                   a092._txtBoxOraIn.Text = "08"
                   a092._bnEsegui.PerformClick()
                   a092.Close()
               End Sub, rapporti:=rapporti)
        Dim chiamata As String = Chiamate("SP_REPORT_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_ALL_LISTINI").Single()
        Assert.Contains("""name"":""@initdate"",""type"":""smalldatetime"",""out"":false,""value"":""2026-03-01 08:00:00.000""", chiamata)
        Assert.Contains("""name"":""@enddate"",""type"":""smalldatetime"",""out"":false,""value"":""2026-03-31 23:59:00.000""", chiamata)
        Assert.Equal({"dataInizioVendita=" & New Date(2026, 3, 1, 8, 0, 0).ToString(), "dataFineVendita=" & New Date(2026, 3, 31, 23, 59, 0).ToString(),
                      "nomeRagioneSociale=Negozio di prova", "depositoAzienda="}, rapporti.ToArray())
    End Sub

    ''' <summary>
    ''' Job 22, vending chart (C002, X05 I04): the AM machine listed by the stand-in is chosen;
    ''' with no stored sales the screen says so; with two columns sold their levels become the
    ''' chart's columns, labelled by column number.
    ''' </summary>
    <Fact>
    Public Sub GraficoVending_VenditeDelDistributoreAMSulGrafico()
        Avvia({}, "SP_VENDING_MACHINES_LIST_MACHINES", Tabella("DENOMINAZIONE|URL|TIPO:tinyint|CODPOSTAZIONE", """AM BAR  "","""",3,""CASSA01"""))
        Dim punti As New List(Of String)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim c002 As New C002_VendingMachine_Graphs(Nothing, Nothing, 0, 0)
                c002.Show()
                Evento(c002._cmbListMachines, "OnDropDown", EventArgs.Empty)
                c002._cmbListMachines.SelectedIndex = 0
                c002._bnEseguiColonna.PerformClick()
                ScriviRisposte("SP_AM_SELECT_STORED_SELLS", Tabella("COLONNA|QTA:int|CODPRODOTTO|EAN|MAXLEVEL:int", """2"",3,""COLA"",""801"",10", """1"",7,""ACQUA"",""800"",10"))
                c002._bnEseguiColonna.PerformClick()
                For Each p In c002.Chart.Series("partePiena").Points
                    punti.Add(p.AxisLabel & "=" & p.YValues(0))
                Next
                punti.Add("vuota=" & c002.Chart.Series("parteVuota").Points.Count)
                c002._btnChiudi.PerformClick()
            End Sub)
        Assert.Equal({"Dati richiesti non Presenti"}, messaggi.ToArray())
        Assert.Equal({"Col. n° 1=7", "Col. n° 2=3", "vuota=0"}, punti.ToArray())
        Assert.All(Chiamate("SP_AM_SELECT_STORED_SELLS"), Sub(c) Assert.Contains("""name"":""@CODPOSTAZIONE"",""type"":""nchar(10)"",""out"":false,""value"":""CASSA01""", c))
    End Sub
    ''' <summary>
    ''' Job 22, vending chart (C002): the machine list opened again and closed with no machine
    ''' picked leaves the run buttons off until a machine is picked.
    ''' </summary>
    <Fact>
    Public Sub GraficoVending_ListaRiapertaSenzaScelta_PulsantiSpenti()
        Avvia({}, "SP_VENDING_MACHINES_LIST_MACHINES", Tabella("DENOMINAZIONE|URL|TIPO:tinyint|CODPOSTAZIONE", """AM BAR  "","""",3,""CASSA01"""))
        Dim accesi As New List(Of Boolean)
        Esegui(Sub()
                   Dim c002 As New C002_VendingMachine_Graphs(Nothing, Nothing, 0, 0)
                   c002.Show()
                   For Each aperture As Integer In {1, 2}
                       Evento(c002._cmbListMachines, "OnDropDown", EventArgs.Empty)
                       accesi.Add(c002._bnEseguiColonna.Enabled)
                       c002._cmbListMachines.SelectedIndex = 0
                       accesi.Add(c002._bnEseguiColonna.Enabled)
                   Next
                   c002._btnChiudi.PerformClick()
               End Sub)
        Assert.Equal({False, True, False, True}, accesi.ToArray())
    End Sub

    ''' <summary>
    ''' Job 22, the AM machine's sales file (C002): a line sold zero times gives no unit price, so
    ''' the import stops at it with its message and inserts nothing.
    ''' </summary>
    <Fact>
    Public Sub GraficoVending_RigaAQuantitaZeroFermaLImportazione()
        Avvia({}, "SP_AM_INSERT_MANUAL", "{""output"":{""@esito"":true}}",
              "SP_AM_CREATE_SCONTRINO_MANUAL", "{""output"":{""@esito"":""""}}",
              "SP_AM_SAVE_CHECKPOINT", "{""output"":{""@esito"":true}}")
        Dim csv As String = Path.Combine(_dati, "vendite.csv")
        File.WriteAllLines(csv, {"AAMS;Descrizione;Qt;PercPezzi;Valore;PercValore", "A001;ACQUA;0;0;1,50;0"})
        Dim salvate As Boolean = True
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using c002 As New C002_VendingMachine_Graphs(Nothing, Nothing, 0, 0)
                    Dim argomenti As Object() = {csv, Nothing}
                    Chiama(c002, "loadVendite", argomenti)
                    Using am As New C002_VendingMachine_Graphs.prototipoServiceAM("CASSA01", "OP001", "CLI001", csv)
                        salvate = am.StoreOnDb(CType(argomenti(1), List(Of C002_VendingMachine_Graphs.sells.rowSell)))
                    End Using
                End Using
            End Sub)
        Assert.False(salvate)
        Assert.Contains("DivideByZeroException", messaggi.Single())
        Assert.Empty(Chiamate("SP_AM_INSERT_MANUAL"))
    End Sub
    ''' <summary>
    ''' Job 19, label system (A300, X03 G02): a paper the printer lacks is reported; with the
    ''' settings' printer and label paper, a box drawn on the preview and three labels asked for, the
    ''' print sends one job of three label-sized pages to the printer.
    ''' </summary>
    <Fact>
    Public Sub Etichette_TreEtichetteInUnLavoroAllaStampanteDelleImpostazioni()
        ServizioDiStampa(Path.Combine(_dati, "ipp", "journal.jsonl"))
        Avvia({"//LabelSystem_PrinterName", "LABEL01", "//LabelSystem_PrinterFormat", "[PaperSize Etichetta 100x50 Kind=Custom Height=197 Width=393]"})
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Libreria_Impostazioni._VG_LabelSystem_PrinterFormat = "[PaperSize A5 Kind=A5 Height=827 Width=583]"
                Using senzaCarta As New A300_LabelSystem(Nothing, Nothing, 0, 0)
                End Using
                Libreria_Impostazioni._VG_LabelSystem_PrinterFormat = "[PaperSize Etichetta 100x50 Kind=Custom Height=197 Width=393]"
                Dim a300 As New A300_LabelSystem(Nothing, Nothing, 0, 0)
                a300.Show()
                Evento(a300._pictPreview, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0))
                Evento(a300._pictPreview, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 160, 60, 0))
                Evento(a300._pictPreview, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 160, 60, 0))
                a300._nupEtichetteDaStampare.Value = 3
                a300._btnStampa.PerformClick()
                a300.Close()
            End Sub)
        Assert.Equal({"Formato carta non presente per questa stampante."}, messaggi.ToArray())
        Dim lavori As String() = File.ReadAllLines(Path.Combine(_dati, "ipp", "journal.jsonl")).Where(Function(l) l.Contains("""operation"":""Create-Job""") OrElse l.Contains("""operation"":""Send-Document""")).ToArray()
        Assert.Equal(2, lavori.Length)
        Assert.Contains("""printer-uri"":""ipp://", lavori(0))
        Assert.Contains("/printers/LABEL01""", lavori(0))
        Assert.Contains("""PageSize"":""Custom.", lavori(0))
        Assert.Contains("""pages"":3", lavori(1))
    End Sub
    ''' <summary>
    ''' Job 19, label system (A300, G02 from the main window): with the settings naming no printer it
    ''' opens without a box; the printer is picked from the list of the print service's printers, then
    ''' the label paper from the list of that printer's papers (X010, its row clicked); A300 shows both.
    ''' </summary>
    <Fact>
    Public Sub Etichette_StampanteECartaSceltiDalleListe()
        Guardian._Mod_LABELSYSTEM = True
        ServizioDiStampa(Path.Combine(_dati, "ipp.jsonl"))
        Installa()
        Dim liste As New List(Of String), scelte As String = Nothing, messaggi As String()
        Try
            messaggi = ProgrammaSulPercorso(Of A300_LabelSystem)(A010_Principale.StatiPanDin.SETTAGGI, "G02", {
                Sub(a300) Evento(a300._lblStampanteSEL, "OnClick", EventArgs.Empty),
                Sub(a300) Evento(a300._lblFormatoCartaSEL, "OnClick", EventArgs.Empty),
                Sub(a300) scelte = a300._lblStampanteSEL.Text & " / " & a300._lblFormatoCartaSEL.Text},
                Sub(f)
                    If TypeOf f Is X010_RicercaGeneralizzata Then
                        Dim griglia As DataGridView = CType(f, X010_RicercaGeneralizzata)._dgvRicerca
                        Dim righe As DataGridViewRow() = griglia.Rows.Cast(Of DataGridViewRow)().ToArray()
                        liste.Add(String.Join(",", righe.Select(Function(r) CStr(r.Cells(0).Value))))
                        righe.First(Function(r) {"LABEL01", "Etichetta 100x50"}.Contains(CStr(r.Cells(0).Value))).Selected = True
                        Evento(griglia, "OnClick", EventArgs.Empty)
                    End If
                End Sub, impostazioni:={"//LabelSystem_PrinterName", ""})
        Finally
            Guardian._Mod_LABELSYSTEM = False
        End Try
        Assert.Empty(messaggi)
        Assert.Equal({"LABEL01", "Etichetta 100x50,A4"}, liste)
        Assert.Equal("LABEL01 / Etichetta 100x50", scelte)
    End Sub

    ''' <summary>
    ''' Job 18, fidelity sales (A091) for one company with only "passaggi" ticked: the report
    ''' window loads the passaggi template.
    ''' </summary>
    <Fact>
    Public Sub StatisticaFidelity_SoloPassaggi_AlReportDeiPassaggi()
        Avvia({}, "SP_SELECT_DENOMINAZIONE_AZIENDE", Tabella("DENOMINAZIONE", """BAR CENTRALE"""),
              "SP_GET_CODAZIENDA_BY_DENOMINAZIONE", "{""output"":{""@codazienda"":""001""}}")
        Operatore._permessi.STATISTICHE_FILTRO_FIDELITY = True
        Dim rapporto As Object = Nothing
        Esegui(Sub()
                   Dim a091 As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
                   a091.Show()
                   a091._rbFidelity.Checked = True
                   a091._chk_passaggi.Checked = True
                   a091._bnEsegui.PerformClick()
                   Dim viewer As ReportViewer = Application.OpenForms.OfType(Of ReportViewer)().Single()
                   rapporto = viewer.crptViewer.ReportSource
                   viewer.Close()
                   a091.Close()
               End Sub)
        Assert.Contains("PassaggiFidelityCliente", CStr(rapporto.FileName))
    End Sub

    ''' <summary>
    ''' Job 18, margins (A091) for the company in the box: the report's header names that company.
    ''' </summary>
    <Fact>
    Public Sub Margini_LAziendaSceltaNellIntestazione()
        Avvia({}, "SP_SELECT_DENOMINAZIONE_AZIENDE", Tabella("DENOMINAZIONE", """BAR CENTRALE"""),
              "SP_GET_CODAZIENDA_BY_DENOMINAZIONE", "{""output"":{""@codazienda"":""001""}}")
        Operatore._permessi.STATISTICHE_FILTRO_MARGINI = True
        Dim parametri As New Dictionary(Of String, Object)
        Esegui(Sub()
                   Dim a091 As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
                   a091.Show()
                   a091._rb_margini.Checked = True
                   Assert.Equal("BAR CENTRALE", a091._cmbAziende.Text)
                   a091._bnEsegui.PerformClick()
                   Dim viewer As NuovaReportViewer = Application.OpenForms.OfType(Of NuovaReportViewer)().Single()
                   For Each p In CObj(viewer.Controls(0)).ReportSource.ParameterValues
                       parametri(CStr(p.Key)) = p.Value
                   Next
                   viewer.Close()
                   a091.Close()
               End Sub)
        Assert.Equal("BAR CENTRALE", parametri("depositoAzienda"))
    End Sub

    ''' <summary>
    ''' Job 18, statistics (A091) with the employees' archive: "Tutti" picked in the archive list
    ''' asks the server to attach the archive; not reached, the screen says so and goes back to the
    ''' main archive. Reached, the label sequence picks the employees' archive and keeps it; one the
    ''' server held attached already is left attached on leaving.
    ''' </summary>
    <Fact>
    Public Sub Archivi_NonRaggiuntoTornaAlPrincipale_RaggiuntoResta()
        Avvia({}, "SP_INFOSEC_GET_STATO", "{""output"":{""@stato"":false}}")
        Operatore._permessi.AUTOCONSUMO = True
        Dim scelte As New List(Of String)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim a091 As New A091_StampeStatistiche(Nothing, Nothing, 0, 0)
                a091.Show()
                a091._cmbTipoArchivio.SelectedIndex = 0
                scelte.Add(a091._cmbTipoArchivio.Text)
                ScriviRisposte("SP_INFOSEC_GET_STATO", "{""output"":{""@stato"":true}}")
                Evento(a091._lblAnalizzaDalla, "OnClick", EventArgs.Empty)
                Evento(a091._lblAlla, "OnClick", EventArgs.Empty)
                Evento(a091._lblAzienda, "OnClick", EventArgs.Empty)
                scelte.Add(a091._cmbTipoArchivio.Text)
                a091._bnAnnulla.PerformClick()
            End Sub)
        Assert.Contains("non raggiungibile", messaggi.Single())
        Assert.Equal({"Principale", "Consumo Dipendenti"}, scelte.ToArray())
        Assert.Equal("true", Valore(Chiamate("SP_INFOSEC_ATTACH_DETACH").Single(), "@attach"))
    End Sub

    ''' <summary>
    ''' Job 18, the report of the internal orders still to be settled: after the procedure that
    ''' gathers them for the period and the company, the report window shows the internal orders
    ''' the stand-in reads back, not the external ones.
    ''' </summary>
    <Fact>
    Public Sub OrdiniInterniDaSaldare_IlReportMostraGliOrdiniInterni()
        Avvia({}, "SP_PRE_GET_ORDINI_INTERNI_DA_SALDARE", "{""output"":{""@totaleOrdini"":""12,50""}}",
              "SP_READ_ORDINI_ESTERNI_DA_SALDARE", Tabella("CODORDINE", """ORE0000000000001"""),
              "SP_READ_ORDINI_INTERNI_DA_SALDARE", Tabella("CODORDINE", """ORI0000000000007"""))
        Dim rapporto As Object = Nothing
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Dim viewer As New ReportViewer(_Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_DA_SALDARE)
                viewer.DataInizioVendita = New Date(2026, 3, 1)
                viewer.DataFineVendita = New Date(2026, 3, 31)
                viewer.Azienda = "001"
                viewer.Show()
                rapporto = viewer.crptViewer.ReportSource
                viewer.Close()
            End Sub)
        Assert.Empty(messaggi)
        Assert.EndsWith("\Ordini_interni_da_saldare.rpt", CStr(rapporto.FileName))
        Dim ordini As String() = CType(rapporto.DataSource, DataSet).Tables.Cast(Of DataTable)().SelectMany(Function(t) t.Rows.Cast(Of DataRow)()).Select(Function(r) CStr(r("CODORDINE"))).ToArray()
        Assert.Equal({"ORI0000000000007"}, ordini)
    End Sub
End Class
