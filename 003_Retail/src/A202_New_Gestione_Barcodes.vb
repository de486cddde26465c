Public Class A202_New_Gestione_Barcodes

#Region " ... dichiarazioni variabili classe ..."
    ''' <summary>
    ''' Built in the constructor with a 1024x768 reference screen and the 706x608 design size. It is
    ''' disposed and released in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A202_New_Gestione_Barcodes"
    Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' When this is Nothing the form runs as a top-level window, and the constructor zeroes both
    ''' MDI offsets before they reach the rescaler.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing

    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Extra horizontal and vertical space added to the title height and border width given to
    ''' RidimensionamentoForm. They are forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Gate checked by _FormClosing. While it is False every close attempt is cancelled, and only
    ''' _bn_esci_Click sets it to True.
    ''' </summary>
    Private _chiudi As Boolean = False

    Private _codFornitore As String = String.Empty

    Private _abilitaMultiFornitori As Boolean = False

    ''' <summary>
    ''' Code of the currently selected product, trimmed of padding. The grid selection handlers and
    ''' returnCodeByEan set it, and a failed barcode lookup resets it to empty. An empty value is
    ''' what blocks single-barcode entry and disables the two group boxes after a scan.
    ''' </summary>
    Public _codiceProdotto As String = String.Empty

    ''' <summary>
    ''' Set from the PREZZO cell only when a product is chosen from a search grid. The barcode
    ''' lookup path leaves it unchanged.
    ''' </summary>
    Public _przAcquisto As Decimal = 0
    Public _codiceProdottoFornitore As String = String.Empty

    ''' <summary>
    ''' Backing tables for the two search grids and the barcode grid. They are bound once in the
    ''' constructor and then only cleared and refilled, so the grids keep pointing at the same
    ''' objects.
    ''' </summary>
    Private TABELLARICERCADESC As DataTable = New DataTable("TABELLARICDESC")
    Private TABELLARICERCACOD As DataTable = New DataTable("TABELLARICCOD")
    Private TABELLAEAN As DataTable = New DataTable("TABELLAEAN")

    Private _eanPresenti As String = String.Empty
    Private _countEanGenerati As Long = 0
#End Region

    ''' <summary>
    ''' Controls must exist before the grids are formatted, so InitializeComponent runs first. The
    ''' offsets are stored and possibly zeroed before the rescaler is created, because the rescaler
    ''' reads them through Me.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            Call Me.InitializeComponent()

            ' The columns are built before any DataSource is assigned, so the bound tables fill
            ' these named columns through their DataPropertyName values.
            Call formattagrigliaRicercaXDescrizione()
            Call formattagrigliaRicercaXCodiceFornitore()
            Call formattagrigliaBARCODES()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                ' These match the 706x608 design size passed as the last two rescaler arguments.
                .Width = 706
                .Height = 608
                ' Only the size changes, to 8.25; the existing font family and style are kept.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)

                ' With a container the form becomes an MDI child of it. Without one the offsets
                ' are cleared, so no extra space is added for a parent window.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI

                Else

                    ._offsetMDIX = 0
                    ._offsetMDIY = 0

                End If
            End With

            ' Title height plus the Y offset and border width plus the X offset come from
            ' Libreria_Impostazioni. The reference resolution and design size let the helper scale
            ' the form and its fonts.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 706, 608)

            Call CaricaImmagini()
            Call CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = 144 Then

            End If

            ' Both search grids stay hidden until a search returns at least one row.
            _dgv_ListaXDescrizione.Visible = False
            _dgv_ListaXCodiceFornitore.Visible = False

            ' Binding here means the later Rows.Clear calls and refills show up in the grids
            ' without rebinding.
            _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
            _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD
            _dgvBarcodes.DataSource = TABELLAEAN

            ' Typing usually starts in the description box, whose KeyUp drives the description
            ' search.
            _txt_descrizione.Focus()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

#Region " ... inizializzazioni..."

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    Private Sub CaricaTesti()
    End Sub

#End Region
#Region " ...eventi oggetto..."

    ''' <summary>
    ''' Cancels the close unless _chiudi is True, so closing from the title bar or the system menu
    ''' has no effect and only the exit button ends the form.
    ''' </summary>
    Private Sub _FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me._chiudi Then e.Cancel = True
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Runs after a close that was allowed. It frees the rescaler, and if F_Application.Clean_GC
    ''' returns False it raises an exception so that the usual error report is shown.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            'chiudo il form di ridimensionamento...
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'pulisco il garbage collector...
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' _chiudi must be set before Close, otherwise _FormClosing cancels the close. Dispose follows
    ''' to release the form's resources.
    ''' </summary>
    Private Sub _bn_esci_Click(sender As Object, e As EventArgs) Handles _bn_esci.Click

        Try

            _chiudi = True
            Me.Close()

            Me.Dispose()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try

    End Sub

    Private Sub _txt_LunghezzaEan_KeyUp(sender As Object, e As KeyEventArgs) Handles _txt_LunghezzaEan.KeyUp
        Try
            If CInt(_txt_LunghezzaEan.Text) > 20 Then
                _txt_LunghezzaEan.Text = 0
                Msg.Info("Lunghezza Max Barcode 20", True)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pads str to exactly lun characters with chr, on the left when insASin is True and on the
    ''' right otherwise. A string that is already lun long comes back as it is. A longer string sets
    ''' raggiuntoLimite to True and returns an empty string. The flag is never set back to False
    ''' here, so the caller must pass in False. Example: "42", lun 5, chr "0" gives "00042" on the
    ''' left or "42000" on the right.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, ByVal insASin As Boolean, ByVal chr As Char, ByRef raggiuntoLimite As Boolean) As String
        Dim riturnStr As String = ""

        Try

            If Len(str) = lun Then
                riturnStr = Mid(str, 1, lun)

            ElseIf Len(str) > lun Then
                'ERRORE
                raggiuntoLimite = True

            Else
                If insASin Then
                    riturnStr = New String(chr, lun - Len(str)) & str

                Else
                    riturnStr = str & New String(chr, lun - Len(str))

                End If

            End If

            Return riturnStr

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Grows the array by one slot and keeps the existing items. The new last slot is Nothing.
    ''' Nothing becomes a one-slot array; three items (UBound 2) are redimensioned to UBound 3,
    ''' giving four slots.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe As String())
        Dim dimensioneRealeMatrice As Integer = 0

        'PRELEVO LA DIMENSIONE REALE DELLA MATRICE...
        If Not IsNothing(matriceStringhe) Then dimensioneRealeMatrice = UBound(matriceStringhe) + 1

        'RIDIMENSIONO LA MATRICE SECONDO LE ESIGENZE (AGGIUNGO UN ELEMENTO RISPETTO ALLA DIMENSIONE REALE)...
        ReDim Preserve matriceStringhe(dimensioneRealeMatrice)
    End Sub

    ''' <summary>
    ''' Returns the index of the first item equal to elementoDaCercare, or -1 when there is no match
    ''' or the array is Nothing. VB string "=" treats Nothing as equal to "", so an empty slot
    ''' matches an empty search string.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe As String(), ByVal elementoDaCercare As String) As Integer
        Dim returnValue As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    returnValue = i
                    Exit For
                End If
            Next
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Builds the eight columns of the supplier-code search grid in a fixed order: CODICEFORNITORE,
    ''' NOMEFORNITORE, PREZZO, DESCRIZIONE, GIACENZA and then three hidden ones. The handlers read
    ''' cells by these names, so renaming a column breaks them. LoadGridRicercaForCode selects
    ''' Cells(2), which is PREZZO in this order.
    ''' </summary>
    Private Sub formattagrigliaRicercaXCodiceFornitore()
        Try
            With _dgv_ListaXCodiceFornitore
                .RowHeadersVisible = False
                ' Removes any designer columns, so the grid holds only the columns added below.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim COL_CODICEFORNITORE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_NOMEFORNITORE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_PREZZO As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_DESCRIZIONE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_GIACENZA As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_ORDGENERALE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_VANTAGGIOSO As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_CODICE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()

            With COL_CODICEFORNITORE
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With COL_NOMEFORNITORE
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With COL_PREZZO
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Double)
            End With

            With COL_DESCRIZIONE
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With COL_GIACENZA
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Double)
            End With

            ' ORDGENERALE, VANTAGGIOSO and CODICE are hidden but still bound. VANTAGGIOSO decides
            ' which prices are highlighted and CODICE supplies the product code when a row is
            ' chosen.
            With COL_ORDGENERALE
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            With COL_VANTAGGIOSO
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            With COL_CODICE
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            _dgv_ListaXCodiceFornitore.Columns.Add(COL_CODICEFORNITORE)
            _dgv_ListaXCodiceFornitore.Columns.Add(COL_NOMEFORNITORE)
            _dgv_ListaXCodiceFornitore.Columns.Add(COL_PREZZO)
            _dgv_ListaXCodiceFornitore.Columns.Add(COL_DESCRIZIONE)
            _dgv_ListaXCodiceFornitore.Columns.Add(COL_GIACENZA)
            _dgv_ListaXCodiceFornitore.Columns.Add(COL_ORDGENERALE)
            _dgv_ListaXCodiceFornitore.Columns.Add(COL_VANTAGGIOSO)
            _dgv_ListaXCodiceFornitore.Columns.Add(COL_CODICE)

            ' Sorting is turned off on every column, so rows stay in the order the stored
            ' procedure returns them.
            For Each column As DataGridViewColumn In _dgv_ListaXCodiceFornitore.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Same eight columns as the supplier grid, but DESCRIZIONE comes first. Here Cells(2), used by
    ''' LoadGridRicercaForDesc, is NOMEFORNITORE.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()
        Try
            With _dgv_ListaXDescrizione
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim COL_DESCRIZIONE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_CODICEFORNITORE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_NOMEFORNITORE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_PREZZO As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_GIACENZA As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_ORDGENERALE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_VANTAGGIOSO As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim COL_CODICE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()

            With COL_DESCRIZIONE
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With COL_CODICEFORNITORE
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With COL_NOMEFORNITORE
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With COL_PREZZO
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                ' In this grid PREZZO is declared as String, while the supplier grid uses Double.
                ' Both handlers convert the cell with CType to Decimal.
                .ValueType = GetType(String)
            End With

            With COL_GIACENZA
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Double)
            End With

            With COL_ORDGENERALE
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            With COL_VANTAGGIOSO
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With

            With COL_CODICE
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            _dgv_ListaXDescrizione.Columns.Add(COL_DESCRIZIONE)
            _dgv_ListaXDescrizione.Columns.Add(COL_CODICEFORNITORE)
            _dgv_ListaXDescrizione.Columns.Add(COL_NOMEFORNITORE)
            _dgv_ListaXDescrizione.Columns.Add(COL_PREZZO)
            _dgv_ListaXDescrizione.Columns.Add(COL_GIACENZA)
            _dgv_ListaXDescrizione.Columns.Add(COL_ORDGENERALE)
            _dgv_ListaXDescrizione.Columns.Add(COL_VANTAGGIOSO)
            _dgv_ListaXDescrizione.Columns.Add(COL_CODICE)

            For Each column As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both search boxes. The Down key moves focus into the matching grid when it is
    ''' visible; any other key re-runs the search with the current text. The other search box and
    ''' the barcode box are then cleared and the other grid is hidden, so only one search is active
    ''' at a time. The branch tests the control's Name as a string, so renaming _txt_codice sends
    ''' its keys down the description path.
    ''' </summary>
    Private Sub _txt_KeyUp(sender As Object, e As KeyEventArgs) Handles _txt_codice.KeyUp, _txt_descrizione.KeyUp
        Try

            Dim spostaSuGrid As Boolean = False

            ' KeyData has to be exactly Down; Down with a modifier key held counts as an ordinary
            ' key and triggers a new search.
            If e.KeyData = Keys.Down Then
                spostaSuGrid = True
            End If

            If CType(sender, Control).Name = "_txt_codice" Then
                LoadGridRicercaForCode(spostaSuGrid)
                _dgv_ListaXDescrizione.Visible = False
                _txt_descrizione.Text = ""
                _txt_barcode.Text = ""
            Else
                LoadGridRicercaForDesc(spostaSuGrid)
                _dgv_ListaXCodiceFornitore.Visible = False
                _txt_codice.Text = ""
                _txt_barcode.Text = ""
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    Private Sub LoadGridRicercaForCode(ByVal spostaSuGriglia As Boolean)
        Dim CONN As SqlClient.SqlConnection = New SqlClient.SqlConnection

        Try
            ' On Down with the grid showing, no query runs. The first row's PREZZO cell is
            ' selected and focus moves into the grid, where Return or a click completes the
            ' choice.
            If spostaSuGriglia And _dgv_ListaXCodiceFornitore.Visible Then
                _dgv_ListaXCodiceFornitore.ClearSelection()
                _dgv_ListaXCodiceFornitore.Rows(0).Cells(2).Selected = True
                _dgv_ListaXCodiceFornitore.Select()
                Exit Sub
            End If

            ' Old results are cleared before the query, so an empty or failed search leaves the
            ' table with no rows.
            TABELLARICERCACOD.Rows.Clear()

            CONN.ConnectionString = GestioneDB.CNS

            CONN.Open()

            ' Text of length 0 skips the query and just hides the grid.
            If _txt_codice.Text.Length > 0 And Not _txt_codice.Text.Equals("") Then
                Dim parArray() As SqlClient.SqlParameter = New SqlClient.SqlParameter(4) {}

                parArray(0) = GestioneDB.GetPar__IN("@prefx", _txt_codice.Text, SqlDbType.VarChar, 200)
                'modalità = righe da caricare 
                parArray(1) = GestioneDB.GetPar__IN("@modalita", 1, SqlDbType.TinyInt)
                parArray(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                parArray(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", Me._abilitaMultiFornitori, System.Data.SqlDbType.Bit)
                parArray(4) = GestioneDB.GetPar__IN("@topN", Libreria_Impostazioni._VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int)
                Call GestioneDB.FillDataTableBySPInTransazione(CONN, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", parArray, TABELLARICERCACOD)

                If TABELLARICERCACOD.Rows.Count > 0 Then
                    _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD
                    _dgv_ListaXCodiceFornitore.Visible = True
                    _dgv_ListaXCodiceFornitore.ClearSelection()
                    'LOOP PER GRASSETTO 
                    For Each ROW1 As DataGridViewRow In _dgv_ListaXCodiceFornitore.Rows
                        ' Rows whose hidden VANTAGGIOSO value is 1 get a bold Tahoma 10 price in a
                        ' different colour; all other rows keep the grid's default style.
                        If CLng(_dgv_ListaXCodiceFornitore.Rows(ROW1.Index).Cells("VANTAGGIOSO").Value) = 1 Then
                            ' A new style copied from the cell's own style is assigned first, so
                            ' the font and colour changes apply to this PREZZO cell only.
                            _dgv_ListaXCodiceFornitore.Rows(ROW1.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXCodiceFornitore.Rows(ROW1.Index).Cells("PREZZO").Style)
                            ' FontStyle.Regular is 0, so Bold Or Regular is the same as Bold.
                            _dgv_ListaXCodiceFornitore.Rows(ROW1.Index).Cells("PREZZO").Style.Font = New Font("Tahoma", 10, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Regular)
                            _dgv_ListaXCodiceFornitore.Rows(ROW1.Index).Cells("PREZZO").Style.ForeColor = Color.FromArgb(255, 128, 128)
                        End If
                    Next
                    Exit Sub
                Else
                    _dgv_ListaXCodiceFornitore.Visible = False
                End If
            Else
                If Not IsNothing(_dgv_ListaXCodiceFornitore) Then
                    _dgv_ListaXCodiceFornitore.Visible = False
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.KillConn(CONN)
        End Try
    End Sub

    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)
        Dim CONN As SqlClient.SqlConnection = New SqlClient.SqlConnection

        Try

            If spostaSuGriglia And _dgv_ListaXDescrizione.Visible Then
                _dgv_ListaXDescrizione.ClearSelection()
                _dgv_ListaXDescrizione.Rows(0).Cells(2).Selected = True
                _dgv_ListaXDescrizione.Select()
                Exit Sub
            End If

            TABELLARICERCADESC.Rows.Clear()

            CONN.ConnectionString = GestioneDB.CNS

            CONN.Open()

            If _txt_descrizione.Text.Length > 0 And Not _txt_descrizione.Text.Equals("") Then

                Dim parArray() As SqlClient.SqlParameter = New SqlClient.SqlParameter(4) {}

                parArray(0) = GestioneDB.GetPar__IN("@prefx", _txt_descrizione.Text, SqlDbType.VarChar, 200)
                'modalità = righe da caricare 
                parArray(1) = GestioneDB.GetPar__IN("@modalita", 2, SqlDbType.TinyInt)
                parArray(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                parArray(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", Me._abilitaMultiFornitori, System.Data.SqlDbType.Bit)
                parArray(4) = GestioneDB.GetPar__IN("@topN", Libreria_Impostazioni._VG_NEW_ORDINI_TOPN_RICERCA, SqlDbType.Int)
                ' Filled under the same @topN limit as the code search, with no transaction.
                Call GestioneDB.FillDataTableBySPInTransazione(CONN, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", parArray, TABELLARICERCADESC)

                If TABELLARICERCADESC.Rows.Count > 0 Then
                    _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
                    _dgv_ListaXDescrizione.Visible = True

                    _dgv_ListaXDescrizione.ClearSelection()
                    For Each ROW2 As DataGridViewRow In _dgv_ListaXDescrizione.Rows
                        If CLng(_dgv_ListaXDescrizione.Rows(ROW2.Index).Cells("VANTAGGIOSO").Value) = 1 Then
                            _dgv_ListaXDescrizione.Rows(ROW2.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXDescrizione.Rows(ROW2.Index).Cells("PREZZO").Style)
                            _dgv_ListaXDescrizione.Rows(ROW2.Index).Cells("PREZZO").Style.Font = New Font("Tahoma", 10, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Regular)
                            _dgv_ListaXDescrizione.Rows(ROW2.Index).Cells("PREZZO").Style.ForeColor = Color.FromArgb(255, 128, 128)
                        End If
                    Next

                    Exit Sub
                Else
                    _dgv_ListaXDescrizione.Visible = False
                End If
            Else
                If Not IsNothing(_dgv_ListaXDescrizione) Then
                    _dgv_ListaXDescrizione.Visible = False
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.KillConn(CONN)
        End Try
    End Sub

    ''' <summary>
    ''' Every key pressed in the barcode box clears both search boxes and hides both grids before
    ''' the key is handled. Only Return starts the lookup.
    ''' </summary>
    Private Sub _txtBarcode_KeyDown(sender As Object, e As KeyEventArgs) Handles _txt_barcode.KeyDown

        Try
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
            _dgv_ListaXDescrizione.Visible = False
            _dgv_ListaXCodiceFornitore.Visible = False

            If e.KeyCode = Keys.Return Then
                ' returnCodeByEan handles its own errors and clears the product code when none is
                ' found, so the groups below are enabled only when a product was found.
                Call returnCodeByEan()
                _gb_Singolo.Enabled = (_codiceProdotto <> String.Empty)
                _gb_lista.Enabled = (_codiceProdotto <> String.Empty)

                ' Resets the range fields to 0 and empties the single-barcode box, so values
                ' entered for an earlier product are not reused.
                _txt_FineGenerazioneEan.Text = 0
                _txt_InizioGenerazioneEan.Text = 0
                _txtEanSingolo.Text = String.Empty

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the trimmed barcode text to a product through
    ''' SP_NEW_BARCODES_SELECT_PRODOTTO_BY_EAN and reads four output parameters. On success it fills
    ''' the product fields and the two search boxes and reloads the barcode grid. Any failure is
    ''' reported here and not passed on.
    ''' </summary>
    Private Sub returnCodeByEan()
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            ' Dim arParam(4) declares five slots, indexes 0 to 4: one input and four outputs.
            Dim arParam(4) As SqlClient.SqlParameter

            arParam(0) = GestioneDB.GetPar__IN("@PREFIX", _txt_barcode.Text.Trim, SqlDbType.VarChar, 100)
            arParam(1) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 100)
            arParam(2) = GestioneDB.GetPar_OUT("@CODE", String.Empty, SqlDbType.NChar, 16)
            arParam(3) = GestioneDB.GetPar_OUT("@DESCRIZIONE", String.Empty, SqlDbType.NVarChar, 200)
            arParam(4) = GestioneDB.GetPar_OUT("@CODEFORNITORE", String.Empty, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEW_BARCODES_SELECT_PRODOTTO_BY_EAN", arParam, 0)

            ' An empty @MSG means a product was found. Otherwise its text is raised, so the catch
            ' clears the product code and the search boxes and shows it. Values come back as NChar
            ' and are trimmed of padding. _przAcquisto is not set on this path.
            If (CType(arParam(1).Value, String).Trim = String.Empty) Then
                ' The product code is trimmed at both ends; description and supplier code lose
                ' only trailing padding.
                _codiceProdotto = CType(arParam(2).Value, String).Trim
                _txt_descrizione.Text = CType(arParam(3).Value, String).TrimEnd()
                _codiceProdottoFornitore = CType(arParam(4).Value, String).TrimEnd()
                ' The supplier code output fills both _codiceProdottoFornitore and the code search
                ' box, so the box shows the product that was found.
                _txt_codice.Text = CType(arParam(4).Value, String).TrimEnd()

                Call riempiGrigliaRigheBARCODES()
            Else
                Throw New Exception(CType(arParam(1).Value, String).Trim)
            End If

        Catch ex As Exception
            ' The catch empties the product code and all three boxes. The caller then finds
            ' _codiceProdotto empty and disables both group boxes.
            _codiceProdotto = String.Empty
            _txt_barcode.Text = ""
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse selection in either search grid. A click on the header row (index -1) is ignored.
    ''' Values are read from the row of the grid's current cell. The product fields, price and
    ''' search boxes are set, the range fields and single-barcode box are reset, and the barcode
    ''' list is reloaded.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_ListaXCodiceFornitore.CellMouseClick, _dgv_ListaXDescrizione.CellMouseClick
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        Dim myDataGridView As DataGridView = Nothing

        Try

            myDataGridView = CType(sender, DataGridView)

            _codiceProdotto = CType(myDataGridView.Item("CODICE", myDataGridView.CurrentCell.RowIndex).Value, String).Trim
            ' Converts PREZZO with CType to Decimal. This handles both the Double column of the
            ' supplier grid and the String column of the description grid.
            _przAcquisto = CType(myDataGridView.Item("PREZZO", myDataGridView.CurrentCell.RowIndex).Value, Decimal)
            _codiceProdottoFornitore = CType(myDataGridView.Item("CODICEFORNITORE", myDataGridView.CurrentCell.RowIndex).Value, String).TrimEnd()

            _txt_descrizione.Text = CType(myDataGridView.Item("DESCRIZIONE", myDataGridView.CurrentCell.RowIndex).Value, String).TrimEnd()
            _txt_codice.Text = CType(myDataGridView.Item("CODICEFORNITORE", myDataGridView.CurrentCell.RowIndex).Value, String).TrimEnd()

            _gb_Singolo.Enabled = True
            _gb_lista.Enabled = True
            _txt_FineGenerazioneEan.Text = 0
            _txt_InizioGenerazioneEan.Text = 0
            _txtEanSingolo.Text = String.Empty

            Call riempiGrigliaRigheBARCODES()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally
            ' The grid is hidden and both search tables are cleared even when reading the row
            ' failed. The clears go through BeginInvoke, so they run after the click event has
            ' finished, not while the grid is still raising it.
            If Not IsNothing(myDataGridView) Then
                myDataGridView.Visible = False
                myDataGridView = Nothing

                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCACOD.Rows.Clear))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard selection in either search grid: only Return acts, and it does the same work as the
    ''' mouse handler. myDataGridView is assigned only inside the Return branch, so the Finally
    ''' block also acts only after Return. There both tables are cleared at once instead of through
    ''' BeginInvoke.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgv_ListaXCodiceFornitore.KeyDown, _dgv_ListaXDescrizione.KeyDown
        Dim myDataGridView As DataGridView = Nothing

        Try
            If e.KeyData = Keys.Return Then
                myDataGridView = CType(sender, DataGridView)

                _codiceProdotto = CType(myDataGridView.Item("CODICE", myDataGridView.CurrentCell.RowIndex).Value, String).Trim
                _przAcquisto = CType(myDataGridView.Item("PREZZO", myDataGridView.CurrentCell.RowIndex).Value, Decimal)
                _codiceProdottoFornitore = CType(myDataGridView.Item("CODICEFORNITORE", myDataGridView.CurrentCell.RowIndex).Value, String).TrimEnd()

                _txt_descrizione.Text = CType(myDataGridView.Item("DESCRIZIONE", myDataGridView.CurrentCell.RowIndex).Value, String).TrimEnd()
                _txt_codice.Text = CType(myDataGridView.Item("CODICEFORNITORE", myDataGridView.CurrentCell.RowIndex).Value, String).TrimEnd()

                _gb_Singolo.Enabled = True
                _gb_lista.Enabled = True
                _txt_FineGenerazioneEan.Text = 0
                _txt_InizioGenerazioneEan.Text = 0
                _txtEanSingolo.Text = String.Empty

                Call riempiGrigliaRigheBARCODES()

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally

            'ESCO DALLA GRIGLIA...

            If e.KeyData = Keys.Return Then
                If Not IsNothing(myDataGridView) Then
                    myDataGridView.Visible = False
                    myDataGridView = Nothing

                    TABELLARICERCADESC.Rows.Clear()
                    TABELLARICERCACOD.Rows.Clear()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds the barcode list columns. EAN and QTA are visible, CORRENTE (a check box) and CODICE
    ''' are hidden. The double-click handler reads EAN and CODICE by name to delete a barcode, and
    ''' it acts only when the current column's DataPropertyName is "EAN".
    ''' </summary>
    Private Sub formattagrigliaBARCODES()
        Try

            With _dgvBarcodes
                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With

            Dim textBoxColumnEAN As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim textBoxColumnQta As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            Dim checkBoxColumn As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()
            Dim textBoxColumnCODICE As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()

            With textBoxColumnEAN
                .Visible = True
                .HeaderText = "Ean"
                .DataPropertyName = "EAN"
                .Name = "EAN"
                .Width = 250
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With textBoxColumnQta
                .Visible = True
                .HeaderText = "Qta"
                .DataPropertyName = "QTA"
                .Name = "QTA"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            With checkBoxColumn
                .Visible = False
                .HeaderText = " "
                .DataPropertyName = "CORRENTE"
                .Name = "CORRENTE"
                .Width = 20
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            With textBoxColumnCODICE
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            _dgvBarcodes.Columns.Add(textBoxColumnEAN)
            _dgvBarcodes.Columns.Add(textBoxColumnQta)
            _dgvBarcodes.Columns.Add(checkBoxColumn)
            _dgvBarcodes.Columns.Add(textBoxColumnCODICE)

            For Each column As DataGridViewColumn In _dgvBarcodes.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Reloads TABELLAEAN with the barcodes linked to _codiceProdotto through
    ''' SP_NEW_BARCODES_SELECT_EAN_ASSOCIATI. It runs after every selection, insert and delete. It
    ''' clears first, so a failed query leaves the grid empty, and the connection is always closed
    ''' in Finally.
    ''' </summary>
    Private Sub riempiGrigliaRigheBARCODES()
        Dim conn As New SqlClient.SqlConnection

        Try

            TABELLAEAN.Rows.Clear()

            conn.ConnectionString = GestioneDB.CNS

            conn.Open()

            Dim parArray() As SqlClient.SqlParameter = New SqlClient.SqlParameter(0) {}

            parArray(0) = GestioneDB.GetPar__IN("@codProdotto", _codiceProdotto, SqlDbType.NChar, 16)

            Call GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_NEW_BARCODES_SELECT_EAN_ASSOCIATI", parArray, TABELLAEAN)
            ' The DataSource is set to Nothing and then back to the same table, so the grid
            ' rebinds and shows the new rows.
            _dgvBarcodes.DataSource = Nothing : _dgvBarcodes.DataSource = TABELLAEAN

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the multiple-generation group. Turning it off also empties the prefix, fill
    ''' character, length and range fields and selects the left fill side. Turning it on changes
    ''' nothing else.
    ''' </summary>
    Private Sub _BnAbilitaGenerazioneEan_Click(sender As Object, e As EventArgs) Handles _BnAbilitaGenerazioneEan.Click
        Try
            If _gb_multiplo.Enabled Then

                _gb_multiplo.Enabled = False
                _txt_Prefisso.Text = String.Empty
                _txt_riempi.Text = String.Empty
                ' The left option becomes insASin = True in UniformaStringa, so fill characters go
                ' before the sequence number.
                _rbSinistra.Checked = True
                _txt_LunghezzaEan.Text = String.Empty

                _txt_InizioGenerazioneEan.Text = String.Empty
                _txt_FineGenerazioneEan.Text = String.Empty

            Else

                _gb_multiplo.Enabled = True

            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Links one typed barcode to the selected product. The product check runs on every key, so any
    ''' key pressed before a product is chosen shows the prompt and clears the box. Enter with
    ''' non-empty text asks whether the barcode should be the default and inserts it without a
    ''' transaction. The refused-barcode summary is shown if needed, and the list reloads after
    ''' every key that passes the product check.
    ''' </summary>
    Private Sub _txtEanSingolo_KeyDown(sender As Object, e As KeyEventArgs) Handles _txtEanSingolo.KeyDown

        Try

            If _codiceProdotto = String.Empty Then
                Msg.Info("PRIMA, Selezionare il Prodotto desiderato")
                _txtEanSingolo.Text = ""
                Exit Sub
            End If

            If e.KeyCode = Keys.Enter And Not ((_txtEanSingolo.Text.Trim = String.Empty)) Then
                Dim conn As New SqlClient.SqlConnection

                Try

                    conn.ConnectionString = GestioneDB.CNS

                    conn.Open()

                    ' Msg.Question is answered before the insert runs. Its result becomes
                    ' @isDefault through IIf, which returns Object and is converted to the Boolean
                    ' parameter.
                    Me.AssociaBcSingolo(conn, Nothing, _txtEanSingolo.Text.Trim, IIf(Msg.Question("Per il prodotto selezionato si vuole impostare come Default questo Barcode?"), True, False))

                Catch ex As Exception
                    ' The connection is closed in the inner Finally. The exception then reaches
                    ' the outer catch, which empties the box, restores focus and reports the
                    ' error.
                    Throw ex

                Finally
                    GestioneDB.KillConn(conn)
                End Try

                _txtEanSingolo.Text = String.Empty
                _txtEanSingolo.Focus()

                If _eanPresenti <> String.Empty Then
                    Msg.Info("I seguenti Barcodes NON sono stati Inseriti perchè già presenti: " & vbNewLine & _eanPresenti)
                    _eanPresenti = String.Empty
                End If

            End If

            Call riempiGrigliaRigheBARCODES()

        Catch ex As Exception
            _txtEanSingolo.Text = String.Empty
            _txtEanSingolo.Focus()
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        End Try
    End Sub

    Private Sub AssociaBcSingolo(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal ean As String, Optional Isdefault As Boolean = False)

        Try
            Dim arParam(8) As SqlClient.SqlParameter

            ' The keys are passed as NChar 3, the root in upper case and the company as it stands.
            arParam(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
            arParam(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            arParam(2) = GestioneDB.GetPar__IN("@codArticolo", _codiceProdotto, SqlDbType.NChar, 16)
            ' The barcode is sent as NChar 20, matching the maximum length of 20 enforced on the
            ' length field.
            arParam(3) = GestioneDB.GetPar__IN("@barcode", ean, SqlDbType.NChar, 20)
            arParam(4) = GestioneDB.GetPar__IN("@denominazione", String.Empty, SqlDbType.VarChar, 255)
            ' Product codes that start with "1A" send @isConfezione False; every other code,
            ' including an empty one, sends True. eliminaRigaEAN uses the same rule when deleting.
            If Strings.Left(_codiceProdotto, 2) = "1A" Then
                arParam(5) = GestioneDB.GetPar__IN("@isConfezione", False, SqlDbType.Bit)
            Else
                arParam(5) = GestioneDB.GetPar__IN("@isConfezione", True, SqlDbType.Bit)
            End If
            arParam(6) = GestioneDB.GetPar__IN("@isDefault", Isdefault, SqlDbType.Bit)
            arParam(7) = GestioneDB.GetPar__IN("@eliminato", False, SqlDbType.Bit)

            arParam(8) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 255)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_NEW_BARCODES_INSERT_BARCODES", arParam, 0)

            If Not CType(arParam(8).Value, String) = String.Empty Then
                _eanPresenti += CType(arParam(8).Value, String) & " ; "
            Else
                _countEanGenerati += 1
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the double-clicked barcode and then reloads the list. Nothing happens when the hit
    ''' test finds no row, when the grid's current column is not the EAN column, or when the hit is
    ''' not on a cell. The column is taken from the current cell, but the EAN and CODICE values come
    ''' from the row under the mouse.
    ''' </summary>
    Private Sub _dgvBarcodes_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles _dgvBarcodes.MouseDoubleClick
        Dim myDataGridView As DataGridView = Nothing

        Try
            myDataGridView = CType(sender, DataGridView)

            Dim rowIndex As System.Windows.Forms.DataGridView.HitTestInfo = myDataGridView.HitTest(e.X, e.Y)

            If rowIndex.RowIndex = -1 Then
                Exit Sub
            End If

            If Not myDataGridView.Columns.Item(myDataGridView.CurrentCell.ColumnIndex).DataPropertyName = "EAN" Then
                Exit Sub
            End If
            If rowIndex.Type = DataGridViewHitTestType.Cell Then

                ' Trailing padding is removed from the EAN but not from CODICE. If eliminaRigaEAN
                ' throws, the catch below reports it and the reload is skipped.
                eliminaRigaEAN(CType(myDataGridView.Rows(rowIndex.RowIndex).Cells("EAN").Value, String).TrimEnd, CType(myDataGridView.Rows(rowIndex.RowIndex).Cells("CODICE").Value, String))
                Call riempiGrigliaRigheBARCODES()

            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))
        Finally

            If Not IsNothing(myDataGridView) Then
                myDataGridView = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Generates a sequence of barcodes in one transaction. Each barcode is the prefix plus a
    ''' sequence value, padded when a fill character is given. The run stops at the first value that
    ''' would exceed the chosen length, and everything built before that point is committed. The
    ''' user confirms the first barcode before any insert. Then refused barcodes are reported, the
    ''' fields are reset and the title shows how many were inserted.
    ''' </summary>
    Private Sub _bn_Associa_Click(sender As Object, e As EventArgs) Handles _bn_Associa.Click

        ' Requires a numeric, non-zero length that leaves room after the trimmed prefix. Example:
        ' length 13 with prefix "80012" (5 characters) leaves 8; a prefix of 13 or more characters
        ' is refused.
        If Not IsNumeric(_txt_LunghezzaEan.Text) OrElse CInt(_txt_LunghezzaEan.Text) = 0 OrElse _txt_Prefisso.Text.TrimEnd.Length >= CInt(_txt_LunghezzaEan.Text) Then
            Msg.Info("Valori Errati")
            Exit Sub
        End If

        Dim conn As New SqlClient.SqlConnection

        Dim mastroTran As SqlClient.SqlTransaction = Nothing

        Dim TB As Data.DataTable = New Data.DataTable("TB")

        Dim primaIterazione As Boolean = True
        Dim raggiuntoLimite As Boolean = False
        ' The counter and the window title are cleared before the run, so the title at the end
        ' reflects this run only.
        _countEanGenerati = 0
        Me.Text = String.Empty

        Try

            'apertura connessione...
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            'INIZIO TRANSAZIONE...
            mastroTran = conn.BeginTransaction(IsolationLevel.ReadCommitted)

            Dim arParam() As SqlClient.SqlParameter = New SqlClient.SqlParameter(2) {}

            ' Start and end are converted with CLng inside the Try. Text that cannot be converted
            ' throws and ends in the rollback catch.
            arParam(0) = GestioneDB.GetPar__IN("@inizio", CLng(_txt_InizioGenerazioneEan.Text), SqlDbType.BigInt)
            arParam(1) = GestioneDB.GetPar__IN("@fine", CLng(_txt_FineGenerazioneEan.Text), SqlDbType.BigInt)
            arParam(2) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 255)

            GestioneDB.FillDataTableBySPInTransazione(conn, mastroTran, "SP_NEW_BARCODES_GENERA_SEQUENZA_EAN", arParam, TB)

            ' A non-empty @msg from the sequence procedure is shown, and the loop, commit and
            ' field reset are all skipped.
            If Not CType(arParam(2).Value, String) = String.Empty Then

                Call Msg.Err(CType(arParam(2).Value, String))

            Else

                For Each tbrow As DataRow In TB.Rows

                    ' Characters left for the sequence part. Example: length 13 and prefix "80012"
                    ' leave 8.
                    Dim maxlunEanInBase As Integer = CInt(_txt_LunghezzaEan.Text) - _txt_Prefisso.Text.TrimEnd.Length
                    Dim ean As String = String.Empty

                    ' With no fill character, each value is appended as it is. The first value
                    ' longer than the room stops the loop, and earlier values stay in place.
                    ' Example: room 3 and values 998, 999, 1000 stop at 1000, after 998 and 999
                    ' have been added.
                    If _txt_riempi.Text.Trim.Length = 0 Then

                        If Len(CType(tbrow("EAN"), String)) > maxlunEanInBase Then
                            Call Msg.Info("I Barcodes con finale a partire da " & CType(tbrow("EAN"), String) & " verrebbero Troncati in quanto superano la Lunghezza Totale, quindi non Verranno Generati.")
                            Exit For
                        End If

                        ean = _txt_Prefisso.Text.TrimEnd & CType(tbrow("EAN"), String)

                    Else

                        ' CType(text, Char) takes the first character of the fill box. Example:
                        ' prefix "80", length 6, fill "0", value "7": room 4 gives "0007", so the
                        ' barcode is "800007"; with right fill it is "807000".
                        ean = _txt_Prefisso.Text.TrimEnd & _
                              UniformaStringa(CType(tbrow("EAN"), String), maxlunEanInBase, _rbSinistra.Checked, CType(_txt_riempi.Text, Char), raggiuntoLimite)

                        ' UniformaStringa sets the flag only when the value is longer than the
                        ' room. The loop then ends just as in the no-fill case.
                        If raggiuntoLimite Then
                            Call Msg.Info("I Barcodes con finale a partire da " & CType(tbrow("EAN"), String) & " verrebbero Troncati in quanto superano la Lunghezza Totale, quindi non Verranno Generati.")
                            Exit For
                        End If
                    End If

                    ' Only the first barcode built is shown for confirmation. Declining leaves the
                    ' loop before any insert, and the commit and reset below still run with a
                    ' count of 0.
                    If primaIterazione Then
                        If Not Msg.Question("I Barcodes Generati avranno questa Struttura: " & vbNewLine & ean & vbNewLine & "Continuare ?") Then
                            Exit For
                        Else
                            primaIterazione = False
                        End If
                    End If

                    ' No default flag is passed, so every generated barcode is inserted with
                    ' @isDefault False.
                    AssociaBcSingolo(conn, mastroTran, ean)
                Next

                ' The commit also runs when the loop ended early through Exit For, keeping the
                ' inserts already made.
                mastroTran.Commit()

                If _eanPresenti <> String.Empty Then
                    Msg.Info("I seguenti Barcodes NON sono stati Inseriti perchè già presenti: " & vbNewLine & _eanPresenti)
                    _eanPresenti = String.Empty
                End If

                ' Clears the prefix and fill fields and resets the length and range to 0, ready
                ' for the next run.
                _txt_riempi.Text = String.Empty
                _txt_LunghezzaEan.Text = 0
                _txt_Prefisso.Text = String.Empty

                _txt_InizioGenerazioneEan.Text = 0
                _txt_FineGenerazioneEan.Text = 0

                _txt_Prefisso.Focus()

                Call riempiGrigliaRigheBARCODES()

                ' Shows only successful inserts; refused barcodes are not counted.
                Me.Text = "Barcodes Generati N°:  " & _countEanGenerati.ToString

            End If
        Catch ex As Exception
            ' Any exception rolls back the whole run. The refused list is cleared as well, since
            ' it described inserts that no longer apply.
            If Not IsNothing(mastroTran) Then
                mastroTran.Rollback()
            End If
            _eanPresenti = String.Empty
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode))

        Finally
            mastroTran = Nothing
            If Not IsNothing(TB) Then
                TB = Nothing
            End If
            ' Runs on every path, including after the @msg error branch.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    Private Sub eliminaRigaEAN(ByVal ean As String, ByVal codProdotto As String)
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim arParam(2) As SqlClient.SqlParameter

            arParam(0) = GestioneDB.GetPar__IN("@code", ean, SqlDbType.NChar, 20)
            arParam(1) = GestioneDB.GetPar__IN("@codArticolo", codProdotto, SqlDbType.NChar, 16)
            If Strings.Left(codProdotto, 2) = "1A" Then
                arParam(2) = GestioneDB.GetPar__IN("@isConfezione", False, SqlDbType.Bit)
            Else
                arParam(2) = GestioneDB.GetPar__IN("@isConfezione", True, SqlDbType.Bit)
            End If
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_DELETE_CODICEABARRE", arParam, 0)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Sub

End Class
