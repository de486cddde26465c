' Manages which serial port each of two devices uses at the current workstation, Postazione,
' through the form's two port combos. Opening either combo reloads it from a stored procedure
' listing the free ports, leaving out the ports already shown in _CmbPorta and in the other device
' combo. Choosing an entry rewrites that device's row in one transaction: the row is removed first
' and, unless the choice is blank, inserted again with the new port and fixed serial settings. The
' last saved port of each combo is kept in _portaPhotoEuro and _portaAzzurra, so picking the same
' value again does nothing. For the Azzurra combo, the reader object held on the calling
' A010_Principale form is also disposed, replaced or restored to match the saved port.
Imports System.Data.SqlClient
Imports Retail.GestioneDB

Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Looks up the name stored for a port code through a stored procedure with an output
    ''' parameter, on its own connection that KillConn releases in Finally. Any failure, including a
    ''' NULL output value (CStr of DBNull throws), is shown to the user and returns the empty
    ''' string.
    ''' </summary>
    Private Function getDenominazioneFromIDPorta(ByVal ID As Integer) As String
        Dim cConn As SqlConnection = Nothing
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim _denominazione As String = ""

        Try
            Dim param As SqlParameter

            If IsNothing(cConn) Then
                cConn = New SqlConnection
            End If

            cConn.ConnectionString = GestioneDB.CNS(0)
            cConn.Open()
            cmd = cConn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DENOMINAZIONE_PORTA_FROM_ID"
                .CommandType = System.Data.CommandType.StoredProcedure

                AddParameter(cmd, "@codice", Data.ParameterDirection.Input, ID, SqlDbType.Int, 0)

                ' The parameter object is kept so its value can be read once ExecuteNonQuery has
                ' run, because output values are filled only after execution.
                param = AddParameter(cmd, "@denominazione", Data.ParameterDirection.Output, "", SqlDbType.VarChar, 100)

                .ExecuteNonQuery()
            End With
            _denominazione = CStr(param.Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cConn)
        End Try

        Return _denominazione
    End Function

    ''' <summary>
    ''' Shared by both device combos and run on every opening, so the list always shows the ports
    ''' free at that moment for Postazione. The sender's control name chooses which combo is
    ''' rebuilt.
    ''' </summary>
    Private Sub _cmbPortaDispositivo_DropDown(sender As Object, e As EventArgs) Handles _cmbPortaPhotoEuro.DropDown, _cmbPortaAzzurra.DropDown
        Dim cConn As New SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            Dim cReader As SqlDataReader


            If IsNothing(cConn) Then
                cConn = New SqlConnection
            End If

            cConn.ConnectionString = GestioneDB.CNS(0)
            cConn.Open()
            cmd = cConn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_PORTACOMUNICAZIONE_LIBERA_BYCODEPOSTAZIONE"
                .CommandType = System.Data.CommandType.StoredProcedure
                AddParameter(cmd, "@codPostazione", Data.ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
                cReader = .ExecuteReader
                Select Case CType(sender, Control).Name
                    '1) Popola cmbPortaPhotoEuro con i valori del reader
                    Case "_cmbPortaPhotoEuro"
                        ' Clearing first stops entries from piling up when the combo is opened
                        ' again and again.
                        _cmbPortaPhotoEuro.Items.Clear()
                        ' Aggiungiamo una stringa vuota in testa alla combo
                        _cmbPortaPhotoEuro.Items.Add("")
                        ' The blank first entry is the choice that the SelectedIndexChanged
                        ' handler treats as unplugging the device.
                        With cReader
                            ' Example: with _CmbPorta on COM1, Azzurra on COM3 and free ports
                            ' COM1, COM2, COM3, the PhotoEuro list becomes the blank entry plus
                            ' COM2.
                            While .Read

                                ' Evitiamo di riportare le porte già aggiunte nelle altre due combo
                                ' Evitiamo di riportare eventuali valori nulli!!!
                                If cReader(0).ToString <> _CmbPorta.Text And cReader(0).ToString <> _cmbPortaAzzurra.Text Then
                                    ' A NULL value's ToString is the empty string, so it can get
                                    ' past the text comparison; this check is what keeps it out.
                                    If Not IsDBNull(cReader(0)) Then
                                        _cmbPortaPhotoEuro.Items.Add(cReader(0))
                                    End If


                                End If

                            End While
                            ' Each branch closes the reader itself before KillConn releases the
                            ' connection in Finally.
                            .Close()
                        End With
                        '2) Popola cmbPortaAzzurra con i valori del reader
                    Case "_cmbPortaAzzurra"
                        _cmbPortaAzzurra.Items.Clear()
                        ' Aggiungiamo una stringa vuota in testa alla combo
                        _cmbPortaAzzurra.Items.Add("")

                        With cReader
                            While .Read

                                ' Evitiamo di riportare le porte già aggiunte nelle altre due combo
                                If cReader(0).ToString <> _CmbPorta.Text And cReader(0).ToString <> _cmbPortaPhotoEuro.Text Then
                                    ' This uses the same filter as the PhotoEuro branch, with the
                                    ' two device combos swapped.
                                    If Not IsDBNull(cReader(0)) Then
                                        _cmbPortaAzzurra.Items.Add(cReader(0))
                                    End If
                                End If

                            End While
                            .Close()
                        End With
                End Select

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cConn)

        End Try
    End Sub

    ''' <summary>
    ''' Saves the port picked in either device combo. Device ID 0 is used for the PhotoEuro combo
    ''' and 1 for the Azzurra combo, and both are passed to the remove and insert helpers.
    ''' </summary>
    Private Sub _cmbPortaDispositivo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _cmbPortaPhotoEuro.SelectedIndexChanged, _cmbPortaAzzurra.SelectedIndexChanged
        Try
            ' Gestione delle modifiche alla combo della porta
            ' LINK: ..\MODIFICHE SUI DISPOSITIVI_V1.doc ( pagina 3, paragrafo 2 )
            Dim ris As Integer = 0

            Select Case CType(sender, Control).Name
                ' Photo Euro III
                Case "_cmbPortaPhotoEuro"

                    'Procedo solo nel caso in cui sia stato cambiato
                    If _cmbPortaPhotoEuro.Text <> _portaPhotoEuro Then
                        ' Se la combo è vuota significa che ho assegnato a "" e quindi il dispositivo si deve scollegare
                        If _cmbPortaPhotoEuro.Text.Trim = "" Then
                            ' On a blank choice only the removal runs, in its own transaction, and
                            ' the handler then exits without inserting.
                            Dim cConnRim As SqlConnection = Nothing
                            Dim cmdRim As SqlClient.SqlCommand = Nothing
                            Dim errCodeRim As Short = 0

                            'prima cancello e inserisco, sennò aggiorno solto questo campo
                            Try

                                If IsNothing(cConnRim) Then
                                    cConnRim = New SqlConnection
                                End If

                                cConnRim.ConnectionString = GestioneDB.CNS(0)
                                cConnRim.Open()

                                ' ReadUncommitted affects only what this transaction reads. The
                                ' writes still commit or roll back as one unit.
                                Dim trans As SqlTransaction = cConnRim.BeginTransaction(IsolationLevel.ReadUncommitted)

                                cmdRim = cConnRim.CreateCommand
                                ' errCodeRim starts at 0, and the helper only ever sets it to -1,
                                ' so 0 afterwards means the delete raised no exception.
                                rimuoviDispositivoDallaPostazione(cConnRim, cmdRim, trans, errCodeRim, 0)

                                If errCodeRim = 0 Then
                                    trans.Commit()
                                Else
                                    Msg.Err(_DG("88880505"), True, 0)
                                    trans.Rollback()
                                End If

                                ' The saved port is cleared only when the removal commits. After a
                                ' failure, _portaPhotoEuro still differs from the blank text, so
                                ' choosing blank again retries.
                                If errCodeRim = 0 Then _portaPhotoEuro = ""

                            Catch ex As Exception
                                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
                            Finally
                                GestioneDB.KillConn(cConnRim)
                            End Try

                            ' Leaving here skips the delete-and-insert path below.
                            Exit Sub
                        End If
                        'variabili di comodo
                        Dim cConn As SqlConnection = Nothing
                        Dim cmd As SqlClient.SqlCommand = Nothing
                        Dim errCode As Short = 0

                        'prima cancello e inserisco, sennò aggiorno solto questo campo
                        Try

                            If IsNothing(cConn) Then
                                cConn = New SqlConnection
                            End If

                            cConn.ConnectionString = GestioneDB.CNS(0)
                            cConn.Open()

                            Dim trans As SqlTransaction = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)

                            cmd = cConn.CreateCommand
                            ' Delete and insert share one command and one transaction, so if the
                            ' insert fails, the rollback also undoes the delete and the old row
                            ' remains. Example: moving from COM2 to COM4 commits only when both
                            ' steps succeed.
                            rimuoviDispositivoDallaPostazione(cConn, cmd, trans, errCode, 0)

                            If errCode = 0 Then
                                inserisciDispositivoPerLaPostazione(cConn, cmd, trans, errCode, _cmbPortaPhotoEuro.Text, 0)
                                If errCode = 0 Then
                                    trans.Commit()
                                Else
                                    Msg.Err(_DG("88880505"), True, 0)
                                    trans.Rollback()
                                End If
                            Else
                                Msg.Err(_DG("88880505"), True, 0)
                                trans.Rollback()
                            End If

                            ' The port is recorded only after the commit, so a failed save leaves
                            ' the combo text different from _portaPhotoEuro and the next selection
                            ' tries again.
                            If errCode = 0 Then _portaPhotoEuro = _cmbPortaPhotoEuro.Text

                        Catch ex As Exception
                            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
                        Finally
                            GestioneDB.KillConn(cConn)
                        End Try
                    End If

                Case "_cmbPortaAzzurra"

                    'Procedo solo nel caso in cui sia stato cambiato
                    If _cmbPortaAzzurra.Text <> _portaAzzurra Then
                        ' Se la combo è vuota significa che ho assegnato a "" e quindi il dispositivo si deve scollegare
                        If _cmbPortaAzzurra.Text.Trim = "" Then
                            ' The live reader on the calling form is disposed before any database
                            ' work, so it is released even if the removal below fails.
                            If Not IsNothing(CType(_chiamante, A010_Principale)._AZZURRA_Device) Then
                                CType(_chiamante, A010_Principale)._AZZURRA_Device.Dispose()
                                CType(_chiamante, A010_Principale)._AZZURRA_Device = Nothing
                            End If

                            Dim cConn As SqlConnection = Nothing
                            Dim cmd As SqlClient.SqlCommand = Nothing
                            Dim errCode As Short = 0

                            'prima cancello e inserisco, sennò aggiorno solto questo campo
                            Try

                                If IsNothing(cConn) Then
                                    cConn = New SqlConnection
                                End If

                                cConn.ConnectionString = GestioneDB.CNS(0)
                                cConn.Open()

                                Dim trans As SqlTransaction = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)

                                cmd = cConn.CreateCommand
                                ' Device ID 1 selects the Azzurra row.
                                rimuoviDispositivoDallaPostazione(cConn, cmd, trans, errCode, 1)

                                If errCode = 0 Then
                                    trans.Commit()
                                Else
                                    Msg.Err(_DG("88880505"), True, 0)
                                    trans.Rollback()
                                End If

                                ' _portaAzzurra is cleared here whether or not the removal
                                ' committed.
                                _portaAzzurra = ""

                            Catch ex As Exception
                                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
                            Finally
                                GestioneDB.KillConn(cConn)
                            End Try
                            Exit Sub
                        End If

                        Try
                            ' Mid from the 4th character drops the port prefix, so "COM3" gives 3
                            ' for the reader. A name whose tail is not a number makes CInt throw,
                            ' and the ex2 handler below deals with it. The device is created
                            ' before any database work, so a failed connection leaves the saved
                            ' assignment untouched.
                            ' The reader in use is kept until the new port is saved.
                            Dim lettorePrecedente As DISPOSITIVO_GQ8CardsReader = CType(_chiamante, A010_Principale)._AZZURRA_Device
                            CType(_chiamante, A010_Principale)._AZZURRA_Device = New DISPOSITIVO_GQ8CardsReader(CInt(Mid(_cmbPortaAzzurra.Text, 4)), _VG_AZZURRAREADER_TIMESCAN, True)
                            ' variabili di comodo
                            Dim cConn As SqlConnection = Nothing
                            Dim cmd As SqlClient.SqlCommand = Nothing
                            Dim errCode As Short = 0

                            ' prima cancello e inserisco, sennò aggiorno solto questo campo
                            Try

                                If IsNothing(cConn) Then
                                    cConn = New SqlConnection
                                End If

                                cConn.ConnectionString = GestioneDB.CNS(0)
                                cConn.Open()

                                Dim trans As SqlTransaction = cConn.BeginTransaction(IsolationLevel.ReadUncommitted)

                                cmd = cConn.CreateCommand
                                rimuoviDispositivoDallaPostazione(cConn, cmd, trans, errCode, 1)

                                If errCode = 0 Then
                                    ' Passing device ID 1 makes the insert helper send 9600 baud.
                                    inserisciDispositivoPerLaPostazione(cConn, cmd, trans, errCode, _cmbPortaAzzurra.Text, 1)
                                    If errCode = 0 Then
                                        trans.Commit()
                                    Else
                                        Msg.Err(_DG("88880505"), True, 0)
                                        trans.Rollback()
                                    End If
                                Else
                                    Msg.Err(_DG("88880505"), True, 0)
                                    trans.Rollback()
                                End If

                                ' Recorded as the current port once the database step has
                                ' succeeded, and the previous reader is released; otherwise the
                                ' reader just opened is released and the previous one restored.
                                If errCode = 0 Then
                                    _portaAzzurra = _cmbPortaAzzurra.Text
                                    If Not IsNothing(lettorePrecedente) Then lettorePrecedente.Dispose()
                                Else
                                    CType(_chiamante, A010_Principale)._AZZURRA_Device.Dispose()
                                    CType(_chiamante, A010_Principale)._AZZURRA_Device = lettorePrecedente
                                End If

                            Catch ex As Exception
                                ' Until _portaAzzurra has taken the new text, the reader opened
                                ' above has not been accepted, so it is disposed and the previous
                                ' reader is put back on the form.
                                If _portaAzzurra <> _cmbPortaAzzurra.Text Then
                                    CType(_chiamante, A010_Principale)._AZZURRA_Device.Dispose()
                                    CType(_chiamante, A010_Principale)._AZZURRA_Device = lettorePrecedente
                                End If
                                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
                            Finally
                                GestioneDB.KillConn(cConn)
                            End Try
                        Catch ex2 As Exception
                            ' If CInt or the constructor threw, the assignment never happened and
                            ' _AZZURRA_Device still holds the previous reader. That reader is the
                            ' one disposed here, and the form is left with no reader.
                            If Not IsNothing(CType(_chiamante, A010_Principale)._AZZURRA_Device) Then
                                CType(_chiamante, A010_Principale)._AZZURRA_Device.Dispose()
                                CType(_chiamante, A010_Principale)._AZZURRA_Device = Nothing
                            End If
                            Msg.Info("Connessione Azzurra Reader non riuscita.", True, 0)
                            ' Blanking the combo text shows that no port is connected after the
                            ' failure.
                            _cmbPortaAzzurra.Text = ""
                        End Try

                    End If

            End Select

        Catch ex As Exception
            ' Reports anything the inner blocks let through, such as a sender that is not a
            ' Control.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the workstation's row for the given device ID, using the caller's command and
    ''' transaction so that the caller decides whether to commit. Errors are traced but not shown,
    ''' and they set errCode to -1. Success leaves errCode untouched, so callers start it at 0.
    ''' </summary>
    Private Sub rimuoviDispositivoDallaPostazione(ByRef cConn As SqlConnection, pCmd As SqlClient.SqlCommand, trans As SqlTransaction, ByRef errCode As Short, IDDisp As Integer)
        Try
            With pCmd
                ' The same command object is reused for the insert, so parameters from an earlier
                ' call must be removed first.
                .Parameters.Clear()

                ' SqlClient refuses to run a command on a connection with a pending transaction
                ' unless the command is enlisted in it.
                .Transaction = trans

                .CommandText = "SP_DELETE_PHOTOEURO3_BY_POSTAZIONE"
                .CommandType = System.Data.CommandType.StoredProcedure

                AddParameter(pCmd, "@codPostazione", Data.ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
                AddParameter(pCmd, "@IDDispositivo", Data.ParameterDirection.Input, IDDisp, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the device row for Postazione with the chosen port and fixed serial settings, in the
    ''' caller's transaction. Errors are reported through errCode in the same way as the removal
    ''' helper.
    ''' </summary>
    Private Sub inserisciDispositivoPerLaPostazione(ByRef cConn As SqlConnection, pCmd As SqlClient.SqlCommand, trans As SqlTransaction, ByRef errCode As Short, porta As String, IDDisp As Integer)
        Try

            With pCmd
                .Parameters.Clear()

                .Transaction = trans

                .CommandText = "SP_INSERT_PHOTOEURO3"
                .CommandType = System.Data.CommandType.StoredProcedure

                AddParameter(pCmd, "@codPostazione", Data.ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
                ' The baud rate depends on the device ID: 0 gives 38400 and 1 gives 9600. Any
                ' other ID sends no @baud parameter.
                If IDDisp = 0 Then
                    AddParameter(pCmd, "@baud", Data.ParameterDirection.Input, 38400, SqlDbType.Int, 0)
                Else
                    If IDDisp = 1 Then
                        AddParameter(pCmd, "@baud", Data.ParameterDirection.Input, 9600, SqlDbType.Int, 0)
                    End If
                End If

                ' The framing is the same for both devices: parity "0", 8 data bits, 1 stop bit,
                ' XON/OFF flow control and a last total of 0.
                AddParameter(pCmd, "@parita", Data.ParameterDirection.Input, "0", SqlDbType.Char, 1)
                AddParameter(pCmd, "@dato", Data.ParameterDirection.Input, 8, SqlDbType.Int, 0)
                AddParameter(pCmd, "@stop", Data.ParameterDirection.Input, 1, SqlDbType.Int, 0)
                ' The port is the exact text picked in the combo, for example COM4, sent as
                ' VarChar(15).
                AddParameter(pCmd, "@porta", Data.ParameterDirection.Input, porta, SqlDbType.VarChar, 15)
                AddParameter(pCmd, "@flusso", Data.ParameterDirection.Input, "XON/OFF", SqlDbType.VarChar, 50)
                AddParameter(pCmd, "@lastTotal", Data.ParameterDirection.Input, 0, SqlDbType.Int, 0)
                AddParameter(pCmd, "@IDDispositivo", Data.ParameterDirection.Input, IDDisp, SqlDbType.Int, 0)
            End With

            pCmd.ExecuteNonQuery()
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Plain value holding a code, a name and an integer group. It has no behaviour of its own.
    ''' </summary>
    Private Structure CategoriaGruppoComanda
        Dim codice As String
        Dim denominazione As String
        Dim gruppoComanda As Integer
    End Structure

End Class
