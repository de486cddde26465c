' Edits a year-long calendar of season levels, one value from -2 to 2 for each day index 0 to 365,
' shown as a 12 by 31 grid with months as rows and day numbers as columns. The constructor sizes
' the form, allocates the day array and calls INIZIALIZZA. INIZIALIZZA builds the grid, fills the
' array from a stored procedure and paints it through VISUALIZZA_MATRICE_E_SELEZIONE. A mouse drag
' across day cells sets _SEL_Start and _SEL_Stop, and releasing the button writes the level chosen
' with the radio buttons into that range. The Chiudi button writes all 366 values back to the
' table before closing, while Annulla reloads and closes without saving.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports Retail.Database
Imports galsadex.EasyDatagrid
Imports System.Drawing.Printing

Public Class Z031_SELRILIA_Stagioni

#Region "    Dichiarazioni"

    Private _CLSrescaleForm As RidimensionamentoForm 'Classe per il ridimensionamento dinamico dei controlli (must have)

    Private Const NOMEFORM As String = "Z031_SELRILIA_Stagioni"
    Private Const MSGPREFX As String = "????"
    ''' <summary>
    ''' When set, the form becomes its MDI child at the origin. When Nothing, the constructor forces
    ''' both offsets to zero.
    ''' </summary>
    Private _contenitoreMDI As Form
    Private _chiamante As Object
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' Season level for each day index 0 to 365, laid out on the leap year 2016 so that index 59 is
    ''' 29 February. The Int16 default of 0 means days with no stored row start as MEDIA.
    ''' </summary>
    Private _MATRICE_Stagioni() As Int16
    ''' <summary>
    ''' Date part of the moment the form was built, compared with each cell's date when painting.
    ''' </summary>
    Private _oggi As Date

    ''' <summary>
    ''' Day index where the drag began, or -1 when no selection is active. _SEL_Stop follows the
    ''' cell under the mouse and can lie before or after it.
    ''' </summary>
    Private _SEL_Start As Integer
    Private _SEL_Stop As Integer
    ''' <summary>
    ''' Level written when the mouse is released: -2 for BASSA through 2 for ALTA. The radio buttons
    ''' set it, and it is 0 until one of them is checked.
    ''' </summary>
    Private _stagioneInInserimento As Int16
#End Region

#Region "    Form Manager"

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Design size of the form. Without an MDI parent it is centred on a 1024x768 area,
            ' which gives 75 for X and 109 for Y.
            Dim myWidth As Integer = 874
            Dim myHeight As Integer = 550

            Dim myX As Integer = ((1024 - myWidth) / 2)
            Dim myY As Integer = ((768 - myHeight) / 2)

            With Me
                .Width = myWidth
                .Height = myHeight

                ' Keeps the current font family and style but forces the size to 8.25 point.
                .Font = New Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(myX, myY)
                End If
                ' Without a parent, both offsets are zeroed before they are passed to
                ' RidimensionamentoForm below.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            ' Built only after size and offsets are final, because it receives both of them.
            ' Me_FormClosed disposes it.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, myWidth, myHeight)

            AddHandler Me.Deactivate, AddressOf Me_Deactivate
            AddHandler Me.Closing, AddressOf Me_Closing
            AddHandler Me.FormClosed, AddressOf Me_FormClosed

            CaricaImmagini()
            CaricaTesti()

            ' ReDim with 365 yields 366 elements, indices 0 to 365. It must come before
            ' INIZIALIZZA, which writes into the array.
            ReDim _MATRICE_Stagioni(365)
            _oggi = Now.Date
            ' -1 on both ends means no drag selection is shown.
            _SEL_Start = -1
            _SEL_Stop = -1
            INIZIALIZZA()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' CaricaImmagini and CaricaTesti each contain only an empty With block inside their Try, so
    ''' nothing is loaded.
    ''' </summary>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' This is the only place in the form that saves. STAGIONI_SAVE_MATRIX catches its own errors,
    ''' so the form still closes when saving fails.
    ''' </summary>
    Private Sub _btnChiudi_Click(sender As Object, e As EventArgs) Handles _btnChiudi.Click
        Try
            STAGIONI_SAVE_MATRIX()
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "    Form Event Handlers"

    Private Sub Me_Deactivate(sender As Object, e As EventArgs)
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the rescaler created in the constructor, then calls F_Application.Clean_GC. A False
    ''' result is turned into an exception and reported through Msg.Err.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs)
        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'Pulizie

            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "    Funzioni"

    ''' <summary>
    ''' Rebuilds the grid from scratch, reloads the array from the database and repaints. Annulla
    ''' also uses it.
    ''' </summary>
    Private Sub INIZIALIZZA()
        Try
            With _dgvStagioni.Rows
                .Clear()
                ' Each row holds the month name in column 0 and the day cells in columns 1 to 31.
                ' The month length placed in its last day column is replaced as soon as
                ' VISUALIZZA_MATRICE_E_SELEZIONE writes the cell values.
                .Add({"GEN", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31"})
                .Add({"FEB", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "29", "", ""})
                .Add({"MAR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31"})
                .Add({"APR", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "30", ""})
                .Add({"MAG", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31"})
                .Add({"GIU", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "30", ""})
                .Add({"LUG", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31"})
                .Add({"AGO", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31"})
                .Add({"SET", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "30", ""})
                .Add({"OTT", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31"})
                .Add({"NOV", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "30", ""})
                .Add({"DIC", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "31"})
            End With

            'GRIGLIA
            With _dgvStagioni
                ' Grey 224,224,224 marks days that do not exist: 30 and 31 February, and 31 April,
                ' June, September and November. The mouse handlers test this exact colour to
                ' ignore those cells, and no day index ever repaints them.
                .Item(30, 1).Style.BackColor = Color.FromArgb(255, 224, 224, 224)
                .Item(31, 1).Style.BackColor = Color.FromArgb(255, 224, 224, 224)
                .Item(31, 3).Style.BackColor = Color.FromArgb(255, 224, 224, 224)
                .Item(31, 5).Style.BackColor = Color.FromArgb(255, 224, 224, 224)
                .Item(31, 8).Style.BackColor = Color.FromArgb(255, 224, 224, 224)
                .Item(31, 10).Style.BackColor = Color.FromArgb(255, 224, 224, 224)
            End With

            'GET STAGIONI IN TABELLA
            Dim _dtMemoria As DataTable = Nothing
            ' STAGIONI_GET_DT returns its table even after an error, so a failed load leaves the
            ' array as it was instead of giving Nothing.
            _dtMemoria = STAGIONI_GET_DT()
            If Not IsNothing(_dtMemoria) Then
                For Each _rowSTAGIONE As DataRow In _dtMemoria.Rows
                    ' IDGIORNOANNO is used directly as the array index. Days missing from the
                    ' table keep what the array already held. An index outside 0 to 365 raises an
                    ' exception, which also skips the repaint below.
                    _MATRICE_Stagioni(CInt(_rowSTAGIONE("IDGIORNOANNO"))) = CShort(_rowSTAGIONE("IDSTAGIONE"))
                Next
            End If

            VISUALIZZA_MATRICE_E_SELEZIONE()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Repaints all 366 day cells from the array and the current drag selection, and decides which
    ''' cells show their day number.
    ''' </summary>
    Private Sub VISUALIZZA_MATRICE_E_SELEZIONE()
        Try
            For _id As Int32 = 0 To 365
                Dim _dataDD As Date = GetDayByID(_id)
                ' The column is the day of the month and the row is the month minus one, matching
                ' the layout built in INIZIALIZZA.
                With _dgvStagioni.Item(_dataDD.Day, _dataDD.Month - 1)
                    'CHECK SELEZIONE ORIZZONTALE
                    If Not _SEL_Start = -1 Then
                        ' Two ranges are needed because Case a To b matches nothing when a is
                        ' greater than b. A drag from index 40 back to 35 fails the first case and
                        ' hits the second, so cells 35 to 40 turn yellow.
                        Select Case _id
                            Case _SEL_Start To _SEL_Stop
                                .Style.BackColor = Color.Yellow
                                .Style.ForeColor = Color.Black
                            Case _SEL_Stop To _SEL_Start
                                .Style.BackColor = Color.Yellow
                                .Style.ForeColor = Color.Black
                            Case Else
                                .Style.BackColor = GetBackColorByValue(_MATRICE_Stagioni(_id))
                                .Style.ForeColor = GetForeColorByValue(_MATRICE_Stagioni(_id))
                        End Select
                    Else
                        .Style.BackColor = GetBackColorByValue(_MATRICE_Stagioni(_id))
                        .Style.ForeColor = GetForeColorByValue(_MATRICE_Stagioni(_id))
                    End If

                    '2IN1
                    Select Case _id
                        Case 0, 365
                            .Value = _dataDD.Day
                        Case Else
                            Dim __prec As Boolean = False
                            Dim __succ As Boolean = False
                            If Not _MATRICE_Stagioni(_id) = _MATRICE_Stagioni(_id - 1) Then __prec = True
                            If Not _MATRICE_Stagioni(_id) = _MATRICE_Stagioni(_id + 1) Then __succ = True
                            If __prec = True Then : .Value = _dataDD.Day
                            ElseIf __succ = True Then : .Value = _dataDD.Day
                            Else : .Value = ""
                            End If
                    End Select
                    ' Replaces the number with "Oggi" when the 2016 date built for this index
                    ' equals _oggi.
                    If _dataDD = _oggi Then .Value = "Oggi"
                End With
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Maps a day index to a date in 2016, a leap year, so every index has a date. Index 59 becomes
    ''' 60, falls in 32 To 60 and gives 29 February, and index 60 gives 1 March. Outside 0 to 365 no
    ''' case matches and the result stays Nothing, the default Date.
    ''' </summary>
    Private Function GetDayByID(id As Int32) As Date
        GetDayByID = Nothing
        id += 1
        Dim _mese, _giorno As Integer
        _mese = 0
        _giorno = 0
        Try
            Select Case id
                Case 1 To 31 : _mese = 1 : _giorno = id
                Case 32 To 60 : _mese = 2 : _giorno = id - 31
                Case 61 To 91 : _mese = 3 : _giorno = id - 60
                Case 92 To 121 : _mese = 4 : _giorno = id - 91
                Case 122 To 152 : _mese = 5 : _giorno = id - 121
                Case 153 To 182 : _mese = 6 : _giorno = id - 152
                Case 183 To 213 : _mese = 7 : _giorno = id - 182
                Case 214 To 244 : _mese = 8 : _giorno = id - 213
                Case 245 To 274 : _mese = 9 : _giorno = id - 244
                Case 275 To 305 : _mese = 10 : _giorno = id - 274
                Case 306 To 335 : _mese = 11 : _giorno = id - 305
                Case 336 To 366 : _mese = 12 : _giorno = id - 335
            End Select
            If Not _mese = 0 Then Return New Date(2016, _mese, _giorno)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function
    ''' <summary>
    ''' Inverse of GetDayByID: it adds the day count of the preceding 2016 months, so 1 March is 0 +
    ''' 60 = 60 and 31 December is 30 + 335 = 365. Results above 365 become -1, as does any month
    ''' outside 1 to 12. Day numbers beyond the month length are not rejected, so callers skip the
    ''' grey cells first.
    ''' </summary>
    Private Function GetIDByDay(giorno As Integer, mese As Integer) As Integer
        GetIDByDay = -1
        Try
            Select Case mese
                Case 1 : GetIDByDay = giorno - 1
                Case 2 : GetIDByDay = giorno - 1 + 31
                Case 3 : GetIDByDay = giorno - 1 + 60
                Case 4 : GetIDByDay = giorno - 1 + 91
                Case 5 : GetIDByDay = giorno - 1 + 121
                Case 6 : GetIDByDay = giorno - 1 + 152
                Case 7 : GetIDByDay = giorno - 1 + 182
                Case 8 : GetIDByDay = giorno - 1 + 213
                Case 9 : GetIDByDay = giorno - 1 + 244
                Case 10 : GetIDByDay = giorno - 1 + 274
                Case 11 : GetIDByDay = giorno - 1 + 305
                Case 12 : GetIDByDay = giorno - 1 + 335
            End Select
            If GetIDByDay > 365 Then GetIDByDay = -1
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function
    ''' <summary>
    ''' Pairs with GetBackColorByValue: white text on the two ends, -2 green and 2 red, and black on
    ''' the other levels. Values outside -2 to 2 fall back to yellow.
    ''' </summary>
    Private Function GetForeColorByValue(value As Int32) As System.Drawing.Color
        GetForeColorByValue = Color.Yellow
        Try
            Select Case value
                Case -2 : GetForeColorByValue = Color.White
                Case -1 : GetForeColorByValue = Color.Black
                Case 0 : GetForeColorByValue = Color.Black
                Case 1 : GetForeColorByValue = Color.Black
                Case 2 : GetForeColorByValue = Color.White
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function
    ''' <summary>
    ''' Background runs from green for -2 to red for 2. Yellow is both the fallback for unknown
    ''' values and the drag highlight, so an unknown level looks selected.
    ''' </summary>
    Private Function GetBackColorByValue(value As Int32) As System.Drawing.Color
        GetBackColorByValue = Color.Yellow
        Try
            Select Case value
                Case -2 : GetBackColorByValue = Color.Green
                Case -1 : GetBackColorByValue = Color.LightGreen
                Case 0 : GetBackColorByValue = Color.White
                Case 1 : GetBackColorByValue = Color.Pink
                Case 2 : GetBackColorByValue = Color.Red
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Starts a drag. Any earlier selection is dropped, and a press on an existing day cell sets
    ''' both ends to its index. Presses on the month column, on headers (index -1) or on grey cells
    ''' leave no selection.
    ''' </summary>
    Private Sub _dgvStagioni_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvStagioni.CellMouseDown
        Try
            _SEL_Start = -1
            _SEL_Stop = _SEL_Start
            Select Case e.ColumnIndex
                Case 1 To 31
                    Select Case e.RowIndex
                        Case 0 To 11
                            If Not _dgvStagioni.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.FromArgb(255, 224, 224, 224) Then
                                _SEL_Start = GetIDByDay(e.ColumnIndex, e.RowIndex + 1)
                                _SEL_Stop = _SEL_Start
                            End If
                    End Select
            End Select
            VISUALIZZA_MATRICE_E_SELEZIONE()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Moves the drag end to each valid day cell the pointer enters, even with no button pressed.
    ''' _SEL_Stop then changes but nothing is highlighted, because painting only reads the range
    ''' while _SEL_Start is not -1.
    ''' </summary>
    Private Sub _dgvStagioni_CellMouseEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvStagioni.CellMouseEnter
        Try
            Select Case e.ColumnIndex
                Case 1 To 31
                    Select Case e.RowIndex
                        Case 0 To 11
                            If Not _dgvStagioni.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.FromArgb(255, 224, 224, 224) Then
                                _SEL_Stop = GetIDByDay(e.ColumnIndex, e.RowIndex + 1)
                                VISUALIZZA_MATRICE_E_SELEZIONE()
                            End If
                    End Select
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Commits the drag when released over a valid day cell. Every index between the two ends,
    ''' inclusive and in either order, gets _stagioneInInserimento: start 100 and stop 97 fill 97,
    ''' 98, 99 and 100. Release over a grey cell or outside the day area writes nothing.
    ''' </summary>
    Private Sub _dgvStagioni_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvStagioni.CellMouseUp
        Try
            Select Case e.ColumnIndex
                Case 1 To 31
                    Select Case e.RowIndex
                        Case 0 To 11
                            If Not _dgvStagioni.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.FromArgb(255, 224, 224, 224) Then
                                If Not _SEL_Start = -1 Then
                                    If _SEL_Start <= _SEL_Stop Then
                                        For _i As Int32 = _SEL_Start To _SEL_Stop
                                            _MATRICE_Stagioni(_i) = _stagioneInInserimento
                                        Next
                                    Else
                                        For _i As Int32 = _SEL_Stop To _SEL_Start
                                            _MATRICE_Stagioni(_i) = _stagioneInInserimento
                                        Next
                                    End If
                                End If
                            End If
                    End Select
            End Select
            ' The selection is cleared in every case, so the next press starts fresh.
            _SEL_Start = -1
            _SEL_Stop = _SEL_Start
            VISUALIZZA_MATRICE_E_SELEZIONE()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the grid cancels a drag in progress, so a release outside it can never commit.
    ''' </summary>
    Private Sub _dgvStagioni_MouseLeave(sender As Object, e As System.EventArgs) Handles _dgvStagioni.MouseLeave
        Try
            _SEL_Start = -1
            _SEL_Stop = _SEL_Start
            VISUALIZZA_MATRICE_E_SELEZIONE()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the grid's own selection whenever it changes, so the standard selection highlight
    ''' never covers the level colours.
    ''' </summary>
    Private Sub _dgvStagioni_SelectionChanged(sender As Object, e As EventArgs) Handles _dgvStagioni.SelectionChanged
        Try
            _dgvStagioni.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Resets all five texts first, then marks only the checked option with bullets and stores its
    ''' level.
    ''' </summary>
    Private Sub _rdbStagione_CheckedChanged(sender As Object, e As EventArgs) Handles _rdbBassaStagione.CheckedChanged _
        , _rdbMediaStagione.CheckedChanged, _rdbMedioAltaStagione.CheckedChanged, _rdbMedioBassaStagione.CheckedChanged _
        , _rdbAltaStagione.CheckedChanged
        Try
            _rdbBassaStagione.Text = "BASSA"
            _rdbMedioBassaStagione.Text = "MEDIO BASSA"
            _rdbMediaStagione.Text = "MEDIA"
            _rdbMedioAltaStagione.Text = "MEDIO ALTA"
            _rdbAltaStagione.Text = "ALTA"
            ' Levels map as -2 BASSA, -1 MEDIO BASSA, 0 MEDIA, 1 MEDIO ALTA, 2 ALTA, the same
            ' values the colour functions handle.
            If _rdbBassaStagione.Checked = True Then : _rdbBassaStagione.Text = "● BASSA ●" : _stagioneInInserimento = -2 : Exit Sub
            ElseIf _rdbMedioBassaStagione.Checked = True Then : _rdbMedioBassaStagione.Text = "● MEDIO BASSA ●" : _stagioneInInserimento = -1 : Exit Sub
            ElseIf _rdbMediaStagione.Checked = True Then : _rdbMediaStagione.Text = "● MEDIA ●" : _stagioneInInserimento = 0 : Exit Sub
            ElseIf _rdbMedioAltaStagione.Checked = True Then : _rdbMedioAltaStagione.Text = "● MEDIO ALTA ●" : _stagioneInInserimento = 1 : Exit Sub
            ElseIf _rdbAltaStagione.Checked = True Then : _rdbAltaStagione.Text = "● ALTA ●" : _stagioneInInserimento = 2 : Exit Sub
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "    DB"
    ''' <summary>
    ''' Reads the stored day and level pairs through the stored procedure, with no transaction and
    ''' no parameters. The table is created before the Try, so after an error the caller still gets
    ''' a table, possibly empty. KillConn runs in Finally either way.
    ''' </summary>
    Private Function STAGIONI_GET_DT() As DataTable

        Dim _DtMemoria As New DataTable("STAGIONI")
        Dim _CNS As New SqlConnection

        Try
            With _CNS
                .ConnectionString = GestioneDB.CNS
                .Open()
            End With

            Dim _TRN As SqlTransaction = Nothing
            Dim _CMD As String = "Z1_SELRILIA_STAGIONI_SELECT"
            Dim _PARAM() As SqlParameter = Nothing
            GestioneDB.FillDataTableBySPInTransazione(_CNS, _TRN, _CMD, _PARAM, _DtMemoria)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(_CNS)
        End Try

        Return _DtMemoria

    End Function
    ''' <summary>
    ''' Replaces the whole table. It truncates it, then bulk-inserts one row for each day index from
    ''' 0 to 365, in one transaction: when the insert fails, the seasons saved before are kept.
    ''' </summary>
    Private Sub STAGIONI_SAVE_MATRIX()
        Try
            ' Two unnamed columns hold the day index and the level, and rows are added by value in
            ' that order.
            Dim _dt As New DataTable
            For _i As Int32 = 1 To 2
                _dt.Columns.Add(New DataColumn)
            Next
            ' Each index 0 to 365 gets a row, so a non-empty array always produces 366 rows. If
            ' the array is Nothing no rows are built, yet the truncate below still runs.
            If Not IsNothing(_MATRICE_Stagioni) Then
                For _i As Int32 = 0 To 365
                    Dim _rw As DataRow = _dt.NewRow
                    _dt.Rows.Add(_i, _MATRICE_Stagioni(_i))
                Next
            End If
            Dim _tableName As String = "Z1_SELRILIA_STAGIONI"
            Using connection As New SqlConnection(GestioneDB.CNS)
                connection.Open()
                ' Truncate and bulk insert share this transaction. Commit is reached only when
                ' both calls return; an exception skips it and is reported by the Catch.
                Using transazione As SqlTransaction = connection.BeginTransaction()
                    GestioneDB.ExecCMD(connection, transazione, "TRUNCATE TABLE " & _tableName & ";")
                    GestioneDB.INSERT_BULK(connection, _dt, 2, _tableName, transazione)
                    transazione.Commit()
                End Using
                connection.Close()
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Reloads from the database and closes without calling STAGIONI_SAVE_MATRIX, so edits made
    ''' since opening are not written.
    ''' </summary>
    Private Sub _btnAnnulla_Click(sender As Object, e As EventArgs) Handles _btnAnnulla.Click
        Try
            INIZIALIZZA()
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
End Class
