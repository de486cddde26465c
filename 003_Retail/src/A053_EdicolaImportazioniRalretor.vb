' Lists the articles from the ralretor archive that were imported on a chosen date, filtered by
' the two category checkboxes, and shows their totals and a printable report. The constructor
' builds the nine grid columns, sizes the form, makes it an MDI child, localises the captions and
' sets the date picker to now. The execute button turns the checkboxes into a filter code and runs
' SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI with that code and the date. It then binds the
' result to the grid and copies the procedure's output totals into the text boxes. The preview
' button runs the same procedure again through GetDatiForReportRalretor and shows the rows in a
' modal report viewer. The preview reuses the filter code stored by the last execute, so execute
' should be clicked first.
Imports System.ComponentModel

Public Class A053_EdicolaImportazioniRalretor

#Region " CONFIGURAZIONE FORM "
    ''' <summary>
    ''' Created at the end of the constructor's sizing step and disposed and cleared in
    ''' Me_FormClosed, so it lives exactly as long as the form is open.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A053_EdicolaImportazioniRalretor"
    Private Const MSGPREFX As String = "0038"

    ''' <summary>
    ''' When this is Nothing the constructor skips setting MdiParent and zeroes both offsets, so the
    ''' form opens as a standalone window.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' The two offsets are added to the global title height and border width given to
    ''' RidimensionamentoForm, shifting the rescaled layout inside the MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ' Variabili per gestire la localizzazione degli Stati
    Private INTESTAZIONE_MESSAGGI As String = Localizzazione._DG("00380501")
    Private RICHIESTA_MESSAGGI As String = Localizzazione._DG("00380502")
    ''' <summary>
    ''' Filter code of the last execute: 1, 2 or 3 once the execute button has been clicked, and 0
    ''' before that; the report preview reads it instead of the checkboxes.
    ''' </summary>
    Private _filtro As Integer = 0

#End Region

#Region " RISORSE DA ESSERNE RISCALATE O MODIFICATE CON LE LOCALIZZAZIONI "

#End Region

#Region " EVENTI ESPOSTI DALLA FORM "
    Public Event onClickBnReport_ralretor(ByVal sender As System.Object, ByVal e As EventArgs)
#End Region


#Region " SUB NEW E INIT DEL FORM "

    ' ******************************************************************************************
    ' *** Costruttore
    ' ******************************************************************************************
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, _
        ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        MyBase.New()

        ' Any failure during setup is reported through Msg.Err and the form is still constructed,
        ' possibly with only some of its controls configured.
        Try
            ' Inizializzazioni Component
            InitializeComponent()

            ' Mi predispongo la griglia che andrà a contenere gli articoli provenienti dall'archivio ralretor
            FormattaGriglia()

            ' Salvo il chiamante
            Me._chiamante = chiamante

            ' Salvo l'old del contenitore MDI
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            ' DIMENSIONI E POSIZIONE
            With Me
                'Form
                .Width = 946
                ' These 946 x 610 values are the same design size passed as the last two arguments
                ' to RidimensionamentoForm, so the rescaler starts from the size set here.
                .Height = 610
                Dim dimensioneFont As Decimal = CDec(8.25)
                ' Keeps the current font family and style but fixes the size at 8.25, so font
                ' scaling always starts from the same base size.
                .Font = New System.Drawing.Font(.Font.FontFamily, dimensioneFont, .Font.Style)
                ' The form is anchored at the top-left corner; the MDI offsets, not this location,
                ' move the content.
                .Location = New Point(0, 0)
                ' Devo bypassare il controllo del parent qui perche' altrimenti viene sballato tutto il ridimensionamento
                If Not IsNothing(Me._contenitoreMDI) Then
                    ' The parent is set here, before the rescaler is built, because the rescaler
                    ' measures the form as it is when it is created.
                    .MdiParent = Me._contenitoreMDI
                Else
                    ' With no container the offsets are discarded, so only the global scaling
                    ' values position the controls.
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If
            End With

            ' Resize e riposizionamento controlli del form
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, _
            1024, 768, _
            _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _
            _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _
            946, 610)

            ' Caricamento immagini
            CaricaImmagini()

            ' Caricamento testi nei controlli
            CaricaTesti()

            ' Caricamento parametri
            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' Refresh dei controlli del form
            Me.Refresh()

            ' imposto la data
            Me._dtp_data_import.Value = Now
            ' The picker already holds the current date and time at this point; that full value,
            ' not only the day, is what both queries send as @data.
            Me._bn_esegui.Focus()

        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ' ******************************************************************************************
    ' *** Caricamento dati griglia
    ' ******************************************************************************************
    Private Sub FormattaGriglia()
        ' Called from the constructor and again after every data load; clearing the columns first
        ' stops repeated calls from duplicating them and removes any columns the grid generated
        ' when its DataSource was set.
        Try
            ' Attributi griglia di visualizzazione
            With Me._dgv_lista
                'Pulizia griglia
                .Columns.Clear()

                ' Rows alternate between silver and light pink so adjacent articles are easy to
                ' tell apart.
                .DefaultCellStyle.BackColor = Color.Silver
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightPink

                .RowHeadersVisible = False
            End With

            ' *** Colonna GIACENZAINIZIALE
            Dim _colonna1 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna1
                .HeaderText = Localizzazione._DG("00380503")
                ' DataPropertyName must match a column name in the result of the stored procedure;
                ' a column with no match stays empty after binding.
                .DataPropertyName = "GIACENZAINIZIALE"
                .Name = "GIACENZAINIZIALE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' An empty format string shows each value with its default string conversion, with
                ' no number or date formatting.
                .CellTemplate.Style.Format = ""
                ' Sorting is disabled on every column, so rows stay in the order the procedure
                ' returns them.
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Colonna GIACENZAATTUALE
            Dim _colonna2 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna2
                .HeaderText = Localizzazione._DG("00380504")
                .DataPropertyName = "GIACENZAATTUALE"
                .Name = "GIACENZAATTUALE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Colonna titolo
            Dim _colonna3 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna3
                .HeaderText = Localizzazione._DG("00380505")
                .DataPropertyName = "titolo"
                .Name = "titolo"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Colonna sottotitolo
            Dim _colonna4 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna4
                .HeaderText = Localizzazione._DG("00380506")
                .DataPropertyName = "sottotitolo"
                .Name = "sottotitolo"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Colonna Barcode
            Dim _colonna5 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna5
                .HeaderText = Localizzazione._DG("00380507")
                .DataPropertyName = "barcode"
                .Name = "barcode"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Colonna barcodeuscita
            Dim _colonna6 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna6
                .HeaderText = Localizzazione._DG("00380508")
                .DataPropertyName = "barcodeuscita"
                .Name = "barcodeuscita"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Colonna Prezzovendita
            Dim _colonna7 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna7
                .HeaderText = Localizzazione._DG("00380509")
                .DataPropertyName = "prezzovendita"
                .Name = "prezzovendita"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Colonna Data pubblicazione
            Dim _colonna8 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna8
                .HeaderText = Localizzazione._DG("00380510")
                .DataPropertyName = "datapubblicazione"
                .Name = "datapubblicazione"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Colonna Permanenza
            Dim _colonna9 As New System.Windows.Forms.DataGridViewTextBoxColumn()
            With _colonna9
                .HeaderText = Localizzazione._DG("00380511")
                .DataPropertyName = "permanenza"
                .Name = "permanenza"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            ' *** Aggiungo tutte le colonne alla griglia
            With Me._dgv_lista
                ' The order of these Add calls sets the left-to-right display order of the nine
                ' columns.
                .Columns.Add(_colonna1)
                .Columns.Add(_colonna2)
                .Columns.Add(_colonna3)
                .Columns.Add(_colonna4)
                .Columns.Add(_colonna5)
                .Columns.Add(_colonna6)
                .Columns.Add(_colonna7)
                .Columns.Add(_colonna8)
                .Columns.Add(_colonna9)
            End With

        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ******************************************************************************************
    ' *** Caricamento immagini
    ' ******************************************************************************************
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ******************************************************************************************
    ' *** Caricamento testi
    ' ******************************************************************************************
    Private Sub CaricaTesti()
        Try
            With Me
                ' The title is prefixed with three spaces before the localised text.
                .Text = "   " & Localizzazione._DG("00380001")
                ._bn_esegui.Text = Localizzazione._DG("00380002")
                ._bnAnteprima.Text = Localizzazione._DG("00380003")
                ._bn_esci.Text = Localizzazione._DG("00380004")
                ._gb_filtri.Text = Localizzazione._DG("00380005")
                ._gb_totali.Text = Localizzazione._DG("00380006")
                ._gb_lista.Text = Localizzazione._DG("00380007")
                ._lbl_data_import.Text = Localizzazione._DG("00380009")
                ._lbl_ntestate.Text = Localizzazione._DG("00380010")
                ._lbl_ncopie.Text = Localizzazione._DG("00380011")
                ._lbl_totalevendite.Text = Localizzazione._DG("00380012")
                ._chk_quotidiani.Text = Localizzazione._DG("00380013")
                ._chk_illustrati.Text = Localizzazione._DG("00380014")
            End With

        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " EVENTI FORM"

    ' ******************************************************************************************
    ' *** Evento chiusura form
    ' ******************************************************************************************
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try

        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ******************************************************************************************
    ' *** Evento chiusura form
    ' ******************************************************************************************
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Releases the rescaler created in the constructor; clearing the field drops the
            ' form's last reference to it before the garbage collection step.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            ' A False result from Clean_GC is turned into an exception so that it is reported
            ' through the same Msg.Err path as other errors.
            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")
        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " FUNZIONI FORM "

#End Region

#Region "FUNZIONI "
    ' ************************************************************************************
    ' *** Annulla
    ' ************************************************************************************
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_esci.Click
        Try
            ' Close raises Closing and then FormClosed, so the rescaler cleanup runs on this path
            ' too.
            Me.Close()
        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ************************************************************************************
    ' *** Carica dati
    ' ************************************************************************************
    Private Sub _bn_esegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_esegui.Click
        ' variabili locali
        Dim da As SqlClient.SqlDataAdapter
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim data As New DataSet
        Dim cn As New SqlClient.SqlConnection

        Try
            ' The wait cursor is reset only at the end of the successful path.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim retVAL As SqlClient.SqlParameter = Nothing
            Dim filtro As Integer = 0

            ' verifico se occorre applicare uno dei filtri sullo stato
            If Me._chk_illustrati.Checked And Me._chk_quotidiani.Checked Then
                ' Mapping: both boxes ticked gives 3, only illustrati gives 2, and every other
                ' case gives 1, so quotidiani alone and no box at all send the same code.
                filtro = 3
            ElseIf Me._chk_illustrati.Checked And Not Me._chk_quotidiani.Checked Then
                filtro = 2
            Else
                filtro = 1
            End If

            ' assegno il filtro ad una globale di modo da passarla al report
            Me._filtro = filtro

            ' Procedo con il caricamento della griglia e dei totali
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection()
            ' The connection string comes from GestioneDB.CNS(0), the same source the report query
            ' uses.
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            ' *** Creo il comand e gli passo la connessione
            Dim _parTotaleTestate As SqlClient.SqlParameter = Nothing
            Dim _parTotaleCopie As SqlClient.SqlParameter = Nothing
            Dim _parTotaleVendite As SqlClient.SqlParameter = Nothing

            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ' @check carries the filter code computed above, and @data carries the picker
                ' value as a SmallDateTime.
                retVAL = OLD_FUNCTION.AddParameter(cmd, "@check", ParameterDirection.Input, filtro, SqlDbType.Int, 0)
                retVAL = OLD_FUNCTION.AddParameter(cmd, "@data", ParameterDirection.Input, Me._dtp_data_import.Value, SqlDbType.SmallDateTime, 0)


                ' aggiungo i parametri di output 
                _parTotaleTestate = OLD_FUNCTION.AddParameter(cmd, "@tot_testate", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                ' Output totals are declared before execution; their values become readable only
                ' after Fill has consumed the result set.
                _parTotaleCopie = OLD_FUNCTION.AddParameter(cmd, "@tot_copie", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                ' This decimal output parameter is built without the command, unlike the two above
                ' that AddParameter receives cmd for, so it must be added explicitly on the next
                ' line.
                _parTotaleVendite = GestioneDB.GetParDecimal_OUT("@tot_vendite", 0, 18, 9, 0)
                .Parameters.Add(_parTotaleVendite)
            End With

            ' Svuoto la tabella se si sta riutilizzando lo stesso dataset
            If data.Tables.Contains("Lista") Then
                data.Tables("Lista").Rows.Clear()
            End If

            ' The adapter wraps the prepared command; since the connection is already open, Fill
            ' leaves it open and the Finally block closes it.
            da = New System.Data.SqlClient.SqlDataAdapter(cmd)
            If Not data.Tables.Contains("Lista") Then
                data.Tables.Add(New DataTable("Lista"))
            End If
            ' Fill writes the procedure's rows into the table named Lista, the table bound to the
            ' grid on the next line.
            da.Fill(data, "Lista")
            ' Rebinding replaces whatever the grid showed before, so each click shows only the
            ' latest query.
            Me._dgv_lista.DataSource = data.Tables("Lista")

            ' Riapplico la formattazione della griglia
            FormattaGriglia()

            ' Ok, mi metto a leggere le proprietà che sono state ritornate dalla store tramite i parametri di output e le metto sui textbox
            Me._txt_ncopie.Text = CStr(_parTotaleCopie.Value)
            ' Read only after Fill, because SQL Server output parameters are filled in once the
            ' result reader has been closed.
            Me._txt_ntestate.Text = CStr(_parTotaleTestate.Value)
            Me._txt_totalevendite.Text = CStr(_parTotaleVendite.Value)
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Runs on both success and failure, so the connection opened above is always released
            ' here.
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ' ************************************************************************************
    ' *** Chiama la stampa
    ' ************************************************************************************
    Private Sub _bnAnteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnteprima.Click
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' *** Inizializzo il reportviewer e gli passo i parametri
            Dim set_dati As New DataSet("SETDATI")
            ' Uses the filter stored by the last execute, not the current checkbox state; for
            ' example, ticking both boxes without clicking execute still sends 0.
            set_dati.Tables.Add(GetDatiForReportRalretor(Me._filtro, Me._dtp_data_import.Value))

            ' assegno la posizione del report
            Dim report As New NuovaReportViewer
            ' The report template is loaded from the Reports\Templates\ReportTemplates folder
            ' under the application path.
            Dim posizione_report As String = AppParameters.Path & "\Reports\Templates\ReportTemplates\ReportLISTA_RALRETOR.rpt"
            Dim sottoreport As String = String.Empty
            ' No second argument and an empty subreport name are passed, so only the main template
            ' and the SETDATI dataset are used.
            report.VisualizzaReport(posizione_report, Nothing, set_dati, sottoreport)
            ' Modal relative to this form; the cursor is restored only after the viewer is closed.
            report.ShowDialog(Me)

            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch excp As Exception
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' ************************************************************************************
    ' *** Query la store di select
    ' ************************************************************************************
    Private Function GetDatiForReportRalretor(ByVal filtro As Integer, ByVal data As Date) As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        ' This name becomes the table's name inside the SETDATI dataset built by the preview
        ' handler.
        Dim talloncini As New DataTable("RPT_LISTARALRETOR")
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Try
            ' Procedo con il caricamento della griglia e dei totali
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection()
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            ' *** Creo il comand e gli passo la connessione
            cmd = cn.CreateCommand
            With cmd
                ' A CommandTimeout of 0 removes the time limit, unlike the grid load, which keeps
                ' the default command timeout.
                .CommandTimeout = 0
                .CommandText = "SP_SELECT_LISTA_ARTICOLI_RALRETOR_IMPORTATI"
                .CommandType = CommandType.StoredProcedure

                Dim _parTotaleTestate As SqlClient.SqlParameter = Nothing
                Dim _parTotaleCopie As SqlClient.SqlParameter = Nothing
                Dim _parTotaleVendite As SqlClient.SqlParameter = Nothing
                Dim retVAL As SqlClient.SqlParameter

                retVAL = OLD_FUNCTION.AddParameter(cmd, "@check", ParameterDirection.Input, filtro, SqlDbType.Int, 0)
                retVAL = OLD_FUNCTION.AddParameter(cmd, "@data", ParameterDirection.Input, Me._dtp_data_import.Value, SqlDbType.SmallDateTime, 0)


                ' aggiungo i parametri di output 
                _parTotaleTestate = OLD_FUNCTION.AddParameter(cmd, "@tot_testate", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                ' The same output parameters as the grid load are declared, so the procedure is
                ' called with an identical parameter list; their values are not read here.
                _parTotaleCopie = OLD_FUNCTION.AddParameter(cmd, "@tot_copie", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                _parTotaleVendite = GestioneDB.GetParDecimal_OUT("@tot_vendite", 0, 18, 9, 0)
                .Parameters.Add(_parTotaleVendite)

            End With

            da = New SqlClient.SqlDataAdapter(cmd)
            ' Fills the table directly over the already open connection; the Finally block closes
            ' it.
            da.Fill(talloncini)
        Catch excp As Exception
            ' After an error the function still returns the table, which may be empty or only
            ' partly filled.
            Msg.Err(TraceErr(excp, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        ' The table is returned in every case, so the caller always gets a DataTable to add to its
        ' dataset.
        Return talloncini
    End Function
#End Region

End Class
