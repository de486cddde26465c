' Switches the console among its normal, IMPEGNI and editor modes, leaves it for the sale or login
' panels, edits the DAL/AL period through a date dialog, and reacts to the object picked on the
' home map. Mode, the IMPEGNI records (_ImpegniQueen, _ImpegniOggettiQueen), the home/editor
' selection indices and EXCELSIOR_BufferDataRicevuta are shared by all these handlers. A selected
' home object can be occupied or sent to the parent's A012_Scontrino1 control, where
' INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC builds or updates one sale row per object of the impegno.
' Before the parent panel is switched, GOODBYE_FROM_EXCELSIOR is called first. The handlers and
' the sync routine catch exceptions and report them through Msg.Err instead of letting them
' propagate.
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX
Imports System.Drawing.Point
Imports System.Drawing.Color
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Z130_EXCELSIOR_Console
    Inherits System.Windows.Forms.UserControl

#Region "EXCELSIOR MODALITY SELECTOR"

    ''' <summary>
    ''' Shared by the three mode buttons and also called directly by _btnStanzaTipo_Click. Every
    ''' selection, the planning grid and the IMPEGNI records are cleared first, then the mode is
    ''' chosen from the sender's name, and the map is reloaded for whichever mode was picked.
    ''' </summary>
    Private Sub EXCELSIOR_ModalitySelector(sender As System.Object, e As System.EventArgs) Handles _btn_Excelsior_Normal.Click, _btn_Excelsior_Impegni.Click, _btn_Excelsior_Editor.Click
        Try
            Me._dgvPlanningGeneral.Visible = False
            Me._planningGeneralOffsetMese = 0
            ' Assigning through the property rather than the field also hides the home action
            ' buttons and blanks the info label and grid header, because -1 falls outside 1..50.
            EXCELSIOR_OggettoSelezionatoHome = -1
            Me._EXCELSIOR_OggettoSelezionatoEditor = -1
            SELEZIONE_RESET()
            Me._MULTISEL = False
            Me._ImpegniQueen = Nothing
            Me._ImpegniOggettiQueen = Nothing
            Me._dgvPlanning.Rows.Clear()
            ' All three buttons are greyed first so that after the Select only the chosen one
            ' keeps a highlight colour.
            Me._btn_Excelsior_Normal.BackColor = Color.FromArgb(255, 64, 64, 64)
            Me._btn_Excelsior_Impegni.BackColor = Color.FromArgb(255, 64, 64, 64)
            Me._btn_Excelsior_Editor.BackColor = Color.FromArgb(255, 64, 64, 64)
            ' The sender must be a Button; any other sender makes DirectCast throw, which ends up
            ' in the Catch and leaves the map not reloaded.
            Select Case DirectCast(sender, Button).Name
                Case "_btn_Excelsior_Normal"
                    Me._tbc_Excelsior.SelectedIndex = 0
                    Me._btn_Excelsior_Normal.BackColor = Color.Blue
                    Me._EXCELSIOR_ModalitaFunzionamento = EXCELSIOR_ModalitaFunzionamento.ModeNORMAL
                Case "_btn_Excelsior_Impegni"
                    Me._tbc_Excelsior.SelectedIndex = 1
                    Me._btn_Excelsior_Impegni.BackColor = Color.DarkGreen
                    Me._MULTISEL = True
                    Me._ImpegniQueen = Nothing
                    ' A new record on the impegni table is created with a blank ID. The period
                    ' handlers block date changes only once this record's ID is non-blank.
                    Me._ImpegniQueen = New Queen(Me._ImpegniTableName, "")
                    Me._ImpegniOggettiQueen = Nothing
                    ' The current period is copied into the record before
                    ' EXCELSIOR_IMPEGNI_AGGIORNA_DATI runs, so the refresh works on the dates the
                    ' console shows.
                    Me._ImpegniQueen("DAL") = Me._EXCELSIOR_DATA_DAL
                    Me._ImpegniQueen("AL") = Me._EXCELSIOR_DATA_AL
                    EXCELSIOR_IMPEGNI_AGGIORNA_DATI()
                    Me._btn_Excelsior_InsAgg_I.Focus()
                    Me._EXCELSIOR_ModalitaFunzionamento = EXCELSIOR_ModalitaFunzionamento.ModeIMPEGNI
                Case "_btn_Excelsior_Editor"
                    Me._tbc_Excelsior.SelectedIndex = 2
                    Me._btn_Excelsior_Editor.BackColor = Color.Red
                    Me._EXCELSIOR_ModalitaFunzionamento = EXCELSIOR_ModalitaFunzionamento.ModeEDITOR
                ' Any unknown sender name falls back to normal mode, the same as the Normal
                ' button.
                Case Else
                    Me._tbc_Excelsior.SelectedIndex = 0
                    Me._btn_Excelsior_Normal.BackColor = Color.Blue
                    Me._EXCELSIOR_ModalitaFunzionamento = EXCELSIOR_ModalitaFunzionamento.ModeNORMAL
            End Select
            ' Runs after the mode is set for every branch, so the map is redrawn for the new mode.
            MAPPA_DB_LOAD(Me._EXCELSIOR_ACTUAL_MAP)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Leaves the console only when the operator has the MAIN_VENDITA permission; without it the
    ''' click does nothing and no message is shown.
    ''' </summary>
    Private Sub _pbp_ExcelsiorExit_Click(sender As System.Object, e As System.EventArgs) Handles _pbp_ExcelsiorExit.Click
        Try
            If Operatore._permessi.MAIN_VENDITA = True Then
                Call Me.GOODBYE_FROM_EXCELSIOR()
                ' Parent must be an A010_Principale; otherwise the cast throws and is reported,
                ' after GOODBYE_FROM_EXCELSIOR has already run.
                Call DirectCast(Parent, A010_Principale).ImpostaPannelloDinamico(A010_Principale.StatiPanDin.VENDITA)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same exit to the VENDITA panel as the exit button, but with no permission check.
    ''' </summary>
    Private Sub _pbp_ExcelsiorStampe_Click(sender As System.Object, e As System.EventArgs) Handles _pbp_ExcelsiorStampe.Click
        Try
            Call Me.GOODBYE_FROM_EXCELSIOR()
            Call DirectCast(Parent, A010_Principale).ImpostaPannelloDinamico(A010_Principale.StatiPanDin.VENDITA)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Both click and double-click leave the console and then invoke the parent's login handler
    ''' with empty arguments.
    ''' </summary>
    Private Sub _pbp_ExcelsiorLogin_Click(sender As System.Object, e As System.EventArgs) Handles _pbp_ExcelsiorLogin.Click, _pbp_ExcelsiorLogin.DoubleClick
        Try
            Call Me.GOODBYE_FROM_EXCELSIOR()
            DirectCast(Parent, A010_Principale)._pbp_LOGIN_Click(Nothing, Nothing)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "EXCELSIOR HOME VERIFICATION"

    ''' <summary>
    ''' Write-only setter that records the home selection and rebuilds the home action buttons.
    ''' Every assignment first hides the Occupa, AlConto, Concludi buttons and the paid label and
    ''' clears the selected impegno. The buttons are shown again only for object types 501–505 in
    ''' range 1..50 that carry an impegno ID in _Testo_5.
    ''' </summary>
    Private WriteOnly Property EXCELSIOR_OggettoSelezionatoHome() As Integer
        Set(ByVal value As Integer)
            Me._EXCELSIOR_OggettoSelezionatoHome = value
            Me._EXCELSIOR_ImpegnoSelezionatoHome = ""
            Me._btn_Excelsior_Occupa_N.Visible = False
            Me._btn_Excelsior_AlConto_N.Visible = False
            Me._lbl_Excelsior_PAGATO_N.Visible = False
            Me._btn_Excelsior_Concludi_N.Visible = False
            Try

                ' Indices 1 to 50 are read from _PE; any other value, such as the -1 used for "no
                ' selection", blanks the info label and the first planning column header.
                Select Case value
                    Case 1 To 50
                        Select Case Me._PE(value)._ID_OBJ_TYPE
                            Case 501, 502, 503, 504, 505
                                Me._lbl_Excelsior_INFO_N.Text = Me._PE(value)._Testo_2
                            Case Else
                                Me._lbl_Excelsior_INFO_N.Text = ""
                        End Select
                    Case Else
                        Me._dgvPlanning.Columns.Item(0).HeaderCell.Value = ""
                        Me._lbl_Excelsior_INFO_N.Text = ""
                End Select
            Catch ex As Exception
                Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try

            Try
                ' The range is checked again so _PE is indexed only for 1..50. Types other than
                ' 501–505 leave the property here with every button still hidden.
                If value > 0 And value < 51 Then

                    Select Case Me._PE(value)._ID_OBJ_TYPE
                        Case 501, 502, 503, 504, 505
                        Case Else
                            Exit Property
                    End Select

                    ' A blank _Testo_5 means no impegno is linked to the object, so none of the
                    ' action buttons appear.
                    If Me._PE(value)._Testo_5.Trim <> "" Then
                        Me._EXCELSIOR_ImpegnoSelezionatoHome = Me._PE(value)._Testo_5
                        ' A paid impegno shows only the paid label; an unpaid one offers the
                        ' AlConto button, never both.
                        If IMPEGNI_GET_PAGATO(Me._EXCELSIOR_ImpegnoSelezionatoHome) = True Then
                            Me._lbl_Excelsior_PAGATO_N.Visible = True
                        Else
                            Me._btn_Excelsior_AlConto_N.Visible = True
                        End If

                        ' Only objects whose _ID_OBJ_TEXTURE is 3 also get the Occupa button.
                        Select Case Me._PE(value)._ID_OBJ_TEXTURE
                            Case 3
                                Me._btn_Excelsior_Occupa_N.Visible = True
                        End Select
                    End If
                End If
            Catch ex As Exception
                Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property


