' A Windows Forms window for a cash device: it sizes and places itself, optionally as an MDI
' child, builds a rescaling helper, stores the mode and amount passed in, and then calls
' INIZIALIZZA. Five handlers receive events from _ClassCashGuard: status, error, cash level, level
' warning and cash session. Each one raises a shared counter that wraps after 32000, adds
' formatted lines to _lsbEVENTI and scrolls to the newest line. Status events also update the paid
' amount and a coloured state label. When the form closes, the rescaler is disposed and the five
' handlers are detached. Each method catches its own exceptions and reports them through Msg.Err
' with TraceErr.
Partial Public Class B066_DispositivoCashGuard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are declared WithEvents so that handlers can bind to their events with Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents _txtAmountDue As System.Windows.Forms.TextBox
    Public WithEvents _btnAmountDue As System.Windows.Forms.Button
    Public WithEvents _btnAskPayout As System.Windows.Forms.Button
    Public WithEvents _btnPayout As System.Windows.Forms.Button
    Public WithEvents _txtDispensaVerifica As System.Windows.Forms.TextBox
    Public WithEvents _txtPayoutAmountDispense As System.Windows.Forms.TextBox
    Public WithEvents _txtDispensa As System.Windows.Forms.TextBox
    Public WithEvents _txtPayoutAmountDeposit As System.Windows.Forms.TextBox
    Public WithEvents _btnDispensa As System.Windows.Forms.Button
    Public WithEvents _btnDeposita As System.Windows.Forms.Button
    Public WithEvents _lblDeposita As System.Windows.Forms.Label
    Public WithEvents _lblDispensa As System.Windows.Forms.Label

#Region "Variabili Classe"

    ''' <summary>
    ''' These offsets are added to the title height and border width passed to the rescaler. The
    ''' constructor resets them to zero when there is no MDI container, so a standalone window gets
    ''' no extra offset.
    ''' </summary>
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Both fields start at zero. _modalita is replaced by the constructor argument just before
    ''' INIZIALIZZA runs.
    ''' </summary>
    Dim _modalita As Integer = 0
    Dim _operazioneInCorso As Integer = 0

    ''' <summary>
    ''' This comes from the constructor and is assigned before INIZIALIZZA, so that method can read
    ''' it.
    ''' </summary>
    Dim _importoPagamentoErogazione As Integer = 0

#End Region

#Region "Properties"

    Dim _AUTOCLOSE_ON_SUCCESS As Boolean = False

    Dim _ammontarePagato As Integer = 0
    ''' <summary>
    ''' The amount is kept as an integer of hundredths. The setter also refreshes _lblDEPOSITO by
    ''' passing value / 100 to stdFRM. VB's "/" yields a Double, so 1250 is passed as 12.5 and is
    ''' not truncated to 12.
    ''' </summary>
    Public Property AmmontarePagato() As Integer
        Get
            Return _ammontarePagato
        End Get
        Set(ByVal value As Integer)
            _ammontarePagato = value
            _lblDEPOSITO.Text = stdFRM(value / 100)
        End Set
    End Property

#End Region

#Region "Funzioni Base"

    ''' <summary>
    ''' The order of steps matters: InitializeComponent must create the controls before anything
    ''' touches them, and the mode and amount are stored before INIZIALIZZA. Exceptions are reported
    ''' and not rethrown, so the caller can still receive a partly initialised form.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal modalita As Integer, ByVal importoPagamentoErogazione As Integer)

        Try

            'This call is required by the Windows Form Designer.
            InitializeComponent()
            'Add any initialization after the InitializeComponent() call.

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

#Region "PARAMETRI DA PERSONALIZZARE"

            ' The design size of the form. It sets the window size and is also passed to the
            ' rescaler as the reference form size.
            Dim WIDTH_FORM As Integer = 903
            Dim HEIGHT_FORM As Integer = 758

