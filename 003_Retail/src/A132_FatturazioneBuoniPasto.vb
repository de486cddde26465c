' Lets the user invoice the meal vouchers collected for one issuer over a date range. An issuer
' assigned through the Emettitore property fills the header boxes. The query button loads the
' matching receipt rows from a stored procedure into the SCONTRINI_BUONIPASTO table shown in the
' grid. Clicking a row opens a quantity dialog whose results come back through CallSetRowOnGrid,
' and MakeTotal then asks the database for the totals again. Registering runs in one transaction
' on _conn: it reserves the next invoice number, recomputes the totals, shows the report, asks for
' confirmation, inserts the invoice header and counter and then one line per receipt with a
' quantity to invoice, and rolls back on any reported error code. The steps hand values to one
' another through fields such as _newFatt, _structTotali, _iCount and _codFattura, so their order
' matters.
Imports System.Data.SqlClient
Public Class A132_FatturazioneBuoniPasto
    ''' <summary>
    ''' Rescales the controls from the 1024x768 design size; it is created in the constructor and
    ''' disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    '
    Private Const NOMEFORM As String = "A132_FatturazioneBuoniPasto"
    Private Const MSGPREFX As String = "0028"
#Region "Classi private che gestiscono i controlli"
    '
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing
    '
    'il padre mi comunica l'offset MDI (affinchè il propietario del controllo chiamante possa dirmi se sono MDI-Child o no)
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
#End Region
    'Connessione al DB
    'Variabili di lavoro
    Private _ds As DataSet
    ''' <summary>
    ''' Holds the SCONTRINI_BUONIPASTO table bound to the grid; each query replaces it with a new
    ''' DataSet, so CallSetRowOnGrid edits the rows of the last query only.
    ''' </summary>
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Shared by the query and by registration: each reassigns the connection string, opens it and
    ''' hands it to KillConn in its Finally; during registration it also carries the transaction
    ''' used by InsertFattura and GetProgIdForCode.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Progressive id stored by GetProgIdForCode and sent by IncrementaContatoreFatture, so the
    ''' first must run before the second.
    ''' </summary>
    Private _iCount As Integer
    ''' <summary>
    ''' Currently chosen issuer; its codice stays empty until the Emettitore property receives a
    ''' non-empty code, and every query, total and insert filters on it.
    ''' </summary>
    Private _emettitore As _Strutture.EmittenteBuoniPasto
    Private _codScontrino As String
    Private _taglio As String
    Private _qtaIniziale As Double
    Private _qtaDaFatturare As Double
    Private _qtaEsclusa As Double
    Private _codFattura As String ' contiene il codice della fattura emessa inserita ne db'.
    ''' <summary>
    ''' Number and date from GetAnaDocumentoNew; InsertFattura parses Numero as an Integer and the
    ''' report prints both.
    ''' </summary>
    Private _newFatt As _Strutture.AnaDocumento
    Private _frmViewer As ReportViewer
    ''' <summary>
    ''' Filled by FindTotalsForReports with strings; MakeTotal and the report add ImpDieci and
    ''' IvaDieci to get the invoice total.
    ''' </summary>
    Private _structTotali As _Strutture.RiepilogoTotali
    Private _totaleMerce As String
    Private _totaleVariazioneSuFattura As Decimal
    Private _abbuonoAnticipo As Decimal
    ''' <summary>
    ''' Grid row index of the row whose dialog is open, or -1; MouseDown sets it only around
    ''' ShowDialog, so CallSetRowOnGrid acts only while that dialog is showing.
    ''' </summary>
    Private _rowSelected As Int32
    Private _totScorporato As Decimal
    ''' <summary>
    ''' Builds the form, optionally inside an MDI container. FormattaGriglia runs right after
    ''' InitializeComponent because it needs _gridBuoni to exist.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        Try
            'This call is required by the Windows Form Designer.
            InitializeComponent()
            FormattaGriglia()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 756
                .Height = 478
                .Font = New Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container the offsets are forced to 0, so the rescaler adds no MDI
                    ' title or border space.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' Ridimensionamento dei controlli in relazione alla risoluzione grafica
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 756, 478)
            '
            CaricaImmagini()
            CaricaTesti()
            If _VG_errMode = 144 Then
            End If
            With Me
                ' datasets and adapters declarations
                ._ds = New DataSet()
                ' An empty code keeps the query and registration buttons from doing anything until
                ' an issuer is set, and makes the first Emettitore assignment always count as a
                ' change.
                ._emettitore.codice = ""
                ._abbuonoAnticipo = 0
                _rowSelected = -1
                ._txtTotaleFattura.Text = "0,00"
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    'Stili della data grid
    Private Sub FormattaGriglia()
        Dim GCSCodScontrino As DataGridTextBoxColumn, GCSCodEmittente As DataGridTextBoxColumn
        Dim GTS As DataGridTableStyle
        Dim GCSTaglio As DataGridTextBoxColumn, GCSQtaIniziale As DataGridTextBoxColumn
        Dim GCSQtaDaFatturare As DataGridTextBoxColumn
        Dim GCSQtaEsclus As DataGridTextBoxColumn
        Try
            ' table styles
            GTS = New DataGridTableStyle()
            With GTS
                .MappingName = "SCONTRINI_BUONIPASTO"
                GestioneColoriApplicativo.StileGrigliaGeneralizzato(GTS)
            End With
            GCSCodScontrino = New DataGridTextBoxColumn
            With GCSCodScontrino
                .MappingName = "CODSCONTRINO"
                .HeaderText = Localizzazione._DG("00280501")
                .Width = 150
                .ReadOnly = True
            End With
            GTS.GridColumnStyles.Add(GCSCodScontrino)
            '
            GCSCodEmittente = New DataGridTextBoxColumn
            With GCSCodEmittente
                .MappingName = "CODEMITTENTE"
                .HeaderText = Localizzazione._DG("00280502")
                ' Width 0 keeps the issuer code in the bound data but hides it, since the query
                ' already filters on one issuer.
                .Width = 0
                .ReadOnly = True
            End With
            GTS.GridColumnStyles.Add(GCSCodEmittente)

            GCSTaglio = New DataGridTextBoxColumn
            With GCSTaglio
                .MappingName = "TAGLIO"
                .HeaderText = Localizzazione._DG("00280503")
                .Width = 100
                .ReadOnly = True
            End With
            GTS.GridColumnStyles.Add(GCSTaglio)
            '
            GCSQtaIniziale = New DataGridTextBoxColumn
            With GCSQtaIniziale
                .MappingName = "QTAINIZIALE"
                .HeaderText = Localizzazione._DG("00280504")
                .Width = 100
                .ReadOnly = True
            End With
            GTS.GridColumnStyles.Add(GCSQtaIniziale)
            '
            GCSQtaDaFatturare = New DataGridTextBoxColumn
            With GCSQtaDaFatturare
                .MappingName = "QTADAFATTURARE"
                .HeaderText = Localizzazione._DG("00280505")
                .Width = 100
                .ReadOnly = True
            End With
            GTS.GridColumnStyles.Add(GCSQtaDaFatturare)
            '
            GCSQtaEsclus = New DataGridTextBoxColumn
            With GCSQtaEsclus
                .MappingName = "QTAESCLUSI"
                .HeaderText = Localizzazione._DG("00280506")
                .Width = 95
                .ReadOnly = True
            End With
            GTS.GridColumnStyles.Add(GCSQtaEsclus)
            '
            _gridBuoni.TableStyles.Clear()
            _gridBuoni.TableStyles.Add(GTS)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    'Immagini
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    'Labels
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & Localizzazione._DG("00280001") ' label introduttivo
                '
                ' Labels 
                '
                ._gbAnaCliente.Text = Localizzazione._DG("00280002")
                ._gbPeriodo.Text = Localizzazione._DG("00280003")
                ._gbTipoStampa.Text = Localizzazione._DG("00280004")
                ._gbTotaleFattura.Text = Localizzazione._DG("00280005")
                ._lblCodice.Text = Localizzazione._DG("00280006")
                ._bnRicEmettitore.Text = Localizzazione._DG("00280007")
                ._lblDenominazione.Text = Localizzazione._DG("00280008")
                ._lblIva.Text = Localizzazione._DG("00280009")
                ._lblCodFiscale.Text = Localizzazione._DG("00280010")
                ._lblVia.Text = Localizzazione._DG("00280011")
                ._lblComune.Text = Localizzazione._DG("00280012")
                ._lblAnalizzzaDalla.Text = Localizzazione._DG("00280013")
                ._lblAlla.Text = Localizzazione._DG("00280015")
                ._bnQuery.Text = Localizzazione._DG("00280017")
                ._rbDettagliata.Text = Localizzazione._DG("00280018")
                ._rbSemplificata.Text = Localizzazione._DG("00280019")
                ._bnRegistra.Text = Localizzazione._DG("00280020")
                ._bnAnnulla.Text = Localizzazione._DG("00280021")
                ._lblSconto.Text = Localizzazione._DG("00280022")
                ._lblMaggiorazione.Text = Localizzazione._DG("00280023")
                ._lblAliqSconto.Text = Localizzazione._DG("00280024")
                ._lblAliqMaggiorazione.Text = Localizzazione._DG("00280025")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Asks for confirmation before closing whenever CheckSomeTextIsNotEmpty finds text; any answer
    ''' other than yes sets e.Cancel and keeps the form open.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            If (CheckSomeTextIsNotEmpty()) Then
                If Not Msg.Question(Localizzazione._DG("88880516") & vbCrLf & Localizzazione._DG("88880517"), True) = True Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Ridimensionamento dei controlli in relazione alla risoluzione grafica
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False result from Clean_GC becomes an exception that the Catch below reports.
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    'Ripulisce il form
    Private Sub Clear(ByRef ctr As Control, Optional ByVal flag As Boolean = True)
        If flag Then ClearInput(Me)
        ctr.Focus()
    End Sub
    Private Sub _bnRicEmettitore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnRicEmettitore.Click
        Try
            ' Opens the generic search on the issuer table as a modal dialog, with this form
            ' passed as the caller.
            Dim ricercaEmittente As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "EMITTENTIBUONIPASTO", _Enumerazioni.ValueCallerToReturned.EmittenteBuoniPasto, _Enumerazioni.ModalityQuery.FatturazioneBuoniPastoForm, "")
            ricercaEmittente.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Loads the receipts of the chosen issuer between the two dates into the grid, then refreshes
    ''' the invoice total.
    ''' </summary>
    Private Sub _bnQuery_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnQuery.Click
        Cursor.Current = Cursors.WaitCursor
        Dim cmd As SqlCommand = Nothing
        Try
            ' AndAlso skips the amount check when a type is chosen; otherwise a positive extra
            ' discount without a type stops here, and non-numeric text makes CDbl throw into the
            ' Catch.
            If Not tipoScontoAggiuntivoSelezionato() AndAlso CDbl(_txt_scAggiuntivo.Text) > 0 Then
                Msg.Info("Selezionare il tipo di sconto Aggiuntivo.", True)
                ' Exit Try still runs the Finally, so _conn goes to KillConn and the cursor is
                ' restored.
                Exit Try
            End If
            Dim errCode As Short = 0
            '
            If (IsNothing(_conn)) Then _conn = New System.Data.SqlClient.SqlConnection
            _conn.ConnectionString = CNS
            _conn.Open()
            ' Comparing a String to Nothing with = treats Nothing as an empty string, so this
            ' skips both a missing and an empty code.
            If Not _emettitore.codice = Nothing Then
                cmd = _conn.CreateCommand
                With cmd
                    .CommandText = "SP_SELECT_BUONIPASTO_FOR_FATTURAZIONE_BYCODEMETTITORE"
                    .CommandType = CommandType.StoredProcedure
                    AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime)
                    AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime)
                    AddParameter(cmd, "@codemittente", ParameterDirection.Input, _emettitore.codice, SqlDbType.NChar, 16)
                End With
                '
                _da = New SqlDataAdapter(cmd)
                ' A fresh DataSet each time discards the edits that CallSetRowOnGrid made on the
                ' previous result.
                _ds = New DataSet()
                If _ds.Tables.Contains("SCONTRINI_BUONIPASTO") Then
                    _ds.Tables.Remove("SCONTRINI_BUONIPASTO")
                End If
                '
                _da.Fill(_ds, "SCONTRINI_BUONIPASTO")

                '
                _gridBuoni.DataSource = _ds.Tables("SCONTRINI_BUONIPASTO")
                ' MakeTotal uses a connection of its own and reports failure only through errCode,
                ' so the message is shown here.
                MakeTotal(errCode)
                If errCode <> 0 Then
                    Msg.Err(Localizzazione._DG("88880575"), True)
                End If
            End If
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            Cursor.Current = Cursors.Default
        Finally
            KillConn(_conn)
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Clicking a cell opens the quantity dialog for that receipt with its current quantities;
    ''' clicks outside the data cells are ignored.
    ''' </summary>
    Private Sub _gridBuoni_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _gridBuoni.MouseDown
        Try
            Dim info As DataGrid.HitTestInfo = _gridBuoni.HitTest(e.X, e.Y)
            Dim rowIndex As Integer = info.Row
            ' HitTest gives column -1 when the click is not on a column, for example on the row
            ' headers or on the empty area.
            If info.Column = -1 Then Exit Sub
            Dim table As New DataTable
            ' The check compares the full type name, so only a plain DataTable source is handled.
            If _gridBuoni.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
                table = CType(_gridBuoni.DataSource, DataTable)
                ' Row -1 (a header) or an index at or beyond the view count exits without opening
                ' anything.
                If Not (rowIndex > -1 And rowIndex < table.DefaultView.Count) Then Exit Sub
                ' The grid shows the table's default view, which follows the column sort.
                Dim row As DataRow = table.DefaultView(rowIndex).Row
                _codScontrino = row("CODSCONTRINO").ToString
                _taglio = Double.Parse(row("TAGLIO").ToString)
                _qtaIniziale = Double.Parse(row("QTAINIZIALE").ToString)
                _qtaDaFatturare = Double.Parse(row("QTADAFATTURARE").ToString)
                _qtaEsclusa = Double.Parse(row("QTAESCLUSI").ToString)
                ' Set just before the modal dialog and reset to -1 once it closes, which limits
                ' CallSetRowOnGrid to the lifetime of this dialog.
                _rowSelected = rowIndex
                Dim fattBuoniPastoDati As New A133_FatturazioneBuoniPastoDati(Me, Nothing, 0, 0, _codScontrino, _emettitore.codice, _qtaDaFatturare, _qtaEsclusa, _taglio)
                fattBuoniPastoDati.ShowDialog(Me)
                fattBuoniPastoDati.Dispose()
            End If
            table.Dispose()
            _rowSelected = -1
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Writes the quantities chosen in the dialog back into the grid row recorded by MouseDown and
    ''' recomputes the total; it does nothing when no row is recorded.
    ''' </summary>
    Public Sub CallSetRowOnGrid(ByVal qtaEsclusi As Double, ByVal qtaDaFatturare As Double)
        Try
            Dim errCode As Short = 0
            If Not _rowSelected > -1 Then Exit Sub
            ' _rowSelected is the grid's row, so the row is taken from the default view, which
            ' follows the column sort.
            Dim riga As DataRow = _ds.Tables("SCONTRINI_BUONIPASTO").DefaultView(_rowSelected).Row
            riga("QTAESCLUSI") = qtaEsclusi
            riga("QTADAFATTURARE") = qtaDaFatturare
            ' The refresh repaints the grid so the new quantities show at once.
            _gridBuoni.SuspendLayout()
            _gridBuoni.Refresh()
            _gridBuoni.ResumeLayout()
            ' The total comes from the stored procedure in FindTotalsForReports, which reads the
            ' database rather than the edited DataRow.
            MakeTotal(errCode)
            If errCode <> 0 Then
                Msg.err(Localizzazione._DG("88880575"), True)
            End If
            ' Puts the grid's current row back on the edited row after the refresh.
            _gridBuoni.CurrentRowIndex = _rowSelected
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Returns True as soon as a TextBox or ComboBox on the form, or inside a GroupBox on the form,
    ''' has text. Type names are compared in full, so derived controls are not counted. An exception
    ''' is reported and the function then returns False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctr As System.Windows.Forms.Control In Me.Controls
                If (ctr.GetType.ToString.Equals("System.Windows.Forms.GroupBox")) Then
                    For Each control As System.Windows.Forms.Control In ctr.Controls
                        If control.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            control.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not control.Text = "" Then Return True
                        End If
                    Next
                Else
                    ' For any top-level control that is not a GroupBox, the whole form's control
                    ' list is scanned again.
                    For Each control As System.Windows.Forms.Control In Me.Controls
                        If control.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            control.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not control.Text = "" Then Return True
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Function
    ''' <summary>
    ''' Recomputes the totals through FindTotalsForReports on a connection of its own and shows
    ''' ImpDieci plus IvaDieci in the total box, for example outputs 100 and 10 give 110. errCode
    ''' becomes -1 on any failure, and the caller decides whether to show a message.
    ''' </summary>
    Private Sub MakeTotal(ByRef errCode As Short)
        Dim cmd As SqlCommand = Nothing
        Dim conn As SqlConnection = Nothing
        '
        Try
            If (IsNothing(conn)) Then conn = New System.Data.SqlClient.SqlConnection
            conn.ConnectionString = CNS
            conn.Open()
            ' Apro una transazione
            Dim trans As SqlTransaction = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            cmd = conn.CreateCommand
            '
            FindTotalsForReports(cmd, trans, errCode)
            If errCode <> 0 Then
                trans.Rollback()
                ' A failed calculation leaves the total box empty instead of showing an old
                ' figure.
                _txtTotaleFattura.Text = ""
                Exit Sub
            Else
                ' Decimal.Parse and ToString both follow the current culture, like the
                ' Value.ToString calls that produced these strings.
                _txtTotaleFattura.Text = (Decimal.Parse(_structTotali.ImpDieci) + Decimal.Parse(_structTotali.IvaDieci)).ToString
                trans.Commit()
            End If
        Catch ex As Exception
            ' The error is traced without a message box; errCode carries it to the caller.
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
            Cursor.Current = Cursors.Default
        Finally
            KillConn(conn)
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Registers the invoice for the chosen issuer and period. Every write goes through one
    ''' transaction on _conn; each failing step rolls it back and leaves with Exit Sub, which still
    ''' runs the Finally below.
    ''' </summary>
    Private Sub _bnRegistra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnRegistra.Click
        Cursor.Current = Cursors.WaitCursor
        Dim cmd As SqlCommand = Nothing
        Try
            If Not tipoScontoAggiuntivoSelezionato() AndAlso CDbl(_txt_scAggiuntivo.Text) > 0 Then
                Msg.Info("Selezionare il tipo di sconto Aggiuntivo.", True)
                ' Exit Try still runs the Finally, so _conn goes to KillConn and the cursor is
                ' restored.
                Exit Try
            End If
            If (IsNothing(_conn)) Then _conn = New System.Data.SqlClient.SqlConnection
            _conn.ConnectionString = CNS
            _conn.Open()
            ' A missing or empty code skips the whole registration.
            If Not _emettitore.codice = Nothing AndAlso Not _emettitore.codice.Equals("") Then
                ' Apro una transazione
                Dim trans As SqlTransaction = _conn.BeginTransaction(IsolationLevel.ReadUncommitted)
                cmd = _conn.CreateCommand
                '
                Dim errCode As Short = 0
                '
                _newFatt = GetAnaDocumentoNew(errCode)
                If errCode <> 0 Then
                    Msg.Err(Localizzazione._DG("88880575"), True)
                    Exit Sub
                End If
                ' cmd belongs to _conn and is given trans here; the parameters it collects are
                ' cleared by InsertFattura before the command is reused.
                FindTotalsForReports(cmd, trans, errCode)
                If errCode <> 0 Then
                    trans.Rollback()
                    Msg.Err(Localizzazione._DG("88880575"), True)
                    Exit Sub
                End If
                '
                StampaReportFatturaDifferitaDettagliata()
                ' Declining the confirmation rolls back before anything is inserted.
                If Not Msg.Question(Localizzazione._DG("00280508"), True) Then
                    trans.Rollback()
                    Exit Sub
                End If
                '
                InsertFattura(cmd, trans, errCode)
                '
                If errCode <> 0 Then
                    trans.Rollback()
                    Msg.Err(Localizzazione._DG("88880505"), True)
                    Exit Sub
                End If
                '
                Dim fInserted As Boolean = False
                '
                InsertBuoniInFattura(cmd, trans, fInserted, errCode)
                '
                Select Case errCode
                    ' -2 comes from InsertTaglio, which has already shown its own message.
                    Case -2
                        trans.Rollback()
                        Exit Sub
                    ' -1 marks an exception during the line inserts.
                    Case -1
                        trans.Rollback()
                        Msg.Err(Localizzazione._DG("88880505"), True)
                        Exit Sub
                End Select
                '
                If Not fInserted Then
                    trans.Rollback()
                    Msg.Err(Localizzazione._DG("88880585") & vbCrLf & Localizzazione._DG("88880586"), True)
                    Exit Sub
                End If
                '
                trans.Commit()
                '
                ' Ripulisco il form
                Me.Clear(_bnRicEmettitore)
                _gridBuoni.DataSource = Nothing
                _bnAnnulla.Text = Localizzazione._DG("00280509")
                _emettitore = New _Strutture.EmittenteBuoniPasto
                ' Resetto lo sconto aggiuntivo
                _txt_scAggiuntivo.Text = "0"

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            Cursor.Current = Cursors.Default
        Finally
            KillConn(_conn)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs the totals stored procedure on cmd within trans and stores its outputs in
    ''' _structTotali, _totaleMerce, _totaleVariazioneSuFattura and _totScorporato. Empty discount
    ''' and surcharge boxes are sent as 0. The extra discount box is always parsed, so empty or
    ''' non-numeric text throws and sets errCode to -1. The caller owns the command, so the
    ''' parameters added here stay on it.
    ''' </summary>
    Private Sub FindTotalsForReports(ByVal cmd As SqlCommand, ByRef trans As SqlTransaction, ByRef errCode As Short)
        Dim parImpDieci As SqlParameter
        Dim parIvaDieci As SqlParameter
        Dim parTotaleMerce As SqlParameter
        Dim parVariazioneSuTotale As SqlParameter
        Dim parTotaleScontato As SqlParameter
        Dim parTotaleScorporato As SqlParameter
        Try
            ' Avvio la store di calcolo
            With cmd
                .CommandText = "SP_CALCOLO_TOTALI_FOR_FATTURAZIONE_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
                ' Valorizzo i parametri
                AddParameter(cmd, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime)
                AddParameter(cmd, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime)
                AddParameter(cmd, "@codemittente", ParameterDirection.Input, _emettitore.codice, SqlDbType.NChar, 16)
                If _txtSconto.Text.Equals("") Then
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@sconto", ParameterDirection.Input, Double.Parse(_txtSconto.Text), SqlDbType.Float)
                End If
                If _txtMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@maggiorazione", ParameterDirection.Input, Double.Parse(_txtMaggiorazione.Text), SqlDbType.Float)
                End If
                If _txtAliqSconto.Text.Equals("") Then
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@aliqsconto", ParameterDirection.Input, Double.Parse(_txtAliqSconto.Text), SqlDbType.Float)
                End If
                If _txtAliqMaggiorazione.Text.Equals("") Then
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, 0, SqlDbType.Float)
                Else
                    AddParameter(cmd, "@aliqmaggiorazione", ParameterDirection.Input, Double.Parse(_txtAliqMaggiorazione.Text), SqlDbType.Float)
                End If
                ' The kind of extra discount is sent as a bit: True for percent, False for euro,
                ' and also False when neither button is checked.
                AddParameter(cmd, "@scontoAggiuntivoInPerc", ParameterDirection.Input, _rb_sc_perc.Checked, SqlDbType.Bit)
                AddParameter(cmd, "@scontoAggiuntivo", ParameterDirection.Input, Double.Parse(_txt_scAggiuntivo.Text), SqlDbType.Float)
                'output
                parImpDieci = AddParameter(cmd, "@imponibileDieci", ParameterDirection.Output, 0.0, SqlDbType.Float)
                parIvaDieci = AddParameter(cmd, "@ivaDieci", ParameterDirection.Output, 0.0, SqlDbType.Float)
                parTotaleMerce = AddParameter(cmd, "@totaleMerce", ParameterDirection.Output, 0.0, SqlDbType.Float)
                parVariazioneSuTotale = AddParameter(cmd, "@varSuTotale", ParameterDirection.Output, 0.0, SqlDbType.Float)
                parTotaleScontato = AddParameter(cmd, "@totScontato", ParameterDirection.Output, 0.0, SqlDbType.Float)
                parTotaleScorporato = AddParameter(cmd, "@totScorporato", ParameterDirection.Output, 0.0, SqlDbType.Float)
                '
                .ExecuteNonQuery()
                ' Outputs are read only after ExecuteNonQuery has run the procedure; they are kept
                ' as strings for the report and parsed again where a sum is needed.
                _structTotali.ImpDieci = parImpDieci.Value.ToString
                _structTotali.IvaDieci = parIvaDieci.Value.ToString
                _totaleMerce = parTotaleMerce.Value.ToString
                _totaleVariazioneSuFattura = Decimal.Parse(parVariazioneSuTotale.Value.ToString)
                _totScorporato = Decimal.Parse(CStr(parTotaleScorporato.Value))
                '
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Re-reads the receipts of the issuer and period from the query procedure. For each row whose
    ''' quantity to invoice is above 0 it inserts one invoice line through InsertTaglio and sets
    ''' fInserted. The rows come from the database, not from the grid's DataSet.
    ''' </summary>
    Private Sub InsertBuoniInFattura(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef fInserted As Boolean, ByRef errCode As Short)
        Dim conn As SqlConnection = Nothing
        Dim cmd2 As SqlCommand = Nothing
        Try
            If (IsNothing(conn)) Then conn = New System.Data.SqlClient.SqlConnection
            conn.ConnectionString = CNS
            conn.Open()
            ' Creo il command ed Eseguo la chiamata per ritornarmi le righe.
            cmd2 = conn.CreateCommand
            With cmd2
                .CommandText = "SP_SELECT_BUONIPASTO_FOR_FATTURAZIONE_BYCODEMETTITORE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd2, "@dataInizioRicerca", ParameterDirection.Input, _dtpDalladata.Value, SqlDbType.SmallDateTime)
                AddParameter(cmd2, "@dataFineRicerca", ParameterDirection.Input, _dtpAlladata.Value, SqlDbType.SmallDateTime)
                AddParameter(cmd2, "@codemittente", ParameterDirection.Input, _emettitore.codice, SqlDbType.NChar, 16)
            End With
            '
            With pCmd
                .Transaction = trans
                .CommandText = "SP_INSERT_SCONTRINI_BUONIPASTO_FATTUREEMESSE"
                .CommandType = CommandType.StoredProcedure
            End With
            Dim rs As SqlDataReader = cmd2.ExecuteReader()
            '
            'Elaboro il record set.
            With rs
                While .Read
                    ' Example: a row with QTADAFATTURARE 0, all vouchers excluded, is skipped; a
                    ' row with 3 is inserted.
                    If Double.Parse(.Item("QTADAFATTURARE").ToString) > 0 Then
                        InsertTaglio(.Item("CODSCONTRINO").ToString, Double.Parse(.Item("TAGLIO").ToString), Double.Parse(.Item("QTAINIZIALE").ToString), Double.Parse(.Item("QTAESCLUSI").ToString), Double.Parse(.Item("QTADAFATTURARE").ToString), pCmd, errCode)
                        ' The loop continues after an error code from InsertTaglio and still sets
                        ' fInserted; the caller checks errCode first and its rollback undoes the
                        ' earlier inserts.
                        fInserted = True
                    End If

                End While
            End With
            '
            ' Chiusura
            rs.Close()
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            KillConn(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Fills pCmd's parameters for one voucher line, linked to the invoice by _codFattura, and
    ''' executes it. Zero affected rows shows a message and sets errCode to -2; exceptions are not
    ''' caught here and reach the Catch of InsertBuoniInFattura.
    ''' </summary>
    Private Sub InsertTaglio(ByVal codeScontrino As String, ByVal taglio As Double, ByVal qtaIniziale As Double, ByVal qtaEsclusi As Double, ByVal qtaDaFatturare As Double, ByVal pCmd As SqlCommand, ByRef errCode As Short)
        With pCmd
            ' Clearing is needed because pCmd is reused for every row and still holds the previous
            ' row's parameters.
            .Parameters.Clear()
            AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            AddParameter(pCmd, "@codefattura", ParameterDirection.Input, _codFattura, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codescontrino", ParameterDirection.Input, codeScontrino, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codeemittente", ParameterDirection.Input, _emettitore.codice, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@taglio", ParameterDirection.Input, taglio, SqlDbType.Float)
            AddParameter(pCmd, "@qtaIniziale", ParameterDirection.Input, qtaIniziale, SqlDbType.Float)
            AddParameter(pCmd, "@qtaEsclusi", ParameterDirection.Input, qtaEsclusi, SqlDbType.Float)
            AddParameter(pCmd, "@qtaDaFatturare", ParameterDirection.Input, qtaDaFatturare, SqlDbType.Float)
            AddParameter(pCmd, "@codeoperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            AddParameter(pCmd, "@codeazienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
            If .ExecuteNonQuery = 0 Then
                msg.Err(Localizzazione._DG("88880504") & " DDT_EMESSI", True)
                errCode = -2
            End If
        End With
    End Sub
    ''' <summary>
    ''' Inserts the invoice header with pCmd inside trans, then updates the invoice counter and
    ''' reads the new code into _codFattura. Any exception, including those rethrown by
    ''' GetProgIdForCode and IncrementaContatoreFatture, ends in errCode -1.
    ''' </summary>
    Private Sub InsertFattura(ByVal pCmd As SqlCommand, ByVal trans As SqlTransaction, ByRef errCode As Short)
        Dim par As SqlParameter
        Try
            With pCmd
                ' Drops the parameters left by FindTotalsForReports before this call is built.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_INSERT_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(pCmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                AddParameter(pCmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' GetProgIdForCode runs while the parameters are built and also stores the value
                ' in _iCount for IncrementaContatoreFatture.
                AddParameter(pCmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn, trans), SqlDbType.Int)
                AddParameter(pCmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@codVettore", ParameterDirection.Input, "", SqlDbType.NChar, 16)
                AddParameter(pCmd, "@iban", ParameterDirection.Input, _emettitore.IBAN, SqlDbType.VarChar, 50)
                '
                AddParameter(pCmd, "@numero", ParameterDirection.Input, Integer.Parse(_newFatt.Numero), SqlDbType.Int)
                AddParameter(pCmd, "@data", ParameterDirection.Input, _newFatt.Data, SqlDbType.DateTime)
                AddParameter(pCmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@eliminato", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                ' The default merchant from the global list supplies the section, its code and the
                ' section type for this and the next two parameters.
                AddParameter(pCmd, "@sezionale", ParameterDirection.Input, _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)._FE_sezionale, SqlDbType.NVarChar, 100)
                AddParameter(pCmd, "@codEsercente", ParameterDirection.Input, _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)._codice, SqlDbType.NChar, 16)
                AddParameter(pCmd, "@TipoSezionale", ParameterDirection.Input, _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)._FE_TipoSezionale, SqlDbType.Bit, 1)
                ' Output parameter that receives the code of the new invoice.
                par = AddParameter(pCmd, "@code", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                '
                ' Eseguo
                If .ExecuteNonQuery() > 0 Then
                    ' The counter is updated before _codFattura is read; if it throws, the Catch
                    ' sets errCode and _codFattura keeps its previous value.
                    IncrementaContatoreFatture(pCmd)
                    _codFattura = CStr(par.Value)
                Else
                    msg.Err(Localizzazione._DG("88880503"), True)
                    errCode = -1
                End If
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Asks the stored procedure for the next progressive id within the caller's transaction, keeps
    ''' it in _iCount and returns it as text. Errors are traced and rethrown, so no value comes back
    ''' on failure.
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
        ' Eseguo la chiamata per ritornarmi il nuovo numero di documento.
        Dim cmd As SqlCommand = pConn.CreateCommand
        Dim par As New SqlParameter
        Try
            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_PROGID_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                par = AddParameter(cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try
        _iCount = CInt(par.Value)
        Return par.Value.ToString
    End Function
    ''' <summary>
    ''' Reuses pCmd from InsertFattura: the command type and transaction stay as set there, and only
    ''' the text and parameters change. It sends _iCount, so GetProgIdForCode must have run first.
    ''' Errors are traced and rethrown to InsertFattura.
    ''' </summary>
    Private Sub IncrementaContatoreFatture(ByVal pCmd As SqlCommand)
        Try
            With pCmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_CONTATOREFATTURE_EMESSE"
                AddParameter(pCmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Reads the next invoice number for the company and the default merchant on a connection of
    ''' its own and returns it with the current date and time. On error it traces, sets errCode to
    ''' -1 and returns the structure with those fields unset.
    ''' </summary>
    Private Function GetAnaDocumentoNew(ByRef errCode As Short) As _Strutture.AnaDocumento
        Dim newFatt As New _Strutture.AnaDocumento
        ' Chiamo la store che fornisce il prossimo numero di fattura o DDT.
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Try
            If (IsNothing(conn)) Then conn = New System.Data.SqlClient.SqlConnection
            conn.ConnectionString = CNS
            conn.Open()
            cmd = conn.CreateCommand
            '
            Dim par As SqlParameter = Nothing
            With cmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                par = AddParameter(cmd, "@nextId", ParameterDirection.Output, 0, SqlDbType.Int)
                AddParameter(cmd, "@annoScelto", ParameterDirection.Input, 0, SqlDbType.Int)
                Dim codEsercente As String = _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)._codice
                AddParameter(cmd, "@codEsercente", ParameterDirection.Input, codEsercente, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With
            '
            With newFatt
                .Numero = CStr(par.Value)
                .Data = Date.Now
            End With
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            KillConn(conn)
        End Try
        '
        Return newFatt
    End Function
    ''' <summary>
    ''' Keeps the end date from going before the start date; a DateTimePicker whose Value is below a
    ''' new MinDate moves its Value up to that MinDate.
    ''' </summary>
    Private Sub _dtpDalladata_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _dtpDalladata.ValueChanged
        Try
            _dtpAlladata.MinDate = _dtpDalladata.Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Fills a DatiReportBuoniPasto structure with the seller, the issuer, the invoice number and
    ''' date and the totals from the last FindTotalsForReports, then shows the report viewer
    ''' modally. Errors are shown here and not returned, so registration goes on to its confirmation
    ''' question.
    ''' </summary>
    Private Sub StampaReportFatturaDifferitaDettagliata()
        Try
            Dim errCode As Short = 0
            '
            _frmViewer = New ReportViewer(_Enumerazioni.Report.BUONIPASTO)
            Dim _datiReportBuoni As _Strutture.DatiReportBuoniPasto
            'Organizzo i dati da mandare al docviewer. 
            With _datiReportBuoni
                ' Per comodita uso le variabili _R? cosi indico le righe di indirizzo 
                ' della societa/magazzino che emette lo scontrino
                .SocietaEmittenteR1 = AppParameters.Proprietario
                .SocietaEmittenteR2 = AppParameters.ProprietarioIndirizzo
                .SocietaEmittenteR3 = AppParameters.ProprietarioCAP & " " & AppParameters.ProprietarioCitta & "(" & AppParameters.ProprietarioProvincia & ")"
                .SocietaEmittenteR4 = ""
                .CodiceAffiliato = _emettitore.nome
                ' dati fattura 
                .NumeroFattura = _newFatt.Numero
                .DataFattura = CStr(_newFatt.Data)
                .CodiceFiscaleSE = AppParameters.ProprietarioCFIS
                .PartitaIVASE = AppParameters.ProprietarioPIVA
                .DestinatarioR1 = _emettitore.denominazione
                .DestinatarioR2 = "Via " & _emettitore.via & " - Comune. " & _emettitore.nomecomune & " - Cap. " & _emettitore.cap & " - Prov. (" & _emettitore.prov & ")"
                .DestinatarioR3 = Localizzazione._DG("00280510") & _emettitore.codfisc
                .DestinatarioR4 = Localizzazione._DG("00280511") & _emettitore.piva
                ' The first non-zero value wins, in the order percent discount, percent surcharge,
                ' euro discount, euro surcharge; for example AliqSconto 0 and AliqMaggiorazione 5
                ' print the percent surcharge label with 5. These values come from the issuer
                ' record, not from the text boxes used for the totals.
                If CDbl(_emettitore.AliqSconto) <> 0 Then
                    .Variazione = _emettitore.AliqSconto
                    .TipoVariazione = "Sc. % "
                ElseIf CDbl(_emettitore.AliqMaggiorazione) <> 0 Then
                    .Variazione = _emettitore.AliqMaggiorazione
                    .TipoVariazione = "Magg. % "
                ElseIf CDbl(_emettitore.Sconto) <> 0 Then
                    ' variazione in euro (parametro)
                    .Variazione = _emettitore.Sconto
                    .TipoVariazione = "Sc. € "
                ElseIf CDbl(_emettitore.Maggiorazione) <> 0 Then
                    ' variazione in euro (parametro)
                    .Variazione = _emettitore.Maggiorazione
                    .TipoVariazione = "Magg. € "
                Else
                    .Variazione = "0"
                    .TipoVariazione = "Variazione."
                End If
                '
                ' importo scontato come valore negativo
                .ImportoScontato = CStr(_totaleVariazioneSuFattura)
                '
                .Scorporo = CStr(_totScorporato)
                '
                '
                .Imponibile = _structTotali.ImpDieci
                .Iva10 = _structTotali.IvaDieci
                ' Same sum as MakeTotal: 100 taxable plus 10 VAT gives 110.
                .Totale = (Decimal.Parse(_structTotali.ImpDieci) + Decimal.Parse(_structTotali.IvaDieci)).ToString
                '
                ' Valorizzo lo sconto aggiuntivo
                If Double.Parse(_txt_scAggiuntivo.Text) > 0 Then
                    If _rb_sc_perc.Checked Then
                        .TipoVariazioneAggiuntiva = "Sc. Agg. % "
                    Else
                        .TipoVariazioneAggiuntiva = "Sc. Agg. € "
                    End If
                Else
                    .TipoVariazioneAggiuntiva = "Variazione. Agg."
                End If
                .scontoAggiuntivo = CStr(Double.Parse(_txt_scAggiuntivo.Text))

                .codiceEmittente = _emettitore.codice
                .dataInizioRicerca = _dtpDalladata.Value
                .dataFineRicerca = _dtpAlladata.Value
                '
                _frmViewer.DatiReportBuoniPasto = _datiReportBuoni
                '
                'Parte il report.
                _frmViewer.ShowDialog(Me)
            End With
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Receives an issuer and ignores it when its code is missing or empty. A code different from
    ''' the current one replaces _emettitore, fills the header boxes and unbinds the grid, so a new
    ''' query is needed. The same code only resets the extra discount to 0 and enables its controls.
    ''' </summary>
    Public WriteOnly Property Emettitore() As _Strutture.EmittenteBuoniPasto
        Set(ByVal value As _Strutture.EmittenteBuoniPasto)
            Try
                If Not value.codice = Nothing Then
                    If Not value.codice.Equals(_emettitore.codice) Then
                        _emettitore = value
                        WriteTextValue(_txtCodEmittente, value.codice)
                        WriteTextValue(_txtDenominazione, value.denominazione)
                        WriteTextValue(_txtIva, value.piva)
                        WriteTextValue(_txtCodFiscale, value.codfisc)
                        WriteTextValue(_txtVia, value.via)
                        WriteTextValue(_txtComune, value.nomecomune)
                        ' Values equal to the string "0" are not written, so that box is left
                        ' empty.
                        If Not value.Sconto.Equals("0") Then
                            WriteTextValue(_txtSconto, value.Sconto)
                        Else
                            _txtSconto.Text = ""
                        End If
                        If Not value.Maggiorazione.Equals("0") Then
                            WriteTextValue(_txtMaggiorazione, value.Maggiorazione)
                        Else
                            _txtMaggiorazione.Text = ""
                        End If
                        If Not value.AliqSconto.Equals("0") Then
                            WriteTextValue(_txtAliqSconto, value.AliqSconto)
                        Else
                            _txtAliqSconto.Text = ""
                        End If
                        If Not value.AliqMaggiorazione.Equals("0") Then
                            WriteTextValue(_txtAliqMaggiorazione, value.AliqMaggiorazione)
                        Else
                            _txtAliqMaggiorazione.Text = ""
                        End If
                        ' Once an issuer is loaded, the cancel button gets a different caption.
                        _bnAnnulla.Text = Localizzazione._DG("00280512") 'ANNULLA  rinominato
                        _gridBuoni.DataSource = Nothing
                    End If
                    _txt_scAggiuntivo.Enabled = True
                    _txt_scAggiuntivo.Text = "0"
                    _rb_sc_perc.Enabled = True
                    _rb_sc_euro.Enabled = True
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            End Try
        End Set
    End Property

    ''' <summary>
    ''' A change on either radio button recomputes the total, since the stored procedure takes the
    ''' kind of extra discount as input.
    ''' </summary>
    Private Sub _rb_sc_perc_Euro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rb_sc_perc.CheckedChanged, _rb_sc_euro.CheckedChanged
        Try
            ' Se cambio lo sconto aggiuntivo ricalcolo il totale
            Dim errCode As Int16 = 0
            MakeTotal(errCode)
            If errCode <> 0 Then
                Msg.Err(Localizzazione._DG("88880575"), True)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when either discount type is selected; otherwise the function ends without a
    ''' Return and yields the Boolean default False.
    ''' </summary>
    Private Function tipoScontoAggiuntivoSelezionato() As Boolean
        If _rb_sc_perc.Checked OrElse _rb_sc_euro.Checked Then Return True
    End Function
End Class
