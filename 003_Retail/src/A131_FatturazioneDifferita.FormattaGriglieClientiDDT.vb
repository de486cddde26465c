' Builds and shows the simplified sale-certificate report, and keeps the customer and DDT grids of
' the deferred-invoicing form in step with the search dates and the selected customer. Changing a
' date reloads the customer grid for the new range and clears the selected customer. It then
' refreshes the customer data, DDT rows and totals. Finally it calls GetAnaAttestatiEmessiNew or
' GetAnaFatturaNew, chosen by _rbAttestati. Picking a customer row by mouse or Enter loads the
' full customer from the hidden CODCLIENTE cell and runs the same refresh. The shared state is
' _Cliente, TABELLACLIENTI and TABELLADDT. Column names and DataPropertyName values must match the
' columns the stored procedures return, because cells are read back by those names.
Imports System.Data.SqlClient

''' <summary>
''' Form Principale Fatturazione
''' </summary>
''' <remarks>
''' PARTIAL PER RENDERE PIU' LEGGIBILE IL CODICE SUDDIVISO NEI VARI FILES
''' </remarks>
Partial Public Class A131_FatturazioneDifferita
    Inherits System.Windows.Forms.Form

#Region "reports"

    ''' <summary>
    ''' Fills a DatiReportATTESTATOVENDITAEMESSO with the issuing business block (AziendaR1..R4),
    ''' the recipient fields from _Cliente, and notes, payment, period and document number. It
    ''' passes these to a new ReportViewer and records the PDF path in _reportPathSave. The dialog
    ''' opens only when _generaInSequenza is at most 1; otherwise only the path is set.
    ''' </summary>
    Private Sub StampaReportAttestatoVenditaSemplificato()

        Try
            ' The viewer is created first because the PDF file name is later taken from it through
            ' GetDiskFileName.
            _frmViewer = New ReportViewer(_Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO)

            Dim _datiAziendaEmessa As _Strutture.DatiReportATTESTATOVENDITAEMESSO
            ' When the business name is blank, the first line falls back to surname and first
            ' name. For example, surname "Rossi" and name "Anna" give "Rossi - Anna".
            If _Esercente._DA_denominazione.Trim <> String.Empty Then
                _datiAziendaEmessa.AziendaR1 = _Esercente._DA_denominazione.Trim
            Else
                _datiAziendaEmessa.AziendaR1 = _Esercente._DA_cognome.Trim & " - " & _Esercente._DA_nome.Trim
            End If
            _datiAziendaEmessa.AziendaR2 = _Esercente._DA_indirizzo & " n. " & _Esercente._DA_numCivico
            _datiAziendaEmessa.AziendaR3 = _Esercente._DA_cap & " " & _Esercente._DA_comune & "(" & _Esercente._DA_prov & ") - " & _Esercente._DA_nazione
            ' Builds a multi-line tax and bank block in which each part is added only when
            ' non-empty. With codice "X" and cFiscale "Y", the result is "P.IVA: X " then a line
            ' break and "C.FISC: Y ". When codice is empty, the text begins with a line break.
            Dim aziendaR4 As String = ""
            If _Esercente._DA_codice <> "" Then
                aziendaR4 = "P.IVA: " & _Esercente._DA_codice & " "
            End If
            If _Esercente._DA_cFiscale <> "" Then
                aziendaR4 &= vbNewLine & "C.FISC: " & _Esercente._DA_cFiscale & " "
            End If

            ' The bank name comes from the application parameters, while the IBAN comes from the
            ' business record.
            If AppParameters.ProprietarioBanca <> "" Then
                aziendaR4 &= vbNewLine & "Banca: " & AppParameters.ProprietarioBanca.Trim
            End If
            If _Esercente._DA_Iban.Trim <> "" Then
                aziendaR4 &= vbNewLine & "Iban: " & _Esercente._DA_Iban.Trim
            End If

            _datiAziendaEmessa.AziendaR4 = aziendaR4

            _datiAziendaEmessa.DestinatarioR2 = _Cliente.via
            _datiAziendaEmessa.DestinatarioR3 = _Cliente.nomecomune
            _datiAziendaEmessa.DestinatarioR4 = _Cliente.piva
            _datiAziendaEmessa.DestinatarioR7 = _Cliente.codfisc

            _datiAziendaEmessa.Note = _txtNote.Text.Trim
            _datiAziendaEmessa.Iban = _Cliente.IBAN
            _datiAziendaEmessa.Banca = _Cliente.IBANDESC
            _datiAziendaEmessa.Pagamento = _Cliente.TipologiaPagamento
            ' The checkbox asks to show the period, so the report flag is its inverse: unchecked
            ' means the dates are omitted.
            _datiAziendaEmessa.OmettiDate = Not _chkVisualizzaPeriodo.Checked

            _datiAziendaEmessa.DestinatarioR5 = _Cliente.prov
            _datiAziendaEmessa.DestinatarioR6 = _Cliente.cap

            _datiAziendaEmessa.codiceAzienda = AppParameters.Azienda

            _datiAziendaEmessa.dataInizioRicerca = _dtpDalladata.Value
            _datiAziendaEmessa.dataFineRicerca = _dtpAlladata.Value

            _datiAziendaEmessa.NumeroDocumento = _DatiGeneraliDoc.Numero
            ' Builds a zero-padded day/month/year string. Day 5 and month 3 give "05/03/" followed
            ' by the four-digit year, whatever the culture settings are.
            _datiAziendaEmessa.DataDocumento = Format(_DatiGeneraliDoc.Data.Day, "00").ToString & "/" & Format(_DatiGeneraliDoc.Data.Month, "00").ToString & "/" & Format(_DatiGeneraliDoc.Data.Year, "0000").ToString

            _datiAziendaEmessa.DestinatarioR1 = String.Empty                                                    'Per ora serve solo quello pubblico

            With _frmViewer
                .DatiAttestatoVenditaEmesso = _datiAziendaEmessa
                .Azienda = AppParameters.Azienda

                .DataInizioVendita = _dtpDalladata.Value
                .DataFineVendita = _dtpAlladata.Value

                .Cliente = _Cliente.denominazione
                .codCliente = _Cliente.codice

                .NumeroDocumento = _DatiGeneraliDoc.Numero
                ' Unlike DataDocumento in the data structure, the viewer gets the date through
                ' CStr, which follows the current culture's format.
                .DataDocumento = CStr(_DatiGeneraliDoc.Data)

                .codeDoc = String.Empty
            End With

            ' The path is stored even when no dialog is shown, so code that generates documents in
            ' sequence can still find the file.
            _reportPathSave = _frmViewer.GetDiskFileName & ".pdf"

            If _generaInSequenza <= 1 Then
                _frmViewer.ShowDialog(Me)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            ' The error is shown and then passed on, so a caller must expect this method to throw.
            Throw ex

        End Try

    End Sub

