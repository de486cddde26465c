' Form that shows which variants are linked to which articles and lets the user link, unlink and
' copy them in bulk. CaricaDGV_ARTICOLIVARIANTI fills the article grid from a stored procedure,
' and the click handlers turn arrow and "+" cells into calls to DB_VARIANTI_ASSOCIA or
' DB_VARIANTI_DISASSOCIA, each followed by a grid reload. _DTClipBoard is an in-memory list of
' variant codes, mirrored into _dgvCLIPBOARD by RefreshCLIPBOARD, and every paste operation reads
' the codes back from that grid. A modal X010_RicercaGeneralizzata is opened for picking a
' variant, a category or a touch group, and _ricercaMODE tells its valoreConfermato handler what
' to do with the chosen row. Loading is deferred to the first tick of _tmrKickStart, which also
' creates the clipboard table.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Strings
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class A046_AssociazioniVariantiArticoli

#Region "Dichiarazioni"
    ''' <summary>
    ''' Rescaling helper built in the constructor from the design size 850x655 against a 1024x768
    ''' reference screen; it is disposed and released in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A046_AssociazioniVariantiArticoli"
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As System.Windows.Forms.Form = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Index of the article-grid row a variant search was started from; it stays -1 until such a
    ''' search runs, and valoreConfermato reads it in case 103 to find the article to link to.
    ''' </summary>
    Private _rowIndexRigaPerRicerca As Integer = -1
#End Region

#Region "New e Init"
    ''' <summary>
    ''' chiamante is stored as a Form through a late-bound conversion (Option Strict Off), so a
    ''' caller that is not a Form fails here and the error is reported by the Catch.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'RESCALING
            Dim originalWIDTH As Integer = 850
            Dim originalHEIGHT As Integer = 655
            Dim screenWIDTH As Integer = 1024
            Dim screenHEIGHT As Integer = 768
            ' "/" gives a Double that is converted to Integer on assignment: (1024-850)/2 = 87
            ' exactly, while (768-655)/2 = 56.5 becomes 56, because the conversion rounds halves
            ' to the even number.
            Dim offsetX As Integer = (screenWIDTH - originalWIDTH) / 2
            Dim offsetY As Integer = (screenHEIGHT - originalHEIGHT) / 2
            With Me
                .Width = originalWIDTH
                .Height = originalHEIGHT
                .Font = New Font(Me.Font.FontFamily, Convert.ToSingle(8.25D), Me.Font.Style)
                ' Inside an MDI container the form sits at the container's top-left corner;
                ' standalone, it is centred on the 1024x768 reference screen with the offsets
                ' computed above.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(offsetX, offsetY)
                End If

                ' Without a container the MDI offsets are zeroed, so the rescaler that follows
                ' adds only the standard title and border sizes and no container offset.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            'RESCALING
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, originalWIDTH, originalHEIGHT)

            CaricaImmagini()
            CaricaTesti()

            Refresh()
            ' The grid load and the clipboard table creation run on the first timer tick, after
            ' the constructor has returned, rather than inside the constructor.
            _tmrKickStart.Enabled = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub CaricaImmagini()

        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Generali"
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' The rescaler is disposed before the field is cleared, and a failed Clean_GC is turned into
    ''' an exception so it is reported through the same Msg.Err path as any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' INIZIALIZZA disables the timer first, so its body runs once however often the timer would
    ''' tick.
    ''' </summary>
    Private Sub INIZIALIZZA(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrKickStart.Tick

        Try
            _tmrKickStart.Enabled = False
            CaricaDGV_ARTICOLIVARIANTI()

            ' Handlers that read or add to the clipboard rely on this table, which exists only
            ' from the first tick onward; its two columns are the ones ADD_CLIPBOARD fills and
            ' RefreshCLIPBOARD reads.
            _DTClipBoard = New System.Data.DataTable("CLIPBOARD")

            With _DTClipBoard.Columns
                .Add("CODVARIANTE", Type.GetType("System.String"))
                .Add("DENVARIANTE", Type.GetType("System.String"))
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Each text change reruns the stored procedure with the whole filter text and rebuilds the
    ''' grid without restorePosition, so scroll and selection start over.
    ''' </summary>
    Private Sub _txtFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtFiltro.TextChanged
        Try
            CaricaDGV_ARTICOLIVARIANTI()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Gestione Varianti"

    ''' <summary>
    ''' Rebuilds the article grid from scratch: one row per returned DataRow, with alternating
    ''' background bands per article; when restorePosition is True it puts back the scroll position
    ''' and the selected article afterwards.
    ''' </summary>
    Private Sub CaricaDGV_ARTICOLIVARIANTI(Optional ByVal restorePosition As Boolean = False)
        Try
            Dim DT As System.Data.DataTable = DB_VARIANTI_SELECT_DGW(AppParameters.Postazione, _txtFiltro.Text)
            Dim primaRigaVisibile As Integer = -1
            Dim CODICEARTSELECTED As String = ""

            ' The first visible row and the selected article code are read before Rows.Clear wipes
            ' them, since after the clear the grid has nothing left to read them from.
            If restorePosition Then
                primaRigaVisibile = _dgvARTICOLIVARIANTI.FirstDisplayedScrollingRowIndex
                If _dgvARTICOLIVARIANTI.SelectedRows.Count > 0 Then
                    CODICEARTSELECTED = _dgvARTICOLIVARIANTI.SelectedRows(0).Cells("ColCODICEARTICOLO").Value.ToString.Trim()
                End If
            End If

            Dim pCODARTPREC As String = ""
            Dim colA As Color = Color.FromArgb(&HFFC0C0FF)
            Dim colB As Color = Color.White
            ' The band colour starts at colA but is flipped before the first row is painted,
            ' because the first article code always differs from the empty pCODARTPREC unless it
            ' is itself empty.
            Dim pBgColor As Color = colA


            _dgvARTICOLIVARIANTI.Rows.Clear()

            If Not IsNothing(DT) Then
                Dim RW() As DataRow = DT.Select
                _dgvARTICOLIVARIANTI.SuspendLayout()
                If RW.Length > 0 Then
                    Dim dr As DataRow = Nothing

                    For Each dr In RW

                        Dim pCODART As String = dr("CODICEARTICOLO").ToString
                        Dim pARTICOLO As String = dr("ARTICOLO").ToString
                        Dim pCODARTFOR As String = dr("CODARTFOR").ToString
                        Dim pCODVARIANTE As String = dr("CODICEVARIANTE").ToString
                        Dim pDENVARIANTE As String = dr("VARIANTE").ToString

                        ' The article name and supplier code are written only on the first row of
                        ' each article, and continuation rows get blanks. This works only if the
                        ' stored procedure returns an article's rows next to each other. If the
                        ' same article appears in two separate runs, it is shown as two groups
                        ' with their own names and colours.
                        ' the row made with its values, then added (Mono's Rows.Add(values) selects the new row before it sets them)
                        Dim riga As New DataGridViewRow()
                        riga.CreateCells(_dgvARTICOLIVARIANTI, pCODART, IIf(Not pCODART = pCODARTPREC, pARTICOLO, ""), IIf(Not pCODART = pCODARTPREC, pCODARTFOR, ""), pCODVARIANTE, "+", pDENVARIANTE, "<-", "->") ' one value per column: Mono refuses values beyond the eight
                        _dgvARTICOLIVARIANTI.Rows.Add(riga)

                        ' Worked example: codes A, A, B, C give A rows colB (flip from colA), B
                        ' rows colA, C rows colB; the flip happens only when the code changes, so
                        ' all rows of one run share a band.
                        If Not pCODART = pCODARTPREC Then pBgColor = IIf(pBgColor = colA, colB, colA)

                        ' The row just added is the last one, so Count - 1 addresses it; only the
                        ' five data columns get the band colour, and ColCODICEARTICOLO keeps it as
                        ' the reference that SelectionChanged uses to restore the others.
                        With _dgvARTICOLIVARIANTI.Rows(_dgvARTICOLIVARIANTI.Rows.Count - 1)
                            .Cells("ColCODICEARTICOLO").Style.BackColor = pBgColor
                            .Cells("ColARTICOLO").Style.BackColor = pBgColor
                            .Cells("ColCODARTFOR").Style.BackColor = pBgColor
                            .Cells("ColCODICEVARIANTE").Style.BackColor = pBgColor
                            .Cells("ColVARIANTE").Style.BackColor = pBgColor
                        End With

                        pCODARTPREC = pCODART

                    Next
                End If
                _dgvARTICOLIVARIANTI.ResumeLayout()
            End If

            ' Restoring runs only if a first visible row was read before the clear; the selection
            ' is matched by article code, not by row index, because rows may have been added or
            ' removed by the reload.
            If restorePosition And primaRigaVisibile > -1 Then
                ' The old scroll index is clamped to the new row count: a saved index of 40 with
                ' 25 rows now present scrolls to row 24.
                If _dgvARTICOLIVARIANTI.Rows.Count > 0 Then _dgvARTICOLIVARIANTI.FirstDisplayedScrollingRowIndex = Math.Min(primaRigaVisibile, _dgvARTICOLIVARIANTI.Rows.Count - 1)
                ' Only the first row of the saved article is selected; SelectionChanged then
                ' highlights every row with that code.
                For r As Integer = 0 To _dgvARTICOLIVARIANTI.Rows.Count - 1
                    If _dgvARTICOLIVARIANTI.Rows(r).Cells("ColCODICEARTICOLO").Value.ToString.Trim() = CODICEARTSELECTED Then
                        _dgvARTICOLIVARIANTI.Rows(r).Selected = True
                        Exit For
                    End If
                Next
            End If

            ' Called directly with Nothing arguments because the rebuild has reset all cell
            ' colours; the handler uses neither argument and repaints the highlight for the
            ' current selection.
            _dgvARTICOLIVARIANTI_SelectionChanged(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves single and double clicks; the value order in CreateCells puts "+" at
    ''' column 4, the variant name at 5, "&lt;-" at 6 and "-&gt;" at 7, and those indexes drive the
    ''' cases below.
    ''' </summary>
    Private Sub _dgvARTICOLIVARIANTI_CellMouseClickDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvARTICOLIVARIANTI.CellMouseClick, _dgvARTICOLIVARIANTI.CellMouseDoubleClick
        Try
            ' A header click has RowIndex -1 and acts on the selected row instead of the clicked
            ' one; the Exit Sub keeps the row-level cases from indexing row -1.
            If e.RowIndex < 0 Then
                Select Case e.ColumnIndex
                    ' Clicking the "+" or variant-name header starts a variant search for the
                    ' selected article and records its row for valoreConfermato.
                    Case 4, 5
                        If _dgvARTICOLIVARIANTI.SelectedRows.Count > 0 Then
                            _rowIndexRigaPerRicerca = _dgvARTICOLIVARIANTI.SelectedRows(0).Index
                            RicercaVarianteDaAssociareAdArticolo(_dgvARTICOLIVARIANTI.SelectedRows(0).Cells("ColCODICEARTICOLO").Value)
                        End If

                    ' The "<-" header removes every variant of the selected article after
                    ' confirmation; an empty article code stops it before the question is asked.
                    Case 6
                        If _dgvARTICOLIVARIANTI.SelectedRows.Count > 0 Then
                            Dim pCODARTSELECTED As String = _dgvARTICOLIVARIANTI.SelectedRows(0).Cells("ColCODICEARTICOLO").Value
                            Dim pARTICOLOSELECTED As String = _dgvARTICOLIVARIANTI.SelectedRows(0).Cells("ColARTICOLO").Value
                            If Not pCODARTSELECTED.Trim = "" Then
                                If Msg.Question("Rimuovere tutte le varianti dall'articolo selezionato?", True, 0) Then
                                    ' Empty variant code, the article code, MODE 90 and an empty
                                    ' AUX are the arguments used wherever all variants of one
                                    ' article are removed; the same call is made by the
                                    ' clean-before-paste option of _btnCopyFromClipboard.
                                    DB_VARIANTI_DISASSOCIA("", pCODARTSELECTED, 90, "")
                                    ' The reload keeps scroll and selection so the user stays on
                                    ' the article just edited.
                                    CaricaDGV_ARTICOLIVARIANTI(True)
                                End If
                            End If
                        End If

                End Select
                Exit Sub
            End If

            ' Row-level clicks act on the clicked row, which may differ from the selected one.
            Select Case e.ColumnIndex
                Case 4
                    _rowIndexRigaPerRicerca = _dgvARTICOLIVARIANTI.Rows(e.RowIndex).Index
                    RicercaVarianteDaAssociareAdArticolo(_dgvARTICOLIVARIANTI.Rows(e.RowIndex).Cells("ColCODICEARTICOLO").Value)
                Case 6
                    Dim pCODVARSELECTED As String = _dgvARTICOLIVARIANTI.Rows(e.RowIndex).Cells("ColCODICEVARIANTE").Value
                    ' A double click also raises CellMouseClick, and both events reach this
                    ' handler; requiring Clicks = 1 makes the unlink run once, and rows with an
                    ' empty variant code have nothing to unlink.
                    If Not pCODVARSELECTED.Trim = "" AndAlso e.Clicks = 1 Then
                        Dim pCODART As String = _dgvARTICOLIVARIANTI.Rows(e.RowIndex).Cells("ColCODICEARTICOLO").Value
                        DB_VARIANTI_DISASSOCIA(pCODVARSELECTED, pCODART, 0, "")
                        CaricaDGV_ARTICOLIVARIANTI(True)
                    End If
                ' The "->" cell copies that row's variant to the clipboard; ADD_CLIPBOARD ignores
                ' a code already there, so a double click adds it once.
                Case 7
                    Dim pCODVARSELECTED As String = _dgvARTICOLIVARIANTI.Rows(e.RowIndex).Cells("ColCODICEVARIANTE").Value
                    Dim pDENVARSELECTED As String = _dgvARTICOLIVARIANTI.Rows(e.RowIndex).Cells("ColVARIANTE").Value
                    If Not pCODVARSELECTED.Trim = "" Then
                        ADD_CLIPBOARD(pCODVARSELECTED, pDENVARSELECTED)
                    End If


            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Paints every row of the selected article yellow in the name, supplier, variant-name and
    ''' three function columns; other rows get their band colour back from ColCODICEARTICOLO and
    ''' silver function cells.
    ''' </summary>
    Private Sub _dgvARTICOLIVARIANTI_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dgvARTICOLIVARIANTI.SelectionChanged
        Try
            Dim CODICEART As String = ""
            If _dgvARTICOLIVARIANTI.SelectedRows.Count > 0 Then
                CODICEART = _dgvARTICOLIVARIANTI.SelectedRows(0).Cells("ColCODICEARTICOLO").Value.ToString().Trim
                _lblCodiceDGW.Text = CODICEART
            Else
                CODICEART = ""
                _lblCodiceDGW.Text = ""
            End If

            ' Codes are compared after Trim on both sides, so padding in the stored value does not
            ' break the match.
            For r As Integer = 0 To _dgvARTICOLIVARIANTI.Rows.Count - 1
                Dim CODICEARTFORLOOP As String = _dgvARTICOLIVARIANTI.Rows(r).Cells("ColCODICEARTICOLO").Value.ToString.Trim()
                If CODICEART = CODICEARTFORLOOP Then
                    With _dgvARTICOLIVARIANTI.Rows(r)
                        .Cells("ColARTICOLO").Style.BackColor = Color.Yellow
                        .Cells("ColCODARTFOR").Style.BackColor = Color.Yellow
                        .Cells("ColVARIANTE").Style.BackColor = Color.Yellow
                        .Cells("ColFUNC1").Style.BackColor = Color.Yellow
                        .Cells("ColFUNC2").Style.BackColor = Color.Yellow
                        .Cells("ColFUNCADD").Style.BackColor = Color.Yellow
                    End With
                Else
                    With _dgvARTICOLIVARIANTI.Rows(r)
                        ' The band colour is copied from ColCODICEARTICOLO, which this handler
                        ' never repaints, so it always still holds the colour
                        ' CaricaDGV_ARTICOLIVARIANTI gave the row.
                        .Cells("ColARTICOLO").Style.BackColor = .Cells("ColCODICEARTICOLO").Style.BackColor
                        .Cells("ColCODARTFOR").Style.BackColor = .Cells("ColCODICEARTICOLO").Style.BackColor
                        .Cells("ColVARIANTE").Style.BackColor = .Cells("ColCODICEARTICOLO").Style.BackColor
                        .Cells("ColFUNC1").Style.BackColor = Color.Silver
                        .Cells("ColFUNC2").Style.BackColor = Color.Silver
                        .Cells("ColFUNCADD").Style.BackColor = Color.Silver
                    End With
                End If
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The table is created before the Try, so on a connection or procedure error the error is
    ''' shown and an empty RESULTS table is returned instead of throwing.
    ''' </summary>
    Private Function DB_VARIANTI_SELECT_DGW(ByVal codpostazione As String, ByVal filtro As String) As System.Data.DataTable
        Dim DT As System.Data.DataTable = New System.Data.DataTable("RESULTS")
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim pars(0) As SqlClient.SqlParameter
            ' Only the filter text reaches SP_VARIANTI_ARTICOLI_ASSOCIATI_ALL, as an NVarChar of
            ' length 200.
            pars(0) = GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_VARIANTI_ARTICOLI_ASSOCIATI_ALL", pars, DT)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' KillConn runs in Finally so the connection is released on success and on failure
            ' alike.
            GestioneDB.KillConn(cn)
        End Try
        Return DT
    End Function
    ''' <summary>
    ''' Links a variant to an article, or to a wider set selected by MODE and AUX; errors are shown
    ''' and swallowed, so every caller goes on to reload the grid even when the procedure failed.
    ''' </summary>
    Private Sub DB_VARIANTI_ASSOCIA(ByVal codiceVariante As String, ByVal codiceArticolo As String, ByVal MODE As Integer, ByVal AUX As String)
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim pars(6) As SqlParameter
            ' Root and company keys are upper-cased and sent as 3-character NChar; variant,
            ' article and user codes are sent as 16-character NChar.
            pars(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            pars(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            pars(2) = GestioneDB.GetPar__IN("@codeVariante", codiceVariante, SqlDbType.NChar, 16)
            pars(3) = GestioneDB.GetPar__IN("@codeArticolo", codiceArticolo, SqlDbType.NChar, 16)
            pars(4) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            ' MODE is sent as TinyInt, so it must fit 0 to 255; the shown callers pass 0, 20, 40
            ' and 200.
            pars(5) = GestioneDB.GetPar__IN("@MODE", MODE, SqlDbType.TinyInt, 0)
            pars(6) = GestioneDB.GetPar__IN("@AUX", AUX, SqlDbType.NVarChar, 1000)
            ' Nothing as the transaction argument: each call runs on its own fresh connection, so
            ' a paste loop of N codes opens N connections.
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_VARIANTI_ASSOCIAZIONE", pars, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Counterpart of DB_VARIANTI_ASSOCIA for SP_VARIANTI_DISASSOCIAZIONE, with no root or company
    ''' key; as there, failures are reported and not rethrown.
    ''' </summary>
    Private Sub DB_VARIANTI_DISASSOCIA(ByVal codiceVariante As String, ByVal codiceArticolo As String, ByVal MODE As Integer, ByVal AUX As String)
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim pars(4) As SqlParameter
            ' Some callers put other values in these slots: the touch-group paste passes the
            ' company and workstation codes here and the group number in AUX.
            pars(0) = GestioneDB.GetPar__IN("@codeVariante", codiceVariante, SqlDbType.NChar, 16)
            pars(1) = GestioneDB.GetPar__IN("@codeArticolo", codiceArticolo, SqlDbType.NChar, 16)
            pars(2) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            pars(3) = GestioneDB.GetPar__IN("@MODE", MODE, SqlDbType.TinyInt, 0)
            pars(4) = GestioneDB.GetPar__IN("@AUX", AUX, SqlDbType.NVarChar, 1000)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_VARIANTI_DISASSOCIAZIONE", pars, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' WithEvents lets valoreConfermato and FormClosed be handled below; the field is Nothing
    ''' whenever no search form is open.
    ''' </summary>
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    ''' <summary>
    ''' Set just before a search form is shown and read by valoreConfermato: 103 links a variant to
    ''' an article, 104 adds it to the clipboard, 120 pastes on a category and 125 pastes on a touch
    ''' group.
    ''' </summary>
    Private _ricercaMODE As Integer = 0

    ''' <summary>
    ''' Disposing and clearing the field on close lets the next search build a fresh form; the
    ''' Nothing test in the openers depends on it.
    ''' </summary>
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub RicercaArticoloDaAssociareAVariante()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' The article code is passed to the search as a 16-character NChar parameter; an empty code
    ''' comes from the clipboard header and selects clipboard mode.
    ''' </summary>
    Private Sub RicercaVarianteDaAssociareAdArticolo(ByVal codArticolo As String)
        Try
            Dim parametri(0) As System.Data.SqlClient.SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@codArticolo", codArticolo, SqlDbType.NChar, 16)
            ' If a search form is already open the call closes it instead of opening a second one.
            If IsNothing(_frmRicerca) Then
                ' 104 is chosen for an empty code and 103 otherwise; _ricercaMODE, not the value
                ' given to the search form, decides what valoreConfermato does with the chosen
                ' row.
                _ricercaMODE = IIf(codArticolo = "", 104, 103)
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 103, 1, parametri, Nothing, True, False)
                _frmRicerca.ShowDialog(Me)
            Else
                _frmRicerca.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the row confirmed in the search form; DBNull fields become "" (or -1 for the group),
    ''' and an empty code ends the handler without any database call.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try
            Select Case _ricercaMODE

                Case 103

                    'se è riuscito a ricaricare la variante la associo all'articolo
                    Dim pCODVARIANTE As String = IIf(IsDBNull(valore("CODVARIANTE")), "", valore("CODVARIANTE"))
                    Dim pDENVARIANTE As String = IIf(IsDBNull(valore("DENOMINAZIONE")), "", valore("DENOMINAZIONE"))

                    If pCODVARIANTE.Trim = "" Then Exit Sub
                    ' The article comes from the row saved before the search opened; the modal
                    ' dialog keeps the grid from being reloaded in between, so that index still
                    ' points at the same row.
                    Dim pCODARTICOLO As String = _dgvARTICOLIVARIANTI.Rows(Me._rowIndexRigaPerRicerca).Cells("ColCODICEARTICOLO").Value

                    If Not pCODARTICOLO.Trim = "" Then
                        DB_VARIANTI_ASSOCIA(pCODVARIANTE, pCODARTICOLO, 0, "")
                    End If

                    CaricaDGV_ARTICOLIVARIANTI(True)

                ' Clipboard mode only adds the chosen variant; nothing is written to the database.
                Case 104

                    Dim pCODVARIANTE As String = IIf(IsDBNull(valore("CODVARIANTE")), "", valore("CODVARIANTE"))
                    Dim pDENVARIANTE As String = IIf(IsDBNull(valore("DENOMINAZIONE")), "", valore("DENOMINAZIONE"))
                    If pCODVARIANTE.Trim = "" Then Exit Sub
                    If Not pCODVARIANTE.Trim = "" Then ADD_CLIPBOARD(pCODVARIANTE, pDENVARIANTE)

                ' Category paste: after confirmation, optionally removes the category's
                ' associations (MODE 40, category code in AUX) and then links each clipboard code
                ' with MODE 40 and the same AUX.
                Case 120

                    Dim pCODCATEGORIA As String = IIf(IsDBNull(valore("CODCATEGORIA")), "", valore("CODCATEGORIA"))
                    Dim pDENCATEGORIA As String = IIf(IsDBNull(valore("DENOMINAZIONE")), "", valore("DENOMINAZIONE"))
                    If pCODCATEGORIA.Trim = "" Then Exit Sub

                    Dim messaggio As String = ""
                    If _ckbCleanBeforePaste.Checked Then
                        messaggio = "Ripulire e incollare le varianti sulla CLIPBOARD in TUTTI GLI ARTICOLI dela CATEGORIA '" & pDENCATEGORIA & "'?"
                    Else
                        messaggio = "Incollare le varianti sulla CLIPBOARD in TUTTI GLI ARTICOLI dela CATEGORIA '" & pDENCATEGORIA & "'?"
                    End If

                    If Msg.Question(messaggio, True, 0) Then

                        Cursor.Current = Cursors.WaitCursor

                        If _ckbCleanBeforePaste.Checked Then
                            DB_VARIANTI_DISASSOCIA("", "", 40, pCODCATEGORIA)
                        End If

                        ' Codes are read from the clipboard grid, which RefreshCLIPBOARD keeps in
                        ' step with _DTClipBoard; rows with empty codes are skipped.
                        For r As Integer = 0 To _dgvCLIPBOARD.Rows.Count - 1
                            Dim pCODVARIANTE As String = _dgvCLIPBOARD.Rows(r).Cells("ColCODICEVARIANTECLIP").Value
                            If Not pCODVARIANTE.Trim = "" Then DB_VARIANTI_ASSOCIA(pCODVARIANTE, "", 40, pCODCATEGORIA)
                        Next
                        CaricaDGV_ARTICOLIVARIANTI(True)

                        Cursor.Current = Cursors.Default
                    End If

                Case 125

                    ' A DBNull group becomes -1, and only groups numbered 0 or above go on, so
                    ' group 0 is a valid target.
                    Dim pGruppo As Integer = IIf(IsDBNull(valore("GRUPPOTOUCH")), -1, valore("GRUPPOTOUCH"))
                    Dim pDescGruppo As String = IIf(IsDBNull(valore("DESCRIZIONE")), "", valore("DESCRIZIONE"))

                    If pGruppo >= 0 Then

                        Dim messaggio As String = ""
                        If _ckbCleanBeforePaste.Checked Then
                            messaggio = "Ripulire e incollare le varianti sulla CLIPBOARD in TUTTI GLI ARTICOLI del GRUPPO TOUCH '" & pDescGruppo & "'?"
                        Else
                            messaggio = "Incollare le varianti sulla CLIPBOARD in TUTTI GLI ARTICOLI del GRUPPO TOUCH '" & pDescGruppo & "'?"
                        End If

                        If Msg.Question(messaggio, True, 0) Then

                            Cursor.Current = Cursors.WaitCursor

                            If _ckbCleanBeforePaste.Checked Then
                                ' The clean step sends MODE 200 with the company and workstation
                                ' codes upper-cased and the group number in AUX, converted to a
                                ' string on the call.
                                DB_VARIANTI_DISASSOCIA(AppParameters.Azienda.ToUpper, AppParameters.Postazione.ToUpper, 200, pGruppo)
                            End If

                            For r As Integer = 0 To _dgvCLIPBOARD.Rows.Count - 1
                                Dim pCODVARIANTE As String = _dgvCLIPBOARD.Rows(r).Cells("ColCODICEVARIANTECLIP").Value
                                If Not pCODVARIANTE.Trim = "" Then DB_VARIANTI_ASSOCIA(pCODVARIANTE, AppParameters.Postazione.ToUpper, 200, pGruppo)
                            Next
                            CaricaDGV_ARTICOLIVARIANTI(True)

                            Cursor.Current = Cursors.Default

                        End If

                    End If

            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' In-memory clipboard of variant codes and names; each code is held once, and all shown
    ''' changes go through ADD_CLIPBOARD, REMOVE_CLIPBOARD or the clear button, each of which calls
    ''' RefreshCLIPBOARD.
    ''' </summary>
    Private _DTClipBoard As System.Data.DataTable = Nothing

    ''' <summary>
    ''' Rebuilds the clipboard grid from _DTClipBoard sorted by name, with four cells per row:
    ''' "&lt;-", code, name, "-&gt;", the column order the click handler relies on.
    ''' </summary>
    Private Sub RefreshCLIPBOARD(Optional ByVal restorePosition As Boolean = False)
        Try
            Dim primaRigaVisibile As Integer = -1
            If restorePosition Then primaRigaVisibile = _dgvCLIPBOARD.FirstDisplayedScrollingRowIndex

            _dgvCLIPBOARD.Rows.Clear()

            If Not IsNothing(_DTClipBoard) Then
                ' An empty filter selects every row, so the grid order follows DENVARIANTE
                ' ascending, not insertion order.
                Dim RW() As DataRow = _DTClipBoard.Select("", "DENVARIANTE ASC")
                _dgvCLIPBOARD.SuspendLayout()
                If RW.Length > 0 Then
                    Dim dr As DataRow = Nothing

                    For Each dr In RW

                        Dim pCODVARIANTE As String = dr("CODVARIANTE").ToString
                        Dim pDENVARIANTE As String = dr("DENVARIANTE").ToString

                        _dgvCLIPBOARD.Rows.Add("<-", pCODVARIANTE, pDENVARIANTE, "->")

                        With _dgvCLIPBOARD.Rows(_dgvCLIPBOARD.Rows.Count - 1)
                            ' The arrow cells get silver as both normal and selection colour so
                            ' they look the same whether or not the row is selected.
                            .Cells("ColFUNC1CLIP").Style.BackColor = Color.Silver
                            .Cells("ColFUNC1CLIP").Style.SelectionBackColor = Color.Silver
                            .Cells("ColFUNC2CLIP").Style.BackColor = Color.Silver
                            .Cells("ColFUNC2CLIP").Style.SelectionBackColor = Color.Silver
                        End With

                    Next
                End If
                _dgvCLIPBOARD.ResumeLayout()
            End If

            With _dgvCLIPBOARD
                ' The old scroll index is restored as saved; restorePosition defaults to False,
                ' and every shown caller uses the default.
                If restorePosition And primaRigaVisibile > -1 Then
                    .FirstDisplayedScrollingRowIndex = primaRigaVisibile
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the table and refreshes the grid; the database is not touched.
    ''' </summary>
    Private Sub _btnClearClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClearClipboard.Click
        Try
            _DTClipBoard.Rows.Clear()
            RefreshCLIPBOARD()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the code and name trimmed, so later lookups compare against trimmed values.
    ''' </summary>
    Private Sub ADD_CLIPBOARD(ByVal codiceVariante As String, ByVal denominazioneVariante As String)
        Try
            ' Single quotes are doubled so a code containing ' does not break the Select filter.
            ' A code is added only when no stored code is equal to it.
            Dim tbCK() As System.Data.DataRow = _DTClipBoard.Select("CODVARIANTE = '" & Replace(codiceVariante.Trim, "'", "''") & "'")
            ' Select returns an array of matches and UBound of an empty array is -1, so pSELECTED
            ' is 0 when the code is new and 1 when it is already present.
            Dim pSELECTED As Integer = UBound(tbCK) + 1
            ' The grid is refreshed even when nothing was added, so it always reflects the table.
            If pSELECTED = 0 Then _DTClipBoard.Rows.Add(codiceVariante.Trim, denominazioneVariante.Trim)
            RefreshCLIPBOARD()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the first row whose stored code equals codiceVariante exactly; the stored codes are
    ''' trimmed, so an untrimmed argument finds no match.
    ''' </summary>
    Private Sub REMOVE_CLIPBOARD(ByVal codiceVariante As String)
        Try
            If Not IsNothing(_DTClipBoard) Then
                Dim RW() As DataRow = _DTClipBoard.Select()
                If _DTClipBoard.Rows.Count > 0 Then
                    For r As Integer = 0 To _DTClipBoard.Rows.Count
                        Dim cv As String = _DTClipBoard.Rows(r)("CODVARIANTE").ToString
                        If cv = codiceVariante Then
                            ' Rows added by ADD_CLIPBOARD are never accepted, so Delete takes them
                            ' out of the table at once and the Exit For stops the loop before the
                            ' indexes shift.
                            _DTClipBoard.Rows(r).Delete()
                            Exit For
                        End If
                    Next
                End If
            End If
            RefreshCLIPBOARD()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every variant of the selected article to the clipboard, scanning all grid rows so
    ''' even a second run of the same article is included.
    ''' </summary>
    Private Sub _btnCopyOnClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCopyOnClipboard.Click
        Try
            If _dgvARTICOLIVARIANTI.SelectedRows.Count > 0 Then
                Dim pCODARTSELECTED As String = _dgvARTICOLIVARIANTI.SelectedRows(0).Cells("ColCODICEARTICOLO").Value.trim
                If Not pCODARTSELECTED.Trim = "" Then
                    For r As Integer = 0 To _dgvARTICOLIVARIANTI.Rows.Count - 1
                        ' Value is late-bound here, so .trim resolves at run time to String.Trim.
                        If _dgvARTICOLIVARIANTI.Rows(r).Cells("ColCODICEARTICOLO").Value.trim = pCODARTSELECTED Then
                            Dim pCODICEVARIANTE As String = _dgvARTICOLIVARIANTI.Rows(r).Cells("ColCODICEVARIANTE").Value
                            Dim pVARIANTE As String = _dgvARTICOLIVARIANTI.Rows(r).Cells("ColVARIANTE").Value
                            If Not pCODICEVARIANTE.Trim = "" Then
                                ADD_CLIPBOARD(pCODICEVARIANTE, pVARIANTE)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Pastes the clipboard onto the selected article, first removing its existing variants when
    ''' the clean option is checked.
    ''' </summary>
    Private Sub _btnCopyFromClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCopyFromClipboard.Click
        Try
            If _dgvARTICOLIVARIANTI.SelectedRows.Count > 0 Then
                Dim pCODARTSELECTED As String = _dgvARTICOLIVARIANTI.SelectedRows(0).Cells("ColCODICEARTICOLO").Value.trim
                If Not pCODARTSELECTED.Trim = "" Then

                    ' Removing before linking means a code both on the article and on the
                    ' clipboard ends up linked, not removed.
                    If _ckbCleanBeforePaste.Checked Then
                        DB_VARIANTI_DISASSOCIA("", pCODARTSELECTED, 90, "")
                    End If

                    ' Each code gets its own call and connection with MODE 0, and the grid is
                    ' reloaded once after the loop.
                    For r As Integer = 0 To _dgvCLIPBOARD.Rows.Count - 1
                        Dim pCODVARIANTE As String = _dgvCLIPBOARD.Rows(r).Cells("ColCODICEVARIANTECLIP").Value
                        If Not pCODVARIANTE.Trim = "" Then DB_VARIANTI_ASSOCIA(pCODVARIANTE, pCODARTSELECTED, 0, "")
                    Next
                    CaricaDGV_ARTICOLIVARIANTI(True)
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Header click on the name column opens a variant search in clipboard mode; row clicks use
    ''' "&lt;-" at column 0 to link to the selected article and "-&gt;" at column 3 to drop the
    ''' code.
    ''' </summary>
    Private Sub _dgvCLIPBOARD_CellMouseClickDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvCLIPBOARD.CellMouseDoubleClick, _dgvCLIPBOARD.CellMouseClick
        Try
            ' Header clicks end here so the row cases never index row -1.
            If e.RowIndex < 0 Then
                Select Case e.ColumnIndex
                    Case 2
                        'CREO UNA NUOVA ASSOCIAZIONE IN VARIANTI NUOVE
                        RicercaVarianteDaAssociareAdArticolo("")
                End Select
                Exit Sub
            End If

            Select Case e.ColumnIndex
                ' Linking needs a selected article with a non-empty code; otherwise the click does
                ' nothing.
                Case 0
                    'CLICK SULLA FRECCIA PER ASSOCIARE
                    'assegno la variante selezionata su C selected DTW
                    Dim pCODVARIANTE As String = _dgvCLIPBOARD.Rows(e.RowIndex).Cells("ColCODICEVARIANTECLIP").Value
                    If _dgvARTICOLIVARIANTI.SelectedRows.Count > 0 Then
                        'se ho un articolo selezionato
                        Dim pCODART As String = _dgvARTICOLIVARIANTI.SelectedRows(0).Cells("ColCODICEARTICOLO").Value.trim
                        If Not pCODART.Trim = "" Then 'se ho selezionato un articolo associo la variante
                            DB_VARIANTI_ASSOCIA(pCODVARIANTE, pCODART, 0, "")
                            CaricaDGV_ARTICOLIVARIANTI(True)
                        End If
                    End If
                ' The Clicks = 1 test keeps a double click from running the removal twice, since
                ' both the click and double-click events reach this handler.
                Case 3
                    'CLICK SULLA FRECCIA PER RIMUOVERE
                    'elimino la variante selezionata su KEY selected DTW
                    If e.Clicks = 1 Then REMOVE_CLIPBOARD(_dgvCLIPBOARD.Rows(e.RowIndex).Cells("ColCODICEVARIANTECLIP").Value)

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing any selection keeps clipboard rows unhighlighted, so the grid is used only through
    ''' its arrow cells.
    ''' </summary>
    Private Sub _dgvCLIPBOARD_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dgvCLIPBOARD.SelectionChanged
        Try
            _dgvCLIPBOARD.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every association after a warning; MODE 100 with empty codes is the same call used
    ''' by the clean step of _btnPASTEsuTutti.
    ''' </summary>
    Private Sub _btnGestioneAssociazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnGestioneAssociazioni.Click

        'DISASSOCIO TUTTE
        Try
            If Msg.Question("ATTENZIONE VERRANNO ELIMINATE INDISTINTAMENTE TUTTE LE ASSOCIAZIONI, PROCEDERE?", True, 0) Then
                DB_VARIANTI_DISASSOCIA("", "", 100, "")
                ' Reloaded without restorePosition, so the grid returns to its top and the
                ' previous selection is not restored.
                CaricaDGV_ARTICOLIVARIANTI()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Pastes every clipboard code with MODE 20 and empty article and AUX; with the clean option
    ''' all associations are removed first with MODE 100.
    ''' </summary>
    Private Sub _btnPASTEsuTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPASTEsuTutti.Click
        Try
            Dim messaggio As String = ""
            If _ckbCleanBeforePaste.Checked Then
                messaggio = "Ripulire e incollare le varianti sulla CLIPBOARD in TUTTI GLI ARTICOLI?"
            Else
                messaggio = "Incollare le varianti sulla CLIPBOARD in TUTTI GLI ARTICOLI?"
            End If
            If Msg.Question(messaggio, True, 0) Then
                Cursor.Current = Cursors.WaitCursor
                If _ckbCleanBeforePaste.Checked Then
                    DB_VARIANTI_DISASSOCIA("", "", 100, "")
                End If
                For r As Integer = 0 To _dgvCLIPBOARD.Rows.Count - 1
                    Dim pCODVARIANTE As String = _dgvCLIPBOARD.Rows(r).Cells("ColCODICEVARIANTECLIP").Value
                    If Not pCODVARIANTE.Trim = "" Then DB_VARIANTI_ASSOCIA(pCODVARIANTE, "", 20, "")
                Next
                CaricaDGV_ARTICOLIVARIANTI(True)
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the category search; the chosen category is handled in valoreConfermato case 120, and
    ''' a second press while a search is open closes it instead.
    ''' </summary>
    Private Sub _btnPASTEsuTuttaLaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPASTEsuTuttaLaCategoria.Click
        Try
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 120
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 120, 1, Nothing, Nothing, True, False)
                _frmRicerca.ShowDialog(Me)
            Else
                _frmRicerca.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnPASTEsuTuttoIlGruppoTouch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPASTEsuTuttoIlGruppoTouch.Click
        Try
            Dim parametri(0) As System.Data.SqlClient.SqlParameter
            ' The touch-group search gets the workstation code as a 10-character NChar parameter;
            ' the chosen group is handled in valoreConfermato case 125.
            parametri(0) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 125
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 125, 1, parametri, Nothing, True, False)
                _frmRicerca.ShowDialog(Me)
            Else
                _frmRicerca.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


#End Region

End Class
