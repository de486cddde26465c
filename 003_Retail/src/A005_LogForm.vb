''' <summary>
''' Login dialog where the operator picks a name from a list filled by a stored procedure and
''' supplies a password by typing, by the on-screen keypad, or by scanning a barcode. All three
''' paths end in _btnEntra_Click. That method checks the fields, may run the DISPOSITIVO_SafePay
''' protocol steps, and calls Operatore.LOGIN. When the operator drawer feature is on, it then runs
''' AvvioCassettoOK, and only after that does it set DialogResult to OK. FormClosing reads that
''' result to refuse a close while the exit lock setting is on. _logTramiteBc carries the barcode
''' origin from the scan handler into the login trace calls and is cleared after each trace.
''' </summary>
Public Class A005_LogForm

#Region "Membri"

    Private Const NOMEFORM As String = "A005_LogForm"
    ''' <summary>
    ''' Prefix of the localization keys used by CaricaTesti: the form title key is "0001" &amp;
    ''' "0001" = "00010001".
    ''' </summary>
    Private Const MSGPREFX As String = "0001"


#End Region

#Region "Variabili globali locali"

    'Impedisce il log in contemporanemante sulla stessa strumentazione
    Private _fStartApplication As Boolean

    ''' <summary>
    ''' True only while a barcode login is in progress; it is passed to Operatore.TRACE_LOGIN so the
    ''' trace records a scan rather than a typed login.
    ''' </summary>
    Private _logTramiteBc As Boolean = False

#End Region

#Region "Inizializzazione Form"

    Public Sub New(ByVal fStartApplication As Boolean)

        ' Chiamata richiesta da Progettazione Windows Form.
        Try
            InitializeComponent()

            ' previsto un minimo di 1024x768
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                                                        Libreria_Impostazioni._VG_SCALING_titoloHeightFTW, _
                                                        Libreria_Impostazioni._VG_SCALING_bordoWidthFTW, _
                                                        Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                        Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                        Libreria_Impostazioni._VG_SCALING_antisbordo, 523, 406)

            ' Images and texts catch their own errors, so a missing image is reported but does not
            ' stop the form from being built.
            CaricaImmagini()
            CaricaTesti()
            If Libreria_Impostazioni._VG_errMode = 144 Then

            End If
            _fStartApplication = fStartApplication

            ' Starts with no result; only a completed login sets OK, and FormClosing depends on
            ' that.
            DialogResult = Windows.Forms.DialogResult.None

            ' Errors in loading the list are rethrown from CaricaListaUtenti and land in the catch
            ' below, which ends the whole application, so the form never opens with an unusable
            ' list.
            CaricaListaUtenti()

        Catch ex As Exception
            ' Any failure while building the form is shown and then terminates the process with
            ' Application.Exit followed by End.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True) : Application.Exit() : End
        End Try
    End Sub


#End Region

#Region "Gestione Scaling"

    Friend WithEvents _CLSrescaleForm As RidimensionamentoForm

#End Region

#Region "Metodi"


    Private Sub CaricaImmagini()
        Try
            With Me

                ' Each image path is _VG_imageRoot, then the form folder "A005_LogForm\", then the
                ' file name; the same pattern repeats for the other three buttons.
                ._pcbIconSecurity.BackgroundImage = F_Media.GetImg(Libreria_Impostazioni._VG_imageRoot & _
                                                                   "A005_LogForm\" & _
                                                                   "login.png")

                ._btnEsci.BackgroundImage = F_Media.GetImg(Libreria_Impostazioni._VG_imageRoot & _
                                                                   "A005_LogForm\" & _
                                                                   "annulla.png")

                ._btnTastiera.BackgroundImage = F_Media.GetImg(Libreria_Impostazioni._VG_imageRoot & _
                                                                   "A005_LogForm\" & _
                                                                   "tastiera.png")


                ._btnEntra.BackgroundImage = F_Media.GetImg(Libreria_Impostazioni._VG_imageRoot & _
                                                                   "A005_LogForm\" & _
                                                                   "conferma.png")

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    '-------------------------------------------------------------
    'Aggiunge i testi di tutti i controlli nella form in base 
    '                                  alla lingua corrente
    '-------------------------------------------------------------
    Private Sub CaricaTesti()
        Try
            With Me

                ' Three leading spaces pad the title; the other labels use keys "00010002" to
                ' "00010004".
                .Text = "   " + Localizzazione._DG(MSGPREFX & "0001")
                ._lblBarCode.Text = Localizzazione._DG(MSGPREFX & "0002")
                ._lblPassword.Text = Localizzazione._DG(MSGPREFX & "0003")
                ._lblNomeUtente.Text = Localizzazione._DG(MSGPREFX & "0004")


            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    Private Sub LogForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        ' Disabilitata la chiusura form al click
    End Sub

    '--------------------------------------------
    'Blocca la chiusura della form se non confermata.
    '--------------------------------------------
    Private Sub A005_LogForm_FormClosing(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            'Blocca l'uscita senza DialogResult = DialogResult.ok
            If Me.DialogResult <> Windows.Forms.DialogResult.OK AndAlso _
               Libreria_Impostazioni._VG_LOGOUT_BloccaUscita Then
                ' With the lock setting on, every close that is not a successful login is
                ' cancelled, including the one _btnEsci_Click asks for.
                e.Cancel = True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            If Not F_Application.Clean_GC() Then
                ' A false result is turned into an exception so that it is reported through the
                ' same error path as other failures.
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    Private Sub Me_Paint(ByVal sender As Object, _
                         ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_LocationChanged(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaListaUtenti()
        Dim cnLocale As New SqlClient.SqlConnection
        Dim rwUtenti As SqlClient.SqlDataReader = Nothing

        ' Cleared before the query so the list holds only the names returned by this load.
        _lstNomeUtente.Items.Clear()
        Try

            cnLocale.ConnectionString = GestioneDB.CNS()
            cnLocale.Open()

            Dim tr As SqlClient.SqlTransaction = Nothing
            Const strSP As String = "SP_SELECT_NOME_UTENTE"
            Dim pArray As SqlClient.SqlParameter() = Nothing

            ' No transaction and no parameters are passed; the reader is filled by reference and
            ' read below.
            GestioneDB.FillReaderBySPInTransazione(cnLocale, tr, strSP, pArray, rwUtenti)

            While rwUtenti.Read()
                ' Only the first column of each row is used, as the display text of each entry.
                _lstNomeUtente.Items.Add(rwUtenti.Item(0).ToString())
            End While

            rwUtenti.Dispose()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            ' Traced here and rethrown, so the caller decides what to do; the constructor ends the
            ' application.
            Throw ex
        Finally
            ' Runs on success and on failure, so the connection is released even when the query
            ' throws.
            GestioneDB.KillConn(cnLocale)
        End Try
    End Sub
    Private Sub _lstNomeUtente_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) _
                                           Handles _lstNomeUtente.Click
        Try
            ' Choosing a name moves focus straight to the password box.
            _txtPassword.Focus()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtPassword.KeyPress
        Try
            If e.KeyChar = vbCr Then
                ' Marks Enter as handled so the key does not reach the text box, then runs the
                ' same login as the confirm button; the handler ignores its arguments, so Nothing
                ' is passed.
                e.Handled = True
                _btnEntra_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    Private Sub _btnEntra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEntra.Click
        ' Passed to both TRACE_LOGIN calls below without being assigned in this method.
        Dim adesso As Nullable(Of DateTime)
        Try
            If ControlloCampiObbligatori() Then

                ' When SafePay is active, it must complete stop, select, start and login before
                ' the application login is tried. _VG_SafePay_diagnostic records the last step
                ' passed, from 0 to 3. Each failure clears the password, shows a message and
                ' leaves the form open.
                If (Libreria_Impostazioni._VG_SafePay_state) Then

                    DISPOSITIVO_SafePay.SafePay_ProtocolStop()

                    Libreria_Impostazioni._VG_SafePay_diagnostic = 0

                    ' A True result from SafePay_ProtocolSelect is treated as failure.
                    If DISPOSITIVO_SafePay.SafePay_ProtocolSelect Then

                        'Sel failed
                        _txtPassword.Text = ""
                        _txtPassword.Focus()

                        Msg.Info("Selezione protocollo su SafePay non riuscita.", True)

                        Exit Sub

                    Else
                        Libreria_Impostazioni._VG_SafePay_diagnostic = 1

                    End If

                    ' A result of zero or less from SafePay_ProtocolStart is treated as failure.
                    If (DISPOSITIVO_SafePay.SafePay_ProtocolStart() <= 0) Then

                        'Start protocol failed
                        _txtPassword.Text = ""
                        _txtPassword.Focus()

                        Msg.Info("Start protocollo su SafePay non riuscita.", True)

                        Exit Sub
                    Else
                        Libreria_Impostazioni._VG_SafePay_diagnostic = 2
                    End If

                    ' As with select, a True result from SafePay_LogIn means the device login
                    ' failed.
                    If DISPOSITIVO_SafePay.SafePay_LogIn(_lstNomeUtente.SelectedItem) Then
                        'Log failed
                        _txtPassword.Text = ""
                        _txtPassword.Focus()

                        Msg.Info("Log In su SafePay non riuscito.", True)

                        Exit Sub
                    Else
                        Libreria_Impostazioni._VG_SafePay_diagnostic = 3
                    End If

                End If

                If Operatore.LOGIN(_lstNomeUtente.SelectedItem, _txtPassword.Text) Then

                    ' The drawer check runs after the credentials are accepted. If it is refused,
                    ' the form stays open with the password cleared even though Operatore.LOGIN
                    ' succeeded.
                    If Libreria_Impostazioni._VG_CASSETTO_OPERATORE_Enabled AndAlso _
                       Not AvvioCassettoOK() Then

                        _txtPassword.Text = ""
                        _txtPassword.Focus()
                        Exit Sub
                    End If

                    ' OK is what allows FormClosing to let the form close.
                    Me.DialogResult = Windows.Forms.DialogResult.OK


                    ' The comparison ignores case, so "si" or "Si" in the setting also enables
                    ' tracing.
                    If Libreria_Impostazioni._VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                        Operatore.TRACE_LOGIN(Operatore._codice, AppParameters.Postazione, AppParameters.Azienda, Now, True, , _logTramiteBc, , adesso, True)
                        ' Reset after the trace so a later typed login is not recorded as a
                        ' barcode login.
                        _logTramiteBc = False
                    End If

                Else

                    If Libreria_Impostazioni._VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                        ' A failed login is traced with an empty operator code and the selected
                        ' name text in its place.
                        Operatore.TRACE_LOGIN(String.Empty, AppParameters.Postazione, AppParameters.Azienda, Now, False, , _logTramiteBc, _lstNomeUtente.SelectedItem.ToString, adesso, True)
                        _logTramiteBc = False
                    End If

                    _txtPassword.Text = ""
                    _txtPassword.Focus()
                    Msg.Info(Localizzazione._DG("88880508"), True)

                End If

            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when execution reaches the end of the Try. Every GoTo err jumps past that
    ''' assignment and returns False. All steps act on the shared
    ''' Libreria_Impostazioni._VG_CASSETTO_OPERATORE.
    ''' </summary>
    Private Function AvvioCassettoOK()
        Dim result As Boolean = False

        Try


            ' A drawer already held by a different operator can be taken over only if the user
            ' agrees and CambiaOperatore succeeds; otherwise the login is refused.
            If (Libreria_Impostazioni._VG_CASSETTO_OPERATORE._codCassetto_ <> String.Empty) AndAlso _
               (Libreria_Impostazioni._VG_CASSETTO_OPERATORE._codOperatore_ <> Operatore._codice.Trim) Then
                If Msg.Question("Cassetto aperto da un altro operatore, continuare con il cassetto esistente?") Then
                    If Not Libreria_Impostazioni._VG_CASSETTO_OPERATORE.CambiaOperatore(Operatore._codice.Trim) Then
                        Msg.Err("Errore nell'assegnazione dell'operatore a cassetto esistente")
                        GoTo err
                    End If
                Else
                    GoTo err
                End If
            End If

            ' With no drawer code yet, the operator and workstation are stored first so
            ' CheckStatoCassetti can look for drawers left open.
            If Libreria_Impostazioni._VG_CASSETTO_OPERATORE._codCassetto_ = String.Empty Then
                With Libreria_Impostazioni._VG_CASSETTO_OPERATORE
                    ._codOperatore_ = Operatore._codice.Trim
                    ._codPostazione_ = AppParameters.Postazione

                    If Not .CheckStatoCassetti() Then
                        Msg.Err("Errore nel controllo di eventuali cassetti aperti")
                        GoTo err
                    End If


                    ' The code is read again after CheckStatoCassetti, so a drawer that check
                    ' fills in follows the Else branch below.
                    If ._codCassetto_ = String.Empty Then
                        ._statoCassetto_ = 1
                        Dim NumCassP As Integer = 0
                        ' A failed check only shows a message; execution goes on, and NumCassP
                        ' stays 0 unless the call set it.
                        If Not .CheckStatoOperatore(NumCassP) Then
                            Msg.Err("Errore nel controllo di eventuali cassetti posticipati per l'operatore")
                        End If
                        If NumCassP <> 0 Then
                            Msg.Info("Sono presenti uno o più cassetti posticipati per l'operatore loggato, Ricordarsi di gestirli con l'apposita maschera.")
                        End If


                        ' Opens the drawer management form modally. If it comes back with _back_
                        ' set, the drawer object is disposed and the login is refused.
                        Using _frmA210_Gestione_CassettiOperatori As New A210_Gestione_CassettiOperatori(Nothing, Nothing, 0, 0, Nothing)
                            _frmA210_Gestione_CassettiOperatori.ShowDialog(Me)

                            If _frmA210_Gestione_CassettiOperatori._back_ Then
                                If Not Libreria_Impostazioni._VG_CASSETTO_OPERATORE.ManualDispose Then
                                    Msg.Err("Errore nel dispose")
                                End If
                                GoTo err
                            End If
                        End Using

                    Else
                        If Msg.Question("Presenza Cassetto non chiuso, continuare con il cassetto esistente?") Then
                            If Not Libreria_Impostazioni._VG_CASSETTO_OPERATORE.CambiaOperatore(Operatore._codice.Trim) Then
                                Msg.Err("Errore nell'assegnazione dell'operatore a cassetto esistente")
                                GoTo err
                            End If
                        Else
                            ' Declining to reuse an unclosed drawer disposes the drawer object and
                            ' refuses the login.
                            If Not Libreria_Impostazioni._VG_CASSETTO_OPERATORE.ManualDispose Then
                                Msg.Err("Errore nel dispose")
                            End If
                            GoTo err
                        End If
                    End If

                End With
            End If

            result = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            ' Any exception also counts as a refused drawer, so the caller keeps the form open.
            result = False
        End Try

