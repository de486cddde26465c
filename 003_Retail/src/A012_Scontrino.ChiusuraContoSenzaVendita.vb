' Closes the active account without a sale and provides the stored procedure helpers used around
' receipt closure. GestioneChiusuraDelContoSenzaVendita is the public entry point. When the
' receipt table has rows, it sets the default payment code and calls NuovaChiudiContoSenzaVendita,
' which runs the closing procedure and resets the account. It then clears the mode flags and
' reloads an account chosen by the range of _idCA. Each database helper opens its own connection
' from GestioneDB.CNS(0) and releases it with KillConn, except CheckIfFidelityIsOutOfTime, which
' uses the shared _conn field. Most helpers show errors through Msg.Err and return normally, while
' the closure and voucher-insert paths rethrow to their caller.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Media

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "Param"

    'tabella usata per gestire l'inserimento degli articoli dello scontrino

#End Region

    ''' <summary>
    ''' Read-only access to the receipt code held in _codiceScontrino.
    ''' </summary>
    Public ReadOnly Property _CodiceScontrino_ As String
        Get
            Return _codiceScontrino
        End Get
    End Property

    ''' <summary>
    ''' Entry point for closing the current account without a sale. The steps run in order: stop the
    ''' list and timers, close the receipt if it has rows, clear the mode flags, reload the next
    ''' account, then optionally restart the display timer. Any exception jumps straight to the
    ''' Catch, so the flag resets and the account reload are skipped when the closure fails.
    ''' </summary>
    Public Sub GestioneChiusuraDelContoSenzaVendita()
        Try

            'chiude la lista uscite ed i pulsanti a lei collegati
            _viewUscite = False
            ' The subtotal display timer is stopped here and not re-enabled by this method; only
            ' _timerDisplay may be restarted at the end.
            _timerSubtotaleDisplay.Enabled = False

            'riporta il calcolatore di default (quantità = 1)
            RESET_TASTIERINO_QUANTITA()

            ' A receipt with no rows is not closed and emissioneDocumento keeps its previous
            ' value, but the flag resets and the account reload below still run.
            If _tbScontrino.Rows.Count > 0 Then
                '
                Dim codPagamento As String = ""

                codPagamento = _matriceConti(_idCA).codicePagamento

                ' The active account's entry in _matriceConti is set to _codPagamentoDefault
                ' before closing, which replaces whatever payment code it held.
                _matriceConti(_idCA).codicePagamento = _codPagamentoDefault

                ' An empty alternative station code is sent to the procedure as
                ' @codPostazioneAlternativo. If this call rethrows, control goes to this method's
                ' Catch and emissioneDocumento is not set.
                NuovaChiudiContoSenzaVendita("", "")

                '
                'FINE MODIFICA

                emissioneDocumento = True

            End If
            '
            If Not F_Application.Clean_GC() Then
                ' A failed GC cleanup is turned into an exception, so the Catch reports it and
                ' none of the resets below are applied.
                Throw New Exception("Error on cleaning GC.")
            End If

            ' These flags are reset after every call, with or without a closed receipt, so the
            ' next sale starts with the special modes off and
            ' _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO set to True.
            _nonFiscaleOnDemand = False
            _trigger_allNonFiscal = False
            _triggerSpecialSodexoMode = False
            _nuovaGestioneResi = False
            _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = True
            ' The article picture is switched back to its OFF image.
            _picArticolo_OFF.Visible = True
            _picArticolo_ON.Visible = False
            ' The last exit set on the account goes back to 1 before the UI is refocused.
            ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 1
            REFOCUS(Nothing, Nothing)
            '
            'MODIFICA
            '

            Select Case _idCA


                ' The value of _idCA decides which account is loaded next. For example, 6000 with
                ' _VG_MAPPA_TAVOLIPERMANENTI True reloads account 6000, while 6000 with the flag
                ' False, or 8000, reloads account 1. Values not listed, such as 5000 or anything
                ' above 20000, load no account here.
                Case 4996 'MONITOR SUPERIORE
                    CaricaDatiContoAttivo(1) 'mi posiziono come se stessi aprendo il conto tavolo 1 (cioè il default)

                Case 4997
                    CaricaDatiContoAttivo(1) 'mi posiziono come se stessi aprendo il conto tavolo 1 (cioè il default)

                Case 4998
                    CaricaDatiContoAttivo(1) 'mi posiziono come se stessi aprendo il conto tavolo 1 (cioè il default)

                Case 4999

                    CaricaDatiContoAttivo(1) 'mi posiziono come se stessi aprendo il conto tavolo 1 (cioè il default)

                Case 5001 To 7000


                    ' Only in the 5001 to 7000 range does the permanent-tables setting keep the
                    ' same account number instead of falling back to 1.
                    If _VG_MAPPA_TAVOLIPERMANENTI Then
                        CaricaDatiContoAttivo(_idCA) 'mi posiziono come se stessi aprendo lo stesso numero di tavolo
                    Else
                        CaricaDatiContoAttivo(1) 'mi posiziono come se stessi aprendo il conto tavolo 1 (cioè il default)
                    End If
                Case 7001 To 10000

                    CaricaDatiContoAttivo(1) 'mi posiziono come se stessi aprendo il conto tavolo 1 (cioè il default)
                ' Table 1 is loaded first, then SELRILIA_OpenWorld is raised with empty arguments and
                ' False.
                Case 10001 To 15000

                    CaricaDatiContoAttivo(1) 'mi posiziono come se stessi aprendo il conto tavolo 1 (cioè il default)


                    RaiseEvent SELRILIA_OpenWorld(Nothing, Nothing, False)

                Case 15001 To 20000

                    CaricaDatiContoAttivo(1) 'mi posiziono come se stessi aprendo il conto tavolo 1 (cioè il default)

                    ' For 15001 to 20000 the same pattern applies, but EXCELSIOR_OpenWorld is
                    ' raised instead.
                    RaiseEvent EXCELSIOR_OpenWorld(Nothing, Nothing, False)

            End Select
            '
            'FINE MODIFICA
            '
            If displayReset Then
                ' When displayReset is set, _timerDisplay is restarted with displayTime as its
                ' interval.
                _timerDisplay.Interval = displayTime
                _timerDisplay.Enabled = True
            End If
            '
        Catch ex As Exception
            ' Errors are traced and shown as a message and are not rethrown, so callers always see
            ' a normal return.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "CHIUSURE"

    ''' <summary>
    ''' Runs SP_NEWCHIUSURASCONTRINO_SCALO_SENZA_VENDITA for the active account with the company
    ''' keys, the operator, the station and the closure flags. It reads back whether a packaging
    ''' discard happened, releases the connection and then resets the active account according to
    ''' _idCA. On failure it traces the error, releases the connection and rethrows the exception to
    ''' GestioneChiusuraDelContoSenzaVendita.
    ''' </summary>
    Private Sub NuovaChiudiContoSenzaVendita(ByVal codPostazioneAlternativo As String, Optional ByVal codCausale As String = "")
        Dim cCmd As SqlClient.SqlCommand = Nothing
        Dim conn As SqlClient.SqlConnection = Nothing
        Try
            '
            Cursor.Current = Cursors.WaitCursor
            '
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            ' The connection string comes from GestioneDB.CNS(0). The connection opened here is
            ' passed to KillConn on both the success path and the failure path.
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            '
            cCmd = conn.CreateCommand
            With cCmd
                .CommandText = "SP_NEWCHIUSURASCONTRINO_SCALO_SENZA_VENDITA"
                .CommandType = CommandType.StoredProcedure
            End With
            '
            AddParameter(cCmd, "@key", ParameterDirection.Input, Radice, SqlDbType.NChar, 3)
            ' The NChar sizes set the widths sent to the procedure: 3 for the two keys, 16 for
            ' operator codes and 10 for station codes.
            AddParameter(cCmd, "@keyaz", ParameterDirection.Input, Azienda, SqlDbType.NChar, 3)
            AddParameter(cCmd, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
            AddParameter(cCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            AddParameter(cCmd, "@codPostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
            Dim tavoliPermanenti As Boolean = _VG_MAPPA_TAVOLIPERMANENTI
            '
            AddParameter(cCmd, "@tavoliPermanenti", ParameterDirection.Input, tavoliPermanenti, SqlDbType.Bit, 0)
            AddParameter(cCmd, "@codPostazioneAlternativo", ParameterDirection.Input, codPostazioneAlternativo, SqlDbType.NChar, 10)
            AddParameter(cCmd, "@scartaConfezioneInChiusura", ParameterDirection.Input, _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA, SqlDbType.Bit, 0)
            '
            Dim pScartoConfez As SqlParameter = AddParameter(cCmd, "@scartoAvvenutoGenerico", ParameterDirection.Output, False, SqlDbType.Bit, 0)
            '
            AddParameter(cCmd, "@usaOperatoreIniziale", ParameterDirection.Input, _VG_SCONTRINO_UsaOperatoreIniziale, SqlDbType.Bit, 0)
            ' Together with @usaOperatoreIniziale, this passes the imposed initial operator code
            ' for this closure.
            AddParameter(cCmd, "@codOperatoreInizialeImposto", ParameterDirection.Input, CodOperatoreInizialeImposto, SqlDbType.NChar, 16)
            '
            _nomeOperatoreInizialeImposto = ""
            ' The imposed initial operator code and name are cleared once they have been added as
            ' parameters. A later closure therefore starts without an imposed operator unless one
            ' is set again.
            CodOperatoreInizialeImposto = ""
            '
            cCmd.ExecuteNonQuery()
            '
            If _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA Then
                If Not IsNothing(pScartoConfez.Value) Then
                    ' A True output means the procedure reported a discard. It triggers the sound,
                    ' stores the current time in _inizioVisLabelScartaConf and enables
                    ' scartaConfezioni.
                    If pScartoConfez.Value Then
                        Dim player As SoundPlayer
                        ' The sound plays only if the WAV file exists at that fixed path.
                        ' SoundPlayer.Play returns without waiting for playback, and the timestamp
                        ' and enable below happen even when the file is missing.
                        If File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav") Then
                            player = New SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav")
                            player.Play()
                        End If
                        _inizioVisLabelScartaConf = Now
                        scartaConfezioni.Enabled = True
                    End If
                End If
            End If
            ' The connection is released before the account reset, so ResetContoAttivo runs
            ' without it.
            KillConn(conn)
            '
            'MODIFICA
            '
            Select Case _idCA

                ' Every branch calls ResetContoAttivo, and only 5001 to 7000 with permanent tables
                ' passes False. For example, _idCA 5500 with the flag on gives
                ' ResetContoAttivo(False), while 4996 or 12000 (Case Else) gives
                ' ResetContoAttivo(True).
                Case 5001 To 7000

                    If _VG_MAPPA_TAVOLIPERMANENTI Then
                        ResetContoAttivo(False) 'conto come se fossi appena nuova vendita
                    Else
                        ResetContoAttivo(True)
                    End If

                Case 4996 'MONITOR SUPERIORE
                    ResetContoAttivo(True)
                Case 4997 'MONITOR SUPERIORE
                    ResetContoAttivo(True)
                Case 4998 'MONITOR SUPERIORE
                    ResetContoAttivo(True)
                ' In ZALVONOR mode the buffered internal order is flagged closed and disposed. The
                ' field is then cleared so a later closure does not dispose it again.
                Case 4999 'MONITOR SUPERIORE
                    If _VG_ZALVONOR_MODE_Enable Then
                        If Not IsNothing(_buffer_ZALVONOR_MODE_OrdineInterno) Then
                            _buffer_ZALVONOR_MODE_OrdineInterno._chiudiOrdine_ = True
                            _buffer_ZALVONOR_MODE_OrdineInterno.Dispose()
                            _buffer_ZALVONOR_MODE_OrdineInterno = Nothing
                        End If
                    End If
                    ResetContoAttivo(True)

                Case Else 'GRANDE ATTESA CHE MI TENGO MANO MANO DECREMENTO
                    ResetContoAttivo(True)

            End Select

            'FINE MODIFICA

        Catch ex As Exception
            ' On failure no account reset runs. The exception is traced, the connection is
            ' released and the exception goes back to the caller's Catch, where it is shown.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            KillConn(conn)
            Throw ex
        End Try
        ' The default cursor is restored here only when the Try block completes without
        ' rethrowing.
        Cursor.Current = Cursors.Default
    End Sub

#End Region


#Region "LYBRO"

    ''' <summary>
    ''' Loads the rows of SP INTERFACCIA_LYBRO_SELECT_VENDITE_BY_CODSCONTRINO for one receipt code
    ''' into a DataTable named VENDITE. On error the message is shown and the table is still
    ''' returned, empty or partly filled, never Nothing.
    ''' </summary>
    Private Function LYBRO_GET_DT_VENDITE(ByVal codScontrino As String) As DataTable
        Dim DTVendite As New DataTable("VENDITE")
        Dim CNS_VENDITE As New SqlClient.SqlConnection
        Try
            With CNS_VENDITE
                .ConnectionString = GestioneDB.CNS(0)
                .Open()
            End With
            '
            Dim parametri As SqlParameter() = New SqlClient.SqlParameter() {GetPar__IN("@codScontrino", codScontrino, SqlDbType.NChar, 16)}
            '
            FillDataTableBySPInTransazione(CNS_VENDITE, Nothing, "INTERFACCIA_LYBRO_SELECT_VENDITE_BY_CODSCONTRINO", parametri, DTVendite)
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(CNS_VENDITE)
        End Try
        Return DTVendite
    End Function

#End Region

    Public Function AUTOINCID_Scontrini() As String
        Dim cCmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlClient.SqlConnection
        Dim pId As New SqlClient.SqlParameter
        Dim id As String = ""
        '
        Try
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            '
            cCmd = conn.CreateCommand
            With cCmd
                .CommandText = "SP_AUTOINCID_SCONTRINI"
                .CommandType = CommandType.StoredProcedure
            End With
            '
            AddParameter(cCmd, "@key", ParameterDirection.Input, Radice, SqlDbType.NChar, 3)
            AddParameter(cCmd, "@keyaz", ParameterDirection.Input, Azienda, SqlDbType.NChar, 3)
            '
            pId = AddParameter(cCmd, "@code", ParameterDirection.Output, 0, SqlDbType.NChar, 16)
            '
            cCmd.ExecuteNonQuery()
            '
            If Not IsNothing(pId) Then
                ' The output value is converted from Object to String on assignment and returned
                ' as the procedure sent it.
                id = pId.Value
            End If
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(conn)
        End Try
        '
        Return id
        '
    End Function

    'mi prendo la differenza (questa funzione viene usata ogni volta che il totale richiede una ricalcolo
    'di tipo varizione, in termini NETTI, con una successiva ventilazione automatica sugli articoli, per equipararli
    'alla variazione richiesta.
    'esempio--->totale = 6 ventilato come (3,3), sconto fisso = 1 ---> calcolo la variazione e ottengo -1, infine
    'ventilo in maniera automatica questa variazione -----> otterrò, dopo la ventilazione variazione,
    '(2,2) quindi totale = 4 e sconto fisso 1
    Private Sub VentilazioneVariazioneSuTotale(ByVal variazione As Decimal, ByVal variazioneCLI As Decimal, ByVal modalityEsente As Boolean, ByVal isReso As Boolean)
        ' Sends a net total variation to SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE and, when
        ' a fidelity code is set, passes the customer part on to the fidelity variant. Errors are
        ' shown and not rethrown, so the caller cannot tell whether the recalculation happened.
        Dim cCmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlClient.SqlConnection
        Try
            '
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            '
            cCmd = conn.CreateCommand
            '
            Dim variazioneFinale As Decimal = variazione + variazioneCLI
            Dim decimali As Integer
            '
            If _codiceFidelityPassata <> "" Then
                ' With a fidelity code, only variazione goes to this procedure and variazioneCLI
                ' is spread by the fidelity call below. For example, variazione -1 and
                ' variazioneCLI -0.5 send -1.5 without a fidelity code, but send -1 here and then
                ' -0.5 to the fidelity procedure.
                variazioneFinale = variazione
            End If
            '
            With cCmd
                .CommandText = "SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE"
                .CommandType = CommandType.StoredProcedure
                '
                AddParameter(cCmd, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
                AddParameter(cCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cCmd, "@codPostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
                AddParameter(cCmd, "@modalityEsente", ParameterDirection.Input, modalityEsente, SqlDbType.Bit, 0)
                If Not isReso Then
                    .Parameters.Add(GetParDecimal__IN("@variazioneTotale", variazioneFinale, 18, 9, 0))
                Else
                    ' For a return the variation is negated before sending, so -1.5 is passed as
                    ' 1.5.
                    .Parameters.Add(GetParDecimal__IN("@variazioneTotale", Decimal.Negate(variazioneFinale), 18, 9, 0))
                End If
                ' Four decimals are used when price precision is active, otherwise two. IIf
                ' returns an Object that is converted to Integer here.
                decimali = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
                AddParameter(cCmd, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt, 0)
                'AGGIUNTA ARTICOLI ESCLUSI DALLO SCONTO TOTALE
                AddParameter(cCmd, "@codGruppoEscluso", ParameterDirection.Input, _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            End With
            '
            cCmd.ExecuteNonQuery()
            If _codiceFidelityPassata <> "" Then
                ' The fidelity call opens its own connection while this one is still open until
                ' Finally. It catches and shows its own errors, so this method carries on even
                ' when it fails.
                VentilazioneVariazioneSuTotaleWithFidelity(variazioneCLI, modalityEsente)
            End If
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(conn)
        End Try
        '
    End Sub

    ''' <summary>
    ''' Sends the fidelity part of the variation to
    ''' SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE_WITH_FIDELITY, together with the current
    ''' fidelity code and the same decimal and excluded-group settings as the main recalculation.
    ''' Errors are shown and not rethrown.
    ''' </summary>
    Private Sub VentilazioneVariazioneSuTotaleWithFidelity(ByVal variazioneFID As Decimal, ByVal modalityEsente As Boolean)
        Dim cCmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlClient.SqlConnection
        Try
            '
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            '
            cCmd = conn.CreateCommand
            '
            With cCmd
                .CommandText = "SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE_WITH_FIDELITY"
                .CommandType = CommandType.StoredProcedure
                '
                AddParameter(cCmd, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
                AddParameter(cCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cCmd, "@codPostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
                AddParameter(cCmd, "@modalityEsente", ParameterDirection.Input, modalityEsente, SqlDbType.Bit, 0)
                .Parameters.Add(GetParDecimal__IN("@variazioneTotale", variazioneFID, 18, 9, 0))
                Dim decimali As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
                AddParameter(cCmd, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt, 0)
                ' The fidelity code is taken from _codiceFidelityPassata, the same field whose
                ' non-empty value made the caller invoke this method.
                .Parameters.Add(GetPar__IN("@codfidelity", _codiceFidelityPassata, SqlDbType.NChar, 16))
                'AGGIUNTA ARTICOLI ESCLUSI DALLO SCONTO TOTALE
                AddParameter(cCmd, "@codGruppoEscluso", ParameterDirection.Input, _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            End With
            '
            cCmd.ExecuteNonQuery()
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(conn)
        End Try
        '
    End Sub

    Private Function VentilazioneBuoniPastoSuArticoliNonEsenti(ByVal totaleBuoni As Decimal) As Decimal
        Dim residuoBuoni As Decimal = 0
        Dim cCmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlClient.SqlConnection
        Dim pResiduoBuoni As SqlParameter = Nothing
        Try
            '
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            '
            cCmd = conn.CreateCommand
            With cCmd
                .CommandText = "SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure
            End With
            '
            AddParameter(cCmd, "@idConto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
            AddParameter(cCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            AddParameter(cCmd, "@codPostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
            cCmd.Parameters.Add(GetParDecimal__IN("@totaleBuoni", totaleBuoni, 18, 9, 0))
            ' Decimal(18,9) output with an initial value of 0, read after execution.
            pResiduoBuoni = GetParDecimal_OUT("@residuoBuoni", 0, 18, 9, 0)
            cCmd.Parameters.Add(pResiduoBuoni)
            Dim decimali As Integer
            decimali = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
            AddParameter(cCmd, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt, 0)
            'AGGIUNTA ARTICOLI ESCLUSI DALLO SCONTO TOTALE
            AddParameter(cCmd, "@codGruppoEscluso", ParameterDirection.Input, _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            '
            cCmd.ExecuteNonQuery()
            '
            If Not IsDBNull(pResiduoBuoni.Value) Then
                ' The output is converted through its string form with Decimal.Parse, which
                ' follows the current culture.
                residuoBuoni = Decimal.Parse(CStr(pResiduoBuoni.Value))
            End If
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(conn)
        End Try
        '
        Return residuoBuoni
        '
    End Function

    'questa function serve per verificare la scadenza di una fidelity
    Private Function CheckIfFidelityIsOutOfTime(ByVal barcodeFidelity As String) As Boolean
        ' Checks a fidelity barcode through SP_CHECK_IF_FIDELITY_IS_OUT_OF_TIME and returns its
        ' @result bit. The result defaults to True, so a DBNull result or a failed call reports
        ' the card as out of time.
        Dim cmd As SqlClient.SqlCommand = Nothing
        '
        Dim parRisultato As SqlClient.SqlParameter
        Dim bAcquisizioneSensoriParante As Boolean = True
        '
        Try
            '
            If IsNothing(_conn) Then
                ' This method uses the class field _conn rather than a local connection. It
                ' creates the connection if needed, opens it here and releases it with KillConn in
                ' Finally.
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()
            '
            cmd = _conn.CreateCommand
            '
            With cmd
                .CommandText = "SP_CHECK_IF_FIDELITY_IS_OUT_OF_TIME"
                .CommandType = CommandType.StoredProcedure
            End With
            'Creo i parametri di output
            AddParameter(cmd, "@barcode", ParameterDirection.Input, barcodeFidelity, SqlDbType.NChar, 16)
            ' The output bit starts as True and keeps that value in the return variable unless the
            ' procedure returns a non-null value.
            parRisultato = AddParameter(cmd, "@result", ParameterDirection.Output, True, SqlDbType.Bit, 0)
            cmd.ExecuteNonQuery()
            '
            If Not IsDBNull(parRisultato.Value) Then
                bAcquisizioneSensoriParante = parRisultato.Value
            End If
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
        '
        Return bAcquisizioneSensoriParante
        '
    End Function

    ''' <summary>
    ''' Reads the voucher rows for the active account on its own connection and writes each one
    ''' through the caller's command cCmdInTrans, using InsertTaglioBuono. Errors are shown and then
    ''' rethrown so the caller can react to a failed insert.
    ''' </summary>
    Private Sub InsertIntoScontriniBuoniPasto(ByVal cCmdInTrans As SqlClient.SqlCommand, ByVal codiceScontrino As String)
        Dim cCmd As SqlClient.SqlCommand = Nothing
        Dim conn As New SqlClient.SqlConnection
        Dim drBuoni As SqlDataReader
        '
        Try
            '
            If IsNothing(conn) Then
                conn = New SqlClient.SqlConnection
            End If
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            '
            cCmd = conn.CreateCommand
            '
            With cCmd
                .Parameters.Clear()
                .CommandText = "SP_SELECT_CONTISCONTRINO_BUONI_FOR_CHIUDICONTO"
                .CommandType = CommandType.StoredProcedure
            End With
            '
            AddParameter(cCmd, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
            AddParameter(cCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            AddParameter(cCmd, "@codPostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
            '
            drBuoni = cCmd.ExecuteReader
            While drBuoni.Read
                'Inserimento dei dati sulla tavola intermedia CONTISCONTRINO_BUONIPASTO
                InsertTaglioBuono(cCmdInTrans, drBuoni("EMITTENTE").ToString, drBuoni("QTA").ToString, drBuoni("TAGLIO").ToString, codiceScontrino)
            End While
            drBuoni.Close()
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Throw ex
        Finally
            KillConn(conn)
        End Try
        '
    End Sub

    'inserisce la tabella per i numerari tracciabili e non
    Private Sub InsertTaglioBuono(ByVal pCmd As SqlClient.SqlCommand, ByVal codiceEmittente As String, ByVal qta As String, ByVal taglio As String, ByVal codiceScontrino As String)
        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_SCONTRINI_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(pCmd, "@key", ParameterDirection.Input, Radice, SqlDbType.NChar, 3)
            AddParameter(pCmd, "@keyaz", ParameterDirection.Input, Azienda, SqlDbType.NChar, 3)
            AddParameter(pCmd, "@codscontrino", ParameterDirection.Input, codiceScontrino, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codemittente", ParameterDirection.Input, codiceEmittente, SqlDbType.NChar, 16)
            ' Double.Parse follows the current culture, so the quantity and cut texts must use
            ' that culture's decimal separator.
            AddParameter(pCmd, "@qta", ParameterDirection.Input, Double.Parse(qta), SqlDbType.Float, 0)
            AddParameter(pCmd, "@taglio", ParameterDirection.Input, Double.Parse(taglio), SqlDbType.Float, 0)
            '
            pCmd.ExecuteNonQuery()
            '
        Catch ex As Exception
            ' The exception is only traced here and rethrown, so InsertIntoScontriniBuoniPasto
            ' receives it, shows it and rethrows it again.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when either _txtPiva or _txtCodFisc holds any text. For example, an empty
    ''' _txtPiva with a filled _txtCodFisc gives True, and both empty gives False. The Or evaluates
    ''' both text checks.
    ''' </summary>
    Private Function CheckIsScontrinoParlante() As Boolean
        '
        If Not _txtPiva.Text.Equals("") Or Not _txtCodFisc.Text.Equals("") Then
            Return True
        End If
        '
        Return False
        '
    End Function

End Class
