' Lists received orders from peripheral companies and lets the user pick one to work on. A drop
' button calls ListaOrdini, which runs a stored procedure using the date picker and a selection
' type. The result is bound to the order grid, and each row is coloured by its STATO value. A
' click or Enter on a row goes to selezioneOrdine. It loads the customer, stores the order keys in
' form fields, refills the detail grid, writes a summary into _txt_Ordine and then hides the list.
' formattagrigliaOrdini defines the named columns that the other methods read by name.
Option Explicit On

Imports System.Drawing.Printing
Imports System.Data.SqlClient

Imports Retail.Costanti
Imports Retail._Strutture
Imports Retail.StampaDocumentiInterniMultiAz
Imports Retail.A256_SottoFormConfermaAperturaImballoModulare
Imports Retail.A114_Costanti

Partial Public Class A187_MultiAzOrdiniRicevuti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Signature for a handler that receives a product code as a string.
    ''' </summary>
    Public Delegate Sub richiestaAperturaRemotaAnagraficaProdottoEventHandler(codiceProdotto As String)

#Region "BOTTONI DI SELEZIONE TIPOLOGIA LISTA ORDINI"

    ''' <summary>
    ''' One handler serves all three buttons: Evasi asks for type 1, Parziali for type 2, and Tutti
    ''' keeps the default 0. Clicking the button whose list is already showing closes the list
    ''' instead of reloading it.
    ''' </summary>
    Private Sub _bn_ManualDropOrdini_Click(sender As Object, e As EventArgs) Handles _bn_ManualDropEvasi.Click, _bn_ManualDropParziali.Click, _bn_ManualDropTutti.Click

        'Qui associamo il pulsante di selezione con il tipo di lista da caricare nel datagrid
        Try

            ' Runs before the toggle check, so even a click that only closes the list resets the
            ' state.
            svuotaVariabili()

            ' Forgetting the button after hiding means the next click on it reloads the list
            ' instead of toggling again.
            If Not IsNothing(_lastBtnSelected) AndAlso _lastBtnSelected.Equals(CType(sender, Button)) AndAlso _dgv_Ordini.Visible = True Then
                _dgv_Ordini.Visible = False
                _lastBtnSelected = Nothing
                Exit Sub
            End If

            Dim nTipoSelez As Byte = 0

            Select Case CType(sender, Button).Name

                Case "_bn_ManualDropEvasi"
                    nTipoSelez = 1
                Case "_bn_ManualDropParziali"
                    nTipoSelez = 2
            End Select

            ' Every opening queries the database again, so the list reflects the current date in
            ' _dtp_dallaData.
            _dgv_Ordini.DataSource = ListaOrdini(nTipoSelez)

            _dgv_Ordini.Visible = True
            _dgv_Ordini.ClearSelection()

            ' STATO 1 gives green and STATO 2 gives pale goldenrod. STATO 0 matches both tests, so
            ' it is painted green and then goldenrod, ending as PaleGoldenrod. Other values keep
            ' the white default from formattagrigliaOrdini. A null STATO makes CByte throw, which
            ' jumps to the Catch and skips the remaining rows.
            For Each riga As DataGridViewRow In _dgv_Ordini.Rows

                If CByte(_dgv_Ordini("STATO", riga.Index).Value) = 1 OrElse CByte(_dgv_Ordini("STATO", riga.Index).Value) = 0 Then 'Ordini Ricevuti
                    coloraRigheGriglia(_dgv_Ordini, Color.LightGreen, riga.Index)
                End If

                If CByte(_dgv_Ordini("STATO", riga.Index).Value) = 2 OrElse CByte(_dgv_Ordini("STATO", riga.Index).Value) = 0 Then 'Ordine Evaso
                    coloraRigheGriglia(_dgv_Ordini, Color.PaleGoldenrod, riga.Index)
                End If

            Next

            ' The button is recorded only after loading and colouring succeed, so a failed load
            ' does not arm the toggle.
            _lastBtnSelected = CType(sender, Button)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


