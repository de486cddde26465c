' Collects a customer's phone number on a touch keypad and runs a SatisPay payment for an amount
' held in cents. The constructor sizes and places the form, creates the rescaler and shows the
' amount and any phone number passed in. Confirming creates a SatisPay user for the typed number
' and then a charge, stores both IDs, locks the keypad and starts a polling timer. Each tick reads
' the charge status: SUCCESS clears the calling receipt's open-transaction flag and closes the
' form, FAILURE reports a refusal and closes it, and any other status keeps the timer polling.
' Cancelling stops the timer, asks the service to cancel a charge that is still pending, and
' closes; closing disposes the rescaler and runs a garbage collection.
Imports System.ComponentModel

Partial Public Class B070_SatisPay

#Region "Const - Enum - Var"

    ''' <summary>  
    ''' Var per ridimensionamento
    ''' </summary> 
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    ''' <summary>  
    ''' Identifica il nome del form 
    ''' </summary> 
    Private Const NOMEFORM As String = "B070_SatisPay"

    'Set predefinito codice errore modulo
    Private Const MSGPREFX As String = "????"

    ''' <summary>  
    ''' Identifica il container MDI.
    ''' </summary> 
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing

    ''' <summary>  
    ''' Form chiamante.
    ''' </summary> 
    Private _chiamante As Object = Nothing


    ''' <summary>  
    ''' Identifica l'offset della collocazione X del form all'interno dell'MDI. 
    ''' </summary> 
    Private _offsetMDIX As Decimal = Nothing
    ''' <summary>  
    ''' Identifica l'offset della collocazione Y del form all'interno dell'MDI. 
    ''' </summary> 
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>  
    ''' Identifica l'ammontare della corrispettivo pagamento|erogazione.
    ''' </summary> 
    Private _importoPagamentoErogazione As Integer = 0

    ''' <summary> 
    ''' Identifica il telefono del cliente 
    ''' </summary> 
    Private _telefono As String = ""

    ''' <summary>  
    ''' Identificazione gestore SatisPay.
    ''' </summary> 
    Private SatispayOnlineClient As SatispayOnlineSDK.SatispayOnline

    ''' <summary>  
    ''' Descrizione operazione da far vedere sull'App SatisPay da abilitare per il pagamento. 
    ''' </summary> 
    Private TransactionDescription As String = "SatisPay BELNEZA Retail"
    ''' <summary>  
    ''' Secondi di attesa del codice di vericca dal servizio prima di far scadere la richiesta. 
    ''' </summary> 
    Private ExpireIn As Integer = 300
    ''' <summary>  
    ''' URL di callback di lavorazione transazione. 
    ''' </summary> 
    Private CallbackURL As String = ""

    ''' <summary>  
    ''' Identificazione utente SatisPay.
    ''' </summary> 
    Private _SatisPay_UserID As String = ""
    ''' <summary>  
    ''' Identificazione richiesta di pagamento SatisPay.
    ''' </summary> 
    Private _SatisPay_ChargeID As String = ""
    ''' <summary>  
    ''' Status richiesta di pagamento SatisPay.
    ''' </summary> 
    Private _SatisPay_STATUS As String = ""

#End Region

