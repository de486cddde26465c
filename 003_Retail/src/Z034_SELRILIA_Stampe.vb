' A Windows Forms window for choosing and printing beach-business statistics. Five tab buttons set
' a statistic index. The date and time labels open selector dialogs, and each selector's callback
' rewrites the start or end of the range. The execute button runs the chosen report method on a
' new STA thread. That method loads data through stored procedures, gives the tables and header
' parameters to a report viewer, and shows the viewer modally on that thread. The _threadAperti
' counter rises before each thread starts and falls once the report is prepared. A timer on the UI
' thread reads the counter to show or hide a wait picture.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Imports RetailValnenor.MappaNS


Public Class Z034_SELRILIA_Stampe

    ''' <summary>
    ''' Rescales the form's controls from a 1024x768 design layout. It is built in the constructor
    ''' after the MDI offsets are settled and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm

    Const NOMEFORM As String = "Z034_SELRILIA_Stampe"
    Const MSGPREFX As String = "????"

    ''' <summary>
    ''' The MDI container the form joins. When Nothing, the form floats centred on the design screen
    ''' and both offsets are forced to zero.
    ''' </summary>
    Private _contenitoreMDI As Form
    ''' <summary>
    ''' The caller. GetDatiForStampaAperture casts it to Z030_SELRILIA_Console to read the current
    ''' map and decode object states, so the opening-state report needs that type here.
    ''' </summary>
    Private _chiamante As Object

    ''' <summary>
    ''' Extra horizontal and vertical space taken by the MDI container. They are added to the border
    ''' and title sizes given to the rescaler.
    ''' </summary>
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' Index of the chosen statistic, 0 to 4, in the order the tab buttons are handled. It is
    ''' written on the UI thread and read by metodoThread on the worker thread. It starts at 0, so
    ''' the first tab's report runs if no button was pressed.
    ''' </summary>
    Private _STATISTICA_SELEZIONATA As Integer

    ''' <summary>
    ''' Start and end of the range. They default to today 00:00 and today 23:59. Both the selector
    ''' callbacks and the report methods read them.
    ''' </summary>
    Private _dataInizioStampa As DateTime
    Private _dataFineStampa As DateTime

    ''' <summary>
    ''' Number of report threads still preparing. _btnEsegui_Click raises it, the report methods
    ''' lower it once the viewer is loaded, and the timer polls it to show the wait picture.
    ''' </summary>
    Private _threadAperti As Integer

    ''' <summary>
    ''' Holds only the most recently started report thread.
    ''' </summary>
    Private _mioThread As System.Threading.Thread

    ''' <summary>
    ''' Which date RiceviDataDaRemoto replaces: 0 for the start, 1 for the end, -1 when no request
    ''' is pending.
    ''' </summary>
    Private _DATA_RICHIESTA As Integer
    ''' <summary>
    ''' Which time RiceviOraDaRemoto replaces: 0 for the start, 1 for the end, -1 when no request is
    ''' pending.
    ''' </summary>
    Private _ORA_RICHIESTA As Integer

#Region " GESTIONE GRAFICA "

#Region " Immagini "

    ''' <summary>
    ''' Sets the fixed design size and places the form. It then builds the rescaler, sets the
    ''' default range and paints the labels. The offsets must be final before RidimensionamentoForm
    ''' is created, because they are added to the title and border sizes passed to it.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            Dim myWidth As Integer = 805
            Dim myHeight As Integer = 382

            ' Centres the window on the 1024x768 design screen. (1024-805)/2 is 109.5, which the
            ' implicit Integer conversion under Option Strict Off rounds to even, giving 110.
            ' (768-382)/2 gives 193.
            Dim myX As Integer = ((1024 - myWidth) / 2)
            Dim myY As Integer = ((768 - myHeight) / 2)

            With Me
                .Width = myWidth
                .Height = myHeight

                .Font = New Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                ' Inside a container the form sits at the container's origin. Standalone, it uses
                ' the centred position computed above.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(myX, myY)
                End If
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container there is no offset, so zeros reach the rescaler below.
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, myWidth, myHeight)

            CaricaImmagini()
            CaricaTesti()

            _dataInizioStampa = Now.Date
            ' Adding a day and then removing a minute gives 23:59 of the same day. For example, a
            ' start of 00:00 gives an end of 23:59 on that date, so one day is covered by default.
            _dataFineStampa = Now.Date.AddDays(1).AddMinutes(-1)
            ' Paints the initial dates and times into the labels.
            AGGIORNA_DATI()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Testi "

    Private Sub CaricaTesti()
        Try
            With Me

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region

#Region " FORM "

#Region " Navigazione "

    ''' <summary>
    ''' Closing raises Me_FormClosed, which releases the rescaler.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click

        Try


            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Eventi FORM "

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the rescaler and forces a collection through F_Application.Clean_GC. A False result
    ''' becomes an exception so that it is logged by the same Msg.Err path as other errors.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


        Try

            'Libero la memoria delle risorse grafiche del form
            _CLSrescaleForm.Dispose()

            _CLSrescaleForm = Nothing

            'Forzatura pulizia memoria
            If Not (F_Application.Clean_GC()) Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region

