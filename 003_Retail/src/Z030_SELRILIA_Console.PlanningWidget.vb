' Fills and shows the planning grids that live on the parent A010_Principale form, in which each
' row is a month and each of the next 31 columns is a day coloured by its state code. The click
' handler checks the working mode and the info label, then toggles either the general grid or the
' single-object grid. When a grid is opened, it is loaded through PLANNING_GENERAL_DB_LOAD or
' PLANNING_DB_LOAD. PLANNING_DB_LOAD gets a DataTable from PLANNING_GET_DT and turns every
' G01..G31 code into a colour with DECODER_OBJ_STATE_TYPE_TO_COLOR. Both decoders rely on
' DECODER_OBJ_STATE_TYPE_TO_TEXTURE to group a state code into a GOBackColor value.
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.IO.File
Imports System.IO.Directory
Imports System.Math
Imports ProiezioneOrtogonale


Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

#Region " DICHIARAZIONI "

#End Region

#Region "PLANNING WIDGET"

    ''' <summary>
    ''' Rebuilds _dgvPlanningSELRILIA for the object ID_OBJ, adding one row per DataTable row. The
    ''' grid must have at least 32 columns: a label column plus one column for each day field
    ''' G01..G31. DAL, MESI and TODAY are passed unchanged to PLANNING_GET_DT.
    ''' </summary>
    Private Sub PLANNING_DB_LOAD(ByVal ID_OBJ As String, ByVal DAL As DateTime, ByVal MESI As Byte, ByVal TODAY As DateTime)
        Try
            Dim dt As DataTable = Nothing
            ' If PLANNING_GET_DT returns Nothing, the grid is still cleared below and stays empty.
            dt = PLANNING_GET_DT(ID_OBJ, DAL, MESI, TODAY)

            ' The control must be hosted directly on an A010_Principale. Any other parent type
            ' makes CType throw, and a missing parent fails on the next line.
            Dim h As A010_Principale = CType(Me.Parent, A010_Principale)

            ' Clearing first is what lets IDR below match the index of each newly added row.
            h._dgvPlanningSELRILIA.Rows.Clear()

            If Not IsNothing(dt) Then
                ' IDR starts at -1 and is raised right after each Add, so the first DataTable row
                ' writes to grid row 0, the second to row 1, and so on.
                Dim IDR As Integer = -1
                For Each dr As DataRow In dt.Rows
                    ' Only column 0 gets text, built as year, a space, then the month description.
                    ' The 31 Nothing values leave the day cells blank, because the day information
                    ' is carried by colour only.
                    h._dgvPlanningSELRILIA.Rows.Add(dr("ANNO") & " " & dr("MESEDESC"), _
                        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                        Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                        Nothing)
                    IDR += 1

                    ' Grid column n reads field Gnn, so column 7 takes G07. Each code must convert
                    ' to Short. A DBNull here makes the cast throw and stops the loop, which
                    ' leaves the rows added so far in the grid.
                    h._dgvPlanningSELRILIA.Item(1, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G01"), Short))
                    h._dgvPlanningSELRILIA.Item(2, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G02"), Short))
                    h._dgvPlanningSELRILIA.Item(3, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G03"), Short))
                    h._dgvPlanningSELRILIA.Item(4, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G04"), Short))
                    h._dgvPlanningSELRILIA.Item(5, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G05"), Short))
                    h._dgvPlanningSELRILIA.Item(6, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G06"), Short))
                    h._dgvPlanningSELRILIA.Item(7, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G07"), Short))
                    h._dgvPlanningSELRILIA.Item(8, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G08"), Short))
                    h._dgvPlanningSELRILIA.Item(9, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G09"), Short))
                    h._dgvPlanningSELRILIA.Item(10, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G10"), Short))
                    h._dgvPlanningSELRILIA.Item(11, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G11"), Short))
                    h._dgvPlanningSELRILIA.Item(12, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G12"), Short))
                    h._dgvPlanningSELRILIA.Item(13, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G13"), Short))
                    h._dgvPlanningSELRILIA.Item(14, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G14"), Short))
                    h._dgvPlanningSELRILIA.Item(15, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G15"), Short))
                    h._dgvPlanningSELRILIA.Item(16, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G16"), Short))
                    h._dgvPlanningSELRILIA.Item(17, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G17"), Short))
                    h._dgvPlanningSELRILIA.Item(18, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G18"), Short))
                    h._dgvPlanningSELRILIA.Item(19, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G19"), Short))
                    h._dgvPlanningSELRILIA.Item(20, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G20"), Short))
                    h._dgvPlanningSELRILIA.Item(21, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G21"), Short))
                    h._dgvPlanningSELRILIA.Item(22, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G22"), Short))
                    h._dgvPlanningSELRILIA.Item(23, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G23"), Short))
                    h._dgvPlanningSELRILIA.Item(24, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G24"), Short))
                    h._dgvPlanningSELRILIA.Item(25, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G25"), Short))
                    h._dgvPlanningSELRILIA.Item(26, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G26"), Short))
                    h._dgvPlanningSELRILIA.Item(27, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G27"), Short))
                    h._dgvPlanningSELRILIA.Item(28, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G28"), Short))
                    h._dgvPlanningSELRILIA.Item(29, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G29"), Short))
                    h._dgvPlanningSELRILIA.Item(30, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G30"), Short))
                    h._dgvPlanningSELRILIA.Item(31, IDR).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G31"), Short))


                    ' Column 0 keeps black text on white when selected, so the month label stays
                    ' readable.
                    h._dgvPlanningSELRILIA.Item(0, IDR).Style.SelectionForeColor = Color.Black
                    h._dgvPlanningSELRILIA.Item(0, IDR).Style.SelectionBackColor = Color.White

                    ' The selection back colour repeats the normal back colour, so selecting a day
                    ' cell does not hide its state colour behind the default highlight.
                    h._dgvPlanningSELRILIA.Item(1, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G01"), Short))
                    h._dgvPlanningSELRILIA.Item(2, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G02"), Short))
                    h._dgvPlanningSELRILIA.Item(3, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G03"), Short))
                    h._dgvPlanningSELRILIA.Item(4, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G04"), Short))
                    h._dgvPlanningSELRILIA.Item(5, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G05"), Short))
                    h._dgvPlanningSELRILIA.Item(6, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G06"), Short))
                    h._dgvPlanningSELRILIA.Item(7, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G07"), Short))
                    h._dgvPlanningSELRILIA.Item(8, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G08"), Short))
                    h._dgvPlanningSELRILIA.Item(9, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G09"), Short))
                    h._dgvPlanningSELRILIA.Item(10, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G10"), Short))
                    h._dgvPlanningSELRILIA.Item(11, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G11"), Short))
                    h._dgvPlanningSELRILIA.Item(12, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G12"), Short))
                    h._dgvPlanningSELRILIA.Item(13, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G13"), Short))
                    h._dgvPlanningSELRILIA.Item(14, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G14"), Short))
                    h._dgvPlanningSELRILIA.Item(15, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G15"), Short))
                    h._dgvPlanningSELRILIA.Item(16, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G16"), Short))
                    h._dgvPlanningSELRILIA.Item(17, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G17"), Short))
                    h._dgvPlanningSELRILIA.Item(18, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G18"), Short))
                    h._dgvPlanningSELRILIA.Item(19, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G19"), Short))
                    h._dgvPlanningSELRILIA.Item(20, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G20"), Short))
                    h._dgvPlanningSELRILIA.Item(21, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G21"), Short))
                    h._dgvPlanningSELRILIA.Item(22, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G22"), Short))
                    h._dgvPlanningSELRILIA.Item(23, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G23"), Short))
                    h._dgvPlanningSELRILIA.Item(24, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G24"), Short))
                    h._dgvPlanningSELRILIA.Item(25, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G25"), Short))
                    h._dgvPlanningSELRILIA.Item(26, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G26"), Short))
                    h._dgvPlanningSELRILIA.Item(27, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G27"), Short))
                    h._dgvPlanningSELRILIA.Item(28, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G28"), Short))
                    h._dgvPlanningSELRILIA.Item(29, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G29"), Short))
                    h._dgvPlanningSELRILIA.Item(30, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G30"), Short))
                    h._dgvPlanningSELRILIA.Item(31, IDR).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CType(dr("G31"), Short))

                Next
            End If
        Catch ex As Exception
            ' Errors are not reported here. They propagate to the caller, and on the click path
            ' the handler's Msg.Err shows them.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Maps a state code to the background image of one of the hidden swatch picture boxes, using
    ''' the same grouping as DECODER_OBJ_STATE_TYPE_TO_COLOR.
    ''' </summary>
    Private Function DECODER_OBJ_STATE_TYPE_TO_IMAGE(ByVal obj_state As Short) As System.Drawing.Image
        Dim res As System.Drawing.Image = Nothing
        Try

            ' A code of -1 bypasses the texture lookup and always gives the white swatch.
            If obj_state = -1 Then
                res = _pcbPlBianca.BackgroundImage
            Else


                ' The first argument 1 is passed as a constant. Only the GOBackColor group
                ' returned for obj_state picks the image.
                Select Case DECODER_OBJ_STATE_TYPE_TO_TEXTURE(1, obj_state)
                    Case GOBackColor.VERDE
                        res = _pcbPlVerde.BackgroundImage
                    Case GOBackColor.BLU
                        res = _pcbPlBlu.BackgroundImage
                    Case GOBackColor.ROSSO
                        res = _pcbPlRosso.BackgroundImage
                    Case GOBackColor.GIALLO
                        res = _pcbPlGiallo.BackgroundImage
                    Case GOBackColor.GRIGIO
                        res = _pcbPlGrigia.BackgroundImage
                    Case GOBackColor.CIANO
                        res = _pcbPlGiallo.BackgroundImage
                    ' A group not listed here yields Nothing, so callers must accept a missing
                    ' image.
                    Case Else
                        res = Nothing
                End Select
            End If
        Catch ex As Exception
            ' Failures are shown to the user instead of thrown. The function then returns whatever
            ' res held, which is Nothing unless the failure came after an assignment.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), , )
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Turns a state code into the cell colour used by PLANNING_DB_LOAD for both the normal and the
    ''' selected back colour.
    ''' </summary>
    Private Function DECODER_OBJ_STATE_TYPE_TO_COLOR(ByVal obj_state As Short) As System.Drawing.Color
        ' White is the fallback returned when the texture lookup throws before any case assigns a
        ' colour.
        Dim res As System.Drawing.Color = Color.White
        Try
            ' A code of -1 gives white without calling DECODER_OBJ_STATE_TYPE_TO_TEXTURE, so a day
            ' with -1 shows as a plain white cell.
            If obj_state = -1 Then
                res = Color.White
            Else
                ' The lookup uses the same constant first argument 1 as the image decoder, so both
                ' decoders group codes in the same way.
                Select Case DECODER_OBJ_STATE_TYPE_TO_TEXTURE(1, obj_state)
                    Case GOBackColor.VERDE
                        res = Color.LightGreen
                    Case GOBackColor.BLU
                        ' The colours are fully opaque ARGB values. For example, (255, 40, 40,
                        ' 255) has alpha 255, red 40, green 40 and blue 255.
                        res = System.Drawing.Color.FromArgb(255, 40, 40, 255)
                    Case GOBackColor.ROSSO
                        res = System.Drawing.Color.FromArgb(255, 255, 34, 34)
                    Case GOBackColor.GIALLO
                        res = System.Drawing.Color.FromArgb(255, 255, 255, 80)
                    Case GOBackColor.GRIGIO
                        res = System.Drawing.Color.FromArgb(255, 150, 150, 150)
                    Case GOBackColor.CIANO
                        res = System.Drawing.Color.FromArgb(255, 255, 255, 80)
                    Case Else
                        ' Nothing assigned to the Color structure gives its default value,
                        ' Color.Empty, not white.
                        res = Nothing
                End Select
            End If
        Catch ex As Exception
            ' Errors are reported here and not thrown, so one bad code cannot abort the whole grid
            ' fill in PLANNING_DB_LOAD.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), , )
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Toggles one of the two planning grids each time it is clicked. Which grid depends on whether
    ''' an object is currently described in _lbl_SELRILIA_INFOCOMMAND.
    ''' </summary>
    Private Sub _btn_SELRILIAPlanningGeneral_Click(sender As System.Object, e As System.EventArgs) Handles _btn_SELRILIAPlanningGeneral.Click
        Try
            ' In editor mode the button does nothing, and neither grid is shown or hidden.
            If _SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeEDITOR Then
                Exit Sub
            End If

            ' An empty or whitespace-only info label means no object is selected, so the button
            ' works on the general grid.
            If _lbl_SELRILIA_INFOCOMMAND.Text.Trim() = "" Then
                ' The grid is reloaded from the database every time it is opened, not only the
                ' first time.
                If Not CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Visible Then
                    CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Visible = True
                    ' The start is _SELRILIA_DATA_DAL together with the current
                    ' _planningGeneralOffsetMese, which the close branch resets to 0.
                    PLANNING_GENERAL_DB_LOAD(_SELRILIA_DATA_DAL, _SELRILIA_DATA_TODAY)
                Else
                    CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Visible = False
                    ' Closing the general view resets the month offset, so the next opening starts
                    ' again from _SELRILIA_DATA_DAL.
                    _planningGeneralOffsetMese = 0
                End If
            Else
                ' This branch works on the grid of the object selected on the home view.
                If Not CType(Me.Parent, A010_Principale)._dgvPlanningSELRILIA.Visible Then
                    CType(Me.Parent, A010_Principale)._dgvPlanningSELRILIA.Visible = True
                    ' The header shows only the label text before the first carriage return. For
                    ' example, "Name" + vbCr + "details" becomes "Name", and text with no carriage
                    ' return is used whole.
                    CType(Me.Parent, A010_Principale)._dgvPlanningSELRILIA.Columns(0).HeaderCell.Value = _lbl_SELRILIA_INFOCOMMAND.Text.Split(vbCr)(0)
                    ' _SELRILIA_OggettoSelezionatoHome must be a valid index into _PE._MIEISPRITES
                    ' whenever the info label is not empty. The object view always covers 4
                    ' months.
                    PLANNING_DB_LOAD(_PE._MIEISPRITES(_SELRILIA_OggettoSelezionatoHome)._ID_OBJ, _SELRILIA_DATA_DAL, 4, _SELRILIA_DATA_TODAY)
                Else
                    CType(Me.Parent, A010_Principale)._dgvPlanningSELRILIA.Visible = False
                    ' Clearing the header stops the previous object's name from showing when the
                    ' grid is next opened, until it is set again.
                    CType(Me.Parent, A010_Principale)._dgvPlanningSELRILIA.Columns(0).HeaderCell.Value = ""
                End If
            End If
        Catch ex As Exception
            ' Errors from either loader, including the ones rethrown by PLANNING_DB_LOAD, are
            ' reported to the user here, and the grid keeps the visibility already set.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), , )
        End Try
    End Sub

#End Region


End Class