#Region "Constructor - Destructor"

    ''' <summary>
    ''' Costruttore
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal importoPagamentoErogazione As Integer, ByVal telefonoCliente As String)

        ' All setup runs inside one Try, so a failure at any step is reported through Msg.Err and
        ' the later steps are skipped, including storing the amount and phone and calling AVVIO.
        Try

            '1. Proprieta' del form

            'Inizializzo il form
            Me.InitializeComponent()

            'Setto le variabili
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            ' These design-time dimensions are used twice: to center the form and as the base size
            ' given to the rescaler against the 1024x768 reference.
            Dim FormWidth As Integer = 600
            Dim FormHeight As Integer = 618

            ' The form is centered in the 1024x768 reference: (1024 - 600) / 2 = 212 and (768 -
            ' 618) / 2 = 75. The VB "/" operator gives a Double, which is then converted to
            ' Integer.
            Dim CoordinataX As Integer = (1024 - FormWidth) / 2
            Dim CoordinataY As Integer = (768 - FormHeight) / 2

            With Me

                'Proprieta del form

                .Width = FormWidth
                .Height = FormHeight

                ' Only the point size is reset, to 8.25; the font family and style from the
                ' designer are kept.
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)

                ' Inside an external MDI container the form goes to the origin of the parent's
                ' client area. Without one it takes the centered coordinates computed above.
                If (Not IsNothing(Me._contenitoreMDI)) Then
                    'Container MDI esterno
                    .Location = New System.Drawing.Point(0, 0)
                Else
                    'Container MDI interno, devo decidere io le coordinate X e Y

                    .Location = New System.Drawing.Point(CoordinataX, CoordinataY)
                End If

                'Assegno il parent solo se non e' nothing
                If (Not IsNothing(._contenitoreMDI)) Then

                    'Setto il parent (.Owner non effettua il re-rendering parent del form)
                    .MdiParent = ._contenitoreMDI
                Else

                    'L'offset lo setto solo se contenitore mdi e' nothing
                    ._offsetMDIX = 0
                    ' With no MDI container the offsets are forced to zero, so the rescaler below
                    ' gets only the base title and border values from the settings library.
                    ._offsetMDIY = 0

                End If

            End With

            '2. Inizializzo oggetto classe di rescaling (DOPO IL FORM SIZE!)
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, FormWidth, FormHeight)

            '3. Carico le immagini
            Me.CaricaImmagini()

            '4. Carico le label
            Me.CaricaTesti()

            ' The amount is in cents (AVVIO divides it by 100 for display). Amount and phone are
            ' stored after the rescaler and the loaders run and before AVVIO, because AVVIO reads
            ' both.
            Me._importoPagamentoErogazione = importoPagamentoErogazione
            Me._telefono = telefonoCliente
            Me.AVVIO()

        Catch ex As Exception

            ' Any failure in construction is only reported here; the exception is not passed back
            ' to the caller.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

#End Region

#Region "Caricamento testi|immagini"

    Private Sub CaricaImmagini()

        Try
            With Me

            End With

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub CaricaTesti()

        Try
            With Me

            End With

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

#End Region

#Region "Gestione form"

    ''' <summary>
    ''' Closing the form here also raises FormClosed, which disposes the rescaler.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            'Chiudo il form
            Me.Close()

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate

        Try


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

#End Region

#Region "CloseForm"

    Private Sub Me_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        Try


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' The rescaler is disposed and then set to Nothing so no reference to it stays on the form.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Try

            'Disposizione del class di ridimensionamento
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'Clean Garbage Collector
            If (Not F_Application.Clean_GC()) Then

                ' When Clean_GC returns False, the result is turned into an exception so it goes
                ' through the same Msg.Err reporting as any other failure.
                Throw New Exception("Error on cleaning GC.")

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

#End Region

#Region "AVVIO"

    Private Sub AVVIO()

        Try

            ' The cents amount is shown with two decimals: 1250 becomes 12.50. The decimal
            ' separator follows the current culture.
            Me._lblTotaleDaPagareErogare.Text = Format((Me._importoPagamentoErogazione / 100D), "0.00")

            'Telefono verra gestito dall'cliente ma verra' gestito anche la deaprtura del form senza coinvolgere il cliente
            If Me._telefono.Trim <> "" Then
                ' A phone number passed in is added only if it is not blank and IsNumeric accepts
                ' it. It is appended to the label's existing text, which the keypad then edits.
                If IsNumeric(Me._telefono) Then
                    Me._lblTelefono.Text += Me._telefono
                End If
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

#End Region

#Region "TEL"

    Private Sub _btnN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn0.Click, _btn1.Click, _btn2.Click, _btn3.Click, _btn4.Click, _btn5.Click, _btn6.Click, _btn7.Click, _btn8.Click, _btn9.Click

        Try

            ' The limit of 20 characters counts the whole label text. Each digit key takes the
            ' fifth character of its control name, so "_btn7" adds "7".
            If Me._lblTelefono.Text.Length < 20 Then
                Me._lblTelefono.Text += Mid(DirectCast(sender, Windows.Forms.Control).Name, 5, 1)
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub _btnC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnC.Click

        Try

            ' Deletion stops at one character, so the first character of the label text is never
            ' removed by C.
            If Me._lblTelefono.Text.Length > 1 Then
                Me._lblTelefono.Text = Mid(Me._lblTelefono.Text, 1, Me._lblTelefono.Text.Length - 1)
            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

