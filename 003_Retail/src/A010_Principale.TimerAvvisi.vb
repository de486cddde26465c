' Background checks and remote-open handlers of the main form, driven mostly by timers and by
' events from other forms. CFAuto reads the hours since the last fiscal close through a stored
' procedure and, past 24, warns the user and can open the operator-drawer dialog. The newsstand
' and SafePay timers poll for messages; SafePay collects them in a shared array while they keep
' arriving and shows them together once an empty message is read. The keyboard timer polls key
' states with GetAsyncKeyState on every tick. WEBUPDATE_INIZIALIZZA builds a caller identifier,
' loads its configuration from the database and arms three manually timed periods.
Imports System.Runtime.InteropServices

Partial Public Class A010_Principale
    Inherits Form

    ''' <summary>
    ''' Decides from Get_OreDaUltimaCF whether a new fiscal close is required. A result of -1,
    ''' returned when the query fails, falls in the first case like any value up to 24, so no
    ''' warning appears. With 30 hours the Else branch runs.
    ''' </summary>
    Private Sub CFAuto()
        Try
            Dim ore As Integer = Get_OreDaUltimaCF()

            Select Case ore
                Case Is <= 24
                    'tutto ok
                Case Else
                    Msg.Info("Periodo inattivo!" & vbCrLf &
                             "Sono passate più di 24 ore dall'ultima chiusura fiscale." & vbCrLf &
                             "Effettua una nuova chiusura fiscale prima di iniziare a lavorare.")

                    ' Only shows an error; execution goes on to the drawer step whatever the
                    ' permission.
                    If Operatore._permessi.FORM_CHIUSURE_FISCALI = False Then
                        Msg.Err("Utente non abilitato ad effettuare le chiusure, selezionare l'utente prima di continuare.")
                    End If

                    'selezionare il cassetto
                    If Not IsNothing(A012_Scontrino1) Then
                        A012_Scontrino1.CTRLREMOTO_Registratore(True)
                        ' The drawer dialog opens only when operator drawers are enabled and a
                        ' drawer code is set.
                        If _VG_CASSETTO_OPERATORE_Enabled Then
                            If _VG_CASSETTO_OPERATORE._codCassetto_ <> String.Empty Then
                                ' Status 4 is written on the shared drawer object before the
                                ' dialog is shown. The dialog receives no drawer argument.
                                _VG_CASSETTO_OPERATORE._statoCassetto_ = 4 'chiuso in cassaforte

                                Using frm210 As New A210_Gestione_CassettiOperatori(Nothing, Nothing, 0, 0, Nothing)

                                    frm210.ShowDialog(Me)

                                End Using

                                ' Once the dialog has closed, ManualDispose still False is
                                ' reported as a failed drawer close.
                                If _VG_CASSETTO_OPERATORE.ManualDispose = False Then Msg.Err("Errore nella chiusura del cassetto")

                            End If

                        End If

                    End If

            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#Region "CFAUTO"

    ''' <summary>
    ''' Opens its own connection and runs the procedure with the position code as input and the
    ''' hours as output. It returns -1 if any step throws, after showing the error. KillConn runs in
    ''' Finally, so it also runs when Open fails.
    ''' </summary>
    Private Function Get_OreDaUltimaCF() As Integer
        Dim ore As Integer = -1

        Dim CN As New SqlClient.SqlConnection
        Try
            CN.ConnectionString = CNS(0)
            CN.Open()

            Dim parArr(1) As SqlClient.SqlParameter
            parArr(0) = GetPar__IN("@KPOS", Postazione, SqlDbType.NChar, 10)
            ' The output parameter is seeded with -1.
            parArr(1) = GetPar_OUT("@ORE", -1, SqlDbType.Int, 0)

            EseguiSPInTransazione(CN, Nothing, "SP_REGISTRATORI_GET_ORE_ULTIMA_CF", parArr, 0)

            'gestione dei parametri in output
            ore = parArr(1).Value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(CN)
        End Try

        Return ore
    End Function


