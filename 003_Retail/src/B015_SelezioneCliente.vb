' Lets the user pick a customer from a grid that is refilled by a stored procedure whenever the
' search text, the name radio button or the ordering check box changes, and passes the choice back
' to the calling form. The caller's runtime type name chooses which of its members receive the
' code, so every handled caller has its own branch. A short click on a row returns the customer. A
' press held until the `_autoScatto` timer ticks runs the long-press branch instead, and
' `_inibisciMouseUp` stops the later mouse-up from also counting as a click. When a search finds
' nothing and the text is a valid 11-digit VAT number or a 16-character fiscal code, the form
' offers to create that customer first.
Imports System.Data.SqlClient
Imports _MsgBox

Public Class B015_SelezioneCliente

#Region " Dichiarazioni "
    Private Const NOMEFORM As String = "B015_SelezioneCliente"                              'prende il nome della form al momento della creazione della classe: può essere utilizzato come codice-form per gestire il new style di scaling 
    Private Const MSGPREFX As String = "0905"                                           'prefisso di 4 cifre assegnato a questa form

#Region " Indispensabili "
    ''' <summary>
    ''' Created in the constructor after the form size is set, and disposed in Me_FormClosed, which
    ''' assumes it is still set.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Its runtime type name, such as "Retail.A012_Scontrino", is compared as a string in
    ''' HandGridClienti, ClickSuGriglia and _btnClienteGenerico_Click to choose the callback. Types
    ''' not listed get an informational message and no value.
    ''' </summary>
    Public _chiamante As Object = Nothing

    ''' <summary>
    ''' Added to the title height and border width passed to the rescaler. Both offsets are forced
    ''' to 0 when no MDI container is given.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
#End Region

#Region " Di modulo "
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    ''' <summary>
    ''' Built once, on the first HandGridClienti call. After that FillGridClienti clears and refills
    ''' the same instance, and it stays the grid's data source for the life of the form.
    ''' </summary>
    Private _tbClienti As DataTable = Nothing
    ''' <summary>
    ''' Written only in the new-customer branches of HandGridClienti, where it takes the first row's
    ''' code after the refill. If the refill returns no rows, it keeps its earlier value, which
    ''' starts as "".
    ''' </summary>
    Private _codCliente As String = ""
    Private _iCount As Integer = 0
    ''' <summary>
    ''' Row under the pointer at mouse-down, taken from the grid hit test. The hit test gives -1
    ''' outside any row, and ClickSuGriglia acts only on values from 0 to the row count minus 1.
    ''' </summary>
    Private _rigaCliccata As Integer = -1
    ''' <summary>
    ''' Set to True by the timer tick so that the mouse-up ending a long press does not also run the
    ''' short-click path. Each new mouse-down resets it to False.
    ''' </summary>
    Private _inibisciMouseUp As Boolean = False

    ''' <summary>
    ''' Kept only while the keyboard dialog is open. This lets HandGridClienti, if it runs during
    ''' that time, hide and close the keyboard before asking to create a customer.
    ''' </summary>
    Private _frmTastieraCLI As V014_CommonKeyboard = Nothing
#End Region

