' Provides the map editor's tool handling and data access. One shared radio-button handler resets
' the pending insertion state, recolours the tool buttons, and sets the mouse mode. For object
' tools it also sets the prefix, sprite type and texture to insert, and for sector tools the
' sector number. Whenever the engine is initialised, it then reloads the sector matrix and the
' map. The chessboard toggle can only be switched on while the mode is object insertion. Closing
' the editor first synchronises the map and then switches to the commitments mode. The remaining
' helpers draw the fixed grid bitmap, convert between cell indices and pixels, grow string arrays,
' and wrap stored procedures or a bulk copy; each data-access helper opens and closes its own
' connection.
Imports System.Data.SqlClient

Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl


#Region " Windows Form Designer generated code "

#End Region


#Region " Variabili "
    ' ************************************
    ' GESTIONE MAPPA COSTIERA
    ' ************************************


#End Region

    ''' <summary>
    ''' A single handler serves all fifteen builder radio buttons, five of them sector buttons. A
    ''' RadioButton raises CheckedChanged both when it loses its check and when it gains it, so the
    ''' first test splits those two cases apart.
    ''' </summary>
    Private Sub _rdb_BUILDER_GENERAL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdb_BUILDER_Sposta.CheckedChanged, _rdb_BUILDER_Spento.CheckedChanged, _rdb_BUILDER_Strada.CheckedChanged, _rdb_BUILDER_Cancella.CheckedChanged, _rdb_BUILDER_Ombrellone.CheckedChanged, _rdb_BUILDER_Palma.CheckedChanged, _rdb_BUILDER_Tenda.CheckedChanged, _rdb_BUILDER_Settore_1.CheckedChanged, _rdb_BUILDER_Settore_5.CheckedChanged, _rdb_BUILDER_Settore_4.CheckedChanged, _rdb_BUILDER_Settore_3.CheckedChanged, _rdb_BUILDER_Settore_2.CheckedChanged, _rdb_BUILDER_Parcheggio.CheckedChanged, _rdb_BUILDER_Cabina.CheckedChanged, _rdb_BUILDER_Rinomina.CheckedChanged
        Try
            ' In the unchecked case, only the sector buttons act: they save the sector matrix when
            ' they lose the check, so sector edits are written before another tool takes over.
            ' Every other button returns here without touching any state.
            If Not CType(sender, RadioButton).Checked Then
                ' NOTHING TO DO ON "UNCHECKED"
                Select Case CType(sender, RadioButton).Name
                    Case "_rdb_BUILDER_Settore_1", "_rdb_BUILDER_Settore_2", "_rdb_BUILDER_Settore_3", "_rdb_BUILDER_Settore_4", "_rdb_BUILDER_Settore_5"
                        ' salvo SEMPRE la matrice dei settori
                        SETTORI_SAVE_MATRIX()
                End Select

                Return
            End If

            ' The insertion state is reset before the Select. Tools that do not set these fields
            ' (off, delete, move, rename and the sectors) therefore leave no prefix or type behind
            ' from an earlier object tool. A name matching no Case keeps NEW_InfoScroll.
            _BUILDER_ObjToInsertPREFX = ""
            _BUILDER_ObjToInsertIDOBJTYPE = 0
            _BUILDER_ObjToInsertIDOBJTEXTURE = 0
            _BUILDER_SectorToInsert = 0
            _EGE_mouseMode = EGE_MouseMode.NEW_InfoScroll

            ' The dark system colour is applied below to every button as the neutral state, and
            ' blue marks the active tool. Sector buttons use their own colours instead.
            Dim colore_buttonSelected As Color = SystemColors.ControlDarkDark
            Dim colore_buttonChecked As Color = Color.Blue

            ' De-Select Buttons
            _rdb_BUILDER_Spento.BackColor = colore_buttonSelected
            _rdb_BUILDER_Strada.BackColor = colore_buttonSelected
            _rdb_BUILDER_Palma.BackColor = colore_buttonSelected
            _rdb_BUILDER_Ombrellone.BackColor = colore_buttonSelected
            _rdb_BUILDER_Tenda.BackColor = colore_buttonSelected
            _rdb_BUILDER_Cabina.BackColor = colore_buttonSelected
            _rdb_BUILDER_Parcheggio.BackColor = colore_buttonSelected
            _rdb_BUILDER_Cancella.BackColor = colore_buttonSelected
            _rdb_BUILDER_Sposta.BackColor = colore_buttonSelected
            _rdb_BUILDER_Rinomina.BackColor = colore_buttonSelected

            _rdb_BUILDER_Settore_1.BackColor = colore_buttonSelected
            _rdb_BUILDER_Settore_2.BackColor = colore_buttonSelected
            _rdb_BUILDER_Settore_3.BackColor = colore_buttonSelected
            _rdb_BUILDER_Settore_4.BackColor = colore_buttonSelected
            _rdb_BUILDER_Settore_5.BackColor = colore_buttonSelected

            ' Text colours are reset to white because the selected Pink, Yellow and Orange sector
            ' buttons switch to black text for contrast.
            _rdb_BUILDER_Settore_1.ForeColor = Color.White
            _rdb_BUILDER_Settore_2.ForeColor = Color.White
            _rdb_BUILDER_Settore_3.ForeColor = Color.White
            _rdb_BUILDER_Settore_4.ForeColor = Color.White
            _rdb_BUILDER_Settore_5.ForeColor = Color.White

            Select Case CType(sender, RadioButton).Name
                ' Switching the builder off also clears the chessboard selection. The engine
                ' object _PE is only written once _EGEInitialize is true.
                Case "", "_rdb_BUILDER_Spento"
                    ' Select Button

                    _rdb_BUILDER_Spento.BackColor = colore_buttonChecked

                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False

                Case "_rdb_BUILDER_Strada"
                    ' Select Button
                    _rdb_BUILDER_Strada.BackColor = colore_buttonChecked

                    ' Object tools set a three-character prefix, which fits the NChar(3)
                    ' @ID_OBJ_prefx parameter used by MAPPA_INSERT_OBJ and MAPPA_FIX_ID_OBJ. They
                    ' also set a sprite type and texture 0. Unlike the other tools, these cases
                    ' leave the chessboard selection as it was, so it stays active while switching
                    ' between object tools.
                    _BUILDER_ObjToInsertPREFX = "OR1"
                    _BUILDER_ObjToInsertIDOBJTYPE = EGE_SpriteType.CAS_ORNAMENTO
                    _BUILDER_ObjToInsertIDOBJTEXTURE = 0
                    _EGE_mouseMode = EGE_MouseMode.NEW_InserimentoOggetto

                Case "_rdb_BUILDER_Palma"
                    ' Select Button
                    _rdb_BUILDER_Palma.BackColor = colore_buttonChecked

                    _BUILDER_ObjToInsertPREFX = "OR2"
                    _BUILDER_ObjToInsertIDOBJTYPE = EGE_SpriteType.CAS_ORNAMENTO_2
                    _BUILDER_ObjToInsertIDOBJTEXTURE = 0
                    _EGE_mouseMode = EGE_MouseMode.NEW_InserimentoOggetto

                Case "_rdb_BUILDER_Ombrellone"
                    ' Select Button
                    _rdb_BUILDER_Ombrellone.BackColor = colore_buttonChecked

                    _BUILDER_ObjToInsertPREFX = "OMB"
                    _BUILDER_ObjToInsertIDOBJTYPE = EGE_SpriteType.OMBRELLONE
                    _BUILDER_ObjToInsertIDOBJTEXTURE = 0
                    _EGE_mouseMode = EGE_MouseMode.NEW_InserimentoOggetto

                Case "_rdb_BUILDER_Tenda"
                    ' Select Button
                    _rdb_BUILDER_Tenda.BackColor = colore_buttonChecked

                    _BUILDER_ObjToInsertPREFX = "TEN"
                    _BUILDER_ObjToInsertIDOBJTYPE = EGE_SpriteType.TENDA
                    _BUILDER_ObjToInsertIDOBJTEXTURE = 0
                    _EGE_mouseMode = EGE_MouseMode.NEW_InserimentoOggetto

                Case "_rdb_BUILDER_Cabina"
                    ' Select Button
                    _rdb_BUILDER_Cabina.BackColor = colore_buttonChecked

                    _BUILDER_ObjToInsertPREFX = "CAB"
                    _BUILDER_ObjToInsertIDOBJTYPE = EGE_SpriteType.CABINA
                    _BUILDER_ObjToInsertIDOBJTEXTURE = 0
                    _EGE_mouseMode = EGE_MouseMode.NEW_InserimentoOggetto

                Case "_rdb_BUILDER_Parcheggio"
                    ' Select Button
                    _rdb_BUILDER_Parcheggio.BackColor = colore_buttonChecked

                    _BUILDER_ObjToInsertPREFX = "PAR"
                    _BUILDER_ObjToInsertIDOBJTYPE = EGE_SpriteType.PARCHEGGIO
                    _BUILDER_ObjToInsertIDOBJTEXTURE = 0
                    _EGE_mouseMode = EGE_MouseMode.NEW_InserimentoOggetto

                Case "_rdb_BUILDER_Cancella"
                    ' Select Button
                    _rdb_BUILDER_Cancella.BackColor = colore_buttonChecked

                    ' Delete, move and rename clear the chessboard because _btnChessboard_Click
                    ' only allows it to be switched on in insertion mode.
                    _EGE_mouseMode = EGE_MouseMode.NEW_EliminazioneOggetto

                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False

                Case "_rdb_BUILDER_Sposta"
                    ' Select Button
                    _rdb_BUILDER_Sposta.BackColor = colore_buttonChecked

                    _EGE_mouseMode = EGE_MouseMode.NEW_DragAndDrop

                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False

                Case "_rdb_BUILDER_Rinomina"
                    ' Select Button
                    _rdb_BUILDER_Rinomina.BackColor = colore_buttonChecked

                    _EGE_mouseMode = EGE_MouseMode.NEW_Rinomina

                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False

                ' Each sector button carries its own highlight colour. The sector number, 1 to 5,
                ' is kept in _BUILDER_SectorToInsert for sector-selection mode.
                Case "_rdb_BUILDER_Settore_1"
                    ' Select Button
                    _rdb_BUILDER_Settore_1.BackColor = Color.Red
                    _rdb_BUILDER_Settore_1.ForeColor = Color.White

                    _BUILDER_SectorToInsert = 1
                    _EGE_mouseMode = EGE_MouseMode.NEW_SelezioneSettore
                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False

                Case "_rdb_BUILDER_Settore_2"
                    ' Select Button
                    _rdb_BUILDER_Settore_2.BackColor = Color.Pink
                    _rdb_BUILDER_Settore_2.ForeColor = Color.Black

                    _BUILDER_SectorToInsert = 2
                    _EGE_mouseMode = EGE_MouseMode.NEW_SelezioneSettore
                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False

                Case "_rdb_BUILDER_Settore_3"
                    ' Select Button
                    _rdb_BUILDER_Settore_3.BackColor = Color.Yellow
                    _rdb_BUILDER_Settore_3.ForeColor = Color.Black

                    _BUILDER_SectorToInsert = 3

                    _EGE_mouseMode = EGE_MouseMode.NEW_SelezioneSettore
                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False

                Case "_rdb_BUILDER_Settore_4"
                    ' Select Button
                    _rdb_BUILDER_Settore_4.BackColor = Color.Orange
                    _rdb_BUILDER_Settore_4.ForeColor = Color.Black

                    _BUILDER_SectorToInsert = 4
                    _EGE_mouseMode = EGE_MouseMode.NEW_SelezioneSettore
                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False

                Case "_rdb_BUILDER_Settore_5"
                    ' Select Button
                    _rdb_BUILDER_Settore_5.BackColor = Color.Green
                    _rdb_BUILDER_Settore_5.ForeColor = Color.White

                    _BUILDER_SectorToInsert = 5
                    _EGE_mouseMode = EGE_MouseMode.NEW_SelezioneSettore
                    ' Deseleziono la chessboard
                    _btnChessboard.BackColor = colore_buttonSelected
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False
            End Select

            ' Every checked tool ends by reloading the map, but only when the engine is
            ' initialised.
            If _EGEInitialize Then
                ' ********************************************
                ' Refresh MATRIX_Settori
                If _EGE_mouseMode = EGE_MouseMode.NEW_SelezioneSettore Then
                    ' In sector mode, the sector matrix is rebuilt from the database before the
                    ' map is reloaded.
                    Dim dt_Settori As DataTable = Nothing
                    dt_Settori = SETTORI_GET_DT()
                    If Not IsNothing(dt_Settori) Then
                        For Each r As DataRow In dt_Settori.Rows
                            ' Only rows with POS_X = 0 are used, indexed by POS_Y, so the matrix
                            ' holds one sector per row. For example, POS_X 0, POS_Y 3, IDSETTORE 2
                            ' sets _MATRICE_Settori(3) = 2, and rows with any other POS_X are
                            ' ignored. The comparisons on DataRow items are late-bound.
                            If r.Item("POS_X") = 0 Then
                                _MATRICE_Settori(r.Item("POS_Y")) = r.Item("IDSETTORE")
                            End If
                        Next
                    End If
                End If
                ' ********************************************

                MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)
            End If

        Catch ex As Exception
            ' Errors are shown to the user and swallowed, so the event never propagates an
            ' exception.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the chessboard selection. When it is off, it turns on only in insertion mode and
    ''' otherwise nothing happens. When it is on, it turns off in any mode.
    ''' </summary>
    Private Sub _btnChessboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChessboard.Click
        Try
            Dim colore_buttonDeselected As Color = SystemColors.ControlDarkDark
            Dim colore_buttonsSelected As Color = Color.Red

            If Not _PE._SPRITES_SELEZIONE_CHESSBOARD Then

                If _EGE_mouseMode = EGE_MouseMode.NEW_InserimentoOggetto Then

                    _btnChessboard.BackColor = colore_buttonsSelected

                    ' The button turns red even when the engine is not initialised, but the engine
                    ' flag is only set once it is.
                    If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = True
                End If
            Else
                _btnChessboard.BackColor = colore_buttonDeselected
                If _EGEInitialize Then _PE._SPRITES_SELEZIONE_CHESSBOARD = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The current map is synchronised before the mode change. Errors from either step are reported
    ''' and not rethrown.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudiEDITOR.Click
        Try
            ' Risalvo in locale la mappa corrente!
            SELRILIA_SINCRONIZZA_MAPPA()
            ' The map is synchronised first, then the mode selector is called with
            ' _btn_SELRILIA_Impegni as its sender.
            SELRILIA_ModalitySelector(_btn_SELRILIA_Impegni, Nothing)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a new telaW x telaH bitmap with a grey grid, a blue centre cross and a blue border.
    ''' The caller owns it and must dispose it. Vertical lines start at ofsX and repeat every stepX
    ''' up to and including W + ofsX. For example, ofsX 10, W 100 and stepX 25 give x = 10, 35, 60,
    ''' 85 and 110, and the last one lies on the border.
    ''' </summary>
    Private Function SELRILIA_GetFixedBitmap(ByVal telaW As Integer, ByVal telaH As Integer, ByVal ofsX As Integer, ByVal ofsY As Integer, ByVal W As Integer, ByVal H As Integer, ByVal stepX As Integer, ByVal stepY As Integer) As Bitmap
        Dim backgrndFix As Bitmap = Nothing
        Try
            ' ************************************
            ' Griglia PRINCIPALE
            ' ************************************
            Dim colore As Drawing.Pen = Drawing.Pens.Gray

            Dim backgrnd As New Bitmap(telaW, telaH)
            Dim gr As Graphics = Graphics.FromImage(backgrnd)

            ' Draw chessboard
            For i = ofsX To W + ofsX Step stepX
                ' Grid lines run from ofsY to H - 1 + ofsY, one pixel shorter than the border
                ' rectangle, which spans H + 1 pixels.
                gr.DrawLine(colore, i, ofsY, i, (H - 1) + ofsY)
            Next
            For j = ofsY To H + ofsY Step stepY
                gr.DrawLine(colore, ofsX, j, (W - 1) + ofsX, j)
            Next

            colore = Drawing.Pens.Blue
            ' The centre lines use CInt(H / 2), which rounds halves to even: H = 101 gives 50.5,
            ' which becomes 50. An even H puts the line exactly in the middle.
            gr.DrawLine(colore, ofsX, CInt(H / 2) + ofsY, W + ofsX - 1, CInt(H / 2) + ofsY)
            gr.DrawLine(colore, CInt(W / 2) + ofsX, ofsY, CInt(W / 2) + ofsX, (H - 1) + ofsY)
            gr.DrawRectangle(colore, ofsX, ofsY, W, H)
            ' Only the Graphics is disposed here; the bitmap is returned to the caller.
            gr.Dispose()

            backgrndFix = backgrnd
        Catch ex As Exception
            ' Any drawing error, such as an invalid canvas size, propagates to the caller.
            Throw ex
        End Try

        Return backgrndFix
    End Function
    ''' <summary>
    ''' Converts a cell index to a pixel coordinate: with _OFS_X 20 and _CAS_W 16, cell 3 gives 20 +
    ''' 48 = 68.
    ''' </summary>
    Private Function REAL_X(ByVal abs_x As Integer) As Integer
        Try
            Return _OFS_X + abs_x * _CAS_W
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Function REAL_Y(ByVal abs_y As Integer) As Integer
        Try
            Return _OFS_Y + abs_y * _CAS_H
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Inverse of REAL_X. The "/" operator divides as Double, and the implicit conversion back to
    ''' Integer rounds to nearest, with halves going to the even neighbour. With _OFS_X 20 and
    ''' _CAS_W 16, pixel 75 gives 3.4375 → 3 and pixel 76 gives 3.5 → 4, so clicks past mid-cell
    ''' land in the next cell. If _CAS_W is 0, the conversion of the infinite result throws an
    ''' OverflowException.
    ''' </summary>
    Private Function ABS_X(ByVal real_x As Integer) As Integer
        Try
            Return (real_x - _OFS_X) / _CAS_W
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same as ABS_X on the vertical axis, using _OFS_Y and _CAS_H.
    ''' </summary>
    Private Function ABS_Y(ByVal real_y As Integer) As Integer
        Try
            Return (real_y - _OFS_Y) / _CAS_H
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Grows the array by one slot and keeps its contents; the new last slot is Nothing. For
    ''' example, three elements (UBound 2) become four. Nothing becomes a one-element array. ByRef
    ''' is required because ReDim creates a new array.
    ''' </summary>
    Public Sub SELRILIA_matStrAdd(ByRef matriceStringhe() As String)
        Dim currSize As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            currSize = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(currSize)
    End Sub


    ' ****************************************
    ' TABLES ACCESSI AL DB
    ' ****************************************

    Private Function MAPPA_GET_DT(ByVal id_map As Integer, ByVal dal As Date, ByVal al As Date, ByVal today As Date, ByVal codicePostazione As String) As DataTable
        ' Loads the map's objects for a date range and a station code passed as NChar(10). On
        ' error, the message is shown and the possibly empty DataTable is still returned, so
        ' callers receive Nothing only if they assign it elsewhere.
        Dim DT As New DataTable("MAPPA")
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim _params(4) As SqlParameter
            _params(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt, 0) ' id_map
            _params(1) = GestioneDB.GetPar__IN("@DAL", dal, SqlDbType.DateTime, 0) ' @DAL
            _params(2) = GestioneDB.GetPar__IN("@AL", al, SqlDbType.DateTime, 0) ' @AL
            _params(3) = GestioneDB.GetPar__IN("@TODAY", today, SqlDbType.DateTime, 0) ' @TODAY
            _params(4) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10) ' @CODPOSTAZIONE

            ' No transaction is passed, so the procedure runs on the bare connection.
            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "Z1_SELRILIA_MAP_SELECT_BY_DAL_AL", _params, DT)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The connection is released in Finally, whether the fill succeeded or failed.
            GestioneDB.KillConn(conn)
        End Try
        Return DT
    End Function
    ''' <summary>
    ''' Loads the planning for one object, starting from dal, for a number of months. Byte limits
    ''' that number to 0-255, which matches the TinyInt parameter. As in MAPPA_GET_DT, failures are
    ''' reported and a DataTable is still returned.
    ''' </summary>
    Private Function PLANNING_GET_DT(ByVal id_obj As String, ByVal dal As Date, ByVal mesi As Byte, ByVal today As Date) As DataTable
        Dim DT As New DataTable("PLANNING")
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim _params(3) As SqlParameter
            _params(0) = GestioneDB.GetPar__IN("@ID_OBJ", id_obj, SqlDbType.NVarChar, 50) ' @ID_OBJ
            _params(1) = GestioneDB.GetPar__IN("@DAL", dal, SqlDbType.DateTime, 0) ' @DAL
            _params(2) = GestioneDB.GetPar__IN("@MESI", mesi, SqlDbType.TinyInt, 0) ' @MESI
            _params(3) = GestioneDB.GetPar__IN("@TODAY", today, SqlDbType.DateTime, 0) ' @TODAY

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "Z1_SELRILIA_PLANNING_SELECT_BY_DAL_AL", _params, DT)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return DT
    End Function
    ''' <summary>
    ''' Loads the general planning from dal with only the start date and today as inputs. It reports
    ''' errors the same way as the other loaders.
    ''' </summary>
    Private Function PLANNING_GENERAL_GET_DT(ByVal dal As Date, ByVal today As Date) As DataTable
        Dim DT As New DataTable("PLANNING")
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim _params(1) As SqlParameter
            _params(0) = GestioneDB.GetPar__IN("@DAL", dal, SqlDbType.DateTime, 0) ' @DAL
            _params(1) = GestioneDB.GetPar__IN("@TODAY", today, SqlDbType.DateTime, 0) ' @TODAY

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "Z1_SELRILIA_PLANNING_SELECT_GENERAL", _params, DT)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return DT
    End Function

    ''' <summary>
    ''' Bulk-copies the rows into destinationTable. Source column i maps to destination column i +
    ''' 1, so the destination's first column (ordinal 0) is never written. For example, colNumber 3
    ''' maps 0→1, 1→2 and 2→3. The source table needs at least colNumber columns in destination
    ''' order.
    ''' </summary>
    Private Sub MAPPA_INSERT_BULK(ByVal dataTableToInsert As DataTable, ByVal colNumber As Integer, ByVal destinationTable As String)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Using bulkCopy As New SqlBulkCopy(conn)
                For i As Integer = 0 To colNumber - 1
                    bulkCopy.ColumnMappings.Add(i, i + 1)
                Next

                bulkCopy.DestinationTableName = destinationTable
                ' All rows are sent in one WriteToServer call without a transaction; a failure is
                ' reported and not rethrown.
                bulkCopy.WriteToServer(dataTableToInsert)
            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Runs Z1_SELRILIA_MAP_FIX_ID_OBJ for one map and object prefix. The prefix is sent as
    ''' NChar(3), matching the three-letter prefixes set by the tool handler.
    ''' </summary>
    Private Sub MAPPA_FIX_ID_OBJ(ByVal id_map As Short, ByVal id_obj_PREFX As String, ByVal noText As Boolean)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim _params(2) As SqlParameter
            _params(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt, 0)
            _params(1) = GestioneDB.GetPar__IN("@ID_OBJ_prefx", id_obj_PREFX, SqlDbType.NChar, 3)
            _params(2) = GestioneDB.GetPar__IN("@noText", noText, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "Z1_SELRILIA_MAP_FIX_ID_OBJ", _params, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub
    Private Sub MAPPA_INSERT_OBJ(ByVal id_map As Short, ByVal id_obj_PREFX As String, ByVal id_obj_type As Short, ByVal id_obj_texture As Short, ByVal z_order As Short, ByVal pos_x As Short, ByVal pos_y As Short, ByVal aux_x As Short, ByVal aux_y As Short, ByVal testo_1 As String, ByVal testo_2 As String, ByVal testo_3 As String, ByVal testo_4 As String, ByVal testo_5 As String)
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim _params(13) As SqlParameter
            _params(0) = GestioneDB.GetPar__IN("@ID", id_map, SqlDbType.SmallInt, 0)
            _params(1) = GestioneDB.GetPar__IN("@ID_OBJ_prefx", id_obj_PREFX, SqlDbType.NChar, 3)
            _params(2) = GestioneDB.GetPar__IN("@ID_OBJ_TYPE", id_obj_type, SqlDbType.SmallInt, 0)
            _params(3) = GestioneDB.GetPar__IN("@ID_OBJ_TEXTURE", id_obj_texture, SqlDbType.SmallInt, 0)
            _params(4) = GestioneDB.GetPar__IN("@Z_ORDER", z_order, SqlDbType.SmallInt, 0)
            _params(5) = GestioneDB.GetPar__IN("@POS_X", pos_x, SqlDbType.SmallInt, 0)
            _params(6) = GestioneDB.GetPar__IN("@POS_Y", pos_y, SqlDbType.SmallInt, 0)
            _params(7) = GestioneDB.GetPar__IN("@AUX_X", aux_x, SqlDbType.SmallInt, 0)
            _params(8) = GestioneDB.GetPar__IN("@AUX_Y", aux_y, SqlDbType.SmallInt, 0)
            ' The five text fields are declared as NVarChar(50).
            _params(9) = GestioneDB.GetPar__IN("@TESTO_1", testo_1, SqlDbType.NVarChar, 50)
            _params(10) = GestioneDB.GetPar__IN("@TESTO_2", testo_2, SqlDbType.NVarChar, 50)
            _params(11) = GestioneDB.GetPar__IN("@TESTO_3", testo_3, SqlDbType.NVarChar, 50)
            _params(12) = GestioneDB.GetPar__IN("@TESTO_4", testo_4, SqlDbType.NVarChar, 50)
            _params(13) = GestioneDB.GetPar__IN("@TESTO_5", testo_5, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "Z1_SELRILIA_MAP_INSERT", _params, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

End Class
