' Shows the stock quantities of one article code and lets the operator correct the single-article
' quantity. The constructor stores the caller, MDI settings, article code, in-confezione flag and
' opening mode. The Load handler then uses that mode to decide which tabs remain and which of
' FillGridConfezioni, FillTxtQta, FillTxtQtaForNewArticle and FillTxtQtaInConf run, and
' UpdateQuantitaTotale sums the two quantity boxes. All stored-procedure calls share the one _conn
' field. _qtaArticolo is the baseline that _bnImposta_Click compares the edited quantity against
' before it writes a correction inside a transaction or hands the value back to the calling
' A030_ArticoliAnagrafica form.
Imports System.Data.SqlClient
Imports System.ComponentModel
Public Class A038_Giacenze
    ' ***************************************************************
    ' OGGETTO: gestione delle giacenze
    ' ***************************************************************

    'form di ridimensionamento
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    'STANDARD dichiarazioni per MDI e ridimensionamento
    Const NOMEFORM = "A038_Giacenze"
    ''' <summary>
    ''' The localization keys used in this form start with these same four digits.
    ''' </summary>
    Const MSGPREFX = "0033"

    ''' <summary>
    ''' Caller and MDI container as received; _chiamante is cast to A030_ArticoliAnagrafica when a
    ''' quantity is confirmed in ArticoloFormInsert mode, so in that mode it must be of that type.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Offsets added to the title height and border width given to RidimensionamentoForm; they are
    ''' forced to zero when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' Article code used by FillGridConfezioni and FillTxtQtaInConf; never Nothing after the
    ''' constructor, since Nothing is turned into an empty string.
    ''' </summary>
    Private _codArticolo As String = ""
    ''' <summary>
    ''' One connection object shared by every query method, so they must run one after another and
    ''' never overlap.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
    ''' <summary>
    ''' Holds the single GIACENZECONFEZIONI table bound to the grid; FillGridConfezioni rebuilds it
    ''' on each call.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Opening mode, fixed by the constructor, that drives tab layout, which quantity source is
    ''' used and what the confirm button does.
    ''' </summary>
    Private _modOpen As _Enumerazioni.ModalityGiacenze

    ''' <summary>
    ''' When False in ArticoloForm or ArticoloFormInsert mode, the confezioni tabs are removed and
    ''' only the single-article quantity is shown.
    ''' </summary>
    Private _isInConf As Boolean
    Private _codeIdTempConf As Integer = 0
    ''' <summary>
    ''' Last quantity loaded from the database or set by the caller; _bnImposta_Click treats it as
    ''' the unchanged value and restores it when the operator declines.
    ''' </summary>
    Private _qtaArticolo As Double

    ''' <summary>
    ''' Guards Giacenze_Load so its body runs once, whether it is fired by the Load event or called
    ''' directly from CodeIdConfezioniTemporanee.
    ''' </summary>
    Private _isInizialized As Boolean

    ''' <summary>
    ''' Any exception during construction is reported through Msg.Err rather than thrown, so the
    ''' caller still gets an instance that may be only partly set up.
    ''' </summary>
    Sub New(ByVal chiamante As Form, _
            ByVal contenitoreMDI As Form, _
            ByVal offsetMDIX As Decimal, _
            ByVal offsetMDIY As Decimal, _
            ByVal codiceArticolo As String, _
            ByVal inConfezione As Boolean, _
            ByVal modeApertura As _Enumerazioni.ModalityGiacenze)

        Try
            '-----------------------------------------------------------------------------------------------------
            ' Richiesto da Progettazione Windows Form.
            InitializeComponent()
            '-----------------------------------------------------------------------------------------------------
            FormattaGriglia()
            '-----------------------------------------------------------------------------------------------------
            '=====================================================================================================
            '' '' MODALITA' MDI & RESPONSIVE
            '=====================================================================================================
            '1. chiamante
            Me._chiamante = chiamante

            '2. impostazione del contenitore MDI
            Me._contenitoreMDI = contenitoreMDI

            '3. impostazione degli offset
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            '4. applicazione dimensionamento
            With Me
                ' 585 x 376 is also the design size passed to RidimensionamentoForm below, so the
                ' rescaler starts from the same base dimensions the form is given here.
                .Width = 585
                .Height = 376
                .Font = New Drawing.Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style) 'SELECT SINGLE VALUE: 8.25 per window XP; 0 per window 7
                .Location = New Drawing.Point(219, 181)
                If _
                Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI parent there is no container chrome to allow for, so the
                    ' offsets add nothing to the rescaler values.
                    ._offsetMDIX = 0.0
                    ._offsetMDIY = 0.0
                End If
            End With
            ' The offsets are added on top of the global title and border sizes; for example, a
            ' title height of 30 with offsetMDIY 20 gives 50. The 1024x768 pair is the reference
            ' screen size.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                           1024, _
                                                           768, _
                                                           _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                           _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                                           _VG_SCALING_bordoHeightFTW, _
                                                           _VG_SCALING_offsetFonts, _
                                                           _VG_SCALING_antisbordo, _
                                                           585, _
                                                           376)
            '=====================================================================================================
            'carico immagini e testi
            Me.CaricaImmagini()
            Me.CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            '-----------------------------------------------------------------------------------------------------
            Me._isInizialized = False
            Me._ds = New DataSet

            '-----------------------------------------------------------------------------------------------------
            Me._tabQuantita.SelectedIndex = 2 'seleziona la tabPage del pagSingoloArticolo
            Me._txtQtaSingolo.Focus()
            Me._txtQtaSingolo.Select()

            '-----------------------------------------------------------------------------------------------------
            If codiceArticolo = Nothing Then
                Me._codArticolo = ""
            Else
                Me._codArticolo = codiceArticolo
            End If

            Me._isInConf = inConfezione
            Me._modOpen = modeApertura
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

#Region " Formattazione e compilazione dei datagrid"
    ''' <summary>
    ''' The grid's column layout is bound by the table name GIACENZECONFEZIONI, so
    ''' FillGridConfezioni must load its data into a table with exactly that name for these styles
    ''' to apply.
    ''' </summary>
    Private Sub FormattaGriglia()
        Try
            '------------------------------------------------------------------------------------------------
            'Tabella dei componenti
            'Questo stile sarà uguale per tutti
            Dim tabella As DataGridTableStyle

            tabella = New DataGridTableStyle
            With tabella
                ' Must equal the DataTable name set in FillGridConfezioni, or the grid falls back
                ' to default columns.
                .MappingName = "GIACENZECONFEZIONI"

                'Setto il Style
                GestioneColoriApplicativo.StileGrigliaGeneralizzato(tabella)

                'Assegno le proprietà relative del datagrid
                Dim CodiceColStyle As New DataGridTextBoxColumn
                With CodiceColStyle
                    ' Width 0 keeps CODICE hidden, but it stays in the table so the MouseDown
                    ' handler can read it.
                    .Width = 0
                    .HeaderText = Localizzazione._DG("00330505")
                    .MappingName = "CODICE"
                    .Alignment = HorizontalAlignment.Left
                    .ReadOnly = True
                End With

                Dim QuantitaColStyle As New DataGridTextBoxColumn
                With QuantitaColStyle
                    .Width = 88
                    .HeaderText = Localizzazione._DG("00330506")
                    .MappingName = "QUANTITA"
                    .Alignment = HorizontalAlignment.Left
                    .ReadOnly = True

                End With

                Dim DescrizioneColStyle As New DataGridTextBoxColumn
                With DescrizioneColStyle
                    .Width = 330
                    .HeaderText = Localizzazione._DG("00330507")
                    .MappingName = "DESCRIZIONE"
                    .Alignment = HorizontalAlignment.Center
                    .ReadOnly = True
                End With

                ' The order of these Add calls sets the column order on screen: hidden CODICE,
                ' then QUANTITA, then DESCRIZIONE.
                .GridColumnStyles.Add(CodiceColStyle)
                .GridColumnStyles.Add(QuantitaColStyle)
                .GridColumnStyles.Add(DescrizioneColStyle)

            End With

            ' Removing earlier styles keeps exactly one style mapped to GIACENZECONFEZIONI if the
            ' method is run more than once.
            If _gridConfezioni.TableStyles.Count > 0 Then _
                _gridConfezioni.TableStyles.Clear()

            _gridConfezioni.TableStyles.Add(tabella)
            '------------------------------------------------------------------------------------------------
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

