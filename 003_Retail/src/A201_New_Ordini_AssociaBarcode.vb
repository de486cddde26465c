' Dialog form that links a scanned barcode to a product. The user types either a supplier code or
' a description, and each key release reruns a stored-procedure prefix search whose rows fill one
' of two hidden grids. Picking a row by click or Enter inserts the barcode for that product and
' closes the form. The constructor formats both grids, binds them to two DataTables owned by the
' form, and stores the barcode and supplier filter used by every query. After closing, the caller
' reads the public fields to learn the chosen product, its purchase price and supplier code, or
' whether the user cancelled.
Imports System.Data.SqlClient
Imports System.Drawing.Bitmap
Imports System.Drawing.Image
Imports System.Runtime.InteropServices
Imports CKeeperLib
Imports System.Drawing.Printing
Imports System.Drawing.Graphics
Imports System.Drawing.Color

Imports RetailDataAccess
Imports System.Data.Common
Imports Retail.FuncIniziali.CKeeper

Public Class A201_New_Ordini_AssociaBarcode
#Region "Dichiarazioni"

    ''' <summary>
    ''' Created at the end of the constructor and disposed in Me_FormClosed; it is Nothing before
    ''' and after that span.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Const NOMEFORM As String = "A201_New_Ordini_AssociaBarcode"
    Const MSGPREFX As String = "XXXX"

    '--- finistre in multi MDI
    Dim _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Dim _chiamante As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Stored from the constructor and added to the rescaler's title height (Y) and border width
    ''' (X); both are forced to 0 when no MDI container is given.
    ''' </summary>
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Gate read by _FormClosing; it starts False and is never reset, so once a close has been
    ''' allowed, later user closes are not blocked either.
    ''' </summary>
    Dim _chiudi As Boolean = False

    Dim _barcode As String = String.Empty
    Dim _codFornitore As String = String.Empty
    Dim _abilitaMultiFornitori As Boolean = True

    ''' <summary>
    ''' Public result flag, True only when the form was closed with the ANNULLA button, so the
    ''' caller can tell a cancel from a pick.
    ''' </summary>
    Public _bnAnnulla As Boolean = False

    ''' <summary>
    ''' Public results copied from the hidden CODICE, visible PREZZO and CODICEFORNITORE cells of
    ''' the chosen row just before AssociaBc runs; they keep their defaults (empty, 0, empty) if no
    ''' row is chosen, and stay set even if the insert then fails.
    ''' </summary>
    Public _codiceProdotto As String = ""
    Public _przAcquisto As Decimal = 0
    Public _codiceProdottoFornitore As String = ""

    ''' <summary>
    ''' Backing tables for the two grids: each search clears its table and refills the same object,
    ''' so the grid bound in the constructor sees the new rows without being given a new table.
    ''' </summary>
    Dim TABELLARICERCADESC As System.Data.DataTable = New System.Data.DataTable("TABELLARICDESC")
    Dim TABELLARICERCACOD As System.Data.DataTable = New System.Data.DataTable("TABELLARICCOD")
#End Region

