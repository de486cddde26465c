' Maintains a grid of variant records and, beside it, a grid of the articles associated with the
' selected variant. Each variant row holds a name, six price-variation values, an optional bulk
' article with a quantity, and action cells. The constructor sizes the form and starts
' _tmrKickStart, whose tick runs CaricaDGVVarianti. That method reads SP_VARIANTI_SELECT_DGW and
' adds a blank last row for new entries. Grid edits are checked in CellEndEdit and saved through
' ProceduraAggiornamentoInserimento, which calls SP_VARIANTI_INSERT_UPDATE and then links the
' lower grid's articles. One search dialog serves both the bulk article (mode 101) and new
' associations (mode 102); _ricercaMODE and _rowIndexRigaPerRicerca carry the case and the target
' row to its valoreConfermato handler.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class A045_AnagraficheVarianti

#Region " FIELDS "

    ''' <summary>
    ''' Rescaling helper built in the constructor against a 1024x768 reference; FormClosed disposes
    ''' it and clears the reference.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A045_AnagraficheVarianti"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' MDI container given by the caller; when it is Nothing the form is positioned on its own and
    ''' the two offsets below are reset to zero.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Value of the current cell captured in CellBeginEdit; CellEndEdit compares the new value with
    ''' it to detect a change, and writes it back whenever input is rejected or a save fails.
    ''' </summary>
    Private _cellaInModificaBuffer As String = ""
    ''' <summary>
    ''' Index in _dgvVarianti of the row that a search result must update; it is set before either
    ''' search dialog is opened and read in _frmRicerca_valoreConfermato.
    ''' </summary>
    Private _rowIndexRigaPerRicerca As Integer = -1

    ''' <summary>
    ''' Declared WithEvents so that FormClosed and valoreConfermato of the search dialog are handled
    ''' here; it is Nothing while no search dialog exists.
    ''' </summary>
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    ''' <summary>
    ''' 101 sends the chosen row to the bulk-article cells of a variant; 102 adds it to the
    ''' associated-articles grid.
    ''' </summary>
    Private _ricercaMODE As Integer = 0

#End Region

#Region " NEW LOAD "

    ''' <summary>
    ''' Stores the caller, the MDI container and the offsets, fixes the size and position, builds
    ''' the rescaling helper and arms the start-up timer; any exception is reported through Msg.Err
    ''' and not rethrown.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            ' Add any initialization after the InitializeComponent() call.
            Dim __FormWidth As Integer = 850
            Dim __FormHeight As Integer = 655
            ' Centres the form on a 1024x768 area: (1024-850)/2 = 87 and (768-655)/2 = 56.5, which
            ' the conversion to Integer rounds to even, giving 56.
            Dim __FormPosX As Integer = (1024 - __FormWidth) / 2
            Dim __FormPosY As Integer = (768 - __FormHeight) / 2

            With Me
                .Width = __FormWidth
                .Height = __FormHeight
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                ' Inside an MDI container the form starts at the container's top-left corner;
                ' otherwise it uses the centred position computed above.
                .Location = If(Not IsNothing(_contenitoreMDI), New Point(0, 0), New Point(__FormPosX, __FormPosY))
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container there is no MDI frame to offset, so the offsets added to
                    ' the title and border sizes of the rescaling helper are zeroed.
                    _offsetMDIX = 0
                    _offsetMDIY = 0
                End If
            End With

            '------------------------------------------------
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, __FormWidth, __FormHeight)
            '------------------------------------------------

            CaricaImmagini()
            CaricaTesti()
            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If

            Me.Refresh()

            ' The grid is not filled here; the load runs on the first timer tick, after
            ' construction has finished.
            _tmrKickStart.Enabled = True

        Catch ex As Exception
            ' Errors are shown through Msg.Err and swallowed, so the caller still receives a form
            ' object even when initialisation stopped halfway.
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me

            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, where the rescaling helper is released.
    ''' </summary>
    Private Sub _btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Call Me.Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Disposes the rescaling helper and asks F_Application.Clean_GC to run; a False result is
    ''' turned into an exception only so that it is reported through the same Msg.Err path.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Start-up handler for the timer armed in the constructor; the timer is disabled first so the
    ''' variant list is loaded once only.
    ''' </summary>
    Private Sub INIZIALIZZA(sender As System.Object, e As System.EventArgs) Handles _tmrKickStart.Tick
        Try
            _tmrKickStart.Enabled = False
            CaricaDGVVarianti()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


#End Region