#End Region

#Region "Eventi Controlli TestataFattura"

    ''' <summary>
    ''' Runs the same refresh sequence as the end-date handler, so changing either bound of the
    ''' range gives the same result.
    ''' </summary>
    Private Sub _dtpDalladata_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Cursor.Current = Cursors.WaitCursor

        Try
            ' The order matters. Customers are reloaded for the new range, then _Cliente is reset
            ' to an empty structure. With no customer code, riempiGrigliaRigheDDT clears the DDT
            ' grid and returns early.
            riempiGrigliaClienti()
            _Cliente = New _Strutture.Cliente

            riempiDatiCliente()
            riempiGrigliaRigheDDT()
            calcoloTotali()
            ' myerr is passed to the numbering lookup, which sets it to non-zero on failure.
            Dim myerr As Int16 = 0

            If _rbAttestati.Checked Then
                GetAnaAttestatiEmessiNew(myerr)
            Else
                GetAnaFatturaNew(myerr)
            End If

            ' A non-zero myerr shows a message and leaves without locking the paper format.
            Select Case myerr
                Case 0 : Exit Select
                Case Else
                    Msg.Err(Localizzazione._DG("88880575"), True)
                    Exit Sub
            End Select

            ' Detailed mode forces the A4 paper format and disables the combo so it cannot be
            ' changed.
            If _rbDettagliata.Checked Then
                _cmb_FormatoCarta.Text = "Formato A4 (210 x 297 mm)"
                _cmb_FormatoCarta.Enabled = False
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as the start-date handler: reload customers, clear the selection, refresh the
    ''' dependent data, then look up the document data for the chosen kind.
    ''' </summary>
    Private Sub _dtpAlladata_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _dtpAlladata.ValueChanged
        Cursor.Current = Cursors.WaitCursor

        Try
            riempiGrigliaClienti()
            _Cliente = New _Strutture.Cliente
            riempiDatiCliente()
            riempiGrigliaRigheDDT()
            calcoloTotali()
            Dim myerr As Int16 = 0

            If _rbAttestati.Checked Then
                GetAnaAttestatiEmessiNew(myerr)
            Else
                GetAnaFatturaNew(myerr)
            End If

            Select Case myerr
                Case 0 : Exit Select
                Case Else
                    Msg.Err(Localizzazione._DG("88880575"), True)
                    Exit Sub
            End Select

            If _rbDettagliata.Checked Then
                _cmb_FormatoCarta.Text = "Formato A4 (210 x 297 mm)"
                _cmb_FormatoCarta.Enabled = False
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Reacts to the invoice date only when numbering follows the configured year. It warns when
    ''' the year differs from the current one and then reloads the numbering data.
    ''' </summary>
    Private Sub _dtp_DataFatturaDifferita_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _dtp_DataFatturaDifferita.ValueChanged
        Try
            ' With the year-based numbering flag off, the date change has no effect here.
            If _VG_DOCUMENTI_Segue_numerazione_AnnoImpostato = False Then Exit Sub

            ' This is only a warning and the code goes on. A date in another year keeps the
            ' numbering of that year, as the message states.
            If Year(_dtp_DataFatturaDifferita.Value) <> Date.Now.Year Then
                Msg.Info("Attenzione, si stà chiudendo il documento con riferimento alla numerazione dell'anno : " & Year(CType(sender, DateTimePicker).Value).ToString, True)

            End If

            ' Reloads the numbering data, since with the year-based flag on it depends on the
            ' invoice date just chosen.
            Dim myerr As Int16 = 0
            If _rbAttestati.Checked Then
                GetAnaAttestatiEmessiNew(myerr)
            Else
                GetAnaFatturaNew(myerr)
            End If
            Select Case myerr
                Case 0 : Exit Select
                Case Else
                    Msg.Err(Localizzazione._DG("88880575"), True)
                    Exit Sub
            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try
    End Sub

