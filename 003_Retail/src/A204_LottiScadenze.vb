' Shows the product lots whose expiry falls between two chosen dates, and prints the same list as
' a report. The constructor builds the grid columns, sizes the form and sets the date pickers.
' Only then does it hook their change events, so the first query runs in Load and every later date
' change reruns it through riempigriglia into the shared _TABELLA. Pressing Enter on the button
' column or clicking a button cell turns the hidden CODINTERNO value into an article code and
' raises richiestaAperturaRemotaAnagraficaProdotto. Closing is cancelled unless _chiudi was set by
' the exit button.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.SqlClient.SqlConnection
Imports System.Data.SqlClient.SqlTransaction
Imports System.Data.SqlClient
Imports System.Data
Imports System.Math

Public Class A204_LottiScadenze

#Region "Strutture X la classe"


#End Region

#Region " Costanti Private "
    ''' <summary>
    ''' Created once in the constructor and disposed and cleared in Me_FormClosed, so it is not
    ''' valid after the form has closed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A204_LottiScadenze"
    ''' <summary>
    ''' stringa di 4 caratteri che identifica in messaggi di errore generati da questa maschera
    ''' (permette il debug in urgenza)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const MSGPREFX As String = "XXXX"
#End Region

#Region " Variabili Private"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' The X and Y offsets are added to the border width and title-bar height given to the scaler.
    ''' They are reset to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Only _bnEsci_Click sets this to True. Until then the FormClosing handler cancels every
    ''' close, including the title-bar X and Alt+F4.
    ''' </summary>
    Private _chiudi As Boolean = False

    Private _frmViewer As ReportViewer


#End Region

#Region " Dataset e Strutture "
    ''' <summary>
    ''' The single table the grid is bound to. riempigriglia clears and refills it on each reload.
    ''' Its column names must match the DataPropertyName values set in formattaGriglia, because
    ''' AutoGenerateColumns is off.
    ''' </summary>
    Private _TABELLA As DataTable = New DataTable("TABELLA")
#End Region

#Region " Costruttori e Distruttori"

    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        '  inizializzo la form con offsets e scale fornitemi dalla madre
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' The columns are built before _TABELLA is bound further down, so that binding uses
            ' these seven columns and creates none of its own.
            formattaGriglia()

            ' memorizzo le dipendenze x questa form
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            ' memorizzo gli offsets ricevuti
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' posiziono e ridimensiono il form -------------------------------------------------------------
            With Me
                .Width = 720
                .Height = 650
                .Font = New Font(.Font.FontFamily, CSng(8.25), .Font.Style)


                ' The 720x650 size set above is the same as formMinWidth/formMinHeight passed to
                ' the scaler below. The fixed position is the one the scaler starts from.
                .Location = New Point(88, 55)

                ' se c'è un container, form è figlia MDI di container
                If Not IsNothing(._contenitoreMDI) Then
                    ' With a container the form becomes an MDI child. Without one, both offsets
                    ' are zeroed before the scaler reads them, so a standalone form is not shifted
                    ' by the MDI frame sizes.
                    .MdiParent = ._contenitoreMDI
                Else : _offsetMDIX = 0 : _offsetMDIY = 0
                End If

            End With

            ' ridimensiono il Form secondo i parametri 
            _CLSrescaleForm = New RidimensionamentoForm(ref_formparam:=Me, _
                                                        linkedFormBaseWidth:=1024, _
                                                        linkedFormBaseHeight:=768, _
                                                        titleBarHeight:=_VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                        borderFrameWidth:=_VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                        borderFrameHeight:=_VG_SCALING_bordoHeightFTW, _
                                                        offsetFonts:=_VG_SCALING_offsetFonts, _
                                                        borderline:=_VG_SCALING_antisbordo, _
                                                        formMinWidth:=720, _
                                                        formMinHeight:=650)


            ' carico icone
            CaricaImmagini()

            ' carico i testi (anche da risorsa)
            CaricaTesti()


            If _VG_errMode = enErrorMode.eM_Release Then
            End If

            ' RIEMPIMENTO GRIGLIE
            ' -------------------
            _dgw_elenco.DataSource = _TABELLA
            ' Today at midnight. The end date is one month later: for example, today 15 March
            ' gives 15 March 00:00 to 15 April 00:00. AddMonths clamps the day, so 31 January
            ' gives 28 or 29 February.
            Dim dt As New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            _dtp_allaData.Value = dt.AddMonths(1)
            _dtp_dallaData.Value = dt
            ' The handlers are attached after both values are set, so the assignments above do not
            ' start a query while the form is still being built. The first fill happens in Load.
            AddHandler _dtp_allaData.ValueChanged, AddressOf _dtp_Data_ValueChanged
            AddHandler _dtp_dallaData.ValueChanged, AddressOf _dtp_Data_ValueChanged

        Catch eCreate As Exception

            ' Any failure during construction is only reported. The form may still open with part
            ' of its setup missing.
            Msg.Err(TraceErr(eCreate, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))

        End Try

    End Sub