#Region " RIPULISCI "

    ''' <summary>
    ''' Rebuilds the variant list from the database, so cell values not yet stored by
    ''' ProceduraAggiornamentoInserimento are dropped and the blank insert row is reset.
    ''' </summary>
    Private Sub _btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles _btnAnnulla.Click
        Try
            CaricaDGVVarianti()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " DGW VARIANTE "

    ''' <summary>
    ''' Clears and refills _dgvVarianti from the database, then appends one blank row for new
    ''' entries. With restorePosition the previous scroll position is kept; otherwise the name cell
    ''' of the blank row is focused and opened for editing.
    ''' </summary>
    Private Sub CaricaDGVVarianti(Optional ByVal restorePosition As Boolean = False)
        Try

            Dim __tabDati As DataTable = DB_VARIANTI_SELECT_DGW(AppParameters.Postazione)
            Dim __tabDatiRiga As DataRow
            Dim __tabRows() As DataRow
            Dim __posRigaSelected As Integer = -1

            ' The first visible row must be read before Rows.Clear, since clearing the grid loses
            ' the scroll position.
            If restorePosition Then __posRigaSelected = _dgvVarianti.FirstDisplayedScrollingRowIndex

            ' The status label is emptied here, so any message meant to survive a reload has to be
            ' written after this method returns.
            _lblInfo.Text = ""
            _dgvVarianti.Rows.Clear()

            ' DB_VARIANTI_SELECT_DGW returns a table object even after a caught error, so this
            ' branch is entered and the blank row is still added when the query fails.
            If Not IsNothing(__tabDati) Then
                __tabRows = __tabDati.Select
                If __tabRows.Length > 0 Then
                    __tabDatiRiga = Nothing
                    For Each __tabDatiRiga In __tabRows
                        Dim __codice As String = __tabDatiRiga.Item("CODVARIANTE").ToString
                        Dim __denominazione As String = __tabDatiRiga.Item("DENOMINAZIONE").ToString
                        Dim __PPOS As String
                        Dim __PNEG As String
                        Dim __P1 As String
                        Dim __P2 As String
                        Dim __P3 As String
                        Dim __P4 As String
                        ' Prices are shown with two decimals in the current culture, for example
                        ' 2.5 becomes "2,50" under an Italian culture. A DBNull in any of these
                        ' columns makes CDec throw, so the Catch reports it and the remaining
                        ' rows, blank row included, are not added.
                        __PPOS = Format(CDec(__tabDatiRiga.Item("VARIAZIONE_POS")), "0.00")
                        __PNEG = Format(CDec(__tabDatiRiga.Item("VARIAZIONE_NEG")), "0.00")
                        __P1 = Format(CDec(__tabDatiRiga.Item("VARIAZIONE_POS_1")), "0.00")
                        __P2 = Format(CDec(__tabDatiRiga.Item("VARIAZIONE_POS_2")), "0.00")
                        __P3 = Format(CDec(__tabDatiRiga.Item("VARIAZIONE_POS_3")), "0.00")
                        __P4 = Format(CDec(__tabDatiRiga.Item("VARIAZIONE_POS_4")), "0.00")
                        Dim __CODICEARTICOLOSFUSO As String = __tabDatiRiga.Item("CODARTICOLOSFUSO").ToString
                        ' No fixed format is applied to the quantity, so a stored 1.5 is shown as
                        ' the culture's text for 1.5.
                        Dim __QTAINUDMASFUSO As String = CStr(CDec(__tabDatiRiga.Item("QTAINUDMASFUSO")))
                        Dim __UDMAARTICOLOSFUSO As String = __tabDatiRiga.Item("UDMAARTICOLOSFUSO").ToString
                        Dim __ARTICOLOSFUSO As String = __tabDatiRiga.Item("ARTICOLOSFUSOCONSUMATO").ToString
                        '------------------------------------------------------------

                        With _dgvVarianti

                            ' The position of each value fixes the column indexes used elsewhere:
                            ' 1 is the name, 2 to 7 the six prices, 9 the bulk quantity, 11 the
                            ' bulk article that opens the search, and 12 and 13 the "<-" and
                            ' "CANC" action cells tested in the click handler.
                            .Rows.Add(__codice, __denominazione, __PPOS, __PNEG, __P1, __P2, __P3, __P4, __CODICEARTICOLOSFUSO, __QTAINUDMASFUSO, __UDMAARTICOLOSFUSO, __ARTICOLOSFUSO, "<-", "CANC")
                            .Rows(.Rows.Count - 1).ReadOnly = False
                            ' Every cell is locked first, and only the editable ones are reopened
                            ' below, so any column added later starts read-only.
                            For Each __cella As DataGridViewCell In .Rows(.Rows.Count - 1).Cells : __cella.ReadOnly = True : Next
                            '----------------------------------------------------------------------------------------------------------------------------------------------------
                            With .Rows(.Rows.Count - 1).Cells("ColDELSFUSO").Style
                                .BackColor = Color.Silver
                                .SelectionBackColor = Color.Yellow
                            End With
                            With .Rows(.Rows.Count - 1).Cells("ColELIMINA").Style
                                .BackColor = Color.Silver
                                .SelectionBackColor = Color.Yellow
                            End With
                            '----------------------------------------------------------------------------------------
                            With .Rows(.Rows.Count - 1)
                                ' The quantity can be edited only when a bulk article code is
                                ' present; for example a code of "   " trims to "" and leaves the
                                ' quantity locked.
                                .Cells("ColQTAINUDMASFUSO").ReadOnly = Not (.Cells("ColCODICEARTICOLOSFUSO").Value.TRIM <> "")
                            End With
                            '-------------------------------------------------------------------------------------------------------------------------
                            .Rows(.Rows.Count - 1).Cells("ColDENOMINAZIONE").ReadOnly = False
                            ' Only the name and the six price cells are reopened; code and
                            ' bulk-article cells stay read-only and change only through the search
                            ' dialog or the "<-" cell.
                            .Rows(.Rows.Count - 1).Cells("ColPPOS").ReadOnly = False
                            .Rows(.Rows.Count - 1).Cells("ColPNEG").ReadOnly = False
                            .Rows(.Rows.Count - 1).Cells("ColP1").ReadOnly = False
                            .Rows(.Rows.Count - 1).Cells("ColP2").ReadOnly = False
                            .Rows(.Rows.Count - 1).Cells("ColP3").ReadOnly = False
                            .Rows(.Rows.Count - 1).Cells("ColP4").ReadOnly = False

                        End With

                    Next
                End If
                With _dgvVarianti
                    ' Blank insert row. Its empty code is what ProceduraAggiornamentoInserimento
                    ' and DB_VARIANTI_INSERT_UPDATE use to choose an insert, and "INS" in the last
                    ' cell makes the click handler save it rather than delete it.
                    .Rows.Add("", "", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00", "", 0, "", "", "<-", "INS")
                    .Rows(.Rows.Count - 1).ReadOnly = False
                    For Each __cella As DataGridViewCell In .Rows(.Rows.Count - 1).Cells : __cella.ReadOnly = True : Next
                    With .Rows(.Rows.Count - 1).Cells("ColDELSFUSO").Style
                        .BackColor = Color.Silver
                        .SelectionBackColor = Color.Yellow
                    End With
                    With .Rows(.Rows.Count - 1).Cells("ColELIMINA").Style
                        .BackColor = Color.Silver
                        .SelectionBackColor = Color.Yellow
                    End With
                    .Rows(.Rows.Count - 1).Cells("ColDENOMINAZIONE").ReadOnly = False
                    .Rows(.Rows.Count - 1).Cells("ColPPOS").ReadOnly = False
                    .Rows(.Rows.Count - 1).Cells("ColPNEG").ReadOnly = False
                    .Rows(.Rows.Count - 1).Cells("ColP1").ReadOnly = False
                    .Rows(.Rows.Count - 1).Cells("ColP2").ReadOnly = False
                    .Rows(.Rows.Count - 1).Cells("ColP3").ReadOnly = False
                    .Rows(.Rows.Count - 1).Cells("ColP4").ReadOnly = False
                    ' Selecting the blank row makes SelectionChanged find an empty code and empty
                    ' the associated-articles grid, so articles picked next are collected for the
                    ' new variant.
                    .ClearSelection()
                    _dgvVarianti.Rows(_dgvVarianti.Rows.Count - 1).Selected = True
                End With
            End If

            ' When the scroll position is restored no cell is put into edit mode; otherwise the
            ' user can start typing the next variant name at once.
            If restorePosition And __posRigaSelected > -1 Then
                _dgvVarianti.FirstDisplayedScrollingRowIndex = __posRigaSelected
            Else
                _dgvVarianti.CurrentCell = _dgvVarianti.Rows(_dgvVarianti.Rows.Count - 1).Cells("colDENOMINAZIONE")
                _dgvVarianti.BeginEdit(False)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before every cell edit, so the buffer always refers to the cell about to be edited.
    ''' </summary>
    Private Sub _dgvVarianti_CellBeginEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgvVarianti.CellBeginEdit
        Try
            _cellaInModificaBuffer = _dgvVarianti.CurrentCell.Value
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The grid reuses its editing TextBox between cells, so the KeyUp handler is removed before
    ''' being added again to keep a single subscription; an editing control that is not a TextBox
    ''' fails the cast and is reported by the Catch.
    ''' </summary>
    Private Sub _dgvVarianti_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles _dgvVarianti.EditingControlShowing
        Try
            Dim __cella As TextBox = e.Control
            If Not IsNothing(__cella) Then
                RemoveHandler __cella.KeyUp, AddressOf _dgvAssociazioneVarianti_cellKeyup
                AddHandler __cella.KeyUp, AddressOf _dgvAssociazioneVarianti_cellKeyup
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Handles Enter typed in the name cell of the blank last row. Moving the current cell to
    ''' colELIMINA ends the edit; CellEndEdit does not save the last row, so the insert is done
    ''' here. On failure the name cell is reopened; on success the grid has already been reloaded
    ''' with a new blank row.
    ''' </summary>
    Private Sub _dgvAssociazioneVarianti_cellKeyup(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Try
            With _dgvVarianti
                'gestione di una riga aggiunta sotto INVIO
                If e.KeyCode = Keys.Enter AndAlso .CurrentRow.Index = .Rows.Count - 1 AndAlso .CurrentCell.ColumnIndex = 1 Then
                    _dgvVarianti.CurrentCell = _dgvVarianti.Rows(.CurrentRow.Index).Cells("colELIMINA")
                    If Not ProceduraAggiornamentoInserimento(.CurrentRow.Index) Then
                        _dgvVarianti.CurrentCell = _dgvVarianti.Rows(.CurrentRow.Index).Cells("colDENOMINAZIONE")
                        _dgvVarianti.BeginEdit(False)
                    End If
                End If
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Validates an edited cell and, for rows above the blank insert row, saves it at once. The
    ''' blank row is only validated here and is saved from the Enter key or the "INS" cell.
    ''' </summary>
    Private Sub _dgvVarianti_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvVarianti.CellEndEdit
        Try
            ' Cells left with their original value are neither validated nor saved again.
            If _dgvVarianti.CurrentCell.Value <> _cellaInModificaBuffer Then
                Dim __PL As String
                Dim __QTA As String

                Select Case e.ColumnIndex
                    Case 1
                        ' A non-empty name on an existing row is saved; if the save fails, for
                        ' example because the name is already used, the previous name is put back.
                        If _dgvVarianti.Rows(e.RowIndex).Cells(e.ColumnIndex).Value <> "" Then
                            If e.RowIndex < _dgvVarianti.Rows.Count - 1 Then
                                If Not ProceduraAggiornamentoInserimento(e.RowIndex) Then
                                    _dgvVarianti.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = _cellaInModificaBuffer
                                End If
                            End If
                        Else
                            ' An existing variant may not lose its name, so the old value is
                            ' restored with a message; on the blank row an empty name is simply
                            ' left for the user to fill.
                            If e.RowIndex < _dgvVarianti.Rows.Count - 1 Then
                                _lblInfo.Text = "Valorizzare la Denominazione..."
                                _dgvVarianti.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = _cellaInModificaBuffer
                            End If
                        End If
                    Case 2, 3, 4, 5, 6, 7
                        ' The text is first passed through GestioneStringhe.SPCV, and only a
                        ' result accepted by IsNumeric is stored, rewritten with two decimals, for
                        ' example "3" becomes "3,00" under an Italian culture.
                        __PL = GestioneStringhe.SPCV(_dgvVarianti.CurrentCell.Value.ToString)
                        If IsNumeric(__PL) Then
                            _dgvVarianti.CurrentCell.Value = Format(CDec(__PL), "0.00")
                            If e.RowIndex < _dgvVarianti.Rows.Count - 1 Then
                                If Not ProceduraAggiornamentoInserimento(e.RowIndex) Then
                                    _dgvVarianti.CurrentCell.Value = _cellaInModificaBuffer
                                End If
                            End If
                        Else
                            _lblInfo.Text = "Valore non valido..."
                            _dgvVarianti.CurrentCell.Value = _cellaInModificaBuffer
                        End If

                    Case 9

                        ' The quantity is stored as its absolute value, so "-2,5" is saved as 2.5;
                        ' text that is not numeric restores the previous value.
                        __QTA = GestioneStringhe.SPCV(_dgvVarianti.CurrentCell.Value.ToString)
                        If IsNumeric(__QTA) Then
                            _dgvVarianti.CurrentCell.Value = Math.Abs(Double.Parse(__QTA)).ToString
                            If e.RowIndex < _dgvVarianti.Rows.Count - 1 Then
                                If Not ProceduraAggiornamentoInserimento(e.RowIndex) Then
                                    _dgvVarianti.CurrentCell.Value = _cellaInModificaBuffer
                                End If
                            End If
                        Else
                            _lblInfo.Text = "Valore non valido..."
                            _dgvVarianti.CurrentCell.Value = _cellaInModificaBuffer
                        End If
                End Select
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both single and double clicks on the variant grid by column index; header clicks
    ''' (row index -1) are ignored.
    ''' </summary>
    Private Sub _dgvVarianti_CellMouseClickDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvVarianti.CellMouseClick, _dgvVarianti.CellMouseDoubleClick
        Try
            If e.RowIndex >= 0 Then
                Select Case e.ColumnIndex

                    Case 11
                        ' click sulla cella"...",  sviluppo la ricerca sull'articolo sfuso o su altro articolo derivante da fornitore e memorizzo il codice con denominazione                        
                        _rowIndexRigaPerRicerca = e.RowIndex
                        RicercaArticoloSfusoPerVariante()

                    Case 12
                        'click sulla cella "<-" cancello l'articolo sfuso memorizzato precedentemente

                        With _dgvVarianti.Rows(e.RowIndex)
                            ' Clearing the bulk article also zeroes its quantity and locks the
                            ' quantity cell, matching the rule applied in CaricaDGVVarianti for
                            ' rows without a bulk code.
                            .Cells("ColCODICEARTICOLOSFUSO").Value = ""
                            .Cells("ColQTAINUDMASFUSO").Value = 0
                            .Cells("ColUDMAARTICOLOSFUSO").Value = ""
                            .Cells("ColARTICOLOSFUSO").Value = ""
                            .Cells("ColQTAINUDMASFUSO").ReadOnly = True
                        End With

                        ' Existing rows are saved at once; on the blank row the cleared values
                        ' wait for the insert.
                        If e.RowIndex < _dgvVarianti.Rows.Count - 1 Then
                            ProceduraAggiornamentoInserimento(e.RowIndex)
                        End If

                        'click sulla cella "CANC" permette l'eliminazione della variante
                    Case 13

                        With _dgvVarianti.Rows(e.RowIndex).Cells("colELIMINA")
                            ' The text of the cell decides the action: "CANC" on stored rows
                            ' deletes, "INS" on the blank row inserts.
                            If .Value = "CANC" Then
                                'delete
                                If Msg.Question("Eliminare definitivamente la variante?", True, 0) Then
                                    ' DB_VARIANTI_DELETE reports its own errors and returns no
                                    ' result, so the grid row below is removed whatever the
                                    ' database outcome; the name is read for the message before
                                    ' the row is removed.
                                    DB_VARIANTI_DELETE(_dgvVarianti.Rows(e.RowIndex).Cells("ColCODICE").Value)
                                    _lblInfo.Text = "Variante " & _dgvVarianti.Rows(e.RowIndex).Cells("ColDENOMINAZIONE").Value & " ELIMINATA."
                                    _dgvVarianti.Rows.Remove(_dgvVarianti.Rows(e.RowIndex))
                                End If
                            ElseIf .Value = "INS" Then
                                'Insert/Update
                                If Not ProceduraAggiornamentoInserimento(e.RowIndex) Then
                                    _dgvVarianti.CurrentCell = _dgvVarianti.Rows(e.RowIndex).Cells("colDENOMINAZIONE")
                                    _dgvVarianti.BeginEdit(False)
                                End If
                            End If
                        End With


                End Select
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one grid row through DB_VARIANTI_INSERT_UPDATE and returns True only when the
    ''' procedure reports 0. An empty code inserts and an existing code updates. After a successful
    ''' save every article listed in _dgvArticoliAssociati is linked to the returned variant code.
    ''' </summary>
    Private Function ProceduraAggiornamentoInserimento(indiceRiga As Integer) As Boolean
        ProceduraAggiornamentoInserimento = False

        Try
            Dim __CODICE As String
            Dim __DENOMINAZIONE As String
            Dim __PPOS As Decimal
            Dim __PNEG As Decimal
            Dim __P1 As Decimal
            Dim __P2 As Decimal
            Dim __P3 As Decimal
            Dim __P4 As Decimal
            Dim __CODICEARTICOLOSFUSO As String
            Dim __QTAINUDMASFUSO As Decimal
            Dim __codiceVarianteOUTPUT As String

            __CODICE = _dgvVarianti.Rows(indiceRiga).Cells("ColCODICE").Value
            __DENOMINAZIONE = _dgvVarianti.Rows(indiceRiga).Cells("ColDENOMINAZIONE").Value
            ' Cell values are converted implicitly to Decimal using the current culture; text that
            ' cannot be converted throws, is reported by the Catch, and leaves the result False.
            __PPOS = _dgvVarianti.Rows(indiceRiga).Cells("ColPPOS").Value
            __PNEG = _dgvVarianti.Rows(indiceRiga).Cells("ColPNEG").Value
            __P1 = _dgvVarianti.Rows(indiceRiga).Cells("ColP1").Value
            __P2 = _dgvVarianti.Rows(indiceRiga).Cells("ColP2").Value
            __P3 = _dgvVarianti.Rows(indiceRiga).Cells("ColP3").Value
            __P4 = _dgvVarianti.Rows(indiceRiga).Cells("ColP4").Value
            __CODICEARTICOLOSFUSO = _dgvVarianti.Rows(indiceRiga).Cells("ColCODICEARTICOLOSFUSO").Value
            __QTAINUDMASFUSO = _dgvVarianti.Rows(indiceRiga).Cells("ColQTAINUDMASFUSO").Value

            ' A missing or blank name stops the save before any database call, and the result
            ' stays False.
            If IsNothing(__DENOMINAZIONE) OrElse __DENOMINAZIONE.Trim = "" Then
                _lblInfo.Text = "Valorizzare la Denominazione..."
            Else
                __codiceVarianteOUTPUT = ""
                Select Case DB_VARIANTI_INSERT_UPDATE(__CODICE, __DENOMINAZIONE, __PPOS, __PNEG, __P1, __P2, __P3, __P4, __CODICEARTICOLOSFUSO, __QTAINUDMASFUSO, __codiceVarianteOUTPUT)
                    Case 0
                        ' Articles chosen while the blank row was selected exist only in the lower
                        ' grid until now; here they are linked to the code just assigned. For an
                        ' existing variant the listed links are sent again.
                        If _dgvArticoliAssociati.Rows.Count > 0 Then
                            For riga As Integer = 0 To _dgvArticoliAssociati.Rows.Count - 1
                                DB_VARIANTI_ASSOCIA(__codiceVarianteOUTPUT, _dgvArticoliAssociati.Rows(riga).Cells("ColCodArticoloAssociato").Value, 0, "")
                            Next
                        End If
                        ProceduraAggiornamentoInserimento = True

                        ' A new variant needs a reload to show its assigned code and a fresh blank
                        ' row. The message is set after CaricaDGVVarianti, because that method
                        ' empties _lblInfo.
                        If __CODICE.Trim = "" Then
                            CaricaDGVVarianti()
                            _lblInfo.Text = "Nuova variante " & __DENOMINAZIONE & " INSERITA."
                        Else
                            _lblInfo.Text = "Variante " & __DENOMINAZIONE & " AGGIORNATA."
                        End If
                    ' 1 means the name is already in use; the result stays False, so callers
                    ' restore the old value or reopen the name cell. A -1 from a failed call
                    ' matches no case and also leaves False.
                    Case 1
                        _lblInfo.Text = "Variante " & __DENOMINAZIONE & " già presente..."
                End Select
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Function

    ''' <summary>
    ''' Keeps the associated-articles grid in step with the selected variant: a stored code loads
    ''' its articles, and the blank insert row or no selection empties the grid.
    ''' </summary>
    Private Sub _dgvVarianti_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles _dgvVarianti.SelectionChanged
        Try
            If _dgvVarianti.SelectedRows.Count > 0 Then
                ' Appending "" turns a Nothing cell value into an empty string before Trim is
                ' called.
                Dim __codice As String = _dgvVarianti.SelectedRows(0).Cells("colCODICE").Value & ""
                _lblCodiceDGW.Text = __codice
                If __codice.Trim <> "" Then
                    CaricaDGVArticoliAssociati(__codice)
                Else
                    _dgvArticoliAssociati.Rows.Clear()
                End If
            Else
                _lblCodiceDGW.Text = ""
                _dgvArticoliAssociati.Rows.Clear()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " DGW ARTICOLI "

    ''' <summary>
    ''' Clicks on the associated-articles grid. A row index below 0 is a header click: headers 0 to
    ''' 2 open the article search for the selected variant, and header 3 removes every association
    ''' after confirmation. On data rows, columns 1 and 2 open the search and column 3 removes that
    ''' one article.
    ''' </summary>
    Private Sub _dgvArticoliAssociati_CellMouseClickDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvArticoliAssociati.CellMouseClick, _dgvArticoliAssociati.CellMouseDoubleClick
        Try
            If e.RowIndex < 0 Then
                Select Case e.ColumnIndex
                    Case 0, 1, 2
                        If _dgvVarianti.SelectedRows.Count > 0 Then
                            _rowIndexRigaPerRicerca = _dgvVarianti.SelectedRows(0).Index
                            RicercaArticoloDaAssociareAVariante()
                        End If
                    Case 3
                        If _dgvVarianti.SelectedRows.Count > 0 Then
                            Dim __codVariante As String = _dgvVarianti.SelectedRows(0).Cells("ColCODICE").Value
                            If __codVariante.Trim <> "" Then
                                If Msg.Question("Rimuovere tutti gli articoli associati alla variante?", True, 0) Then
                                    ' An empty article code is sent with mode 80, and the grid is
                                    ' then reloaded from the database to show what remains.
                                    DB_VARIANTI_DISASSOCIA(__codVariante, "", 80, "")
                                    CaricaDGVArticoliAssociati(__codVariante)
                                End If
                            End If
                        End If
                End Select
            Else
                Select Case e.ColumnIndex
                    Case 1, 2
                        _rowIndexRigaPerRicerca = _dgvVarianti.SelectedRows(0).Index
                        RicercaArticoloDaAssociareAVariante()
                    Case 3
                        Dim __codVariante As String = ""
                        Dim __codArticolo As String = _dgvArticoliAssociati.Rows(e.RowIndex).Cells("ColCodArticoloAssociato").Value
                        ' The row is removed from the grid first; the database link is removed
                        ' only when the selected variant has a code, since the blank row's
                        ' articles are not stored yet.
                        _dgvArticoliAssociati.Rows.Remove(_dgvArticoliAssociati.Rows(e.RowIndex))
                        If _dgvVarianti.SelectedRows.Count > 0 Then
                            __codVariante = _dgvVarianti.SelectedRows(0).Cells("colCODICE").Value
                            If __codVariante.Trim <> "" Then
                                DB_VARIANTI_DISASSOCIA(__codVariante, __codArticolo, 0, "")
                            End If
                        End If
                End Select

            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and refills the associated-articles grid for one variant code from
    ''' SP_VARIANTI_ARTICOLI_ASSOCIATI, adding a "&lt;-" cell to each row that the click handler
    ''' treats as remove.
    ''' </summary>
    Private Sub CaricaDGVArticoliAssociati(ByVal codiceVariante As String, Optional ByVal restorePosition As Boolean = False)

        Try
            Dim __tabDati As DataTable = DB_VARIANTI_SELECT_DGW_AS(AppParameters.Postazione, codiceVariante)
            Dim __tabDatiRiga As DataRow
            Dim __tabRows() As DataRow

            _dgvArticoliAssociati.Rows.Clear()

            If Not IsNothing(__tabDati) Then
                __tabRows = __tabDati.Select
                If __tabRows.Length > 0 Then
                    __tabDatiRiga = Nothing
                    For Each __tabDatiRiga In __tabRows
                        Dim __codice As String = __tabDatiRiga.Item("CODE").ToString
                        Dim __denominazione As String = __tabDatiRiga.Item("DENOMINAZIONE").ToString
                        Dim __codArtFor As String = __tabDatiRiga.Item("CODICE").ToString

                        _dgvArticoliAssociati.Rows.Add(__codice, __denominazione, __codArtFor, "<-")
                        With _dgvArticoliAssociati.Rows(_dgvArticoliAssociati.Rows.Count - 1).Cells("ColFUNC").Style
                            .BackColor = Color.Silver
                            .SelectionBackColor = Color.Silver
                        End With
                    Next
                    _dgvArticoliAssociati.ClearSelection()

                End If
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Any selection in the associated-articles grid is cleared as soon as it is made, so no row
    ''' ever stays highlighted; clicks are still handled through the cell-click events.
    ''' </summary>
    Private Sub _dgvArticoliAssociati_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles _dgvArticoliAssociati.SelectionChanged
        Try
            _dgvArticoliAssociati.ClearSelection()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region " DB ROUTINES "

    ''' <summary>
    ''' Runs SP_VARIANTI_SELECT_DGW with no parameters and no transaction on its own connection.
    ''' After a caught error the table is returned as it stands, and the connection is closed in
    ''' Finally in every case.
    ''' </summary>
    Private Function DB_VARIANTI_SELECT_DGW(ByVal codpostazione As String) As DataTable
        ' In Restituzione
        Dim myDTBRis As New DataTable("RESULTS")
        Dim DBC As New SqlConnection
        Try
            DBC.ConnectionString = GestioneDB.CNS
            DBC.Open()
            Dim mySqTrans As SqlTransaction = Nothing
            Dim CommandSP As String = "SP_VARIANTI_SELECT_DGW"
            Dim myCmdParameter As SqlParameter() = Nothing
            GestioneDB.FillDataTableBySPInTransazione(DBC, mySqTrans, CommandSP, myCmdParameter, myDTBRis)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)

        Finally
            GestioneDB.KillConn(DBC)
        End Try
        Return myDTBRis
    End Function

    Private Function DB_VARIANTI_INSERT_UPDATE(ByVal codiceVariante As String, ByVal denominazione As String, ByVal prezzoPos As Decimal, ByVal prezzoNeg As Decimal, ByVal prezzo1 As Decimal, ByVal prezzo2 As Decimal, ByVal prezzo3 As Decimal, ByVal prezzo4 As Decimal, ByVal codiceArticoloSfuso As String, ByVal qtaUDMASfuso As Decimal, ByRef codiceVarianteOUTPUT As String) As Integer
        'In Restituzione
        DB_VARIANTI_INSERT_UPDATE = 0
        Dim DBC As New SqlConnection
        Try
            DBC.ConnectionString = GestioneDB.CNS
            DBC.Open()
            ' There are 17 parameters, indexed 0 to 16. @ESITO and @CODICEVARIANTE are outputs and
            ' are read only after EseguiSPInTransazione returns.
            Dim myParams(16) As SqlParameter
            myParams(0) = GestioneDB.GetPar__IN("@CODVARIANTE", codiceVariante, SqlDbType.NChar, 16)
            ' Both keys are sent upper-cased and typed as three-character NChar.
            myParams(1) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            myParams(2) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            myParams(3) = GestioneDB.GetPar__IN("@DENOMINAZIONE", denominazione, SqlDbType.VarChar, 200)
            myParams(4) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            ' The update time is sent as SmallDateTime, which SQL Server stores only to the
            ' minute.
            myParams(5) = GestioneDB.GetPar__IN("@DATAULTIMOAGGIORNAMENTO", Date.Now, SqlDbType.SmallDateTime)
            myParams(6) = GestioneDB.GetPar__IN("@PREZZOP", prezzoPos, SqlDbType.Float)
            myParams(7) = GestioneDB.GetPar__IN("@PREZZON", prezzoNeg, SqlDbType.Float)
            ' Mode 1 is chosen for a blank code (new variant) and mode 2 for an existing one, for
            ' example "   " gives 1.
            myParams(8) = GestioneDB.GetPar__IN("@MODE", IIf(codiceVariante.Trim = "", 1, 2), SqlDbType.Int)
            myParams(9) = GestioneDB.GetPar__IN("@PREZZOP1", prezzo1, SqlDbType.Float)
            myParams(10) = GestioneDB.GetPar__IN("@PREZZOP2", prezzo2, SqlDbType.Float)
            myParams(11) = GestioneDB.GetPar__IN("@PREZZOP3", prezzo3, SqlDbType.Float)
            myParams(12) = GestioneDB.GetPar__IN("@PREZZOP4", prezzo4, SqlDbType.Float)
            myParams(13) = GestioneDB.GetPar__IN("@CODARTICOLOSFUSO", codiceArticoloSfuso, SqlDbType.NChar, 16)
            ' Without a bulk article code the quantity is forced to 0, whatever the grid cell
            ' holds.
            myParams(14) = GestioneDB.GetPar__IN("@QTAINUDMASFUSO", IIf(codiceArticoloSfuso.Trim = "", 0, qtaUDMASfuso), SqlDbType.Float)
            myParams(15) = GestioneDB.GetPar_OUT("@ESITO", 0, SqlDbType.TinyInt)
            myParams(16) = GestioneDB.GetPar_OUT("@CODICEVARIANTE", "", SqlDbType.NChar, 16)

            Dim mySqTrans As SqlTransaction = Nothing
            Dim CommandSP As String = "SP_VARIANTI_INSERT_UPDATE"
            GestioneDB.EseguiSPInTransazione(DBC, mySqTrans, CommandSP, myParams)

            ' Returns the procedure's @ESITO value: 0 for saved, 1 for a name already present.
            ' A failed call returns -1.
            DB_VARIANTI_INSERT_UPDATE = CInt(myParams(15).Value)
            ' ProceduraAggiornamentoInserimento passes this code to DB_VARIANTI_ASSOCIA, so for a
            ' new row it is the code the lower grid's articles get linked to.
            codiceVarianteOUTPUT = myParams(16).Value.ToString
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
            DB_VARIANTI_INSERT_UPDATE = -1
        Finally
            GestioneDB.KillConn(DBC)
        End Try


        Return DB_VARIANTI_INSERT_UPDATE

    End Function

    ''' <summary>
    ''' Deletes one variant by code through SP_VARIANTI_DELETE; errors are shown and not passed back
    ''' to the caller.
    ''' </summary>
    Private Sub DB_VARIANTI_DELETE(ByVal codiceVariante As String)
        Dim DBC As New SqlConnection
        Try
            DBC.ConnectionString = GestioneDB.CNS
            DBC.Open()

            ' COSTRUISCO IL VETTORE DEI PARAMETRI
            Dim MyMultiParameters(0) As SqlParameter
            MyMultiParameters(0) = GestioneDB.GetPar__IN("@codVariante", codiceVariante, SqlDbType.NChar, 16)
            ' Eseguo SP_VARIANTI_DELETE
            Dim mySqTrans As SqlTransaction = Nothing
            Dim CommandSP As String = "SP_VARIANTI_DELETE"
            GestioneDB.EseguiSPInTransazione(DBC, mySqTrans, CommandSP, MyMultiParameters)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        Finally
            GestioneDB.KillConn(DBC)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the articles linked to one variant; after a caught error the table is returned as it
    ''' stands.
    ''' </summary>
    Private Function DB_VARIANTI_SELECT_DGW_AS(ByVal codpostazione As String, ByVal codiceVariante As String) As DataTable
        ' In Restituzione
        Dim myDTBRis As New DataTable("RESULTS")
        Dim DBC As New SqlConnection
        Try
            DBC.ConnectionString = GestioneDB.CNS
            DBC.Open()
            ' COSTRUISCO IL VETTORE DEI PARAMETRI
            Dim MyMultiParameters(0) As SqlParameter
            MyMultiParameters(0) = GestioneDB.GetPar__IN("@codeVariante", codiceVariante, SqlDbType.NChar, 16)
            ' Eseguo SP_VARIANTI_ARTICOLI_ASSOCIATI
            Dim mySqTrans As SqlTransaction = Nothing
            Dim CommandSP As String = "SP_VARIANTI_ARTICOLI_ASSOCIATI"
            GestioneDB.FillDataTableBySPInTransazione(DBC, mySqTrans, CommandSP, MyMultiParameters, myDTBRis)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        Finally
            GestioneDB.KillConn(DBC)
        End Try
        Return myDTBRis
    End Function

    ''' <summary>
    ''' Links one article to a variant through SP_VARIANTI_ASSOCIAZIONE, sending the two upper-cased
    ''' keys and the current operator; the callers shown pass mode 0 and an empty AUX.
    ''' </summary>
    Private Sub DB_VARIANTI_ASSOCIA(ByVal codiceVariante As String, ByVal codiceArticolo As String, ByVal MODE As Integer, ByVal AUX As String)
        Dim DBC As New SqlConnection
        Try
            DBC.ConnectionString = GestioneDB.CNS
            DBC.Open()

            ' COSTRUISCO IL VETTORE DEI PARAMETRI
            Dim MyMultiParameters(6) As SqlParameter
            MyMultiParameters(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            MyMultiParameters(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            MyMultiParameters(2) = GestioneDB.GetPar__IN("@codeVariante", codiceVariante, SqlDbType.NChar, 16)
            MyMultiParameters(3) = GestioneDB.GetPar__IN("@codeArticolo", codiceArticolo, SqlDbType.NChar, 16)
            MyMultiParameters(4) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            MyMultiParameters(5) = GestioneDB.GetPar__IN("@MODE", MODE, SqlDbType.TinyInt)
            MyMultiParameters(6) = GestioneDB.GetPar__IN("@AUX", AUX, SqlDbType.NVarChar, 1000)

            ' Eseguo SP_VARIANTI_ASSOCIAZIONE
            Dim mySqTrans As SqlTransaction = Nothing
            Dim CommandSP As String = "SP_VARIANTI_ASSOCIAZIONE"
            GestioneDB.EseguiSPInTransazione(DBC, mySqTrans, CommandSP, MyMultiParameters)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        Finally
            GestioneDB.KillConn(DBC)
        End Try
    End Sub

    ''' <summary>
    ''' Removes links through SP_VARIANTI_DISASSOCIAZIONE without the two keys; callers pass mode 0
    ''' with an article code for one link, or mode 80 with an empty code from the header click.
    ''' </summary>
    Private Sub DB_VARIANTI_DISASSOCIA(ByVal codiceVariante As String, ByVal codiceArticolo As String, ByVal MODE As Integer, ByVal AUX As String)
        Dim DBC As New SqlConnection
        Try
            DBC.ConnectionString = GestioneDB.CNS
            DBC.Open()

            ' COSTRUISCO IL VETTORE DEI PARAMETRI
            Dim MyMultiParameters(4) As SqlParameter
            MyMultiParameters(0) = GestioneDB.GetPar__IN("@codeVariante", codiceVariante, SqlDbType.NChar, 16)
            MyMultiParameters(1) = GestioneDB.GetPar__IN("@codeArticolo", codiceArticolo, SqlDbType.NChar, 16)
            MyMultiParameters(2) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            MyMultiParameters(3) = GestioneDB.GetPar__IN("@MODE", MODE, SqlDbType.TinyInt)
            MyMultiParameters(4) = GestioneDB.GetPar__IN("@AUX", AUX, SqlDbType.NVarChar, 1000)

            ' Eseguo SP_VARIANTI_DISASSOCIAZIONE
            Dim mySqTrans As SqlTransaction = Nothing
            Dim CommandSP As String = "SP_VARIANTI_DISASSOCIAZIONE"
            GestioneDB.EseguiSPInTransazione(DBC, mySqTrans, CommandSP, MyMultiParameters)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), True)
        Finally
            GestioneDB.KillConn(DBC)
        End Try
    End Sub

