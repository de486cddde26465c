''' <summary>
''' Helpers for a Windows Forms client on SQL Server: two builders that attach a SqlParameter to a
''' command, routines that fill or clear input controls, a stored-procedure reset of newsstand
''' barcodes inside a transaction, and a check for a configured fiscal register on this workstation.
''' Both database routines read GestioneDB.CNS, so the connection string must be set before they
''' run. They log failures through GestioneErrori.TraceErr and do not rethrow, so the caller sees no
''' exception.
''' </summary>
Public Module OLD_FUNCTION

#Region " Connection Utilities "

    ''' <summary>
    ''' The parameter is added to pCmd and also returned, so the caller can read an Output or
    ''' ReturnValue parameter after the command runs. pLength defaults to 0, the same value as an
    ''' unset Size.
    ''' </summary>
    Public Function AddParameter(ByVal pCmd As SqlClient.SqlCommand, ByVal pName As String, ByVal pDirection As ParameterDirection, ByVal pValue As Object, ByVal pType As SqlDbType, Optional ByVal pLength As Integer = 0) As SqlClient.SqlParameter
        Dim aNewParam As New SqlClient.SqlParameter()

        With aNewParam
            .ParameterName = pName
            .SqlDbType = pType
            .Size = pLength
            .Direction = pDirection
            .Value = pValue
        End With

        pCmd.Parameters.Add(aNewParam)

        Return aNewParam
    End Function

    ''' <summary>
    ''' Decimal variant: Precision and Scale are set in place of Size, e.g. precision 18 and scale 2
    ''' for a value such as 12345.67.
    ''' </summary>
    Public Function AddParameterDEC(ByVal pCmd As SqlClient.SqlCommand, ByVal pName As String, ByVal pDirection As ParameterDirection, ByVal pValue As Object, ByVal pType As SqlDbType, ByVal precision As Byte, ByVal scale As Byte) As SqlClient.SqlParameter
        Dim aNewParam As New SqlClient.SqlParameter()

        With aNewParam
            .ParameterName = pName
            .SqlDbType = pType
            .Precision = precision
            .Scale = scale
            .Direction = pDirection
            .Value = pValue
        End With

        pCmd.Parameters.Add(aNewParam)

        Return aNewParam
    End Function

#End Region

    ''' <summary>
    ''' Nothing gives an empty box; any other value is shown through ToString, and DBNull.Value also
    ''' becomes an empty string this way.
    ''' </summary>
    Public Sub WriteTextValue(ByRef txtBox As TextBox, ByVal value As Object)
        If Not IsNothing(value) Then
            txtBox.Text = value.ToString
        Else
            txtBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Controls are reached only at fixed depths: directly on the form, in a GroupBox on the form,
    ''' or in a GroupBox on a TabPage of a TabControl. A control placed straight on a TabPage, or
    ''' nested deeper, is left unchanged. Matching compares full type names, so subclasses are not
    ''' matched. ComboBoxes lose their whole Items list, not just the selection, so they must be
    ''' filled again before use.
    ''' </summary>
    Public Sub ClearInput(ByRef FormToClean As Form) ' CLEAN INPUT from form

        For Each ctl As Control In FormToClean.Controls
            If ctl.GetType.ToString.Equals("System.Windows.Forms.TabControl") Then
                For Each C2 As Control In ctl.Controls
                    If C2.GetType.ToString.Equals("System.Windows.Forms.TabPage") Then
                        For Each C3 As Control In C2.Controls
                            If C3.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                                For Each C4 As Control In C3.Controls

                                    If C4.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                                        C4.ResetText()
                                    ElseIf C4.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                                        CType(C4, ComboBox).Items.Clear()
                                    ElseIf C4.GetType.ToString.Equals("System.Windows.Forms.CheckBox") Then
                                        CType(C4, CheckBox).Checked = False
                                    End If

                                Next
                            End If
                        Next
                    End If
                Next
            ElseIf ctl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                For Each C2 As Control In ctl.Controls

                    If C2.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                        C2.ResetText()
                    ElseIf C2.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                        CType(C2, ComboBox).Items.Clear()
                    ElseIf C2.GetType.ToString.Equals("System.Windows.Forms.CheckBox") Then
                        CType(C2, CheckBox).Checked = False
                    End If

                Next
            Else

                ' Retail.textBoxCustomPlus is recognised only at this top level, not inside a
                ' GroupBox.
                If ctl.GetType.ToString.Equals("System.Windows.Forms.TextBox") OrElse ctl.GetType.ToString.Equals("Retail.textBoxCustomPlus") Then
                    ctl.ResetText()
                ElseIf ctl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    CType(ctl, ComboBox).Items.Clear()
                ElseIf ctl.GetType.ToString.Equals("System.Windows.Forms.CheckBox") Then
                    CType(ctl, CheckBox).Checked = False
                End If

            End If
        Next

    End Sub


    '******************************************************************************
    Public Sub resetEanEdicolaFromDate()


        ' When the reset is disabled the routine returns before any connection is opened.
        If Not _VG_EDICOLA_Reset_Ean_Enabled Then Exit Sub

        ' dichiaro la connessione
        Dim myConn As SqlClient.SqlConnection
        ' Starts as Nothing so the Catch block can tell whether BeginTransaction was ever reached.
        Dim myTrans As SqlClient.SqlTransaction = Nothing

        myConn = New SqlClient.SqlConnection

        Try
            myConn.ConnectionString = CNS()
            myConn.Open()
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' definisco i parametri della sp
            Dim sqlPars(1) As SqlClient.SqlParameter
            sqlPars(0) = GestioneDB.GetPar__IN("@CODAZIENDA", AppParameters.Azienda, SqlDbType.NChar, 3)
            sqlPars(1) = GestioneDB.GetPar__IN("@N_MONTHS_FROM_RESET", _VG_EDICOLA_Reset_Ean_N_mesi, SqlDbType.Int)

            ' lancio la sp
            Dim nRowUpd As Integer = 0
            GestioneDB.EseguiSPInTransazione(myConn, myTrans, "SP_BARCODE_TESTATE_RESET_BYDATE", sqlPars, nRowUpd)

            ' eseguo il commit della transazione
            myTrans.Commit()

        Catch exEanReset As Exception

            ' Rollback runs only if the transaction was started; if CNS or Open fails, myTrans is
            ' still Nothing.
            If Not IsNothing(myTrans) Then myTrans.Rollback()

            ' The error is only traced, so a failed reset does not stop the caller.
            GestioneErrori.TraceErr(exEanReset, _VG_errRoot, , , _VG_errMode)

        Finally

            If Not IsNothing(myTrans) Then myTrans = Nothing

            ' Runs on success and on failure, so the connection is released on every path.
            GestioneDB.KillConn(myConn)

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when RT mode is on and the workstation's register categories include at
    ''' least one row whose REGISTRATORE and PORTA are both non-empty. Any error returns False after
    ''' a message.
    ''' </summary>
    Public Function forza_Chiusura_RT() As Boolean

        Dim flag_RT_Open As Boolean = False
        Dim Tabella_categoria_registratori As DataTable
        Dim filtro As String

        Try
            If _VG_REGISTRATORI_RT_Mode = True Then

                Using myConn As New SqlClient.SqlConnection(GestioneDB.CNS)
                    myConn.Open()
                    'aggiorno il data table
                    Tabella_categoria_registratori = New DataTable("T")
                    Dim paramets(0) As SqlClient.SqlParameter
                    paramets(0) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
                    ' Nothing is passed as the transaction, so this is a plain read on the open
                    ' connection.
                    GestioneDB.FillDataTableBySPInTransazione(myConn, Nothing, "SP_REGISTRATORI_SELECT_CATEGORIE_REGISTRATORI", paramets, Tabella_categoria_registratori)

                    filtro = "REGISTRATORE <> ''" & " AND " & "PORTA <> ''"
                    ' For example, with two rows, one with PORTA '' and one with both columns
                    ' filled, Select returns 1 row and the flag becomes True.
                    If Not Tabella_categoria_registratori.Select(filtro).Length = 0 Then

                        flag_RT_Open = True

                    End If

                End Using

            End If

        Catch exverif_chius_RT As Exception

            flag_RT_Open = False
            GestioneErrori.TraceErr(exverif_chius_RT, _VG_errRoot, , , _VG_errMode)
            Msg.Err("Controllo Automatico Chiusure Fiscali su RT non Riuscito.", True)

        End Try


        Return flag_RT_Open

    End Function

End Module