#End Region

#Region " Funzioni e Sub "

#Region " Graphics"

    ''' <summary>
    ''' carica immagini e icone
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            ' ----------------------------------------
            With Me
            End With
            ' ----------------------------------------
        Catch eimg As Exception
            Msg.Err(TraceErr(eimg, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))
        End Try
    End Sub
#End Region

#Region " Misc"

    Private Sub CaricaTesti()
    End Sub

#End Region

#End Region

#Region " GESTIONE  EVENTI FORM E COMANDI "

#Region " Gestione Form"
    ''' <summary>
    ''' Setting e.Cancel keeps the form open. Only the exit button, which sets _chiudi first, can
    ''' get past this check.
    ''' </summary>
    Private Sub A204_LottiScadenze_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' se voglio forzare la chiusura della form (tastiera o X) , uso _chiudi 
        '   può essere utile quando la form è attivata da tastiera 
        If _chiudi = False Then e.Cancel = True
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        Try

        Catch eCancel As Exception

            Msg.Err(TraceErr(eCancel, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))

        End Try

    End Sub
    ''' <summary>
    ''' Runs after a close that was allowed. It disposes the scaler and asks F_Application.Clean_GC
    ''' to clean up. A False result is turned into an exception so it is reported like any other
    ''' error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' libero le risorse che verrano ridefinite in cambio al risize
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' FINALE 
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")

        Catch eform As Exception

            Msg.Err(TraceErr(eform, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))

        End Try
    End Sub

    Private Sub _bnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Esci.Click
        ' imposto il flag che forza la chiusura
        _chiudi = True
        ' The flag must be set before Close, otherwise FormClosing would cancel it. Dispose
        ' follows once the form has closed.
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

    Private Sub A204_LottiScadenze_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The first query runs here, using the default range from today to one month later set
            ' in the constructor.
            riempigriglia()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Builds the grid's column layout by hand. Each DataPropertyName must match a column returned
    ''' by SP_SELECT_LOTTOSCADENZA_LISTA. The Name values are what the event handlers use to read
    ''' cells.
    ''' </summary>
    Private Sub formattaGriglia()
        Try
            With _dgw_elenco
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                'nascondo le intestazioni di riga
                .RowHeadersVisible = False
                ' With automatic generation off, result columns with no matching grid column are
                ' not shown.
                .AutoGenerateColumns = False


                Dim colonnaTextBox_CODICE As New DataGridViewTextBoxColumn
                With colonnaTextBox_CODICE
                    .HeaderText = "Codice"
                    .DataPropertyName = "CODICE"
                    .Name = "CODICE"
                    .Width = 100
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = "" 'FORMATTAZIONE Dati
                    .ReadOnly = True
                    .ValueType = GetType(String)
                End With


                Dim colonnaTextbox_Denominazione As New DataGridViewTextBoxColumn
                With colonnaTextbox_Denominazione
                    .HeaderText = "Denominazione"
                    .DataPropertyName = "DENOMINAZIONE"
                    .Name = "DENOMINAZIONE"
                    .Width = 225
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = "" 'FORMATTAZIONE Dati
                    .ReadOnly = True
                    .ValueType = GetType(String)
                End With

                Dim colonnaTextbox_LOTTO As New DataGridViewTextBoxColumn
                With colonnaTextbox_LOTTO
                    .HeaderText = "Lotto"
                    .DataPropertyName = "LOTTO"
                    .Name = "LOTTO"
                    .Width = 50
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = "" 'FORMATTAZIONE Dati
                    .ReadOnly = True
                    .ValueType = GetType(String)
                End With

                Dim colonnaTextbox_SCADENZA As New DataGridViewTextBoxColumn
                With colonnaTextbox_SCADENZA
                    .HeaderText = "Scadenza"
                    .DataPropertyName = "SCADENZA"
                    .Name = "SCADENZA"
                    .Width = 100
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = "" 'FORMATTAZIONE Dati
                    .ReadOnly = True
                    .ValueType = GetType(String)
                End With

                ' This column is headed "Giacenza" but is bound to the NOTE field of the result,
                ' and its Name is NOTE, so code that reads it by name must use "NOTE".
                Dim colonnaTextbox_GIACENZA As New DataGridViewTextBoxColumn
                With colonnaTextbox_GIACENZA
                    .Visible = True
                    .HeaderText = "Giacenza"
                    .DataPropertyName = "NOTE"
                    .Name = "NOTE"
                    .Width = 150
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = "" 'FORMATTAZIONE Dati
                    .ReadOnly = True
                    .ValueType = GetType(String)
                End With


                ' UseColumnTextForButtonValue makes every cell show " Anagrafica " whatever the
                ' data holds. The handlers recognise the column by its type or by the
                ' DataPropertyName "btnAnagrafica".
                Dim colonnaButton_Anagrafica As New DataGridViewButtonColumn
                With colonnaButton_Anagrafica
                    .HeaderText = ""
                    .Text = " Anagrafica "
                    .DataPropertyName = "btnAnagrafica"
                    .Name = "btnAnagrafica"
                    .UseColumnTextForButtonValue = True
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    .FlatStyle = FlatStyle.Standard
                    .CellTemplate.Style.BackColor = Color.Honeydew
                End With

                ' Hidden, but the key and click handlers read the product code from it by name, so
                ' it must stay in the grid with this Name.
                Dim colonnaINTERNO As New DataGridViewTextBoxColumn
                With colonnaINTERNO
                    .HeaderText = ""
                    .DataPropertyName = "CODINTERNO"
                    .Name = "CODINTERNO"
                    .Width = .MinimumWidth
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = "" 'FORMATTAZIONE Dati
                    .ReadOnly = True
                    .ValueType = GetType(String)
                    .Visible = False
                End With



                ' The order of these Add calls is the order the columns appear in, left to right.
                _dgw_elenco.Columns.Add(colonnaTextBox_CODICE)
                _dgw_elenco.Columns.Add(colonnaTextbox_Denominazione)
                _dgw_elenco.Columns.Add(colonnaTextbox_LOTTO)
                _dgw_elenco.Columns.Add(colonnaTextbox_SCADENZA)
                _dgw_elenco.Columns.Add(colonnaTextbox_GIACENZA)

                _dgw_elenco.Columns.Add(colonnaButton_Anagrafica)
                _dgw_elenco.Columns.Add(colonnaINTERNO)

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Rows are cleared before the query, so after a failed query the grid is left empty rather
    ''' than showing the old range. Errors are reported here and not rethrown. The connection is
    ''' released in Finally on every path.
    ''' </summary>
    Private Sub riempigriglia()
        Dim CONN As New SqlConnection
        _TABELLA.Rows.Clear()
        Try
            Try
                CONN.ConnectionString = CNS()
                CONN.Open()
                ' PARS(1) declares two elements, indexes 0 and 1, one for each date bound.
                Dim PARS(1) As SqlParameter
                PARS(0) = GetPar__IN("@DALLA", _dtp_dallaData.Value, SqlDbType.SmallDateTime)
                PARS(1) = GetPar__IN("@ALLA", _dtp_allaData.Value, SqlDbType.SmallDateTime)
                FillDataTableBySPInTransazione(CONN, Nothing, "SP_SELECT_LOTTOSCADENZA_LISTA", PARS, _TABELLA)
                ' Setting DataSource to Nothing and then back to the same table makes the grid
                ' rebind and redraw the refilled rows.
                _dgw_elenco.DataSource = Nothing : _dgw_elenco.DataSource = _TABELLA
            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))

            End Try
        Finally
            KillConn(CONN)
        End Try

    End Sub
    ''' <summary>
    ''' The payload is the article code returned by returnArtSingolo. It is an empty string when
    ''' that lookup failed.
    ''' </summary>
    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String)
    ''' <summary>
    ''' Both pickers share this handler, so each change in either date reruns the full query.
    ''' Changing both dates runs it twice.
    ''' </summary>
    Private Sub _dtp_Data_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            riempigriglia()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))
        End Try
    End Sub
    Private Sub _dgw_elenco_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _dgw_elenco.KeyDown
        Dim dgv As DataGridView = Nothing
        Try
            dgv = DirectCast(sender, DataGridView)
            ' KeyData is compared with Keys.Enter exactly, so Enter combined with Shift, Ctrl or
            ' Alt does not match.
            If e.KeyData = Keys.Enter Then

                ' With no current cell this line throws, and the error is reported by the Catch
                ' below.
                If dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName = "btnAnagrafica" Then

                    ' This stops the grid from handling Enter itself, which would move the current
                    ' cell down, so the row read next is still the one that was chosen.
                    e.SuppressKeyPress = True
                    RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(returnArtSingolo(dgv.Item("CODINTERNO", dgv.CurrentCell.RowIndex).Value))

                End If
                ' The reload runs on every plain Enter, whichever column has focus, not only after
                ' the event was raised.
                riempigriglia()
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    Private Sub _dgw_elenco_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgw_elenco.CellContentClick
        Dim dgv As DataGridView = Nothing
        Try
            dgv = DirectCast(sender, DataGridView)
            ' A RowIndex of -1 is the header row, which is excluded. The code is read from
            ' CurrentCell's row, not from e.RowIndex.
            If TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And e.RowIndex <> -1 Then
                RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(returnArtSingolo(dgv.Item("CODINTERNO", dgv.CurrentCell.RowIndex).Value))

            End If
            ' The reload follows every content click, in any column, whether or not the event was
            ' raised.
            riempigriglia()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns the article code for a product code. Codes whose first two characters are "1A" are
    ''' returned unchanged without touching the database, for example "1A0042" gives "1A0042". Any
    ''' other code is passed to SP_NEW_ORDINI_RETURN_ART_FROM_CONF and the value of its output
    ''' parameter is returned. On any error it returns "" after reporting it.
    ''' </summary>
    Private Function returnArtSingolo(ByVal codprodotto As String) As String
        returnArtSingolo = codprodotto
        Dim CONN As New SqlConnection
        Try
            If Strings.Left(returnArtSingolo, 2) = "1A" Then
                ' Leaving here still runs the Finally block. KillConn then receives a connection
                ' that was never opened.
                Exit Function
            Else
                CONN.ConnectionString = CNS()
                CONN.Open()
                Dim PAR(1) As SqlClient.SqlParameter
                PAR(0) = GetPar__IN("@codConfezione", codprodotto, SqlDbType.NChar, 16)
                ' This output parameter, declared as NChar of length 16, receives the result that
                ' is read back from PAR(1) after the call.
                PAR(1) = GetPar_OUT("@codArticolo", "", SqlDbType.NChar, 16)

                EseguiSPInTransazione(CONN, Nothing, "SP_NEW_ORDINI_RETURN_ART_FROM_CONF", PAR, 0)
                returnArtSingolo = PAR(1).Value
            End If
        Catch ex As Exception
            returnArtSingolo = ""
            Msg.Err(TraceErr(ex, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))
        Finally
            KillConn(CONN)
        End Try
        Exit Function
    End Function