#End Region

            ' *** CORREZIONE POSIZIONE FORM AL CENTRO ***
            Dim POSIZIONE_X As Integer = ((1024 - WIDTH_FORM) / 2)
            ' These values centre the form on a 1024x768 area. For X, (1024 - 903) / 2 = 60.5, and
            ' VB rounds it half to even when assigning to Integer, giving 60. For Y, (768 - 758) /
            ' 2 = 5.
            Dim POSIZIONE_Y As Integer = ((768 - HEIGHT_FORM) / 2)

            With Me

                .Width = WIDTH_FORM
                .Height = HEIGHT_FORM

                ' Only the font size is changed to 8.25 points; the current family and style are
                ' kept. This happens before the rescaler is built.
                .Font = New Font(.Font.FontFamily, 8.25, .Font.Style)
                ' Inside an MDI container the form sits at the parent's top-left corner. Without
                ' one it takes the centred position computed above.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(POSIZIONE_X, POSIZIONE_Y)
                End If

                'Reference the parent form
                If Not IsNothing(._contenitoreMDI) Then
                    ' Setting MdiParent makes the form a child window of the container.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' *** POSIZIONAMENTO FORM ***
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' The rescaler gets this form, the 1024x768 reference size, the global scaling values
            ' plus the MDI offsets, and the design width and height.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW _
                                                        , _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, WIDTH_FORM, HEIGHT_FORM)

            ' *****************************************************************************************
            ' CARICAMENTO PALETTE COLORI 
            ' *****************************************************************************************
            CaricaImmagini()
            CaricaTesti()

            ' *****************************************************************************************
            ' CARICAMENTO CONFIGURAZIONI 
            ' *****************************************************************************************

            ' MODALITA VISUALIZZAZIONE DEBUG ON/OFF
            If _VG_errMode = 144 Then
            End If

            ' These values are stored only after layout and the rescaler are set up. They come
            ' immediately before the repaint and INIZIALIZZA.
            _modalita = modalita
            _importoPagamentoErogazione = importoPagamentoErogazione

            ' Repaints the form before INIZIALIZZA runs.
            Me.Refresh()

            INIZIALIZZA()

        Catch ex As Exception
            ' The error is shown and the constructor returns normally.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

            With Me

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Eventi API"

    ''' <summary>
    ''' Closing the form raises Closing and then FormClosed, which performs the cleanup below.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Cleanup runs in a set order: dispose the rescaler, detach the device events, then ask for a
    ''' GC cleanup. An exception in an earlier step skips the steps after it.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            _CLSrescaleForm.Dispose()

            _CLSrescaleForm = Nothing

            If _ClassCashGuard IsNot Nothing Then
                ' AddressOf must name the same methods that were attached. Once detached, the
                ' device object no longer calls handlers on a closed form.
                RemoveHandler _ClassCashGuard.CGStatusEvent, AddressOf oCashGuard_CGStatusEvent
                RemoveHandler _ClassCashGuard.CGErrorEvent, AddressOf oCashGuard_CGErrorEvent
                RemoveHandler _ClassCashGuard.CGCashLevelEvent, AddressOf oCashGuard_CGCashLevelEvent
                RemoveHandler _ClassCashGuard.CGLevelWarningEvent, AddressOf oCashGuard_CGLevelWarningEvent
                RemoveHandler _ClassCashGuard.CGCashSessionEvent, AddressOf oCashGuard_CGCashSessionEvent
            End If

            ' A False result from Clean_GC is turned into an exception so that it is reported
            ' through the same Msg.Err path.
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Eventi APP"

    ''' <summary>
    ''' This handles a device status event. It logs a line, passes the amount to AmmontarePagato and
    ''' updates the state label.
    ''' </summary>
    Private Sub oCashGuard_CGStatusEvent(ByVal amount As Integer, ByVal status As Short, ByVal mode As Short)
        Try

            Dim _STRINGA As String = ""

            ' The counter is shared by all five event handlers, so IDs run in arrival order across
            ' event types. When it reaches 32001 it is reset to 1, so after 32000 comes 1 and the
            ' "00000" prefix always stays five digits.
            _ClassCashGuard_IDEvento = _ClassCashGuard_IDEvento + 1
            If _ClassCashGuard_IDEvento = 32001 Then _ClassCashGuard_IDEvento = 1

            _STRINGA = Format(_ClassCashGuard_IDEvento, "00000") & " | STATUS EVENT     | Amount = " & amount.ToString & " , Status = " & status.ToString & " , Mode = " & mode.ToString

            ' The amount goes through the property, so the deposit label is refreshed at the same
            ' time.
            AmmontarePagato = amount
            _lsbEVENTI.Items.Add(Format(_STRINGA, ""))
            ' Selecting the last item scrolls the list so the newest event is visible.
            _lsbEVENTI.SelectedIndex = _lsbEVENTI.Items.Count - 1

            ' The login flag takes precedence. While it is False, the label shows "NON LOGGATO"
            ' whatever the status value is.
            If _ClassCashGuard_Loggato = False Then
                _lblSTATO.Text = "NON LOGGATO"
                _lblSTATO.BackColor = Color.Silver
                _lblSTATO.ForeColor = Color.White
            Else
                ' Status codes 0 to 3 each set a text and a colour pair. Any other value leaves
                ' the label as it was.
                Select Case status
                    Case 0
                        _lblSTATO.Text = "PAGAMENTO ABILITATO"
                        _lblSTATO.BackColor = Color.Lime
                        _lblSTATO.ForeColor = Color.Black
                    Case 1
                        _lblSTATO.Text = "OCCUPATO"
                        _lblSTATO.BackColor = Color.Yellow
                        _lblSTATO.ForeColor = Color.Black
                    Case 2
                        _lblSTATO.Text = "ERRORE"
                        _lblSTATO.BackColor = Color.Red
                        _lblSTATO.ForeColor = Color.White
                    Case 3
                        _lblSTATO.Text = "PAGAMENTO DISABILITATO"
                        _lblSTATO.BackColor = Color.Orange
                        _lblSTATO.ForeColor = Color.Black
                End Select
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This adds one line per device error.
    ''' </summary>
    Private Sub oCashGuard_CGErrorEvent(ByVal errorCode As Integer, ByVal errorText As String, ByVal extInfo As String)
        Try

            Dim _STRINGA As String = ""

            _ClassCashGuard_IDEvento = _ClassCashGuard_IDEvento + 1
            If _ClassCashGuard_IDEvento = 32001 Then _ClassCashGuard_IDEvento = 1

            ' If errorText or extInfo is Nothing, ToString throws and no line is added. The
            ' exception is reported by the Catch instead.
            _STRINGA = Format(_ClassCashGuard_IDEvento, "00000") & " | ERROR EVENT      | ErrorCode = " & errorCode.ToString & " , ErrorText = " & errorText.ToString & " , AddInfo = " & extInfo.ToString

            _lsbEVENTI.Items.Add(Format(_STRINGA, ""))
            _lsbEVENTI.SelectedIndex = _lsbEVENTI.Items.Count - 1

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This adds one line for each cash level report, giving the denomination and count.
    ''' </summary>
    Private Sub oCashGuard_CGCashLevelEvent(ByVal denomination As Integer, ByVal numberOf As Short, ByVal extInfo As String)
        Try

            Dim _STRINGA As String = ""

            _ClassCashGuard_IDEvento = _ClassCashGuard_IDEvento + 1
            If _ClassCashGuard_IDEvento = 32001 Then _ClassCashGuard_IDEvento = 1

            _STRINGA = Format(_ClassCashGuard_IDEvento, "00000") & " | CASH LEVEL EVENT | Denomination = " & denomination.ToString & " , NumberOf = " & numberOf.ToString & " , AddInfo = " & extInfo.ToString

            _lsbEVENTI.Items.Add(Format(_STRINGA, ""))
            _lsbEVENTI.SelectedIndex = _lsbEVENTI.Items.Count - 1

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A warning produces three list lines. All three share one ID because the counter is raised
    ''' only once.
    ''' </summary>
    Private Sub oCashGuard_CGLevelWarningEvent(ByVal warningType As Short, ByVal denomination As Integer, ByVal numberOf As Short, ByVal typeString As String, ByVal denominationString As String, ByVal warningMessage As String, ByVal extInfo As String)
        Try

            Dim _STRINGA As String = ""

            _ClassCashGuard_IDEvento = _ClassCashGuard_IDEvento + 1
            If _ClassCashGuard_IDEvento = 32001 Then _ClassCashGuard_IDEvento = 1

            _STRINGA = Format(_ClassCashGuard_IDEvento, "00000") & " | LEVEL WARNING EVENT | WarningType = " & warningType.ToString & " , Denomination = " & denomination.ToString & " , NumberOf = " & numberOf.ToString
            _lsbEVENTI.Items.Add(Format(_STRINGA, ""))
            _lsbEVENTI.SelectedIndex = _lsbEVENTI.Items.Count - 1

            ' The padded "\_>" column marks this line as a continuation of the warning above.
            _STRINGA = Format(_ClassCashGuard_IDEvento, "00000") & " |                 \_> | TypeString = " & typeString.ToString & " , DenominationString = " & denominationString.ToString
            _lsbEVENTI.Items.Add(Format(_STRINGA, ""))
            _lsbEVENTI.SelectedIndex = _lsbEVENTI.Items.Count - 1

            _STRINGA = Format(_ClassCashGuard_IDEvento, "00000") & " |                 \_> | WarningMessage = " & warningMessage.ToString & " , ExtInfo = " & extInfo.ToString
            _lsbEVENTI.Items.Add(Format(_STRINGA, ""))
            _lsbEVENTI.SelectedIndex = _lsbEVENTI.Items.Count - 1

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This adds one line for each cash session event, showing its type, amount and extra info.
    ''' </summary>
    Private Sub oCashGuard_CGCashSessionEvent(ByVal infoType As Short, ByVal amount As Integer, ByVal extInfo As String)
        Try

            Dim _STRINGA As String = ""

            _ClassCashGuard_IDEvento = _ClassCashGuard_IDEvento + 1
            If _ClassCashGuard_IDEvento = 32001 Then _ClassCashGuard_IDEvento = 1

            _STRINGA = Format(_ClassCashGuard_IDEvento, "00000") & " | CASH SESSION EVENT | InfoType = " & infoType.ToString & " , Amount = " & amount.ToString & " , AddInfo = " & extInfo.ToString

            _lsbEVENTI.Items.Add(Format(_STRINGA, ""))
            _lsbEVENTI.SelectedIndex = _lsbEVENTI.Items.Count - 1

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This clears both command response labels and the whole event list in one call.
    ''' </summary>
    Private Sub _ClearRisposteEventi()
        Try
            _lblRispostaCodiceCMD.Text = ""
            _lblRispostaTestoCMD.Text = ""
            _lsbEVENTI.Items.Clear()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This clears only the two response labels; the event list is left as it is.
    ''' </summary>
    Private Sub _btnCancellaRispostaCMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancellaRispostaCMD.Click
        Try
            _lblRispostaCodiceCMD.Text = ""
            _lblRispostaTestoCMD.Text = ""
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnCancellaListaEventi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancellaListaEventi.Click
        Try
            ' The list is cleared only when a sender is supplied. Calling this directly with
            ' Nothing does nothing.
            If Not IsNothing(sender) Then
                _lsbEVENTI.Items.Clear()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


#End Region

End Class
