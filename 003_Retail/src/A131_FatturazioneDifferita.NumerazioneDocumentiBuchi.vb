' Handles part of the deferred-invoicing form: it checks the purchase-order references (order
' number, CUP, CIG) and stores them in a dictionary, converts strings to file-name-safe text and
' dates to year-month-day text, fills the VAT-rate combo from a stored procedure, and runs a
' drop-down of free document numbers. The free-number list shares the TABELLAHOLES table:
' ManualDropDown refills it and binds it to _dgv_ListaNumDoc, and the text box's Down key moves
' focus into the grid. A click or Enter on a row copies NUMDOC into _txtNumeroDoc, then hides the
' grid and empties the table. formattagrigliaHoles creates the NUMDOC and DATA columns that these
' handlers read by name. Errors are traced and shown through Msg.Err instead of being rethrown.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms.KeyEventArgs

Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Signature for handlers that receive a document code together with its document type as a
    ''' byte.
    ''' </summary>
    Public Delegate Sub richiestaAperturaRemotaDocumentiscaA135EventHandler(ByVal codiceDocumento As String, ByVal tipoDocumento As Byte)

#Region "gestioneOrdiniAcquisto"
    ''' <summary>
    ''' Returns True when all three fields are empty, since there is nothing to record, or when
    ''' every value entered passes its pattern. In the all-empty case _datiOrdineAcquisto keeps
    ''' whatever it held before.
    ''' </summary>
    Private Function GestioneOrdiniAcquisto() As Boolean
        GestioneOrdiniAcquisto = False
        Try

            If _txtIdOrdAcquisto.Text.Trim <> String.Empty _
                OrElse _txtCIG.Text.Trim <> String.Empty _
                OrElse _txtCUP.Text.Trim <> String.Empty Then
                ' A CUP or CIG without an order number is rejected: for example, CIG filled and
                ' order empty gives False and an error message.
                If _txtIdOrdAcquisto.Text.Trim = String.Empty Then
                    GestioneOrdiniAcquisto = False
                    Msg.Err("Campo Numero Ordine Acquisto vuoto")
                    Exit Try
                Else
                    ' The untrimmed text is checked against the String20Type pattern from the
                    ' shared regex dictionary and is stored untrimmed under ORDINE.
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
            ' The dictionary is rebuilt on every validated call. If the CUP or CIG check then
            ' fails, it keeps only the entries added so far while the function returns False.
            _datiOrdineAcquisto = New Dictionary(Of String, String)()
            _datiOrdineAcquisto.Add("ORDINE", _txtIdOrdAcquisto.Text)
            If _txtCUP.Text.Trim <> String.Empty Then
                ' CUP and CIG are both checked against the String15Type pattern; only the trimmed
                ' value is stored.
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
    ''' Replaces each listed character with an underscore, one pass per character: "FT 12/A" becomes
    ''' "FT_12_A". If an error occurs, the partly replaced string is returned.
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

    ''' <summary>
    ''' True only when the no-AdE payment flag is on and isForFE() returns False; any exception
    ''' counts as False.
    ''' </summary>
    Private Function noAdEPagamenti() As Boolean
        Try
            If _VG_ModalityPagamenti_NoAdE_Enabled AndAlso Not isForFE() Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The due-date picker is enabled exactly when the box is checked. The sender must be a
    ''' CheckBox, otherwise the cast fails and the error is shown.
    ''' </summary>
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
            ' Zero-pads each part so the text does not depend on culture: year 987, month 3, day 7
            ' gives "0987-03-07". On error, an empty string is returned.
            strRet = String.Concat(data.Year.ToString.PadLeft(4, "0"c), "-", data.Month.ToString.PadLeft(2, "0"c), "-", data.Day.ToString.PadLeft(2, "0"c))
        Catch ex As Exception
            strRet = String.Empty
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
        Return strRet
    End Function

#End Region

#Region "aliquote"
    ''' <summary>
    ''' If two rows share a CODICE, Dictionary.Add throws, the catch reports it, and the combo stays
    ''' unbound.
    ''' </summary>
    Private Sub gestioneComboListaAliquote(Optional ByVal selectedValue As Integer = 26)
        Try
            Dim datarowAliquota As DataRow
            Dim dictAliquote As New Dictionary(Of Integer, String)
            For Each datarowAliquota In ListaAliquote().Rows
                dictAliquote.Add(datarowAliquota("CODICE"), datarowAliquota("DENOMINAZIONE").trim)
            Next

            With _cmbAliquota
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' A BindingSource over a dictionary exposes KeyValuePair items, which is why
                ' DisplayMember is "Value" and ValueMember is "Key".
                .DataSource = (New BindingSource(dictAliquote, Nothing))
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Opens its own connection from connection string 0 and fills table "T" through
    ''' SP_ALIQUOTE_SELECT, with no parameters and no transaction. On error, the table is cleared
    ''' and returned.
    ''' </summary>
    Private Function ListaAliquote() As DataTable
        ListaAliquote = Nothing
        Try
            ListaAliquote = New DataTable("T")
            Using conn As New SqlClient.SqlConnection(GestioneDB.CNS(0))
                conn.Open()
                GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_ALIQUOTE_SELECT", Nothing, ListaAliquote)
            End Using
        Catch ex As Exception
            ListaAliquote.Clear()
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Function