#End Region

    ''' <summary>
    ''' The date handlers read this value as the dialog result right after ShowDialog returns. If
    ''' nothing updates it, the previously stored date is written back.
    ''' </summary>
    Public Property EXCELSIOR_BufferDataRicevuta As DateTime

    ''' <summary>
    ''' seleziona il periodo
    ''' </summary>
    Private Sub _lbl_Excelsior_DAL_NI_Click(sender As System.Object, e As System.EventArgs) Handles _lbl_Excelsior_DAL_I.Click, _lbl_Excelsior_DAL_N.Click
        ' In IMPEGNI mode the period is locked once the record has a non-blank ID. Otherwise every
        ' object still chosen for the old period is logically deleted and the selection reset
        ' before the new date is taken.
        Try

            If Me._EXCELSIOR_ModalitaFunzionamento = EXCELSIOR_ModalitaFunzionamento.ModeIMPEGNI Then
                If IsNothing(Me._ImpegniQueen) = False AndAlso Me._ImpegniQueen.ID.Trim <> "" Then
                    Msg.Info("Impossibile modificare il periodo di un impegno già inserito.", True, 0)
                    Exit Sub
                Else


                    'elimino tutti gli oggetti selezionati
                    If IsNothing(Me._ImpegniOggettiQueen) = False Then
                        For F = 0 To UBound(Me._ImpegniOggettiQueen)
                            If Me._ImpegniOggettiQueen(F).LOGICALDELETED = False Then
                                Me._ImpegniOggettiQueen(F).LOGICALDELETED = True
                            End If
                        Next
                    End If
                    Me.SELEZIONE_RESET()
                End If

            End If


            ' The dialog opens on the current DAL, and on return the buffered date becomes the new
            ' DAL.
            Dim frm As New V025_CommonDataSelector(Me, Nothing, 0, 0, Me.EXCELSIOR_DATA_DAL(False))
            frm.ShowDialog(Me)
            Me.EXCELSIOR_DATA_DAL(False) = Me.EXCELSIOR_BufferDataRicevuta

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' AL is handled like DAL, except the stored AL is one day past the last day shown.
    ''' </summary>
    Private Sub _lbl_Excelsior_AL_NI_Click(sender As System.Object, e As System.EventArgs) Handles _lbl_Excelsior_AL_I.Click, _lbl_Excelsior_AL_N.Click
        Try

            If Me._EXCELSIOR_ModalitaFunzionamento = EXCELSIOR_ModalitaFunzionamento.ModeIMPEGNI Then
                If IsNothing(Me._ImpegniQueen) = False AndAlso Me._ImpegniQueen.ID.Trim <> "" Then
                    Msg.Info("Impossibile modificare il periodo di un impegno già inserito.", True, 0)
                    Exit Sub
                Else


                    'elimino tutti gli oggetti selezionati
                    If IsNothing(Me._ImpegniOggettiQueen) = False Then
                        For F = 0 To UBound(Me._ImpegniOggettiQueen)
                            If Me._ImpegniOggettiQueen(F).LOGICALDELETED = False Then
                                Me._ImpegniOggettiQueen(F).LOGICALDELETED = True
                            End If
                        Next
                    End If
                    Me.SELEZIONE_RESET()
                End If
            End If

            ' The stored AL is shown as one day earlier and the picked date is stored one day
            ' later. For example, a stored AL of the 10th opens the dialog on the 9th, and picking
            ' the 12th stores the 13th.
            Dim frm As New V025_CommonDataSelector(Me, Nothing, 0, 0, Me.EXCELSIOR_DATA_AL(False).AddDays(-1))
            frm.ShowDialog(Me)
            Me.EXCELSIOR_DATA_AL(False) = Me.EXCELSIOR_BufferDataRicevuta.AddDays(1)


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lbl_Excelsior_GIORNI_NI_Click(sender As System.Object, e As System.EventArgs) Handles _lbl_Excelsior_GIORNI_N.Click, _lbl_Excelsior_GIORNI_I.Click
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#Region "MENU' SELEZIONE NORMALE"

    ''' <summary>
    ''' Occupies the selected impegno, reloads the map, then assigns the same index back to the
    ''' property so the buttons are rebuilt from the reloaded objects.
    ''' </summary>
    Private Sub _btn_Excelsior_Occupa_N_Click(sender As System.Object, e As System.EventArgs) Handles _btn_Excelsior_Occupa_N.Click
        Try

            If Me._EXCELSIOR_ImpegnoSelezionatoHome.Trim <> "" Then
                Me.IMPEGNI_OCCUPA(Me._EXCELSIOR_ImpegnoSelezionatoHome)
                Call MAPPA_DB_LOAD(Me._EXCELSIOR_ACTUAL_MAP)
                Me.EXCELSIOR_OggettoSelezionatoHome = Me._EXCELSIOR_OggettoSelezionatoHome

            End If


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the selected home impegno to the account and switches to the sale panel; nothing
    ''' happens with no impegno selected.
    ''' </summary>
    Private Sub _btn_Excelsior_AlConto_N_Click(sender As Object, e As EventArgs) Handles _btn_Excelsior_AlConto_N.Click
        Try

            If Me._EXCELSIOR_ImpegnoSelezionatoHome.Trim = "" Then Exit Sub

            ' The trimmed ID is kept in a local before SELEZIONE_RESET, so the sync does not
            ' depend on what the reset leaves in the field.
            Dim impegnoID As String = Me._EXCELSIOR_ImpegnoSelezionatoHome.Trim
            Me.SELEZIONE_RESET()
            INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(impegnoID, True)


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn_Excelsior_Concludi_N_Click(sender As System.Object, e As System.EventArgs) Handles _btn_Excelsior_Concludi_N.Click
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Toggles the search dialog: with no form open it creates one in mode 6000 and shows it
    ''' modally, otherwise it closes the existing form.
    ''' </summary>
    Private Sub _lbl_Excelsior_INFO_I_Click(sender As System.Object, e As System.EventArgs) Handles _lbl_Excelsior_INFO_I.Click
        Try
            If IsNothing(Me._frmRicerca) Then
                Me._ricercaMODE = 6000
                Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 6000, 1, Nothing, Nothing, False, False)
                Me._frmRicerca.ShowDialog(Me)
                Exit Sub
            End If

            Me._frmRicerca.Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lbl_Excelsior_STATO_I_Click(sender As System.Object, e As System.EventArgs) Handles _lbl_Excelsior_STATO_I.Click
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Room-type buttons in editor mode: each maps to one eMAPPEid value applied to the selected
    ''' editor object. A nonzero result from MAPPA_CHANGE_OBJ is reported as the room being in use.
    ''' </summary>
    Private Sub _btnStanzaTipo_Click(sender As System.Object, e As System.EventArgs) Handles _btnStanzaTipo1.Click, _btnStanzaTipo2.Click, _btnStanzaTipo3.Click, _btnStanzaTipo4.Click, _btnStanzaTipo5.Click, _btnStanzaTipoN.Click
        Try

            ' With no editor object selected (-1), no change is tried, but the editor mode is
            ' still re-entered below.
            If Me._EXCELSIOR_OggettoSelezionatoEditor <> -1 Then
                Select Case DirectCast(sender, Control).Name
                    Case "_btnStanzaTipo1"
                        If MAPPA_CHANGE_OBJ(Me._EXCELSIOR_ACTUAL_MAP, Me._PE(Me._EXCELSIOR_OggettoSelezionatoEditor)._ID_OBJ, eMAPPEid.Camera_0) <> 0 Then
                            Call Msg.Info("Camera in uso, impossibile modificare.", True, 0)
                        End If
                    Case "_btnStanzaTipo2"
                        If MAPPA_CHANGE_OBJ(Me._EXCELSIOR_ACTUAL_MAP, Me._PE(Me._EXCELSIOR_OggettoSelezionatoEditor)._ID_OBJ, eMAPPEid.Camera_1) <> 0 Then
                            Call Msg.Info("Camera in uso, impossibile modificare.", True, 0)
                        End If
                    Case "_btnStanzaTipo3"
                        If MAPPA_CHANGE_OBJ(Me._EXCELSIOR_ACTUAL_MAP, Me._PE(Me._EXCELSIOR_OggettoSelezionatoEditor)._ID_OBJ, eMAPPEid.Camera_2) <> 0 Then
                            Call Msg.Info("Camera in uso, impossibile modificare.", True, 0)
                        End If
                    Case "_btnStanzaTipo4"
                        If MAPPA_CHANGE_OBJ(Me._EXCELSIOR_ACTUAL_MAP, Me._PE(Me._EXCELSIOR_OggettoSelezionatoEditor)._ID_OBJ, eMAPPEid.Camera_3) <> 0 Then
                            Call Msg.Info("Camera in uso, impossibile modificare.", True, 0)
                        End If
                    Case "_btnStanzaTipo5"
                        If MAPPA_CHANGE_OBJ(Me._EXCELSIOR_ACTUAL_MAP, Me._PE(Me._EXCELSIOR_OggettoSelezionatoEditor)._ID_OBJ, eMAPPEid.Camera_4) <> 0 Then
                            Call Msg.Info("Camera in uso, impossibile modificare.", True, 0)
                        End If
                    Case "_btnStanzaTipoN"
                        If MAPPA_CHANGE_OBJ(Me._EXCELSIOR_ACTUAL_MAP, Me._PE(Me._EXCELSIOR_OggettoSelezionatoEditor)._ID_OBJ, eMAPPEid.Camera_N) <> 0 Then
                            Call Msg.Info("Camera in uso, impossibile modificare.", True, 0)
                        End If
                End Select
            End If

            ' Re-entering editor mode through the selector clears the editor selection and reloads
            ' the map, whether or not the change succeeded.
            Me.EXCELSIOR_ModalitySelector(Me._btn_Excelsior_Editor, Nothing)


        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Grows the array by one empty slot, keeping existing items. For example, an array with UBound
    ''' 2 (3 items) becomes UBound 3 (4 items), and Nothing becomes a one-item array.
    ''' </summary>
    Public Sub EXCELSIOR_matStrAdd(ByRef matriceStringhe() As String)
        Dim n As Integer = 0
        If IsNothing(matriceStringhe) = False Then
            n = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(n)
    End Sub

    ''' <summary>
    ''' Mirrors an impegno into the account linked to it. The routine loads the impegno and its
    ''' objects, finds or creates the account link, and makes sure each object has a sale row. It
    ''' then sets that row's description and price, marks it as synced, and removes links left
    ''' unsynced. It finally reloads the account, and if vaiAlConto is set it leaves the console for
    ''' the sale panel.
    ''' </summary>
    Private Sub INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(IDImp As String,
                                                      Optional ByVal vaiAlConto As Boolean = False)
        Try

            If IDImp.Trim = "" Then Exit Sub

            Dim impegnoQueen As Queen = Nothing
            impegnoQueen = New Queen(Me._ImpegniTableName, IDImp)
            Dim impegnoOGGETTI As Queen() = Nothing
            ' Fills impegnoOGGETTI with the objects table records whose IDIMPEGNO equals the
            ' impegno's ID; it stays Nothing when FormatMatrixBridge2 returns none.
            Queen.FormatMatrixBridge2("IDIMPEGNO", impegnoQueen.ID, Me._ImpegniOggettiTableName, "", impegnoOGGETTI)

            Dim IDCONTO As Integer
            'Verifico se esiste un collegamento impegno
            IDCONTO = Me.LINK_GET_IDCONTO(IDImp)
            ' -1 is the "no link" result; a second -1 after the insert aborts the whole sync
            ' through the Catch.
            If IDCONTO = -1 Then 'NON esiste un conto associato
                'Creo il link conto
                IDCONTO = Me.LINK_INSERT_IDCONTO(IDImp)
                If IDCONTO = -1 Then
                    'creazione non riuscita
                    Throw New Exception("Creazione link al conto non riuscita.")
                Else
                    'Creazione riuscita quindi carico il conto...
                    With DirectCast(Me.Parent, A010_Principale).A012_Scontrino1
                        ' A newly created account is loaded, set to the generic client and passed
                        ' to CTRLREMOTO_CancellaConto before any row is added.
                        Call .CaricaDatiContoAttivo(IDCONTO)
                        Call .SetClienteGenerico(False, False)
                        Call .CTRLREMOTO_CancellaConto(False)
                        'mtra costumer qui non passo da _RICEZIONE_TOUCH
                    End With
                End If
            Else
                DirectCast(Me.Parent, A010_Principale).A012_Scontrino1.CaricaDatiContoAttivo(IDCONTO)
            End If

            'Resetto tutti gli SYNC
            Call Me.LINK_RESET_SYNC(IDImp)

            ' Sync flags are cleared before this loop and unsynced links deleted after it, so a
            ' row survives only if the loop marks it with LINK_SET_SYNC_IDRIGA.
            If IsNothing(impegnoOGGETTI) = False Then

                For Ox = 0 To UBound(impegnoOGGETTI)
                    Dim IDRIGA As Integer = LINK_GET_IDRIGA(IDImp, impegnoOGGETTI(Ox)("ID_OBJ"))
                    If IDRIGA = -1 Then
                        'Creo la Riga Di vendita e me la segno...
                        Dim CODICE As String = ""
                        ' The first three characters of ID_OBJ pick the product code to sell. An
                        ' unknown prefix or blank code throws, ending the sync with rows for
                        ' earlier objects already created.
                        Select Case Mid(impegnoOGGETTI(Ox)("ID_OBJ"), 1, 3)
                            Case "CA1"
                                CODICE = _VG_EXCELSIOR_CA1_CodiceAssociato
                            Case "CA2"
                                CODICE = _VG_EXCELSIOR_CA2_CodiceAssociato
                            Case "CA3"
                                CODICE = _VG_EXCELSIOR_CA3_CodiceAssociato
                            Case "CA4"
                                CODICE = _VG_EXCELSIOR_CA4_CodiceAssociato
                            Case "CA5"
                                CODICE = _VG_EXCELSIOR_CA5_CodiceAssociato
                        End Select

                        If CODICE.Trim <> "" Then

                            ' The buffers and the trigger are set before the simulated button
                            ' press so the row it inserts can be tied to this impegno and object;
                            ' IDRIGA is then read again.
                            With DirectCast(Me.Parent, A010_Principale).A012_Scontrino1
                                .EXCELSIOR_IDIMPEGNO_Buffer = IDImp
                                .EXCELSIOR_IDIMPEGNOOGGETTO_Buffer = impegnoOGGETTI(Ox)("ID_OBJ")
                                .EXCELSIOR_trigger_LinkProdottoInserito = True
                                Call .RICEZIONE_TOUCH_PULSANTE_CLICK(CODICE)
                            End With

                        Else
                            Throw New Exception("Creazione link all'oggeto " & impegnoOGGETTI(Ox)("ID_OBJ") & " non riuscita.")
                        End If

                        IDRIGA = LINK_GET_IDRIGA(IDImp, impegnoOGGETTI(Ox)("ID_OBJ"))

                    End If

                    'acquisisco la descrizione e inizializzo la classe aggiungiRiga
                    Dim descr As String = ""
                    Select Case Mid(impegnoOGGETTI(Ox)("ID_OBJ"), 1, 3)
                        Case "CA1", "CA2", "CA3", "CA4", "CA5"
                            ' The description is built from ID_OBJ and the day count. For example,
                            ' ID_OBJ "CA2105" with DAL the 1st and AL the 4th gives "CAM. 105 per
                            ' 3 gg".
                            descr = "CAM. " & Mid(impegnoOGGETTI(Ox)("ID_OBJ"), 4) & " per " & DateDiff(DateInterval.Day, impegnoOGGETTI(Ox)("DAL"), impegnoOGGETTI(Ox)("AL")) & " gg"
                    End Select

                    ' The object's TOTALE replaces whatever price the row got when the product was
                    ' inserted.
                    Dim PREZZOTOTALE As Decimal = impegnoOGGETTI(Ox)("TOTALE")

                    With DirectCast(Me.Parent, A010_Principale).A012_Scontrino1
                        Call .ImpostaDescrizioneByIDRiga(IDRIGA, descr)
                        Call .ImpostaPrezzoByIDRiga(IDRIGA, PREZZOTOTALE)
                    End With

                    'imposto il link
                    LINK_SET_SYNC_IDRIGA(IDImp, impegnoOGGETTI(Ox)("ID_OBJ"), IDRIGA)

                Next
            End If

            'Cancello tutte le voci asicnrone
            LINK_DELETE_UNSYNC(IDCONTO, IDImp)

            ' The account is loaded again so the control shows the rows as they stand after the
            ' sync and deletions.
            With DirectCast(Me.Parent, A010_Principale).A012_Scontrino1
                .EXCELSIOR_IDIMPEGNO_Buffer = IDImp
                Call .CaricaDatiContoAttivo(IDCONTO)
            End With

            If vaiAlConto Then
                Call Me.GOODBYE_FROM_EXCELSIOR()
                DirectCast(Me.Parent, A010_Principale).ImpostaPannelloDinamico(A010_Principale.StatiPanDin.VENDITA)
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


End Class