#End Region

    ''' <summary>
    ''' Order matters here. InitializeComponent must create the controls before FormattaGriglia
    ''' styles the grid. The direct HandGridClienti call builds the table and loads an unfiltered
    ''' first page. Setting the initial text afterwards raises TextChanged, which searches again
    ''' with that filter.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal ricercaPerPIVA As Boolean, Optional ByVal valoreIniziale As String = "")
        ' Chiamata richiesta da Progettazione Windows Form.
        MyBase.New()

        Try

            '----------------------------------------------------
            ' inizializza componenti
            '----------------------------------------------------
            InitializeComponent()

            ' The table style is bound through its mapping name "CLIENTI", which matches the name
            ' given to the DataTable that HandGridClienti creates later. The style can therefore
            ' be added before the table exists.
            FormattaGriglia()
            '----------------------------------------------------

            ' aggiunge le informazioni di contesto
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' setta come dimensioni del form, quelle in pixel nella modalità grafica in cui è disegnato
            With Me
                .Width = 759
                .Height = 639

                '----------------------------------------------------
                ' set proprietà grafiche di base
                '----------------------------------------------------
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New System.Drawing.Point(132, 64)
                ' With a container the form becomes an MDI child. Without one, the offsets are
                ' zeroed so the rescaler applies no MDI correction.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' MESSO OFFSET ZERO
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
                '----------------------------------------------------
            End With        'form

            ' The reference resolution is 1024x768, and the last two arguments repeat the 759x639
            ' size set above. This call therefore has to come after those assignments.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 759, 639) '--> PER CLASSE vb normale

            '----------------------------------------------------
            ' inizializza immagini e tipi di ordinamento
            '----------------------------------------------------
            CaricaImmagini()
            Me.CaricaTesti()
            If _VG_errMode = 144 Then

            End If
            '----------------------------------------------------
            _btnOrdinativiClienti.Visible = _VG_ZALVONOR_MODE_Enable

            _ds = New DataSet()
            ' Nothing is passed for sender and event args because HandGridClienti reads neither of
            ' them.
            HandGridClienti(Nothing, Nothing)

            If ricercaPerPIVA Then
                _rdbPIVA.Checked = True
            End If

            ' The value is trimmed before both the test and the assignment, so a value of only
            ' spaces changes nothing. The assignment fires TextChanged and therefore a filtered
            ' search. SendKeys then sends END to the focused control, which HandGridClienti has
            ' just set to the search box, putting the caret after the text.
            If valoreIniziale.Trim <> "" Then
                _txtRicercaCliente.Text = valoreIniziale.Trim
                SendKeys.Send("{END}")
            End If

        Catch ex As Exception
            ' The same pattern is used in every method: exceptions are shown through Msg.Err and
            ' not rethrown. A failure part way through the constructor therefore still leaves a
            ' usable form.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#Region " Gestione form "
    ''' <summary>
    ''' The DataGrid shows a column style only when its MappingName matches a column name in the
    ''' bound table. The headers come from _DG keys, except the code and fiscal-code headers, which
    ''' are fixed text.
    ''' </summary>
    Private Sub FormattaGriglia()
        Try

            '-------------------------------------
            ' formatta griglia
            '-------------------------------------
            Dim STGL_Lst_Clienti As New DataGridTableStyle

            With STGL_Lst_Clienti
                .MappingName = "CLIENTI"

                Call GestioneColoriApplicativo.StileGrigliaGeneralizzato(STGL_Lst_Clienti)

                .PreferredRowHeight = 30
            End With

            '-------------------------------------
            ' COLONNA CODCLIENTE
            '-------------------------------------
            Dim TCST_Lst_Clienti_CODCLIENTE As New DataGridTextBoxColumn

            With TCST_Lst_Clienti_CODCLIENTE
                ' A width of 0 hides the customer code while it stays in each row, where
                ' ClickSuGriglia reads it.
                .Width = 0
                .HeaderText = "CODICE"
                .MappingName = "CODCLIENTE"
                .ReadOnly = True
            End With
            STGL_Lst_Clienti.GridColumnStyles.Add(TCST_Lst_Clienti_CODCLIENTE)

            '-------------------------------------
            ' COLONNA Denominazione 
            '-------------------------------------
            Dim TCST_Lst_Clienti_Denominazione As New DataGridTextBoxColumn

            With TCST_Lst_Clienti_Denominazione
                .Width = 250
                .HeaderText = _DG("09050643") '"DENOMINAZIONE"
                .MappingName = "DENOMINAZIONE"
                .ReadOnly = True
            End With
            STGL_Lst_Clienti.GridColumnStyles.Add(TCST_Lst_Clienti_Denominazione)

            '-------------------------------------
            ' COLONNA Piva 
            '-------------------------------------
            Dim TCST_Lst_Clienti_Piva As New DataGridTextBoxColumn

            With TCST_Lst_Clienti_Piva
                .Width = 130
                .HeaderText = _DG("09050642") '"PARTITA IVA"
                .MappingName = "PIVA"
                .ReadOnly = True
            End With
            STGL_Lst_Clienti.GridColumnStyles.Add(TCST_Lst_Clienti_Piva)


            '-------------------------------------
            ' COLONNA Codice Fiscale
            '-------------------------------------
            Dim TCST_Lst_Clienti_CodiceFiscale As New DataGridTextBoxColumn

            With TCST_Lst_Clienti_CodiceFiscale
                .Width = 150
                .HeaderText = "CODICE FISCALE"
                .MappingName = "CODICEFISCALE"
                .ReadOnly = True
            End With
            STGL_Lst_Clienti.GridColumnStyles.Add(TCST_Lst_Clienti_CodiceFiscale)

            '-------------------------------------
            ' COLONNA Nome breve 
            '-------------------------------------
            Dim TCST_Lst_Clienti_NomeBreve As New DataGridTextBoxColumn

            With TCST_Lst_Clienti_NomeBreve
                .Width = 150
                .HeaderText = _DG("09050644") '"NOME BREVE"
                .MappingName = "NOMEBREVE"
                .ReadOnly = True
            End With
            STGL_Lst_Clienti.GridColumnStyles.Add(TCST_Lst_Clienti_NomeBreve)

            '-------------------------------------
            ' chiude formattazione griglia
            '-------------------------------------
            Me._gridClienti.TableStyles.Clear()
            STGL_Lst_Clienti.RowHeadersVisible = False
            Me._gridClienti.TableStyles.Add(STGL_Lst_Clienti)
            _gridClienti.VerticalScrollBarWidthSet(35)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Clean_GC returning False is turned into an exception so that it is reported through the same
    ''' Msg.Err path as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Gestione bottoni "
    ''' <summary>
    ''' Closes without calling back, so the caller's customer data is left as it was.
    ''' </summary>
    Public Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub _btnTastieraPerClienti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnTastieraPerClienti.Click

        Try

            With Me
                ' The keyboard receives the current search text and the search text box itself.
                ' The field is set for the whole ShowDialog call so that HandGridClienti can reach
                ' the keyboard meanwhile.
                ._frmTastieraCLI = New V014_CommonKeyboard(._chiamante, Nothing, 0, 0, ._txtRicercaCliente.Text, "", ._txtRicercaCliente)
                With ._frmTastieraCLI
                    .ShowDialog()
                    .Dispose()
                End With
                ' Reset after Dispose so that HandGridClienti never tries to close a keyboard that
                ' has already been disposed.
                ._frmTastieraCLI = Nothing
                ._txtRicercaCliente.Focus()
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Runs on every search change and also directly from the constructor and _btnAggiungi_Click.
    ''' It makes sure the table exists, refills it, and on an empty result may drive the whole
    ''' create-and-return flow before putting focus back on the search box.
    ''' </summary>
    Private Sub HandGridClienti(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbDenominazione.CheckedChanged, _txtRicercaCliente.TextChanged, _ckbOrdinaPerDataUso.CheckedChanged
        Try

            ' The schema is added only on the first call. Later calls reuse the table, and
            ' FillGridClienti replaces its rows.
            If IsNothing(_tbClienti) Then
                _tbClienti = New DataTable("CLIENTI")
                Dim TBCL_CLIENTI_006_Column_CODCLIENTE As New DataColumn("CODCLIENTE")
                With TBCL_CLIENTI_006_Column_CODCLIENTE
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(TBCL_CLIENTI_006_Column_CODCLIENTE)

                Dim TBCL_CLIENTI_006_Column_PIVA As New DataColumn("PIVA")
                With TBCL_CLIENTI_006_Column_PIVA
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(TBCL_CLIENTI_006_Column_PIVA)

                Dim TBCL_CLIENTI_006_Column_Denominazione As New DataColumn("DENOMINAZIONE")
                With TBCL_CLIENTI_006_Column_Denominazione
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(TBCL_CLIENTI_006_Column_Denominazione)

                Dim TBCL_CLIENTI_006_Column_NomeBreve As New DataColumn("NOME BREVE")
                With TBCL_CLIENTI_006_Column_NomeBreve
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(TBCL_CLIENTI_006_Column_NomeBreve)

                Dim TBCL_CLIENTI_006_Column_CFIS As New DataColumn("CFIS")
                With TBCL_CLIENTI_006_Column_CFIS
                    .DataType = System.Type.GetType("System.String")
                    .ReadOnly = True
                End With
                _tbClienti.Columns.Add(TBCL_CLIENTI_006_Column_CFIS)

                _gridClienti.DataSource = _tbClienti
            End If

            FillGridClienti()

            ' se non ci sono risultati, la pressione di un ENTER digitato provocherà automaticamente la 
            ' apertura del dialogo per il Nuovo cliente
            If _tbClienti.Rows.Count = 0 Then
                ' The VAT case needs all of the following: exactly 11 trimmed characters, the VAT
                ' radio button selected, digits only, and a pass from ControlloPIVAValida. For
                ' example, "12345678901" with the VAT option and no match reaches the question
                ' only if the validity check accepts it. Any 10-character text never does.
                If _txtRicercaCliente.Text.Trim.Length() = 11 And _rdbPIVA.Checked Then
                    If SoloNumeri(_txtRicercaCliente.Text.Trim) Then
                        If ControlloPIVAValida(_txtRicercaCliente.Text.Trim) Then
                            If Not IsNothing(_frmTastieraCLI) Then
                                ' prima chiude la tastiera sovrapposta
                                _frmTastieraCLI.Visible = False
                                _frmTastieraCLI.Close()
                                _frmTastieraCLI = Nothing
                            End If
                            ' If the answer is yes, _btnAggiungi_Click opens the customer form
                            ' with the VAT field prefilled, and it calls HandGridClienti again
                            ' itself when that form closes. The refill below then reads the
                            ' result.
                            If Msg.Question("Inserire un cliente con PIVA " & _txtRicercaCliente.Text.Trim, True) Then
                                ' apre popup cliente per inserimento nuovo
                                Me._btnAggiungi_Click(Nothing, Nothing)
                                Me.FillGridClienti()
                                ' Row 0 is taken as the new customer. The filter is the full VAT
                                ' number just entered, so the matching row is expected first.
                                If _tbClienti.Rows.Count > 0 Then
                                    _codCliente = _tbClienti.Rows(0).Item("CODCLIENTE").ToString
                                End If
                                ' Only a receipt caller receives the new customer. For any other
                                ' caller the form simply closes.
                                Dim tipoChiamante As String = _chiamante.GetType.ToString
                                Select Case tipoChiamante
                                    Case "Retail.A012_Scontrino"
                                        CType(_chiamante, A012_Scontrino).ClienteCambiatoDaFormSelezione(_codCliente)
                                        CType(_chiamante, A012_Scontrino).SetClienteCorrente(_codCliente, True)
                                        CType(_chiamante, A012_Scontrino).REFOCUS(Nothing, Nothing)
                                        ' This form is hidden before the caller's bill-closing
                                        ' handler runs, and closed only after that handler
                                        ' returns.
                                        Me.Visible = False
                                        CType(_chiamante, A012_Scontrino)._btnChiudiConto_Click(Nothing, Nothing)
                                End Select

                                Me.Close()
                            End If
                        End If
                    End If
                ElseIf _txtRicercaCliente.Text.Trim.Length() = 16 And _rdbCFISC.Checked Then
                    If Not IsNothing(_frmTastieraCLI) Then
                        ' prima chiude la tastiera sovrapposta
                        _frmTastieraCLI.Visible = False
                        _frmTastieraCLI.Close()
                        _frmTastieraCLI = Nothing
                    End If
                    If Msg.Question("Inserire un cliente con CFIS " & _txtRicercaCliente.Text.Trim, True) Then
                        ' apre popup cliente per inserimento nuovo
                        Me._btnAggiungi_Click(Nothing, Nothing)
                        Me.FillGridClienti()
                        If _tbClienti.Rows.Count > 0 Then
                            _codCliente = _tbClienti.Rows(0).Item("CODCLIENTE").ToString
                        End If
                        Dim tipoChiamante As String = _chiamante.GetType.ToString
                        Select Case tipoChiamante
                            Case "Retail.A012_Scontrino"
                                CType(_chiamante, A012_Scontrino).ClienteCambiatoDaFormSelezione(_codCliente)
                                CType(_chiamante, A012_Scontrino).SetClienteCorrente(_codCliente, True)
                                CType(_chiamante, A012_Scontrino).REFOCUS(Nothing, Nothing)
                                Me.Visible = False
                                CType(_chiamante, A012_Scontrino)._btnChiudiConto_Click(Nothing, Nothing)
                        End Select

                        Me.Close()
                    End If
                End If
            End If

            ' aggancia focus su ricerca cliente
            _txtRicercaCliente.Focus()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' A new connection is opened on every call, and the Finally block passes it to KillConn even
    ''' when opening or filling fails. On failure the table may keep the rows it had before or be
    ''' left empty.
    ''' </summary>
    Private Sub FillGridClienti()
        Dim conn As SqlConnection = Nothing
        Dim comm As SqlCommand = Nothing

        Try
            ' conn is always Nothing at this point, so a new connection is created each time.
            If IsNothing(conn) Then
                conn = New SqlConnection
            End If

            conn.ConnectionString = CNS
            conn.Open()

            comm = conn.CreateCommand()

            With comm
                .CommandText = "SP_SELECT_CLIENTI_FORSCONTRINO_NEW"
                .CommandType = CommandType.StoredProcedure
            End With
            ' @filtro NVARCHAR(200) = '', 
            AddParameter(comm, "@filtro", ParameterDirection.Input, _txtRicercaCliente.Text, SqlDbType.NVarChar, 200)

            ' @tipoRicerca TINYINT = 0 -- 0: Denominazione    1: Nome breve    2: PIVA    3: CFISC
            Dim tipoRicerca As Byte = 0
            ' Denominazione, value 0, is the fallback when none of the other three radio buttons
            ' is selected. For example, selecting the fiscal-code option sends 3.
            If _rdbNomeBreve.Checked Then
                tipoRicerca = 1
            ElseIf _rdbPIVA.Checked Then
                tipoRicerca = 2
            ElseIf _rdbCFISC.Checked Then
                tipoRicerca = 3
            End If

            AddParameter(comm, "@tipoRicerca", ParameterDirection.Input, tipoRicerca, SqlDbType.TinyInt, 0)
            AddParameter(comm, "@ordinaPerDataUso", ParameterDirection.Input, _ckbOrdinaPerDataUso.Checked, SqlDbType.Bit, 0)

            _da = New SqlDataAdapter(comm)
            ' Rows are cleared first so each search replaces the previous results rather than
            ' adding to them.
            _tbClienti.Rows.Clear()
            _da.Fill(_tbClienti)
            ' Setting the source to Nothing and then back to the same table forces the grid to
            ' rebind and redraw the new rows.
            _gridClienti.DataSource = Nothing : _gridClienti.DataSource = _tbClienti

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' The row is recorded and the timer started. If the timer ticks before the button is released,
    ''' the press counts as long. Otherwise MouseUp stops the timer and handles a short click.
    ''' </summary>
    Private Sub _gridClienti_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridClienti.MouseDown
        Try
            ' Get the hit test information.
            Dim ht As DataGrid.HitTestInfo = _gridClienti.HitTest(e.X, e.Y)
            _rigaCliccata = ht.Row
            _inibisciMouseUp = False
            _autoScatto.Enabled = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The timer still running means the long-press tick has not happened. Stopping it here makes
    ''' sure only one of the two paths runs for each press.
    ''' </summary>
    Private Sub _gridClienti_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridClienti.MouseUp
        Try
            If _inibisciMouseUp Then
                Exit Sub
            End If

            If _autoScatto.Enabled Then
                _autoScatto.Enabled = False

                ClickSuGriglia(False)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    Private Sub _autoScatto_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _autoScatto.Tick
        Try
            ' The flag is set before the call and again after it. This keeps it True for the
            ' pending mouse-up, even though ClickSuGriglia can open modal dialogs and close this
            ' form in between.
            _inibisciMouseUp = True
            _autoScatto.Enabled = False

            ClickSuGriglia(True)
            _inibisciMouseUp = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' longclick changes the behaviour only for the receipt caller, where it opens the customer
    ''' record instead of returning the customer. Every handled branch ends with Me.Close, except
    ''' the split-bill branch when the user declines to update the record.
    ''' </summary>
    Private Sub ClickSuGriglia(ByVal longclick As Boolean)
        Try

            ' The source type is compared by its type name, so only a plain DataTable source is
            ' accepted.
            If _gridClienti.DataSource.GetType().ToString() = "System.Data.DataTable" Then
                Dim tb As DataTable = CType(_gridClienti.DataSource, DataTable)
                Dim rowCount As Integer = tb.Rows.Count
                '
                If _rigaCliccata > -1 And _rigaCliccata < rowCount Then
                    Dim tipoChiamante As String = _chiamante.GetType.ToString
                    Select Case tipoChiamante
                        Case "Retail.A012_Scontrino"
                            ' A short click notifies the receipt caller, sets its current customer
                            ' and refocuses it. A long click hides this form and opens the full
                            ' customer record, loaded through getfullclientebycode. Me.Close still
                            ' runs after that dialog returns.
                            If Not longclick Then
                                CType(_chiamante, A012_Scontrino).ClienteCambiatoDaFormSelezione(tb.Rows(_rigaCliccata).Item("CODCLIENTE"))
                                CType(_chiamante, A012_Scontrino).SetClienteCorrente(tb.Rows(_rigaCliccata).Item("CODCLIENTE"), True)
                                CType(_chiamante, A012_Scontrino).REFOCUS(Nothing, Nothing)
                            Else
                                Me.Visible = False
                                Dim formAnagraficaCliente As A041_Clienti = New A041_Clienti(Me, Nothing, Nothing, Nothing)
                                Dim frmGuest As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General)
                                formAnagraficaCliente.Cliente = frmGuest.getfullclientebycode(tb.Rows(_rigaCliccata).Item("CODCLIENTE"))
                                frmGuest = Nothing
                                formAnagraficaCliente.ShowDialog(Me)
                                formAnagraficaCliente.Dispose()
                            End If
                        Case "Retail.A183_MapTouch_Prenotazioni"
                            ' Reservation and takeaway callers receive both the display name and
                            ' the code. The orders and console callers receive only the code.
                            CType(_chiamante, A183_MapTouch_Prenotazioni).NOME_PRENOTAZIONE = tb.Rows(_rigaCliccata).Item("DENOMINAZIONE")
                            CType(_chiamante, A183_MapTouch_Prenotazioni).CODICE_CLIENTE = tb.Rows(_rigaCliccata).Item("CODCLIENTE")
                        Case "Retail.A184_GestioneAsporto"
                            CType(_chiamante, A184_GestioneAsporto).NOME_PRENOTAZIONE = tb.Rows(_rigaCliccata).Item("DENOMINAZIONE")
                            CType(_chiamante, A184_GestioneAsporto).CODICE_CLIENTE = tb.Rows(_rigaCliccata).Item("CODCLIENTE")
                        Case "Retail.A190_New_Ordini"
                            CType(_chiamante, A190_New_Ordini).CODICE_CLIENTE = tb.Rows(_rigaCliccata).Item("CODCLIENTE")

                        Case "Retail.Z030_SELRILIA_Console"
                            CType(_chiamante, Z030_SELRILIA_Console)._bufferCodiceCliente = tb.Rows(_rigaCliccata).Item("CODCLIENTE")
                        Case "Retail.A025_ContoSuddiviso"
                            ' For the split-bill caller, the customer is first checked for
                            ' e-invoicing data. If it is missing and the user agrees, the record
                            ' opens, and the code is passed back afterwards in any case. If the
                            ' user declines, the method exits with nothing passed back and the
                            ' form still open, so another row can be chosen.
                            If Not ADE_CheckCessionario(tb.Rows(_rigaCliccata).Item("CODCLIENTE")) Then
                                If Msg.Question("Dati mancanti per la fatturazione Elettronica," & vbCrLf & "Si Desidera aggiornare ora l'anagrafica del Cliente?", True) Then
                                    OpenAnaCliente(tb.Rows(_rigaCliccata).Item("CODCLIENTE"))
                                Else
                                    Exit Sub	'--' Puo' inserire un Nuovo conto su Cliente senza Dati per la Fe o Modificare l'Ana Cliente
                                End If
                            End If
                            CType(_chiamante, A025_ContoSuddiviso)._BUFFERCodiceCliente = tb.Rows(_rigaCliccata).Item("CODCLIENTE")
                        Case Else
                            ' An unhandled caller only gets this message, and the form then closes
                            ' without passing anything back.
                            Msg.Info("CHIAMATA NON GESTITA DA: " & _chiamante.GetType.ToString, True)

                    End Select

                    Me.Close()
                End If

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Calls SP_ADE_CHECK_CLIENTE with the code as NChar(16) and returns its output bit. Any
    ''' exception, including a DBNull result that CBool cannot convert, is reported and yields
    ''' False. ClickSuGriglia treats False as missing data. The Using-scoped _conn hides the field
    ''' of the same name.
    ''' </summary>
    Private Function ADE_CheckCessionario(ByVal codcliente As String) As Boolean

        Try
            Using _conn As SqlConnection = New SqlConnection(GestioneDB.CNS)
                _conn.Open()

                Dim PARS_(1) As SqlParameter
                PARS_(0) = GetPar__IN("@cliente", codcliente, SqlDbType.NChar, 16)
                PARS_(1) = GetPar_OUT("@result", False, SqlDbType.Bit, 0)
                EseguiSPInTransazione(_conn, Nothing, "SP_ADE_CHECK_CLIENTE", PARS_)

                Return CBool(PARS_(1).Value)


            End Using
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Fetches the full customer by code through a search form that is never shown, then edits it
    ''' in a modal customer form that is disposed once closed.
    ''' </summary>
    Private Sub OpenAnaCliente(ByVal codcliente As String)
        Try
            Dim formAnagraficaCliente As A041_Clienti = New A041_Clienti(Me, Nothing, Nothing, Nothing)
            Dim frmGuest As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General)
            formAnagraficaCliente.Cliente = frmGuest.getfullclientebycode(codcliente)
            frmGuest = Nothing
            formAnagraficaCliente.ShowDialog(Me)
            formAnagraficaCliente.Dispose()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the generic customer using an empty code, and for the reservation and takeaway
    ''' callers the name "CLIENTE GENERICO". The receipt caller calls SetClienteGenerico instead. A
    ''' Z030 console caller is not listed, so it gets the unhandled-call message.
    ''' </summary>
    Private Sub _btnClienteGenerico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClienteGenerico.Click
        Try
            Dim tipoChiamante As String = _chiamante.GetType.ToString
            Select Case tipoChiamante
                Case "Retail.A012_Scontrino"
                    CType(_chiamante, A012_Scontrino).ClienteCambiatoDaFormSelezione("")
                    CType(_chiamante, A012_Scontrino).SetClienteGenerico(False)
                    CType(_chiamante, A012_Scontrino).REFOCUS(Nothing, Nothing)
                Case "Retail.A183_MapTouch_Prenotazioni"
                    CType(_chiamante, A183_MapTouch_Prenotazioni).NOME_PRENOTAZIONE = "CLIENTE GENERICO"
                    CType(_chiamante, A183_MapTouch_Prenotazioni).CODICE_CLIENTE = ""

                Case "Retail.A184_GestioneAsporto"
                    CType(_chiamante, A184_GestioneAsporto).NOME_PRENOTAZIONE = "CLIENTE GENERICO"
                    CType(_chiamante, A184_GestioneAsporto).CODICE_CLIENTE = ""

                Case "Retail.A190_New_Ordini"
                    CType(_chiamante, A190_New_Ordini).CODICE_CLIENTE = ""

                Case "Retail.A025_ContoSuddiviso"
                    CType(_chiamante, A025_ContoSuddiviso)._BUFFERCodiceCliente = ""
                Case Else
                    Msg.Info("CHIAMATA NON GESTITA DA: " & _chiamante.GetType.ToString, True)

            End Select

            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub


    ''' <summary>
    ''' Opens a new-customer form with the gender, birth-date and profession controls disabled. When
    ''' the form closes, the search runs again so that a newly saved customer appears in the grid.
    ''' </summary>
    Private Sub _btnAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungi.Click

        Try
            Dim formAnagraficaCliente As New A041_Clienti(Me, Nothing, Nothing, Nothing)

            With formAnagraficaCliente
                '----------------------------------------
                '   setta eventuali valori iniziali
                '----------------------------------------
                ._rb_M.Enabled = False
                ._rb_F.Enabled = False
                ._dtpDataDiNascita.Enabled = False
                ._cmb_professione.Enabled = False
                '*****************************************************************
                ' ECCO IL PUNTO IN CUI DEVE SETTARE IL VALORE DA PRELEVARE  
                '*****************************************************************
                If Me._rdbPIVA.Checked Then
                    ._txtIva.Text = Me._txtRicercaCliente.Text.Trim
                ElseIf Me._rdbCFISC.Checked Then
                    ._txtCodFiscale.Text = Me._txtRicercaCliente.Text.Trim
                ElseIf Me._rdbDenominazione.Checked Then
                    ._txtDenominazione.Text = Me._txtRicercaCliente.Text.Trim
                ElseIf Me._rdbNomeBreve.Checked Then
                    ._txtNomeBreve.Text = Me._txtRicercaCliente.Text.Trim
                End If
            End With

            formAnagraficaCliente.ShowDialog(Me)
            formAnagraficaCliente.Dispose()

            ' applica la ricerca
            HandGridClienti(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub



    ''' <summary>
    ''' The orders dialog is modal, and Using disposes it once ShowDialog returns.
    ''' </summary>
    Private Sub _btnOrdinativiClienti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnOrdinativiClienti.Click
        Try
            Using nuoviOrdini As A209_New_OrdiniOnScontrino = New A209_New_OrdiniOnScontrino(Me, Nothing, Nothing, Nothing)
                With nuoviOrdini
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

End Class