err:
        Return result
    End Function

    ''' <summary>
    ''' Ritorna: 
    '''   True : Campi obbligatori con valore 
    '''   False: Almeno un campo obbligatorio vuoto
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ControlloCampiObbligatori() As Boolean
        Dim result As Boolean = True
        Try
            ' The user is checked first, so only one message appears even when both fields are
            ' empty.
            If (_lstNomeUtente.SelectedIndex < 0) Then
                Msg.Info(Localizzazione._DG("88880507"), True) : _lstNomeUtente.Focus()
                result = False
                GoTo fine
            ElseIf _txtPassword.Text.Equals("") Then
                Msg.Info(Localizzazione._DG("88880509"), True) : _txtPassword.Focus()
                result = False
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            ' Rethrown to _btnEntra_Click, whose catch reports it, so no login is attempted.
            Throw ex
        End Try
fine:
        Return result
    End Function

    Private Sub _txtBarcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtBarcode.KeyPress
        Try
            If e.KeyChar = vbCr Then
                e.Handled = True
                Dim UserName As String = ""
                Dim Password As String = ""

                ' Set before the login so the trace calls, both inside _btnEntra_Click and in the
                ' Else branch, record the scan.
                _logTramiteBc = True
                If Operatore.LOGIN_BY_BARCODE(_txtBarcode.Text, UserName, Password) Then
                    _lstNomeUtente.SelectedIndex = -1
                    ' Selects the entry whose text equals the name returned for the barcode. With
                    ' the list ["ROSSI","BIANCHI"] and "BIANCHI", index 1 is chosen; if two
                    ' entries match, the later one wins because the loop does not stop. With no
                    ' match the index stays -1, and ControlloCampiObbligatori rejects the login.
                    For i = 0 To _lstNomeUtente.Items.Count - 1
                        If _lstNomeUtente.Items.Item(i).ToString = UserName Then _lstNomeUtente.SelectedIndex = i
                    Next
                    _txtPassword.Text = Password
                    _txtBarcode.Text = ""
                    _btnEntra_Click(Nothing, Nothing)
                    ' Cleared again here because _btnEntra_Click resets it only when tracing is on
                    ' and a login was actually tried.
                    _logTramiteBc = False
                Else
                    If Libreria_Impostazioni._VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                        ' For an unknown barcode, the scanned text is traced in place of the user
                        ' name.
                        Operatore.TRACE_LOGIN(String.Empty, AppParameters.Postazione, AppParameters.Azienda, Now, False, , _logTramiteBc, _txtBarcode.Text)
                        _logTramiteBc = False
                    End If
                    Msg.Info(Localizzazione._DG("00010501"), True)
                    ' Everything is cleared so the next attempt starts from an empty form.
                    _lstNomeUtente.SelectedIndex = -1
                    _txtPassword.Text = ""
                    _txtBarcode.Text = ""
                End If

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEsci.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Tastierino"

    Friend WithEvents _tastNum As V007_CommonKeypadPWD

    ''' <summary>
    ''' Filled by the keypad events while its dialog is open, and read by _btnTastiera_Click once
    ''' the dialog returns.
    ''' </summary>
    Dim _bufferTastierino As String
    Dim _bufferAnnulloTastierino As Boolean

    Public Sub RicezioneDaTastierino(ByVal password As String) Handles _tastNum.valoreConfermato
        Try
            ' Holds only the confirmed value; intermediate changes through valoreCambiato are
            ' ignored.
            _bufferTastierino = password
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Public Sub ValoreCambiatoDaTastierino(ByVal password As String) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnTastiera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnTastiera.Click
        Try
            ' Reset before each keypad session so a value or a cancel left from an earlier session
            ' is not reused.
            _bufferTastierino = ""
            _bufferAnnulloTastierino = False

            _tastNum = New V007_CommonKeypadPWD(Me.ParentForm, Localizzazione._DG("00010504"), "", 10, True)

            ' The keypad events fire while ShowDialog blocks, so the buffers are set by the time
            ' it returns.
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If Not _bufferAnnulloTastierino Then

                _txtPassword.Text = _bufferTastierino

                ' Logs in at once only when a user is already selected and the entered password is
                ' not blank after trimming; otherwise the value just waits in the password box.
                If (_lstNomeUtente.SelectedIndex > -1) And (_txtPassword.Text.Trim() <> "") Then
                    _btnEntra_Click(Nothing, Nothing)
                End If

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