#End Region


#Region " OPERAZIONI COSTRUTTORE standard"

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me

                ' Leading spaces pad the localized title inside the window caption.
                .Text = "   " & Localizzazione._DG("00330001")

                ._lblCodArticolo.Text = Localizzazione._DG("00330002")
                ._bnSelectArticolo.Text = Localizzazione._DG("00330003")
                ._pagConfezioni.Text = Localizzazione._DG("00330004")
                ._pagInConfezioni.Text = Localizzazione._DG("00330005")
                ._pagArtSingolo.Text = Localizzazione._DG("00330006")
                ._pagTotaleArticoli.Text = Localizzazione._DG("00330007")
                ._lblQtaInConfezioni.Text = Localizzazione._DG("00330008")
                ._lblQtaSingolo.Text = Localizzazione._DG("00330009")
                ._bnImposta.Text = Localizzazione._DG("00330010")
                ._lblQtaTotaleArticoli.Text = Localizzazione._DG("00330011")
            End With
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            'STANDARD: Preparazione alla chisura
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Releases the rescaler created in the constructor; an exception here skips Clean_GC
            ' and is reported instead.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            ' A False result from Clean_GC is turned into an exception so that it reaches the same
            ' error report as other failures.
            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            ' Closing raises FormClosed, which disposes the rescaler.
            Me.Close()
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

