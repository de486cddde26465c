''' <summary>
''' Form for editing the schedule of one bundle, named by a code: which weekdays are selected, and
''' how it ends (permanent, for a number of days, or until a date). The constructor loads the stored
''' row through GetBoundleByCode into the weekday flags, _modalitaFine, _numGiorni and _dataFine,
''' then AggiornaForm paints the labels and enables the controls from those fields. Each click
''' handler changes one field and repaints. The save button writes the fields through UpdateBounded
''' and closes the form. Closing, whether after a save or from Annulla, calls
''' CheckSomeFieldIsNotEquals, which re-reads the row and asks for confirmation only when something
''' differs.
''' </summary>
Public Class A055_EdicolaBundleDati

    ' ***************************************************************
    ' *** RIDIMENSIONAMENTO AUTOMATICO CONTRATTO ************************
    ' ***************************************************************
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

    ' ***************************************************************
    ' *** Name of form 
    ' ***************************************************************
    Const NOMEFORM As String = "A055_EdicolaBundleDati"
    ''' <summary>
    ''' Joined with a four-digit suffix to build the text keys passed to _DG in CaricaTesti; for
    ''' example "0505" + "0001" gives "05050001".
    ''' </summary>
    Const MSGPREFX As String = "0505"

    ' ***************************************************************
    ' *** MDI Form for children
    ' ***************************************************************
    Dim _contenitoreMDI As Form = Nothing


    ' ***************************************************************
    ' *** Variables that are used for return to the caller
    ' ***************************************************************
    Dim _chiamante As Object = Nothing


    ' ***************************************************************
    ' *** Offsets for MDIParent
    ' ***************************************************************
    Dim _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' Added to the title height and border width handed to RidimensionamentoForm; the constructor
    ''' resets both to 0 when there is no MDI container.
    ''' </summary>
    Dim _offsetMDIY As Decimal = 0


    ' ***************************************************************
    ' *** Components of window
    ' ***************************************************************
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, Optional ByVal codiceBoundle As String = "")

        ' InitializeComponent must run first, because every later step writes to controls it
        ' creates.
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' *** Book parameters in module variables
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            ' *** Window size and position
            With Me
                .Width = 349
                .Height = 357
                ' Only the size changes to 8.25; the family and style come from the current font.
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(337, 190)
                ' Without an MDI container the form is top-level, so the MDI offsets would shift
                ' the rescaling wrongly and are zeroed before RidimensionamentoForm reads them.
                If (IsNothing(._contenitoreMDI) = False) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' ***************************************************************
            ' *** RIDIMENSIONAMENTO AUTOMATICO CONTRATTO ************************
            ' ***************************************************************
            _CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 349, 357)

            ' *** Adjust text
            CaricaImmagini()
            CaricaTesti()

            ' ***************************************************************
            ' *** DEBUG System BARRA DEBUG
            ' ***************************************************************
            ' *** Abilito e sistemo la barra di DEBUG
            If (_VG_errMode = enErrorMode.eM_Debug) Then
            End If

            _ds = New DataSet
            ' The code is stored before GetBoundleByCode because that method reads _codBoundle. An
            ' empty code skips the load and keeps the defaults: no weekday, mode 3, 1 day, end
            ' date at construction time. AggiornaForm then paints whichever values are present.
            Me._codBoundle = codiceBoundle
            If Me._codBoundle <> "" Then
                GetBoundleByCode()
            End If
            AggiornaForm()
        Catch ex As Exception
            ' A failure here is only reported, so the caller still receives the form, possibly
            ' half loaded.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ' ***************************************************************
    ' *** Load images
    ' ***************************************************************
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ***************************************************************
    ' *** Load localization
    ' ***************************************************************
    Private Sub CaricaTesti()
        Try
            With Me
                ' The title gets a leading space before the localized text.
                .Text = " " + _DG(MSGPREFX + "0001")
                ._lblDescGiorni.Text = _DG(MSGPREFX + "0002")
                ._lblLun.Text = _DG(MSGPREFX + "0003")
                ._lblMar.Text = _DG(MSGPREFX + "0004")
                ._lblMer.Text = _DG(MSGPREFX + "0005")
                ._lblGio.Text = _DG(MSGPREFX + "0006")
                ._lblVen.Text = _DG(MSGPREFX + "0007")
                ._lblSab.Text = _DG(MSGPREFX + "0008")
                ._lblDom.Text = _DG(MSGPREFX + "0009")
                ._lblDescDurata.Text = _DG(MSGPREFX + "0010")
                ._lblPermanente.Text = _DG(MSGPREFX + "0011")
                ._lblPerGiorni.Text = _DG(MSGPREFX + "0012")
                ._btnMeno.Text = _DG(MSGPREFX + "0013")
                ' This text is temporary, because AggiornaForm later in the constructor overwrites
                ' it with _numGiorni.
                ._txtGiorni.Text = _DG(MSGPREFX + "0014")
                ._btnPiu.Text = _DG(MSGPREFX + "0015")
                ._lblFinoAl.Text = _DG(MSGPREFX + "0016")
                ._bnInserisce.Text = _DG(MSGPREFX + "0017")
                ._bnAnnulla.Text = _DG(MSGPREFX + "0018")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ***************************************************************
    ' *** Closing
    ' ***************************************************************
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' A confirmation is asked only when the stored row differs from the form. A code with
            ' no stored row returns False, so the form closes without asking.
            If CheckSomeFieldIsNotEquals() Then 'Questa query ci dice se siamo per fare una modifica, se qualcosa è stato cambiato
                If Not Msg.Question(_DG("88880516") + vbCrLf + _
                                     _DG("88880517"), True, 0) Then

                    ' Setting Cancel keeps the form open when the user declines. If the check
                    ' throws, the catch below only reports the error, and the form still closes.
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The rescaler is released only here, once the form is closed. A False result from
            ' Clean_GC becomes an exception so that it is reported through Msg.Err like any other
            ' error.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If F_Application.Clean_GC() = False Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ***************************************************************
    ' *** Exit
    ' ***************************************************************
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Close raises Closing, so leaving through Annulla still goes through the
            ' unsaved-changes check.
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Dim _ds As DataSet
    Dim _da As SqlClient.SqlDataAdapter
    Dim _conn As SqlClient.SqlConnection

    Dim _lunSel As Boolean = False
    Dim _marSel As Boolean = False
    Dim _merSel As Boolean = False
    Dim _gioSel As Boolean = False
    Dim _venSel As Boolean = False
    Dim _sabSel As Boolean = False
    Dim _domSel As Boolean = False
    ''' <summary>
    ''' The end mode: 1 is permanent, 2 is a number of days from today, 3 is until the picker date.
    ''' The three labels below set it, and GetDataFine and AggiornaForm branch on it.
    ''' </summary>
    Dim _modalitaFine As Integer = 3
    ''' <summary>
    ''' Kept within 0..365 by the minus and plus buttons and by the range check in
    ''' _txtGiorni_LostFocus.
    ''' </summary>
    Dim _numGiorni As Integer = 1
    ''' <summary>
    ''' Only GetBoundleByCode changes this value. AggiornaForm copies it into the picker on every
    ''' repaint, while saving reads the picker.
    ''' </summary>
    Dim _dataFine As Date = Now
    ''' <summary>
    ''' The text-box content captured on focus, restored when the new entry is rejected.
    ''' </summary>
    Dim _buffer As String
    Dim _codBoundle As String = ""

    ''' <summary>
    ''' Setting the code after construction does not reload the row. The new code is used only by
    ''' the next save or closing check.
    ''' </summary>
    Public Property CodiceBoundle() As String
        Get
            Return _codBoundle
        End Get

        Set(ByVal Value As String)
            Me._codBoundle = Value
        End Set
    End Property

    ' ***************************************************************
    ' *** Clear
    ' ***************************************************************
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        ' ClearInput runs only when clean is True. startObject is typed Object, so Focus is
        ' resolved at run time, and a value without Focus throws.
        If clean = True Then
            ClearInput(Me)
        End If

        startObject.Focus()

    End Sub

    Private Sub _lblLun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblLun.Click
        ' Each weekday label works the same way: it flips its own flag and repaints everything
        ' through AggiornaForm.
        Me._lunSel = Not Me._lunSel
        AggiornaForm()
    End Sub

    Private Sub _lblMar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblMar.Click
        Me._marSel = Not Me._marSel
        AggiornaForm()
    End Sub

    Private Sub _lblMer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblMer.Click
        Me._merSel = Not Me._merSel
        AggiornaForm()
    End Sub

    Private Sub _lblGio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblGio.Click
        Me._gioSel = Not Me._gioSel
        AggiornaForm()
    End Sub

    Private Sub _lblVen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblVen.Click
        Me._venSel = Not Me._venSel
        AggiornaForm()
    End Sub

    Private Sub _lblSab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblSab.Click
        Me._sabSel = Not Me._sabSel
        AggiornaForm()
    End Sub

    Private Sub _lblDom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblDom.Click
        Me._domSel = Not Me._domSel
        AggiornaForm()
    End Sub

    Private Sub _txtGiorni_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtGiorni.GotFocus
        ' Saving the text here lets LostFocus undo an invalid edit.
        Me._buffer = Me._txtGiorni.Text
    End Sub

    Private Sub _txtGiorni_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtGiorni.LostFocus
        Try
            ' Whole numbers from 0 to 365 are accepted and also update _numGiorni. For example,
            ' "30" is kept, while "400" or "1,5" brings back the text saved on focus.
            If IsNumeric(Me._txtGiorni.Text) And Not Me._txtGiorni.Text.Contains(",") Then
                Dim giorni As Integer = Integer.Parse(Me._txtGiorni.Text)
                If giorni >= 0 And giorni < 366 Then
                    Me._txtGiorni.Text = giorni.ToString
                    Me._numGiorni = giorni
                Else
                    Me._txtGiorni.Text = Me._buffer
                End If
            Else
                Me._txtGiorni.Text = Me._buffer
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnMeno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnMeno.Click
        ' The minus button stops at 0 and the plus button stops at 365. Both write the text box
        ' directly and do not repaint.
        If Me._numGiorni > 0 Then
            Me._numGiorni -= 1
            Me._txtGiorni.Text = Me._numGiorni.ToString
        End If
    End Sub

    Private Sub _btnPiu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPiu.Click
        If Me._numGiorni < 365 Then
            Me._numGiorni += 1
            Me._txtGiorni.Text = Me._numGiorni.ToString
        End If
    End Sub

    Private Sub _lblPermanente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblPermanente.Click
        ' Each end-mode label sets one mode, 1, 2 or 3, and repaints, which moves the green
        ' highlight and switches which inputs are enabled.
        Me._modalitaFine = 1
        AggiornaForm()
    End Sub

    Private Sub _lblPerGiorni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblPerGiorni.Click
        Me._modalitaFine = 2
        AggiornaForm()
    End Sub

    Private Sub _lblFinoAl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblFinoAl.Click
        Me._modalitaFine = 3
        AggiornaForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole view from the fields. Selected days turn light yellow, Sunday turns light
    ''' red instead, unselected days are dark gray, and the active end mode is light green.
    ''' </summary>
    Private Sub AggiornaForm()
        Dim darkGray As Color = System.Drawing.SystemColors.ControlDarkDark
        Dim yellow As Color = System.Drawing.Color.FromArgb(255, 255, 255, 192)
        Dim green As Color = System.Drawing.Color.FromArgb(255, 192, 255, 192)
        Dim red As Color = System.Drawing.Color.FromArgb(255, 255, 192, 192)

        With Me

            If ._lunSel Then
                ._lblLun.BackColor = yellow
            Else
                ._lblLun.BackColor = darkGray
            End If

            If ._marSel Then
                ._lblMar.BackColor = yellow
            Else
                ._lblMar.BackColor = darkGray
            End If

            If ._merSel Then
                ._lblMer.BackColor = yellow
            Else
                ._lblMer.BackColor = darkGray
            End If

            If ._gioSel Then
                ._lblGio.BackColor = yellow
            Else
                ._lblGio.BackColor = darkGray
            End If

            If ._venSel Then
                ._lblVen.BackColor = yellow
            Else
                ._lblVen.BackColor = darkGray
            End If

            If ._sabSel Then
                ._lblSab.BackColor = yellow
            Else
                ._lblSab.BackColor = darkGray
            End If

            If ._domSel Then
                ._lblDom.BackColor = red
            Else
                ._lblDom.BackColor = darkGray
            End If

            Me._txtGiorni.Text = Me._numGiorni.ToString
            ' Every repaint, including a weekday click, resets the picker to _dataFine, which only
            ' GetBoundleByCode changes.
            Me._dtpDataFine.Value = Me._dataFine

            ' The day-count controls are enabled only in mode 2 and the date picker only in mode
            ' 3. Mode 1 disables both.
            Select Case Me._modalitaFine
                Case 1
                    ._lblPermanente.BackColor = green
                    ._lblPerGiorni.BackColor = darkGray
                    ._lblFinoAl.BackColor = darkGray
                    ._btnMeno.Enabled = False
                    ._btnPiu.Enabled = False
                    ._txtGiorni.Enabled = False
                    ._dtpDataFine.Enabled = False
                Case 2
                    ._lblPermanente.BackColor = darkGray
                    ._lblPerGiorni.BackColor = green
                    ._lblFinoAl.BackColor = darkGray
                    ._btnMeno.Enabled = True
                    ._btnPiu.Enabled = True
                    ._txtGiorni.Enabled = True
                    ._dtpDataFine.Enabled = False
                Case 3
                    ._lblPermanente.BackColor = darkGray
                    ._lblPerGiorni.BackColor = darkGray
                    ._lblFinoAl.BackColor = green
                    ._btnMeno.Enabled = False
                    ._btnPiu.Enabled = False
                    ._txtGiorni.Enabled = False
                    ._dtpDataFine.Enabled = True
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Returns True as soon as one stored value differs from the form, and False when every check
    ''' passes or no row exists. It opens its own connection and reads the same procedure as
    ''' GetBoundleByCode.
    ''' </summary>
    Private Function CheckSomeFieldIsNotEquals() As Boolean

        Dim conn As SqlClient.SqlConnection
        Dim sqlCommand As SqlClient.SqlCommand = Nothing
        conn = Nothing

        Try

            ' conn was just set to Nothing, so a new connection is always created here.
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = CNS(0)
            conn.Open()
            sqlCommand = conn.CreateCommand()

            With sqlCommand
                .CommandText = "SP_SELECT_BOUNDED_BY_CODE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(sqlCommand, "@code", ParameterDirection.Input, _codBoundle, SqlDbType.NChar, 16)
            End With

            Dim dataInizio As Date = Now
            Dim dataFine As Date = Now
            Dim deltaDate As Long = 0

            Dim rdr As SqlClient.SqlDataReader
            rdr = sqlCommand.ExecuteReader()

            With rdr

                Do While .Read()

                    ' Each date is built from separate year, month and day columns, each converted
                    ' through its text form.
                    dataInizio = New Date(CInt(.Item("YYINIZIO").ToString), CInt(.Item("MMINIZIO").ToString), CInt(.Item("GGINIZIO").ToString))
                    dataFine = New Date(CInt(.Item("YYFINE").ToString), CInt(.Item("MMFINE").ToString), CInt(.Item("GGFINE").ToString))

                    ' The picker value is compared with the stored end date in every mode, not
                    ' only mode 3.
                    If Date.Compare(Me._dtpDataFine.Value, dataFine) <> 0 Then
                        .Close()
                        Return True
                    End If

                    If Me._lunSel <> Boolean.Parse(.Item("LUN").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._marSel <> Boolean.Parse(.Item("MAR").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._merSel <> Boolean.Parse(.Item("MER").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._gioSel <> Boolean.Parse(.Item("GIO").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._venSel <> Boolean.Parse(.Item("VEN").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._sabSel <> Boolean.Parse(.Item("SAB").ToString) Then
                        .Close()
                        Return True
                    End If

                    If Me._domSel <> Boolean.Parse(.Item("DOM").ToString) Then
                        .Close()
                        Return True
                    End If

                    ' Only the permanent state is compared here: a stored PERPETUA must match mode
                    ' 1, and a non-permanent row must match mode 2 or 3.
                    If Boolean.Parse(.Item("PERPETUA").ToString) And (Me._modalitaFine <> 1) Then
                        .Close()
                        Return True
                    ElseIf Not Boolean.Parse(.Item("PERPETUA").ToString) And (Me._modalitaFine = 1) Then
                        .Close()
                        Return True
                    End If

                    ' The stored span in days, compared with the day count in mode 2 only. Start on
                    ' the 1st and end on the 11th gives 10.
                    deltaDate = DateDiff(DateInterval.Day, dataInizio, dataFine)

                    ' For example, mode 2 with 10 days matches a row stored from the 1st to the
                    ' 11th, while 9 days would return True.
                    If Me._modalitaFine = 2 And deltaDate <> Me._numGiorni Then
                        .Close()
                        Return True
                    End If

                Loop
            End With
            rdr.Close()
            ' Reached when no check returned early, including when the procedure returned no rows.
            Return False
        Catch ex As Exception
            ' The error goes back to the Closing handler, which reports it and does not cancel the
            ' close.
            Throw ex
        Finally
            ' Runs on every path, including each early Return inside the loop, so the connection
            ' is always released.
            KillConn(conn)
        End Try

    End Function

    ''' <summary>
    ''' Loads the stored bundle of _codBoundle into the fields that AggiornaForm paints: weekdays,
    ''' end date, span in days, and mode 1 when permanent (otherwise 3, until the stored date).
    ''' A code with no stored row leaves the defaults.
    ''' </summary>
    Private Sub GetBoundleByCode()

        Dim conn As SqlClient.SqlConnection = Nothing
        Dim sqlCommand As SqlClient.SqlCommand = Nothing

        Try

            conn = New SqlClient.SqlConnection
            conn.ConnectionString = CNS(0)
            conn.Open()
            sqlCommand = conn.CreateCommand()

            With sqlCommand
                .CommandText = "SP_SELECT_BOUNDED_BY_CODE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(sqlCommand, "@code", ParameterDirection.Input, _codBoundle, SqlDbType.NChar, 16)
            End With

            Dim rdr As SqlClient.SqlDataReader = sqlCommand.ExecuteReader()
            With rdr
                If .Read() Then
                    Dim dataInizio As Date = New Date(CInt(.Item("YYINIZIO").ToString), CInt(.Item("MMINIZIO").ToString), CInt(.Item("GGINIZIO").ToString))
                    Me._dataFine = New Date(CInt(.Item("YYFINE").ToString), CInt(.Item("MMFINE").ToString), CInt(.Item("GGFINE").ToString))
                    ' The day count is the stored span. For example, 1 Jan to 31 Jan gives 30.
                    Me._numGiorni = CInt(DateDiff(DateInterval.Day, dataInizio, Me._dataFine))
                    Me._lunSel = Boolean.Parse(.Item("LUN").ToString)
                    Me._marSel = Boolean.Parse(.Item("MAR").ToString)
                    Me._merSel = Boolean.Parse(.Item("MER").ToString)
                    Me._gioSel = Boolean.Parse(.Item("GIO").ToString)
                    Me._venSel = Boolean.Parse(.Item("VEN").ToString)
                    Me._sabSel = Boolean.Parse(.Item("SAB").ToString)
                    Me._domSel = Boolean.Parse(.Item("DOM").ToString)
                    ' Mode 2 is never restored on load: a non-permanent bundle always opens in
                    ' mode 3 with its stored end date.
                    Me._modalitaFine = IIf(Boolean.Parse(.Item("PERPETUA").ToString), 1, 3)
                End If
                .Close()
            End With

        Catch ex As Exception
            ' The error goes back to the constructor's handler, which reports it; the form still
            ' builds with whatever fields were set before the failure.
            Throw ex
        Finally
            KillConn(conn)
        End Try

    End Sub

    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try
            ' UpdateBounded runs before Close. If it throws, the catch reports the error and the
            ' form stays open. On success, Close triggers the Closing check, which re-reads the
            ' row just written.
            Me.UpdateBounded()
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub UpdateBounded()

        Dim sqlCommand As SqlClient.SqlCommand
        Dim conn As SqlClient.SqlConnection = Nothing
        sqlCommand = Nothing

        Try

            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = CNS(0)
            conn.Open()
            sqlCommand = conn.CreateCommand()

            ' The end date depends on the current mode; see GetDataFine.
            Dim dataFine As Date = Me.GetDataFine

            With sqlCommand
                .CommandText = "SP_UPDATE_BOUNDED"
                .CommandType = CommandType.StoredProcedure
                AddParameter(sqlCommand, "@code", ParameterDirection.Input, Me._codBoundle, SqlDbType.NChar, 16)
                ' Each date is sent as three parts: day and month as TinyInt, year as SmallInt.
                AddParameter(sqlCommand, "@gginizio", ParameterDirection.Input, Date.Now.Day, SqlDbType.TinyInt, 0)
                AddParameter(sqlCommand, "@mminizio", ParameterDirection.Input, Date.Now.Month, SqlDbType.TinyInt, 0)
                AddParameter(sqlCommand, "@yyinizio", ParameterDirection.Input, Date.Now.Year, SqlDbType.SmallInt, 0)
                AddParameter(sqlCommand, "@ggfine", ParameterDirection.Input, dataFine.Day, SqlDbType.TinyInt, 0)
                AddParameter(sqlCommand, "@mmfine", ParameterDirection.Input, dataFine.Month, SqlDbType.TinyInt, 0)
                AddParameter(sqlCommand, "@yyfine", ParameterDirection.Input, dataFine.Year, SqlDbType.SmallInt, 0)

                ' @perpetua is True only in mode 1. Modes 2 and 3 are stored alike and differ only
                ' by their end date.
                If Me._modalitaFine = 1 Then
                    AddParameter(sqlCommand, "@perpetua", ParameterDirection.Input, True, SqlDbType.Bit, 1)
                Else
                    AddParameter(sqlCommand, "@perpetua", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                End If
                AddParameter(sqlCommand, "@lun", ParameterDirection.Input, Me._lunSel, SqlDbType.Bit, 1)
                AddParameter(sqlCommand, "@mar", ParameterDirection.Input, Me._marSel, SqlDbType.Bit, 1)
                AddParameter(sqlCommand, "@mer", ParameterDirection.Input, Me._merSel, SqlDbType.Bit, 1)
                AddParameter(sqlCommand, "@gio", ParameterDirection.Input, Me._gioSel, SqlDbType.Bit, 1)
                AddParameter(sqlCommand, "@ven", ParameterDirection.Input, Me._venSel, SqlDbType.Bit, 1)
                AddParameter(sqlCommand, "@sab", ParameterDirection.Input, Me._sabSel, SqlDbType.Bit, 1)
                AddParameter(sqlCommand, "@dom", ParameterDirection.Input, Me._domSel, SqlDbType.Bit, 1)
                AddParameter(sqlCommand, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Throw ex
        Finally
            KillConn(conn)
        End Try

    End Sub

    ''' <summary>
    ''' Works out the end date to save from the mode. Mode 1 gives today, mode 2 gives today plus
    ''' _numGiorni (for example, the 10th plus 5 gives the 15th), and mode 3 gives the picker value.
    ''' Any other mode leaves the default Date value.
    ''' </summary>
    Private Function GetDataFine() As Date
        Dim dataFine As Date = Nothing
        Select Case Me._modalitaFine
            Case 1
                ' A permanent bundle still stores an end date, namely today.
                dataFine = Date.Now
                Exit Select
            Case 2
                dataFine = DateAdd(DateInterval.Day, Me._numGiorni, Date.Now)
                Exit Select
            Case 3
                dataFine = Me._dtpDataFine.Value
                Exit Select
        End Select
        Return dataFine
    End Function
End Class
