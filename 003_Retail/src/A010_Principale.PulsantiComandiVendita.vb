' Routes the main form's sales-screen command buttons. Each handler checks a permission, a module
' flag or the current panel state, then does one of three things: forwards the request to the
' receipt control A012_Scontrino1, toggles an overlay control, or opens a dialog form. The X
' buttons switch the dynamic panel through ImpostaPannelloDinamico, and a second press on the same
' button returns to an inactive or sales state. The panel-switching and login handlers refuse to
' act while the split-bill or divided-bill control is visible. Several ClickPlus handlers branch
' on longClick, so one button carries two commands, and each handler reports exceptions through
' Msg.Err and TraceErr with the same global error settings.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"


    '[ PANNELLI DINAMICO ]


    ' SAFE PAY (JSON)


#Region "Ricerca generalizzata"

    ' RICERCA

#End Region

#End Region

    ''' <summary>
    ''' Opens the A214_AdE_Corrispettivi window only for operators with SETTAGGI_IMPOSTAZIONI;
    ''' without it the method returns silently, with no message. Button 11 of the DOCUMENTI panel is
    ''' disabled before the form is created and re-enabled only if creation throws, so another press
    ''' cannot create a second instance while this one is alive.
    ''' </summary>
    Public Sub OPEN_AdECorrispettivi()

        Try
            If Operatore._permessi.SETTAGGI_IMPOSTAZIONI = False Then
                Exit Sub
            End If

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' SuspendLayout is matched by ResumeLayout both on the normal path and in the Catch,
            ' so an error does not leave the form's layout suspended.
            Me.SuspendLayout()

            Me.STATI_PULSANTI_PANDIN(A010_Principale.StatiPanDin.DOCUMENTI, A010_Principale.PulsantiPanDin.Pulsante_11) = False
            ' The form is kept in the _formAdECorrispettivi field and shown modelessly by setting
            ' Visible, so this method returns at once while the window stays open.
            _formAdECorrispettivi = New A214_AdE_Corrispettivi(Me, Me, 0, 0)
            _formAdECorrispettivi.Visible = True

            Me.ResumeLayout()
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            Me.ResumeLayout()
            ' Restores the button disabled above so the operator can try again after the error.
            Me.STATI_PULSANTI_PANDIN(A010_Principale.StatiPanDin.DOCUMENTI, A010_Principale.PulsantiPanDin.Pulsante_11) = True
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Works only with the restaurant module; otherwise it shows a three-part localized message and
    ''' stops. Before switching to the RISTORANTE panel it closes any split or divided-bill view. A
    ''' split in progress is abandoned in this order: split mode is turned off, the account
    ''' IDCONTOTOSPLIT_RISTO is reloaded into the receipt control, then the split control is hidden.
    ''' </summary>
    Private Sub _pbp_T01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T01.Click
        If Not Guardian._Mod_RISTORANTE Then
            Msg.Info(Localizzazione._DG("88880602") & Chr(13) & Chr(10) & Localizzazione._DG("88880603") & Chr(13) & Chr(10) & Localizzazione._DG("88880604"), True, 0)
            Exit Sub
        End If

        Try
            '----------------------------- GESTIONE SPLIT CONTO
            If A018_SplitScontrino1.Visible = True Then
                A012_Scontrino1._MODESPLIT = False
                A012_Scontrino1.CaricaDatiContoAttivo(IDCONTOTOSPLIT_RISTO)

                A018_SplitScontrino1.Visible = False
            End If

            '----------------------------- GESTIONE CONTO SUDDIVISO
            If A025_ContoSuddiviso1.Visible = True Then A025_ContoSuddiviso1.Visible = False

            ImpostaPannelloDinamico(A010_Principale.StatiPanDin.RISTORANTE)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards payment selection to the receipt control; does nothing if that control has not been
    ''' created.
    ''' </summary>
    Private Sub _pbp_T02_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T02.Click
        Try
            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_SelezionePagamento()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' The SCONTRINO_RESOSUSINGOLO check sits outside the Try, and a denied operator gets a fixed
    ''' Italian message instead of a localized one. Short and long presses behave the same: both
    ''' forward the single-item return to the receipt control.
    ''' </summary>
    Private Sub _pbp_T03_Timer_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_T03_Timer.ClickPlus
        If Not Operatore._permessi.SCONTRINO_RESOSUSINGOLO Then Msg.Info("Utente non abilitato.", True, 0) : Exit Sub

        Try
            If IsNothing(A012_Scontrino1) Then Exit Sub

            A012_Scontrino1.CTRLREMOTO_ResoSuSingolo()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Silent when VENDITA_VENDITA_LIBERA is denied. A short press sets nextArticleFreeSell and a
    ''' long press sets nextArticleFreeSellSPECIAL on the receipt control; nothing else happens
    ''' here, so any effect belongs to that control.
    ''' </summary>
    Private Sub _pbp_T04_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_T04.ClickPlus

        Try
            If Not Operatore._permessi.VENDITA_VENDITA_LIBERA Then Exit Sub

            If Not longClick Then
                '[ CAMBIO COMELE ]
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.nextArticleFreeSell = True
            Else
                '[ BARA SOTTO ]
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.nextArticleFreeSellSPECIAL = True
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Has two roles. While _VG_TASTO_OMAGGIO_State is set it runs the remote free-item procedure
    ''' and skips the newsstand module check entirely. Otherwise it requires the newsstand module
    ''' and toggles the bundle overlay: the first press shows it, and the second reads its bundle
    ''' code, opens the bundle detail dialog when the code is not blank, then hides the overlay.
    ''' </summary>
    Private Sub _pbp_T05_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_T05.ClickPlus

        Try
            '[ EX-SBLOCCO ARTICOLI ]
            If _VG_TASTO_OMAGGIO_State Then
                A012_Scontrino1.VARIAZIONIProceduraRemotaOmaggioProdotto()
                Exit Sub
            End If

            If Not Guardian._Mod_EDICOLA Then
                Msg.Info(Localizzazione._DG("88880602") & Chr(13) & Chr(10) & Localizzazione._DG("88880603") & Chr(13) & Chr(10) & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If A016_EdicolaBoundleTouch1.Visible Then
                Dim cBoundle As String = A016_EdicolaBoundleTouch1.CodiceBoundle

                ' A code that is blank or only spaces skips the dialog, but the overlay is still
                ' hidden below.
                If cBoundle.Trim <> "" Then
                    Dim _formBundle As A055_EdicolaBundleDati = New A055_EdicolaBundleDati(Me, Nothing, 0, 0, cBoundle)
                    _formBundle.ShowDialog(Me)
                    ' A form shown with ShowDialog is not disposed when it closes, so it is
                    ' disposed here explicitly.
                    _formBundle.Dispose()
                End If

                A016_EdicolaBoundleTouch1.Visible = False
            Else
                A016_EdicolaBoundleTouch1.Visible = True
                A016_EdicolaBoundleTouch1.BringToFront()
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' _VG_TASTO_DUPLICASCONTRINO_State picks the role. At 0 it flags the receipt control to
    ''' duplicate the fiscal receipt; any other value requests a newsstand update through
    ''' REQUIRE_EDI_UPDATE instead.
    ''' </summary>
    Private Sub _pbp_T06_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T06.Click

        Try
            '[ EVEN ]
            If _VG_TASTO_DUPLICASCONTRINO_State = 0 Then
                '[ DUPLICA SCONTRINO FISCALE ]
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.duplicazioneScontrino = True
            Else
                '[ EDICOLA UPDATE ]
                REQUIRE_EDI_UPDATE()
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Handles both Click and DoubleClick. With VENDITA_BLOCCATOUCH, the check box state is copied
    ''' to the touch, free-sale and receipt controls, so all three switch mode together. Without it
    ''' the box is forced unchecked and all three are set to False, whatever was clicked.
    ''' </summary>
    Private Sub _pbp_T07_Check_Click(sender As Object, e As EventArgs) Handles _pbp_T07_Check.DoubleClick, _pbp_T07_Check.Click

        Try
            If Operatore._permessi.VENDITA_BLOCCATOUCH Then
                If Not IsNothing(A013_Touch1) Then A013_Touch1.MODALITAFUNZIONAMENTO = _pbp_T07_Check.Checked
                If Not IsNothing(A017_VenditaLibera1) Then A017_VenditaLibera1.modalitaProgrammazione = _pbp_T07_Check.Checked
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.modalitaProgrammazione = _pbp_T07_Check.Checked
            Else
                If _pbp_T07_Check.Checked Then _pbp_T07_Check.Checked = False

                If Not IsNothing(A013_Touch1) Then A013_Touch1.MODALITAFUNZIONAMENTO = False
                If Not IsNothing(A017_VenditaLibera1) Then A017_VenditaLibera1.modalitaProgrammazione = False
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.modalitaProgrammazione = False
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' A short press asks the receipt control to select a customer. A long press opens the general
    ''' search, or closes it if _frmRicerca already refers to a form. The receipt control must exist
    ''' even for the search path, because of the check above. The search is modal, so this handler
    ''' waits until it closes.
    ''' </summary>
    Private Sub _pbp_T08_Timer_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_T08_Timer.ClickPlus
        Try
            If IsNothing(A012_Scontrino1) Then Exit Sub

            If Not longClick Then
                A012_Scontrino1.CTRLREMOTO_SelezioneCliente()
            Else
                '-----------------------------------------------------------------
                ' [ RICERCA GENERALIZZATA ]
                If IsNothing(_frmRicerca) Then
                    ' Records 1 in _ricercaMODE, against 0 for the menu searches in X09 and X11,
                    ' before the modal dialog opens; the search is built with 150 where those pass
                    ' 2.
                    _ricercaMODE = 1
                    _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 150, 1, Nothing, Nothing, False, False)
                    _frmRicerca.ShowDialog(Me)
                Else
                    _frmRicerca.Close()
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Both branches require VENDITA_VENDITA_VALORE and silently do nothing without it. When
    ''' _VG_TOUCHTABACCHI_Attivo is set it toggles the tobacco touch overlay, otherwise the
    ''' free-sale overlay. A newly shown overlay is brought to the front, and focus is handed back
    ''' to the receipt control in either case.
    ''' </summary>
    Private Sub _pbp_T09_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T09.DoubleClick, _pbp_T09.Click

        Try
            If _VG_TOUCHTABACCHI_Attivo Then
                If Operatore._permessi.VENDITA_VENDITA_VALORE Then
                    With A019_TouchTabacchi1
                        .Visible = Not .Visible
                        If .Visible = True Then .BringToFront()
                        A012_Scontrino1.REFOCUS(Nothing, Nothing)
                    End With
                End If
            Else
                If Operatore._permessi.VENDITA_VENDITA_VALORE Then

                    A017_VenditaLibera1.Visible = Not A017_VenditaLibera1.Visible

                    If A017_VenditaLibera1.Visible = True Then
                        A017_VenditaLibera1.BringToFront()
                    End If

                    A012_Scontrino1.REFOCUS(Nothing, Nothing)
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards the add-one command to the receipt control when that control exists.
    ''' </summary>
    Private Sub _pbp_T10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T10.Click
        Try
            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_AumentaDiUno()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' A short press deletes a row; a long press clears the whole account. The long press calls
    ''' CTRLREMOTO_CancellaConto_MESSAGGIO before CTRLREMOTO_CancellaConto, both with False, and
    ''' that order is kept.
    ''' </summary>
    Private Sub _pbp_T11_Timer_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_T11_Timer.ClickPlus

        Try
            If Not IsNothing(A012_Scontrino1) Then
                If longClick Then
                    A012_Scontrino1.CTRLREMOTO_CancellaConto_MESSAGGIO(False)
                    A012_Scontrino1.CTRLREMOTO_CancellaConto(False)
                Else
                    A012_Scontrino1.CTRLREMOTO_CancellaRiga()
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards the talking-receipt command to the receipt control when it exists.
    ''' </summary>
    Private Sub _pbp_T12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T12.Click
        Try
            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_ScontrinoParlante()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards the change command to the receipt control when it exists.
    ''' </summary>
    Private Sub _pbp_T13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T13.Click
        Try
            If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_Resto()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Calls CTRLREMOTO_Registratore with False. Then, for operators allowed fiscal closures with
    ''' the per-operator drawer feature enabled, it checks the assigned drawer code. An empty
    ''' _codCassetto_ forces a logout through _pbp_LOGIN_Click, which shows the login dialog again
    ''' before this handler returns.
    ''' </summary>
    Private Sub _pbp_T14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_T14.Click
        Try
            If Not IsNothing(A012_Scontrino1) Then
                A012_Scontrino1.CTRLREMOTO_Registratore(False)

                '----------------------------- SE NON C'E UN CASSETTO PROF ATTIVO SULLA POST
                '                               RIVERIFICO
                If Operatore._permessi.FORM_CHIUSURE_FISCALI Then
                    If _VG_CASSETTO_OPERATORE_Enabled Then
                        If _VG_CASSETTO_OPERATORE._codCassetto_ = String.Empty Then
                            '----------------------------- LOGOUT FORZATO
                            _pbp_LOGIN_Click(Nothing, Nothing)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "X - Systeme"


    ''' <summary>
    ''' Switches to the ANAGRAFICHE panel, or back to VENDITA when already there; going back needs
    ''' MAIN_VENDITA, otherwise the panel stays as it is. Unlike X03 to X05, it never selects
    ''' DISATTIVO.
    ''' </summary>
    Private Sub _pbp_X01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X01.DoubleClick, _pbp_X01.Click
        ' Refuses the panel change while either bill-splitting control is visible; this check sits
        ' outside the Try.
        If A018_SplitScontrino1.Visible Or A025_ContoSuddiviso1.Visible Then Exit Sub

        Try
            If _statoPannelloDinamico <> A010_Principale.StatiPanDin.ANAGRAFICHE Then
                ImpostaPannelloDinamico(A010_Principale.StatiPanDin.ANAGRAFICHE)
            Else
                If Operatore._permessi.MAIN_VENDITA Then ImpostaPannelloDinamico(A010_Principale.StatiPanDin.VENDITA)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Toggle: the first press selects SETTAGGI, and a press while it is already shown selects
    ''' DISATTIVO.
    ''' </summary>
    Private Sub _pbp_X03_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X03.DoubleClick, _pbp_X03.Click
        If A018_SplitScontrino1.Visible Or A025_ContoSuddiviso1.Visible Then Exit Sub

        Try
            If _statoPannelloDinamico <> A010_Principale.StatiPanDin.SETTAGGI Then
                ImpostaPannelloDinamico(A010_Principale.StatiPanDin.SETTAGGI)
            Else
                ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Same toggle as X03, using the DOCUMENTI panel.
    ''' </summary>
    Private Sub _pbp_X04_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X04.DoubleClick, _pbp_X04.Click
        If A018_SplitScontrino1.Visible Or A025_ContoSuddiviso1.Visible Then Exit Sub

        Try
            If _statoPannelloDinamico <> A010_Principale.StatiPanDin.DOCUMENTI Then
                ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DOCUMENTI)
            Else
                ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Same toggle as X03, using the STAMPE panel.
    ''' </summary>
    Private Sub _pbp_X05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X05.DoubleClick, _pbp_X05.Click
        If A018_SplitScontrino1.Visible Or A025_ContoSuddiviso1.Visible Then Exit Sub

        Try
            If _statoPannelloDinamico <> A010_Principale.StatiPanDin.STAMPE Then
                ImpostaPannelloDinamico(A010_Principale.StatiPanDin.STAMPE)
            Else
                ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Public, so other handlers such as T14 can force a logout. The steps run in order: deactivate
    ''' the panel, trace the logout if enabled, wipe the operator identity, shut down SafePay, then
    ''' show the login dialog. A login that does not return OK ends the application; a successful
    ''' one returns to sales if permitted and calls KICKSTART.
    ''' </summary>
    Public Sub _pbp_LOGIN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_LOGIN.DoubleClick, _pbp_LOGIN.Click
        If A018_SplitScontrino1.Visible Or A025_ContoSuddiviso1.Visible Then Exit Sub
        Dim fLogin As A005_LogForm

        Try
            '----------------------------- SPOTO L'IMPOSTAZIONE DELLE OPZIONI
            ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)

            '----------------------------- INSERIMENTO REGISTRAZIONE LOG OUT OPERATORE
            If _VG_TRACCIA_INGRESSI_OPERATORI.ToUpper = "SI" Then
                ' The logout trace uses the old Operatore._codice, so it must run before the
                ' fields below are cleared. Tracing is on only when _VG_TRACCIA_INGRESSI_OPERATORI
                ' is "SI" in any letter case.
                Operatore.TRACE_LOGIN(Operatore._codice, AppParameters.Postazione, AppParameters.Azienda, Nothing, True, False, False, String.Empty, Now, False, "")
            End If

            Operatore._connesso = False
            Operatore._codice = ""
            Operatore._nome = ""
            Operatore._password = ""
            Operatore._tipologia = ""
            ' Permissions are replaced with what GETEMPTY_tipologiaOperatore returns, so the
            ' previous operator's rights do not carry past the logout.
            Operatore._permessi = Operatore.GETEMPTY_tipologiaOperatore()

            '[ SHUTDOWN SAFEPAY ]
            If _VG_SafePay_state Then
                '[ LOG OUT DEVICE ]
                '-----------------------------
                If _VG_SafePay_diagnostic = 3 Then
                    ' The device is logged out only when the diagnostic level is 3. A positive
                    ' response is reported as a failure, but shutdown goes on and the level drops
                    ' to 2 regardless.
                    Dim logOutResponse As Integer = DISPOSITIVO_SafePay.SafePay_LogOut()
                    If logOutResponse > 0 Then Msg.Info("Log out dispositivo SafePay non riuscito.", True, 0)
                    _VG_SafePay_diagnostic = 2
                End If

                '[ SHUTDOWN PROTOCOL ]
                '---------------------------------------------
                DISPOSITIVO_SafePay.SafePay_ProtocolStop()
                ' The protocol stop runs whenever SafePay is active, at any diagnostic level. The
                ' level then passes through 1 to 0, and the stored message is cleared.
                _VG_SafePay_diagnostic = 1

                '[ RESET ]
                '---------------------------------------------
                _VG_SafePay_diagnostic = 0
                _VG_SafePayMatMsg = Nothing
            End If

            fLogin = New A005_LogForm(True)
            fLogin.ShowDialog()
            ' Any result other than OK exits the application. The End statement after
            ' Application.Exit stops the process at once, so nothing below runs without a
            ' logged-in operator.
            If fLogin.DialogResult <> System.Windows.Forms.DialogResult.OK Then
                Application.Exit()
                End
            End If
            '----------------------------- LOGGATO IN
            If Operatore._permessi.MAIN_VENDITA Then ImpostaPannelloDinamico(A010_Principale.StatiPanDin.VENDITA)

            ' Runs after every successful login, whether or not the sales panel was selected.
            KICKSTART()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "X - Vendita"

    ''' <summary>
    ''' Opens take-away management modally between SuspendLayout and ResumeLayout, and disposes the
    ''' form once it closes.
    ''' </summary>
    Private Sub _pbp_X08_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_X08.Click
        Try
            Me.SuspendLayout()
            Dim _formAsporto As A184_GestioneAsporto = New A184_GestioneAsporto(Me, Nothing, 0, 0)
            _formAsporto.ShowDialog(Me)
            _formAsporto.Dispose()
            Me.ResumeLayout()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only on the VENDITA panel. A short press opens the menu search in mode 0, or closes an
    ''' open one, then applies any chosen menu with CTRLREMOTO_ApplicaMenu. A long press opens the
    ''' menu registry dialog instead.
    ''' </summary>
    Private Sub _pbp_X09_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_X09.ClickPlus

        Try
            If _statoPannelloDinamico <> A010_Principale.StatiPanDin.VENDITA Then Exit Sub

            If Not longClick Then
                ' Cleared before the search so a menu id left by an earlier search is not applied
                ' if this one returns nothing.
                _IDMenuFromRicerca = ""
                If IsNothing(_frmRicerca) Then
                    _ricercaMODE = 0
                    _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 2, 1, Nothing, Nothing, False, False)
                    _frmRicerca.ShowDialog(Me)
                Else
                    _frmRicerca.Close()
                End If

                '----------------------------- VERIFICA RISULTATO RICERCA
                If _IDMenuFromRicerca.Trim = "" Then Exit Sub
                ' The id is upper-cased and trimmed first, so " m01 " is applied as "M01".
                A012_Scontrino1.CTRLREMOTO_ApplicaMenu(_IDMenuFromRicerca.ToUpper.Trim)
                Exit Sub
            End If

            Me.SuspendLayout()
            Dim _formMenuAnag As B026_MenuAnagrafica = New B026_MenuAnagrafica(Me, Nothing, 0, 0)
            _formMenuAnag.ShowDialog(Me)
            _formMenuAnag.Dispose()
            Me.ResumeLayout()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as X09, including the VENDITA guard and mode 0 search; the chosen menu is applied
    ''' with CTRLREMOTO_ApplicaMenuFISSO instead of CTRLREMOTO_ApplicaMenu.
    ''' </summary>
    Private Sub _pbp_X11_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_X11.ClickPlus

        Try
            If _statoPannelloDinamico <> A010_Principale.StatiPanDin.VENDITA Then Exit Sub

            If Not longClick Then
                _IDMenuFromRicerca = ""

                '-----------------------------------------------------------------
                ' [ RICERCA GENERALIZZATA ]
                If IsNothing(_frmRicerca) Then
                    _ricercaMODE = 0
                    _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 2, 1, Nothing, Nothing, False, False)
                    _frmRicerca.ShowDialog(Me)
                Else
                    _frmRicerca.Close()
                End If

                '----------------------------- VERIFICA RISULTATO RICERCA
                If _IDMenuFromRicerca.Trim = "" Then Exit Sub
                A012_Scontrino1.CTRLREMOTO_ApplicaMenuFISSO(_IDMenuFromRicerca.ToUpper.Trim)
                Exit Sub
            End If

            Me.SuspendLayout()
            Dim _formMenuAnag As B026_MenuAnagrafica = New B026_MenuAnagrafica(Me, Nothing, 0, 0)
            _formMenuAnag.ShowDialog(Me)
            Me.ResumeLayout()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Acts only on the VENDITA panel. With _VG_LYBRO_Attiva, a short press loads an order into the
    ''' receipt control and a long press opens the I_Lybro setup. Without it, either press sets
    ''' trigger_INIBISCIPROXCOMANDA on the receipt control.
    ''' </summary>
    Private Sub _pbp_X10_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_X10.ClickPlus

        Try
            If _statoPannelloDinamico <> A010_Principale.StatiPanDin.VENDITA Then Exit Sub

            If _VG_LYBRO_Attiva Then
                If Not longClick Then
                    If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_Lybro_CaricaOrdine()
                Else
                    I_Lybro.OpenSetup()
                End If
            Else
                '[ INIBIRE COMANDA ]
                A012_Scontrino1.trigger_INIBISCIPROXCOMANDA = True
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

End Class