#End Region

#Region "Funzionalità Clienti"

#Region " FORMATTAZIONI"

    ''' <summary>
    ''' Formattazione della griglia clienti
    ''' </summary>
    Private Sub formattagrigliaClienti()
        ' Rebuilds the customer grid columns from scratch. Errors are shown but not passed on.
        Try

            With _dgv_Clienti
                ' Clearing first keeps repeated calls from adding duplicate columns.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.Gainsboro
                .DefaultCellStyle.ForeColor = Color.Black
            End With

            Dim colDBFatturazioneAutomatica As New DataGridViewCheckBoxColumn
            With colDBFatturazioneAutomatica
                ' The automatic-invoicing checkbox is shown only when _VG_FT_DIFFERITA_FAST is
                ' set. It is the only editable column in this grid.
                .Visible = _VG_FT_DIFFERITA_FAST
                .HeaderText = "Fatturazione Automatica"
                .DataPropertyName = "FATTAUTOMATICA"
                .Name = "FATTAUTOMATICA"
                .Width = 75
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Boolean)

            End With

            Dim colDenominazione As New DataGridViewTextBoxColumn
            With colDenominazione
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 210

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            Dim colPIva As New DataGridViewTextBoxColumn
            With colPIva
                .Visible = True
                .HeaderText = "P.Iva"
                .DataPropertyName = "PIVA"
                .Name = "PIVA"
                .Width = 70

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            Dim colComune As New DataGridViewTextBoxColumn
            With colComune
                .Visible = True
                .HeaderText = "Comune"
                .DataPropertyName = "COMUNE"
                .Name = "COMUNE"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            Dim colCodiceFiscale As New DataGridViewTextBoxColumn
            With colCodiceFiscale
                .Visible = True
                .HeaderText = "C.Fisc."
                .DataPropertyName = "CFISC"
                .Name = "CFISC"
                .Width = 80

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            Dim colDocumenti As New DataGridViewTextBoxColumn
            With colDocumenti
                .Visible = True
                .HeaderText = "Presenti Doc. Esclusi"
                .DataPropertyName = "DOCESCLUSI"
                .Name = "DOCESCLUSI"
                .Width = 90

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ' This hidden column carries the customer code that both selection handlers read to
            ' load the full customer.
            Dim colCodCliente As New DataGridViewTextBoxColumn
            With colCodCliente
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODCLIENTE"
                .Name = "CODCLIENTE"
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ' The order of these Add calls sets the order in which the columns are displayed.
            _dgv_Clienti.Columns.Add(colDBFatturazioneAutomatica)
            _dgv_Clienti.Columns.Add(colDenominazione)
            _dgv_Clienti.Columns.Add(colPIva)
            _dgv_Clienti.Columns.Add(colComune)
            _dgv_Clienti.Columns.Add(colCodiceFiscale)
            _dgv_Clienti.Columns.Add(colDocumenti)
            _dgv_Clienti.Columns.Add(colCodCliente)

            ' Header-click sorting is disabled, so grid rows keep the order of TABELLACLIENTI.
            For Each clm As DataGridViewColumn In _dgv_Clienti.Columns
                clm.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Formattazione della griglia Righe Driver Ddt
    ''' </summary>
    Private Sub formattagrigliaDDT()
        ' Rebuilds the DDT grid columns. ESCLUSO is the only editable column, and
        ' riempiGrigliaRigheDDT reads it to decide whether saving is allowed.
        Try

            With _dgv_DDT
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.Gainsboro
                .DefaultCellStyle.ForeColor = Color.Black
            End With


            Dim COLNumero As New DataGridViewTextBoxColumn
            With COLNumero
                .Visible = True
                .HeaderText = "Numero"
                .DataPropertyName = "NUMERO"
                .Name = "NUMERO"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(Integer)

            End With

            Dim COLDatatestata As New DataGridViewTextBoxColumn
            With COLDatatestata
                .Visible = True
                .HeaderText = "Data"
                .DataPropertyName = "DATA"
                .Name = "DATA"
                .Width = 100

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            Dim clmCheckRowEscludo As New DataGridViewCheckBoxColumn
            With clmCheckRowEscludo
                .Visible = True
                .HeaderText = "Escluso"
                .DataPropertyName = "ESCLUSO"
                .Name = "ESCLUSO"
                .Width = 70

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Boolean)
            End With


            ' With UseColumnTextForButtonValue, every button shows the column's Text, not a value
            ' taken from the data.
            Dim colbtnVisualizza As New DataGridViewButtonColumn
            With colbtnVisualizza
                .Visible = True
                .HeaderText = ""
                .Text = " Visualizza Documento "
                .DataPropertyName = "btnVisualizza"
                .Name = "btnVisualizza"

                .UseColumnTextForButtonValue = True
                .HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, System.Byte))
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew

            End With

            ' The hidden CODICE column holds each document's code without displaying it.
            Dim COLidriga As New DataGridViewTextBoxColumn
            With COLidriga
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)

            End With

            ' The order of these Add calls sets the order in which the columns are displayed.
            _dgv_DDT.Columns.Add(COLNumero)
            _dgv_DDT.Columns.Add(COLDatatestata)
            _dgv_DDT.Columns.Add(clmCheckRowEscludo)
            _dgv_DDT.Columns.Add(colbtnVisualizza)
            _dgv_DDT.Columns.Add(COLidriga)

            ' Sorting is disabled, so rows keep the order returned by the stored procedure.
            For Each clmGrid As DataGridViewColumn In _dgv_DDT.Columns
                clmGrid.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Reloads TABELLACLIENTI for the current company, date range, document kind and business,
    ''' using SP_NEW_FT_DIFFERITA_SELECT_CLIENTI, and rebinds the grid. Errors are shown and not
    ''' passed on.
    ''' </summary>
    Private Sub riempiGrigliaClienti()
        Cursor.Current = Cursors.WaitCursor

        Dim cns As New Data.SqlClient.SqlConnection

        Try
            cns.ConnectionString = GestioneDB.CNS
            cns.Open()

            ' Rows are cleared before the fill, so a failed query leaves an empty table and does
            ' not keep the previous range's customers.
            TABELLACLIENTI.Rows.Clear()

            ' A VB array of upper bound 4 holds five parameters, one per stored-procedure
            ' argument.
            Dim pars(4) As SqlParameter

            pars(0) = GestioneDB.GetPar__IN("@codazienda", _wrapperAzienda, SqlDbType.NChar, 3)
            pars(1) = GestioneDB.GetPar__IN("@dataInizioRicerca", CType(_dtpDalladata.Value, Object), SqlDbType.SmallDateTime)
            pars(2) = GestioneDB.GetPar__IN("@dataFineRicerca", CType(_dtpAlladata.Value, Object), SqlDbType.SmallDateTime)
            ' @isForFt is True when the invoice option is chosen, and False for certificates.
            pars(3) = GestioneDB.GetPar__IN("@isForFt", _rbFatture.Checked, SqlDbType.Bit)
            pars(4) = GestioneDB.GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)
            GestioneDB.FillDataTableBySPInTransazione(cns, Nothing, "SP_NEW_FT_DIFFERITA_SELECT_CLIENTI", pars, TABELLACLIENTI)
            ' The DataSource is set to Nothing first, so the grid rebinds to the same table object
            ' and shows the new rows.
            _dgv_Clienti.DataSource = Nothing : _dgv_Clienti.DataSource = TABELLACLIENTI

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            ' The connection is released in Finally whether the fill succeeds or fails.
            GestioneDB.KillConn(cns)
            Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Loads the selected customer's documents for the date range into TABELLADDT and decides
    ''' whether the save button is enabled.
    ''' </summary>
    Private Sub riempiGrigliaRigheDDT()
        Cursor.Current = Cursors.WaitCursor

        Dim cns As New Data.SqlClient.SqlConnection

        Try
            ' The table is cleared and saving is disabled before any check, so every early exit
            ' leaves an empty grid and a disabled button.
            TABELLADDT.Rows.Clear()

            _bnRegistra.Enabled = False

            ' With no customer selected, the method returns here. Finally still runs, so the
            ' unopened connection is also passed to KillConn.
            If _Cliente.codice = Nothing Then Exit Sub

            cns.ConnectionString = GestioneDB.CNS
            cns.Open()

            ' Six parameters. @tipo carries the same invoice-or-certificate choice used for the
            ' customer query.
            Dim pars(5) As SqlParameter

            pars(0) = GestioneDB.GetPar__IN("@codazienda", _wrapperAzienda, SqlDbType.NChar, 3)
            pars(1) = GestioneDB.GetPar__IN("@dataInizioRicerca", CType(_dtpDalladata.Value, Object), SqlDbType.SmallDateTime)
            pars(2) = GestioneDB.GetPar__IN("@dataFineRicerca", CType(_dtpAlladata.Value, Object), SqlDbType.SmallDateTime)
            pars(3) = GestioneDB.GetPar__IN("@codcliente", _Cliente.codice, SqlDbType.NChar, 16)
            pars(4) = GestioneDB.GetPar__IN("@tipo", _rbFatture.Checked, SqlDbType.Bit)
            pars(5) = GestioneDB.GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)
            GestioneDB.FillDataTableBySPInTransazione(cns, Nothing, "SP_NEW_FT_DIFFERITA_SELECT_DOC_FOR_CLIENTE", pars, TABELLADDT)
            _dgv_DDT.DataSource = Nothing : _dgv_DDT.DataSource = TABELLADDT

            ' definizione stato bottone salvataggio
            If TABELLADDT.Rows.Count > 0 Then
                ' Saving is enabled when at least one document is not excluded. Rows with ESCLUSO
                ' True, False and True enable it; rows that are all True leave it disabled.
                For Each dgvRiga As DataGridViewRow In _dgv_DDT.Rows
                    If CBool(dgvRiga.Cells("ESCLUSO").Value) = False Then
                        _bnRegistra.Enabled = True ' basta che anche solo un doc non sia escluso, lo abilita
                    End If
                Next
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            GestioneDB.KillConn(cns)
            Cursor.Current = Cursors.Default

        End Try

    End Sub

#Region "Eventi Griglia Clienti"

    ''' <summary>
    ''' Loads the clicked customer and refreshes the details, the DDT rows and the totals. It also
    ''' toggles the e-invoice fields and the VAT-rate combo.
    ''' </summary>
    Private Sub _dgv_Clienti_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles _dgv_Clienti.CellMouseUp
        Try
            ' RowIndex -1 is the header row, so a click there changes nothing.
            If e.RowIndex <> -1 Then
                _numRigaDgvClienti = e.RowIndex
                ' The customer is looked up by the code in the hidden CODCLIENTE cell, not by the
                ' visible columns.
                _Cliente = getfullclientebycode(CStr(_dgv_Clienti.Item("CODCLIENTE", e.RowIndex).Value))
                riempiDatiCliente()
                riempiGrigliaRigheDDT()
                calcoloTotali()

                ' The purchase order, CIG and CUP fields with their labels are shown only when
                ' isForFE returns True for the current customer.
                _txtIdOrdAcquisto.Visible = isForFE()
                _lblIdAcq.Visible = isForFE()
                _txtCIG.Visible = isForFE()
                _lblCIG.Visible = isForFE()
                _txtCUP.Visible = isForFE()
                _lblCUP.Visible = isForFE()

                ' The VAT-rate combo can be changed only when isEsteraSocieta returns True.
                _cmbAliquota.Enabled = isEsteraSocieta()
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Keyboard version of the click handler: Enter loads the customer on the current row and runs
    ''' the same refresh.
    ''' </summary>
    Private Sub _dgv_Clienti_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _dgv_Clienti.KeyDown
        Try
            If e.KeyData = Keys.Return Then
                _numRigaDgvClienti = _dgv_Clienti.CurrentCell.RowIndex
                ' Suppressing the key stops the grid from moving to the next row on Enter, so the
                ' row that is loaded stays selected.
                e.SuppressKeyPress = True

                _Cliente = getfullclientebycode(CStr(_dgv_Clienti.Item("CODCLIENTE", _dgv_Clienti.CurrentCell.RowIndex).Value))
                riempiDatiCliente()
                riempiGrigliaRigheDDT()
                calcoloTotali()

                _txtIdOrdAcquisto.Visible = isForFE()
                _lblIdAcq.Visible = isForFE()
                _txtCIG.Visible = isForFE()
                _lblCIG.Visible = isForFE()
                _txtCUP.Visible = isForFE()
                _lblCUP.Visible = isForFE()

                _cmbAliquota.Enabled = isEsteraSocieta()
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region

End Class
