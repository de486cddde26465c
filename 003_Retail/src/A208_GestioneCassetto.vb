' Runs a cash-drawer reconciliation window for the date in the date picker. On Load, caricaDati
' calls a load procedure for the previous drawer total and the calculated sales, then refills the
' counted and withdrawn DataTables through their own procedures, and only then are the tables
' bound to the two grids. Edits come either from a modal numeric keypad opened by a cell click or
' from typing filtered by the key-press validators, and both paths recompute the running totals
' and the difference. Saving writes a header row and then its detail rows in one transaction, then
' builds the report from the on-screen totals. The keypad reports back through events that fill
' shared buffer fields, which the click handlers read once ShowDialog returns.
Option Explicit On

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports System.Drawing.Printing
Imports System.Math

''' <summary>
''' The form owns two DataTables bound to two grids and keeps several read-only textboxes in step
''' with them. Every total shown is recomputed from grid cells or procedure outputs, never kept in a
''' separate field.
''' </summary>
Public Class A208_GestioneCassetto

#Region " Dichiarazioni "

    ''' <summary>
    ''' Created anew on each keypad cell click and set back to Nothing after ShowDialog. Because it
    ''' is WithEvents, the handlers in the keypad region attach on assignment and detach when it is
    ''' cleared.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Receives the confirmed keypad value through RicezioneDaTastierino. It is reset before each
    ''' keypad opens, so a keypad closed without confirming leaves it at the Decimal default of 0.
    ''' </summary>
    Private _bufferTastierino As Decimal
    ''' <summary>
    ''' Set by ImmissioneAnnullataDaTastierino; when True, the click handlers write 0 into the cell
    ''' instead of the buffer.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' The password keypad's events feed the two fields below through the handlers in the password
    ''' keypad region.
    ''' </summary>
    Friend WithEvents _tastPwd As V007_CommonKeypadPWD
    Dim _bufferTastierinoPwd As String
    Dim _bufferAnnulloTastierinoPwd As Boolean

    ''' <summary>
    ''' Built in the constructor after size and font are fixed, and disposed in FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A208_GestioneCassetto"
    ''' <summary>
    ''' Concatenated with a message number to build the key passed to Localizzazione._DG for the
    ''' keypad caption.
    ''' </summary>
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Added to the title-bar height and border width given to the rescaler. It is forced to 0 when
    ''' no MDI container is supplied.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Close gate: only esci_Click sets it True, and Controllo_Easy cancels every close request
    ''' while it is False.
    ''' </summary>
    Private _chiudi As Boolean = Nothing

    ''' <summary>
    ''' Columns come from the result set of the load procedure. The add-row handlers write by
    ''' position, so they depend on the column order that procedure returns.
    ''' </summary>
    Private TABELLACONTEGGIATI As New DataTable("TABELLACONTEGGIATI")
    Private TABELLAPRELEVATI As New DataTable("TABELLAPRELEVATI")

    ''' <summary>
    ''' Held True only while a CellEndEdit handler runs, and reset in its Finally block.
    ''' </summary>
    Private _editRiga As Boolean = False
#End Region

