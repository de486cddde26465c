' Links rows of the current sale to records keyed by idimpegno in the database, and tells whether
' an article code is one of a set of configured codes. The routines come in a Selrilia set, using
' the Z1 stored procedures, and a parallel Excelsior set, using the Z5 procedures. Each link
' routine opens its own connection from GestioneDB.CNS, builds a fixed parameter array, runs a
' single stored procedure through GestioneDB.EseguiSPInTransazione and releases the connection in
' Finally with KillConn. Errors are traced with _VG_errRoot and shown through Msg.Err rather than
' rethrown, so callers get no failure signal. ClienteCambiatoDaFormSelezione is the only public
' entry point and works from the id kept in SELRILIA_IDIMPEGNO_Buffer.
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl


#Region "SELRILIA"

    ''' <summary>
    ''' Stores idriga against the pair idimpegno and idimpegnooggetto through the Z1 procedure.
    ''' Unlike the other link routines, it has no blank-id guard, so the procedure gets whatever id
    ''' is passed.
    ''' </summary>
    Private Sub SELRILIA_LINK_INSERT_IDRIGA(ByVal idimpegno As String, ByVal idimpegnooggetto As String, ByVal idriga As Integer)
        Dim _cmd As New SqlClient.SqlConnection

        Try
            _cmd.ConnectionString = GestioneDB.CNS
            _cmd.Open()

            ' The bound 2 gives three slots, indices 0 to 2, one for each parameter below. The Int
            ' parameter passes a size of 0 to GetPar__IN.
            Dim commands(2) As SqlClient.SqlParameter
            commands(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            commands(1) = GestioneDB.GetPar__IN("@IDIMPEGNOOGGETTO", idimpegnooggetto, SqlDbType.NVarChar, 16)
            commands(2) = GestioneDB.GetPar__IN("@IDRIGA", idriga, SqlDbType.Int, 0)

            ' tx starts as Nothing and goes straight to EseguiSPInTransazione. This routine does
            ' nothing more with it after the call.
            Dim tx As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(_cmd, tx, "Z1_SELRILIA_LINK_IMPEGNI_OGGETTI_CONTI_INSERT_IDRIGA", commands)

        Catch ex As Exception
            ' A failure is shown to the user and then swallowed, so the caller carries on as if
            ' the link had been written.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            ' Finally runs on success and on failure, including when Open itself throws, so the
            ' connection is always handed to KillConn.
            GestioneDB.KillConn(_cmd)
        End Try
    End Sub
    ''' <summary>
    ''' Marks the record idimpegno as paid with the receipt code codscontrino. A blank or all-space
    ''' id returns at once, with no connection opened. A Nothing id throws on Trim before the Try,
    ''' so that error reaches the caller.
    ''' </summary>
    Private Sub SELRILIA_LINK_SET_PAGATO(ByVal idimpegno As String, ByVal codscontrino As String)
        If idimpegno.Trim = "" Then Exit Sub

        Dim _cmd As New SqlClient.SqlConnection

        Try
            _cmd.ConnectionString = GestioneDB.CNS
            _cmd.Open()

            Dim commands(1) As SqlClient.SqlParameter
            commands(0) = GestioneDB.GetPar__IN("@ID", idimpegno, SqlDbType.NVarChar, 16)
            commands(1) = GestioneDB.GetPar__IN("@CODSCONTRINO", codscontrino, SqlDbType.NVarChar, 16)

            Dim tx As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(_cmd, tx, "Z1_SELRILIA_LINK_IMPEGNI_CONTI_SET_PAGATO", commands)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            GestioneDB.KillConn(_cmd)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the trimmed code equals any of ten configured Selrilia codes: OMB, TEN,
    ''' CAB, PAR, GAM1 to GAM3, ACC, CON and PCK. They are checked in that order, and the first
    ''' match exits. Only the input is trimmed, so a stored code with spaces around it would never
    ''' match. For example, " X1 " becomes "X1" before any comparison.
    ''' </summary>
    Private Function SELRILIA_IS_PRODOTTO_SPIAGGIA(ByVal codProdotto As String) As Boolean
        SELRILIA_IS_PRODOTTO_SPIAGGIA = False
        Try
            Dim codice As String = codProdotto.Trim
            If codice = _VG_SELRILIA_OMB_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If

            If codice = _VG_SELRILIA_TEN_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If

            If codice = _VG_SELRILIA_CAB_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If

            If codice = _VG_SELRILIA_PAR_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If


            If codice = _VG_SELRILIA_GAM1_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If

            If codice = _VG_SELRILIA_GAM2_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If

            If codice = _VG_SELRILIA_GAM3_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If

            ' The deposit code also counts as a beach product. It is the same code
            ' SELRILIA_ACCONTI_PRESENTI looks for.
            If codice = _VG_SELRILIA_ACC_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If

            If codice = _VG_SELRILIA_CON_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If

            If codice = _VG_SELRILIA_PCK_CodiceAssociato Then
                SELRILIA_IS_PRODOTTO_SPIAGGIA = True
                Exit Function
            End If


        Catch ex As Exception
            ' A Nothing codProdotto makes Trim throw inside the Try. It is reported here and
            ' yields False.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
            SELRILIA_IS_PRODOTTO_SPIAGGIA = False
        End Try
    End Function
    ''' <summary>
    ''' Replaces the customer code on the record idimpegno through the Z1 procedure. It uses the
    ''' same blank-id guard and the same swallow-and-show error handling as the paid routine.
    ''' </summary>
    Private Sub SELRILIA_LINK_CLIENTE_CAMBIATO(ByVal idimpegno As String, ByVal codCliente As String)
        If idimpegno.Trim = "" Then Exit Sub

        Dim _cmd As New SqlClient.SqlConnection

        Try
            _cmd.ConnectionString = GestioneDB.CNS
            _cmd.Open()

            Dim commands(1) As SqlClient.SqlParameter
            commands(0) = GestioneDB.GetPar__IN("@ID", idimpegno, SqlDbType.NVarChar, 16)
            commands(1) = GestioneDB.GetPar__IN("@CODCLIENTE", codCliente, SqlDbType.NVarChar, 16)

            Dim tx As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(_cmd, tx, "Z1_SELRILIA_LINK_IMPEGNI_CONTI_SET_CODCLIENTE", commands)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            GestioneDB.KillConn(_cmd)
        End Try
    End Sub
    ''' <summary>
    ''' Forwards a customer change only when _idCA lies in 10001 to 15000 inclusive, using the id
    ''' held in SELRILIA_IDIMPEGNO_Buffer. For example, _idCA 12000 forwards the change, while 10000
    ''' or 15001 does nothing because the Select has no Case Else. A blank buffer is then stopped by
    ''' the guard in SELRILIA_LINK_CLIENTE_CAMBIATO.
    ''' </summary>
    Public Sub ClienteCambiatoDaFormSelezione(ByVal codiceCliente As String)
        Try

            Select Case _idCA
                Case 10001 To 15000
                    Call SELRILIA_LINK_CLIENTE_CAMBIATO(SELRILIA_IDIMPEGNO_Buffer, codiceCliente)
            End Select


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try
    End Sub
    ''' <summary>
    ''' Reports whether any row of _tbScontrino has the deposit code in CODARTICOLO, comparing the
    ''' trimmed cell text and stopping at the first hit.
    ''' </summary>
    Private Function SELRILIA_ACCONTI_PRESENTI() As Boolean
        SELRILIA_ACCONTI_PRESENTI = False

        Try
            ' The scan runs only when _gridDataNEW has at least one row. With an empty grid the
            ' result is False, whatever _tbScontrino holds.
            If _gridDataNEW.Rows.Count > 0 Then
                For Each r As DataRow In _tbScontrino.Rows
                    With r
                        If .Item("CODARTICOLO").ToString.Trim = _VG_SELRILIA_ACC_CodiceAssociato Then
                            SELRILIA_ACCONTI_PRESENTI = True
                            Exit Function
                        End If
                    End With
                Next
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
            SELRILIA_ACCONTI_PRESENTI = False
        End Try
    End Function

