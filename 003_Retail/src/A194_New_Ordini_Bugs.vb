' Shows in a grid the error lines that a stored procedure returns for one order, prints them as a
' report, and deletes them for the current workstation when the user leaves through the exit
' button. The constructor builds the grid columns, sets the size and MDI parent, and creates the
' rescaler. It stores the order code and only then loads the rows, because the query reads that
' code. Closing is gated by a flag that only the exit button sets, after the delete succeeds.
' Printing reloads the data through a second procedure, whose output parameter supplies the
' supplier name passed to the report.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing

Public Class A194_New_Ordini_Bugs

#Region "Dichiarazioni"

    ''' <summary>
    ''' Created in the constructor and disposed then set to Nothing in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A194_New_Ordini_Bugs"
    Private Const MSGPREFX As String = "XXXX" 'prefisso di tutti i miei msgs

    Private _contenitoreMDI As Form = Nothing '05/01/2011 MODIFICA PER NON PERDERE IL RIFERIMENTO DEL FORM MDI QUANDO USO CLASSE A7_RICERCA_CAMBIO_MERCE
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0 'utilizzate per tarare lo spostamento nel form MDI
    Private _offsetMDIY As Decimal = 0 'utilizzate per tarare lo spostamento nel form MDI

    ''' <summary>
    ''' Only esci_Click sets this, after eliminaLogBugs returns without error. While it is False,
    ''' the FormClosing handler cancels every close request, including the window's close box.
    ''' </summary>
    Private _chiudi As Boolean = False

#End Region

#Region "Nuovo codice 16/01/2014"

    Private _codOrdine As String = String.Empty
    Private _numeroOrdine As String = String.Empty
    Private _fornitore As String = String.Empty
    Private _codProdotto As String = String.Empty
    ''' <summary>
    ''' Bound to _dgv_righe in the constructor and refilled by riempiGrigliaRighe. The grid shows
    ''' its prodotto and testo fields through each column's DataPropertyName.
    ''' </summary>
    Private TABELLARIGHE As New DataTable("TABELLARIGHE")

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codordine As String, ByVal numeroOrdine As String)
        MyBase.New()

#Region "SCALATURA FORM"

        Try
            InitializeComponent()

            ' The columns must exist before the DataSource is set below, so that binding maps the
            ' table fields onto them by DataPropertyName.
            formattagrigliaRighe()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI '05/01/2011
            _offsetMDIX = offsetMDIX 'ricevo offset per riposizionare il form in maniera relativa al parente
            _offsetMDIY = offsetMDIY 'ricevo offset per riposizionare il form in maniera relativa al parente

            With Me
                .Width = 909
                .Height = 535
                .Font = New System.Drawing.Font(.Font.FontFamily, CDec(8.25), .Font.Style)
                .Location = New Point(90, 100)
                ' With a container the form opens as an MDI child and keeps the offsets received
                ' from the caller.
                If IsNothing(Me._contenitoreMDI) = False Then 'se il contenitore e' un FORM MDI allora........                        
                    .MdiParent = Me._contenitoreMDI
                Else
                    ' Without an MDI parent the rescaler gets only the base title and border
                    ' sizes, with no shift.
                    _offsetMDIX = 0 'lo azzero perche' se contenitoreMDI e' nothing poi e' una pezza
                    _offsetMDIY = 0 'lo azzero perche' se contenitoreMDI e' nothing poi e' una pezza
                End If

            End With

            ' Passes a reference screen of 1024x768 and a design size of 909x535, matching the
            ' Width and Height set above. The title height and border width are increased by the
            ' MDI offsets.
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                            1024, 768, _
                            _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                            _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                            _VG_SCALING_bordoHeightFTW, _
                            _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 909, 535)

#End Region

            CaricaImmagini()

            CaricaTesti()

            If _VG_errMode = 144 Then

            End If

            ' Must be assigned before riempiGrigliaRighe, which sends _codOrdine to the procedure;
            ' otherwise the query would receive an empty code.
            _codOrdine = codordine
            _numeroOrdine = numeroOrdine
            _dgv_righe.DataSource = TABELLARIGHE

            riempiGrigliaRighe()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

#End Region

#Region "Caricamenti"

    Private Sub CaricaImmagini()

        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

    Private Sub CaricaTesti()

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

#End Region