#End Region

#Region "Numerazione Documenti con Buchi"

    ''' <summary>
    ''' Builds two fixed read-only text columns bound to NUMDOC (width 30) and DATA (width 100),
    ''' with no header rows and single full-row selection.
    ''' </summary>
    Private Sub formattagrigliaHoles()
        Try
            Dim _colonnaNDoc As DataGridViewTextBoxColumn
            Dim _colonnaData As DataGridViewTextBoxColumn

            'Setto le intestazioni della griglia
            With _dgv_ListaNumDoc
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .Columns.Clear()

                'Backcolor e ForeColor di default delle celle
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                'disabilito multiselezione
                .MultiSelect = False

                'se è true seleziona tutta la riga altrimenti permette la selezione della singola cella 
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            'Creo la colonna del numero
            _colonnaNDoc = New DataGridViewTextBoxColumn
            With _colonnaNDoc
                .Visible = True
                .HeaderText = ""
                .DataPropertyName = "NUMDOC"
                .Name = "NUMDOC"
                .Width = 30
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            'Creo la colonna della data
            _colonnaData = New DataGridViewTextBoxColumn
            With _colonnaData
                .Visible = True
                .HeaderText = ""
                .DataPropertyName = "DATA"
                .Name = "DATA"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            _dgv_ListaNumDoc.Columns.Add(_colonnaNDoc)
            _dgv_ListaNumDoc.Columns.Add(_colonnaData)

            ' Runs after both columns are added, so sorting is disabled on every column.
            For Each colonna As DataGridViewColumn In _dgv_ListaNumDoc.Columns
                'disabilita l'ordinamento della griglia per evitare errori sul SortedColumn
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the list of free numbers: hiding it empties its table, showing it reloads it.
    ''' </summary>
    Private Sub _bn_ManualDrop_Click(sender As System.Object, e As System.EventArgs) Handles _bn_ManualDrop.Click
        Try
            If _dgv_ListaNumDoc.Visible Then
                _dgv_ListaNumDoc.Visible = False
                ' Emptying the table here means the next opening always queries the database
                ' again.
                TABELLAHOLES.Rows.Clear()
            Else
                ManualDropDown()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the numbers left free in the numbering of the document being generated: invoices
    ''' (type 7) or attestati (type 8), the types regDocPossibile checks, for the year of the
    ''' document date, the company and the chosen merchant. The list shows only when it has rows.
    ''' </summary>
    Private Sub ManualDropDown()
        ' Created outside the Try so that the Finally can hand it to KillConn even if Open throws.
        Dim _conn As New SqlClient.SqlConnection
        Try
            TABELLAHOLES.Rows.Clear()

            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            Dim _arPar(3) As SqlClient.SqlParameter
            _arPar(0) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' The year comes from the invoice date picker, so changing the date and reopening the
            ' list shows the gaps of a different year.
            _arPar(1) = GestioneDB.GetPar__IN("@anno", Year(_dtp_DataFatturaDifferita.Value), SqlDbType.Int, 0)
            _arPar(2) = GestioneDB.GetPar__IN("@tipoDoc", IIf(_rbAttestati.Checked, 8, 7), SqlDbType.TinyInt, 0)
            ' The merchant code comes from _Esercente, so the gaps are limited to that merchant's
            ' numbering.
            _arPar(3) = GestioneDB.GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)

            GestioneDB.FillDataTableBySPInTransazione(_conn, Nothing, "SP_NEWDOCUMENTI_SELECT_HOLES", _arPar, TABELLAHOLES)

            ' With no free numbers, nothing is shown and no message appears; the grid stays
            ' hidden.
            If TABELLAHOLES.Rows.Count > 0 Then
                _dgv_ListaNumDoc.DataSource = TABELLAHOLES
                _dgv_ListaNumDoc.Visible = True
                _dgv_ListaNumDoc.BringToFront()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Down moves into the first row of the open list; any other key hides the list.
    ''' </summary>
    Private Sub _txtNumeroDoc_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtNumeroDoc.KeyUp
        Try
            ' With the grid visible, Down selects the first cell and moves focus to the grid, so
            ' later keys reach _dgv_ListaNumDoc_KeyDown. Rows(0) exists because the grid becomes
            ' visible only when the table has rows.
            If e.KeyData = Keys.Down And _dgv_ListaNumDoc.Visible Then
                _dgv_ListaNumDoc.ClearSelection()
                _dgv_ListaNumDoc.Rows(0).Cells(0).Selected = True
                _dgv_ListaNumDoc.Select()
            Else
                _dgv_ListaNumDoc.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a row copies its number into the number field, then hides and empties the list.
    ''' </summary>
    Private Sub _dgv_ListaNumDoc_CellMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaNumDoc.CellMouseClick

        ' Clicks on the header row are ignored and leave the list open.
        If e.RowIndex = -1 Then Exit Sub

        Dim _grigliaNumDoc As DataGridView = Nothing
        Try
            _grigliaNumDoc = CType(sender, DataGridView)
            ' Copies NUMDOC from the grid's current row into the number field.
            _txtNumeroDoc.Text = _grigliaNumDoc("NUMDOC", _grigliaNumDoc.CurrentCell.RowIndex).Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(_grigliaNumDoc) Then
                _grigliaNumDoc.Visible = False
                _grigliaNumDoc = Nothing
                ' Clearing is posted with BeginInvoke so it runs after this handler returns, and
                ' the bound rows are not removed while the grid is still handling the click on one
                ' of them.
                BeginInvoke(New MethodInvoker(AddressOf TABELLAHOLES.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enter copies the current row's number like a click; other keys move within the list.
    ''' </summary>
    Private Sub _dgv_ListaNumDoc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaNumDoc.KeyDown

        Dim _grigliaNumDocKey As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                _grigliaNumDocKey = CType(sender, DataGridView)
                _txtNumeroDoc.Text = _grigliaNumDocKey("NUMDOC", _grigliaNumDocKey.CurrentCell.RowIndex).Value
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The Enter check is repeated so that other keys leave the list open for navigation.
            ' Unlike the click handler, here the table is cleared immediately.
            If e.KeyData = Keys.Enter AndAlso Not IsNothing(_grigliaNumDocKey) Then
                _grigliaNumDocKey.Visible = False
                _grigliaNumDocKey = Nothing
                TABELLAHOLES.Rows.Clear()
            End If
        End Try
    End Sub

#End Region

End Class
