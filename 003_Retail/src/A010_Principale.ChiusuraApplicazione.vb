' Handles the main form's shutdown: it asks for confirmation when an operator is connected, then
' releases each cash or payment device enabled in the shared Libreria_Impostazioni settings,
' restores the system appearance, records the operator's exit, and ends the process. Each device
' step has its own Try, so a failure in one is logged and the later steps still run. The
' AutoScrollOffset override reports a fixed offset that depends on whether the left panel is
' visible.
Imports Retail.DBG_COMMON
Imports Retail.DISPOSITIVO_NEUROTEC
Imports FiscalPrinterLib


Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form


#Region "Dichiarazioni"

#End Region


#Region "Gestione eventi form"

    ''' <summary>
    ''' Steps run in a fixed order: confirmation, device shutdown, appearance restore, login trace,
    ''' then process end. Any exception that no inner Try catches reaches the outer handler, which
    ''' shows the traced error and still exits.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            '----> Richiesta conferma di chiusura
            If Operatore._connesso Then
                ' Declining sets e.Cancel and returns before any device is touched, so the form
                ' stays open with its connections intact. With no operator connected, the form
                ' closes without asking.
                If Not Msg.Question("Chiudere l'applicazione?", True, 0) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            '19/01/2018 - Gestione connessione via TCP al Safe Pay
            If Libreria_Impostazioni._VG_SafePay_state Then
                '*** Log-out dispositivo
                If Libreria_Impostazioni._VG_SafePay_diagnostic = 3 Then
                    ' A return value greater than zero counts as failure, but the user is only
                    ' informed and shutdown continues.
                    If DISPOSITIVO_SafePay.SafePay_LogOut() > 0 Then
                        Msg.Info("Log out dispositivo SafePay non riuscito.", True, 0)
                    End If
                    ' Logout is tried only at diagnostic level 3, and the level drops to 2 whether
                    ' or not the logout worked.
                    Libreria_Impostazioni._VG_SafePay_diagnostic = 2
                End If
                '*** Stop protocollo comunicazione
                DISPOSITIVO_SafePay.SafePay_ProtocolStop()
                Libreria_Impostazioni._VG_SafePay_diagnostic = 1
                Libreria_Impostazioni._VG_SafePay_diagnostic = 0
                Libreria_Impostazioni._VG_SafePayMatMsg = Nothing
                '*** Stop logging eventuale
                If Libreria_Impostazioni._VG_SafePay_logging_logfile.Trim = "" Then
                Else
                    ' Logging is stopped only when a log file name is configured, that is, when
                    ' the name is not blank after trimming.
                    DISPOSITIVO_SafePay.SafePay_LoggingStop()
                End If
            End If

            '----> Chiusura comunicazione con CashLogy SAS
            If Libreria_Impostazioni._VG_CASHLOGY_state Then

                Dim _err As String
                Dim num_comando() As String
                Try

                    If Not Libreria_Impostazioni._VG_CASHLOGY_SocketAlwaysOn Then
                        ' The "#E#" command goes either over a separate connection or, when the
                        ' socket is kept always on, over the shared persistent client.
                        _err = Cls_SocketTCPClient.INVIA_Indipendente(Libreria_Impostazioni._VG_CASHLOGY_serverIP, Libreria_Impostazioni._VG_CASHLOGY_serverPort, "#E#", 5)
                    Else
                        _err = Libreria_Impostazioni._VG_CASHLOGY_SocketTCPClient.INVIA(Libreria_Impostazioni._VG_CASHLOGY_serverIP, Libreria_Impostazioni._VG_CASHLOGY_serverPort, "#E#")
                    End If


                    num_comando = _err.Split("#"c)

                    If Not IsNothing(Libreria_Impostazioni._VG_CASHLOGY_SocketTCPClient) Then

                        ' If a shared persistent client exists, it is disposed and cleared in both
                        ' modes so no socket stays open.
                        Libreria_Impostazioni._VG_CASHLOGY_SocketTCPClient.Dispose()
                        Libreria_Impostazioni._VG_CASHLOGY_SocketTCPClient = Nothing

                    End If

                Catch ex As Exception

                    ' When sending or disposing fails, the error is logged and the CashLogy
                    ' process is killed as a fallback. If the kill also fails, that failure is
                    ' only logged.
                    GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

                    Try

                        '----> Chiusura forzata
                        Libreria_Impostazioni._VG_CASHLOGY_processo.Kill()

                    Catch ex1 As Exception

                        GestioneErrori.TraceErr(ex1, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

                    End Try

                End Try

            End If 'VG_CASHLOGY_attivo

            '17/05/2018
            If Libreria_Impostazioni._VG_CashKeeper_Enable Then

                Try

                    ' A False return is turned into an exception so it is logged the same way as a
                    ' thrown error, without stopping the remaining shutdown steps.
                    If Not B064_DispositivoCustomCashKeeper.TERMINATE_DEVICE() Then
                        Throw New Exception("Finalizzazione CashKeeper non riuscita")
                    End If

                Catch ex As Exception
                    GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
                End Try

            End If

            If Libreria_Impostazioni._VG_CashGuard_Enable Then

                Try

                    ' CashGuard follows the same pattern as CashKeeper: a False return is logged
                    ' as an error and shutdown goes on.
                    If Not B066_DispositivoCashGuard.TERMINATE_DEVICE() Then
                        Throw New Exception("Finalizzazione CashGuard non riuscita")
                    End If

                Catch ex As Exception
                    GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
                End Try

            End If

            If Libreria_Impostazioni._VG_VNEAutomaticCash_Enable Then
                ' This call has its own Try, so an exception here is only logged and the
                ' remaining steps still run.
                Try
                    B068_DispositivoVNEAutomaticCash.TERMINATE_DEVICE()
                Catch ex As Exception
                    GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
                End Try
            End If

            '16-11-2018 CASHDRO
            If Libreria_Impostazioni._VG_CashDro_Enabled Then
            End If

            '----> Chiusura attach
            If INFOSEC_GetAttachState(AppParameters.Postazione) Then
                ' When the station is still attached, it is switched to detached; the result is
                ' not used.
                If INFOSEC_SwitchAttachDetach(AppParameters.Postazione) Then
                End If
            End If

            '----> Colorazione Aspetto: ripristino colore iniziale
            If Libreria_Impostazioni._VG_ASPETTO_coloriSistema Then
                ' Both colour entries, 13 and 14, are restored one after the other whenever system
                ' colouring is enabled.
                GestioneColoriSistema.RipristinaColoreSistema(13)
                GestioneColoriSistema.RipristinaColoreSistema(14)
            End If

            '----> Colorazione Aspetto: ripristino Sfumatura
            If Libreria_Impostazioni._VG_ASPETTO_effettoVetro Then
                GestioneColoriSistema.RipristinaVetro()
            End If

            Try
                If Not IsNothing(_fingerGest) Then
                End If

            Catch ex As Exception
                GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            End Try

            ' ToUpper makes the setting case-insensitive, so "si" or "Si" also enable tracing. An
            ' exit is recorded, stamped with Now(), only for a connected operator.
            If Libreria_Impostazioni._VG_TRACCIA_INGRESSI_OPERATORI.ToUpper() = "SI" Then
                If Operatore._connesso Then
                    Operatore.TRACE_LOGIN(Operatore._codice, AppParameters.Postazione, AppParameters.Azienda, Nothing, True, False, False, String.Empty, Now(), False, "")
                End If

            End If

            ' The form is disposed and the message loop stopped, then End terminates the process
            ' immediately, so nothing after this handler runs.
            Me.Dispose()

            Application.Exit()
            End

        Catch ex As Exception
            ' The text returned by TraceErr is shown as the error message, and the application
            ' exits no matter where the failure happened.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            Application.Exit()
            End
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' X is 0 when the left panel is hidden and 174 when it is shown, while Y is always 30. The
    ''' setter discards any assigned value, so the offset cannot be changed from outside.
    ''' </summary>
    Public Overrides Property AutoScrollOffset() As Drawing.Point
        Get
            If Not _panSinistro.Visible Then
                Return New Point(0, 30)
            Else
                Return New Point(174, 30)
            End If
        End Get
        Set(ByVal value As Drawing.Point)
            Return
        End Set
    End Property


End Class
