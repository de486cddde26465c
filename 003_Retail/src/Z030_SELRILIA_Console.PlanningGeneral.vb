' Fills the parent window's month planning grid and opens the console's setup dialogs.
' PLANNING_GENERAL_DB_LOAD takes the base date _SELRILIA_DATA_DAL and shifts it by
' _planningGeneralOffsetMese to pick a month. It asks PLANNING_GENERAL_GET_DT for one row per
' item, then writes the item text and paints 31 day cells from the fields G01 to G31. The two
' month buttons move that shared offset one step within -60 to 60 and reload. The offset goes back
' to zero whenever SELRILIA_OggettoSelezionatoINFOCOMMAND is set. The other handlers open the
' Z031, Z032, Z035 and Z036 dialogs modally, or print a summary for the current booking id.
Imports Retail.Libreria_MessaggiPerUtente
Imports Retail.Libreria_Impostazioni
Imports Retail.Arduino
Imports Retail.Form_Configurazione_Moduli

Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

#Region "Enums definitions"

#End Region

#Region "DECLARATIONS"

#End Region

#Region "DATA LOADING"

    ''' <summary>
    ''' This fills the parent's planning grid with one row per item and one coloured cell per day of
    ''' the month DAL plus the current offset. Me.Parent must be an A010_Principale, or each CType
    ''' throws.
    ''' </summary>
    Private Sub PLANNING_GENERAL_DB_LOAD(ByVal DAL As Date, ByVal TODAY As Date)
        ' Every failure in the load is caught here and rethrown. That includes a parent that is
        ' not an A010_Principale, a missing G field and a DBNull day value.
        Try
            ' The month shown is DAL moved by the offset; only the local copy changes, so
            ' _SELRILIA_DATA_DAL stays the fixed base. AddMonths keeps the day where it can and
            ' clamps it otherwise: 31 March with offset +1 gives 30 April, and 15 January with
            ' offset -2 gives 15 November of the previous year.
            DAL = DAL.AddMonths(_planningGeneralOffsetMese)
            ' The header reads year then upper-case month name, taken from the shifted date rather
            ' than the argument.
            CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Columns(0).HeaderCell.Value = DAL.Year.ToString & " " & F_Data.GetNomeMese(CByte(DAL.Month), 0).ToUpper
            ' myDT stays Nothing until the query returns, and the null check below depends on
            ' that.
            Dim myDT As DataTable = Nothing
            ' myDR is declared outside the loop and reused by For Each. It always refers to the
            ' table row being painted.
            Dim myDR As DataRow
            Dim I As Integer
            ' The shifted DAL is passed on, so the query covers the month named in the header.
            ' TODAY is passed through unchanged and is not used anywhere else in this method.
            myDT = PLANNING_GENERAL_GET_DT(DAL, TODAY)
            ' The rows are cleared before the null check, so a Nothing table leaves an empty grid
            ' under the header of the new month.
            CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Rows.Clear()
            ' If the query returns Nothing, no row is added and no colour is set, so the grid is
            ' left empty.
            If IsNothing(myDT) Then Exit Sub
            I = -1
            ' Grid rows follow the order in which PLANNING_GENERAL_GET_DT returns its rows, with
            ' no sorting here.
            For Each myDR In myDT.Rows
                ' Column 0 takes the item text and the 31 Nothing values fill the day columns 1 to
                ' 31. The grid needs at least 32 columns, or Add and Item(31, I) fail.
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Rows.Add(myDR("TESTO_1"), Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                                                                                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                                                                                    Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                                                                                    Nothing)
                ' This increment must come after Rows.Add. If it moved before the Add, every
                ' Item(k, I) call would address the row that had not been added yet.
                I = I + 1
                ' Column k gets the colour of field Gk, so each row must carry G01 to G31 even in
                ' months shorter than 31 days. CShort throws on a DBNull value.
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(1, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G01")))
                ' Each day cell k is coloured from the field with the same two-digit number. For
                ' example, column 20 reads G20, so moving or renaming a field changes which day
                ' shows it.
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(2, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G02")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(3, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G03")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(4, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G04")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(5, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G05")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(6, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G06")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(7, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G07")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(8, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G08")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(9, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G09")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(10, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G10")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(11, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G11")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(12, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G12")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(13, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G13")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(14, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G14")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(15, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G15")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(16, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G16")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(17, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G17")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(18, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G18")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(19, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G19")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(20, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G20")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(21, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G21")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(22, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G22")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(23, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G23")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(24, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G24")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(25, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G25")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(26, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G26")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(27, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G27")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(28, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G28")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(29, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G29")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(30, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G30")))
                ' G31 is read and painted in every month. For a 30-day month, column 31 still
                ' takes the colour of whatever state the data holds in G31.
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(31, I).Style.BackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G31")))

                ' Each selection colour matches the cell's back colour, so selecting a cell does
                ' not hide its booking state. The name column instead shows black on white when
                ' selected.
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(0, I).Style.SelectionForeColor = Drawing.Color.Black
                ' The name cell's selection background is set to white. This pairs with the black
                ' selection text set just above.
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(0, I).Style.SelectionBackColor = Drawing.Color.White
                ' The same field is decoded a second time for the selection colour, so each day
                ' cell calls DECODER_OBJ_STATE_TYPE_TO_COLOR twice. Any change to the colour
                ' mapping shows in both the normal and the selected look.
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(1, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G01")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(2, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G02")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(3, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G03")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(4, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G04")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(5, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G05")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(6, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G06")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(7, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G07")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(8, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G08")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(9, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G09")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(10, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G10")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(11, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G11")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(12, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G12")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(13, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G13")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(14, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G14")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(15, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G15")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(16, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G16")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(17, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G17")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(18, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G18")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(19, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G19")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(20, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G20")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(21, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G21")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(22, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G22")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(23, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G23")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(24, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G24")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(25, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G25")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(26, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G26")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(27, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G27")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(28, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G28")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(29, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G29")))
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(30, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G30")))
                ' If any day field fails to convert, the loop stops here. Rows already added stay
                ' fully painted, and the failing row may be left partly coloured.
                CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Item(31, I).Style.SelectionBackColor = DECODER_OBJ_STATE_TYPE_TO_COLOR(CShort(myDR("G31")))

            Next
        Catch ex As Exception
            ' Errors go to the caller; the month buttons report them through Msg.Err.
            Throw ex
        End Try
    End Sub

#End Region

#Region "DATA OPERATIONS"
    ''' <summary>
    ''' Shows the month before the one currently displayed, counted from the fixed base date.
    ''' </summary>
    Private Sub _btnMeseMeno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnMeseMeno.Click
        ' Any error from the load or from the parent cast ends up in the Catch below. Nothing is
        ' rethrown further.
        Try
            ' The offset stays within -60 to 60, which is five years either side of the base
            ' month. It only moves while the grid is visible. It is changed before the load, so if
            ' the load fails the offset is not rolled back.
            If CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Visible And _planningGeneralOffsetMese > -60 Then
                ' At -60 the test above fails and the click is ignored. For example, -59 becomes
                ' -60 and loads, and the next click does nothing.
                _planningGeneralOffsetMese -= 1
                ' The base date is passed every time, never the month shown last, so the result
                ' depends only on the offset. For example, a June base with offset -1 shows May.
                PLANNING_GENERAL_DB_LOAD(_SELRILIA_DATA_DAL, _SELRILIA_DATA_TODAY)
            End If
        Catch ex As Exception
            ' The message comes from TraceErr, using the shared error root and mode imported from
            ' Libreria_Impostazioni.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the month after the one currently displayed, mirroring the previous-month handler.
    ''' </summary>
    Private Sub _btnMesePiu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnMesePiu.Click
        ' The Visible test comes first, so clicks while the grid is hidden never change the
        ' offset.
        Try
            ' This is the same bound and order as the previous-month button: +60 is the last month
            ' that can be reached.
            If CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Visible And _planningGeneralOffsetMese < 60 Then
                ' From 59 this reaches 60 and loads once. Any later clicks stop at the bound test.
                _planningGeneralOffsetMese += 1
                ' The month is June base plus the offset. For example, an offset of +7 shows
                ' January of the following year.
                PLANNING_GENERAL_DB_LOAD(_SELRILIA_DATA_DAL, _SELRILIA_DATA_TODAY)
            End If
        Catch ex As Exception
            ' Load failures, such as a DBNull day field, are reported here after the offset has
            ' already moved.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Control Panel Utilities OPERATIONS"

    ''' <summary>
    ''' Opens the Z031_SELRILIA_Stagioni dialog with this control as its owner.
    ''' </summary>
    Private Sub _btnStagioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnStagioni.Click
        Try
            ' Layout is held back while the dialog is built and shown, and ResumeLayout releases
            ' it when the dialog returns normally.
            Me.SuspendLayout()
            ' The dialog is modal and owned by this control. The call blocks until it closes, and
            ' nothing here reloads the grid afterwards.
            Dim myForm As New Z031_SELRILIA_Stagioni(Me, Nothing, 0D, 0D)
            ' Passing Me as owner keeps the dialog above this control, and the call blocks until
            ' the user closes it.
            myForm.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' to free its window handle and controls.
            myForm.Dispose()
            ' ResumeLayout is reached only after the dialog has closed and been disposed, so any
            ' pending layout runs once.
            Me.ResumeLayout()
        Catch ex As Exception
            ' Errors from building or showing the dialog are reported here and the console stays
            ' open.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Z032_SELRILIA_Prezzi dialog with the same suspend, show, dispose and resume order
    ''' as the seasons button.
    ''' </summary>
    Private Sub _btnPrezzi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPrezzi.Click
        Try
            Me.SuspendLayout()
            ' The two zero Decimal arguments and the Nothing are passed unchanged, just as in the
            ' other dialog constructors in this region.
            Dim myForm As New Z032_SELRILIA_Prezzi(Me, Nothing, 0D, 0D)
            myForm.ShowDialog(Me)
            ' The form is disposed after ShowDialog returns, in the same way as the Z031 dialog.
            myForm.Dispose()
            Me.ResumeLayout()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Z036_SELRILIA_Pacchetti dialog in the same modal pattern. The planning grid is not
    ''' refreshed afterwards.
    ''' </summary>
    Private Sub _btnPack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPack.Click
        Try
            Me.SuspendLayout()
            ' This uses the same constructor shape as the other dialogs: owner, Nothing, and two
            ' zero Decimals.
            Dim myForm As New Z036_SELRILIA_Pacchetti(Me, Nothing, 0D, 0D)
            myForm.ShowDialog(Me)
            ' The form is disposed only after it has closed, so its handle is freed before layout
            ' resumes.
            myForm.Dispose()
            Me.ResumeLayout()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Z035_SELRILIA_Convenzioni dialog in the same modal pattern, with no reload
    ''' afterwards.
    ''' </summary>
    Private Sub _btnConvenzioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnConvenzioni.Click
        Try
            Me.SuspendLayout()
            ' This is built the same way as the Z031, Z032 and Z036 forms.
            Dim myForm As New Z035_SELRILIA_Convenzioni(Me, Nothing, 0D, 0D)
            myForm.ShowDialog(Me)
            ' The form is disposed on the normal path. Like the other handlers, this Dispose is
            ' skipped if ShowDialog throws.
            myForm.Dispose()
            Me.ResumeLayout()
        Catch ex As Exception
            ' Errors are reported here in the same way as the other dialog buttons.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a summary through StampaRiepilogo for the booking returned by GETIDIMPEGNOCORRENTE.
    ''' </summary>
    Private Sub _btnPcbZOOMP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPcbZOOMP.Click
        ' All errors from the id lookup or the printing are caught below, so a click never leaves
        ' the handler with an exception.
        Try
            ' An empty id means nothing is printed.
            If GETIDIMPEGNOCORRENTE() <> "" Then
                ' The id is fetched again rather than kept from the test above. The value passed
                ' is the one returned by this second call.
                StampaRiepilogo(GETIDIMPEGNOCORRENTE())
            End If
        Catch ex As Exception
            ' Like the other handlers, this one reports errors through Msg.Err.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