#End Region


    Private Sub Giacenze_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            With Me
                ' After the first run, later calls (for example from CodeIdConfezioniTemporanee)
                ' skip all of this, so they change only the stored id.
                If Not Me._isInizialized Then
                    ' ArticoloForm shows the code passed in; General starts blank with no
                    ' temporary confezione id. ArticoloFormInsert leaves the text box as designed.
                    If Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloForm Then
                        '1. si provvede a settare il codice dell'articolo da visualizzare
                        WriteTextValue(._txtCodArticolo, Me._codArticolo.TrimEnd)
                    ElseIf Me._modOpen = _Enumerazioni.ModalityGiacenze.General Then
                        ._txtCodArticolo.Text = ""
                        ._codeIdTempConf = 0
                    End If

                    ' Three outcomes: the single-article layout (not in confezione, ArticoloForm
                    ' or ArticoloFormInsert), the full layout (any other mode except General), or
                    ' General, which loads nothing and only enables article search.
                    If Not Me._isInConf _
                    And (Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloForm _
                        Or Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloFormInsert) Then
                        'important
                        'in this case the form giacenze must be opened with the module with "key limited"

                        '2. TABCONTROL 
                        Me._tabQuantita.TabPages.Remove(._tabQuantita.TabPages.Item("_pagConfezioni"))
                        ' TabPages.Item looks pages up by control name, so these names must match
                        ' the designer's tab page names.
                        Me._tabQuantita.TabPages.Remove(._tabQuantita.TabPages.Item("_pagInConfezioni"))
                        Me._tabQuantita.TabPages.Remove(._tabQuantita.TabPages.Item("_pagTotaleArticoli"))

                        ' ArticoloForm reads the stored quantity from the database;
                        ' ArticoloFormInsert shows the value the caller put in QuantitaArticolo,
                        ' which must therefore be set before the form loads.
                        If Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloForm Then
                            '3. si provvede a visualizzare la quantità per l'articolo singolo
                            Me.FillTxtQta()
                        ElseIf Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloFormInsert Then
                            Me.FillTxtQtaForNewArticle(Me._qtaArticolo)
                        End If
                    ElseIf Me._modOpen <> _Enumerazioni.ModalityGiacenze.General Then
                        'in this case the form giacenze must be open for the module with "key full"

                        Me.FillGridConfezioni()
                        ' In the full layout the grid is filled first and the two quantity boxes
                        ' next, so UpdateQuantitaTotale adds up values that have just been loaded.
                        If Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloForm Then
                            Me.FillTxtQta()
                        ElseIf Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloFormInsert Then
                            Me.FillTxtQtaForNewArticle(Me._qtaArticolo)
                        End If
                        Me.FillTxtQtaInConf()
                        Me.UpdateQuantitaTotale()
                    Else
                        ' In General mode nothing is loaded until an article is chosen through the
                        ' search button.
                        ._bnSelectArticolo.Enabled = True
                    End If

                    ' Set even if a fill above failed, because each fill reports its own errors,
                    ' so Load is not retried.
                    Me._isInizialized = True
                End If
            End With
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Sub FillGridConfezioni()
        Dim mycmd As SqlCommand = Nothing
        Try

            ' Dropping and re-adding the table clears earlier rows, so repeated calls show only
            ' the current article's confezioni.
            _ds.Tables.Clear()
            _ds.Tables.Add(New DataTable("GIACENZECONFEZIONI"))
            If IsNothing(Me._conn) Then Me._conn = New SqlConnection
            ' SqlConnection.Open throws on an open connection. Every method that opens _conn
            ' therefore passes it to GestioneDB.KillConn in Finally before another method can open it
            ' again.
            _conn.ConnectionString = GestioneDB.CNS(0)

            Me._conn.Open()

            mycmd = Me._conn.CreateCommand
            With mycmd
                .CommandText = "SP_SELECT_CONFEZIONI_QUANTITA"
                .CommandType = CommandType.StoredProcedure
            End With

            'INPUT PARAMETERS
            AddParameter(mycmd, "@codarticolo", ParameterDirection.Input, Me._codArticolo, SqlDbType.NChar, 16)
            ' In General mode Load resets this id to 0 before any fill runs.
            AddParameter(mycmd, "@codeIdTempConf", ParameterDirection.Input, Me._codeIdTempConf, SqlDbType.Int)


            Me._da = New SqlDataAdapter(mycmd)
            ' Rows go into the named table so the GIACENZECONFEZIONI table style applies; columns
            ' the style does not list, such as ISCONFEZIONETEMPORANEA, stay in the data but are
            ' not shown.
            Me._da.Fill(Me._ds, "GIACENZECONFEZIONI")
            Me._gridConfezioni.DataSource = Me._ds.Tables("GIACENZECONFEZIONI")

        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        Finally
            GestioneDB.KillConn(Me._conn)
        End Try
    End Sub

    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If
        ' startObject is late-bound as Object, so any object passed in must have a Focus method.
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Setting this updates the code box and _codArticolo, then reloads only the grid; the quantity
    ''' boxes and total are not refreshed.
    ''' </summary>
    Public WriteOnly Property Articolo() As String
        Set(ByVal value As String)
            Try
                WriteTextValue(Me._txtCodArticolo, value)
                Me._codArticolo = value
                Me.FillGridConfezioni()
            Catch ex As Exception
                Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
                Msg.Err(msgErrore)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Read and write access to the baseline quantity; in ArticoloFormInsert mode it supplies the
    ''' value Load shows in the single-article box.
    ''' </summary>
    Public Property QuantitaArticolo() As Double
        Get
            Try
                Return Me._qtaArticolo
            Catch ex As Exception
                Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
                Msg.Err(msgErrore)
            End Try
        End Get
        Set(ByVal value As Double)
            Try
                Me._qtaArticolo = value
            Catch ex As Exception
                Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
                Msg.Err(msgErrore)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Stores the id and calls Giacenze_Load directly; if Load has already run, the _isInizialized
    ''' guard makes that call do nothing.
    ''' </summary>
    Public WriteOnly Property CodeIdConfezioniTemporanee() As Integer
        Set(ByVal value As Integer)
            Me._codeIdTempConf = value
            Me.Giacenze_Load(Me, New EventArgs)
        End Set
    End Property

    Private Sub FillTxtQtaForNewArticle(ByVal qtaSingolo As Double)
        ' The Double is turned into text with the current culture, for example 12.5 becomes "12.5"
        ' or "12,5".
        Me._txtQtaSingolo.Text = qtaSingolo
    End Sub

    Private Sub FillTxtQta()
        Dim mycmd As SqlCommand = Nothing
        Try
            If IsNothing(Me._conn) Then Me._conn = New SqlConnection
            Me._conn.ConnectionString = GestioneDB.CNS(0)
            Me._conn.Open()

            mycmd = Me._conn.CreateCommand
            With mycmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_SELECTQTA_FROMCODARTICOLO"
            End With

            'INPUT PARAMETERS
            'output parameter handling
            AddParameter(mycmd, "@codarticolo", ParameterDirection.Input, Me._txtCodArticolo.Text, SqlDbType.NChar, 16)
            ' Output parameter filled by the procedure; it is read only after ExecuteNonQuery
            ' returns.
            Dim pQta As SqlParameter = AddParameter(mycmd, "@qta", ParameterDirection.Output, 0, SqlDbType.Float)
            mycmd.ExecuteNonQuery()
            ' A NULL output comes back as DBNull, whose ToString is "", so an article with no
            ' stored quantity shows 0 and gets baseline 0.
            If pQta.Value.ToString.Equals("") Then
                Me._txtQtaSingolo.Text = 0
                Me._qtaArticolo = 0.0
            Else
                WriteTextValue(Me._txtQtaSingolo, pQta.Value)
                ' The loaded value becomes the baseline that _bnImposta_Click compares edits with.
                Me._qtaArticolo = pQta.Value
            End If

        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        Finally
            GestioneDB.KillConn(Me._conn)
        End Try
    End Sub

    Public Sub FillTxtQtaInConf()
        Dim mycmd As SqlCommand = Nothing
        Try
            If IsNothing(Me._conn) Then Me._conn = New SqlConnection
            Me._conn.ConnectionString = GestioneDB.CNS(0)
            Me._conn.Open()
            mycmd = Me._conn.CreateCommand
            With mycmd
                .CommandType = CommandType.StoredProcedure
                If _
                Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloForm _
                Or Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloFormInsert Then
                    ' The two article-form modes use a variant procedure that also takes the
                    ' temporary confezione id; General uses the plain procedure without @codId.
                    .CommandText = "SP_SELECTQTAINCONF_FROMCODARTICOLO_MODEFORMARTICOLI"
                    AddParameter(mycmd, "@codId", ParameterDirection.Input, Me._codeIdTempConf, SqlDbType.Int)
                ElseIf Me._modOpen = _Enumerazioni.ModalityGiacenze.General Then
                    .CommandText = "SP_SELECTQTAINCONF_FROMCODARTICOLO"
                End If
            End With

            'INPUT PARAMETERS
            'output parameter handling
            AddParameter(mycmd, "@codarticolo", ParameterDirection.Input, Me._codArticolo, SqlDbType.NChar, 16)
            ' As in FillTxtQta, a NULL result becomes 0; unlike FillTxtQta, this method does not
            ' change _qtaArticolo.
            Dim pQta As SqlParameter = AddParameter(mycmd, "@qta", ParameterDirection.Output, 0, SqlDbType.Float)
            mycmd.ExecuteNonQuery()
            If pQta.Value.ToString.Equals("") Then
                Me._txtQtaInConfezioni.Text = 0.0
            Else
                WriteTextValue(Me._txtQtaInConfezioni, pQta.Value)
            End If

        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        Finally
            GestioneDB.KillConn(Me._conn)
        End Try
    End Sub

    Private Sub _gridConfezioni_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridConfezioni.MouseDown
        Try
            ' HitTest returns Column -1 for clicks outside any cell, such as headers or empty
            ' space.
            Dim dgMousePosition As DataGrid.HitTestInfo = Me._gridConfezioni.HitTest(e.X, e.Y)
            If dgMousePosition.Column = -1 Then
                Return 'dunque l'utente non ha cliccato in un punto significativo della datagrid
            Else
                Dim row As Integer = dgMousePosition.Row
                ' A type-name check, because the grid is only bound to a DataTable by
                ' FillGridConfezioni; before that, DataSource is not a DataTable.
                If Me._gridConfezioni.DataSource.GetType.ToString = "System.Data.DataTable" Then
                    Dim dt As DataTable = CType(Me._gridConfezioni.DataSource, DataTable)
                    ' Row stays -1 for non-row areas and may point past the data, so only 0
                    ' through numRows-1 open the detail form.
                    Dim numRows As Integer = dt.Rows.Count
                    If row > -1 And _
                    row < numRows Then
                        ' Values are read through DefaultView, so the row index matches the row as
                        ' displayed even after the view is sorted; the result set must include
                        ' ISCONFEZIONETEMPORANEA.
                        Dim frmConfezioni As New A028_ConfezioniQuantita(Me, Nothing, _
                                                                         0, 0, _
                                                                         CStr(dt.DefaultView(row).Item("CODICE")), _
                                                                         CDbl(dt.DefaultView(row).Item("QUANTITA")), _
                                                                         CBool(dt.DefaultView(row).Item("ISCONFEZIONETEMPORANEA")))
                        ' Shown modally with this form as owner; the grid is not refreshed here
                        ' after the dialog closes.
                        frmConfezioni.ShowDialog(Me)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Private Sub _gridConfezioni_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridConfezioni.MouseUp
        Dim hti As DataGrid.HitTestInfo
        Dim i As Integer
        Try
            hti = Me._gridConfezioni.HitTest(e.X, e.Y)
            'if the left mouse button is pressed down in the row header cell
            If e.Button = MouseButtons.Left And hti.Type = DataGrid.HitTestType.RowHeader Then
                'loop through all the rows to deselect any selected rows
                For i = 0 To Me._gridConfezioni.BindingContext(Me._gridConfezioni.DataSource, Me._gridConfezioni.DataMember).Count
                    ' Earlier selections are cleared first, so only the clicked row stays
                    ' highlighted.
                    Me._gridConfezioni.UnSelect(i)
                Next
                ' Setting CurrentRowIndex moves the binding position to the row before it is
                ' selected.
                Me._gridConfezioni.CurrentRowIndex = hti.Row
                Me._gridConfezioni.Select(hti.Row)
            End If
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Public Sub UpdateQuantitaTotale()
        Try
            ' Empty boxes are set to 0 so they count as zero and show 0 to the user.
            If Me._txtQtaSingolo.Text = "" Then Me._txtQtaSingolo.Text = 0
            Dim QtaSingolo, QtaInConf, QtaTotale As Decimal
            QtaSingolo = CType(IIf(IsNumeric(Me._txtQtaSingolo.Text), Decimal.Parse(Me._txtQtaSingolo.Text), 0), Decimal)
            If Me._txtQtaInConfezioni.Text = "" Then Me._txtQtaInConfezioni.Text = 0
            QtaInConf = CType(IIf(IsNumeric(Me._txtQtaInConfezioni.Text), Decimal.Parse(Me._txtQtaInConfezioni.Text), 0), Decimal)
            ' Decimal sum, for example 4 single plus 6 in confezione gives 10, which is written to
            ' the total box.
            QtaTotale = QtaSingolo + QtaInConf
            WriteTextValue(Me._txtQtaTotaleArticoli, QtaTotale.ToString)
        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Private Sub _bnSelectArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSelectArticolo.Click
        Try
            ' This form is passed as caller; nothing is read back from frmRicerca after the dialog
            ' closes.
            Dim frmRicerca As New Z010_RicercaGeneralizzata(Me, _
                                                            Nothing, _
                                                            0, _
                                                            0, _
                                                            "ARTICOLI", _
                                                            _Enumerazioni.ValueCallerToReturned.Articolo, _
                                                            _Enumerazioni.ModalityQuery.GiacenzeForm, _
                                                            "")
            frmRicerca.ShowDialog(Me)

        Catch ex As Exception
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub

    Private Sub _bnImposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnImposta.Click
        'entering in this block only if  the field qtaSingolo was modified, 
        'otherwise no query is executed for this article
        If Not IsNumeric(Me._txtQtaSingolo.Text) Then Exit Sub
        ' Exits quietly when the text is not numeric or equals the baseline, for example baseline
        ' 10 and input "10".
        If CDbl(Me._txtQtaSingolo.Text) <> Me._qtaArticolo Then
            Dim FlagSi As Boolean
            ' The operator must confirm; declining leads to the Else branch, which puts the
            ' baseline back.
            FlagSi = Msg.Question(_DG("88880545") & vbNewLine & _DG("88880546"))

            If FlagSi Then
                Try
                    If IsNothing(Me._conn) Then Me._conn = New SqlConnection
                    Me._conn.ConnectionString = GestioneDB.CNS(0)
                    Me._conn.Open()
                    ' ArticoloForm and General write the correction to the database;
                    ' ArticoloFormInsert only hands the value to the calling form.
                    If Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloForm _
                    Or Me._modOpen = _Enumerazioni.ModalityGiacenze.General Then
                        Dim errCode As Integer = 0
                        Me.AggiornaGiacenzaArticolo(errCode)
                        ' On failure the form stays open with the edited value; Exit Sub inside
                        ' Try still runs Finally, so the connection is closed.
                        If errCode <> 0 Then Exit Sub
                    ElseIf Me._modOpen = _Enumerazioni.ModalityGiacenze.ArticoloFormInsert Then
                        ' DirectCast throws unless the caller is an A030_ArticoliAnagrafica; the
                        ' Catch below reports that, and the form stays open.
                        DirectCast(Me._chiamante, A030_ArticoliAnagrafica).QuantitaSingoli = CDbl(Me._txtQtaSingolo.Text)
                        Me.UpdateQuantitaTotale()
                    End If
                    ' Reached only after a successful update or hand-back; the Finally then closes
                    ' the connection.
                    Me.Close()
                Catch ex As Exception
                    Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
                    Msg.Err(msgErrore)
                Finally
                    GestioneDB.KillConn(Me._conn)
                End Try
            Else
                ' For example, baseline 10 and typed 12 declined puts 10 back in the box.
                Me._txtQtaSingolo.Text = Me._qtaArticolo
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requires _conn already open, as _bnImposta_Click ensures. BeginTransaction runs before the
    ''' Try, so its exception goes to the caller's Catch without setting errCode.
    ''' </summary>
    Private Sub AggiornaGiacenzaArticolo(ByRef errCode As Integer)
        Dim mycmd As SqlCommand = Nothing

        Dim t As SqlTransaction
        ' Every command in this method must take this transaction, because SqlClient refuses to
        ' run a command on a connection with a pending transaction unless the command is enlisted.
        t = Me._conn.BeginTransaction(IsolationLevel.ReadUncommitted)

        Try

            '.si effettua l'aggiornamento della giacenza tramite allineamento della sola quantita totale di giacenza
            'di un deposito direttamente sulla tabella giacenzaprodotti invocando lo SP SP_GIACENZEPRODOTTI_UPDATE_SINGLE_DEPOSIT
            '.si effettua la SP di allineamento
            mycmd = Me._conn.CreateCommand
            With mycmd
                .Transaction = t
                .CommandText = "SP_REV_GIACENZE_PRODOTTI_STORICO_INSERT_FROM_GIACENZE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' The company key is upper-cased and sent as NChar(3); operator and article codes go
            ' as NChar(16).
            AddParameter(mycmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, _
                         SqlDbType.NChar, 3)
            AddParameter(mycmd, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, _
                         SqlDbType.NChar, 16)
            AddParameter(mycmd, "@codprodotto", ParameterDirection.Input, Me._txtCodArticolo.Text, _
                         SqlDbType.NChar, 16)
            AddParameter(mycmd, "@confezione", ParameterDirection.Input, 0, _
                         SqlDbType.Bit)
            ' Sends the full value typed in the single-article box, not its difference from the
            ' baseline; @rettifica is set to 1 and @confezione to 0.
            AddParameter(mycmd, "@variazione", ParameterDirection.Input, Double.Parse(Me._txtQtaSingolo.Text), _
                         SqlDbType.Float)
            AddParameter(mycmd, "@variazionesfuso", ParameterDirection.Input, 0, _
                         SqlDbType.Float)
            AddParameter(mycmd, "@tipooperazione", ParameterDirection.Input, _Enumerazioni.TOperaz.GiacRetti, SqlDbType.Int)
            ' SmallDateTime keeps minute precision, so the seconds of Now are not stored.
            AddParameter(mycmd, "@dataoperazione", ParameterDirection.Input, Now, SqlDbType.SmallDateTime)
            AddParameter(mycmd, "@isralretor", ParameterDirection.Input, 0, SqlDbType.Bit)
            AddParameter(mycmd, "@rettifica", ParameterDirection.Input, 1, SqlDbType.Bit)
            mycmd.ExecuteNonQuery()

            ' Runs before Commit. On an exception from the procedure, both this and Commit are
            ' skipped and errCode is set to -1.
            Me.UpdateQuantitaTotale()
            t.Commit()

        Catch ex As Exception
            ' -1 tells _bnImposta_Click to keep the form open; no Commit is issued in this path.
            errCode = -1
            Dim msgErrore As String = GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Msg.Err(msgErrore)
        End Try
    End Sub


End Class