#End Region

    Private Sub _bn_stampa_Elenco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_stampa_Elenco.Click
        Try
            generazioneReportElencoOrdine()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", MSGPREFX & NOMEFORM, _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Queries the database again through GetDati instead of using _TABELLA, so the report shows
    ''' the data as it is at print time for the current dates. If no rows come back it exits without
    ''' any message or viewer. Errors are rethrown to the print button's handler, which reports
    ''' them.
    ''' </summary>
    Private Sub generazioneReportElencoOrdine()
        Dim reportViewer As NuovaReportViewer
        Dim params As _Strutture.ParametroReport()
        Dim pathRpt As String
        Dim ds As DataSet
        Try

            ds = New DataSet("NEW_REPORT")
            ds.Tables.Add(GetDati())
            ' Controllo se il dataset è vuoto.
            If ds.Tables("RPT_LOTTI_SCADENZE").Rows.Count = 0 Then
                Exit Sub
            End If
            ' ReDim params(2) creates three entries: the owner name and the two dates. The dates
            ' are converted with ToString in the current culture's format.
            ReDim params(2)
            params(0).NomeCampo = "nomeRagioneSociale"
            params(0).Valore = AppParameters.Proprietario
            params(1).NomeCampo = "dataInizioVendita"
            params(1).Valore = _dtp_dallaData.Value.ToString
            params(2).NomeCampo = "dataFineVendita"
            params(2).Valore = _dtp_allaData.Value.ToString


            reportViewer = New NuovaReportViewer()
            ' The template is read from the install's Reports\Templates folder.
            pathRpt = AppParameters.Path & "\Reports\Templates\ReportTemplates\LOTTI_SCADENZE.rpt"
            reportViewer.VisualizzaReport(pathRpt, params, ds, "")
            ' The viewer is modal, so Dispose runs only after the user closes it.
            reportViewer.ShowDialog(Me)
            reportViewer.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same stored procedure with the same two date bounds as riempigriglia, but into a
    ''' new table named for the report. Errors are rethrown to the caller instead of being reported
    ''' here. The connection is released in Finally whether or not the query succeeds.
    ''' </summary>
    Private Function GetDati() As DataTable
        Dim CONN As New SqlConnection
        Dim pars() As SqlParameter
        Dim returnTable As New DataTable("RPT_LOTTI_SCADENZE")

        Try

            CONN.ConnectionString = CNS()
            CONN.Open()
            ReDim pars(1) : pars(0) = GestioneDB.GetPar__IN("@DALLA", _dtp_dallaData.Value, SqlDbType.SmallDateTime)
            pars(1) = GestioneDB.GetPar__IN("@ALLA", _dtp_allaData.Value, SqlDbType.SmallDateTime)
            FillDataTableBySPInTransazione(CONN, Nothing, "SP_SELECT_LOTTOSCADENZA_LISTA", pars, returnTable)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(CONN)
        End Try
        Return returnTable
    End Function

End Class