#End Region

#Region "m e s s a g g i o   E d i c o l a"
    Private Sub _timerEdicola_Tick(sender As Object, e As EventArgs) Handles _timerEdicola.Tick
        Try
            ' The Static flag survives between ticks, so a tick that arrives while an earlier one
            ' is still running returns at once.
            Static edicolaOCCUPATO As Boolean = False
            If edicolaOCCUPATO Then Exit Sub
            edicolaOCCUPATO = True

            ' With the newsstand module off, the timer is switched off for good.
            If Not _Mod_EDICOLA Then Me._timerEdicola.Enabled = False : Exit Sub

            Dim messaggio As String = ""
            ' Each call returns one pending message, and the loop stops only on an exact empty
            ' string. A whitespace-only message is not shown but keeps the loop going. A failed
            ' query returns "" and so ends the loop.
            Do
                messaggio = Get_MessaggioEdicola(Postazione)
                'mostra 
                If messaggio.Trim <> "" Then Msg.Info(messaggio)
            Loop Until messaggio = ""

            edicolaOCCUPATO = False

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Function Get_MessaggioEdicola(ByVal codicePostazione As String) As String
        Dim messaggio As String = ""

        Dim CN As New SqlClient.SqlConnection
        Try
            CN.ConnectionString = CNS(0)
            CN.Open()

            Dim parArr(2) As SqlClient.SqlParameter
            parArr(0) = GetPar__IN("@KPOS", codicePostazione, SqlDbType.NChar, 10)
            parArr(1) = GetPar_OUT("@DATA", Now, SqlDbType.SmallDateTime, 0)
            parArr(2) = GetPar_OUT("@MESSAGGIO", 0, SqlDbType.NVarChar, 1000)

            EseguiSPInTransazione(CN, Nothing, "SP_EVENTI_EDICOLA_SELECT", parArr, _VG_errMode)


            'gestione dei parametri in output
            messaggio = parArr(2).Value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            KillConn(CN)
        End Try

        Return messaggio
    End Function

#End Region

