' A Windows Forms window that charts one vending machine, picked from a database list, as stacked
' columns per column or per product. Each column shows either the current level alone or the level
' plus the gap to the maximum level. Opening the machine drop-down reloads machine records into
' _listaMacchine; picking one stores its stocks address, type and station in fields. The run
' buttons then choose a provider class by type, fetch a dictionary of columns and pass it to
' loadGrafico, which draws only the positions inside the window chosen in _cmbRange. The text of
' _bnScelta (GIACENZE or VENDITE) is shared state read by both the fetch and the drawing. For type
' 3 machines a second path imports a sales CSV: checkFile, loadVendite and AMSettings prepare the
' data, and prototipoServiceAM writes it in one database transaction from self-validating
' sells.rowSell rows.
Option Explicit On
Option Strict Off

#Region "Imports"

Imports System.Data.SqlClient
Imports VendingMachineService.Library.Framework

#End Region

Public Class C002_VendingMachine_Graphs

#Region "Const/Enum"

    Private Const NOMEFORM As String = "C002_VendingMachine_Graphs"
    ''' <summary>
    ''' Passed as the prefix argument of every GestioneErrori.TraceErr call in this form and in its
    ''' nested classes.
    ''' </summary>
    Private Const MSGPREFX As String = "XXXX"

#End Region

    ''' <summary>
    ''' Created in the constructor once the MDI offsets are final, and disposed and cleared in
    ''' Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Decimal fields initialised to Nothing hold 0. They are set to 0 again when there is no MDI
    ''' container, and are added to the title height and border width handed to the rescaler.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Stays False until _btnChiudi is clicked; FormClosing cancels every close request while it is
    ''' False.
    ''' </summary>
    Private _chiudi As Boolean = False

#Region "Methods"

    ''' <summary>
    ''' Order matters: InitializeComponent creates the designer controls before designerGrafico
    ''' builds the chart, the series need the chart, and the rescaler is created only after the form
    ''' size, location and offsets are fixed.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        MyBase.New()

        Try

            ' This call is required by the Windows Form Designer
            InitializeComponent()

            'Grafico
            designerGrafico()
            ' initSeries must follow designerGrafico because it clears and fills Me.Chart.Series
            ' and binds both series to the area named "ChartArea" created there.
            initSeries()


            ' CONSERVAZIONE DEI VALORI IN VARIABILI PROTETTE PER EVENTUALE USO SUCCESSIVO
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            ' DEFINIZIONE TAGLIA E POSIZIONE FORM
            With Me
                .Width = 1018
                .Height = 652
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)

                ' Inside an MDI container the form sits at the container's origin; a standalone
                ' form is placed at 88,55.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(88, 55)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI parent there is no container chrome to compensate for, so the
                    ' offsets passed on to the rescaler become zero.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' RESCALING FORM
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 1018, 652)

            'immagini
            CaricaImmagini()

            ' CARICAMENTO TESTI FORM
            CaricaTesti()

        Catch ex As Exception
            ' Errors are reported and not rethrown, so the constructor returns a form even if a
            ' step failed partway.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' Setting the flag before Close lets C002_VendingMachine_Graphs_FormClosing allow this
            ' one close request.
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

    Private Sub C002_VendingMachine_Graphs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not _chiudi Then
            ' Any close not started by _btnChiudi, such as the window's close box, is cancelled
            ' here.
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' ****************************************************
            ' Disposizione e Settaggio a nothing del ridimensionamento
            ' ****************************************************
            _CLSrescaleForm.Dispose()
            ' The rescaler is disposed first, then the field is cleared so the helper is no longer
            ' referenced by the closed form.
            _CLSrescaleForm = Nothing

            ' ****************************************************
            ' Pulizia del GC
            ' ****************************************************
            If Not F_Application.Clean_GC Then
                ' A False result from Clean_GC is turned into an exception so that it reaches the
                ' same Msg.Err report as other errors.
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

