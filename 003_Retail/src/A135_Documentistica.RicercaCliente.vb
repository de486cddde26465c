' Drives part of a document form: a type-ahead customer search, an on-demand causal combo, and the
' footer totals. The customer search fills a grid with a hidden code and a visible name from a
' stored procedure, and a selection stores the customer code and reloads the document headers. The
' combo keeps its visible items and its codes in parallel arrays. The active document button
' (_bnAttivo) decides whether totals come from the stored-procedure summary in
' CalcoloDatiRiepilogoDoc (or its foreign-company variant) or from FindTotalsForReports, and which
' header columns stay editable once a document is locked. Event handlers catch exceptions and
' report them through Msg.Err, while most helpers and both properties rethrow so the caller
' reports them.
Imports Retail.A115_DocumentiRigheCorpo
Imports Retail.A110_EsistenzaDocumenti
Imports Retail.Documentistica_Funzioni
Imports Retail.A155_GestioneTrasf
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports Retail.A123_CliForPagamenti
Imports Retail.A120_EsistenzaFatture
Imports Retail.A125_CambioDataScadenze
Imports Retail.A131_GestioneCausaleMagazzino
Imports Retail.A139_MailEstera
Imports Retail.Libreria_A7
Imports Retail.Libreria_Calcolo_Stocks
Imports Retail.A139_MailEstera.Libreria_A139
Imports Retail.A125_CambioDataScadenze.Libreria_A125
Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

#Region "EventHandlersCreated"