#End Region

    Private Sub _btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnConferma.Click

        Try

            ' A blank bearer token stops the process before any client is created. The outer
            ' handler reports the error.
            If Libreria_Impostazioni._VG_SatisPay_SecurityBearer.Trim = "" Then
                Throw New Exception("Parametri account SatisPay business non impostati.")
            End If

            ' The IDs and status are cleared at every attempt, so a failed confirm leaves nothing
            ' stale for the timer or for the cancel button to act on.
            Me._SatisPay_UserID = ""
            Me._SatisPay_ChargeID = ""
            Me._SatisPay_STATUS = ""

            'Istanza del client
            Me.SatispayOnlineClient = New SatispayOnlineSDK.SatispayOnline(Libreria_Impostazioni._VG_SatisPay_SecurityBearer)
            Me.SatispayOnlineClient.SetEnvironment(Libreria_Impostazioni._VG_SatisPay_Production)

            If (IsNothing(Me.SatispayOnlineClient)) Then

                Throw New Exception("Creazione SatispayOnlineClient non riuscita.")

            End If

            'GUID UserCreation
            Dim MyGuid As Guid = Guid.NewGuid
            ' Every service call in this form gets a new GUID string as its first argument: user
            ' creation, charge creation, each status poll and the cancel.
            Dim MyStringGuid As String = MyGuid.ToString()

            'Chiamate servizio
            Dim ResponseUserCreation As Object
            Try
                ' The response is typed Object, so .id is resolved at run time. A failed call or a
                ' missing member lands in the inner Catch, which shows a connection message and
                ' returns with the keypad still enabled for another try.
                ResponseUserCreation = Me.SatispayOnlineClient.CreateUser(MyStringGuid, Me._lblTelefono.Text)
                Me._SatisPay_UserID = ResponseUserCreation.id
            Catch exS As Exception
                Msg.Info("Chiamata al servizio non riuscita, verificare connessione.", True, 0)
                Exit Sub
            End Try

            ' An empty user id is treated as an unknown phone number and ends the attempt without
            ' an error trace.
            If Me._SatisPay_UserID.Trim = "" Then
                Msg.Info("Utente non trovato, verificare numero telefono.", True, 0)
                Exit Sub
            End If

            ' The label starts with the user ID; the charge ID is appended to it below.
            Me._lblSTATUS.Text = "    UserID: " & Me._SatisPay_UserID

            'Chiamate servizio
            Dim ResponseCreateCharge As Object
            Try
                'GUID ChargeCreation
                MyGuid = Guid.NewGuid
                Dim MyStringGuidCharge As String = MyGuid.ToString()
                Dim _metadata As New Dictionary(Of String, String)
                ' The charge uses the same integer cents amount that is shown divided by 100,
                ' currency "EUR", an empty metadata dictionary, ExpireIn of 300 seconds and an
                ' empty CallbackURL.
                ResponseCreateCharge = Me.SatispayOnlineClient.CreateCharge(MyStringGuidCharge, Me._SatisPay_UserID, Me.TransactionDescription, "EUR", Me._importoPagamentoErogazione, _metadata, False, Me.ExpireIn, Me.CallbackURL)
                Me._SatisPay_ChargeID = ResponseCreateCharge.id
            Catch exS As Exception
                Msg.Info("Chiamata al servizio non riuscita, verificare connessione.", True, 0)
                Exit Sub
            End Try

            ' Unlike the user step, an empty charge id is raised as an error. The outer handler
            ' reports it and leaves the keypad enabled.
            If Me._SatisPay_ChargeID.Trim = "" Then
                Throw New Exception("Creazione ChargeID non riuscita.")
            End If

            Me._lblSTATUS.Text += " ChargeID: " & Me._SatisPay_ChargeID

            'Tutto bene procedo
            With Me
                ' The keypad and confirm button are locked only after both IDs exist. Annulla is
                ' left enabled, so the operator can still cancel while the form is polling.
                ._btn0.Enabled = False
                ._btn1.Enabled = False
                ._btn2.Enabled = False
                ._btn3.Enabled = False
                ._btn4.Enabled = False
                ._btn5.Enabled = False
                ._btn6.Enabled = False
                ._btn7.Enabled = False
                ._btn8.Enabled = False
                ._btn9.Enabled = False
                ._btnC.Enabled = False
                ._btnConferma.Enabled = False
            End With
            ' Polling starts only from here, after a charge has been created.
            Me._tmrControllo.Enabled = True

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub _tmrControllo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrControllo.Tick

        Try

            ' This guard stops the tick when no client has been created yet.
            If (IsNothing(Me.SatispayOnlineClient)) Then
                Exit Sub
            End If

            'GUID ChargeStatus
            Dim MyGuidChargeStatus As Guid = Guid.NewGuid
            Dim MyStringGuidChargeStatus As String = MyGuidChargeStatus.ToString()

            'Chiamate servizio
            Dim ResponseGetCharge As Object
            ' A failed request does not throw here. RequestStatus is False, the status becomes
            ' "NORESPONSE", and the raw Response text is shown instead of status and detail.
            ResponseGetCharge = Me.SatispayOnlineClient.GetCharge(MyStringGuidChargeStatus, Me._SatisPay_ChargeID)
            If ResponseGetCharge.RequestStatus Then
                Me._SatisPay_STATUS = ResponseGetCharge.status
                Me._lblSTATUS.Text = "    " & ResponseGetCharge.status & " " + ResponseGetCharge.status_detail
            Else
                Me._SatisPay_STATUS = "NORESPONSE"
                Me._lblSTATUS.Text = "    " & ResponseGetCharge.Response
            End If

            ' REQUIRED and NORESPONSE return with the timer still running. Any status not listed
            ' also falls through with polling still on, so only SUCCESS and FAILURE end the loop.
            Select Case Me._SatisPay_STATUS
                ' The caller must be an A012_Scontrino for the DirectCast to work. Any other
                ' caller raises an exception, which the Catch below handles, and the form does not
                ' close.
                Case "SUCCESS"

                    'TERMINE DEL TIMER
                    Me._tmrControllo.Enabled = False
                    'COMUNICO ALL'OBJ SCONTRINO L'AVVENUTA TRANSAZIONE
                    DirectCast(Me._chiamante, A012_Scontrino)._trigger_TransazioneSatisPayAperta = False
                    'CHIUDO IL FORM
                    Me.Close()

                Case "REQUIRED"

                    Exit Sub

                Case "FAILURE"

                    'TERMINE DEL TIMER
                    Me._tmrControllo.Enabled = False
                    Msg.Info("PAGAMENTO RIFIUTATO", True, 0)
                    'CHIUDO IL FORM
                    Me.Close()

                Case "NORESPONSE"
                    Exit Sub
            End Select


        Catch ex As Exception

            ' Any exception during a tick stops polling, so the error is not raised again on every
            ' tick. The form stays open for Annulla.
            Me._tmrControllo.Enabled = False
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

    Public Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click

        Try

            ' The timer is stopped first, so no tick can change the status or close the form while
            ' the cancel is being sent.
            Me._tmrControllo.Enabled = False

            ' A cancel request is sent whenever a charge exists and its status is still REQUIRED,
            ' not yet polled, or unknown because the last poll failed.
            If Me._SatisPay_STATUS = "REQUIRED" OrElse Me._SatisPay_STATUS = "" OrElse Me._SatisPay_STATUS = "NORESPONSE" Then
                ' The charge ID is empty unless the last confirm created a charge, so a failed or
                ' never-run confirm sends no cancel and simply closes.
                If Me._SatisPay_ChargeID.Trim <> "" Then
                    Try
                        If Me.SatispayOnlineClient Is Nothing Then
                            ' Exit Sub here also skips Me.Close, so the form stays open.
                            Exit Sub
                        End If
                        'GUID ChargeCanceled
                        Dim MyStringGuidChargeStatus As String = Guid.NewGuid.ToString()
                        'Chiamate servizio
                        Dim ResponseUpdateCharge As Object
                        ' The two middle arguments are passed as Nothing, and the requested state
                        ' is "CANCELED".
                        ResponseUpdateCharge = Me.SatispayOnlineClient.UpdateCharge(MyStringGuidChargeStatus, Me._SatisPay_ChargeID, Nothing, Nothing, "CANCELED")
                        If ResponseUpdateCharge.RequestStatus Then
                            Me._lblSTATUS.Text = "    " & ResponseUpdateCharge.status & " - " + ResponseUpdateCharge.status_detail
                        Else
                            Me._lblSTATUS.Text = "    " & ResponseUpdateCharge.Response
                        End If
                    Catch ex As Exception
                        ' A failed cancel is reported, but execution continues and the form still
                        ' closes.
                        Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
                    End Try
                End If
            End If

            'CHIUDO IL FORM
            Me.Close()

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

End Class