#Region " LOGICA FORM "

    ''' <summary>
    ''' One handler serves all five tabs. The sender's Name picks the index (sales 0, detailed sales
    ''' 1, map situation 2, booking calendar 3, openings 4). The chosen button is painted dark green
    ''' on light green and the other four dark grey on silver.
    ''' </summary>
    Private Sub _btnTAB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnVendite.Click, _btnVenditeDettagliate.Click, _btnSituazioneMappa.Click, _btnCalendarioPrenotazioni.Click, _btnAperture.Click

        Try

            Select Case DirectCast(sender, Control).Name

                Case "_btnVendite"

                    _STATISTICA_SELEZIONATA = 0

                    Me._btnVendite.ForeColor = Color.FromArgb(0, 64, 0)
                    Me._btnVendite.BackColor = Color.FromArgb(192, 255, 192)

                    Me._btnVenditeDettagliate.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnVenditeDettagliate.BackColor = Color.Silver

                    Me._btnSituazioneMappa.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnSituazioneMappa.BackColor = Color.Silver

                    Me._btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnCalendarioPrenotazioni.BackColor = Color.Silver

                    Me._btnAperture.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnAperture.BackColor = Color.Silver

                    ' Range statistics show both ends, with times, under the label "STAMPA DAL".
                    Me._lblDescData1.Text = "STAMPA DAL"

                    Me._lblOraInizio.Visible = True
                    Me._lblDescData2.Visible = True
                    Me._lblDataFine.Visible = True
                    Me._lblOraFine.Visible = True


                Case "_btnVenditeDettagliate"

                    _STATISTICA_SELEZIONATA = 1

                    Me._btnVendite.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnVendite.BackColor = Color.Silver

                    Me._btnVenditeDettagliate.ForeColor = Color.FromArgb(0, 64, 0)
                    Me._btnVenditeDettagliate.BackColor = Color.FromArgb(192, 255, 192)

                    Me._btnSituazioneMappa.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnSituazioneMappa.BackColor = Color.Silver

                    Me._btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnCalendarioPrenotazioni.BackColor = Color.Silver

                    Me._btnAperture.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnAperture.BackColor = Color.Silver

                    Me._lblDescData1.Text = "STAMPA DAL"

                    Me._lblOraInizio.Visible = True
                    Me._lblDescData2.Visible = True
                    Me._lblDataFine.Visible = True
                    Me._lblOraFine.Visible = True

                Case "_btnSituazioneMappa"

                    _STATISTICA_SELEZIONATA = 2

                    Me._btnVendite.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnVendite.BackColor = Color.Silver
                    Me._btnVenditeDettagliate.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnVenditeDettagliate.BackColor = Color.Silver
                    Me._btnSituazioneMappa.ForeColor = Color.FromArgb(0, 64, 0)
                    Me._btnSituazioneMappa.BackColor = Color.FromArgb(192, 255, 192)
                    Me._btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnCalendarioPrenotazioni.BackColor = Color.Silver

                    Me._btnAperture.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnAperture.BackColor = Color.Silver

                    ' Single-day statistics change the label to "STAMPA DEL" and hide the start
                    ' time and the whole end part. Only the start date is shown.
                    Me._lblDescData1.Text = "STAMPA DEL"

                    Me._lblOraInizio.Visible = False
                    Me._lblDescData2.Visible = False
                    Me._lblDataFine.Visible = False
                    Me._lblOraFine.Visible = False

                Case "_btnCalendarioPrenotazioni"

                    _STATISTICA_SELEZIONATA = 3

                    Me._btnVendite.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnVendite.BackColor = Color.Silver

                    Me._btnVenditeDettagliate.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnVenditeDettagliate.BackColor = Color.Silver

                    Me._btnSituazioneMappa.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnSituazioneMappa.BackColor = Color.Silver

                    Me._btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(0, 64, 0)
                    Me._btnCalendarioPrenotazioni.BackColor = Color.FromArgb(192, 255, 192)

                    Me._btnAperture.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnAperture.BackColor = Color.Silver

                    Me._lblDescData1.Text = "STAMPA DAL"

                    Me._lblOraInizio.Visible = True
                    Me._lblDescData2.Visible = True
                    Me._lblDataFine.Visible = True
                    Me._lblOraFine.Visible = True

                Case "_btnAperture"

                    _STATISTICA_SELEZIONATA = 4

                    Me._btnVendite.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnVendite.BackColor = Color.Silver

                    Me._btnVenditeDettagliate.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnVenditeDettagliate.BackColor = Color.Silver

                    Me._btnSituazioneMappa.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnSituazioneMappa.BackColor = Color.Silver

                    Me._btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(64, 64, 64)
                    Me._btnCalendarioPrenotazioni.BackColor = Color.Silver

                    Me._btnAperture.ForeColor = Color.FromArgb(0, 64, 0)
                    Me._btnAperture.BackColor = Color.FromArgb(192, 255, 192)

                    Me._lblDescData1.Text = "STAMPA DEL"

                    Me._lblOraInizio.Visible = False
                    Me._lblDescData2.Visible = False
                    Me._lblDataFine.Visible = False
                    Me._lblOraFine.Visible = False


            End Select

            ' Only the labels change on a tab switch. The stored dates stay as they were, so a
            ' hidden end date keeps its value for the next range tab.
            AGGIORNA_DATI()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes both dates with GetDataStandard and both times as zero-padded hours and minutes; for
    ''' example, 9:05 becomes "09:05". Every change to the range calls this so the labels match the
    ''' fields.
    ''' </summary>
    Private Sub AGGIORNA_DATI()
        Try
            With Me

                ._lblDataInizio.Text = GetDataStandard(_dataInizioStampa)
                ._lblOraInizio.Text = Format(_dataInizioStampa.Hour, "00") + ":" + Format(_dataInizioStampa.Minute, "00")
                ._lblDataFine.Text = GetDataStandard(_dataFineStampa)
                ._lblOraFine.Text = Format(_dataFineStampa.Hour, "00") + ":" + Format(_dataFineStampa.Minute, "00")

            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the selected report off the UI thread so the form and its timer stay responsive while
    ''' data loads. The counter is raised before the thread starts, so the timer can show the wait
    ''' picture even before the thread runs. The thread is set to a single-threaded apartment
    ''' because it opens a modal Windows Forms viewer.
    ''' </summary>
    Private Sub _btnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEsegui.Click
        Try


            System.Threading.Interlocked.Increment(_threadAperti)

            _mioThread = New System.Threading.Thread(AddressOf metodoThread)
            _mioThread.SetApartmentState(System.Threading.ApartmentState.STA)
            _mioThread.Start()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the index set by the tabs. It runs on the worker thread and reads the form's
    ''' range fields there. Exceptions rethrown by the report methods end up in this catch and are
    ''' logged.
    ''' </summary>
    Private Sub metodoThread()
        Try

            Select Case _STATISTICA_SELEZIONATA
                Case 0

                    REPORT_Vendite()

                Case 1, 2


                Case 3

                    REPORT_PrenotazioniMappa()

                Case 4

                    REPORT_Aperture()

            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#Region " Timer "

    ''' <summary>
    ''' Runs on the UI thread. The worker threads only change the counter, and this tick turns the
    ''' counter into the wait picture's visibility.
    ''' </summary>
    Private Sub _tmrThread_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrThread.Tick

        Try

            Me._picWait.Visible = (_threadAperti > 0)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Builds three header parameters (start, end and business name) and fills one table by stored
    ''' procedure. It loads the template into an in-memory viewer, then shows the viewer modally on
    ''' this worker thread.
    ''' </summary>
    Private Sub REPORT_Vendite()

        Dim attesaChiusa As Boolean = False
        Try
            ' PARAMETRI(2) declares three elements, indices 0 to 2.
            Dim PARAMETRI(2) As _Strutture.ParametroReport
            PARAMETRI(0).NomeCampo = "dataInizioVendita"
            PARAMETRI(0).Valore = _dataInizioStampa.ToString()
            PARAMETRI(1).NomeCampo = "dataFineVendita"
            PARAMETRI(1).Valore = _dataFineStampa.ToString()
            PARAMETRI(2).NomeCampo = "nomeRagioneSociale"
            ' The header name is the business name alone when the second global is empty.
            ' Otherwise it is the business name, " di ", and the second global; for example, "X"
            ' and "Y" give "X di Y".
            If _VG_SELRILIA_bagnino = "" Then
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno
            Else
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno & " di " & _VG_SELRILIA_bagnino
            End If


            Dim ds As DataSet = New DataSet("Risultati")
            ' The table takes the name passed in. The DataSet is named "Risultati".
            ds.Tables.Add(GetDatiForStampaVendite(_dataInizioStampa, _dataFineStampa, "SELRILIA_VENDITE_SEMPLIFICATE"))

            'ATTENZIONE: visualizzatore solo in memoria!!!
            Dim REP As New NuovaReportViewer(1)

            Dim template As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\SELRILIA_Vendite_NEW.rpt"

            REP.VisualizzaReport(template, PARAMETRI, ds)

            ' The counter is lowered before ShowDialog, so the wait picture disappears as soon as
            ' the report is ready instead of when the viewer closes. attesaChiusa records that
            ' this step has run.
            System.Threading.Interlocked.Decrement(_threadAperti)
            attesaChiusa = True

            ' Blocks this worker thread until the user closes the viewer. The UI thread is not
            ' blocked.
            REP.ShowDialog()

        Catch ex As Exception
            ' Lowers the counter only if the failure came before the normal decrement, so each run
            ' lowers it exactly once.
            If Not attesaChiusa Then System.Threading.Interlocked.Decrement(_threadAperti)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a connection from GestioneDB.CNS and passes eleven input parameters: the two range
    ''' bounds and nine 16-character codes read from globals. The stored procedure fills dt, and
    ''' KillConn in Finally releases the connection on both success and failure.
    ''' </summary>
    Private Function GetDatiForStampaVendite(ByVal dataInizio As DateTime, ByVal dataFine As DateTime, ByVal nometabella As String) As DataTable

        Dim dt As DataTable = New DataTable(nometabella)
        Dim cn As New SqlConnection
        Dim cm As SqlClient.SqlCommand = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim params() As SqlParameter

            ' ReDim with upper bound 10 gives eleven slots, indices 0 to 10, one for each
            ' assignment below.
            ReDim params(10)
            params(0) = GestioneDB.GetPar__IN("@initdate", dataInizio, SqlDbType.DateTime)
            params(1) = GestioneDB.GetPar__IN("@enddate", dataFine, SqlDbType.DateTime)
            params(2) = GestioneDB.GetPar__IN("@codiceOMBRELLONE", _VG_SELRILIA_OMB_CodiceAssociato, SqlDbType.NVarChar, 16)
            params(3) = GestioneDB.GetPar__IN("@codiceTENDA", _VG_SELRILIA_TEN_CodiceAssociato, SqlDbType.NVarChar, 16)
            params(4) = GestioneDB.GetPar__IN("@codiceCABINA", _VG_SELRILIA_CAB_CodiceAssociato, SqlDbType.NVarChar, 16)
            params(5) = GestioneDB.GetPar__IN("@codicePARCHEGGIO", _VG_SELRILIA_PAR_CodiceAssociato, SqlDbType.NVarChar, 16)
            params(6) = GestioneDB.GetPar__IN("@codiceSDRAIO", _VG_SELRILIA_GAM1_CodiceAssociato, SqlDbType.NVarChar, 16)
            params(7) = GestioneDB.GetPar__IN("@codiceSEDIA", _VG_SELRILIA_GAM2_CodiceAssociato, SqlDbType.NVarChar, 16)
            params(8) = GestioneDB.GetPar__IN("@codicePOLTRONA", _VG_SELRILIA_GAM3_CodiceAssociato, SqlDbType.NVarChar, 16)
            params(9) = GestioneDB.GetPar__IN("@codiceACCONTO", _VG_SELRILIA_ACC_CodiceAssociato, SqlDbType.NVarChar, 16)
            params(10) = GestioneDB.GetPar__IN("@codiceCONVENZIONE", _VG_SELRILIA_CON_CodiceAssociato, SqlDbType.NVarChar, 16)

            Dim tr As SqlTransaction = Nothing
            ' tr stays Nothing, so no existing transaction is passed to the fill helper.
            GestioneDB.FillDataTableBySPInTransazione(cn, tr, "Z1_SELRILIA_RPT_VENDITE_SEMPLIFICATA", params, dt)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Follows the sales report's pattern with two tables: the sub-table first, then the main one.
    ''' The name separator comes from the _DG text lookup instead of a literal. The end bound is
    ''' assigned as a DateTime rather than a string.
    ''' </summary>
    Private Sub REPORT_VenditeDettagliate()

        Try
            Dim PARAMETRI(2) As _Strutture.ParametroReport
            PARAMETRI(0).NomeCampo = "dataInizioVendita"
            PARAMETRI(0).Valore = _dataInizioStampa.ToString()
            PARAMETRI(1).NomeCampo = "dataFineVendita"
            PARAMETRI(1).Valore = _dataFineStampa
            PARAMETRI(2).NomeCampo = "nomeRagioneSociale"
            If _VG_SELRILIA_bagnino = "" Then
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno
            Else
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno & _DG("????0513") & _VG_SELRILIA_bagnino
            End If


            Dim ds As DataSet = New DataSet("Risultati")
            ds.Tables.Add(GetDatiForStampaVenditeDettagliateSUB(_dataInizioStampa, _dataFineStampa, "REPORT_SPIAGGIA_VENDITE_DETTEGLIATA_SUB"))
            ds.Tables.Add(GetDatiForStampaVenditeDettagliate(_dataInizioStampa, _dataFineStampa, "REPORT_SPIAGGIA_VENDITE_DETTEGLIATA"))
            'ATTENZIONE: visualizzatore solo in memoria!!!
            Dim REP As New NuovaReportViewer(1)

            Dim template As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\VenditeDettagliateSpiaggia_NEW.rpt"

            REP.VisualizzaReport(template, PARAMETRI, ds)

            _threadAperti = _threadAperti - 1

            REP.ShowDialog()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Passes the range as SmallDateTime, which keeps minute precision, so 23:59 reaches the
    ''' procedure intact.
    ''' </summary>
    Private Function GetDatiForStampaVenditeDettagliate(ByVal dataInizio As DateTime, ByVal dataFine As DateTime, ByVal nometabella As String) As DataTable

        Dim dt As DataTable = New DataTable(nometabella)
        Dim cn As New SqlConnection
        Dim cm As SqlClient.SqlCommand = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim params() As SqlParameter

            ReDim params(1)
            params(0) = GestioneDB.GetPar__IN("@initdate", dataInizio, SqlDbType.SmallDateTime)
            params(1) = GestioneDB.GetPar__IN("@enddate", dataFine, SqlDbType.SmallDateTime)

            Dim tr As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, tr, "SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE", params, dt)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' The procedure takes no parameters, so Nothing is passed as the parameter array.
    ''' </summary>
    Private Function GetDatiForStampaVenditeDettagliateSUB(ByVal dataInizio As DateTime, ByVal dataFine As DateTime, ByVal nometabella As String) As DataTable

        Dim dt As DataTable = New DataTable(nometabella)
        Dim cn As New SqlConnection
        Dim cm As SqlClient.SqlCommand = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim tr As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, tr, "SP_STATISTICA_SUB_VENDITE_DETTAGLIATE", Nothing, dt)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt

    End Function

    Private Sub REPORT_Vendite_VenditeDettagliate(ByVal dettagliate As Boolean)

        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same flow and counter handling as REPORT_Vendite. The header parameters are named dataInizio
    ''' and dataFine, and the fetch also passes a mode value.
    ''' </summary>
    Private Sub REPORT_PrenotazioniMappa()

        Dim attesaChiusa As Boolean = False
        Try

            Dim PARAMETRI(2) As _Strutture.ParametroReport
            PARAMETRI(0).NomeCampo = "dataInizio"
            PARAMETRI(0).Valore = _dataInizioStampa.ToString()
            PARAMETRI(1).NomeCampo = "dataFine"
            PARAMETRI(1).Valore = _dataFineStampa.ToString()
            PARAMETRI(2).NomeCampo = "nomeRagioneSociale"
            If _VG_SELRILIA_bagnino = "" Then
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno
            Else
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno & " di " & _VG_SELRILIA_bagnino
            End If

            ' This fixed value goes unchanged to the stored procedure as @MODE.
            Dim MODE As Integer = 3

            Dim ds As DataSet = New DataSet("Risultati")
            ds.Tables.Add(GetDatiForStampaImpegni(_dataInizioStampa, _dataFineStampa, MODE, "SELRILIA_ELENCO_IMPEGNI"))

            'ATTENZIONE: visualizzatore solo in memoria!!!
            Dim REP As New NuovaReportViewer(1)

            Dim template As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\SELRILIA_Prenotazioni_NEW.rpt"

            ' Loads the template and data into the viewer before the counter is lowered, so any
            ' failure while loading still reaches the catch that lowers it.
            REP.VisualizzaReport(template, PARAMETRI, ds)

            System.Threading.Interlocked.Decrement(_threadAperti)
            attesaChiusa = True

            REP.ShowDialog()

        Catch ex As Exception
            If Not attesaChiusa Then System.Threading.Interlocked.Decrement(_threadAperti)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Passes the range as DateTime and the mode as TinyInt, so the mode must fit 0 to 255. The
    ''' connection is released in Finally, and the table is returned under the name given.
    ''' </summary>
    Private Function GetDatiForStampaImpegni(ByVal dataInizio As DateTime, ByVal dataFine As DateTime, ByVal mode As Integer, ByVal nometabella As String) As DataTable

        Dim dt As DataTable = New DataTable(nometabella)
        Dim cn As New SqlConnection
        Dim cm As SqlClient.SqlCommand = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim params() As SqlParameter

            ReDim params(2)
            params(0) = GestioneDB.GetPar__IN("@initdate", dataInizio, SqlDbType.DateTime)
            params(1) = GestioneDB.GetPar__IN("@enddate", dataFine, SqlDbType.DateTime)
            params(2) = GestioneDB.GetPar__IN("@MODE", mode, SqlDbType.TinyInt)

            Dim tr As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, tr, "Z1_SELRILIA_RPT_IMPEGNI", params, dt)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Follows the same two-table pattern as the detailed-sales report: the sub-table first, then
    ''' the main one. The name separator comes from the _DG lookup.
    ''' </summary>
    Private Sub REPORT_PrenotazioniOggetti()

        Try
            Dim PARAMETRI(2) As _Strutture.ParametroReport
            PARAMETRI(0).NomeCampo = "dataInizioVendita"
            PARAMETRI(0).Valore = _dataInizioStampa.ToString()
            PARAMETRI(1).NomeCampo = "dataFineVendita"
            PARAMETRI(1).Valore = _dataFineStampa
            PARAMETRI(2).NomeCampo = "nomeRagioneSociale"
            If _VG_SELRILIA_bagnino = "" Then
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno
            Else
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno & _DG("????0513") & _VG_SELRILIA_bagnino
            End If


            Dim ds As DataSet = New DataSet("Risultati")
            ds.Tables.Add(GetDatiForStampaPrenotazioneOggettiSUB(_dataInizioStampa, _dataFineStampa, "REPORT_SPIAGGIA_PRENOTAZIONE_OGGETTI_SUB"))
            ds.Tables.Add(GetDatiForStampaPrenotazioneOggetti(_dataInizioStampa, _dataFineStampa, "REPORT_SPIAGGIA_PRENOTAZIONE_OGGETTI"))
            'ATTENZIONE: visualizzatore solo in memoria!!!
            Dim REP As New NuovaReportViewer(1)

            Dim template As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\PrenotazioneOggetti_NEW.rpt"

            REP.VisualizzaReport(template, PARAMETRI, ds)

            _threadAperti = _threadAperti - 1

            REP.ShowDialog()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function GetDatiForStampaPrenotazioneOggetti(ByVal dataInizio As DateTime, ByVal dataFine As DateTime, ByVal nometabella As String) As DataTable

        Dim dt As DataTable = New DataTable(nometabella)
        Dim cn As New SqlConnection
        Dim cm As SqlClient.SqlCommand = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim params() As SqlParameter

            ReDim params(1)
            params(0) = GestioneDB.GetPar__IN("@dataIniziale", dataInizio, SqlDbType.SmallDateTime)
            params(1) = GestioneDB.GetPar__IN("@dataFinale", dataFine, SqlDbType.SmallDateTime)

            Dim tr As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, tr, "SP_STATISTICA_PRENOTAZIONE_OGGETTI_IN_RANGE_DATE", params, dt)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Same parameters as GetDatiForStampaPrenotazioneOggetti, but calls the SUB procedure. The
    ''' table is added first by the caller.
    ''' </summary>
    Private Function GetDatiForStampaPrenotazioneOggettiSUB(ByVal dataInizio As DateTime, ByVal dataFine As DateTime, ByVal nometabella As String) As DataTable

        Dim dt As DataTable = New DataTable(nometabella)
        Dim cn As New SqlConnection
        Dim cm As SqlClient.SqlCommand = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim params() As SqlParameter

            ReDim params(1)
            params(0) = GestioneDB.GetPar__IN("@dataIniziale", dataInizio, SqlDbType.SmallDateTime)
            params(1) = GestioneDB.GetPar__IN("@dataFinale", dataFine, SqlDbType.SmallDateTime)

            Dim tr As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(cn, tr, "SP_STATISTICA_PRENOTAZIONE_OGGETTI_IN_RANGE_DATE_SUB", params, dt)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' A single-day report. The start header is formatted by GetDataStandard, while the end is
    ''' still passed as a string. The data always covers 24 hours from the chosen start, whatever
    ''' the stored end date.
    ''' </summary>
    Private Sub REPORT_Aperture()

        Dim attesaChiusa As Boolean = False
        Try
            Dim PARAMETRI(2) As _Strutture.ParametroReport
            PARAMETRI(0).NomeCampo = "dataInizio"
            PARAMETRI(0).Valore = GetDataStandard(_dataInizioStampa)
            PARAMETRI(1).NomeCampo = "dataFine"
            PARAMETRI(1).Valore = _dataFineStampa.ToString()

            PARAMETRI(2).NomeCampo = "nomeRagioneSociale"
            If _VG_SELRILIA_bagnino = "" Then
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno
            Else
                PARAMETRI(2).Valore = _VG_SELRILIA_nomeBagno & " di " & _VG_SELRILIA_bagnino
            End If


            Dim MODE As Integer = 3

            Dim ds As DataSet = New DataSet("Risultati")
            ' The window is start to start plus one day. For example, 10:00 on one day covers up
            ' to 10:00 on the next. The same start is also used as the map's "today".
            ds.Tables.Add(GetDatiForStampaAperture(_dataInizioStampa, DateAdd(DateInterval.Day, 1, _dataInizioStampa), MODE, "SELRILIA_APERTURE"))

            'ATTENZIONE: visualizzatore solo in memoria!!!
            Dim REP As New NuovaReportViewer(1)

            Dim template As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\SELRILIA_Aperture_NEW.rpt"

            REP.VisualizzaReport(template, PARAMETRI, ds)

            System.Threading.Interlocked.Decrement(_threadAperti)
            attesaChiusa = True

            REP.ShowDialog()

        Catch ex As Exception
            If Not attesaChiusa Then System.Threading.Interlocked.Decrement(_threadAperti)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Turns the map into a monospaced text picture. It builds a grid of three-character cells,
    ''' fills in symbols from each object's decoded state, and returns one string per row in a table
    ''' with a single STRINGA column.
    ''' </summary>
    Private Function GetDatiForStampaAperture(ByVal dataInizio As DateTime, ByVal dataFine As DateTime, ByVal mode As Integer, ByVal nometabella As String) As DataTable

        ' Both branches of IIf are always evaluated, so _chiamante must be a Z030_SELRILIA_Console
        ' even when HIDE_HAND is True, or DirectCast throws. The map id is passed as is when
        ' HIDE_HAND is False and negated when it is True.
        Dim dtMappa As DataTable = MAPPA_GET_DT(IIf(Not DirectCast(_chiamante, Z030_SELRILIA_Console).HIDE_HAND, DirectCast(_chiamante, Z030_SELRILIA_Console)._SELRILIA_ACTUAL_MAP, -DirectCast(_chiamante, Z030_SELRILIA_Console)._SELRILIA_ACTUAL_MAP), dataInizio, dataFine, dataInizio, AppParameters.Postazione)

        ' The first index is the map X, 0 to 62; the second is the grid row, 0 to 34. Index 0 on
        ' each axis holds the labels, so the usable area is 62 by 34 cells.
        Dim MATRICE(62, 34) As String

        MATRICE(0, 0) = "   "

        ' The column numbers 1 to 62 are padded to width 3, so every cell in a row has the same
        ' width.
        For i As Integer = 1 To 62
            MATRICE(i, 0) = GestioneStringhe.UniformaStringa(i.ToString(), 3, True)
        Next

        ' Row labels run A to I, L to V, then Z, then AA to AI and AL to AO: 34 labels, one for
        ' each grid row, each three characters wide.
        MATRICE(0, 1) = "  A"
        MATRICE(0, 2) = "  B"
        MATRICE(0, 3) = "  C"
        MATRICE(0, 4) = "  D"
        MATRICE(0, 5) = "  E"
        MATRICE(0, 6) = "  F"
        MATRICE(0, 7) = "  G"
        MATRICE(0, 8) = "  H"
        MATRICE(0, 9) = "  I"
        MATRICE(0, 10) = "  L"
        MATRICE(0, 11) = "  M"
        MATRICE(0, 12) = "  N"
        MATRICE(0, 13) = "  O"
        MATRICE(0, 14) = "  P"
        MATRICE(0, 15) = "  Q"
        MATRICE(0, 16) = "  R"
        MATRICE(0, 17) = "  S"

        MATRICE(0, 18) = "  T"
        MATRICE(0, 19) = "  U"
        MATRICE(0, 20) = "  V"
        MATRICE(0, 21) = "  Z"
        MATRICE(0, 22) = " AA"
        MATRICE(0, 23) = " AB"
        MATRICE(0, 24) = " AC"
        MATRICE(0, 25) = " AD"
        MATRICE(0, 26) = " AE"
        MATRICE(0, 27) = " AF"
        MATRICE(0, 28) = " AG"
        MATRICE(0, 29) = " AH"
        MATRICE(0, 30) = " AI"
        MATRICE(0, 31) = " AL"
        MATRICE(0, 32) = " AM"
        MATRICE(0, 33) = " AN"
        MATRICE(0, 34) = " AO"

        ' Every data cell starts blank, so objects with no listed state stay blank.
        For i As Integer = 1 To 62

            For j As Integer = 1 To 34

                MATRICE(i, j) = "   "

            Next
        Next


        ' MAPPA_GET_DT reports its own errors and returns an empty table, so a failed load gives
        ' an empty grid instead of stopping the report.
        If Not IsNothing(dtMappa) Then

            For Each drn As DataRow In dtMappa.Rows

                ' Only objects with POS_X from 1 to 62 and POS_Y from 6 to 39 are drawn.
                ' Subtracting 5 maps POS_Y onto grid rows 1 to 34; for example, POS_Y 6 goes to
                ' row "  A" and POS_Y 39 to row " AO". Under Option Strict Off the comparisons are
                ' made on the raw column values.
                If drn("POS_X") > 0 AndAlso drn("POS_Y") > 5 AndAlso drn("POS_X") <= 62 AndAlso drn("POS_Y") <= 39 Then

                    ' The console decodes the object type and state into a texture code, and the
                    ' code picks the symbol. Codes not listed leave the cell blank. When two
                    ' objects share a cell, the later row overwrites the earlier one.
                    Select Case (DirectCast(_chiamante, Z030_SELRILIA_Console)).DECODER_OBJ_STATE_TYPE_TO_TEXTURE(CType(drn("ID_OBJ_TYPE"), Int16), CType(drn("OBJ_STATE"), Int16))

                        Case 2 'LIBERO
                            MATRICE(CInt(drn("POS_X")), CInt(drn("POS_Y") - 5)) = " □ "

                        Case 3 'STANDARD - OCCUPATO VUOTO
                            MATRICE(CInt(drn("POS_X")), CInt(drn("POS_Y") - 5)) = " * "

                        Case 32, 33 'bloccato con sdraio, sedia, poltrona
                            MATRICE(CInt(drn("POS_X")), CInt(drn("POS_Y") - 5)) = " ● "

                        Case 30, 31, 34, 35 'sbloccato con prenotazione
                            MATRICE(CInt(drn("POS_X")), CInt(drn("POS_Y") - 5)) = " . "

                        Case 40, 41, 42, 43, 44, 45
                            MATRICE(CInt(drn("POS_X")), CInt(drn("POS_Y") - 5)) = " ▒ "

                        Case 60, 61, 62, 63, 64, 65 'PRENOTATO CON ORA D'ARRIVO
                            MATRICE(CInt(drn("POS_X")), CInt(drn("POS_Y") - 5)) = " ∏ "


                        Case 70, 71, 72, 73, 74, 75 'PERCORSO - PERCORSO NEG  - PERCORSO POS - PERCORSO TNT
                            MATRICE(CInt(drn("POS_X")), CInt(drn("POS_Y") - 5)) = " P "

                    End Select
                End If

            Next
        End If

        ' Reads the grid transposed. Output row i joins cell(j, i) for j from 0 to 62. Row 0 is
        ' the number header, and each later row starts with its letter label. Every string is 63 ×
        ' 3 = 189 characters long.
        Dim TAB As DataTable = New DataTable(nometabella)

        TAB.Columns.Add(New DataColumn("STRINGA"))
        For i As Integer = 0 To 34
            Dim RIGA As String = ""
            For j As Integer = 0 To 62
                RIGA = RIGA & MATRICE(j, i)
            Next
            TAB.Rows.Add(RIGA)
        Next

        Return TAB
    End Function

    ''' <summary>
    ''' Fills a table named MAPPA from the map procedure with five parameters, including the
    ''' workstation code as NChar(10). Unlike the other fetchers, it logs failures itself and
    ''' returns the table anyway, possibly empty, instead of rethrowing.
    ''' </summary>
    Private Function MAPPA_GET_DT(ByVal id_map As Integer, ByVal dal As DateTime, ByVal al As DateTime, ByVal today As DateTime, ByVal CodicePostazione As String) As DataTable

        Dim dt As DataTable = New DataTable("MAPPA")
        Dim cn As New SqlConnection

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim params() As SqlParameter


            ReDim params(4)
            params(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
            params(1) = GestioneDB.GetPar__IN("@DAL", dal, SqlDbType.DateTime)
            params(2) = GestioneDB.GetPar__IN("@AL", al, SqlDbType.DateTime)
            params(3) = GestioneDB.GetPar__IN("@TODAY", today, SqlDbType.DateTime)
            params(4) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", CodicePostazione, SqlDbType.NChar, 10)

            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "Z1_SELRILIA_MAP_SELECT_BY_DAL_AL", params, dt)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        ' Assigning to the function name sets the value returned.
        MAPPA_GET_DT = dt
    End Function

    ''' <summary>
    ''' Records which date is being edited, then opens the date selector modally with that date's
    ''' current value. The flag must be set before the dialog opens, because RiceviDataDaRemoto
    ''' reads it to decide which bound to replace.
    ''' </summary>
    Private Sub _lblDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblDataInizio.Click, _lblDataFine.Click

        Try

            Select Case DirectCast(sender, Control).Name

                Case "_lblDataInizio"
                    _DATA_RICHIESTA = 0
                    Dim DSION_SEL As New V025_CommonDataSelector(Me, Nothing, 0, 0, _dataInizioStampa)
                    DSION_SEL.ShowDialog(Me)
                Case "_lblDataFine"
                    _DATA_RICHIESTA = 1
                    Dim DSION_SEL As New V025_CommonDataSelector(Me, Nothing, 0, 0, _dataFineStampa)
                    DSION_SEL.ShowDialog(Me)
            End Select


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the whole DateTime, time included, with the value received. If no request is
    ''' pending (-1), nothing is replaced but the labels still refresh. The flag is reset
    ''' afterwards, so a later call without a new click changes nothing.
    ''' </summary>
    Public Sub RiceviDataDaRemoto(ByVal data As DateTime)

        Try
            Select Case _DATA_RICHIESTA
                Case 0
                    _dataInizioStampa = data

                Case 1
                    _dataFineStampa = data

            End Select
            AGGIORNA_DATI()

            _DATA_RICHIESTA = -1
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Callback from the time selector (V021). _ORA_RICHIESTA says which time the value replaces;
    ''' the day of that date stays.
    ''' </summary>
    Public Sub RiceviOraDaRemoto(ByVal ore As Integer, ByVal minuti As Integer)

        Try
            Select Case _ORA_RICHIESTA
                Case 0
                    ' Keeps the day and rebuilds the time. For example, a start on some day at
                    ' 00:00 with ore 8 and minuti 30 becomes 08:30 that day. An hour of 24 or more
                    ' carries into the next day.
                    _dataInizioStampa = _dataInizioStampa.Date.AddHours(ore).AddMinutes(minuti)

                Case 1
                    _dataFineStampa = _dataFineStampa.Date.AddHours(ore).AddMinutes(minuti)

            End Select
            AGGIORNA_DATI()

            ' Resetting to -1 makes a repeated callback a no-op until another time label is
            ' clicked.
            _ORA_RICHIESTA = -1
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Records which time is being edited, then opens the time selector modally with that bound's
    ''' current hour and minute. RiceviOraDaRemoto later reads the flag to decide which bound gets
    ''' the new time.
    ''' </summary>
    Private Sub _lblORA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblOraInizio.Click, _lblOraFine.Click

        Try

            Select Case DirectCast(sender, Control).Name

                Case "_lblOraInizio"
                    _ORA_RICHIESTA = 0
                    Dim DSION_TIME_SELECTOR As New V021_CommonTimeSelector2(Me, Nothing, 0, 0, _dataInizioStampa.Hour, _dataInizioStampa.Minute)
                    DSION_TIME_SELECTOR.ShowDialog(Me)

                Case "_lblOraFine"
                    _ORA_RICHIESTA = 1
                    Dim DSION_TIME_SELECTOR As New V021_CommonTimeSelector2(Me, Nothing, 0, 0, _dataFineStampa.Hour, _dataFineStampa.Minute)
                    DSION_TIME_SELECTOR.ShowDialog(Me)
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region
End Class
