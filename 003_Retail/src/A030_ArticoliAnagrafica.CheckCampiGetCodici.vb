' Validation and lookup helpers for the article master form. The Check* functions scan the form's
' controls and stop at the first problem: they show a localized message, clear the field and
' return True. The GetCod* and GetProgIdForCode functions run stored procedures on a connection
' and transaction the caller supplies. GetProgIdForCode stores the value it reads in _iCount, and
' IncrementaContatoreArticoli later sends that value, so it must run first.
' GetParametriScartaConfezioni is the only helper here that opens and closes its own connection.
Imports System.Data.SqlClient
Imports Retail.OLD_FUNCTION
Imports System.Windows.Forms
Imports System.IO.Ports
Imports System.Xml.Serialization

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

    'INSERIMENTO SCARTA CONFEZIONI SE PREVISTO
    Private Function GetParametriScartaConfezioni(codiceArticolo As String, ByRef errCode As Short) As _Strutture.ScartaConfezioni
        ' Reads an article's stock level and its number of packs to discard through output
        ' parameters. On success errCode is left as the caller passed it. On any failure it
        ' becomes -1, and the returned object keeps only its constructor defaults.
        Dim cmd As SqlCommand = Nothing
        Dim pConn As SqlConnection = Nothing
        Dim oScartaConfezioni As New _Strutture.ScartaConfezioni()
        Dim parLivelloGiacenza As SqlParameter = Nothing
        Dim parConfDaScartare As SqlParameter = Nothing
        Try
            ' pConn was just declared as Nothing, so this always creates a new connection.
            If IsNothing(pConn) Then pConn = New SqlClient.SqlConnection
            pConn.ConnectionString = GestioneDB.CNS
            pConn.Open()
            cmd = pConn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_SCARTACONFEZIONE_BYCODE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' The article code is sent as a fixed-length NChar(16). Both output parameters are
            ' Float and start at 0 until the procedure sets them.
            AddParameter(cmd, "@code", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
            parLivelloGiacenza = AddParameter(cmd, "@livelloGiacenza", ParameterDirection.Output, 0D, SqlDbType.Float)
            parConfDaScartare = AddParameter(cmd, "@nConfDaScartare", ParameterDirection.Output, 0D, SqlDbType.Float)

            cmd.ExecuteNonQuery()
            oScartaConfezioni.CodArticolo = codiceArticolo
            ' If the procedure leaves an output as DBNull, CDbl throws. The Catch then sets
            ' errCode to -1, and CodArticolo is already filled in.
            oScartaConfezioni.LivelloGiacenza = CDbl(parLivelloGiacenza.Value)
            oScartaConfezioni.nConf = CDbl(parConfDaScartare.Value)

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' Runs on both paths, so the connection opened here is always handed to KillConn.
            GestioneDB.KillConn(pConn)
        End Try
        Return oScartaConfezioni
    End Function

    ''' <summary>
    ''' Returns True at the first required field that is empty, and False when every field passes.
    ''' Only controls placed directly inside a GroupBox are checked. The type match is on the exact
    ''' full type name, so subclasses of TextBox or ComboBox are skipped.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try

            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrlgb As Control In ctrl.Controls
                        If ctrlgb.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlgb.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If ctrlgb.Text = "" Then
                                Select Case ctrlgb.Name
                                    Case "_txtMarca"
                                        Msg.Info(Localizzazione._DG("00050505"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_txtDenominazione"
                                        Msg.Info(Localizzazione._DG("00050507"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_txtGruppo"
                                    ' An empty _txtGruppo matches the case above, whose body is
                                    ' empty. VB cases do not fall through, so nothing happens and
                                    ' the scan moves on to the next control.
                                    Case "_txtCategoria"
                                        Msg.Info(Localizzazione._DG("00050511"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_txtFornitore"
                                        Msg.Info(Localizzazione._DG("00050513"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_txtPrezzoVendita"
                                        Msg.Info(Localizzazione._DG("00050517"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_txtPrezzoAcquisto"
                                        ' For a composite article with automatic price calculation
                                        ' set to SI (in any case), a blank purchase price is
                                        ' filled with "0". This lets the numeric check accept it,
                                        ' and the remaining fields are still checked.
                                        If Me._chkArticoloComposto.Checked AndAlso _VG_CALCOLO_AUT_PREZZO_COMPOSTI.ToUpper = "SI" Then
                                            ' The "0" is written into the control itself, so the
                                            ' later numeric check sees a number there.
                                            ctrlgb.Text = "0"
                                            ' This is the innermost For Each, so the scan moves to
                                            ' the next control in the same group box.
                                            Continue For
                                        Else
                                            Msg.Info(Localizzazione._DG("00050519"), True, 0)
                                            Clear(ctrlgb, False)
                                            Return True
                                        End If
                                    Case "_cmbUdmVendita"
                                        Msg.Info(Localizzazione._DG("00050521"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_cmbUdmAcquisto"
                                        Msg.Info(Localizzazione._DG("00050523"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_txtPeso"
                                        Msg.Info(Localizzazione._DG("00050525"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_cmbUdmRiordino"
                                        Msg.Info(Localizzazione._DG("00050527"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_lstConfezione"
                                        ' An empty packaging field counts as missing only when a
                                        ' quantity has been entered.
                                        If Me._txtQta.Text <> "" Then
                                            Msg.Info(Localizzazione._DG("00050529"), True, 0)
                                            Clear(ctrlgb, False)
                                            Return True
                                        End If
                                End Select
                            End If
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            ' On an exception the message is shown and the function falls through to return False,
            ' so the form is treated as complete.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Used before a delete. An empty supplier code stops the operation. The message combines two
    ''' localized strings, and focus handling goes to the barcode field rather than the supplier
    ''' field.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If Me._txtCodFornitore.Text.Equals("") Then
                Msg.Info(Localizzazione._DG("00050531") & vbCrLf & Localizzazione._DG("00050532"), True, 0)
                Clear(Me._txtCodiceABarre, False)
                Return True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True if any text box or combo box holds text, whether it sits directly on the form
    ''' or directly inside a group box. The three unit-of-measure combos and the weight box are
    ''' ignored when inside a group box.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrlgb As Control In ctrl.Controls
                        If ctrlgb.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlgb.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            ' And and AndAlso share one precedence level and are evaluated left to
                            ' right. Every term is a conjunction, so the result is simply: not
                            ' empty and not one of the four excluded names.
                            If ctrlgb.Text <> "" AndAlso Not ctrlgb.Name = "_cmbUdmAcquisto" And Not ctrlgb.Name = "_cmbUdmVendita" And Not ctrlgb.Name = "_cmbUdmRiordino" And Not ctrlgb.Name = "_txtPeso" Then
                                Return True
                            End If
                        End If
                    Next
                    ' A GroupBox is not a TextBox or a ComboBox, so skipping the top-level test
                    ' below changes nothing for it.
                    Continue For
                End If
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    If ctrl.Text <> "" Then
                        Return True
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            ' After a caught exception there is no Return statement, so the function gives the
            ' Boolean default, False.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Returns True at the first price or weight field that fails IsNumeric. IsNumeric("") is
    ''' False, so an empty field in these three also fails here.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean
        Try
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrlgb As Control In ctrl.Controls
                        If ctrlgb.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or ctrlgb.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not IsNumeric(ctrlgb.Text) Then
                                Select Case ctrlgb.Name
                                    Case "_txtPrezzoVendita"
                                        Msg.Info(Localizzazione._DG("00050534"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_txtPrezzoAcquisto"
                                        Msg.Info(Localizzazione._DG("00050536"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                    Case "_txtPeso"
                                        Msg.Info(Localizzazione._DG("00050538"), True, 0)
                                        Clear(ctrlgb, False)
                                        Return True
                                End Select
                            End If
                        End If
                    Next
                End If
            Next

            ' For CALLANIA articles the sale price is copied to PREZZO1. A blank price becomes 0,
            ' and any other non-number stops with the same message as above.
            If Me._parCALLANIA.ISCALLANIA Then
                ' Example: a text of "12,50" under an Italian culture passes IsNumeric, and CDec
                ' stores 12.5 in PREZZO1.
                If IsNumeric(Me._txtPrezzoVendita.Text) Then
                    Me._parCALLANIA.PREZZO1 = CDec(Me._txtPrezzoVendita.Text)
                ElseIf Me._txtPrezzoVendita.Text = "" Then
                    Me._parCALLANIA.PREZZO1 = CDec(0)
                Else
                    Msg.Info(Localizzazione._DG("00050534"), True, 0)
                    Clear(Me._txtPrezzoVendita, False)
                    Return True
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Must be called inside the caller's transaction. The procedure's integer output is kept both
    ''' in _iCount and as the returned string. For example, an output of 42 sets _iCount to 42 and
    ''' returns "42".
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand

        Dim prmValue As New SqlParameter

        Try
            With cmd
                .Transaction = trans

                .CommandText = "SP_SELECT_PROGID_ARTICOLI"
                .CommandType = CommandType.StoredProcedure

                ' The value 0 is only the initial content. ParameterDirection.Output means the
                ' procedure supplies the real value.
                prmValue = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' The message is shown and the exception is then rethrown, so the caller's transaction
            ' logic sees the failure. Because of this, _iCount is only assigned after a successful
            ' call.
            Throw

        End Try
        _iCount = CInt(prmValue.Value)
        Return prmValue.Value.ToString
    End Function

    ''RITORNA IL CODICE DI UNA MARCA
    Private Function GetCodMarca(ByVal pConn As SqlConnection, ByVal marca As String, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand

        Dim prmValue As New SqlParameter

        Try
            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_CODICE_FROM_MARCA"
                .CommandType = CommandType.StoredProcedure

                prmValue = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, marca, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        ' NChar output is fixed length, so a code shorter than 16 characters may come back padded
        ' with trailing spaces.
        Return prmValue.Value.ToString
    End Function

    ''RITORNA IL CODICE DI UNA CATEGORIA
    Private Function GetCodCategoria(ByVal pConn As SqlConnection, ByVal categoria As String, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand

        Dim prmValue As New SqlParameter

        Try
            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_CODICE_FROM_CATEGORIA"
                .CommandType = CommandType.StoredProcedure

                prmValue = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, categoria, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        Return prmValue.Value.ToString
    End Function

    ''RITORNA IL CODICE DI UN GRUPPO
    Private Function GetCodGruppo(ByVal pConn As SqlConnection, ByVal gruppo As String, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand

        Dim prmValue As New SqlParameter

        Try
            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_CODICE_FROM_GRUPPO"
                .CommandType = CommandType.StoredProcedure

                prmValue = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, gruppo, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        Return prmValue.Value.ToString
    End Function

    ''RITORNA IL CODICE DI UN FORNITORE
    Private Function GetCodFornitore(ByVal pConn As SqlConnection, ByVal fornitore As String, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand

        Dim prmValue As New SqlParameter

        Try
            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_CODICE_FROM_FORNITORE"
                .CommandType = CommandType.StoredProcedure

                prmValue = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, fornitore, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return prmValue.Value.ToString
    End Function

    ''INSERISCE IL CONTO ARTICOLI
    Private Sub IncrementaContatoreArticoli(ByVal pCmd As SqlCommand)
        Try
            With pCmd
                ' The previous call's parameters are removed first, so only @count is sent.
                ' CommandType is not set here, so the command keeps the type it already had.
                .Parameters.Clear()

                .CommandText = "SP_INSERT_CONTATOREARTICOLI"
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' The error is shown and then rethrown, so the caller can roll back the surrounding
            ' transaction.
            Throw
        End Try
    End Sub

End Class