#Region "Header"
    ''' <summary>
    ''' Keeps _scontoEuro and the checkbox caption in step: unchecked means a percentage discount
    ''' shown as "%", checked means an amount shown as "€".
    ''' </summary>
    Private Sub _chk_tipoSconto_CheckedChanged(sender As Object, e As System.EventArgs) Handles _chk_tipoSconto.CheckedChanged
        Try

            If Not _chk_tipoSconto.Checked Then
                _scontoEuro = False
                _chk_tipoSconto.Text = "%"
            Else
                _scontoEuro = True
                _chk_tipoSconto.Text = "€"
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Each keystroke of the discount box goes through the shared consentiSoloNumeriDecimali
    ''' helper, which receives the key event and decides whether the character is accepted.
    ''' </summary>
    Private Sub _txt_Sconto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles _txt_Sconto.KeyPress
        Try

            consentiSoloNumeriDecimali(sender, e, -1, 2, False, True)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Footer"

    ''' <summary>
    ''' For document types where isNewReport is true, the summary procedure writes the footer text
    ''' boxes itself and the method returns early; otherwise FindTotalsForReports fills _totaleMerce
    ''' and _totaleVariazione, and the net shown is their sum.
    ''' </summary>
    Private Sub AggiornaTotaliVideo()
        Try
            ' With no document loaded there is nothing to total.
            If _codDocumento = String.Empty Then Exit Sub
            Dim errCode As Short

            If isNewReport() Then
                ' Reset before the call because the summary routine writes errCode only when the
                ' procedure reports a nonzero code, so a stale value would raise the warning
                ' again.
                errCode = 0
                If isEsteraSocieta() Then
                    CalcoloDatiRiepilogoDocESTERA(_codDocumento, errCode)
                Else
                    CalcoloDatiRiepilogoDoc(_codDocumento, errCode)
                End If

                ' A nonzero procedure code is shown as the split-payment versus reverse-charge
                ' conflict; the totals already written by the routine stay on screen.
                If errCode <> 0 Then
                    Msg.Info("La Scissione dei pagamenti nell'Esigibilità IVA non è compatibile con la natura Reverse Charge, modificare i dati.", True, 0)
                End If

                Exit Sub
            End If

            FindTotalsForReports()
            _txt_totLordo.Text = _totaleMerce
            _txt_netto.Text = _totaleMerce + _totaleVariazione
            _txt_scontoTotale.Text = _totaleVariazione
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Ricerca Cliente"

    ''' <summary>
    ''' Rebuilds the customer result grid from scratch: a hidden CODICE column and a visible CLIENTE
    ''' column, bound by DataPropertyName to the same-named fields of the search table. The click
    ''' and Enter handlers read cells by these two column names, so renaming either breaks
    ''' selection. Only one full row can be selected and sorting is off.
    ''' </summary>
    Private Sub formattaGrigliaClienti()
        Try
            With _dgv_ListaClienti
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            ' CODICE stays in the grid although hidden, because the selection handlers take the
            ' customer code from it.
            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .Visible = False
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim colCliente As New DataGridViewTextBoxColumn
            With colCliente
                .HeaderText = "Denominazione"
                .DataPropertyName = "CLIENTE"
                .Name = "CLIENTE"
                .Width = 270
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            _dgv_ListaClienti.Columns.Add(colCodice)
            _dgv_ListaClienti.Columns.Add(colCliente)

            ' Runs after both columns are added so every column is covered.
            For Each col As DataGridViewColumn In _dgv_ListaClienti.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The text is cleared both when showing and when hiding, so a search always starts empty.
    ''' Setting Text does not raise KeyUp, so no query runs until the user types.
    ''' </summary>
    Private Sub _bn_ricercaCliente_Click(sender As System.Object, e As System.EventArgs) Handles _bn_ricercaCliente.Click
        Try
            If _txt_ricercaCliente.Visible = True Then
                _txt_ricercaCliente.Visible = False
                _txt_ricercaCliente.Text = ""
            Else
                _txt_ricercaCliente.Visible = True
                _txt_ricercaCliente.Text = ""
                _txt_ricercaCliente.Focus()
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every key release, so the result list follows each typed character; the description
    ''' list is hidden first. Down arrow asks LoadGridRicercaForDesc to move into the result grid
    ''' instead of querying again.
    ''' </summary>
    Private Sub _txt_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txt_ricercaCliente.KeyUp
        Try
            _dgv_ListaXDescrizione.Visible = False
            Dim spostaSuGriglia As Boolean = False

            If e.KeyData = Keys.Down Then
                spostaSuGriglia = True
            End If

            LoadGridRicercaForDesc(spostaSuGriglia)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Funzionalità per la ricerca del cliente in relazione alla descrizione
    ''' </summary>
    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)
        ' Created before Try so Finally can release it on every path, including the Down branch
        ' that never opens it.
        Dim connection As New SqlClient.SqlConnection
        Try
            ' Selects the CLIENTE cell (index 1, as index 0 is the hidden CODICE) of the first row
            ' and focuses the grid, so Enter then reaches _dgv_ListaClienti_KeyDown. Row 0 exists
            ' because the grid is made visible only when the search returned rows.
            If spostaSuGriglia And _dgv_ListaClienti.Visible Then
                _dgv_ListaClienti.ClearSelection()
                _dgv_ListaClienti.Rows(0).Cells(1).Selected = True
                _dgv_ListaClienti.Select()
            Else
                ' The shared table is emptied on every search, so an empty box or a query with no
                ' matches leaves no stale rows behind.
                TABELLARICERCACLIENTI.Rows.Clear()

                connection.ConnectionString = GestioneDB.CNS
                connection.Open()
                ' Only non-empty text runs the query; an empty box just hides the grid.
                If _txt_ricercaCliente.Text.Length > 0 And _txt_ricercaCliente.Text.Equals("") = False Then
                    Dim param() As SqlClient.SqlParameter = New SqlClient.SqlParameter(0) {}
                    ' The typed text goes in as a VarChar parameter of at most 100 characters.
                    param(0) = GestioneDB.GetPar__IN("@prefx", _txt_ricercaCliente.Text, SqlDbType.VarChar, 100)

                    GestioneDB.FillDataTableBySPInTransazione(connection, Nothing, "SP_NEWDOCUMENTI_SELECT_CLIENTI", param, TABELLARICERCACLIENTI)
                    ' The grid appears only with results and with no row preselected, so a click
                    ' or the Down arrow makes the first choice.
                    If TABELLARICERCACLIENTI.Rows.Count > 0 Then
                        _dgv_ListaClienti.DataSource = TABELLARICERCACLIENTI
                        _dgv_ListaClienti.Visible = True
                        _dgv_ListaClienti.ClearSelection()
                    Else
                        _dgv_ListaClienti.Visible = False
                    End If
                Else
                    If Not IsNothing(_dgv_ListaClienti) Then
                        _dgv_ListaClienti.Visible = False
                    End If
                End If

            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(connection)
        End Try
    End Sub

    Private Sub _dgv_ListaClienti_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaClienti.CellMouseClick

        ' Clicks on the header row (index -1) are ignored.
        If e.RowIndex = -1 Then Exit Sub
        Dim griglia As System.Windows.Forms.DataGridView = Nothing

        Try
            griglia = New DataGridView
            griglia = sender
            ' The code is stored before the reset and header reload, so those calls run with the
            ' chosen customer already in _codClienteForFiltro; the headers are reloaded with an
            ' empty document code.
            _codClienteForFiltro = griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value


            AzzeraVarGestioneDocumenti()
            caricaIntestazioni("")

            ' The chosen name replaces the typed text; setting Text does not raise KeyUp, so no
            ' new search starts.
            _txt_ricercaCliente.Text = griglia.Item("CLIENTE", griglia.CurrentCell.RowIndex).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The grid is hidden and its table cleared even if the selection failed. The clear is
            ' posted with BeginInvoke so it runs after this mouse event returns, not while the
            ' grid is still handling a click on a row being removed.
            If Not IsNothing(griglia) Then
                griglia.Visible = False
                griglia = Nothing
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCACLIENTI.Rows.Clear))
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the click handler: Enter on a row stores the code, resets, reloads
    ''' the headers and copies the name. The table is cleared directly in Finally and only for
    ''' Enter, so arrow keys keep moving within the list.
    ''' </summary>
    Private Sub _dgv_ListaClienti_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaClienti.KeyDown
        Dim griglia As System.Windows.Forms.DataGridView = Nothing
        Try
            If e.KeyData = Keys.Enter Then
                griglia = New DataGridView
                griglia = sender
                _codClienteForFiltro = griglia.Item("CODICE", griglia.CurrentCell.RowIndex).Value

                AzzeraVarGestioneDocumenti()
                caricaIntestazioni("")

                _txt_ricercaCliente.Text = griglia.Item("CLIENTE", griglia.CurrentCell.RowIndex).Value


            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If e.KeyData = Keys.Enter Then
                If Not IsNothing(griglia) Then
                    griglia.Visible = False
                    griglia = Nothing
                    TABELLARICERCACLIENTI.Rows.Clear()
                End If
            End If
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the list on every drop-down. Index 0 is a blank entry in both the combo and
    ''' _listaCausali. Each reader row adds its trimmed first column to the combo and its second
    ''' column to the array at the same position, so combo index i maps to _listaCausali(i).
    ''' </summary>
    Private Sub _cmbCausali_DropDown(sender As System.Object, e As System.EventArgs) Handles _cmbCausali.DropDown

        Dim connection As New SqlClient.SqlConnection
        Dim reader As SqlClient.SqlDataReader = Nothing

        ' The array is discarded and regrown from nothing; aggiungiElementoMatriceStringhe is
        ' called before each assignment to provide the slot written at UBound.
        _listaCausali = Nothing
        _cmbCausali.Items.Clear()
        _cmbCausali.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(_listaCausali)
        _listaCausali(0) = String.Empty

        Try

            connection.ConnectionString = GestioneDB.CNS
            connection.Open()
            GestioneDB.FillReaderBySPInTransazione(connection, Nothing, "SP_CAUSALI_ON_DEMAND_SELECT", Nothing, reader)
            While reader.Read()
                aggiungiElementoMatriceStringhe(_listaCausali)
                _listaCausali(UBound(_listaCausali)) = reader(1)
                _cmbCausali.Items.Add(reader(0).trim)
            End While

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        ' Cleanup sits after the Try so it still runs when reading fails, because the Catch
        ' reports the error instead of leaving the method.
        If reader IsNot Nothing Then reader.Close()
        reader = Nothing
        GestioneDB.KillConn(connection)
    End Sub

    ''' <summary>
    ''' Index 0 (blank) and -1 (nothing selected) leave _codCausale empty. Example: the third row
    ''' read by the drop-down sits at combo index 3, so selecting it sets _codCausale to
    ''' _listaCausali(3), that row's second column.
    ''' </summary>
    Private Sub _cmbCausali_selected(sender As System.Object, e As System.EventArgs) Handles _cmbCausali.SelectedIndexChanged
        Try

            _codCausale = String.Empty

            If _cmbCausali.SelectedIndex <= 0 Then
                Exit Sub
            End If

            _codCausale = _listaCausali(_cmbCausali.SelectedIndex)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Setting the document code at once reloads its headers; errors go back to the caller.
    ''' </summary>
    WriteOnly Property _codiceDocumento_ As String
        Set(value As String)
            Try

                _codDocumento = value
                caricaIntestazioni(_codDocumento)

            Catch ex As Exception
                Throw ex
            End Try
        End Set

    End Property

    WriteOnly Property _tipoDocumento_ As Byte
        Set(value As Byte)
            Try

                _bnAttivo = value

                Select Case _bnAttivo
                    Case Is = 6 : _bnS_Click(_bn_attestati, Nothing, False)
                End Select

            Catch ex As Exception
                Throw ex
            End Try
        End Set

    End Property

    ''' <summary>
    ''' Puts the form in edit mode: both grids become editable except SEZIONALE, and the delete
    ''' buttons follow the operator's DOCUMENTI_ELIMINAZIONE permission. longClick shows the PAGATO
    ''' column and the paid filters, and is kept in _lngClick for bloccoControlliFattura.
    ''' </summary>
    Private Sub AttivaControlli(longClick As Boolean)
        Try
            _bnStampaDoc.Visible = True
            _lngClick = longClick
            _bnGeneraNotaCredito.Visible = False
            _gb_buttons.Visible = True
            _dgv_corpo.ReadOnly = False
            _dgv_intestazioni.ReadOnly = False
            _dgv_intestazioni.Columns("SEZIONALE").ReadOnly = True
            _bn_eliminaRigheCorpo.Visible = Operatore._permessi.DOCUMENTI_ELIMINAZIONE
            _bn_eliminaDocumento.Visible = Operatore._permessi.DOCUMENTI_ELIMINAZIONE

            _dgv_intestazioni.Columns("PAGATO").Visible = longClick
            _rbPagati.Visible = longClick
            _rbTutti.Visible = longClick
            _rbNonPagati.Visible = longClick

            _bn_attestati.BackColor = SystemColors.ControlDarkDark

            _rbAttestatoVendita.Text = "ATTESTATI"

            _gbTipoPagamento.Visible = False

            _txtSezionale.Visible = False
            _lblSez.Visible = False

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Locks the document for viewing: both grids become read-only, the edit buttons are hidden and
    ''' the credit-note button is shown.
    ''' </summary>
    Private Sub bloccoControlliFattura()
        Try
            _txt_note.Text = String.Empty
            _bnGeneraNotaCredito.Visible = True

            _bn_eliminaRigheCorpo.Visible = False
            _gb_buttons.Visible = False
            _dgv_corpo.ReadOnly = True
            _dgv_intestazioni.ReadOnly = True


            ' For button ids 14 and 2 opened with a long click, the header grid is reopened so
            ' PAGATO is editable, while NUMERO, SEZIONALE, GG, MM and AA stay read-only.
            If _bnAttivo = 14 OrElse _bnAttivo = 2 Then
                If _lngClick Then
                    _dgv_intestazioni.ReadOnly = False
                    _dgv_intestazioni.Columns("NUMERO").ReadOnly = True
                    _dgv_intestazioni.Columns("SEZIONALE").ReadOnly = True
                    _dgv_intestazioni.Columns("GG").ReadOnly = True
                    _dgv_intestazioni.Columns("MM").ReadOnly = True
                    _dgv_intestazioni.Columns("AA").ReadOnly = True
                    _dgv_intestazioni.Columns("PAGATO").ReadOnly = False
                End If
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' True only when the customer is not flagged ADE_SoggettoNonObbligatoFE, _VG_ADE_stop is off
    ''' and _clickOnNotaDiCredito is set.
    ''' </summary>
    Private Function isForFE() As Boolean
        Try
            Return Not _clienteCorrente.ADE_SoggettoNonObbligatoFE AndAlso Not _VG_ADE_stop AndAlso _clickOnNotaDiCredito
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' True when _VG_ModalityPagamenti_NoAdE_Enabled is on and isForFE is false; any exception
    ''' while evaluating yields False.
    ''' </summary>
    Private Function noAdEPagamenti() As Boolean
        Try
            If (_VG_ModalityPagamenti_NoAdE_Enabled AndAlso Not isForFE()) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Funzione che stabilisce se il tipo documento deve usare le nuove stampe o quelle vecchie
    ''' </summary>
    Private Function isNewReport() As Boolean
        ' Button ids 1, 2, 3, 11, 13, 14 and 15 return True; any other id returns False, and
        ' AggiornaTotaliVideo then uses FindTotalsForReports.
        Try
            Select Case _bnAttivo
                Case 1, 2, 3, 11, 13, 14, 15

                    Return True
                Case Else
                    Return False

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Funzione che restituisce se la stringa date input soddisfa il pattern specificato
    ''' </summary>
    Private Function IsValid(ByRef value As String, pattern As String) As Boolean
        ' A thin wrapper on Regex.IsMatch; value is passed ByRef but never changed.
        Try
            Return Regex.IsMatch(value, pattern)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Funzione che rimuove gli zeri non significativi in una stringa di numero float che contiene un numero preciso e dopo il separatore gli zeri non significativi
    ''' </summary>
    ''' <param name="numeroZeri">numero zeri significativi attesi dopo il separatore</param>
    Private Function RimuoviZeriNonSignificativi(stringaNumero As String, numeroZeri As Byte, Optional separatore As Char = ".") As String
        ' Trailing zeros are stripped only while the string contains the separator, then the
        ' result is padded back to numeroZeri decimals. Example "12.500" with 2: trimmed to
        ' "12.5", then posizioniResidue = 2 - (4 - 3) = 1 adds one zero, giving "12.50". "7.000"
        ' loses all its decimals and the separator to become "7", then gets "." and two zeros:
        ' "7.00". An integer such as "100" keeps its zeros, because the loop needs a separator.
        Dim strRet As String = stringaNumero
        Try
            If stringaNumero.Trim.Length = 0 Then
                Return strRet
            End If

            While strRet.Contains(separatore)

                ' Stops on a single remaining character, so the string is never trimmed to empty.
                If strRet.Length <= 1 Then Exit While

                Dim strElemento = Mid(strRet, Len(strRet), 1)
                Select Case strElemento
                    ' A separator left at the end means every decimal was zero, so it is dropped
                    ' and trimming ends.
                    Case separatore
                        strRet = Mid(strRet, 1, Len(strRet) - 1)
                        Exit While
                    Case Is = "0"
                        strRet = Mid(strRet, 1, Len(strRet) - 1)
                    Case Else

                        Exit While
                End Select
            End While

            ' With numeroZeri 0 the trimmed value is returned as is, e.g. "12.500" gives "12.5".
            If numeroZeri > 0 Then
                If Not strRet.Contains(separatore) Then
                    strRet &= separatore
                End If

                ' Counts the characters after the separator and pads only what is missing; longer
                ' decimal parts are not cut.
                Dim posizioniResidue As Integer = numeroZeri - (strRet.Length - (strRet.IndexOf(separatore) + 1))
                If posizioniResidue > 0 Then
                    strRet &= New String("0", posizioniResidue)
                End If
            End If


        Catch ex As Exception
            Throw ex
        End Try

        Return strRet

    End Function

    ''' <summary>
    ''' Validatore di stringhe di input, le stringhe ritornate sono empty string nel caso non validi, nel caso contrario ritornano la stringa validata
    ''' </summary>
    ''' <param name="input">stringa di input, passare il valore originale decimale separato dal punto</param>
    ''' <param name="delimiter">carattere delimitatore</param>
    ''' <param name="decimals">numero dei decimali con segno, se 8 allora 8 decimali seguono il delimiter</param>
    ''' <param name="formatter">Specificare la formattazione da utilizzare sulla stringa di input, se vuota nessuna formattazione sarà fatta</param>
    Private Function DecimalValidator(input As String, delimiter As Char, decimals As Integer, Lun As Byte, Optional formatter As String = "") As String
        ' Shape is checked before content: length within Lun and at least 4, no spaces, exactly
        ' one delimiter, and for decimals 2 or 8 the delimiter exactly 3 or 9 characters from the
        ' end. Example "12.50" with decimals 2: length 5, one ".", and the character at index 2 is
        ' ".", so it passes; "1.5" fails the minimum length. Decimals -8 skips the position check
        ' and is tested only against the regex.
        Dim result As String

        Try
            If input.Length > Lun Then
                Throw New Exception("Valore troppo grande per il valore decimal: " & input)
            End If

            If input.Length < 4 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If

            If UBound(Split(input, " ")) > 0 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If

            If UBound(Split(input, delimiter)) <> 1 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If

            Select Case decimals
                Case 2
                    If input.Substring(input.Length - 3, 1) <> delimiter Then
                        Throw New Exception("Errore nella struttura del valore decimal: " & input)
                    End If

                Case 8
                    If input.Substring(input.Length - 9, 1) <> delimiter Then
                        Throw New Exception("Errore nella struttura del valore decimal: " & input)
                    End If

            End Select

            Dim valoreFormattato As String = String.Empty

            ' Only "#.00" changes the string, normalising it to two decimals through
            ' RimuoviZeriNonSignificativi; any other formatter leaves it unchanged.
            Select Case formatter

                Case Is = "#.00"
                    valoreFormattato = RimuoviZeriNonSignificativi(input, 2, ".")

                Case Else
                    valoreFormattato = input

            End Select

            ' The final pattern comes from _VG_ADE_dictOfRegex by key: Amount2DecimalType for 2,
            ' Amount8DecimalType for -8, QuantitaType for 8. Any other decimals value skips this
            ' check.
            Select Case decimals
                Case Is = 2
                    If Not IsValid(valoreFormattato, Libreria_Impostazioni._VG_ADE_dictOfRegex("Amount2DecimalType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If

                Case Is = -8
                    If Not IsValid(valoreFormattato, Libreria_Impostazioni._VG_ADE_dictOfRegex("Amount8DecimalType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If

                Case Is = 8
                    If Not IsValid(valoreFormattato, Libreria_Impostazioni._VG_ADE_dictOfRegex("QuantitaType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If

            End Select

            result = valoreFormattato

        Catch ex As Exception
            Throw ex
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Funzione che carica la griglia dei totali di piede pagina esclusi gruppi di preferenza in Libreria_Impostazioni._VG_DOCUMENTI_GRUPPO_ESCLUSO
    ''' </summary>
    Private Sub CalcoloDatiRiepilogoDoc(codDocumento As String, ByRef errCode As Integer)
        ' Each call creates a new _DatiRiepilogoDoc table, runs
        ' SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_STORICO through the adapter and reads its
        ' output parameters. Exceptions are rethrown to AggiornaTotaliVideo, and the connection is
        ' released in Finally.
        Dim connection As SqlClient.SqlConnection = Nothing
        Try
            _DatiRiepilogoDoc = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")

            Dim cmd As SqlClient.SqlCommand = Nothing

            If IsNothing(connection) Then
                connection = New SqlClient.SqlConnection
            End If
            connection.ConnectionString = GestioneDB.CNS
            connection.Open()
            cmd = connection.CreateCommand

            Dim da As New SqlClient.SqlDataAdapter(cmd)

            With cmd
                .Parameters.Clear()
                .CommandText = "SP_DOCUMENTI_VENDITA_DATI_RIEPILOGO_FROM_STORICO"
                .CommandType = CommandType.StoredProcedure


                OLD_FUNCTION.AddParameter(cmd, "@codDocumento", ParameterDirection.Input, codDocumento, SqlDbType.NChar, 16)


                ' "X" is sent unless isForFE holds, in which case the document's own value from
                ' recuperaEsigibilitaDocumento is passed.
                Dim esigibilita As String = "X"
                If isForFE() Then
                    esigibilita = recuperaEsigibilitaDocumento()
                End If

                OLD_FUNCTION.AddParameter(cmd, "@esigibilitaIVA", ParameterDirection.Input, esigibilita, SqlDbType.NVarChar, 2)

                Dim importoTotDocumento = GestioneDB.GetPar_OUT("@importoTotaleDocumento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(importoTotDocumento)

                Dim arrotondamento = GestioneDB.GetPar_OUT("@arrotondamento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(arrotondamento)
                Dim errCd = GestioneDB.GetPar_OUT("@errCode", 0, SqlDbType.Int, 0)
                cmd.Parameters.Add(errCd)

                Dim nettoDoc = GestioneDB.GetPar_OUT("@importoNettoDocumento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(nettoDoc)
                Dim variazione = GestioneDB.GetPar_OUT("@variazioneMerceSuTotale", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(variazione)
                Dim lordoDoc = GestioneDB.GetPar_OUT("@importoLordoDocumento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(lordoDoc)
                ' The active button and _VG_DOCUMENTI_GRUPPO_ESCLUSO let the procedure leave the
                ' excluded group out of the totals.
                OLD_FUNCTION.AddParameter(cmd, "@button", ParameterDirection.Input, _bnAttivo, SqlDbType.TinyInt, 0)
                OLD_FUNCTION.AddParameter(cmd, "@codGruppoEscluso", ParameterDirection.Input, _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
                'output
                Dim totalepagato = GestioneDB.GetPar_OUT("@importoPagamento", String.Empty, SqlDbType.NVarChar, 50)
                cmd.Parameters.Add(totalepagato)
                'dataadapter
                da.Fill(_DatiRiepilogoDoc)


                ' Output values are read only after Fill has run the command. errCode is written
                ' only for a nonzero result, so the caller must reset it beforehand.
                If errCd.Value <> 0 Then errCode = CInt(errCd.Value)


                ' The same isForFE test decides whether the document is marked as a credit note.
                If isForFE() Then
                    _DatiGeneraliDoc.TipoDocumento = "NotaDiCredito"
                End If

                _DatiGeneraliDoc.Divisa = "EUR"
                _DatiGeneraliDoc.ImportoTotaleDocumento = importoTotDocumento.Value
                _DatiGeneraliDoc.Arrotondamento = arrotondamento.Value
                _DatiGeneraliDoc.Causale = String.Empty
                _DatiGeneraliDoc.ImportoPagamento = totalepagato.Value

                ' The gross total is shown as returned, while net and variation are first trimmed
                ' to two decimals, e.g. "100.50000000" becomes "100.50" before SPCV.
                _txt_totLordo.Text = GestioneStringhe.SPCV(lordoDoc.Value)
                _txt_netto.Text = GestioneStringhe.SPCV(RimuoviZeriNonSignificativi(nettoDoc.Value, 2, "."))
                _txt_scontoTotale.Text = GestioneStringhe.SPCV(RimuoviZeriNonSignificativi(variazione.Value, 2, "."))

            End With

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(connection)
        End Try
    End Sub


End Class