#Region " Sub New, Load, Shown e Closing "
    ''' <summary>
    ''' The caller, MDI container and offsets are stored before the form is positioned. Any
    ''' exception is shown through Msg.Err rather than raised to the caller.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        Try

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Columns are built here, before Load binds the DataSource, so binding maps data only
            ' onto these named columns through DataPropertyName.
            formattagrigliaEffettivi()
            formattagrigliaPrelevamenti()
            'Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Size and font are fixed to design values whatever the user's current state, because
            ' the rescaler below takes the same 435x652 as its base size.
            With Me
                'legge e setta successivamente, non faccio altro che rendere idipendente il comportamento
                'dallo stato in cui si trova l'utente.

                .Width = 435
                .Height = 652

                ' reimposto dimensione relativa del font
                Dim newFontSize As Decimal

                newFontSize = 8.25
                ' The font size is forced to 8.25, keeping the current family and style, so the
                ' rescaler always starts from the same font size.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(newFontSize), .Font.Style)


                ' Inside an MDI container the form sits at the origin of the client area;
                ' standalone, it opens at a fixed screen point.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New System.Drawing.Point(0, 0)
                Else
                    .Location = New System.Drawing.Point(250, 55)
                End If

                'appartenenza a contenitore MDI
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container there is no MDI chrome to offset, so both offsets become 0
                    ' before they are added to the rescaler's title and border sizes.
                    ._offsetMDIX = CDec(0)
                    ._offsetMDIY = CDec(0)
                End If

            End With

            ' The rescaler scales from a 1024x768 reference resolution. It uses the global title
            ' and border sizes plus the MDI offsets, and the form's design size 435x652.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                 1024, _
                                                 768, _
                                                 _VG_SCALING_titoloHeightFTW + (_offsetMDIY), _
                                                 _VG_SCALING_bordoWidthFTW + (_offsetMDIX), _
                                                 _VG_SCALING_bordoHeightFTW, _
                                                 _VG_SCALING_offsetFonts, _
                                                 _VG_SCALING_antisbordo, _
                                                 435, _
                                                 652)

            'carica le immagini sui tasti funzione
            CaricaImmagini()

            'carica i testi su form e tasti funzione
            CaricaTesti()

            '**********************************************
            'gestione errore msb_I_Debug
            If _VG_errMode = 144 Then

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' sub per gestire il caricamento delle immagini sui tasti funzione
    Private Sub CaricaImmagini()
        Try
            With Me


            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' sub per gestire il caricamento di testi tradotti su form e tasti funzione
    Private Sub CaricaTesti()
        Try
            With Me

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' gestione uscita
    Private Sub esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            ' Must be set before Close, otherwise the FormClosing handler cancels the close.
            Me._chiudi = True
            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels any FormClosing, such as the window close box, unless the exit button has set
    ''' _chiudi first.
    ''' </summary>
    Private Sub Controllo_Easy(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Me._chiudi = False Then
            e.Cancel = True
        End If

    End Sub


    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' pulizia memoria riservata ai controlli grafici del form (funzione Clean_GC)
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The rescaler is disposed and released before the garbage-collection helper runs, so
            ' it is no longer referenced at that point.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            ' A False result from Clean_GC is turned into an exception so that it reaches the same
            ' Msg.Err reporting as other failures.
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A208_GestioneCassetto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' AutoGenerateColumns is already off, so only the columns built in the formatta
            ' methods appear, matched by DataPropertyName.
            Me.caricaDati()

            ' Binding happens after caricaDati has filled both tables, so the grids first appear
            ' with data and with the columns the procedures produced.
            Me._dgv_Conteggiati.DataSource = Me.TABELLACONTEGGIATI
            Me._dgv_Prelevati.DataSource = Me.TABELLAPRELEVATI

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _chkTutteLePostazioni_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkTutteLePostazioni.CheckedChanged
        Try
            Me.caricaDati()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnSalva.Click
        Try
            ' The report is built right after the insert. InserisciDati reports its own errors and
            ' does not rethrow, so generazioneReport runs whether or not the insert committed.
            Me.InserisciDati()
            Me.generazioneReport()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Inserimento dati nel db"
    ''' <summary>
    ''' Writes one drawer header and then its detail rows on a single connection and transaction.
    ''' The header's generated id links every counted and withdrawn row to it.
    ''' </summary>
    Private Sub InserisciDati()
        Dim conndb As New SqlConnection
        Dim transaction As SqlTransaction = Nothing
        Dim params() As SqlParameter
        Dim prmList() As SqlParameter
        Dim rowsAffected As Integer = CInt(Nothing)

        Try
            ' GestioneDB.CNS(0) supplies the connection string, and the same one is used by every
            ' database method here.
            conndb.ConnectionString = GestioneDB.CNS(0)
            conndb.Open()
            ' Every stored-procedure call below runs inside this one transaction, so the header
            ' and details commit or roll back together.
            transaction = conndb.BeginTransaction(IsolationLevel.ReadUncommitted)

            'dirottare il controllo in db come da movimenti
            ReDim params(4)
            params(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            params(1) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            ' Removes the seconds part before sending the value as SmallDateTime, which keeps only
            ' minutes; for example 14:37:52 becomes 14:37:00. The same trimming is used by every
            ' procedure call on this form.
            params(2) = GetPar__IN("@DATA", Me._dtp_DataDoc.Value.AddSeconds(0 - Me._dtp_DataDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            ' Saves the difference as displayed. The textbox holds a "0.00" formatted string,
            ' which CDec parses with the current culture.
            params(3) = GetParDecimal__IN("@DIFFERENZAINIZIALE", CDec(Me._txt_differenza.Text), 18, 9, 0)
            ' Output parameter that receives the new header id. Each detail row reads it as
            ' CLng(params(4).Value).
            params(4) = GetPar_OUT("@IDCASSETTO", CLng(0), SqlDbType.BigInt, 0)
            EseguiSPInTransazione(conndb, transaction, "SP_NEW_GESTIONE_CASSETTO_INSERT", params, rowsAffected)


            'inserimento conteggiati

            For Each riga As DataGridViewRow In Me._dgv_Conteggiati.Rows
                ' A counted row is saved only if its Totale or its variation is non-zero. For
                ' example (0, 0, "note") is skipped, while (0, -1,5) is saved.
                If CDec(Me._dgv_Conteggiati.Item("Totale", riga.Index).Value) = 0 AndAlso CDec(Me._dgv_Conteggiati.Item("var", riga.Index).Value) = 0 Then
                    Continue For
                End If

                ReDim prmList(4)
                prmList(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                prmList(1) = GetParDecimal__IN("@TOTALE", CDec(Me._dgv_Conteggiati.Item("Totale", riga.Index).Value), 18, 9, 0)
                prmList(2) = GetParDecimal__IN("@VARIAZIONE", CDec(Me._dgv_Conteggiati.Item("var", riga.Index).Value), 18, 9, 0)
                ' Foreign key to the header just inserted, taken from the output parameter of the
                ' first procedure.
                prmList(3) = GetPar__IN("@IDCASSETTO", CLng(params(4).Value), SqlDbType.BigInt, 0)
                ' An empty note cell holds DBNull, which is sent as an empty string; the parameter
                ' is sized to 100 characters.
                prmList(4) = GetPar__IN("@DESCRIZIONE", CStr(IIf(IsDBNull(Me._dgv_Conteggiati.Item("desc", riga.Index).Value), "", Me._dgv_Conteggiati.Item("desc", riga.Index).Value)), SqlDbType.NVarChar, 100)

                EseguiSPInTransazione(conndb, transaction, "SP_NEW_GESTIONE_CASSETTO_INSERT_CONTEGGIATI", prmList, rowsAffected)
            Next

            'inserimento prelevati

            For Each riga As DataGridViewRow In Me._dgv_Prelevati.Rows
                ' A withdrawal row with a zero Totale is skipped. Withdrawal rows have no
                ' variation column.
                If CDec(Me._dgv_Prelevati.Item("Totale", riga.Index).Value) = 0 Then
                    Continue For
                End If

                ReDim prmList(3)
                prmList(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                prmList(1) = GetParDecimal__IN("@TOTALE", CDec(Me._dgv_Prelevati.Item("Totale", riga.Index).Value), 18, 9, 0)
                prmList(2) = GetPar__IN("@IDCASSETTO", CLng(params(4).Value), SqlDbType.BigInt, 0)
                prmList(3) = GetPar__IN("@DESCRIZIONE", CStr(IIf(IsDBNull(Me._dgv_Prelevati.Item("desc", riga.Index).Value), "", Me._dgv_Prelevati.Item("desc", riga.Index).Value)), SqlDbType.NVarChar, 100)

                EseguiSPInTransazione(conndb, transaction, "SP_NEW_GESTIONE_CASSETTO_INSERT_PRELEVATI", prmList, rowsAffected)
            Next

            ' The commit comes only after both loops, so a failure on any detail row discards the
            ' header as well.
            transaction.Commit()

        Catch ex As Exception
            transaction.Rollback()
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' KillConn in Finally releases the connection on success and on failure.
            GestioneDB.KillConn(conndb)
        End Try

    End Sub
    ''' <summary>
    ''' Fills every figure on the form for the selected date and scope. One procedure returns the
    ''' previous drawer total and the calculated sales, and the two grid loaders return the counted
    ''' and withdrawn totals.
    ''' </summary>
    Private Sub caricaDati()
        Dim conndb As New SqlConnection
        Dim transaction As SqlTransaction = Nothing
        Dim params() As SqlParameter

        'dirottare il controllo in db come da movimenti
        Try
            conndb.ConnectionString = GestioneDB.CNS(0)
            conndb.Open()

            ReDim params(5)
            params(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            params(1) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            params(2) = GetPar__IN("@DATA", Me._dtp_DataDoc.Value.AddSeconds(0 - Me._dtp_DataDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            params(3) = GetPar__IN("@ALL_AZ", Me._chkTutteLePostazioni.Checked, SqlDbType.Bit, 0)
            params(4) = GetParDecimal_OUT("@TOTALEPRECEDENTE", 0, 18, 9, 0)
            params(5) = GetParDecimal_OUT("@TOTALECALCOLATO", 0, 18, 9, 0)
            ' Nothing is passed as the transaction, so the load procedure runs on the plain
            ' connection and only its output parameters are used.
            EseguiSPInTransazione(conndb, transaction, "SP_NEW_GESTIONE_CASSETTO_LOAD", params, 0)

            ' Both grids must be reloaded before the difference is worked out, because the next
            ' steps read _txt_TotConteggiati and _txt_TotPrelevati, which these loaders set.
            Me.CaricaGrigliaConteggiati()
            Me.CaricaGrigliaPrelevati()

            Me._txt_totaleVendutoCalcolato.Text = Format(CDec(params(5).Value), "0.00")
            Me._txt_totCassettoPrecedente.Text = Format(CDec(params(4).Value), "0.00")
            ' The current drawer total is the calculated sales plus the previous total; for
            ' example 150,00 + 200,00 = 350,00.
            Me._txtTotCassettoAttuale.Text = Format(CDec(params(5).Value) + CDec(params(4).Value), "0.00")

            ' With nothing counted, the difference is the current drawer total minus withdrawals,
            ' e.g. 350 − 50 = 300. Otherwise it is counted + withdrawn − current, e.g. 290 + 50 −
            ' 350 = −10.
            If CDec(Me._txt_TotConteggiati.Text) = 0 Then
                Me._txt_differenza.Text = Format(CDec(Me._txtTotCassettoAttuale.Text) - Me._txt_TotPrelevati.Text, "0.00")
            Else
                Me._txt_differenza.Text = Format(CDec(Me._txt_TotConteggiati.Text) + CDec(Me._txt_TotPrelevati.Text) - CDec(Me._txtTotCassettoAttuale.Text), "0.00")
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conndb)
        End Try


    End Sub

#End Region

#Region "Generazione report"
    ''' <summary>
    ''' Passes nine named report parameters and one data table to the report viewer and shows it
    ''' modally. All totals are sent as the formatted strings already shown in the textboxes.
    ''' </summary>
    Private Sub generazioneReport()
        Try
            ' The wait cursor stays on until the viewer dialog closes, when Finally restores the
            ' default cursor.
            Cursor.Current = Cursors.WaitCursor
            'stampa pdf e disp
            Dim viewerReport As NuovaReportViewer
            Dim myParameters(8) As _Strutture.ParametroReport

            myParameters(0).NomeCampo = "TotCassettoPrecedente"
            myParameters(0).Valore = _txt_totCassettoPrecedente.Text

            myParameters(1).NomeCampo = "TotVenduto"
            myParameters(1).Valore = _txt_totaleVendutoCalcolato.Text

            myParameters(2).NomeCampo = "TotAttuale"
            myParameters(2).Valore = _txtTotCassettoAttuale.Text

            myParameters(3).NomeCampo = "Data"
            ' Builds the date as day/month/year from the integer parts, so single-digit days and
            ' months have no leading zero.
            myParameters(3).Valore = _dtp_DataDoc.Value.Day.ToString & "/" + _dtp_DataDoc.Value.Month.ToString & "/" + _dtp_DataDoc.Value.Year.ToString

            myParameters(4).NomeCampo = "TotConteggiato"
            myParameters(4).Valore = _txt_TotConteggiati.Text

            myParameters(5).NomeCampo = "TotPrelevati"
            myParameters(5).Valore = _txt_TotPrelevati.Text

            myParameters(6).NomeCampo = "TotDifferenza"
            myParameters(6).Valore = _txt_differenza.Text

            Dim dataset As New DataSet("SETDATI_2")
            Dim postazione As String = String.Empty

            ' GetDati must run before parameter 7 is filled, because it sets postazione through
            ' its ByRef argument.
            dataset.Tables.Add(GetDati(postazione))

            myParameters(7).NomeCampo = "postazione"
            myParameters(7).Valore = postazione

            myParameters(8).NomeCampo = "nomeRagioneSociale"
            myParameters(8).Valore = Retail.AppParameters.Proprietario
            ' The report file, the parameters and the single-table dataset are given to
            ' VisualizzaReport before ShowDialog displays the viewer with this form as owner.
            viewerReport = New NuovaReportViewer


            Dim reportPath As String = ""

            reportPath = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\NEW_GESTIONE_CASSETTO.rpt"

            viewerReport.VisualizzaReport(reportPath, myParameters, dataset, "")
            viewerReport.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs the report procedure into a new table and returns the station description through the
    ''' ByRef argument. On a database error the message is shown and the table is still returned,
    ''' possibly empty.
    ''' </summary>
    Private Function GetDati(ByRef postazione As String) As DataTable

        Dim conndb As New SqlConnection
        Dim dt As New DataTable("RPT_CONTEGGIO_CASSETTO")

        Try
            conndb.ConnectionString = GestioneDB.CNS(0)
            conndb.Open()

            Dim params() As SqlParameter
            ReDim params(4)
            params(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            params(1) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            params(2) = GetPar__IN("@DATA", Me._dtp_DataDoc.Value.AddSeconds(0 - Me._dtp_DataDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            ' Output parameter of up to 100 characters holding the station text; it is trimmed
            ' into postazione after the fill.
            params(3) = GetPar_OUT("@POSTAZIONE", String.Empty, SqlDbType.VarChar, 100)
            params(4) = GetPar__IN("@ALL_AZ", Me._chkTutteLePostazioni.Checked, SqlDbType.Bit, 0)
            FillDataTableBySPInTransazione(conndb, Nothing, "SP_NEW_GESTIONE_CASSETTO_FOR_REPORT", params, dt)
            postazione = CStr(params(3).Value).Trim
        Catch exSQL As SqlException
            Msg.Err(TraceErr(exSQL, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conndb)
        End Try
        Return dt
    End Function

#End Region

#Region "Grigliatura effettivi"

    ''' <summary>
    ''' Builds the counted grid by hand. The column order is Note, Totale, Var. and a hidden
    ''' idcassetto, and each column's Name matches its DataPropertyName, so code can index cells by
    ''' "desc", "Totale" and "var".
    ''' </summary>
    Private Sub formattagrigliaEffettivi()
        Try

            With _dgv_Conteggiati
                .Columns.Clear()

                ' se voglio evidenziare in una griglia di sola lettura i nulls con sfondo grigio
                ' almeno non hanno riga selezionata in blu
                .DefaultCellStyle.BackColor = Color.White

                ' colore delle scritte
                .DefaultCellStyle.ForeColor = Color.Black

                ' senza testata riga evidenziatrice
                .RowHeadersVisible = False

                ' non devono essere generate automaticamente
                .AutoGenerateColumns = False
            End With

            Dim varColumn, prgColumn, totColumn, idColumn As DataGridViewTextBoxColumn

            ' Despite its name, this variable holds the Note column, which is bound to "desc" and
            ' takes free text.
            totColumn = New DataGridViewTextBoxColumn
            With totColumn ' codice 
                .Visible = True
                .HeaderText = "Note"
                .DataPropertyName = "desc"
                .Name = "desc"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = False

                .ValueType = GetType(String)

            End With

            ' This variable holds the Totale column, which takes decimal values.
            prgColumn = New DataGridViewTextBoxColumn
            With prgColumn ' codice 
                .Visible = True
                .HeaderText = "Totale"
                .DataPropertyName = "Totale"
                .Name = "Totale"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False

                .ValueType = GetType(Decimal)
                ' Shows up to nine decimals, matching the scale 9 of the decimal parameters: 12,5
                ' displays as 12,5 and 3,000000001 keeps every digit.
                .DefaultCellStyle.Format = "0.#########"

            End With

            ' The variation is signed; it is added to Totale in every counted sum.
            varColumn = New DataGridViewTextBoxColumn
            With varColumn ' codice 
                .Visible = True
                .HeaderText = "Var."
                .DataPropertyName = "var"
                .Name = "var"
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False

                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"


            End With

            ' Hidden and read-only; it carries the drawer id from the load procedure. Hidden cells
            ' cannot be clicked, so the keypad never opens for this column.
            idColumn = New DataGridViewTextBoxColumn
            With idColumn
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "idcassetto"
                .Name = "idcassetto"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True

                .ValueType = GetType(Long)


            End With

            With Me._dgv_Conteggiati
                .Columns.Add(totColumn)
                .Columns.Add(prgColumn)
                .Columns.Add(varColumn)
                .Columns.Add(idColumn)

            End With
            ' colonne non ordinabili
            For Each col As DataGridViewColumn In _dgv_Conteggiati.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Grigliatura Prelevati"
    ''' <summary>
    ''' Same layout as the counted grid without the variation column; the Totale column is wider
    ''' (110).
    ''' </summary>
    Private Sub formattagrigliaPrelevamenti()
        Try

            With _dgv_Prelevati
                .Columns.Clear()

                ' se voglio evidenziare in una griglia di sola lettura i nulls con sfondo grigio
                ' almeno non hanno riga selezionata in blu
                .DefaultCellStyle.BackColor = Color.White

                ' colore delle scritte
                .DefaultCellStyle.ForeColor = Color.Black

                ' senza testata riga evidenziatrice
                .RowHeadersVisible = False

                ' non devono essere generate automaticamente
                .AutoGenerateColumns = False
            End With

            Dim totColumn, prgColumn, idColumn As DataGridViewTextBoxColumn

            totColumn = New DataGridViewTextBoxColumn
            With totColumn ' codice 
                .Visible = True
                .HeaderText = "Note"
                .DataPropertyName = "desc"
                .Name = "desc"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = False

                .ValueType = GetType(String)

            End With

            prgColumn = New DataGridViewTextBoxColumn
            With prgColumn ' codice 
                .Visible = True
                .HeaderText = "Totale"
                .DataPropertyName = "Totale"
                .Name = "Totale"
                ' Width 110 takes up the space the counted grid uses for its variation column.
                .Width = 110
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = False

                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"

            End With

            idColumn = New DataGridViewTextBoxColumn
            With idColumn
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "idcassetto"
                .Name = "idcassetto"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True

                .ValueType = GetType(Long)


            End With

            With Me._dgv_Prelevati
                .Columns.Add(totColumn)
                .Columns.Add(prgColumn)
                .Columns.Add(idColumn)

            End With
            ' colonne non ordinabili
            For Each col As DataGridViewColumn In _dgv_Prelevati.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


#Region "caricamento DataTable conteggiati, prelevati da DB"
    ''' <summary>
    ''' Clears and refills the counted table, then shows the counted total returned by the
    ''' procedure. It opens its own connection, separate from the caller's.
    ''' </summary>
    Private Sub CaricaGrigliaConteggiati()
        Dim conndb As New SqlConnection

        Try
            conndb.ConnectionString = GestioneDB.CNS(0)
            conndb.Open()

            ' Only the rows are cleared, so the columns and the grid binding survive the refill.
            TABELLACONTEGGIATI.Rows.Clear()

            Dim params() As SqlParameter
            ReDim params(4)
            params(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            params(1) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            params(2) = GetPar__IN("@DATA", Me._dtp_DataDoc.Value.AddSeconds(0 - Me._dtp_DataDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            params(3) = GetPar__IN("@ALL_AZ", Me._chkTutteLePostazioni.Checked, SqlDbType.Bit, 0)
            params(4) = GetParDecimal_OUT("@TOTALECONTEGGIATO", 0, 18, 9, 0)
            ' The output @TOTALECONTEGGIATO is computed by the procedure, not summed from the rows
            ' that were loaded.
            FillDataTableBySPInTransazione(conndb, Nothing, "SP_NEW_GESTIONE_CASSETTO_LOAD_CONTEGGIATI", params, TABELLACONTEGGIATI)


            Me._txt_TotConteggiati.Text = Format(CDec(params(4).Value), "0.00")

            ' Clears the selection after the refill so that no cell appears selected.
            Me._dgv_Conteggiati.ClearSelection()


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conndb)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the counted loader, for withdrawals and their procedure-supplied total.
    ''' </summary>
    Private Sub CaricaGrigliaPrelevati()
        Dim conndb As New SqlConnection

        Try
            conndb.ConnectionString = GestioneDB.CNS(0)
            conndb.Open()

            TABELLAPRELEVATI.Rows.Clear()
            Dim params() As SqlParameter
            ReDim params(4)
            params(0) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            params(1) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)
            params(2) = GetPar__IN("@DATA", Me._dtp_DataDoc.Value.AddSeconds(0 - Me._dtp_DataDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            params(3) = GetPar__IN("@ALL_AZ", Me._chkTutteLePostazioni.Checked, SqlDbType.Bit, 0)
            params(4) = GetParDecimal_OUT("@TOTALEPRELEVATO", 0, 18, 9, 0)
            FillDataTableBySPInTransazione(conndb, Nothing, "SP_NEW_GESTIONE_CASSETTO_LOAD_PRELEVATI", params, TABELLAPRELEVATI)

            ' This total feeds the difference worked out in caricaDati right after this method
            ' returns.
            Me._txt_TotPrelevati.Text = Format(CDec(params(4).Value), "0.00")

            Me._dgv_Prelevati.ClearSelection()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conndb)
        End Try
    End Sub

#End Region

#Region " Funzioni per gestione digitazione nelle Textbox, dropdownList e DataGrid "

    ' filtro per valori numerici e negativi
    ' ritorna l'ascii val and false se e' "-" e passato segno=false
    ' alert come beep se il carattere viene scartato
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                                      ByVal limiteImmissioneCaratteri As Short, _
                                      ByVal segno As Boolean, _
                                      ByVal consentiZeroFirstchar As Boolean) _
                                               As Boolean


        ' Rejected keys are turned into character 0, which the TextBox ignores. The return value
        ' is True only when the key survives every check.
        Dim ret As Boolean = False

        Try
            Dim KeyAscii As Short
            Dim t As TextBox = CType(sender, TextBox)
            KeyAscii = CShort(Asc(e.KeyChar))
            ' solo per KeyAscii = 13 (il return) passa a char(0) e di conseguenza non fa' nulla perche'
            ' l'evento e' gestito nel form con tasto di default E

            ' abilitato il -
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "-" Then
                ' se (DEL =24) e (BACKSPACE=8) e non (-) lasciali passare
                KeyAscii = 0

            ElseIf KeyAscii > 57 Then
                KeyAscii = 0

            End If


            ' A minus is allowed only when segno is True and the caret is at position 0.
            If KeyAscii = 45 And segno = False Then 'se è un - e non sono abilitati i - rimuovilo
                KeyAscii = 0
            End If

            ' cancello segno - nel caso sia digitato in altra posizione rispetto alla prima
            If (t.SelectionStart <> 0) And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            ' cancella un secondo segno se gia' presente nella textBox
            If KeyAscii = 45 And t.Text.IndexOf("-") > 0 Then
                KeyAscii = 0
            End If


            ' With consentiZeroFirstchar False, a 0 typed at the start is rejected, so entries
            ' such as 07 cannot begin.
            If t.SelectionStart = 0 And KeyAscii = 48 And consentiZeroFirstchar = False Then                                         ' cancello zero in prima pos. se non consentito
                KeyAscii = 0
            End If

            ' Rejects a second 0 when the text already starts with 0, so "00" cannot be typed.
            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then                                              ' cancello zero in seconda pos. se in prima e' presente lo 0 per evitare 00003 ecc ..
                KeyAscii = 0
            End If

            ' controllo numero caratteri immessi - usato pure nell'altra function
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If

            If KeyAscii = 0 Then
                Beep()
            End If

            If KeyAscii <> 0 Then
                ret = True
            End If

            ' Writing back the filtered code makes the TextBox drop the key when it became 0.
            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex
        End Try

        Return ret

    End Function
    ' come sopra, ci sono aggiunte le virgole e il controllo sui limiti decimali
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, _
                                                 ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                                                 ByVal limiteImmissioneCaratteri As Short, _
                                                 ByVal limiteImmissioneDecimali As Short, _
                                                 ByVal segno As Boolean, _
                                                 ByVal consentiZeroFirstchar As Boolean) _
                                                        As Boolean

        ' Adds one decimal separator and a decimal-digit limit to the integer filter's rules. A
        ' period is turned into a comma, so the text always uses a comma.
        Dim ret As Boolean = False

        Try

            Dim KeyAscii As Short
            Dim t As TextBox = CType(sender, TextBox)

            KeyAscii = CShort(Asc(e.KeyChar))

            ' solo per KeyAscii = 13 (il return) passa a char(0) e di conseguenza non fa' nulla perche'
            ' l'evento e' gestito nel form con tasto di default E

            ' abilitato il -
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                ' se e' un normale separatore italiano(.) lascia passare
                ' se (DEL =24) e (BACKSPACE=8) e non (-) lasciali passare
                KeyAscii = 0

            ElseIf KeyAscii > 57 Then
                KeyAscii = 0

            End If

            ' The period becomes a comma (44), so "12.5" typed on the keypad is entered as 12,5.
            If e.KeyChar = "." Then
                ' simulo KeyAscii ,
                KeyAscii = 44
            End If

            ' A separator cannot come first, so a value must start with a digit, as in 0,5.
            If KeyAscii = 44 And t.SelectionStart = 0 Then             ' cancello se primo carattere
                KeyAscii = 0
            End If

            ' Only one comma is allowed. Since a comma can never sit at position 0, checking for
            ' an index above 0 is enough.
            If KeyAscii = 44 And t.Text.IndexOf(",") > 0 Then       ' cancello secondo separatore
                KeyAscii = 0
            End If

            If KeyAscii = 45 And segno = False Then 'se è un - e non sono abilitati i - rimuovilo
                KeyAscii = 0
            End If

            ' cancello segno - nel caso sia digitato in altra posizione rispetto alla prima
            If (t.SelectionStart <> 0) And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            ' cancella un secondo segno se gia' presente nella textBox
            If KeyAscii = 45 And t.Text.IndexOf("-") >= t.SelectionLength Then
                KeyAscii = 0
            End If

            If t.SelectionStart = 0 And KeyAscii = 48 And consentiZeroFirstchar = False Then                                         ' cancello zero in prima pos. se non consentito
                KeyAscii = 0
            End If

            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then                                              ' cancello zero in seconda pos. se in prima e' presente lo 0 per evitare 00003 ecc ..
                KeyAscii = 0
            End If

            ' controllo numero caratteri immessi - usato pure nell'altra function
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                ' Applies the shared total-length check; it changes KeyAscii directly through
                ' ByRef.
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If

            ' controllo numero cifre decimali immesse
            If limiteImmissioneDecimali <> -1 And t.SelectionLength = 0 Then
                controlloCifreDecimali(KeyAscii, t, limiteImmissioneDecimali)
            End If

            If KeyAscii = 0 Then
                Beep()
            End If

            If KeyAscii <> 0 Then
                ret = True
            End If

            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Rejects any key except backspace and 24 once the text has reached the limit. With a limit of
    ''' 5, "1234" accepts one more digit but "12345" does not. The return value equals the ByRef
    ''' KeyAscii, and the callers ignore it.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Short) As Short
        Try
            With t
                ' cancella un carattere quando la somma tra lunghezza raggiunta(+1) supera il limite
                ' consentito eccetto per le chiavi di editing (BackSpace e Del)
                If .Text.Length + 1 > limiteImmissioneCaratteri Then
                    If KeyAscii <> 24 And KeyAscii <> 8 Then
                        KeyAscii = 0
                    End If
                End If

            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return KeyAscii
    End Function

    ''' <summary>
    ''' Limits decimal digits in two cases: typing after an existing comma, and typing a comma that
    ''' would leave too many digits to its right.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Short) As Short
        Try

            With t
                If .Text.IndexOf(",") > 0 Then ' se e' gia' presente una virgola non consentire
                    ' cifra dopo il limite di decimali
                    If .SelectionStart > .Text.IndexOf(",") Then
                        ' The substring starts at the comma and includes it. With a limit of 2,
                        ' ",4" is length 2 and allows one more digit, while ",45" is length 3 and
                        ' blocks a third.
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then
                                KeyAscii = 0
                            End If
                        End If
                    End If
                Else
                    If KeyAscii = 44 Then ' analizza la comparsa del separatore e forza a NULL se il test non e' superato
                        ' When a comma is typed, the characters from the caret to the end would
                        ' become decimals. With "12345", the caret at 2 and a limit of 2, "345"
                        ' has length 3, so the comma is rejected.
                        Dim spCanc As String = .Text.Substring(.SelectionStart, .TextLength - .SelectionStart)
                        If spCanc.Length > limiteImmissioneDecimali Then
                            KeyAscii = 0
                        End If
                    End If
                End If

            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return KeyAscii
    End Function


    '''' grigliaEffettivi
#Region " Funzioni per la gestione della griglia conteggiati"

    ''' <summary>
    ''' When the keypad checkbox is on, clicking a Totale or var cell opens the modal keypad and
    ''' writes its result into that cell. Then the counted total and the difference are recomputed.
    ''' </summary>
    Private Sub _dgv_Conteggiati_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_Conteggiati.CellClick
        ' per senza direzione avanti e dietro
        Dim _senzaDir As Boolean = False
        Dim dgv As DataGridView = Nothing
        Dim totale As Decimal
        Try
            If Not Me._chk_tastierino.Checked Then
                Exit Sub
            End If

            dgv = CType(sender, DataGridView)

            ' Note cells are edited by typing, so clicking them never opens the keypad.
            If dgv.Columns(e.ColumnIndex).DataPropertyName = "desc" Then
                Exit Sub
            End If

            ' The buffers are reset before every keypad, so a value or cancel flag from an earlier
            ' click cannot leak into this cell.
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            ' se e' una cella di tipo dgv_txt
            Select Case dgv.Columns(e.ColumnIndex).DataPropertyName
                Case "Totale"

                    ' Totale and var open the same keypad with a 0 start value; the two calls
                    ' differ only in the fourth argument.
                    Me._tastNum = New V006_CommonKeypad(Me.ParentForm, Localizzazione._DG(MSGPREFX & "0505"), CDec(Nothing), False, True, _senzaDir, 2, True)
                Case "var"

                    Me._tastNum = New V006_CommonKeypad(Me.ParentForm, Localizzazione._DG(MSGPREFX & "0505"), CDec(Nothing), True, True, _senzaDir, 2, True)
            End Select


            ' ShowDialog blocks until the keypad closes, and its confirm and cancel events fill
            ' the buffers meanwhile. Clearing _tastNum afterwards detaches its WithEvents
            ' handlers.
            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            Select Case dgv.Columns(e.ColumnIndex).DataPropertyName
                Case "Totale"
                    If Not _bufferAnnulloTastierino Then
                        ' Writes the confirmed value; if the keypad closed without confirming or
                        ' cancelling, this writes the default 0.
                        dgv.Item("Totale", e.RowIndex).Value = Me._bufferTastierino
                    Else
                        dgv.Item("Totale", e.RowIndex).Value = 0
                    End If
                Case "var"
                    If Not _bufferAnnulloTastierino Then
                        dgv.Item("var", e.RowIndex).Value = Me._bufferTastierino
                    Else
                        dgv.Item("var", e.RowIndex).Value = 0
                    End If
            End Select

            totale = 0

            ' DBNull cells are set to 0 in the grid itself before adding, so each row adds Totale
            ' + var. For example (100; −2) and (50; 0) give 148,00.
            For Each riga As DataGridViewRow In dgv.Rows
                If IsDBNull(dgv.Item("var", riga.Index).Value) Then dgv.Item("var", riga.Index).Value = 0
                If IsDBNull(dgv.Item("Totale", riga.Index).Value) Then dgv.Item("Totale", riga.Index).Value = 0
                totale = totale + CDec(dgv.Item("Totale", riga.Index).Value) + CDec(dgv.Item("var", riga.Index).Value)
            Next
            Me._txt_TotConteggiati.Text = Format(totale, "0.00")

            ' Here the difference is always counted + withdrawn − current drawer, with no
            ' zero-counted branch: 148 + 50 − 200 = −2.
            Me._txt_differenza.Text = Format(CDec(Me._txt_TotConteggiati.Text) + CDec(Me._txt_TotPrelevati.Text) - CDec(Me._txtTotCassettoAttuale.Text), "0.00")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Recomputes the counted total and the difference after any typed cell edit, using the same
    ''' row sum as the keypad path.
    ''' </summary>
    Private Sub CellEndEdit_Conteggiati(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_Conteggiati.CellEndEdit
        Dim _dgv As DataGridView = Nothing
        Dim totale As Decimal
        Try
            _editRiga = True

            _dgv = CType(sender, DataGridView)

            ' The handler is detached while the loop writes zeros into DBNull cells, and
            ' re-attached in Finally. Together with the Handles clause, this leaves one
            ' subscription afterwards.
            RemoveHandler _dgv.CellEndEdit, AddressOf CellEndEdit_Conteggiati
            totale = 0
            For Each riga As DataGridViewRow In _dgv.Rows
                If IsDBNull(_dgv.Item("var", riga.Index).Value) Then _dgv.Item("var", riga.Index).Value = 0
                If IsDBNull(_dgv.Item("Totale", riga.Index).Value) Then _dgv.Item("Totale", riga.Index).Value = 0
                totale = totale + CDec(_dgv.Item("Totale", riga.Index).Value) + CDec(_dgv.Item("var", riga.Index).Value)
            Next
            Me._txt_TotConteggiati.Text = Format(totale, "0.00")

            Me._txt_differenza.Text = Format(CDec(Me._txt_TotConteggiati.Text) + CDec(Me._txt_TotPrelevati.Text) - CDec(Me._txtTotCassettoAttuale.Text), "0.00")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            _editRiga = False
            AddHandler _dgv.CellEndEdit, AddressOf CellEndEdit_Conteggiati
            If Not IsNothing(_dgv) Then _dgv = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' The DataGridView reuses its editing TextBox, so the handlers added here are removed again on
    ''' Leave; otherwise they would pile up with each edit.
    ''' </summary>
    Private Sub _dgv_Conteggiati_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles _dgv_Conteggiati.EditingControlShowing
        ' controllo dei tasti in immissione, solo su colonna DGV_TXT
        Dim _tsNumLavoro As TextBox
        Try
            If TypeOf Me._dgv_Conteggiati.EditingControl Is TextBox And Not e.Control Is Nothing Then
                _tsNumLavoro = CType(e.Control, TextBox)
                AddHandler _tsNumLavoro.KeyPress, AddressOf Me.txtBox_Keypress
                AddHandler _tsNumLavoro.Leave, AddressOf Me.txtBox_Leave
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub txtBox_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            ' The filter depends on the current column. Totale takes unsigned values and var
            ' signed ones, both with 2 decimals, no length limit and a leading zero allowed. Note
            ' cells are not filtered.
            Select Case Me._dgv_Conteggiati.Columns(Me._dgv_Conteggiati.CurrentCell.ColumnIndex).DataPropertyName
                Case "Totale"
                    Me.consentiSoloNumeriDecimali(sender, e, -1, 2, False, True)
                Case "var"
                    Me.consentiSoloNumeriDecimali(sender, e, -1, 2, True, True)
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As TextBox
        Try
            tb = CType(sender, TextBox)

            Select Case Me._dgv_Conteggiati.Columns(Me._dgv_Conteggiati.CurrentCell.ColumnIndex).DataPropertyName
                Case "Totale", "var"
                    ' Tidies a trailing comma on leaving: "," alone becomes empty, and "12,"
                    ' becomes "12,0".
                    If tb.Text.EndsWith(",") And tb.Text.Length = 1 Then
                        tb.Text = Nothing
                    End If
                    If tb.Text.EndsWith(",") And tb.Text.Length > 1 Then
                        tb.Text = tb.Text & "0"
                    End If
            End Select
            ' Removing the handlers here matches the AddHandler calls made when the editing
            ' control was shown.
            RemoveHandler tb.KeyPress, AddressOf Me.txtBox_Keypress
            RemoveHandler tb.Leave, AddressOf Me.txtBox_Leave


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


#End Region
    '''' grigliaPrelevati
#Region " Funzioni per la gestione della griglia prelevati"

    ''' <summary>
    ''' Same keypad flow as the counted grid but only for Totale. Only the Note and hidden id
    ''' columns exist besides it, and both are kept out of this path.
    ''' </summary>
    Private Sub _dgv_Prelevati_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_Prelevati.CellClick
        ' per senza direzione avanti e dietro
        Dim _senzaDir As Boolean = False
        Dim dgv As DataGridView = Nothing
        Dim totale As Decimal
        Try
            If Not Me._chk_tastierino.Checked Then
                Exit Sub
            End If

            dgv = CType(sender, DataGridView)

            If dgv.Columns(e.ColumnIndex).DataPropertyName = "desc" Then
                Exit Sub
            End If

            ' Buffers are cleared so that a keypad closed without any event leaves 0 in the cell.
            Me._bufferTastierino = Nothing
            Me._bufferAnnulloTastierino = False

            ' se e' una cella di tipo dgv_txt

            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, Localizzazione._DG(MSGPREFX & "0505"), CDec(Nothing), False, True, _senzaDir, 2, True)


            Me._tastNum.ShowDialog()
            Me._tastNum = Nothing

            If Not _bufferAnnulloTastierino Then
                dgv.Item("Totale", e.RowIndex).Value = Me._bufferTastierino
            Else
                dgv.Item("Totale", e.RowIndex).Value = 0
            End If


            totale = 0

            ' Empty cells are set to 0 while summing, so the withdrawn total is the plain sum of
            ' Totale over all rows.
            For Each riga As DataGridViewRow In dgv.Rows
                If IsDBNull(dgv.Item("Totale", riga.Index).Value) Then dgv.Item("Totale", riga.Index).Value = 0
                totale = totale + CDec(dgv.Item("Totale", riga.Index).Value)
            Next
            Me._txt_TotPrelevati.Text = Format(totale, "0.00")
            ' Same branch as caricaDati. With nothing counted the difference is current minus
            ' withdrawn, e.g. 350 + (−50) = 300; otherwise it is counted + withdrawn − current.
            If CDec(Me._txt_TotConteggiati.Text) = 0 Then
                Me._txt_differenza.Text = Format(CDec(Me._txtTotCassettoAttuale.Text) + CDec(-Me._txt_TotPrelevati.Text), "0.00")
            Else
                Me._txt_differenza.Text = Format(CDec(Me._txt_TotConteggiati.Text) + CDec(Me._txt_TotPrelevati.Text) - CDec(Me._txtTotCassettoAttuale.Text), "0.00")
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(dgv) Then dgv = Nothing
        End Try

    End Sub


    ''' <summary>
    ''' Typed-edit counterpart for withdrawals; it detaches itself during the recompute just like
    ''' the counted handler.
    ''' </summary>
    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_Prelevati.CellEndEdit
        Dim _dgv As DataGridView = Nothing
        Dim totale As Decimal
        Try
            _editRiga = True

            _dgv = CType(sender, DataGridView)

            ' Detached while the loop writes zeros into empty cells, then re-attached in Finally.
            RemoveHandler _dgv.CellEndEdit, AddressOf CellEndEdit
            totale = 0
            For Each riga As DataGridViewRow In _dgv.Rows
                If IsDBNull(_dgv.Item("Totale", riga.Index).Value) Then _dgv.Item("Totale", riga.Index).Value = 0
                totale = totale + CDec(_dgv.Item("Totale", riga.Index).Value)
            Next
            Me._txt_TotPrelevati.Text = Format(totale, "0.00")
            If CDec(Me._txt_TotConteggiati.Text) = 0 Then
                Me._txt_differenza.Text = Format(CDec(Me._txtTotCassettoAttuale.Text) + CDec(-Me._txt_TotPrelevati.Text), "0.00")
            Else
                Me._txt_differenza.Text = Format(CDec(Me._txt_TotConteggiati.Text) + CDec(Me._txt_TotPrelevati.Text) - CDec(Me._txtTotCassettoAttuale.Text), "0.00")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            _editRiga = False
            AddHandler _dgv.CellEndEdit, AddressOf CellEndEdit
            If Not IsNothing(_dgv) Then _dgv = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Adds the withdrawal filters to the reused editing TextBox; they are removed on Leave.
    ''' </summary>
    Private Sub _dgv_Prelevati_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles _dgv_Prelevati.EditingControlShowing
        ' controllo dei tasti in immissione, solo su colonna DGV_TXT
        Dim _tsNumLavoro As TextBox
        Try
            If TypeOf Me._dgv_Prelevati.EditingControl Is TextBox And Not e.Control Is Nothing Then
                _tsNumLavoro = CType(e.Control, TextBox)
                AddHandler _tsNumLavoro.KeyPress, AddressOf Me.txtBox_Keypress_Prelevati
                AddHandler _tsNumLavoro.Leave, AddressOf Me.txtBox_Leave_Prelevati
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub txtBox_Keypress_Prelevati(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            Select Case Me._dgv_Prelevati.Columns(Me._dgv_Prelevati.CurrentCell.ColumnIndex).DataPropertyName
                Case "Totale"
                    ' Withdrawal amounts are unsigned, with at most 2 decimals, and a leading zero
                    ' allowed.
                    Me.consentiSoloNumeriDecimali(sender, e, -1, 2, False, True)

            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub txtBox_Leave_Prelevati(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tb As TextBox
        Try
            tb = CType(sender, TextBox)

            Select Case Me._dgv_Prelevati.Columns(Me._dgv_Prelevati.CurrentCell.ColumnIndex).DataPropertyName
                Case "Totale"
                    ' A lone comma is cleared, and a trailing comma gets a 0 so the cell can be
                    ' read as a number.
                    If tb.Text.EndsWith(",") And tb.Text.Length = 1 Then
                        tb.Text = Nothing
                    End If
                    If tb.Text.EndsWith(",") And tb.Text.Length > 1 Then
                        tb.Text = tb.Text & "0"
                    End If

            End Select
            RemoveHandler tb.KeyPress, AddressOf Me.txtBox_Keypress_Prelevati
            RemoveHandler tb.Leave, AddressOf Me.txtBox_Leave_Prelevati


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region
    '''''''''''''''''''''''''''''''''''''''''''''''''''''

#End Region

#Region "aggiunta righe conteggiati e prelevati"

    ''' <summary>
    ''' Adds a blank counted row by column position: 0 in the first two columns and an empty string
    ''' in the third. The grid shows it through the DataTable binding.
    ''' </summary>
    Private Sub _bnAddRowConteggiati_Click(sender As Object, e As EventArgs) Handles _bnAddRowConteggiati.Click
        Dim row
        Try
            row = TABELLACONTEGGIATI.NewRow
            ' These positions rely on the column order returned by the counted load procedure.
            row(0) = 0
            row(1) = 0
            row(2) = String.Empty
            TABELLACONTEGGIATI.Rows.Add(CType(row, DataRow))
            Me._dgv_Conteggiati.Refresh()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a blank withdrawal row with 0 in the first column and an empty string in the second.
    ''' </summary>
    Private Sub _bnAddRowPrelevati_Click(sender As Object, e As EventArgs) Handles _bnAddRowPrelevati.Click
        Dim row
        Try
            row = TABELLAPRELEVATI.NewRow
            row(0) = 0
            row(1) = String.Empty
            TABELLAPRELEVATI.Rows.Add(CType(row, DataRow))
            Me._dgv_Prelevati.Refresh()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Tastierino numerico "
    ''' <summary>
    ''' Stores the confirmed value. The click handler reads it after ShowDialog returns, unless the
    ''' cancel flag was set.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            Me._bufferTastierino = valore

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the keypad as cancelled, so the clicked cell gets 0 instead of the buffer.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            Me._bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Tastierino password "
    ''' <summary>
    ''' Stores the password confirmed on the password keypad.
    ''' </summary>
    Public Sub RicezioneDaTastierinoPwd(ByVal password As String) Handles _tastPwd.valoreConfermato
        Try
            Me._bufferTastierinoPwd = password

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub ValoreCambiatoDaTastierinoPwd(ByVal password As String) Handles _tastPwd.valoreCambiato
        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the password entry as cancelled.
    ''' </summary>
    Public Sub ImmissioneAnnullataDaTastierinoPwd() Handles _tastPwd.annullamento
        Try
            Me._bufferAnnulloTastierinoPwd = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region
End Class