#Region "Eventi: Chiusura (selezione) Form"

    'l'effettivo pulsante di SELEZIONE per chiudere la form
    Private Sub esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click

        Try

            eliminaLogBugs()

            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

    ''' <summary>
    ''' Cancels the close unless _chiudi is True, so the exit button is the way out and the bug log
    ''' is always deleted first.
    ''' </summary>
    Private Sub A194_New_Ordini_Bugs_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Me._chiudi = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

    ''' <summary>
    ''' Releases the rescaler once the form is really closed. This point is reached only after
    ''' FormClosing allowed the close.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            'li disalloco
            _CLSrescaleForm.Dispose()

            _CLSrescaleForm = Nothing

            ' A False result is turned into an exception so it is reported through the same
            ' Msg.Err path as other errors.
            If F_Application.Clean_GC() = False Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Removes the default selection from the first cell. With an empty grid the Rows(0) access
    ''' throws, and the catch reports it.
    ''' </summary>
    Private Sub A194_New_Ordini_Bugs_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Try
            Me._dgv_righe.Rows(0).Cells(0).Selected = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

#Region "EVENTO --> RICHIESTA APERTURA PANNELLO ANAGRAFICA"

    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String, ByVal disattivaPannello As Boolean)

#End Region

#Region "Acquisizione dati"

    ''' <summary>
    ''' Reloads TABELLARIGHE from SP_NEW_ORDINI_SELECT_BUGS for the current order. Because the table
    ''' is bound to the grid, the rows appear without further steps.
    ''' </summary>
    Private Sub riempiGrigliaRighe()

        Dim cn As New SqlConnection

        Try

            ' Clearing first means a repeated call replaces the rows instead of appending to them.
            TABELLARIGHE.Rows.Clear()

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim PARAMETRI(0) As SqlParameter
            PARAMETRI(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)

            ' Nothing is passed in place of a transaction; the call runs on the connection just
            ' opened.
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_BUGS", PARAMETRI, TABELLARIGHE)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            ' Runs on success and on failure, so the connection is released even when the fill
            ' throws.
            GestioneDB.KillConn(cn)
        End Try

    End Sub

#End Region

#Region "formattazione da codice"

    Private Sub formattagrigliaRighe()

        Try

            With Me._dgv_righe

                ' Removes any designer columns so only the two defined here remain.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False

            End With

            Dim col As DataGridViewTextBoxColumn

#Region "COLONNE"

            Dim NRiga As New DataGridViewTextBoxColumn

            With NRiga
                .Visible = True
                .HeaderText = "Codice Prodotto Interno"
                .DataPropertyName = "prodotto"
                .Name = "prodotto"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            col = New DataGridViewTextBoxColumn
            With col
                .Visible = True
                .HeaderText = "Descrizione Errore"
                .DataPropertyName = "testo"
                .Name = "testo"
                ' Width 4000 leaves the error text room to show in full, at the cost of horizontal
                ' scrolling.
                .Width = 4000
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            ' testo is added before prodotto, so the error description appears to the left of the
            ' product code.
            Me._dgv_righe.Columns.Add(col)

            Me._dgv_righe.Columns.Add(NRiga)
#End Region

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Deletes the order's bug rows for this workstation only, identified by
    ''' AppParameters.Postazione as a 10-character NChar value.
    ''' </summary>
    Public Sub eliminaLogBugs()

        Dim CN As New SqlConnection

        Try
            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            Dim PARAMETRI(1) As SqlParameter

            PARAMETRI(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)

            PARAMETRI(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            GestioneDB.EseguiSPInTransazione(CN, Nothing, "SP_NEW_ORDINI_DELETE_BUGS", PARAMETRI)

        Catch ex As Exception
            ' Rethrows instead of showing the error. esci_Click then reports it and leaves _chiudi
            ' False, so the form stays open when the delete fails.
            Throw ex
        Finally

            GestioneDB.KillConn(CN)

        End Try

    End Sub

    ''' <summary>
    ''' Builds a DataSet with the freshly read bug rows and opens the NEW_ORDINI_BUGS.rpt template
    ''' as a modal report.
    ''' </summary>
    Private Sub _bn_stampa_Click(sender As Object, e As System.EventArgs) Handles _bn_stampa.Click


        Try
            Dim dati As New DataSet("SETDATI")
            ' Getbugs must run before param(2) is filled, because it is the call that sets
            ' _fornitore.
            dati.Tables.Add(Getbugs())
            ' Nothing is printed with zero rows. This also covers the case where Getbugs hit an
            ' error and returned its empty table.
            If dati.Tables("RPT_NEW_ORDINI_BUGS").Rows.Count = 0 Then Exit Sub

            Dim param(2) As _Strutture.ParametroReport

            param(0).NomeCampo = "nomeRagioneSociale"
            param(0).Valore = AppParameters.Proprietario

            param(1).NomeCampo = "nOrdine"
            param(1).Valore = _numeroOrdine

            param(2).NomeCampo = "fornitore"
            param(2).Valore = _fornitore


            ' ShowDialog blocks until the viewer closes, and then Using disposes it.
            Using report As New NuovaReportViewer
                Dim reportApathPercorso As String = AppParameters.Path & "\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_BUGS.rpt"

                report.VisualizzaReport(reportApathPercorso, param, dati)
                report.ShowDialog(Me)
            End Using
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the printable bug rows into a new table named for the report. It also stores the
    ''' supplier name from the procedure's output parameter in _fornitore. On error it reports the
    ''' problem and returns the table as filled so far.
    ''' </summary>
    Private Function Getbugs() As DataTable

        ' This name must match the lookup in _bn_stampa_Click, which finds the table through
        ' dati.Tables("RPT_NEW_ORDINI_BUGS").
        Dim dati As New DataTable("RPT_NEW_ORDINI_BUGS")
        Dim CN As New SqlConnection
        Try
            CN.ConnectionString = GestioneDB.CNS
            CN.Open()

            Dim PARAMETRI(1) As SqlParameter
            PARAMETRI(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            PARAMETRI(1) = GestioneDB.GetPar_OUT("@fornitore", "", SqlDbType.VarChar, 200)

            GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_NEW_ORDINI_PRINT_BUGS", PARAMETRI, dati)
            ' The output value is read only after the procedure has run, because that is when the
            ' output parameter holds its result.
            _fornitore = CStr(PARAMETRI(1).Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            GestioneDB.KillConn(CN)
        End Try

        Return dati

    End Function

End Class
