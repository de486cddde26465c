Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms.KeyEventArgs

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    Public Delegate Sub richiestaAperturaRemotaDocumentiscaA135EventHandler(ByVal codiceDocumento As String, ByVal tipoDocumento As Byte)

#Region "gestioneOrdiniAcquisto"
    Private Function GestioneOrdiniAcquisto() As Boolean
        GestioneOrdiniAcquisto = False
        Try

            ' If any of the three fields is filled, the order number becomes mandatory. With all
            ' three blank the method succeeds and leaves _datiOrdineAcquisto as it was.
            If _txtIdOrdAcquisto.Text.Trim <> String.Empty _
                OrElse _txtCIG.Text.Trim <> String.Empty _
                OrElse _txtCUP.Text.Trim <> String.Empty Then
                If _txtIdOrdAcquisto.Text.Trim = String.Empty Then
                    GestioneOrdiniAcquisto = False
                    Msg.Err("Campo Numero Ordine Acquisto vuoto")
                    Exit Try
                Else
                    If Not IsValid(_txtIdOrdAcquisto.Text, _VG_ADE_dictOfRegex("String20Type")) Then
                        GestioneOrdiniAcquisto = False
                        Msg.Err("Campo Numero Ordine Acquisto non valido")
                        Exit Try
                    End If
                End If
            Else
                GestioneOrdiniAcquisto = True
                Exit Try
            End If
            ' The dictionary is rebuilt before CUP and CIG are checked. If either check fails, it
            ' is left holding ORDINE and maybe CUP, so read it only after a True result.
            _datiOrdineAcquisto = New Dictionary(Of String, String)()
            ' The order number is stored as typed, untrimmed. CUP and CIG are stored trimmed. All
            ' three are validated on the untrimmed text.
            _datiOrdineAcquisto.Add("ORDINE", _txtIdOrdAcquisto.Text)
            If _txtCUP.Text.Trim <> String.Empty Then
                ' CUP and CIG share the same "String15Type" pattern.
                If Not IsValid(_txtCUP.Text, _VG_ADE_dictOfRegex("String15Type")) Then
                    GestioneOrdiniAcquisto = False
                    Msg.Err("Campo Numero CUP non valido")
                    Exit Try
                End If
                _datiOrdineAcquisto.Add("CUP", _txtCUP.Text.Trim)
            End If
            If _txtCIG.Text.Trim <> String.Empty Then
                If Not IsValid(_txtCIG.Text, _VG_ADE_dictOfRegex("String15Type")) Then
                    GestioneOrdiniAcquisto = False
                    Msg.Err("Campo Numero CIG non valido")
                    Exit Try
                End If
                _datiOrdineAcquisto.Add("CIG", _txtCIG.Text.Trim)
            End If
            GestioneOrdiniAcquisto = True
        Catch ex As Exception
            GestioneOrdiniAcquisto = False
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Function
#End Region

#Region "funzioni Generiche"

    ''' <summary>
    ''' Every character maps to "_", so the order of the replacements does not change the result.
    ''' For example, "A/B C?" becomes "A_B_C_".
    ''' </summary>
    Private Function ReplaceCaratteriNonValidi(ByVal input As String) As String
        Dim strRet As String = input
        Try
            strRet = Replace(strRet, "/", "_")
            strRet = Replace(strRet, "\", "_")
            strRet = Replace(strRet, "|", "_")
            strRet = Replace(strRet, ":", "_")
            strRet = Replace(strRet, " ", "_")
            strRet = Replace(strRet, ">", "_")
            strRet = Replace(strRet, "<", "_")
            strRet = Replace(strRet, "*", "_")
            strRet = Replace(strRet, "?", "_")
            strRet = Replace(strRet, "'", "_")
            strRet = Replace(strRet, "!", "_")
            strRet = Replace(strRet, "&", "_")
            strRet = Replace(strRet, "^", "_")
            strRet = Replace(strRet, "ì", "_")
            strRet = Replace(strRet, "%", "_")
            strRet = Replace(strRet, "$", "_")
            strRet = Replace(strRet, """", "_")
            Return strRet
        Catch ex As Exception
            Call TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return strRet
        End Try
    End Function

    Private Function noAdEPagamenti() As Boolean
        Try
            ' Any exception, including one from isForFE, is reported as False.
            If _VG_ModalityPagamenti_NoAdE_Enabled AndAlso Not isForFE() Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub _chkAbilitaDataScadenza_CheckedChanged(sender As Object, e As EventArgs)
        Try
            _dtp_DataScadenzaPagamento.Enabled = CType(sender, CheckBox).Checked
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Function ADE_FormattaData(data As DateTime) As String
        Dim strRet As String = String.Empty
        Try
            ' The date is built from numeric parts, so no culture date pattern is involved. The
            ' year is padded to 4 digits and month and day to 2: year 7, month 3, day 5 give
            ' "0007-03-05".
            strRet = String.Concat(data.Year.ToString.PadLeft(4, "0"c), "-", data.Month.ToString.PadLeft(2, "0"c), "-", data.Day.ToString.PadLeft(2, "0"c))
        Catch ex As Exception
            strRet = String.Empty
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
        Return strRet
    End Function

#End Region

#Region "aliquote"
    Private Sub gestioneComboListaAliquote(Optional ByVal selectedValue As Integer = 26)
        Try
            Dim datarowAliquota As DataRow
            Dim dictAliquote As New Dictionary(Of Integer, String)
            ' A repeated CODICE makes Add throw. The catch then reports it and the combo is not
            ' rebound.
            For Each datarowAliquota In ListaAliquote().Rows
                dictAliquote.Add(datarowAliquota("CODICE"), datarowAliquota("DENOMINAZIONE").trim)
            Next

            With _cmbAliquota
                ' BindingSource exposes the dictionary as KeyValuePair items. The text shown is
                ' the rate name and the selected value is CODICE.
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = (New BindingSource(dictAliquote, Nothing))
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Function ListaAliquote() As DataTable
        ListaAliquote = Nothing
        Try
            ' The table is created before the query, so a failure returns an empty table rather
            ' than Nothing.
            ListaAliquote = New DataTable("T")
            Using conn As New SqlClient.SqlConnection(DBG.CNS(0))
                conn.Open()
                DBG.FillDTBySP(conn, Nothing, "SP_ALIQUOTE_SELECT", Nothing, ListaAliquote)
            End Using
        Catch ex As Exception
            ListaAliquote.Clear()
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Function

#End Region

End Class
