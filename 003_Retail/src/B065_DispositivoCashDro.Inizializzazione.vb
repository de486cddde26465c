' Drives a cash-handling device from a form that sizes and places itself, then runs INIZIALIZZA
' from its constructor. INIZIALIZZA checks the connection, offers to cancel operations still
' running, and reads the machine levels. In mode 0 it also starts a sale or a payment, chosen by
' the sign of the amount, acquires the returned operation id and enables the controller timer.
' Every device reply is written to the debug text box. Failures can happen while the constructor
' is still running, so they close the form through ChiudiForm, which defers the close until Load
' when no window handle exists yet.
Imports Newtonsoft

Partial Public Class B065_DispositivoCashDro
    Inherits System.Windows.Forms.Form

    'Queste variabili sono
    'obbligatorie vanno dichiarate e inizializzate così
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D
    'e valorizzate nel costruttore della form

    Private _modalita As Integer = 0
    ''' <summary>
    ''' The sign selects the transaction: positive starts a sale, negative a payment of the absolute
    ''' value, zero closes without one.
    ''' </summary>
    Private _importoPagamentoErogazione As Integer = 0
    ''' <summary>
    ''' Holds the device operation id once a sale or payment has been acquired; it stays empty
    ''' otherwise.
    ''' </summary>
    Public _operazioneInCorso As String = ""

    ''' <summary>
    ''' Set when a close is requested before the window handle exists; Me_Load acts on it.
    ''' </summary>
    Private _chiudiAlLoad As Boolean = False

    ''' <summary>
    ''' Closes the form, or defers the close to Load when the window does not exist yet.
    ''' </summary>
    Private Sub ChiudiForm()
        ' INIZIALIZZA runs inside the constructor, before the handle is created, so the close is
        ' only recorded in that case.
        If Me.IsHandleCreated Then
            Me.Close()
        Else
            _chiudiAlLoad = True
        End If
    End Sub

    Protected Overloads Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim myCp As CreateParams = MyBase.CreateParams
            ' ORs the class's no-close flag into the existing class style bits, leaving the other
            ' bits unchanged.
            myCp.ClassStyle = myCp.ClassStyle Or B065_DispositivoCashDro.CP_NOCLOSE_BUTTON
            Return myCp
        End Get
    End Property

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal modalita As Integer, ByVal importoPagamentoErogazione As Integer)
        Try

            InitializeComponent()

            ' _chiamante and _contenitoreMDI are declared in another part of this partial class.
            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI                                                    'Obbligatorio
            _offsetMDIX = offsetMDIX                                                                'Obbligatorio
            _offsetMDIY = offsetMDIY                                                                'Obbligatorio

            Dim oldWidth As Integer = 910
            Dim OldHeight As Integer = 634

            ' Centres the 910x634 design size in a 1024x768 area: (1024-910)/2 = 57 and
            ' (768-634)/2 = 67.
            Dim LocationL As Integer = (1024 - oldWidth) / 2
            Dim LocationT As Integer = (768 - OldHeight) / 2
            With Me
                .Width = oldWidth
                .Height = OldHeight
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                ' Inside an MDI container the form sits at the origin and the offsets place it;
                ' otherwise it uses the centred position.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(LocationL, LocationT)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If

            End With

            ' The rescaler must be built after the design size and offsets are final, because it
            ' receives them together with the 1024x768 reference.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, oldWidth, OldHeight)

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            _modalita = modalita
            _importoPagamentoErogazione = importoPagamentoErogazione
            ' The amount and mode are stored before INIZIALIZZA runs, so the fields match whatever
            ' the device flow does.
            INIZIALIZZA(_modalita, _importoPagamentoErogazione)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' BeginInvoke queues Close, so it runs after Load has finished instead of inside it.
            If _chiudiAlLoad Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' Releases the rescaler created in the constructor.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing '//Garbage-Disposing...

            ' A False from the cleanup is turned into an exception, so it is reported through
            ' Msg.Err like any other error.
            If F_Application.Clean_GC = False Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            '//Garbage-Disposing...
        End Try
    End Sub

    ''' <summary>
    ''' Can be called again after construction; it disables the timer first, so a failed restart
    ''' leaves the timer off.
    ''' </summary>
    Public Sub INIZIALIZZA(ByVal modalita As Integer, ByVal importoPagamentoErogazione As Integer)
        Try
            'rtb a scopo debug
            _tmrCONTROLLER.Enabled = False
            ' The debug box is shown only when _VG_errMode is nonzero.
            _rtbOutput.Visible = (_VG_errMode <> 0)

            If modalita = 0 Then
                _panArchiviazione.Visible = False
            Else
                _panArchiviazione.Visible = True
            End If
            ' Refresh repaints the panel change before the blocking device calls start.
            Me.Refresh()

            Dim strRis As String

            '#1
            strRis = CashDro.VerificaConnessione_2_1(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD)
            ' Each call overwrites the debug box with the last command and request, then appends
            ' the trimmed reply.
            _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG : _rtbOutput.Text += Chr(13) + Chr(10) + strRis.Trim
            ' Success is recognised only when the whole trimmed reply equals this exact JSON text.
            If strRis.Trim <> "{""code"":1,""data"":""""}" Then
                Msg.Info("Servizio non disponibile.")
                If modalita = 0 Then ChiudiForm()
                Return
            End If
' Loop target: after a cancellation the list is read again, so the user is asked about each
' running operation in turn.
ListaOperazioniInEsecuzione:
            '#2
            Dim operazioneDiInCorso As B065_DispositivoCashDro.Models.RESP_OperazioneInEsecuzione_2_15
            strRis = CashDro.ListaOperazioniInEsecuzione_2_15(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD)
            _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG : _rtbOutput.Text += Chr(13) + Chr(10) + strRis.Trim
            operazioneDiInCorso = INTERPRETE_OperazioneInEsecuzione_2_15(strRis)
            ' An OperationId of "-1" is treated the same as an empty result, meaning nothing is
            ' running.
            If Not IsNothing(operazioneDiInCorso) AndAlso operazioneDiInCorso.OperationId <> "-1" Then
                If Msg.Question("Operazione numero " & operazioneDiInCorso.OperationId & " in corso." & Chr(13) + Chr(10) & "Terminarla?") Then
                    '#2-1
                    strRis = CashDro.CancellaTerminaIdOperazione_2_5(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, operazioneDiInCorso.OperationId, "1")
                    _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG : _rtbOutput.Text += Chr(13) + Chr(10) + strRis.Trim
                    ' Waits one second before the next listing so the device can process the
                    ' cancellation.
                    Threading.Thread.Sleep(1000)
                    GoTo ListaOperazioniInEsecuzione
                Else
                    ' Declining the cancellation closes the form in every mode, unlike the other
                    ' failure paths.
                    ChiudiForm()
                    Return
                End If
            End If

            '#3
            strRis = CashDro.ControlloLivelli_2_8(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, "1")
            ' Passes the checkbox state so the level display includes or omits the cassette; False
            ' means the read failed.
            If Not INTERPRETE_VISUALIZZATORE_ControlloLivelli_2_8(strRis, _chbVediCassetto.Checked) Then
                Msg.Info("Recuperlo livelli macchina non riuscito.")
                If modalita = 0 Then ChiudiForm()
                Return
            End If

            ' Only mode 0 starts a transaction; other modes stop here once the checks pass.
            If modalita = 0 Then
                Select Case importoPagamentoErogazione
                    'case = 0 non fa nulla: chiude e basta 
                    Case Is = 0
                        If modalita = 0 Then ChiudiForm()
                        Return
                    Case Is > 0
                        Dim respInt As Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE
                        '#4
                        strRis = CashDro.Vendita_2_2_1(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice, "{""amount"":""" & importoPagamentoErogazione.ToString & """}")
                        _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG : _rtbOutput.Text += Chr(13) + Chr(10) + strRis.Trim
                        respInt = New Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE
                        ' The New result is replaced by the deserialized reply; a null reply makes
                        ' the code check below throw, and the Catch then closes the form.
                        respInt = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE)(strRis)
                        If respInt.code = 1 Then
                            '#5
                            Dim respInt_Acquisizione As Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE
                            ' The data of the sale reply is the operation id that the acquisition
                            ' call takes.
                            strRis = CashDro.AcquisizioneIdOperazione_2_3(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice, respInt.data)
                            _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG : _rtbOutput.Text += Chr(13) + Chr(10) + strRis.Trim
                            respInt_Acquisizione = New Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE
                            respInt_Acquisizione = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE)(strRis)
                            If Not IsNothing(respInt_Acquisizione) AndAlso respInt_Acquisizione.code = 1 Then
                                ' The id is stored and the timer enabled only after both the start
                                ' and the acquisition calls return code 1.
                                _operazioneInCorso = respInt.data
                                _tmrCONTROLLER.Enabled = True
                            Else
                                Msg.Info("Avvio incasso non riuscito.")
                                If modalita = 0 Then ChiudiForm()
                                Return
                            End If
                        Else
                            Msg.Info("Incasso non riuscito.")
                            If modalita = 0 Then ChiudiForm()
                            Return
                        End If
                    Case Is < 0
                        'DISPENSE
                        Dim respInt As Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE
                        '#4
                        strRis = CashDro.Pagamento_2_2_2(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice, "{""amount"":""" & (-importoPagamentoErogazione).ToString & """}")
                        _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG : _rtbOutput.Text += Chr(13) + Chr(10) + strRis.Trim
                        respInt = New Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE
                        respInt = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE)(strRis)
                        If respInt.code = 1 Then
                            '#5
                            Dim respInt_Acquisizione As Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE
                            strRis = CashDro.AcquisizioneIdOperazione_2_3(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, AppParameters.Postazione, Operatore._codice, respInt.data)
                            _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG : _rtbOutput.Text += Chr(13) + Chr(10) + strRis.Trim
                            respInt_Acquisizione = New Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE
                            respInt_Acquisizione = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Retail.B065_DispositivoCashDro.Models.RESP_GENERIC_RESPONSE)(strRis)
                            If Not IsNothing(respInt_Acquisizione) AndAlso respInt_Acquisizione.code = 1 Then
                                ' Same rule as for the sale: the id is stored and the timer
                                ' started only after both calls succeed.
                                _operazioneInCorso = respInt.data
                                _tmrCONTROLLER.Enabled = True
                            Else
                                Msg.Info("Avvio erogazione non riuscita.")
                                If modalita = 0 Then ChiudiForm()
                                Return
                            End If
                        Else
                            Msg.Info("Erogazione non riuscita.")
                            If modalita = 0 Then ChiudiForm()
                            Return
                        End If
                End Select
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            ' Any exception raised in the flow ends in the same close as an explicit failure in
            ' mode 0.
            If modalita = 0 Then ChiudiForm()
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Recolours the checkbox to show its state, then reads the levels again so the display follows
    ''' the new cassette setting.
    ''' </summary>
    Private Sub _chbVediCassetto_CheckedChanged(sender As Object, e As EventArgs) Handles _chbVediCassetto.CheckedChanged
        Try
            If _chbVediCassetto.Checked = True Then
                _chbVediCassetto.ForeColor = Color.Red
                _chbVediCassetto.BackColor = Color.FromArgb(255, 192, 192)
            Else
                _chbVediCassetto.ForeColor = Color.Blue
                _chbVediCassetto.BackColor = Color.LightSteelBlue
            End If
            Dim strRis As String
            '#3
            strRis = CashDro.ControlloLivelli_2_8(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, "1")
            If Not INTERPRETE_VISUALIZZATORE_ControlloLivelli_2_8(strRis, _chbVediCassetto.Checked) Then
                Msg.Info("Recuperlo livelli macchina non riuscito.")
                ' Here the form is already shown, so it closes directly instead of going through
                ' ChiudiForm.
                Me.Close()
                Return
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
        End Try
    End Sub

End Class