#Region "Funzioni"
    ''' <summary>
    ''' Builds the dialog: formats both grids, sizes and places the form, attaches it to the MDI
    ''' container when one is given, sets up rescaling, then binds the grids and stores the search
    ''' filters. Any exception is reported through Msg.Err and not rethrown, so the caller still
    ''' receives a form, possibly only partly set up.
    ''' </summary>
    Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
    ByVal barcode As String, ByVal codFornitore As String, ByVal abilitaMultiFornitori As Boolean)

        ' This call is required by the Windows Form Designer.
        Try

            InitializeComponent()
            ' Both grids get their fixed column sets here, ahead of the binding further down; each
            ' column is matched to a table field through its DataPropertyName.
            formattagrigliaRicercaXDescrizione()
            formattagrigliaRicercaXCodiceFornitore()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                ' 698 x 236 is also passed as the last two arguments of the rescaler below, so
                ' both places must change together.
                .Width = 698

                .Height = 236

                Dim fontSize As Decimal = 8.25!
                .Font = New Font(.Font.FontFamily, fontSize, .Font.Style)
                .Location = New Point(100, 200)

                '--- Gestione MDI
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Zeroing happens before the rescaler is built, so without an MDI container it
                    ' adds nothing to the title height and border width.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0

                End If


            End With

            ' The rescaler gets a 1024x768 reference size, the title and border sizes from
            ' Libreria_Impostazioni plus the MDI offsets, the font and overflow settings, and the
            ' form's design size.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
                                                          Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                          Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                          Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                          Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                          Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                          698, 236)


            '------------------------------------------------------------------------
            ' Caricamento delle impostazioni logiche della pagina ( solo configurazione form )
            '------------------------------------------------------------------------
            ' 1) Caricamento delle immagini di sfondo
            CaricaImmagini()
            ' 2) Traduzioni (solo visibili)
            CaricaTesti()

            ' Grids start hidden and appear only when a search returns at least one row.
            _dgv_ListaXDescrizione.Visible = False
            _dgv_ListaXCodiceFornitore.Visible = False
            _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
            _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD

            ' No query runs until the first key release, so storing the filters after binding the
            ' grids does not affect any search.
            _codFornitore = codFornitore
            _abilitaMultiFornitori = abilitaMultiFornitori

            _barcode = barcode
            Me.Text = "      BARCODE DA ASSOCIARE :      " & _barcode

            _txt_codice.Focus()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
    End Sub

    ''' <summary>
    ''' A close by the user is cancelled unless _chiudi is True, so the title-bar close box and
    ''' Alt+F4 do nothing. Only a row pick that succeeds and the ANNULLA button set the flag, so
    ''' every other path to close must set _chiudi first.
    ''' </summary>
    Private Sub _FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Closes for other reasons, such as the MDI parent or the application shutting down, are
        ' not blocked. Me.Close called from this form's own code counts as UserClosing, which is
        ' why the flag is set before each such call.
        If _chiudi = False And e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ''--- Compressione dimensionale del form prima della close
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ''------------------------------------------------------------------------
            ''Pulisce il Garbage Collector
            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Grows the array by one empty slot in place, keeping existing values. Example: 3 elements
    ''' (UBound 2) give dimMatrice 3, and ReDim Preserve (3) yields 4 elements whose new last slot
    ''' is Nothing; a Nothing array becomes a one-element array.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim dimMatrice As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            dimMatrice = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(dimMatrice)
    End Sub
    ''' <summary>
    ''' Linear search returning the index of the first element equal to elementoDaCercare, or -1
    ''' when none match or the array is Nothing. The VB = operator on strings treats Nothing and an
    ''' empty string as equal and follows the project's Option Compare setting.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim esito As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    esito = i
                    Exit For
                End If
            Next
        End If

        Return esito
    End Function
    ''' <summary>
    ''' Rebuilds the supplier-code grid with eight columns: code, supplier, price, description and
    ''' stock shown, then ORDGENERALE, VANTAGGIOSO and CODICE hidden. Hidden columns still carry
    ''' bound values; CODICE and VANTAGGIOSO are read by name by the selection and highlighting
    ''' code, so those names must not change.
    ''' </summary>
    Private Sub formattagrigliaRicercaXCodiceFornitore()

        Try
            With _dgv_ListaXCodiceFornitore
                .RowHeadersVisible = False
                ' Clearing first lets the method run again without doubling the columns.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            End With


            ' -------------------------CODICEFORNITORE------------------------------------------
            Dim COLCODICEFORNITORE As New DataGridViewTextBoxColumn
            With COLCODICEFORNITORE
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100

                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)

            End With
            ' -------------------------NOMEFORNITORE (FORNITORE)------------------------------------------
            Dim COLFORNITORE As New DataGridViewTextBoxColumn
            With COLFORNITORE
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With
            ' -------------------------setColPrzIvato------------------------------------------
            Dim setColPrzIvato As New DataGridViewTextBoxColumn
            With setColPrzIvato
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                ' This value is read back by the selection handlers and stored in the Decimal
                ' _przAcquisto.
                .ValueType = GetType(System.Double)
            End With
            ' -------------------------DESCRIZIONE------------------------------------------
            Dim COLDESCRIZIONE As New DataGridViewTextBoxColumn
            With COLDESCRIZIONE
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With
            ' -------------------------GIACENZA------------------------------------------
            Dim COLGIACENZA As New DataGridViewTextBoxColumn
            With COLGIACENZA
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With
            ' -------------------------ORDGENERALE------------------------------------------
            Dim COLORDGENERALE As New DataGridViewTextBoxColumn
            With COLORDGENERALE
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                ' Hidden columns are kept at minimum width; they exist only to carry row data.
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With
            ' -------------------------VANTAGGIOSO------------------------------------------
            Dim COLVANTAGGIOSO As New DataGridViewTextBoxColumn
            With COLVANTAGGIOSO
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With
            ' -------------------------CODICE------------------------------------------
            Dim COLCODICE As New DataGridViewTextBoxColumn
            With COLCODICE
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth

                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)

            End With

            ' Insertion order fixes the column indexes: index 2 here is PREZZO, the cell
            ' LoadGridRicercaForCode selects when Down arrow moves into this grid.
            _dgv_ListaXCodiceFornitore.Columns.Add(COLCODICEFORNITORE)
            _dgv_ListaXCodiceFornitore.Columns.Add(COLFORNITORE)
            _dgv_ListaXCodiceFornitore.Columns.Add(setColPrzIvato)
            _dgv_ListaXCodiceFornitore.Columns.Add(COLDESCRIZIONE)
            _dgv_ListaXCodiceFornitore.Columns.Add(COLGIACENZA)
            _dgv_ListaXCodiceFornitore.Columns.Add(COLORDGENERALE)
            _dgv_ListaXCodiceFornitore.Columns.Add(COLVANTAGGIOSO)
            _dgv_ListaXCodiceFornitore.Columns.Add(COLCODICE)


            ' Sorting is disabled so rows keep the order returned by the stored procedure and row
            ' 0 stays the first result.
            For Each col As DataGridViewColumn In _dgv_ListaXCodiceFornitore.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Same eight columns as the supplier-code grid but with the description first, which puts
    ''' NOMEFORNITORE at index 2, the cell LoadGridRicercaForDesc selects on Down arrow.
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

            ' -------------------------DESCRIZIONE------------------------------------------
            Dim COLDESCRIZIONE As New DataGridViewTextBoxColumn
            With COLDESCRIZIONE
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DESCRIZIONE"
                .Name = "DESCRIZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With
            ' -------------------------CODICEFORNITORE------------------------------------------
            Dim COLCODICEFORNITORE As New DataGridViewTextBoxColumn
            With COLCODICEFORNITORE
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEFORNITORE"
                .Name = "CODICEFORNITORE"
                .Width = 100

                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)

            End With
            ' -------------------------NOMEFORNITORE (FORNITORE)------------------------------------------
            Dim COLFORNITORE As New DataGridViewTextBoxColumn
            With COLFORNITORE
                .Visible = True
                .HeaderText = "Fornitore"
                .DataPropertyName = "NOMEFORNITORE"
                .Name = "NOMEFORNITORE"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With
            ' -------------------------setColPrzIvato------------------------------------------
            Dim setColPrzIvato As New DataGridViewTextBoxColumn
            With setColPrzIvato
                .Visible = True
                .HeaderText = "Prezzo"
                .DataPropertyName = "PREZZO"
                .Name = "PREZZO"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With
            ' -------------------------GIACENZA------------------------------------------
            Dim COLGIACENZA As New DataGridViewTextBoxColumn
            With COLGIACENZA
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Double)
            End With
            ' -------------------------ORDGENERALE------------------------------------------
            Dim COLORDGENERALE As New DataGridViewTextBoxColumn
            With COLORDGENERALE
                .Visible = False
                .HeaderText = "ORDGENERALE"
                .DataPropertyName = "ORDGENERALE"
                .Name = "ORDGENERALE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True

                .ValueType = GetType(System.Int64)
            End With
            ' -------------------------VANTAGGIOSO------------------------------------------
            Dim COLVANTAGGIOSO As New DataGridViewTextBoxColumn
            With COLVANTAGGIOSO
                .Visible = False
                .HeaderText = "VANTAGGIOSO"
                .DataPropertyName = "VANTAGGIOSO"
                .Name = "VANTAGGIOSO"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.Int64)
            End With
            ' -------------------------CODICE------------------------------------------
            Dim COLCODICE As New DataGridViewTextBoxColumn
            With COLCODICE
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth

                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)

            End With

            _dgv_ListaXDescrizione.Columns.Add(COLDESCRIZIONE)
            _dgv_ListaXDescrizione.Columns.Add(COLCODICEFORNITORE)
            _dgv_ListaXDescrizione.Columns.Add(COLFORNITORE)
            _dgv_ListaXDescrizione.Columns.Add(setColPrzIvato)
            _dgv_ListaXDescrizione.Columns.Add(COLGIACENZA)
            _dgv_ListaXDescrizione.Columns.Add(COLORDGENERALE)
            _dgv_ListaXDescrizione.Columns.Add(COLVANTAGGIOSO)
            _dgv_ListaXDescrizione.Columns.Add(COLCODICE)

            ' As in the other grid, rows keep the order returned by the query.
            For Each col As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on every key release in either search box, so each keystroke issues a fresh query,
    ''' while Down arrow with a visible grid only moves focus into it. The box not typed in is
    ''' emptied and its grid hidden, so only one result list shows at a time.
    ''' </summary>
    Private Sub _txt_KeyUp(sender As Object, e As KeyEventArgs) Handles _txt_codice.KeyUp, _txt_descrizione.KeyUp
        Try

            Dim sposta As Boolean = False

            If e.KeyData = Keys.Down Then sposta = True

            If DirectCast(sender, Windows.Forms.Control).Name = "_txt_codice" Then
                LoadGridRicercaForCode(sposta)
                _dgv_ListaXDescrizione.Visible = False
                ' Setting Text from code does not raise KeyUp, so this does not start a search in
                ' the other box.
                _txt_descrizione.Text = ""

            Else
                LoadGridRicercaForDesc(sposta)
                _dgv_ListaXCodiceFornitore.Visible = False
                _txt_codice.Text = ""

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Fills TABELLARICERCACOD from SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO with the code box text
    ''' as prefix, or, when spostaSuGriglia is set and the grid is already showing, only moves focus
    ''' to it. An empty box hides the grid without querying. The connection is released in Finally
    ''' on every path, including the empty-box path where it is opened but not used.
    ''' </summary>
    Private Sub LoadGridRicercaForCode(ByVal spostaSuGriglia As Boolean)

        Dim Cn As New SqlConnection

        Try
            If spostaSuGriglia And (_dgv_ListaXCodiceFornitore.Visible) Then

                With _dgv_ListaXCodiceFornitore
                    .ClearSelection()
                    ' apre il campo d'inserimento
                    .Rows(0).Cells(2).Selected = True
                    .Select()
                End With

            Else
                ' svuoto la tabella della ricerca
                TABELLARICERCACOD.Rows.Clear()

                'Carico l' originator
                Cn.ConnectionString = GestioneDB.CNS(0)
                Cn.Open()

                If _txt_codice.Text.Length > 0 And Not _txt_codice.Text.Equals("") Then

                    Dim Parametri(3) As SqlClient.SqlParameter
                    Parametri(0) = GestioneDB.GetPar__IN("@prefx", _txt_codice.Text, SqlDbType.VarChar, 200)
                    ' @modalita 1 sets this call apart from the description search, which sends 2
                    ' with the same other parameters.
                    Parametri(1) = GestioneDB.GetPar__IN("@modalita", 1, SqlDbType.TinyInt, 0)
                    Parametri(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                    Parametri(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", _abilitaMultiFornitori, SqlDbType.Bit, 0)

                    ' No transaction is passed; the rows go straight into the table the grid is
                    ' already bound to.
                    GestioneDB.FillDataTableBySPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", Parametri, TABELLARICERCACOD)

                    If TABELLARICERCACOD.Rows.Count > 0 Then

                        _dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD
                        _dgv_ListaXCodiceFornitore.Visible = True
                        _dgv_ListaXCodiceFornitore.ClearSelection()

                        For Each RigaBirra As DataGridViewRow In _dgv_ListaXCodiceFornitore.Rows
                            ' Rows with VANTAGGIOSO = 1 show their price in bold Tahoma 10 with a
                            ' light red color; each such cell gets its own copy of its style
                            ' before the change, so the other cells keep the default look.
                            If CLng(_dgv_ListaXCodiceFornitore.Rows(RigaBirra.Index).Cells("VANTAGGIOSO").Value) = 1 Then
                                _dgv_ListaXCodiceFornitore.Rows(RigaBirra.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXCodiceFornitore.Rows(RigaBirra.Index).Cells("PREZZO").Style)
                                _dgv_ListaXCodiceFornitore.Rows(RigaBirra.Index).Cells("PREZZO").Style.Font = New Font("Tahoma", 10, FontStyle.Bold)
                                _dgv_ListaXCodiceFornitore.Rows(RigaBirra.Index).Cells("PREZZO").Style.ForeColor = Color.FromArgb(255, 128, 128)
                            End If
                        Next RigaBirra

                    Else
                        _dgv_ListaXCodiceFornitore.Visible = False
                    End If
                Else
                    If Not IsNothing(_dgv_ListaXCodiceFornitore) Then _dgv_ListaXCodiceFornitore.Visible = False
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Cn)
        End Try
    End Sub
    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)

        Dim Cn As New SqlConnection

        Try

            If spostaSuGriglia And (_dgv_ListaXDescrizione.Visible) Then

                ' Spostamento tramite frecce sulla griglia dei dati
                ' -------------------------------------------------

                With _dgv_ListaXDescrizione
                    .ClearSelection()
                    ' apre il campo d'inserimento
                    .Rows(0).Cells(2).Selected = True
                    .Select()
                End With

            Else

                ' svuoto la tabella della ricerca
                TABELLARICERCADESC.Rows.Clear()

                'Carico l' originator
                Cn.ConnectionString = GestioneDB.CNS(0)
                Cn.Open()

                ' carico la ricerca su Descrizione
                If _txt_descrizione.Text.Length > 0 And Not _txt_descrizione.Text.Equals("") Then

                    Dim Parametri(3) As SqlClient.SqlParameter
                    Parametri(0) = GestioneDB.GetPar__IN("@prefx", _txt_descrizione.Text, SqlDbType.VarChar, 200)
                    Parametri(1) = GestioneDB.GetPar__IN("@modalita", 2, SqlDbType.TinyInt, 0)
                    Parametri(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
                    Parametri(3) = GestioneDB.GetPar__IN("@abilitaMultiFornitori", _abilitaMultiFornitori, SqlDbType.Bit, 0)

                    GestioneDB.FillDataTableBySPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_SELECT_PRODOTTO_BYPREFISSO", Parametri, TABELLARICERCADESC)

                    If TABELLARICERCADESC.Rows.Count > 0 Then

                        _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
                        _dgv_ListaXDescrizione.Visible = True
                        _dgv_ListaXDescrizione.ClearSelection()

                        For Each RigaBirra As DataGridViewRow In _dgv_ListaXDescrizione.Rows
                            If CLng(_dgv_ListaXDescrizione.Rows(RigaBirra.Index).Cells("VANTAGGIOSO").Value) = 1 Then
                                _dgv_ListaXDescrizione.Rows(RigaBirra.Index).Cells("PREZZO").Style = New DataGridViewCellStyle(_dgv_ListaXDescrizione.Rows(RigaBirra.Index).Cells("PREZZO").Style)
                                _dgv_ListaXDescrizione.Rows(RigaBirra.Index).Cells("PREZZO").Style.Font = New Font("Tahoma", 10, FontStyle.Bold)
                                _dgv_ListaXDescrizione.Rows(RigaBirra.Index).Cells("PREZZO").Style.ForeColor = Color.FromArgb(255, 128, 128)
                            End If
                        Next RigaBirra

                    Else
                        _dgv_ListaXDescrizione.Visible = False
                    End If

                Else
                    If Not IsNothing(_dgv_ListaXDescrizione) Then _dgv_ListaXDescrizione.Visible = False
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Cn)
        End Try

    End Sub
    ''' <summary>
    ''' Mouse pick: a click on any cell of a result row takes that row's CODICE, PREZZO and
    ''' CODICEFORNITORE, inserts the barcode, then allows and performs the close. Header clicks
    ''' (RowIndex -1) are ignored. If AssociaBc throws, the Catch reports it, _chiudi stays False
    ''' and the form stays open; either way Finally hides the grid, empties both boxes and queues
    ''' the table clears.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_ListaXCodiceFornitore.CellMouseClick, _dgv_ListaXDescrizione.CellMouseClick

        If e.RowIndex = -1 Then Return
        Dim listaRicerca As DataGridView = Nothing

        Try

            listaRicerca = DirectCast(sender, DataGridView)

            ' Values come from the row of CurrentCell, which the click has just made current; the
            ' Object cell values are converted implicitly to String and Decimal.
            _codiceProdotto = listaRicerca.Item("CODICE", listaRicerca.CurrentCell.RowIndex).Value
            _przAcquisto = listaRicerca.Item("PREZZO", listaRicerca.CurrentCell.RowIndex).Value
            _codiceProdottoFornitore = listaRicerca.Item("CODICEFORNITORE", listaRicerca.CurrentCell.RowIndex).Value

            ' Runs before _chiudi is set, so a failed insert leaves the form open for another
            ' attempt.
            AssociaBc()

            _chiudi = True
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(listaRicerca) Then
                listaRicerca.Visible = False
                listaRicerca = Nothing
                ' BeginInvoke defers both clears until this mouse event has finished, so the bound
                ' grid is not emptied while it is still handling the click.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCACOD.Rows.Clear))

            End If
            _txt_descrizione.Text = ""
            _txt_codice.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Keyboard pick: Enter on the focused grid does the same as a mouse click, using the current
    ''' cell's row; other keys keep the grid's normal navigation.
    ''' </summary>
    Private Sub _dgv_ListeRicerca_KeyDown(sender As Object, e As KeyEventArgs) Handles _dgv_ListaXCodiceFornitore.KeyDown, _dgv_ListaXDescrizione.KeyDown
        Dim listaRicerca As DataGridView = Nothing
        Try
            If e.KeyData = Keys.Return Then

                listaRicerca = DirectCast(sender, DataGridView)

                _codiceProdotto = listaRicerca.Item("CODICE", listaRicerca.CurrentCell.RowIndex).Value
                _przAcquisto = listaRicerca.Item("PREZZO", listaRicerca.CurrentCell.RowIndex).Value
                _codiceProdottoFornitore = listaRicerca.Item("CODICEFORNITORE", listaRicerca.CurrentCell.RowIndex).Value

                AssociaBc()

                _chiudi = True
                Me.Close()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Clean-up runs only for Enter and, unlike the mouse path, clears the tables at once.
            If e.KeyData = Keys.Return Then
                _txt_descrizione.Text = ""
                _txt_codice.Text = ""
                If Not IsNothing(listaRicerca) Then
                    listaRicerca.Visible = False
                    listaRicerca = Nothing
                    TABELLARICERCADESC.Rows.Clear()
                    TABELLARICERCACOD.Rows.Clear()

                End If
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets the cancel flag read by the caller, then lifts the close gate so _FormClosing does not
    ''' cancel the Me.Close that follows.
    ''' </summary>
    Private Sub _bn_annulla_Click(sender As Object, e As EventArgs) Handles _bn_annulla.Click
        Try
            _bnAnnulla = True
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Query TRANSAZIONALI"

    ''' <summary>
    ''' Inserts the barcode for the chosen product through SP_INSERT_BARCODES on its own connection,
    ''' with the root key (upper-cased) and company key from AppParameters. Errors are rethrown to
    ''' the selection handler, which reports them and leaves the form open.
    ''' </summary>
    Private Sub AssociaBc()

        Dim Cn As New SqlConnection

        Try
            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            Dim Parametri(7) As SqlClient.SqlParameter
            Parametri(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
            Parametri(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            Parametri(2) = GestioneDB.GetPar__IN("@codArticolo", _codiceProdotto, SqlDbType.NChar, 16)
            Parametri(3) = GestioneDB.GetPar__IN("@barcode", _barcode, SqlDbType.NChar, 20)
            ' The description is always sent empty, and the new barcode is always marked as
            ' default and not deleted.
            Parametri(4) = GestioneDB.GetPar__IN("@denominazione", String.Empty, SqlDbType.VarChar, 255)
            ' Only the first two characters of the product code set @isConfezione: a code
            ' beginning with "1A", e.g. "1A0042", sends False; any other, e.g. "2B0042" or an
            ' empty code, sends True.
            If Strings.Left(_codiceProdotto, 2) = "1A" Then
                Parametri(5) = GestioneDB.GetPar__IN("@isConfezione", False, SqlDbType.Bit, 0)
            Else
                Parametri(5) = GestioneDB.GetPar__IN("@isConfezione", True, SqlDbType.Bit, 0)
            End If
            Parametri(6) = GestioneDB.GetPar__IN("@isDefault", True, SqlDbType.Bit, 0)
            Parametri(7) = GestioneDB.GetPar__IN("@eliminato", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(Cn, Nothing, "SP_INSERT_BARCODES", Parametri, 0)

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is released whether or not the insert succeeded.
            GestioneDB.KillConn(Cn)
        End Try

    End Sub

#End Region

End Class