#Region "Grafic"

    ''' <summary>
    ''' Builds the chart control in code instead of in the designer. It configures one 3D chart area
    ''' named "ChartArea", then places the chart at 12,12 with size 988 by 516 and adds it to the
    ''' form's controls.
    ''' </summary>
    Private Sub designerGrafico()
        Try
            ' Me.Chart is used with a Handles clause, so it is a WithEvents field; assigning the
            ' new chart here attaches Chart_MouseClick to it.
            Me.Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
            Dim chartArea1 As New System.Windows.Forms.DataVisualization.Charting.ChartArea()
            ' BeginInit and the EndInit further down bracket the chart-area setup, so the chart
            ' applies those settings together.
            CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'ChartArea
            '
            chartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Vertical
            chartArea1.Area3DStyle.Enable3D = True
            chartArea1.Area3DStyle.IsClustered = True
            chartArea1.Area3DStyle.WallWidth = 1
            chartArea1.Position.Auto = True
            ' An interval of 1 with IsLabelAutoFit off asks for a label at every X unit and keeps
            ' the fixed -50 degree angle, instead of letting the chart thin out or refit the
            ' labels.
            chartArea1.AxisX.Interval = 1.0R
            chartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
            chartArea1.AxisX.IsLabelAutoFit = False
            chartArea1.AxisX.IsMarginVisible = False
            chartArea1.AxisX.LabelStyle.Angle = -50
            chartArea1.AxisX.LineColor = System.Drawing.Color.DarkGray
            chartArea1.AxisX.MajorGrid.Enabled = False
            chartArea1.AxisY.LineColor = System.Drawing.Color.DarkGray
            chartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.DarkGray
            chartArea1.CursorX.LineColor = System.Drawing.Color.Yellow
            ' This name is the ChartArea value that both series in initSeries refer to; renaming
            ' one without the other leaves the series without an area.
            chartArea1.Name = "ChartArea"
            chartArea1.BackColor = Color.Transparent

            '
            'Chart
            '
            Me.Chart.ChartAreas.Add(chartArea1)
            CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
            With Me.Chart
                .Location = New System.Drawing.Point(12, 12)
                .Name = "Chart"
                ' With no palette, the series take only the colours set explicitly in initSeries,
                ' which Chart_MouseClick relies on when it restores a highlighted point.
                .Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
                .Size = New System.Drawing.Size(988, 516)
                .TabIndex = 0
                .Text = "Chart"
            End With
            Me.Controls.Add(Me.Chart)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the two series from scratch, so any points from a previous run are discarded. The
    ''' optional flag switches value labels on both series. Exceptions are rethrown to the caller:
    ''' the constructor or the run button handler reports them.
    ''' </summary>
    Private Sub initSeries(Optional ByVal visibleValueLabel As Boolean = True)
        Try
            Me.Chart.Series.Clear()

            'serie da visualizzare
            Dim partePiena As New System.Windows.Forms.DataVisualization.Charting.Series

            ' partePiena carries the current level of each column. Its name is looked up by
            ' loadGrafico and Chart_MouseClick.
            With partePiena
                .ChartArea = "ChartArea"
                .CustomProperties = "DrawingStyle=Emboss, LabelStyle=Auto, EmptyPointValue=Zero, PointWidth=0.4"
                .IsValueShownAsLabel = visibleValueLabel
                .LabelAngle = -90
                .Name = "partePiena"
                .SmartLabelStyle.Enabled = False
                .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
                ' LightSkyBlue here and RosyBrown below must stay equal to the colours
                ' Chart_MouseClick writes back when a point loses its highlight.
                .Color = Color.LightSkyBlue
                .IsXValueIndexed = False
                .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
            End With

            'serie da aggiungere
            Dim parteVuota As New System.Windows.Forms.DataVisualization.Charting.Series

            ' parteVuota carries maxLevel minus level. It receives points only in GIACENZE mode,
            ' and each point has an empty X label.
            With parteVuota
                .ChartArea = "ChartArea"
                .CustomProperties = "DrawingStyle=Cylinder, LabelStyle=Auto, EmptyPointValue=Zero, PointWidth=0.4"
                .IsValueShownAsLabel = visibleValueLabel
                .LabelAngle = -90
                .Name = "parteVuota"
                .SmartLabelStyle.Enabled = True
                .XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.String
                .Color = Color.RosyBrown
                .IsXValueIndexed = False
                ' Both series are StackedColumn in the same area, so a parteVuota value sits on
                ' top of the partePiena value at the same index, and the bar's total height equals
                ' the maximum level.
                .ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedColumn
            End With

            ' Series added first are stacked at the bottom, so partePiena is drawn under
            ' parteVuota.
            Me.Chart.Series.Add(partePiena)
            Me.Chart.Series.Add(parteVuota)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Machine type of the selected record, parsed from its third field. It picks the provider
    ''' class in _bnEseguiColonna_Click and decides the default _bnScelta text; 0 means no machine
    ''' chosen yet.
    ''' </summary>
    Private _tipo As Byte = 0
    ' Tipi di distributore (@tipo): gli stessi numeri delle schede di C001_VendingMachine_Anagrafica
    Private NotInheritable Class vending_machine_enum
        ''' <summary>
        ''' Values are compared directly with _tipo, so they must match the type numbers returned by
        ''' SP_VENDING_MACHINES_LIST_MACHINES.
        ''' </summary>
        Public Enum _type As Byte
            ll = 1
            evx = 2
            AM = 3
            tecnod = 4
            automatika = 5
        End Enum
    End Class
    ''' <summary>
    ''' Second field of the selected machine record, handed to the provider as _uriStocks_.
    ''' </summary>
    Dim _cmdStocks As String = String.Empty
    ''' <summary>
    ''' One entry per combo item, in the same order, holding the four reader fields joined by the °
    ''' character.
    ''' </summary>
    Dim _listaMacchine() As String = Nothing
    ''' <summary>
    ''' Inclusive 1-based window of list positions (not column keys) that loadGrafico draws, set by
    ''' _cmbRange_SelectedIndexChanged.
    ''' </summary>
    Private _da As Integer = 0
    Private _a As Integer = 0
    ''' <summary>
    ''' Fourth field of the selected machine record. It is passed to the provider as _postazione_
    ''' and used as the filter in AMSettings.
    ''' </summary>
    Private _postazione As String = String.Empty

    Private Sub _cmbListMachines_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbListMachines.DropDown
        Dim connection As New SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing

        ' The list is reloaded from the database every time the drop-down opens. Clearing the
        ' items leaves no machine selected, so the run buttons stay disabled until one is picked.
        _listaMacchine = Nothing
        Me._cmbListMachines.Items.Clear()
        Me._bnEseguiColonna.Enabled = False
        Me._bnEseguiProdotto.Enabled = False

        Try
            connection.ConnectionString = GestioneDB.CNS
            connection.Open()
            ' The procedure is run with no transaction and no parameters and fills reader with the
            ' machine rows.
            GestioneDB.FillReaderBySPInTransazione(connection, Nothing, "SP_VENDING_MACHINES_LIST_MACHINES", Nothing, reader)

            While reader.Read
                aggiungiElementoMatriceStringhe(_listaMacchine)
                ' The ° character separates the fields, which _cmbListMachines_selected splits
                ' apart again. Example: a row with name "M1 ", stocks value "S", type 3 and
                ' station "P01" becomes "M1°S°3°P01", and "M1" is added to the combo.
                _listaMacchine(UBound(_listaMacchine)) = reader(0).trim & "°" & reader(1) & "°" & reader(2).ToString & "°" & reader(3).ToString
                ' The combo item and the array entry are appended in the same iteration, so a
                ' combo SelectedIndex is also a valid index into _listaMacchine.
                _cmbListMachines.Items.Add(reader(0).trim)
            End While

            reader.Close()
            reader = Nothing


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        Finally
            ' The connection is released in Finally whether the load succeeded or failed.
            GestioneDB.KillConn(connection)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen machine's stocks address, type and station from its stored record into
    ''' fields, then enables the run controls and sets the mode button for that machine type.
    ''' </summary>
    Private Sub _cmbListMachines_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbListMachines.SelectedIndexChanged
        Try
            If _cmbListMachines.SelectedIndex > -1 Then
                Me._cmdStocks = Me._listaMacchine(Me._cmbListMachines.SelectedIndex).Split("°")(1)
                ' CByte fails if the type field is not a number from 0 to 255; the exception is
                ' caught below and reported.
                Me._tipo = CByte(Me._listaMacchine(Me._cmbListMachines.SelectedIndex).Split("°")(2))
                Me._postazione = Me._listaMacchine(Me._cmbListMachines.SelectedIndex).Split("°")(3)
            End If

            Me._bnEseguiColonna.Enabled = True
            Me._bnEseguiProdotto.Enabled = True
            Me._cmbRange.SelectedIndex = 0
            ' The handler is called directly because setting SelectedIndex to a value it already
            ' has raises no SelectedIndexChanged, and _da/_a must still be reset to 1-30.
            _cmbRange_SelectedIndexChanged(Nothing, Nothing)
            Me._cmbRange.Enabled = True
            Me._bnScelta.Enabled = True

            ' Only type 3 shows the sales import button. Types above 2 set the toggle to VENDITE
            ' and type 2 to GIACENZE, while type 1 keeps the button's current text; when the text
            ' ends as VENDITE, the product run button is disabled.
            If Me._tipo = 3 Then Me._bnSellSManualImport.Visible = True Else Me._bnSellSManualImport.Visible = False
            If Me._tipo > 2 Then Me._bnScelta.Text = "VENDITE" 'predispongo la modalità visualizzazione giacenze
            If Me._tipo = 2 Then Me._bnScelta.Text = "GIACENZE"
            If Me._bnScelta.Text = "VENDITE" Then Me._bnEseguiProdotto.Enabled = False

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the combo index to a window of 30 list positions: index i from 0 to 6 gives _da =
    ''' 30*i+1 and _a = 30*(i+1). For example, index 2 gives 61 to 90. Index 7 covers positions 1 to
    ''' 10000, and any other index, such as -1, leaves the window unchanged.
    ''' </summary>
    Private Sub _cmbRange_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbRange.SelectedIndexChanged

        Try
            Select Case Me._cmbRange.SelectedIndex
                Case 0
                    Me._da = 1
                    Me._a = 30
                    ' Only the first window rewrites the combo text, so the default selection made
                    ' by _cmbListMachines_selected shows its range.
                    Me._cmbRange.Text = "1     -     30"
                Case 1
                    Me._da = 31
                    Me._a = 60
                Case 2
                    Me._da = 61
                    Me._a = 90
                Case 3
                    Me._da = 91
                    Me._a = 120
                Case 4
                    Me._da = 121
                    Me._a = 150
                Case 5
                    Me._da = 151
                    Me._a = 180
                Case 6
                    Me._da = 181
                    Me._a = 210
                Case 7
                    Me._da = 1
                    Me._a = 10000 'numero cazzuto così si becca tutte le colonne col contare 
            End Select


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub


#Region "Metodi per il posizionamento sulle colonne della lista"

    ''' <summary>
    ''' Grows the array by one empty slot at the end and keeps the existing entries; the caller then
    ''' writes to UBound. A Nothing array becomes a one-slot array (UBound 0), and an array of 3
    ''' becomes 4 with index 3 still Nothing. Every call copies the whole array.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)

        '30.04.10 aggiunto alla libreria
        Dim ultimoIndice As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            ultimoIndice = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(ultimoIndice)

    End Sub
    ''' <summary>
    ''' Linear search that returns the index of the first entry equal to the searched string, or -1
    ''' when there is no match or the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer

        '30.04.10 aggiunto alla libreria
        Dim indexElem As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For n As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(n) = elementoDaCercare Then
                    indexElem = n
                    Exit For
                End If
            Next
        End If

        Return indexElem

    End Function