#Region "GESTIONE GRIGLIA selezione ORDINE"

    ''' <summary>
    ''' Selects the order under the mouse and then hides the list.
    ''' </summary>
    Private Sub _dgv_Ordini_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_Ordini.CellMouseClick

        Dim dgv As DataGridView = Nothing

        Try

            ' While sAccorpaordini is set, clicks on the list are ignored and the list stays open.
            If Not IsNothing(sAccorpaordini) Then Exit Sub

            ' Index -1 is the column header row, which holds no order.
            If e.RowIndex = -1 Then Exit Sub

            dgv = CType(sender, DataGridView)

            selezioneOrdine(dgv)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            ' The list is hidden even when selection failed, as long as execution got past the
            ' early exits; those leave dgv as Nothing.
            If Not IsNothing(dgv) Then
                dgv.Visible = False
                dgv = Nothing
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Keyboard counterpart of the click handler. KeyData includes modifiers, so only a bare Enter
    ''' selects, and Shift+Enter does nothing.
    ''' </summary>
    Private Sub _dgv_Ordini_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgv_Ordini.KeyDown

        Dim dgv As DataGridView = Nothing

        Try

            If Not IsNothing(sAccorpaordini) Then Exit Sub

            If e.KeyData <> Keys.Enter Then Exit Sub

            dgv = CType(sender, DataGridView)

            selezioneOrdine(dgv)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            ' The list is hidden only for Enter, so navigation keys leave it open.
            If e.KeyData = Keys.Enter Then

                If Not IsNothing(dgv) Then
                    dgv.Visible = False
                    dgv = Nothing
                End If

            End If

        End Try
    End Sub

#End Region

#Region "Richiamo dati dalla Griglia"

#Region "ordini"

    Private Function ListaOrdini(ByVal tipo As Byte) As DataTable

        Dim ris As DataTable = Nothing
        Dim cnLocale As New SqlClient.SqlConnection
        Try

            Dim arrPar() As SqlClient.SqlParameter

            ris = New DataTable("T")
            cnLocale.ConnectionString = GestioneDB.CNS(0)
            cnLocale.Open()

            ReDim arrPar(1)
            arrPar(0) = GestioneDB.GetPar__IN("@DATA", _dtp_dallaData.Value, SqlDbType.SmallDateTime, 0)
            arrPar(1) = GestioneDB.GetPar__IN("@TYPESELECTION", tipo, SqlDbType.TinyInt, 0)

            GestioneDB.FillDataTableBySPInTransazione(cnLocale, Nothing, "SP_MULTIAZ_CHECK_ORDINI_FOR_PERIFERICO", arrPar, ris)

        Catch ex As Exception

            ris.Clear()

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            ' The connection is released on both the success and error paths.
            GestioneDB.KillConn(cnLocale)
        End Try

        Return ris

    End Function

    ''' <summary>
    ''' Works on the row of dgv.CurrentCell, which is reliable because the grid allows only a single
    ''' full-row selection.
    ''' </summary>
    Private Sub selezioneOrdine(ByVal dgv As DataGridView)

        Try

            ' The new order's keys and customer are read into locals and copied to the fields only
            ' after the customer check succeeds.
            Dim codOrdine As String = CStr(dgv("CODORDINE", dgv.CurrentCell.RowIndex).Value)
            Dim codCliente As String = CStr(dgv("CODCLIENTE", dgv.CurrentCell.RowIndex).Value)
            Dim numOrdine As Integer = CInt(dgv("NUMEROORDINE", dgv.CurrentCell.RowIndex).Value)

            Dim returnValue As Short = 0
            Dim cliente As _Strutture.Cliente = GetClienteByCodeForDocumentistica(codCliente, returnValue)

            ' Only -1 counts as a loading failure; any other return value carries on with the
            ' returned customer.
            Select Case returnValue

                Case -1
                    Msg.Err(_DG("88880505"), True, 0) 'Attenzione. Errore nel caricamento del cliente.
                    Exit Sub
            End Select

            _clienteCorrente = cliente
            _codiceOrdine = codOrdine
            _codCliente = codCliente
            _numOrdine = numOrdine

            ' Called only after the four fields hold the new order.
            riempigrigliaOrdini()

            ' The text box takes the row's status colour, so the chosen order's state stays
            ' visible after the list is hidden.
            _txt_Ordine.BackColor = dgv.Rows(dgv.CurrentCell.RowIndex).DefaultCellStyle.BackColor

            ' Summary format: name || order number || creation date || shipping date.
            _txt_Ordine.Text = CStr(dgv("DENOMINAZIONE", dgv.CurrentCell.RowIndex).Value) & "   ||  " & _
            CInt(dgv("NUMEROORDINE", dgv.CurrentCell.RowIndex).Value).ToString & "  ||  " & _
            CStr(dgv("DATACREAZIONE", dgv.CurrentCell.RowIndex).Value) & "  ||  " & _
            CStr(dgv("DATASPEDIZIONE", dgv.CurrentCell.RowIndex).Value)

            _txt_barcode.Focus()

        Catch ex As Exception
            ' Errors go back to the click or key handler, which reports them and hides the list.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Passing -1 as nRiga colours every row; any other value colours only that row index.
    ''' </summary>
    Private Sub coloraRigheGriglia(ByVal griglia As DataGridView, ByVal colore As Color, ByVal nRiga As Int32)

        Dim cr As System.Windows.Forms.DataGridViewCellStyle = New DataGridViewCellStyle()

        Try

            If nRiga = -1 Then
                For Each riga As DataGridViewRow In griglia.Rows

                    cr.BackColor = colore

                    griglia.Rows(riga.Index).DefaultCellStyle = cr
                Next
            Else

                cr.BackColor = colore

                griglia.Rows(nRiga).DefaultCellStyle = cr
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            cr = Nothing
        End Try
    End Sub