#End Region

#Region "EXCELSIOR"
    ''' <summary>
    ''' The hotel counterpart of SELRILIA_LINK_INSERT_IDRIGA, calling the Z5 procedure with the same
    ''' parameters and error handling.
    ''' </summary>
    Private Sub EXCELSIOR_LINK_INSERT_IDRIGA(ByVal idimpegno As String, ByVal idimpegnooggetto As String, ByVal idriga As Integer)
        Dim _cmd As New SqlClient.SqlConnection

        Try
            _cmd.ConnectionString = GestioneDB.CNS
            _cmd.Open()

            Dim commands(2) As SqlClient.SqlParameter
            commands(0) = GestioneDB.GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            commands(1) = GestioneDB.GetPar__IN("@IDIMPEGNOOGGETTO", idimpegnooggetto, SqlDbType.NVarChar, 16)
            commands(2) = GestioneDB.GetPar__IN("@IDRIGA", idriga, SqlDbType.Int, 0)

            Dim tx As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(_cmd, tx, "Z5_BELMEVEL_LINK_IMPEGNI_OGGETTI_CONTI_INSERT_IDRIGA", commands)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            GestioneDB.KillConn(_cmd)
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors SELRILIA_LINK_SET_PAGATO with the same blank-id guard, but writes through the Z5
    ''' procedure. A Nothing id likewise throws before the Try.
    ''' </summary>
    Private Sub EXCELSIOR_LINK_SET_PAGATO(ByVal idimpegno As String, ByVal codscontrino As String)
        If idimpegno.Trim = "" Then Exit Sub

        Dim _cmd As New SqlClient.SqlConnection

        Try
            _cmd.ConnectionString = GestioneDB.CNS
            _cmd.Open()

            Dim commands(1) As SqlClient.SqlParameter
            commands(0) = GestioneDB.GetPar__IN("@ID", idimpegno, SqlDbType.NVarChar, 16)
            commands(1) = GestioneDB.GetPar__IN("@CODSCONTRINO", codscontrino, SqlDbType.NVarChar, 16)

            Dim tx As SqlClient.SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(_cmd, tx, "Z5_BELMEVEL_LINK_IMPEGNI_CONTI_SET_PAGATO", commands)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            GestioneDB.KillConn(_cmd)
        End Try
    End Sub
    ''' <summary>
    ''' The hotel counterpart of SELRILIA_IS_PRODOTTO_SPIAGGIA. It compares against the five hotel
    ''' codes with the same trimming, first-match exit and False on error.
    ''' </summary>
    Private Function EXCELSIOR_IS_PRODOTTO_HOTEL(ByVal codProdotto As String) As Boolean
        ' A Nothing codProdotto throws on Trim and is caught below, giving False.
        EXCELSIOR_IS_PRODOTTO_HOTEL = False
        Try
            Dim codice As String = codProdotto.Trim
            If codice = _VG_EXCELSIOR_CA1_CodiceAssociato Then
                EXCELSIOR_IS_PRODOTTO_HOTEL = True
                Exit Function
            End If

            If codice = _VG_EXCELSIOR_CA2_CodiceAssociato Then
                EXCELSIOR_IS_PRODOTTO_HOTEL = True
                Exit Function
            End If

            If codice = _VG_EXCELSIOR_CA3_CodiceAssociato Then
                EXCELSIOR_IS_PRODOTTO_HOTEL = True
                Exit Function
            End If

            If codice = _VG_EXCELSIOR_CA4_CodiceAssociato Then
                EXCELSIOR_IS_PRODOTTO_HOTEL = True
                Exit Function
            End If

            If codice = _VG_EXCELSIOR_CA5_CodiceAssociato Then
                EXCELSIOR_IS_PRODOTTO_HOTEL = True
                Exit Function
            End If


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
            EXCELSIOR_IS_PRODOTTO_HOTEL = False
        End Try
    End Function
#End Region


End Class