#End Region

#Region " FRM RICERCA GENERALIZZATA "

    ''' <summary>
    ''' Disposing and clearing the reference lets the next search call create a new dialog instead
    ''' of closing the old one.
    ''' </summary>
    Private Sub _frmRicerca_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the bulk-article search in mode 101 as a modal dialog; if a dialog object still exists
    ''' it is closed instead, which clears the field through FormClosed.
    ''' </summary>
    Private Sub RicercaArticoloSfusoPerVariante()
        Try
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 101
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 101, 1, Nothing, Nothing, True, False)
                _frmRicerca.ShowDialog(Me)
            Else
                _frmRicerca.Close()
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as RicercaArticoloSfusoPerVariante, but in mode 102 for articles to associate.
    ''' </summary>
    Private Sub RicercaArticoloDaAssociareAVariante()
        Try
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = 102
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 102, 1, Nothing, Nothing, True, False)
                _frmRicerca.ShowDialog(Me)
            Else
                _frmRicerca.Close()
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Receives the row confirmed in the search dialog and applies it according to _ricercaMODE, to
    ''' the variant row stored in _rowIndexRigaPerRicerca.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As DataRow) Handles _frmRicerca.valoreConfermato
        Try
            Select Case _ricercaMODE
                Case 101
                    ' A DBNull or blank article code ends the handler without changing the grid.
                    Dim __currcodice As String = IIf(IsDBNull(valore("CODARTICOLO")), "", valore("CODARTICOLO"))
                    If __currcodice.Trim = "" Then Exit Sub
                    '------------------------------------------------------------------------
                    With _dgvVarianti.Rows(_rowIndexRigaPerRicerca)
                        .Cells("ColCODICEARTICOLOSFUSO").Value = __currcodice
                        ' A newly chosen bulk article starts with quantity 0, and its quantity
                        ' cell is unlocked for entry.
                        .Cells("ColQTAINUDMASFUSO").Value = 0
                        .Cells("ColUDMAARTICOLOSFUSO").Value = valore("MODEACQUISTO")
                        .Cells("ColARTICOLOSFUSO").Value = valore("DENOMINAZIONE")
                        .Cells("ColQTAINUDMASFUSO").ReadOnly = False
                    End With

                    ' As with the "<-" cell, existing rows are saved at once and the blank row
                    ' keeps the values until it is inserted.
                    If _rowIndexRigaPerRicerca < _dgvVarianti.Rows.Count - 1 Then
                        ProceduraAggiornamentoInserimento(_rowIndexRigaPerRicerca)
                    End If

                Case 102

                    Dim __currCodiceArticolo As String = IIf(IsDBNull(valore("CODARTICOLO")), "", valore("CODARTICOLO"))
                    Dim __denominazArticolo As String = IIf(IsDBNull(valore("DENOMINAZIONE")), "", valore("DENOMINAZIONE"))
                    Dim __codiceArtFor As String = IIf(IsDBNull(valore("CODARTFOR")), "", valore("CODARTFOR"))
                    If __currCodiceArticolo.Trim = "" Then
                        Exit Sub
                    Else
                        ' An article already in the list is ignored, comparing trimmed codes, so "
                        ' A1" and "A1" count as the same article.
                        For riga As Integer = 0 To _dgvArticoliAssociati.Rows.Count - 1
                            Dim __codGrigliaArticoloAS As String = _dgvArticoliAssociati.Rows(riga).Cells("ColCodArticoloAssociato").Value
                            If __codGrigliaArticoloAS.Trim = __currCodiceArticolo.Trim Then
                                Exit Sub
                            End If
                        Next
                        ' aggiungo l'articolo e lo associo alla variante selezionata
                        _dgvArticoliAssociati.Rows.Add(__currCodiceArticolo, __denominazArticolo, __codiceArtFor, "<-")
                        With _dgvArticoliAssociati.Rows(_dgvArticoliAssociati.Rows.Count - 1).Cells("ColFUNC").Style
                            .BackColor = Color.Silver
                            .SelectionBackColor = Color.Silver
                        End With

                        ' Articles added while the blank row is selected stay only in the grid;
                        ' ProceduraAggiornamentoInserimento links them once the variant is
                        ' inserted and has a code.
                        Dim __currCodiceVariante As String = _dgvVarianti.Rows(_rowIndexRigaPerRicerca).Cells("ColCODICE").Value
                        If __currCodiceVariante.Trim <> "" Then
                            DB_VARIANTI_ASSOCIA(__currCodiceVariante, __currCodiceArticolo, 0, "")
                        End If
                    End If
            End Select
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Reloads the variant list, which drops unsaved cell values, then opens the association form
    ''' modally with layout suspended; nothing is reloaded after that form closes.
    ''' </summary>
    Private Sub _btnGestioneAssociazioni_Click(sender As System.Object, e As System.EventArgs) Handles _btnGestioneAssociazioni.Click
        Try
            CaricaDGVVarianti()
            Me.SuspendLayout()
            Dim frm As New A046_AssociazioniVariantiArticoli(Me, Nothing, 0, 0)
            frm.ShowDialog(Me)
            Me.ResumeLayout()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
End Class