#Region "dichiarazione oggetti per chiamate funzioni ricerche Articoli"

    ''' <summary>
    ''' Disposes the search form and clears the field, so the next search builds a new instance.
    ''' Setting the WithEvents field to Nothing also detaches these handlers.
    ''' </summary>
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try
            ' Mode 0 stores the row's ID, or "" when it is DBNull. Mode 1 sends a non-empty
            ' CODFIDELITY to the receipt as if it were a scanned barcode. Other modes do nothing.
            Select Case _ricercaMODE
                Case 0
                    _IDMenuFromRicerca = IIf(IsDBNull(valore.Item("ID")), "", valore.Item("ID"))
                Case 1
                    If Not IsDBNull(valore("CODFIDELITY")) AndAlso valore("CODFIDELITY") <> "" Then
                        Call A012_Scontrino1.AggiuntaArticoloRemotaByCodiceBarcode(valore("CODFIDELITY"))
                    End If
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

    Private Sub _btnTEST_Click(sender As Object, e As EventArgs) Handles _btnTEST.Click
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' The timer is disabled at the start and re-enabled in Finally, so ticks never overlap and
    ''' polling resumes even after an error. The minimize and close buttons are refreshed from the
    ''' operator's permissions on every tick.
    ''' </summary>
    Private Sub gestoreEventiTastiera(sender As Object, e As System.EventArgs) Handles _timerTastiera.Tick
        Try
            Me._timerTastiera.Enabled = False

            Me._pbp_MinimizeForm.Visible = Operatore._permessi.PRINCIPALE_CONSENTI_MINIMIZZA
            Me._pbp_CloseForm.Visible = Operatore._permessi.PRINCIPALE_CONSENTI_CHIUDI

            '-enter per uscita 19
            If GetAsyncKeyState(Keys.Enter) <> 0 Then
                ' Enter hides the touch panel only when it exists, is visible and
                ' MODALITAFUNZIONAMENTO is False.
                If Not IsNothing(A019_TouchTabacchi1) AndAlso A019_TouchTabacchi1.Visible AndAlso Not A019_TouchTabacchi1.MODALITAFUNZIONAMENTO Then
                    Me.A019_TouchTabacchi1.Visible = False
                End If
            End If

            '----------19-12-2013-----andare a scalare il font------
            If _VG_errMode = 144 OrElse _VG_errMode = 800 Then
                ' Reached only when _VG_errMode is 144 or 800. Escape resets the font offset,
                ' shows the new value on the test button and rescales the form.
                If GetAsyncKeyState(Keys.Escape) Then
                    _VG_SCALING_offsetFonts = 0
                    Me._CLSrescaleForm.ADJUSTFONTS = 0

                    _btnTEST.Text = _CLSrescaleForm.ADJUSTFONTS
                    _CLSrescaleForm.SCALAFORM()
                ElseIf GetAsyncKeyState(Keys.F1) = 0 AndAlso _
                       GetAsyncKeyState(Keys.F2) = 0 AndAlso _
                       GetAsyncKeyState(Keys.F3) = 0 AndAlso _
                       GetAsyncKeyState(Keys.F4) = 0 AndAlso _
                       GetAsyncKeyState(Keys.F5) = 0 Then
                    ' Resolution keys count only while none of F1 to F5 is held. For example, F1
                    ' held together with F7 changes nothing.
                    If GetAsyncKeyState(Keys.F6) Then
                        F_Media.ImpostaRisoluzione(800, 600)
                    ElseIf GetAsyncKeyState(Keys.F7) Then
                        F_Media.ImpostaRisoluzione(1024, 768)
                    ElseIf GetAsyncKeyState(Keys.F8) Then
                        F_Media.ImpostaRisoluzione(1280, 1024)
                    ElseIf GetAsyncKeyState(Keys.F9) Then
                        'L I B E R O
                    ElseIf GetAsyncKeyState(Keys.F11) Then
                        'L I B E R O
                    End If
                End If
            End If

            ' F9 shows a test error only when _VG_errMode is 900.
            If _VG_errMode = 900 Then
                If GetAsyncKeyState(Keys.F9) Then
                    Msg.Err("MESSAGGIO DI TEST", True)
                End If
            End If

            ' F2 closes the bill only while the dynamic panel is in the VENDITA state. Holding F2
            ' also blocks the resolution keys above.
            If GetAsyncKeyState(Keys.F2) Then 'e "CHIUDI CONTO" SE AL TAVOLO E CASSA
                If Me._statoPannelloDinamico = StatiPanDin.VENDITA Then
                    Call A012_Scontrino1._btnChiudiConto_Click(Nothing, Nothing)
                End If
            End If
            If _lblMessaggiTemporanei.Visible Then
                ' The temporary label hides once the elapsed whole seconds exceed the duration.
                ' With a duration of 5 and display at 10:00:00, it hides at the first tick at or
                ' after 10:00:06.
                If DateDiff(DateInterval.Second, _inizioVisualizzazioneMessaggioTemporaneo, Now) > _durataVisualizzazioneMessaggioTemporaneo Then
                    _lblMessaggiTemporanei.Visible = False
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            Me._timerTastiera.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when SafePay is active and diagnostic level is 3. lastUpdateMessage is Static and
    ''' remembers the last text sent to the display.
    ''' </summary>
    Private Sub _timerSafePay_Tick(sender As Object, e As EventArgs) Handles _timerSafePay.Tick
        Try
            Static lastUpdateMessage As String = ""

            If _VG_SafePay_state AndAlso _VG_SafePay_diagnostic = 3 Then 'DEBUG
                ' Device amounts are in hundredths, so 12345 becomes 123.45. A negative total or
                ' deposit ends the tick with no update.
                Dim totale As Decimal = DISPOSITIVO_SafePay.SafePay_TOTALE / 100
                If totale < 0 Then Exit Sub
                Dim deposito As Decimal = DISPOSITIVO_SafePay.SafePay_DEPOSITO / 100
                If deposito < 0 Then Exit Sub


                Dim displayMSG As String = ""
                ' The total is shown only with the matching permission, for example "SafePay -
                ' Tot: 123.45 Dep: 20.00", otherwise just "Dep: 20.00".
                If Operatore._permessi.SAFEPAY_VENDITA_VISUALIZZA_TOTALE Then displayMSG = "SafePay - Tot: " & Format(totale, "0.00") & " " Else displayMSG = ""
                displayMSG &= "Dep: " & Format(deposito, "0.00")

                Dim diagnosticMsg As String = "Totale: " & Format(totale, "0.00") & " Deposito: " & Format(deposito, "0.00")

                ' The display is rewritten only when the text changed and the receipt control
                ' exists. In addition, either the last-sale text must have stayed past its
                ' permanence seconds, or the bill total must be above zero.
                If lastUpdateMessage <> displayMSG AndAlso Not IsNothing(A012_Scontrino1) AndAlso
                    (DateDiff(DateInterval.Second, _VG_SafePay_utimaVenditaLastUpdate, Now) > _VG_SafePay_utimaVenditaSecondiPermanenza _
                    Or A012_Scontrino1.TOTCONTO > 0) Then
                    A012_Scontrino1.stringaDisplayGeneral = displayMSG
                    lastUpdateMessage = displayMSG
                End If

                Dim message As String = ""
                message = DISPOSITIVO_SafePay.SafePay_Message

                'carico i messaggi in memoria e li visualizzo poi in un popup
                If _VG_SafePayTimMsg Then
                    ' A non-empty message is stored only if the exact same text is not already in
                    ' the shared array. It is written into the last slot after
                    ' aggiungiElementoMatriceStringhe.
                    If message <> "" Then
                        'carico in memoria
                        Dim esiste As Boolean = False
                        If Not IsNothing(_VG_SafePayMatMsg) Then
                            For i = 0 To UBound(_VG_SafePayMatMsg)
                                If _VG_SafePayMatMsg(i) = message Then esiste = True : Exit For
                            Next
                        End If
                        If Not esiste Then
                            Call aggiungiElementoMatriceStringhe(_VG_SafePayMatMsg)
                            _VG_SafePayMatMsg(UBound(_VG_SafePayMatMsg)) = message
                        End If
                    Else
                        'rilascio msg
                        Dim avvisi As String = ""
                        ' An empty message releases the batch: collected lines are joined with
                        ' CRLF, the array is cleared and one popup is shown. The reads A, A, B, ""
                        ' give a popup with A and B once each.
                        If Not IsNothing(_VG_SafePayMatMsg) Then
                            For i = 0 To UBound(_VG_SafePayMatMsg)
                                avvisi &= _VG_SafePayMatMsg(i) & vbCrLf
                            Next
                        End If
                        _VG_SafePayMatMsg = Nothing
                        If avvisi.Trim <> "" Then Msg.Info("/!\   AVVISI SAFEPAY   /!\" & vbCrLf & vbCrLf & avvisi, True, 1)
                    End If
                End If

                ' The diagnostic form gets the total/deposit string on every tick. For a non-empty
                ' message, Message is assigned twice: first a timestamped separator line, then the
                ' message itself.
                If Not IsNothing(_formDispositivoSafePay) Then
                    With _formDispositivoSafePay
                        .DEBUG_TICK = True

                        'sovrascrivo la mia label con la misto TOT DEP
                        .StringaTotDep = diagnosticMsg

                        If message <> "" Then
                            .Message = Now & " ------------------------------------------------------------"
                            .Message = message
                        End If
                    End With
                End If
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Opens the product record for a code requested by the received-orders form, as a modal
    ''' dialog, only with the TASTO_ARTICOLI permission. Layout stays suspended until the dialog
    ''' closes.
    ''' </summary>
    Public Sub ApriAnagraficaProdotto_REMOTA_FROM_MULTIAZ(ByVal codiceProdotto As String) Handles _formMultiazOrdiniRicevuti.richiestaAperturaRemotaAnagraficaProdotto
        Try
            If Operatore._permessi.TASTO_ARTICOLI = False Then Exit Sub
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Me.SuspendLayout()
            STATI_PULSANTI_PANDIN(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_01) = False

            _formArticoliAnagrafica = New A030_ArticoliAnagrafica(Me, Nothing, 0, 0)
            _formArticoliAnagrafica.Articolo = GetArticoloFromCode(codiceProdotto)

            _formArticoliAnagrafica._bnQta.Enabled = True
            _formArticoliAnagrafica._bnArtFornitore.Enabled = True

            Call _formArticoliAnagrafica.ShowDialog()

            Me.ResumeLayout()
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Switches the dynamic panel off, then shows the documents form non-modally with the given
    ''' type and code already set. Nothing happens without the TASTO_DOCUMENTIFISCALI permission.
    ''' </summary>
    Public Sub ApriDocumentisticaA135_REMOTA_FROM_FATT_DIFFERITA(ByVal codiceDocumento As String, ByVal tipoDocumento As Byte) Handles _formFatturaDifferita.richiestaAperturaRemotaDocumentiscaA135
        Try
            If Operatore._permessi.TASTO_DOCUMENTIFISCALI = True Then

                ImpostaPannelloDinamico(StatiPanDin.DISATTIVO) 'SPENGO TUTTO
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Me.SuspendLayout()
                STATI_PULSANTI_PANDIN(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_01) = False

                _formDocumentistica = New A135_Documentistica(Me, Me, 0, 0)
                _formDocumentistica._tipoDocumento_ = tipoDocumento
                _formDocumentistica._codiceDocumento_ = codiceDocumento
                _formDocumentistica.Visible = True

                Me.ResumeLayout()
                Cursor.Current = System.Windows.Forms.Cursors.Default

            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Function AlertDocumentiFe(ByRef msg As String) As Boolean
        Dim baloon As Boolean = False

        Try
            Dim parArr(3) As SqlClient.SqlParameter
            parArr(0) = GetPar_OUT("@attivaTimer", False, SqlDbType.Bit, 0)
            parArr(1) = GetPar_OUT("@msg", String.Empty, SqlDbType.NVarChar, 1000)
            parArr(2) = GetPar__IN("@ggSdIPrivati", _VG_ADE_ggResponseSdIPrivati, SqlDbType.Int, 0)
            parArr(3) = GetPar__IN("@ggSdIPA", _VG_ADE_ggResponseSdIPA, SqlDbType.Int, 0)

            ExecSP_FAST("SP_ADE_CHECK_STATO_INVII", parArr, 0)

            baloon = parArr(0).Value
            msg = parArr(1).Value

        Catch ex As Exception
            Throw ex
        End Try

        Return baloon
    End Function

    Private Sub _lblWarningFatture_Click(sender As Object, e As EventArgs) Handles _lblWarningFatture.Click
        Try
            ' Clicking the warning label only hides it.
            _lblWarningFatture.Visible = False
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The icon turns red and setup stops when _HandycapProgramma is set or the configuration check
    ''' fails; otherwise it turns green. Any exception disables the timer and sets the icon back to
    ''' red.
    ''' </summary>
    Private Sub WEBUPDATE_INIZIALIZZA()
        Try
            If _HandycapProgramma OrElse Not WEBUPDATE_CFG_OK() Then
                _pcbWEBUPDATE.BackgroundImage = F_Media.GetImg(_VG_mainRoot & "\IMMAGINI\WEB UPDATE ICON\EXP_RED.png")
                Exit Sub
            Else
                _pcbWEBUPDATE.BackgroundImage = F_Media.GetImg(_VG_mainRoot & "\IMMAGINI\WEB UPDATE ICON\EXP_GREEN.png")
            End If

            ' List.Find returns Nothing when no default merchant exists. The member access on the
            ' next line then throws, and the catch disables the service.
            Dim esercenteDef As Esercente = _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)

            ' The caller identifier joins position, merchant code, fiscal code and company code
            ' with _WEBUPDATE_Separatore. Every configuration value below is read under this key.
            _WEBUPDATE_IDENTIFICATIVO_CHIAMANTE = Postazione & _WEBUPDATE_Separatore & esercenteDef._DA_codice & _WEBUPDATE_Separatore & esercenteDef._DA_cFiscale & _WEBUPDATE_Separatore & esercenteDef._codiceAzienda
            'aggiorno o inserisco lo stato del chiamante in DB
            DB_PULSE_INSERT(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, 1000, "")

            'rec werb update configuration
            _WEBUPDATE_pathFileAggiornamenti = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "pathFileAggiornamenti")
            ' The updates folder and, below, the download folder are created when missing.
            If Not IO.Directory.Exists(_WEBUPDATE_pathFileAggiornamenti) Then IO.Directory.CreateDirectory(_WEBUPDATE_pathFileAggiornamenti)


            _WEBUPDATE_extFileAggiornamenti = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "extFileAggiornamenti")


            _WEBUPDATE_prefxFileINSERT = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "prefxFileINSERT")
            _WEBUPDATE_prefxFileUPDATE = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "prefxFileUPDATE")
            _WEBUPDATE_prefxFileSCRIPT = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "prefxFileSCRIPT")

            _WEBUPDATE_FTP_HOST = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "ftpHost")
            _WEBUPDATE_FTP_HOST_DIR = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "ftpHostDir")
            _WEBUPDATE_FTP_UID = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "ftpUid")
            _WEBUPDATE_FTP_PWD = "FTP_PASSWORD_PLACEHOLDER"
            _WEBUPDATE_FTP_DownloadPath = DB_CONFIGS_GET(_WEBUPDATE_IDENTIFICATIVO_CHIAMANTE, "ftpDownloadPath")
            'CREO DIRECTORY DWD IF NOT EXISTS
            If Not IO.Directory.Exists(_WEBUPDATE_FTP_DownloadPath) Then IO.Directory.CreateDirectory(_WEBUPDATE_FTP_DownloadPath)

            ' The operator code is read with an empty caller key. A blank value stops setup before
            ' the timer is enabled.
            _WEBUPDATE_codiceOperatoreDB = DB_CONFIGS_GET("", "codiceOperatoreDB")
            If _WEBUPDATE_codiceOperatoreDB.Trim = "" Then
                Msg.Info("Impossibile recuperare operatore, il servizio non verrà avviato.")
                Exit Sub
            End If

            'uso timers in modo manuale
            _WEBUPDATE_Timer1On = True
            _WEBUPDATE_Timer1Start = Now
            ' Periods are in minutes: with a non-zero _VG_errMode each is 1, otherwise 60, 5 and 5
            ' for the three periods.
            _WEBUPDATE_Timer1TickMin = IIf(_VG_errMode <> 0, 1, 60)
            'periodo del check del servere - default = 5 min
            _WEBUPDATE_Timer2On = True
            _WEBUPDATE_Timer2Start = Now
            _WEBUPDATE_Timer2TickMin = IIf(_VG_errMode <> 0, 1, 5)
            _WEBUPDATE_Timer3On = True
            _WEBUPDATE_Timer3Start = Now

            _WEBUPDATE_Timer3TickMin = IIf(_VG_errMode <> 0, 1, 5)
            _timerWEBUPDATE.Enabled = True

        Catch ex As Exception
            'in caso di errore si disabilita
            _timerWEBUPDATE.Enabled = False
            _pcbWEBUPDATE.BackgroundImage = F_Media.GetImg(_VG_mainRoot & "\IMMAGINI\WEB UPDATE ICON\EXP_RED.png")
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

End Class