#End Region

    ''' <summary>
    ''' The point highlighted by the last click, kept so its series colour can be restored when
    ''' another point is clicked.
    ''' </summary>
    Private _lastDataPointChart As System.Windows.Forms.DataVisualization.Charting.HitTestResult

    ''' <summary>
    ''' On a click on a data point, moves the LimeGreen highlight to that point and fills the detail
    ''' boxes with its column label, its value and a caption that depends on which series was hit.
    ''' Clicks on axes, labels or empty space do nothing.
    ''' </summary>
    Private Sub Chart_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart.MouseClick
        Try
            ' Check selected chart element and set up corresponding tooltip
            Dim htr As System.Windows.Forms.DataVisualization.Charting.HitTestResult = Me.Chart.HitTest(e.X, e.Y)

            If htr.ChartElementType <> DataVisualization.Charting.ChartElementType.DataPoint Then
                Exit Sub
            End If

            ' The previous point gets back its series colour by series name; the colours must
            ' match those set in initSeries.
            If Not IsNothing(_lastDataPointChart) Then
                Select Case _lastDataPointChart.Series.Name
                    Case "partePiena"
                        _lastDataPointChart.Series.Points(_lastDataPointChart.PointIndex).Color = Color.LightSkyBlue
                    Case "parteVuota"
                        _lastDataPointChart.Series.Points(_lastDataPointChart.PointIndex).Color = Color.RosyBrown
                End Select

            End If
            _lastDataPointChart = htr
            htr.Series.Points(htr.PointIndex).Color = Color.LimeGreen


            Me._txtQta.Text = String.Empty
            ' The label is read from partePiena at the same point index even when the click hit
            ' parteVuota, because parteVuota points are added with empty X labels.
            Me._txtColonna.Text = Me.Chart.Series("partePiena").Points(htr.PointIndex).AxisLabel


            ' The Y value is shown as an integer, so a fractional level is rounded by CInt.
            Me._txtQta.Text = CInt(htr.Series.Points(htr.PointIndex).YValues(0).ToString)


            Select Case htr.Series.Name
                Case "partePiena"
                    Me._lbl.Text = "Qta Rimanente"
                Case "parteVuota"
                    Me._lbl.Text = "Qta da Ricaricare"
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets a default text from the machine type, then toggles from that default, since sender is
    ''' this button. Result: types above 2 always end on VENDITE with the product run disabled, type
    ''' 2 always ends on GIACENZE with it enabled, and only types 0 and 1 alternate between the two
    ''' on each click.
    ''' </summary>
    Private Sub _bnScelta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnScelta.Click
        Try

            If Me._tipo > 2 Then Me._bnScelta.Text = "GIACENZE" 'predispongo la modalità visualizzazione giacenze
            If Me._tipo = 2 Then Me._bnScelta.Text = "VENDITE"

            If CType(sender, Button).Text = "GIACENZE" Then
                Me._bnScelta.Text = "VENDITE"
                Me._bnEseguiProdotto.Enabled = False
            Else
                Me._bnScelta.Text = "GIACENZE"
                Me._bnEseguiProdotto.Enabled = True
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both run buttons. sender reaches loadGrafico, where the button name chooses product
    ''' or column labels. The chart is cleared first, so a failed or empty fetch leaves an empty
    ''' chart.
    ''' </summary>
    Private Sub _bnEseguiColonna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnEseguiColonna.Click, _bnEseguiProdotto.Click
        Cursor.Current = Cursors.WaitCursor
        Try

            initSeries() 'carica grafico

            ' If _tipo matches no case below, this empty dictionary is what reaches loadGrafico,
            ' and nothing is drawn.
            Dim lista As New Dictionary(Of String, colonnaVendingMachineWithWS)

            Select Case _tipo
                Case vending_machine_enum._type.ll
                    Using x As New LSRV
                        ' The mode text becomes the provider's action value: GIACENZE gives 0 and
                        ' any other text gives 1.
                        x._action_ = CByte(IIf(Me._bnScelta.Text = "GIACENZE", 0, 1))
                        x._postazione_ = Me._postazione
                        x._uriStocks_ = Me._cmdStocks
                        ' The column list is read right after the three inputs are set and before
                        ' _stato_ is checked. A nonzero status shows _msg_ and stops, and an empty
                        ' list shows an info message; both Return paths still run Finally and
                        ' reset the cursor.
                        lista = x._listacolonne_

                        If x._stato_ <> 0 Then
                            Msg.Err(x._msg_, True)
                            Return
                        End If

                        If lista.Count = 0 Then
                            Msg.Info("Dati richiesti non Presenti", True)
                            Return
                        End If
                    End Using

                Case vending_machine_enum._type.evx
                    Using x As New Evx
                        x._action_ = CByte(IIf(Me._bnScelta.Text = "GIACENZE", 0, 1))
                        x._postazione_ = Me._postazione
                        x._uriStocks_ = Me._cmdStocks
                        lista = x._listacolonne_

                        If x._stato_ <> 0 Then
                            Msg.Err(x._msg_, True)
                            Return
                        End If

                        If lista.Count = 0 Then
                            Msg.Info("Dati richiesti non Presenti", True)
                            Return
                        End If
                    End Using

                Case vending_machine_enum._type.AM
                    Using x As New AM
                        x._action_ = CByte(IIf(Me._bnScelta.Text = "GIACENZE", 0, 1))
                        x._postazione_ = Me._postazione
                        x._uriStocks_ = Me._cmdStocks
                        lista = x._listacolonne_

                        If x._stato_ <> 0 Then
                            Msg.Err(x._msg_, True)
                            Return
                        End If

                        If lista.Count = 0 Then
                            Msg.Info("Dati richiesti non Presenti", True)
                            Return
                        End If
                    End Using

                Case vending_machine_enum._type.tecnod
                    Using x As New TECNOD
                        x._action_ = CByte(IIf(Me._bnScelta.Text = "GIACENZE", 0, 1))
                        x._postazione_ = Me._postazione
                        x._uriStocks_ = Me._cmdStocks
                        lista = x._listacolonne_

                        If x._stato_ <> 0 Then
                            Msg.Err(x._msg_, True)
                            Return
                        End If

                        If lista.Count = 0 Then
                            Msg.Info("Dati richiesti non Presenti", True)
                            Return
                        End If
                    End Using

                Case vending_machine_enum._type.automatika
                    Using x As New Automatika
                        x._action_ = CByte(IIf(Me._bnScelta.Text = "GIACENZE", 0, 1))
                        x._postazione_ = Me._postazione
                        x._uriStocks_ = Me._cmdStocks
                        lista = x._listacolonne_

                        If x._stato_ <> 0 Then
                            Msg.Err(x._msg_, True)
                            Return
                        End If

                        If lista.Count = 0 Then
                            Msg.Info("Dati richiesti non Presenti", True)
                            Return
                        End If
                    End Using
            End Select
            ' All provider branches fill lista the same way, so drawing is shared by every machine
            ' type.
            loadGrafico(sender, lista)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode), True)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Orders the columns by numeric key when every key converts to an integer, and otherwise keeps
    ''' the dictionary's own order. It draws only the items whose 1-based position lies in _da to
    ''' _a. Any failure is traced and replaced by a generic exception for the caller to report.
    ''' </summary>
    Private Sub loadGrafico(ByVal sender As Object, ByVal lista As Dictionary(Of String, colonnaVendingMachineWithWS))
        Try


            Dim flagErr As Boolean = True
            Dim listaOrdinata As New SortedDictionary(Of Integer, colonnaVendingMachineWithWS)

            For Each coppia As KeyValuePair(Of String, colonnaVendingMachineWithWS) In lista
                Try
                    ' CInt throws InvalidCastException for a non-numeric key, which only switches
                    ' to unsorted drawing. Two keys with the same number, such as "1" and "01",
                    ' make Add throw ArgumentException, which falls to the outer handler and
                    ' aborts the whole chart.
                    listaOrdinata.Add(CInt(coppia.Key), coppia.Value)
                Catch ex As InvalidCastException
                    flagErr = False
                End Try
            Next

            ' Positions count items in the order drawn, not key values. With keys 5, 40 and 7
            ' sorted to 5, 7, 40 and the window 1-30, all three are drawn as positions 1, 2 and 3.
            Dim _indice As Integer = 1 '05.07.16 contatore da 1 alla fine della lista

            With Me.Chart
                If flagErr = True Then
                    'gestione della caso in cui la chiave SI può convertire in numero
                    For Each coppia As KeyValuePair(Of Integer, colonnaVendingMachineWithWS) In listaOrdinata
                        If _indice >= Me._da AndAlso _indice <= Me._a Then
                            ' The product button labels bars with the assigned product code, and
                            ' the column button labels them with the column identifier.
                            If CType(sender, Button).Name = "_bnEseguiProdotto" Then
                                .Series.Item("partePiena").Points.AddXY("Art. " & coppia.Value._codiceProdottoAssegnato_, coppia.Value._level_)
                            Else
                                .Series.Item("partePiena").Points.AddXY("Col. n° " & coppia.Value._identificativo_, coppia.Value._level_)
                            End If

                            If Me._bnScelta.Text = "GIACENZE" Then
                                ' Only in GIACENZE mode is the missing quantity stacked on top.
                                ' Example: level 7 and maxLevel 10 give a 7-high partePiena and a
                                ' 3-high parteVuota, 10 in all.
                                .Series.Item("parteVuota").Points.AddXY(String.Empty, coppia.Value._maxLevel_ - coppia.Value._level_)
                            End If
                        End If
                        _indice += 1
                    Next

                Else
                    'gestione della caso in cui la chiave non si può convertire in numero
                    For Each coppia As KeyValuePair(Of String, colonnaVendingMachineWithWS) In lista
                        ' Same window and labelling as the sorted branch, applied in the
                        ' dictionary's own order.
                        If _indice >= Me._da AndAlso _indice <= Me._a Then
                            If CType(sender, Button).Name = "_bnEseguiProdotto" Then
                                .Series.Item("partePiena").Points.AddXY("Art. " & coppia.Value._codiceProdottoAssegnato_, coppia.Value._level_)
                            Else
                                .Series.Item("partePiena").Points.AddXY("Col. n° " & coppia.Value._identificativo_, coppia.Value._level_)
                            End If
                            If Me._bnScelta.Text = "GIACENZE" Then
                                .Series.Item("parteVuota").Points.AddXY(String.Empty, coppia.Value._maxLevel_ - coppia.Value._level_)
                            End If
                        End If
                        _indice += 1
                    Next
                End If
            End With


        Catch ex As Exception
            ' The original exception is only traced; the message thrown to the caller does not
            ' carry it.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
            Throw New Exception("Errore nel caricamento del grafico")
        End Try
    End Sub

    ''' <summary>
    ''' Imports a sales CSV into the database: confirm, choose the file, check its header, parse the
    ''' rows, read the station settings, then store everything in one transaction. Every failure
    ''' becomes an exception whose message is shown, and the source file is deleted only after a
    ''' successful store.
    ''' </summary>
    Private Sub _bnSellSManualImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnSellSManualImport.Click
        Dim vendite As List(Of sells.rowSell) = Nothing

        Try
            If Not Msg.Question("Si desidera importare le vendite da file del distributore AM?", True) Then
                Exit Sub
            End If

            Me.OpenAMfile.Filter = "AM Vendite |*.csv"
            Dim dato = Me.OpenAMfile.ShowDialog()

            If dato = System.Windows.Forms.DialogResult.OK Then


                If Not checkFile(Me.OpenAMfile.FileName) Then
                    Throw New Exception("Errore nella struttura del file, maggiori Info nel Log.")
                End If

                If Not loadVendite(Me.OpenAMfile.FileName, vendite) Then
                    Throw New Exception("Errore nel carico delle vendite in memoria, maggiori Info nel Log.")
                End If

                Dim errorSuccess As Boolean = False
                ' AMSettings is called with errorSuccess set to False because it only ever sets
                ' the flag to True.
                Dim row As DataRow = AMSettings(errorSuccess).Rows(0) 'the rows count is checked before in the "AMSettings" method
                If errorSuccess Then
                    Throw New Exception("Errore nel carico dei settaggi del distributore, maggiori Info nel Log.")
                End If

                ' The operator and customer codes come from the station settings row, and the file
                ' path is kept for the file name sent with each row.
                Using AMsv As New prototipoServiceAM(row.Item("COD_POSTAZIONE"), row.Item("COD_OPERATORE"), row.Item("COD_CLIENTE"), Me.OpenAMfile.FileName)
                    If Not AMsv.StoreOnDb(vendite) Then
                        Throw New Exception("Errore nell' importazione delle vendite, maggiori Info nel Log.")
                    Else
                        If IO.File.Exists(Me.OpenAMfile.FileName) Then
                            ' Deleting the imported file after the commit means the same file
                            ' cannot be picked and imported a second time.
                            IO.File.Delete(Me.OpenAMfile.FileName)
                        End If
                        Msg.Info("Vendite importate Correttamente.", True)
                    End If
                End Using
            End If
        Catch ex As Exception
            Msg.Err(ex.Message.ToString, True)
        Finally
            ' StoreOnDb may already have cleared the list and set this ByRef variable to Nothing.
            If Not IsNothing(vendite) Then vendite = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Accepts the file only if its extension is .csv in any letter case and its whole text begins
    ''' with the exact header line. Read errors are traced and reported as False.
    ''' </summary>
    Private Function checkFile(ByVal pathFile As String) As Boolean
        Try
            If IO.Path.GetExtension(pathFile).ToLower <> ".csv" Then
                Return False
            End If

            Dim filequery As String = String.Empty
            Using s As New IO.StreamReader(pathFile)
                filequery = s.ReadToEnd
                If Not filequery.StartsWith("AAMS;Descrizione;Qt;PercPezzi;Valore;PercValore") Then
                    Return False
                End If
            End Using

            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Parses each data line into a sells.rowSell and collects the rows in vendite, which is
    ''' replaced with a new list on every call. It returns False on the first line that does not
    ''' have exactly six fields, and on any exception.
    ''' </summary>
    Private Function loadVendite(ByVal pathFile As String, ByRef vendite As List(Of sells.rowSell)) As Boolean
        Try

            vendite = New List(Of sells.rowSell)

            Using s As New IO.StreamReader(pathFile)
                Dim line As String = String.Empty
                Dim matrixSell() As String

                Do
                    line = s.ReadLine
                    If line Is Nothing Then Exit Do
                    ' Any line that begins with the header is skipped, not only the first one.
                    If line.StartsWith("AAMS;Descrizione;Qt;PercPezzi;Valore;PercValore") Then Continue Do

                    matrixSell = line.Split(";")

                    ' A blank line also fails this check, because splitting it yields a single
                    ' field.
                    If matrixSell.Length <> 6 Then Return False

                    ' Columns 0, 2 and 4 (AAMS, Qt and Valore in the header) fill the row; the
                    ' other three are ignored. The setters record bad values on the row instead of
                    ' throwing, and StoreOnTableTmp checks that record later. Dispose on the row
                    ' only sets a flag, so the row stays usable in the list.
                    Using row As New sells.rowSell
                        row.codiceAAMS = matrixSell(0)
                        row._qta_ = matrixSell(2)
                        row.prezzoSingoloPezzo = matrixSell(4)
                        vendite.Add(row)
                    End Using
                Loop While Not line Is Nothing
            End Using

            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the settings of the selected station through SP_AM_SELECT_SETTINGS and returns them as
    ''' a table. Any row count other than exactly one, or any error, sets err to True and is traced;
    ''' the table is returned in either case.
    ''' </summary>
    Private Function AMSettings(ByRef err As Boolean) As DataTable
        Dim result As New DataTable("T")
        Using connection As New SqlConnection
            Try
                connection.ConnectionString() = GestioneDB.CNS
                connection.Open()
                Dim parameters(0) As SqlParameter
                parameters(0) = GestioneDB.GetPar__IN("@codPostazione", _postazione, SqlDbType.NChar, 10)
                GestioneDB.FillDataTableBySPInTransazione(connection, Nothing, "SP_AM_SELECT_SETTINGS", parameters, result)
                If result.Rows.Count <> 1 Then
                    Throw New Exception("Più settaggi presenti per la stessa postazione")
                End If
            Catch ex As Exception
                err = True
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
            End Try
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Holds the station, operator, customer and file path for one import, and writes the parsed
    ''' sales through three stored-procedure steps that share one connection and one transaction.
    ''' </summary>
    Public Class prototipoServiceAM
        Implements IDisposable

        Private _postazione As String = String.Empty
        Private _codOperatore As String = String.Empty
        Private _codCliente As String = String.Empty
        Private _pathFile As String = String.Empty

        Public Sub New(ByVal postazione As String,
                       ByVal codOperatore As String,
                       ByVal codCliente As String,
                       ByVal pathFile As String)

            Try
                _postazione = postazione
                _codOperatore = codOperatore
                _codCliente = codCliente
                _pathFile = pathFile
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' The three steps run in order on one ReadCommitted transaction: insert the rows, create
        ''' the receipt, then save the checkpoint. The first step that returns False rolls
        ''' everything back. An exception skips Commit, and closing the connection at the end of
        ''' Using rolls back the open transaction.
        ''' </summary>
        Public Function StoreOnDb(ByRef vendite As List(Of sells.rowSell)) As Boolean
            Try
                Using connection As New SqlConnection(GestioneDB.CNS)
                    connection.Open()

                    Dim tr As SqlTransaction

                    tr = connection.BeginTransaction(IsolationLevel.ReadCommitted)

                    If Not StoreOnTableTmp(connection, tr, vendite) Then
                        tr.Rollback()
                        Return False
                    End If

                    If Not simulateCloseBill(connection, tr) Then
                        tr.Rollback()
                        Return False
                    End If

                    If Not saveChekPoint(connection, tr) Then
                        tr.Rollback()
                        Return False
                    End If

                    tr.Commit()
                End Using
                Return True
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
                Return False
            Finally
                ' The caller's list is cleared and its ByRef variable set to Nothing whether or
                ' not the store succeeded, as long as the list held rows.
                If vendite.Count > 0 Then
                    vendite.Clear()
                    vendite = Nothing
                End If
            End Try
        End Function

        ''' <summary>
        ''' Inserts one row per sale through SP_AM_INSERT_MANUAL. The first invalid row shows its
        ''' message and returns False, so rows already inserted are undone by the caller's rollback.
        ''' </summary>
        Private Function StoreOnTableTmp(ByRef sqlcnn As SqlConnection, ByRef tr As SqlTransaction, ByVal vendite As List(Of sells.rowSell)) As Boolean
            Try
                For Each sell In vendite
                    ' The price is read before _rigaOK_ is checked because the division inside
                    ' _prezzoVenditaOUT_ can itself mark the row bad, for example when the
                    ' quantity is zero.
                    Dim prezzo As Decimal = sell._prezzoVenditaOUT_
                    If Not sell._rigaOK_ Then
                        Msg.Err(sell._msgKo_, True)
                        Return False
                    End If

                    Dim parameters(5) As SqlParameter
                    parameters(0) = GestioneDB.GetPar__IN("@codeProdotto", sell.codiceAAMS, SqlDbType.NVarChar, 100)
                    parameters(1) = GestioneDB.GetParDecimal__IN("@qta", sell._qtaOUT_, 18, 9)
                    parameters(2) = GestioneDB.GetParDecimal__IN("@prezzo", prezzo, 18, 9)
                    parameters(3) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
                    ' This step sends AppParameters.Postazione as the station, not the _postazione
                    ' value given to the constructor.
                    parameters(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                    parameters(5) = GestioneDB.GetPar__IN("@nomeFile", IO.Path.GetFileName(_pathFile), SqlDbType.NVarChar, 250)

                    GestioneDB.EseguiSPInTransazione(sqlcnn, tr, "SP_AM_INSERT_MANUAL", parameters)

                    ' The procedure reports success in the @esito output bit; False becomes an
                    ' exception, so the method returns False.
                    If Not CBool(parameters(3).Value) Then
                        Throw New Exception("Errore Salvataggio Righe. Operazione Annullata.")
                    End If
                Next

                Return True
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
                Return False
            End Try
        End Function

        Private Function simulateCloseBill(ByRef sqlcnn As SqlConnection, ByRef tr As SqlTransaction) As Boolean
            Try
                Dim par(8) As SqlParameter
                par(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
                par(1) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
                par(2) = GestioneDB.GetPar__IN("@codOperatore", _codOperatore, SqlDbType.NChar, 16)
                par(3) = GestioneDB.GetPar__IN("@codPostazione", _postazione, SqlDbType.NChar, 10)
                par(4) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
                ' generateCodeBill runs on its own connection without tr, so its work is not part
                ' of this transaction and is not undone by a rollback.
                par(5) = GestioneDB.GetPar__IN("@codeScontrino", generateCodeBill, SqlDbType.NChar, 16)
                par(6) = GestioneDB.GetPar_OUT("@esito", String.Empty, SqlDbType.NVarChar, 500)
                par(7) = GestioneDB.GetPar__IN("@numerazioneGestionaleAbilitata", _VG_SCONTRINO_NumGestionaleEnabled, SqlDbType.Bit)
                par(8) = GestioneDB.GetPar__IN("@codPostazioneFisica", AppParameters.Postazione, SqlDbType.NChar, 10)
                GestioneDB.EseguiSPInTransazione(sqlcnn, tr, "SP_AM_CREATE_SCONTRINO_MANUAL", par)
                If CStr(par(6).Value) <> String.Empty Then
                    Throw New Exception(par(6).Value)
                End If
                Return True
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
                Return False
            End Try
        End Function

        Private Function generateCodeBill() As String
            Try
                Using connection As New SqlConnection(GestioneDB.CNS)
                    connection.Open()
                    Dim err As Decimal = 0

                    Dim param(2) As SqlParameter
                    param(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
                    param(1) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
                    param(2) = GestioneDB.GetPar_OUT("@code", String.Empty, SqlDbType.NChar, 16)

                    GestioneDB.EseguiSPInTransazione(connection, Nothing, "SP_AUTOINCID_SCONTRINI", param, err)

                    If Not IsNothing(param(2).Value) Then
                        Return param(2).Value
                    Else
                        Return String.Empty
                    End If
                End Using
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
                Return String.Empty
            End Try
        End Function

        Private Function saveChekPoint(ByRef sqlcnn As SqlConnection, ByRef tr As SqlTransaction) As Boolean
            Try
                Dim par(4) As SqlParameter
                par(0) = GestioneDB.GetPar__IN("@lastId", 0, SqlDbType.BigInt)
                par(1) = GestioneDB.GetPar__IN("@idMachine", "", SqlDbType.NVarChar, 100)
                par(2) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
                par(3) = GestioneDB.GetPar__IN("@manualInsert", True, SqlDbType.Bit)
                par(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                GestioneDB.EseguiSPInTransazione(sqlcnn, tr, "SP_AM_SAVE_CHECKPOINT", par)
                If Not CBool(par(2).Value) Then
                    Throw New Exception("Errore nella storicizzazione delle vendite. Operazione Annullata.")
                End If
                Return True
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", MSGPREFX, _VG_errMode)
                Return False
            End Try
        End Function

#Region " IDisposable Support "

        Private disposedValue As Boolean = False        ' Per rilevare chiamate ridondanti

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
            End If
            Me.disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Wraps a list of rowSell that the data property gets and replaces.
    ''' </summary>
    Public Class sells
        Implements IDisposable

        Private _sell As New List(Of rowSell)

        Public Property data() As List(Of rowSell)
            Get
                Return _sell
            End Get
            Set(ByVal value As List(Of rowSell))
                _sell = value
            End Set
        End Property

        ''' <summary>
        ''' One parsed sales line. Each setter validates its text and, instead of throwing, marks
        ''' the row bad and stores the exception text. Once _rigaOK is False it never returns to
        ''' True, and _msgRigaKo keeps the text of the latest failure.
        ''' </summary>
        Public Class rowSell
            Implements IDisposable

            ''' <summary>
            ''' Numbers are parsed in Italian format with only a decimal point allowed: "2,5" gives
            ''' 2.5, while "1.234" (dot as group separator) and "-1" (sign) are rejected.
            ''' </summary>
            Private _style As System.Globalization.NumberStyles = Globalization.NumberStyles.AllowDecimalPoint
            Private _culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CreateSpecificCulture("it-IT")
            Private _rigaOK As Boolean = True
            Private _msgRigaKo As String = String.Empty
            Private _codiceAAMS As String
            ''' <summary>
            ''' Defaults to 1, so a row whose quantity setter is never called divides its amount by
            ''' one.
            ''' </summary>
            Private _qta As Decimal = 1
            Private _prezzoSingoloPezzo As Decimal = 0
            Private _prezzoSingoloPezzoOUT As Decimal = 0

            Public ReadOnly Property _rigaOK_ As Boolean
                Get
                    Return _rigaOK
                End Get
            End Property

            Public ReadOnly Property _msgKo_ As String
                Get
                    Return _msgRigaKo
                End Get
            End Property

            Public Property codiceAAMS() As String
                Get
                    Return Me._codiceAAMS
                End Get
                Set(ByVal value As String)
                    Try
                        ' A code that is Nothing, empty or only spaces marks the row bad and
                        ' leaves the stored code unset.
                        If String.IsNullOrEmpty(value) Then
                            Throw New Exception("Presente codice prodotto vuoto")
                        End If

                        If value.Trim = String.Empty Then
                            Throw New Exception("Presente codice prodotto vuoto")
                        End If
                        Me._codiceAAMS = value

                    Catch ex As Exception
                        _rigaOK = False
                        _msgRigaKo = ex.ToString
                    End Try
                End Set
            End Property

            Public WriteOnly Property _qta_() As String
                Set(ByVal value As String)
                    Try
                        If String.IsNullOrEmpty(value) Then
                            Throw New Exception("Presente qta vuota")
                        End If

                        If value.Trim = String.Empty Then
                            Throw New Exception("Presente qta vuota")
                        End If

                        ' The text is trimmed before parsing; a failed parse marks the row bad.
                        If Not Decimal.TryParse(value.Trim, _style, _culture, _qta) Then
                            Throw New Exception("Conversione qta non riuscita")
                        End If

                    Catch ex As Exception
                        _rigaOK = False
                        _msgRigaKo = ex.ToString
                    End Try
                End Set
            End Property

            Public ReadOnly Property _qtaOUT_ As Decimal
                Get
                    Return Me._qta
                End Get
            End Property

            Public WriteOnly Property prezzoSingoloPezzo() As String
                Set(ByVal value As String)
                    Try
                        If String.IsNullOrEmpty(value) Then
                            Throw New Exception("Presente prezzoSingoloPezzo vuoto")
                        End If

                        If value.Trim = String.Empty Then
                            Throw New Exception("Presente prezzoSingoloPezzo vuoto")
                        End If

                        ' Same rules as the quantity: trimmed, Italian decimal comma and no sign.
                        If Not Decimal.TryParse(value.Trim, _style, _culture, _prezzoSingoloPezzo) Then
                            Throw New Exception("Conversione prezzoSingoloPezzo non riuscita")
                        End If

                    Catch ex As Exception
                        _rigaOK = False
                        _msgRigaKo = ex.ToString
                    End Try
                End Set
            End Property

            ''' <summary>
            ''' Returns the stored amount divided by the quantity. Example: amount "7,50" and
            ''' quantity "3" give 2.50. A zero quantity throws DivideByZeroException, which marks
            ''' the row bad, and 0 is returned.
            ''' </summary>
            Public ReadOnly Property _prezzoVenditaOUT_ As Decimal
                Get
                    Dim r As Decimal
                    Try
                        r = _prezzoSingoloPezzo / _qtaOUT_
                    Catch ex As Exception
                        _rigaOK = False
                        _msgRigaKo = ex.ToString
                    End Try
                    Return r
                End Get
            End Property

#Region " IDisposable Support "

            Private disposedValue As Boolean = False        ' Per rilevare chiamate ridondanti

            ' IDisposable
            Protected Overridable Sub Dispose(ByVal disposing As Boolean)
                If Not Me.disposedValue Then
                End If
                Me.disposedValue = True
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                Dispose(True)
                GC.SuppressFinalize(Me)
            End Sub

#End Region

        End Class

#Region " IDisposable Support "

        Private disposedValue As Boolean = False        ' Per rilevare chiamate ridondanti


        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
            End If
            Me.disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub


#End Region

    End Class

#End Region

#End Region

End Class