#End Region

#End Region

#Region "formattazione TESTATA e CORPO della griglia"

#Region "Formattazione griglia ordini"

    ''' <summary>
    ''' Sets up the order list layout: four visible columns first, then the hidden STATO, CODCLIENTE
    ''' and CODORDINE columns that the colouring and selection code read by name.
    ''' </summary>
    Private Sub formattagrigliaOrdini()

        Try

            With _dgv_Ordini
                .RowHeadersVisible = False

                .Columns.Clear()
                '//Attenzione senza svuotare prima la griglia, al secondo giro

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                ' With a single full-row selection, the current cell always identifies exactly one
                ' order.
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With

            'Denominazione
            Dim colDenominazione As New DataGridViewTextBoxColumn
            With colDenominazione

                .Visible = True
                .HeaderText = "Az. Periferica"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 220
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            'Numero Ordine
            Dim colNumeroOrdine As New DataGridViewTextBoxColumn
            With colNumeroOrdine

                .Visible = True
                .HeaderText = "Numero Ordine"
                .DataPropertyName = "NUMEROORDINE"
                .Name = "NUMEROORDINE"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(Int32)

            End With

            'Data Creazione
            Dim colDataCreazione As New DataGridViewTextBoxColumn
            With colDataCreazione

                .Visible = True
                .HeaderText = "Data Creazione"
                .DataPropertyName = "DATACREAZIONE"
                .Name = "DATACREAZIONE"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 100
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            'Data Spedizione
            Dim colDataSpedizione As New DataGridViewTextBoxColumn
            With colDataSpedizione

                .Visible = True
                .HeaderText = "Data Spedizione"
                .DataPropertyName = "DATASPEDIZIONE"
                .Name = "DATASPEDIZIONE"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Width = 100
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            'Colore Riga
            Dim colStato As New DataGridViewTextBoxColumn
            With colStato

                ' Hidden, but its value decides each row's background colour.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "STATO"
                .Name = "STATO"
                .Width = .MinimumWidth
                .ReadOnly = True
                .ValueType = GetType(Byte)

            End With

            'codicecliente
            Dim colCodCliente As New DataGridViewTextBoxColumn
            With colCodCliente

                ' Hidden customer code, passed by selezioneOrdine to
                ' GetClienteByCodeForDocumentistica.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODCLIENTE"
                .Name = "CODCLIENTE"
                .Width = .MinimumWidth
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            'Codice Ordine
            Dim colCodOrdine As New DataGridViewTextBoxColumn
            With colCodOrdine

                ' Hidden order key, which becomes _codiceOrdine on selection.
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODORDINE"
                .Name = "CODORDINE"
                .Width = .MinimumWidth
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ' The order of these Add calls sets the left-to-right column order on screen.
            With _dgv_Ordini
                .Columns.Add(colDenominazione)
                .Columns.Add(colNumeroOrdine)
                .Columns.Add(colDataCreazione)
                .Columns.Add(colDataSpedizione)
                .Columns.Add(colStato)
                .Columns.Add(colCodCliente)
                .Columns.Add(colCodOrdine)
            End With

            ' Sorting is disabled, so rows stay in the order returned by the stored procedure.
            For Each col As DataGridViewColumn In _dgv_Ordini.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#End Region

End Class
