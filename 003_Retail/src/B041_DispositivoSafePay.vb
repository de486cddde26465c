' Drives an operator panel for a cash-handling device: each button calls a device routine (cash
' count, cover opening, cassette state, note transfer, deposit fetch or return, check) and shows
' the raw result in hexadecimal in _lblERR. Withdrawal, payout and change actions first read the
' cash count into _lblOUTPUT, then pass that text to a modal B042_DispositivoSafePayChange dialog,
' but only when _VG_SafePay_state is true and _VG_SafePay_diagnostic equals 3. A panic sequence
' appears once the operator pushes a track bar above 3500 while a timer keeps lowering it. It
' parses the cash count into the DettaglioDeposito table and emits every counted unit one at a
' time. The constructor sizes, centres and attaches the form and creates the rescaler, and
' FormClosed disposes of that rescaler.
Option Explicit On

Imports System.ComponentModel
Imports Retail.DISPOSITIVO_SafePay
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.Math
Imports Retail.ApertoChiudo


Public Class B041_DispositivoSafePay

    ''' <summary>
    ''' Created at the end of the constructor and disposed of in Me_FormClosed, so it lives exactly
    ''' as long as the open form.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

#Region "Property generiche"
    Private Const NOMEFORM As String = "B041_DispositivoSafePay"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' Design-time size, used for the window size in the constructor and also passed to the
    ''' rescaler as the reference layout size.
    ''' </summary>
    Private Const _formWidth As Integer = 672
    Private Const _formHeight As Integer = 456
    Private Const _titleBar As String = "GESTIONE Dispositivo SafePay..."
    Dim _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Dim _chiamante As Object = Nothing
    Dim _offsetMDIX As Decimal = Nothing
    Dim _offsetMDIY As Decimal = Nothing
#End Region

#Region "Collegamento al chiamante e al Form MDI"
    Public Sub New(ByVal chiamante As Object,
                   ByVal contenitoreMDI As System.Windows.Forms.Form,
                   ByVal offsetMDIX As Decimal,
                   ByVal offsetMDIY As Decimal)

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            Me.InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = _formWidth
                .Height = _formHeight

                ' Fixes the base font at 8.25 pt while keeping the family and style, so the
                ' rescaler always starts from the same font size.
                Dim fsize1 As Decimal = 8.25
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(fsize1), .Font.Style)

                ' Centres the form on a 1024x768 reference screen; with the 672x456 size this
                ' gives (176, 156).
                .Location = New Point((1024 - .Width) / 2, (768 - .Height) / 2)

                ' The form becomes an MDI child only when a container is supplied.
                If Not IsNothing(._contenitoreMDI) Then
                    ' 20160806
                    ' test sul pannello come MDI Child (so che vale solo se 
                    ' _contenitoreMDI è un MDI Parent
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container there is no MDI frame to offset from, so the title-bar
                    ' and border offsets passed to the rescaler below use zero.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' The rescaler gets the 1024x768 reference resolution, the title height and border
            ' width plus the MDI offsets, the font and anti-overflow settings, and the design
            ' size.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts,
                                  _VG_SCALING_antisbordo,
                                  _formWidth,
                                  _formHeight)

            CaricaImmagini()

            CaricaTesti()
            ' The output and error labels are shown only in the debug and test-error modes.
            If _VG_errMode = enErrorMode.eM_Debug Or _VG_errMode = enErrorMode.eM_TestErrori Then
                _lblOUTPUT.Visible = True
                _lblERR.Visible = True
            End If
            AGGIORNA_DATI()

            ' Button visibility follows the user's permission flags. The change, deposit-return
            ' and other diagnostic buttons are not gated here.
            _btnUSCITACONTANTE.Visible = _permessi.SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE
            _btnPRELIEVOSafePay.Visible = _permessi.SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO
            _btnCARICOSafePay.Visible = _permessi.SAFEPAY_FORM_FUNZIONI_TASTO_CARICO
            _btn_CCC_SetCassetteState.Visible = _permessi.SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region "Caricamento Immagini"
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region "Eventi della Form"
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _titleBar
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The rescaler is disposed of and released before the forced collection, so it can be
            ' reclaimed by that same collection.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False result from Clean_GC becomes an exception, so it is reported through the
            ' same Msg.Err path as any other failure.
            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region "Eventi Interni"
    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region


#Region "metodi chiamabili dall'esterno"

    ''' <summary>
    ''' Lets outside code show a deposit total string; the text is displayed as given, with no
    ''' formatting.
    ''' </summary>
    Public WriteOnly Property StringaTotDep() As String
        Set(ByVal Value As String)
            _lbl_DepositAmount.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Each message is added at the top of the list, so the newest is always first.
    ''' </summary>
    Public WriteOnly Property Message() As String
        Set(ByVal Value As String)
            _lsbMsg.Items.Insert(0, Value)
            ' Keeps at most 16 entries: when the 17th arrives, the oldest (index 16) is removed,
            ' so inserting a message into a list of 16 leaves 16.
            If (_lsbMsg.Items.Count = 17) Then
                _lsbMsg.Items.RemoveAt(16)
            End If
        End Set
    End Property

    Public Sub AGGIORNA_DATI()
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Lets other code close the form through the same path as the close button, including its
    ''' error reporting.
    ''' </summary>
    Public Sub CHIUSURA_REMOTA()
        Try
            _btnChiudi_Click(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Public WriteOnly Property DEBUG_TICK() As Boolean
        Set(ByVal Value As Boolean)
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Holds the change dialog while it is open and is reset to Nothing afterwards. The handlers
    ''' below refuse to open a second dialog while it is set.
    ''' </summary>
    Friend WithEvents _formDispositivoSafePayChange As B042_DispositivoSafePayChange
    ''' <summary>
    ''' Opens the change dialog with False and mode 4, after the same guard steps as the other
    ''' cash-count handlers.
    ''' </summary>
    Private Sub _btnCambioMoneta_Click(sender As Object, e As EventArgs) Handles _btnCambioMoneta.Click
        Try
            ' The count is read first, even if the handler then exits. The label text is the data
            ' handed to the dialog.
            _lblOUTPUT.Text = SafePay_GetCashCount()
            If Not IsNothing(_formDispositivoSafePayChange) Then
                Exit Sub
            End If

            ' "---" marks a count that could not be read, so no dialog is opened.
            If _lblOUTPUT.Text = "---" Then
                Exit Sub
            End If

            ' Both conditions must hold; otherwise the handler skips the dialog and only refreshes
            ' the count label.
            If _VG_SafePay_state Then
                If _VG_SafePay_diagnostic = 3 Then
                    Me.SuspendLayout()
                    ' SuspendLayout and ResumeLayout bracket the modal ShowDialog, so this form
                    ' does no layout work while the dialog is up.
                    _formDispositivoSafePayChange = New B042_DispositivoSafePayChange(Me, Nothing, 0, 0, False, _lblOUTPUT.Text, 4)
                    _formDispositivoSafePayChange.ShowDialog(Me)
                    Me.ResumeLayout()
                End If
            End If
            ' Cleared on every path that reaches here, so the next click can open a new dialog.
            _formDispositivoSafePayChange = Nothing
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _btn_CCC_GetCashCount_Click(sender As Object, e As EventArgs) Handles _btn_CCC_GetCashCount.Click
        Try
            _lblOUTPUT.Text = SafePay_GetCashCount()

            If Not IsNothing(_formDispositivoSafePayChange) Then
                Exit Sub
            End If

            If _lblOUTPUT.Text = "---" Then
                Exit Sub
            End If


            If _VG_SafePay_state Then
                If _VG_SafePay_diagnostic = 3 Then
                    Me.SuspendLayout()
                    ' Same flow as the change button, but passes True and mode 0 to the dialog.
                    _formDispositivoSafePayChange = New B042_DispositivoSafePayChange(Me, Nothing, 0, 0, True, _lblOUTPUT.Text, 0)
                    _formDispositivoSafePayChange.ShowDialog(Me)
                    Me.ResumeLayout()
                End If
            End If
            _formDispositivoSafePayChange = Nothing
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _btn_CCC_OpenCover_Click(sender As Object, e As EventArgs) Handles _btn_CCC_OpenCover.Click
        Try
            Dim ris As Integer = 0
            ris = SafePay_OpenCover()
            ' Hex formats the integer result, so 255 shows as "FF" and 0 as "0".
            _lblERR.Text = Hex(ris)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try
    End Sub

    Private Sub _btn_CCC_SetCassetteState_Click(sender As Object, e As EventArgs) Handles _btn_CCC_SetCassetteState.Click
        Try
            ' The deposit session is ended before the cassette command and started again
            ' afterwards. The cassette call always runs between the two.
            SafePay_SP_EndDepositEND()
            Dim ris As Integer = 0
            ris = SafePay_SetCassetteState("0")
            _lblERR.Text = Hex(ris)
            ' Runs only if SetCassetteState did not throw; if it throws, the catch reports the
            ' error and the deposit session stays ended.
            SafePay_SP_BeginDepositSTART()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves three buttons. Nothing happens unless the operator confirms.
    ''' </summary>
    Private Sub _btn_CCC_NoteTransfer_Click(sender As Object, e As EventArgs) Handles _btn_CCC_NoteTransfer_DT0.Click, _btn_CCC_NoteTransfer_DTB.Click, _btn_CCC_NoteTransfer_DTW.Click
        Try
            If Not Msg.Question("Procedere al trasferimento?") Then
                Exit Sub
            End If
            Dim ris As Integer = 0
            ' Picks the second argument from the button name. A name outside the three cases
            ' leaves ris at 0, so the label shows "0".
            Select Case DirectCast(sender, Control).Name
                Case Is = "_btn_CCC_NoteTransfer_DT0"
                    ris = SafePay_NoteTransfer("0", "0 ")
                Case Is = "_btn_CCC_NoteTransfer_DTB"
                    ris = SafePay_NoteTransfer("0", "1 ")
                Case Is = "_btn_CCC_NoteTransfer_DTW"
                    ris = SafePay_NoteTransfer("0", "2 ")
            End Select
            _lblERR.Text = Hex(ris)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the withdrawal and payout buttons. They differ only in the mode passed to the
    ''' dialog.
    ''' </summary>
    Private Sub _btnEMISSIONI_Click(sender As Object, e As EventArgs) Handles _btnPRELIEVOSafePay.Click, _btnUSCITACONTANTE.Click
        Try
            _lblOUTPUT.Text = SafePay_GetCashCount()

            If Not IsNothing(_formDispositivoSafePayChange) Then
                Exit Sub
            End If

            If _lblOUTPUT.Text = "---" Then
                Exit Sub
            End If
            ' Defaults to 2 and switches to 3 only for the payout button, as the inline note
            ' describes.
            Dim ricavoStato As Byte = 2 '2 PRELIEVO, 3 USCITA
            If DirectCast(sender, Control).Name = "_btnUSCITACONTANTE" Then
                ricavoStato = 3
            End If

            If _VG_SafePay_state Then
                If _VG_SafePay_diagnostic = 3 Then
                    Me.SuspendLayout()
                    ' The third argument is False here, as in the change handler, unlike the
                    ' cash-count handler, which passes True.
                    _formDispositivoSafePayChange = New B042_DispositivoSafePayChange(Me, Nothing, 0, 0, False, _lblOUTPUT.Text, ricavoStato)
                    _formDispositivoSafePayChange.ShowDialog(Me)
                    Me.ResumeLayout()
                End If
            End If
            _formDispositivoSafePayChange = Nothing
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the two deposit buttons. The mode byte sent to the device is 2 by default and 3
    ''' for the cash-in button.
    ''' </summary>
    Private Sub _btnDEPOSITI_Click(sender As Object, e As EventArgs) Handles _btnCARICOSafePay.Click, _btnINGRESSOCONTANTE.Click
        Try
            Dim ris As Integer
            Dim whichIsIt As String = "2" 'modalità connessione 2 (default) oppure 3 ENTRATA CONTANTE
            If DirectCast(sender, Control).Name = "_btnINGRESSOCONTANTE" Then whichIsIt = "3"

            ' CByte turns "2" or "3" into the byte values 2 and 3.
            ris = SafePay_SP_GetDepositFIXED(CByte(whichIsIt))
            ' After fetching the deposit, the session is ended and a new one begun, whatever the
            ' result.
            SafePay_SP_EndDepositEND()
            SafePay_SP_BeginDepositSTART()

            _lblERR.Text = Hex(ris)
            ' Only 0 counts as success. Any other value is shown to the operator in hexadecimal.
            If ris = 0 Then
                Msg.Info("Deposito riuscito")
            Else
                Msg.Info("Errore " & Hex(ris))
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Keypad whose events feed the two buffers below: the confirmed value and a cancel flag.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    ''' <summary>
    ''' Keeps only the confirmed value. The percentage and single-item flags are ignored.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, _
                                      ByVal inPercentuale As Boolean, _
                                      ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato

        Try
            _bufferTastierino = valore
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, _
                                           ByVal inPercentuale As Boolean, _
                                           ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato

        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Records that the operator cancelled input. Nothing here clears the flag again.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Returns the deposit only when its amount is positive and the operator confirms.
    ''' </summary>
    Private Sub _btn_RESTITUISCI_DEPOSITO_Click(sender As Object, e As EventArgs) Handles _btn_RESTITUISCI_DEPOSITO.Click
        Try
            Dim bufferDeposito As Decimal = SafePay_DEPOSITO()
            ' Zero or negative means nothing is held, so no question is shown.
            If bufferDeposito <= 0 Then Exit Sub
            If Msg.Question("Restituire il deposito inserito?") Then
                Dim ris As Integer = SafePay_RESTITUISCI_DEPOSITO()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub _btnCHECK_CALL_Click(sender As Object, e As EventArgs) Handles _btnCHECK_CALL.Click

        ' Shows the error label even outside the debug modes, so the check result is always
        ' visible.
        _lblERR.Visible = True
        Try
            _lblERR.Visible = True
            _lblERR.Text = Hex(SafePay_Check())
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Each tick lowers the track bar by 10, floored at 0, so the operator must keep pushing it up
    ''' to reach the panic threshold.
    ''' </summary>
    Private Sub _timerPANIC_Tick(sender As Object, e As EventArgs) Handles _timerPANIC.Tick
        Try
            If _trackBarPANIC.Value > 0 Then
                ' The floor matters near zero: a value of 7 would become -3, which is clamped to
                ' 0.
                Dim buffer As Integer = _trackBarPANIC.Value - 10
                If buffer < 0 Then buffer = 0
                _trackBarPANIC.Value = buffer
            End If
            ' The panic button appears only above 3500 and hides once the sequence starts. From
            ' 3600 it takes ten ticks to drop back to 3500.
            _btnPANIC_MODE.Visible = _trackBarPANIC.Value > 3500 And PANIC_MODE_ATTIVATO = False
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Swaps yellow and black between background and text on each tick, making the panic button
    ''' flash.
    ''' </summary>
    Private Sub _timerFLASH_Tick(sender As Object, e As EventArgs) Handles _timerFLASH.Tick
        Try
            If _btnPANIC_MODE.BackColor = Color.Yellow Then
                _btnPANIC_MODE.BackColor = Color.Black
                _btnPANIC_MODE.ForeColor = Color.Yellow
            Else
                _btnPANIC_MODE.BackColor = Color.Yellow
                _btnPANIC_MODE.ForeColor = Color.Black
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Set for the whole panic sequence. It hides the panic button through the tick handler and
    ''' blocks re-entry, because DoEvents inside the loop can deliver another click.
    ''' </summary>
    Private PANIC_MODE_ATTIVATO As Boolean = False
    Private Sub _btnPANIC_MODE_Click(sender As Object, e As EventArgs) Handles _btnPANIC_MODE.Click
        ' The guard comes before the Try, so a second click during the sequence cannot touch the
        ' UI.
        If PANIC_MODE_ATTIVATO Then Exit Sub
        PANIC_MODE_ATTIVATO = True
        _trackBarPANIC.Visible = False
        _progressBar.Visible = True
        _progressBar.Value = 0
        Try
            ' The cash count is read once. Every later parse uses this same text, so the number of
            ' units emitted is fixed here.
            _lblOUTPUT.Text = SafePay_GetCashCount()

            ' Exit Try skips the emissions but still reaches the cleanup lines after End Try,
            ' restoring the track bar and clearing the flag.
            If _lblOUTPUT.Text = "---" Then
                Exit Try
            End If
            ' Walks the 15 denominations from the smallest (index 0) to the largest (index 14).
            For index = 0 To 14
                ' Re-parses the same string on each pass, refilling the quantities before each
                ' denomination is processed.
                CARICO_QUANTITATIVO_TAGLI(_lblOUTPUT.Text)
                If _VG_SafePay_state Then
                    If _VG_SafePay_diagnostic = 3 Then
                        For indice = 1 To DettaglioDeposito(index).QuantitaTaglio
                            Message() = Now & " ------------------------------------------------------------"
                            Message() = "EMESSIONE " & indice & "/" & DettaglioDeposito(index).QuantitaTaglio & " DI " & DettaglioDeposito(index).Descrizione
                            ' Sends one flag per denomination, with 1 only at the current index.
                            ' For index 6, the seventh argument is 1 and all others are 0, with a
                            ' trailing 0 as the last argument.
                            Dim risultato As Integer = SafePay_EMETTI_Controllato(IIf(index = 0, 1, 0), IIf(index = 1, 1, 0), IIf(index = 2, 1, 0),
                                                                    IIf(index = 3, 1, 0), IIf(index = 4, 1, 0), IIf(index = 5, 1, 0),
                                                                    IIf(index = 6, 1, 0), IIf(index = 7, 1, 0), IIf(index = 8, 1, 0),
                                                                    IIf(index = 9, 1, 0), IIf(index = 10, 1, 0), IIf(index = 11, 1, 0),
                                                                    IIf(index = 12, 1, 0), IIf(index = 13, 1, 0), IIf(index = 14, 1, 0), 0)
                            ' After each emission the bar restarts from 1 and climbs one step
                            ' every 10 ms. This wait paces the emissions: with a Maximum of 100,
                            ' that is about one second per unit.
                            _progressBar.Value = 1
                            Dim valoreSuccessivo As Integer
                            Do
                                If _progressBar.Value > 0 And _progressBar.Value < _progressBar.Maximum Then
                                    valoreSuccessivo = _progressBar.Value + 1
                                    If valoreSuccessivo > _progressBar.Maximum Then
                                        valoreSuccessivo = _progressBar.Maximum
                                    End If
                                    _progressBar.Value = valoreSuccessivo
                                End If
                                _progressBar.Refresh()
                                ' DoEvents keeps the form repainting and responding during the
                                ' wait; this is why the re-entry flag is needed.
                                Application.DoEvents()
                                Thread.Sleep(10)
                            Loop While _progressBar.Value < _progressBar.Maximum
                            ' Reset to 0 between units, so the bar restarts from 1 on the next
                            ' emission.
                            _progressBar.Value = 0
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
        ' These lines run after any outcome (completion, "---" or an error), returning the panel
        ' to its idle state.
        _progressBar.Visible = False
        _trackBarPANIC.Value = 0
        _trackBarPANIC.Visible = True
        PANIC_MODE_ATTIVATO = False
    End Sub

    ''' <summary>
    ''' One denomination: its value in cents, the count taken from the device string, and a display
    ''' label used in the log messages.
    ''' </summary>
    Private Structure TaglioQta
        Public TaglioInCentesimi As Integer
        Public QuantitaTaglio As Integer
        Public Descrizione As String
    End Structure
    ''' <summary>
    ''' Indexes 0 to 14 follow the denomination order below, matching the flag positions passed to
    ''' SafePay_EMETTI_Controllato.
    ''' </summary>
    Dim DettaglioDeposito(14) As TaglioQta
    ''' <summary>
    ''' Fills the denomination table from a count string of value:quantity pairs. Quantities not
    ''' present in the string keep their earlier values.
    ''' </summary>
    Public Sub CARICO_QUANTITATIVO_TAGLI(ByVal stringTOTAL As String)
        Dim elencoTagli As String
        Dim elements As String()
        Dim selectedDT As String
        Try
            ' Values and labels are rewritten on every call, so the table is always complete
            ' before any quantity is parsed.
            DettaglioDeposito(0).TaglioInCentesimi = 1
            DettaglioDeposito(1).TaglioInCentesimi = 2
            DettaglioDeposito(2).TaglioInCentesimi = 5
            DettaglioDeposito(3).TaglioInCentesimi = 10
            DettaglioDeposito(4).TaglioInCentesimi = 20
            DettaglioDeposito(5).TaglioInCentesimi = 50
            DettaglioDeposito(6).TaglioInCentesimi = 100
            DettaglioDeposito(7).TaglioInCentesimi = 200
            DettaglioDeposito(8).TaglioInCentesimi = 500
            DettaglioDeposito(9).TaglioInCentesimi = 1000
            DettaglioDeposito(10).TaglioInCentesimi = 2000
            DettaglioDeposito(11).TaglioInCentesimi = 5000
            DettaglioDeposito(12).TaglioInCentesimi = 10000
            DettaglioDeposito(13).TaglioInCentesimi = 20000
            DettaglioDeposito(14).TaglioInCentesimi = 50000
            DettaglioDeposito(0).Descrizione = "1c"
            DettaglioDeposito(1).Descrizione = "2c"
            DettaglioDeposito(2).Descrizione = "5c"
            DettaglioDeposito(3).Descrizione = "10c"
            DettaglioDeposito(4).Descrizione = "20c"
            DettaglioDeposito(5).Descrizione = "50c"
            DettaglioDeposito(6).Descrizione = "1€"
            DettaglioDeposito(7).Descrizione = "2€"
            DettaglioDeposito(8).Descrizione = "5€"
            DettaglioDeposito(9).Descrizione = "10€"
            DettaglioDeposito(10).Descrizione = "20€"
            DettaglioDeposito(11).Descrizione = "50€"
            DettaglioDeposito(12).Descrizione = "100€"
            DettaglioDeposito(13).Descrizione = "200€"
            DettaglioDeposito(14).Descrizione = "500€"

            ' Colons and semicolons both become commas, turning "100:3;500:2" into "100,3,500,2".
            elencoTagli = stringTOTAL
            elencoTagli = Replace(elencoTagli, ":", ",")
            elencoTagli = Replace(elencoTagli, ";", ",")
            ' An empty string changes no quantity, leaving the previous counts in place.
            If Not IsNothing(elencoTagli) Then
                If elencoTagli <> "" Then
                    elements = Split(elencoTagli, ",")
                    ' Reads tokens two at a time, a value and then its quantity. From the example,
                    ' "100" sets index 6 to 3 and "500" sets index 8 to 2.
                    For y As Integer = 0 To UBound(elements) Step 2
                        selectedDT = elements(y)
                        Select Case selectedDT
                            Case Is = "1"
                                ' The quantity token is converted implicitly to Integer. A
                                ' non-numeric token, or a value with no quantity after it, raises
                                ' an exception.
                                DettaglioDeposito(0).QuantitaTaglio = elements(y + 1)
                            Case Is = "2"
                                DettaglioDeposito(1).QuantitaTaglio = elements(y + 1)
                            Case Is = "5"
                                DettaglioDeposito(2).QuantitaTaglio = elements(y + 1)
                            Case Is = "10"
                                DettaglioDeposito(3).QuantitaTaglio = elements(y + 1)
                            Case Is = "20"
                                DettaglioDeposito(4).QuantitaTaglio = elements(y + 1)
                            Case Is = "50"
                                DettaglioDeposito(5).QuantitaTaglio = elements(y + 1)
                            Case Is = "100"
                                DettaglioDeposito(6).QuantitaTaglio = elements(y + 1)
                            Case Is = "200"
                                DettaglioDeposito(7).QuantitaTaglio = elements(y + 1)
                            Case Is = "500"
                                DettaglioDeposito(8).QuantitaTaglio = elements(y + 1)
                            Case Is = "1000"
                                DettaglioDeposito(9).QuantitaTaglio = elements(y + 1)
                            Case Is = "2000"
                                DettaglioDeposito(10).QuantitaTaglio = elements(y + 1)
                            Case Is = "5000"
                                DettaglioDeposito(11).QuantitaTaglio = elements(y + 1)
                            Case Is = "10000"
                                DettaglioDeposito(12).QuantitaTaglio = elements(y + 1)
                            Case Is = "20000"
                                DettaglioDeposito(13).QuantitaTaglio = elements(y + 1)
                            Case Is = "50000"
                                DettaglioDeposito(14).QuantitaTaglio = elements(y + 1)
                        End Select
                    Next y
                End If
            End If
        Catch ex As Exception
            ' Errors go back to the caller instead of being reported here. In the panic handler,
            ' they end the sequence through its own catch.
            Throw ex
        End Try
    End Sub

End Class
