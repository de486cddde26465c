' Handles the console's mode buttons, exit, print and login buttons, and its period and day-count
' labels. It also creates a commitment on the fly from a map sector. The shared state is the
' current mode, the visible period (_SELRILIA_DATA_DAL / _SELRILIA_DATA_AL, where AL is
' exclusive), the commitment header in _ImpegniQueen and its detail rows in _ImpegniOggettiQueen.
' The write-only SELRILIA_OggettoSelezionatoINFOCOMMAND setter links a sprite click to loading its
' commitment. ProceduraOccupazioneImmediataTramiteSettore builds a header plus one detail row per
' matching umbrella, saves both in one transaction, and then reloads the map.
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

    '#### PROPRIETA ####

    '^^^^ PROPRIETA ^^^^

    '#### CONTROLLI ####
    Private Sub SELRILIA_ModalitySelector(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btn_SELRILIA_Normal.Click, _btn_SELRILIA_Impegni.Click, _btn_SELRILIA_Editor.Click
        ' Every mode change starts from the same clean state. It clears the selection, deselects
        ' the sprites, restores the info-scroll mouse mode, drops any loaded commitment, switches
        ' the builder off and greys all three buttons. Only then does the Select Case highlight
        ' the pressed button and set the new mode.
        Try
            ' Assigning -1 runs the property setter. It blanks the info label, hides both planning
            ' grids and resets the month offset. It skips the sprite branch, which only runs for
            ' values of 0 or more.
            SELRILIA_OggettoSelezionatoINFOCOMMAND = -1
            _PE.DESELEZIONA_SPRITES()
            _EGE_mouseMode = EGE_MouseMode.NEW_InfoScroll
            _ImpegniQueen = Nothing
            _ImpegniOggettiQueen = Nothing
            _rdb_BUILDER_Spento.Checked = True
            _btn_SELRILIA_Normal.ForeColor = Color.White
            _btn_SELRILIA_Normal.BackColor = Color.FromArgb(255, 64, 64, 64)
            _btn_SELRILIA_Impegni.BackColor = Color.FromArgb(255, 64, 64, 64)
            _btn_SELRILIA_Editor.BackColor = Color.FromArgb(255, 64, 64, 64)
            ' The case is chosen by the sender's control Name string. A renamed button matches no
            ' Case, so all buttons stay grey and the mode and editor panel stay as they were.
            Select Case CType(sender, Button).Name
                Case "_btn_SELRILIA_Normal"
                    _btn_SELRILIA_Normal.ForeColor = Color.Black
                    _btn_SELRILIA_Normal.BackColor = Color.Yellow
                    _SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeNORMAL
                    _panEDITOR.Visible = False
                Case "_btn_SELRILIA_Impegni"
                    _btn_SELRILIA_Impegni.BackColor = Color.DarkGreen
                    ' In commitment mode, clicks on the map add objects to a new empty commitment
                    ' instead of scrolling. That commitment is prefilled with the period currently
                    ' on screen, so its DAL and AL match what the operator sees.
                    _EGE_mouseMode = EGE_MouseMode.NEW_ImpegniSelezioneAdditiva
                    _ImpegniQueen = Nothing
                    _ImpegniQueen = New Queen(_ImpegniTableName, "")
                    _ImpegniOggettiQueen = Nothing
                    'PREPOPOLAZIONE DATI NUOVO IMPEGNO CON DATI VISIBILI...
                    _ImpegniQueen("DAL") = _SELRILIA_DATA_DAL
                    _ImpegniQueen("AL") = _SELRILIA_DATA_AL
                    SELRILIA_IMPEGNI_AGGIORNA_DATI()
                    _btn_SELRILIA_InsAgg.Focus()
                    _SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeIMPEGNI
                    _panEDITOR.Visible = False

                Case "_btn_SELRILIA_Editor"
                    _btn_SELRILIA_Editor.BackColor = Color.Red
                    _SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeEDITOR
                    _panEDITOR.Visible = True
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _ppb_SelriliaExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ppb_SelriliaExit.Click
        Try
            ' Without the MAIN_VENDITA permission the click does nothing at all.
            If Operatore._permessi.MAIN_VENDITA Then
                Dim IMPEGNO_ATTUALEID As String = GETIDIMPEGNOCORRENTE()
                ' When the paid label is hidden and a commitment is current, that commitment goes
                ' to the receipt control for settlement and is synced. Otherwise the console
                ' closes and the dynamic panel returns to sales, first reloading active bill 1
                ' when HIDE_HAND is set.
                If _lbl_SELRILIA_PAGATO_N.Visible = False AndAlso IMPEGNO_ATTUALEID <> "" Then
                    'SUB SCONTRINO LO SCONTRINO IN USO E TORNA A VENDITA PASSANDOGLI L'ID IMPEGNO...
                    CType(Parent, A010_Principale).A012_Scontrino1.CTRLREMOTO_Saldo(IMPEGNO_ATTUALEID)
                    INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(IMPEGNO_ATTUALEID, True)
                Else
                    GOODBYE_FROM_SELRILIA()
                    If HIDE_HAND Then
                        CType(Parent, A010_Principale).A012_Scontrino1.CaricaDatiContoAttivo(1)
                    End If
                    CType(Parent, A010_Principale).ImpostaPannelloDinamico(A010_Principale.StatiPanDin.VENDITA)
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _pbp_SelriliaStampe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbp_SelriliaStampe.Click
        Try
            ' Layout is suspended while the modal print dialog is open and resumed after it
            ' returns. An exception from the dialog skips ResumeLayout.
            SuspendLayout()
            Dim ff As New Z034_SELRILIA_Stampe(Me, Nothing, 0, 0)
            ff.ShowDialog(Me)
            ResumeLayout()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _pbp_SelriliaLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _pbp_SelriliaLogin.DoubleClick, _pbp_SelriliaLogin.Click
        Try
            ' GOODBYE_FROM_SELRILIA runs before the parent's login handler, so the console is left
            ' before the login flow starts.
            GOODBYE_FROM_SELRILIA()
            CType(Parent, A010_Principale)._pbp_LOGIN_Click(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    '^^^ CONTROLLI ^^^

    '#### FUNZIONI ####
    Private WriteOnly Property SELRILIA_OggettoSelezionatoINFOCOMMAND() As Integer
        Set(ByVal value As Integer)
            ' The setter always resets the shared selection state and hides the parent's planning
            ' grids first. The value is an index into _PE._MIEISPRITES, and only an index of 0 or
            ' more goes on to inspect a sprite.
            _SELRILIA_OggettoSelezionatoHome = value
            _SELRILIA_ImpegnoSelezionatoHome = ""
            _lbl_SELRILIA_INFOCOMMAND.Text = ""
            CType(Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Visible = False
            _planningGeneralOffsetMese = 0
            CType(Parent, A010_Principale)._dgvPlanningSELRILIA.Visible = False
            CType(Parent, A010_Principale)._dgvPlanningSELRILIA.Columns(0).HeaderCell.Value = ""
            If value >= 0 Then
                With _PE._MIEISPRITES(value)
                    Try
                        Select Case ._ID_OBJ_TYPE
                            ' Types 1 to 4 are map objects. The label gets the type description
                            ' plus the object's name on the current map. A non-blank _Testo_5
                            ' holds the ID of a commitment on that object.
                            Case 1, 2, 3, 4
                                Dim descrLong As String = GET_DESC_OBJ_MAP(._ID_OBJ_TYPE)
                                _lbl_SELRILIA_INFOCOMMAND.Text = descrLong & " " & MAPPA_GET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, ._ID_OBJ)
                                If ._Testo_5.Trim <> "" Then
                                    _lbl_SELRILIA_INFOCOMMAND.Text &= vbCrLf & IMPEGNO_GetInfoByID(._Testo_5) & vbCrLf & ._Testo_5
                                    _SELRILIA_ImpegnoSelezionatoHome = ._Testo_5
                                    _ImpegniQueen = Nothing
                                    ' The commitment is loaded by ID. Its DAL and AL replace the
                                    ' visible period only when the load returned a non-empty ID,
                                    ' so an unknown ID leaves the period unchanged.
                                    _ImpegniQueen = New Queen(_ImpegniTableName, _SELRILIA_ImpegnoSelezionatoHome)
                                    If _ImpegniQueen.ID <> "" Then
                                        _SELRILIA_DATA_DAL = _ImpegniQueen("DAL")
                                        _SELRILIA_DATA_AL = _ImpegniQueen("AL")
                                    End If
                                    _ImpegniOggettiQueen = Nothing
                                    ' Loads into _ImpegniOggettiQueen the detail rows whose
                                    ' IDIMPEGNO equals the loaded header's ID. After that the
                                    ' commitment data is refreshed and focus moves to the
                                    ' insert/update button.
                                    Queen.FormatMatrixBridge2("IDIMPEGNO", _ImpegniQueen.ID, _ImpegniOggettiTableName, "", _ImpegniOggettiQueen)
                                    SELRILIA_IMPEGNI_AGGIORNA_DATI()
                                    _btn_SELRILIA_InsAgg.Focus()
                                End If

                            Case -1001, -1002, -1003, -1004, -1005
                                ' Sector marker types map to a zero-based sector number. -1001
                                ' gives 0 - 0 = 0, -1002 gives 0 - (-1) = 1, and so on up to
                                ' -1005, which gives 4.
                                ProceduraOccupazioneImmediataTramiteSettore(0 - (._ID_OBJ_TYPE + 1001))


                        End Select
                    Catch ex As Exception
                        Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
                    End Try
                End With
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the display name for object types 1 to 4. Any other type gives an empty string.
    ''' </summary>
    Private Function GET_DESC_OBJ_MAP(ByVal _ID_OBJ_TYPE As Integer) As String
        Dim RisultatoFunzione As String = ""
        Try
            Select Case _ID_OBJ_TYPE
                Case 1
                    RisultatoFunzione = "Ombrellone"
                Case 2
                    RisultatoFunzione = "Tenda"
                Case 3
                    RisultatoFunzione = "Cabina"
                Case 4
                    RisultatoFunzione = "Parcheggio"
            End Select
        Catch ex As Exception
            Throw ex
        End Try
        Return RisultatoFunzione
    End Function

    ''' <summary>
    ''' This and the two buffer properties below only store and return their backing fields, with no
    ''' checks.
    ''' </summary>
    Public Property SELRILIA_BufferDataRicevuta() As DateTime
        Get
            Return _SELRILIA_BufferDataRicevuta
        End Get
        Set(ByVal value As DateTime)
            _SELRILIA_BufferDataRicevuta = value
        End Set
    End Property

    Public Property SELRILIA_BufferDataRicevuta_DAL() As DateTime
        Get
            Return _SELRILIA_BufferDataRicevuta_DAL
        End Get
        Set(ByVal value As DateTime)
            _SELRILIA_BufferDataRicevuta_DAL = value
        End Set
    End Property

    Public Property SELRILIA_BufferDataRicevuta_AL() As DateTime
        Get
            Return _SELRILIA_BufferDataRicevuta_AL
        End Get
        Set(ByVal value As DateTime)
            _SELRILIA_BufferDataRicevuta_AL = value
        End Set
    End Property

    Private Sub _lbl_SELRILIA_DAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lbl_SELRILIA_DAL.Click
        Try
            ' Once the commitment in commitment mode has a non-blank ID, its period is locked and
            ' the dialog is not opened.
            If _SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeIMPEGNI AndAlso IsNothing(_ImpegniQueen) = False AndAlso _ImpegniQueen.ID.Trim <> "" Then
                'Impegno già inserito
                Msg.Info("Impossibile modificare il periodo di un impegno già inserito.", True, 0)
                Exit Sub
            End If
            ' When the exclusive end, minus one day, falls in a later year than DAL, AL is cut to
            ' 1 January of the year after DAL. So a December start with an end in mid-January of
            ' the next year is shortened to end on 1 January, which keeps the period within one
            ' year.
            If _SELRILIA_DATA_AL.AddDays(-1).Year > _SELRILIA_DATA_DAL.Year AndAlso _SELRILIA_DATA_DAL.Year <> _SELRILIA_DATA_AL.Year Then
                'IMPOSTA _SELRILIA_DATA_AL AL PRIMO DELL'ANNO SUCCESSIVO
                Dim DU As New DateTime(_SELRILIA_DATA_DAL.Year, 12, 31)
                _SELRILIA_DATA_AL = DU.AddDays(1)
            End If
            SuspendLayout()
            ' The dialog receives AL minus one day because AL is exclusive. For a DAL on day X and
            ' a three-day period, AL is X+3 and the dialog shows X+2 as the last day.
            Dim ff As New Z033_SELRILIA_SelezionePeriodo(Me, Nothing, 0, 0, _SELRILIA_DATA_DAL, _SELRILIA_DATA_AL.AddDays(-1))
            ff.ShowDialog(Me)
            ResumeLayout()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Behaves the same as the DAL label handler: the same lock, the same year cut, and the same
    ''' dialog with the same arguments.
    ''' </summary>
    Private Sub _lbl_SELRILIA_AL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lbl_SELRILIA_AL.Click
        Try
            If _SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeIMPEGNI AndAlso IsNothing(_ImpegniQueen) = False AndAlso _ImpegniQueen.ID.Trim <> "" Then
                'Impegno già inserito
                Msg.Info("Impossibile modificare il periodo di un impegno già inserito.", True, 0)
                Exit Sub
            End If
            If _SELRILIA_DATA_AL.AddDays(-1).Year > _SELRILIA_DATA_DAL.Year AndAlso _SELRILIA_DATA_DAL.Year <> _SELRILIA_DATA_AL.Year Then
                'IMPOSTA _SELRILIA_DATA_AL AL PRIMO DELL'ANNO SUCCESSIVO
                Dim DU As New DateTime(_SELRILIA_DATA_DAL.Year, 12, 31)
                _SELRILIA_DATA_AL = DU.AddDays(1)
            End If
            SuspendLayout()
            Dim ff As New Z033_SELRILIA_SelezionePeriodo(Me, Nothing, 0, 0, _SELRILIA_DATA_DAL, _SELRILIA_DATA_AL.AddDays(-1))
            ff.ShowDialog(Me)
            ResumeLayout()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lbl_SELRILIA_GIORNI_I_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lbl_SELRILIA_GIORNI_I.Click
        Try
            If _SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeIMPEGNI Then
                If IsNothing(_ImpegniQueen) = False AndAlso _ImpegniQueen.ID.Trim <> "" Then
                    'Impegno già inserito
                    Msg.Info("Impossibile modificare il periodo di un impegno già inserito.", True, 0)
                    Exit Sub
                End If
                ' In commitment mode, changing the day count first marks every not-yet-deleted
                ' detail row as logically deleted and deselects all sprites. Objects picked for
                ' the old period are then dropped.
                If IsNothing(_ImpegniOggettiQueen) = False Then
                    'SCARICO TUTTI GLI OGGETTI
                    For i As Integer = 0 To UBound(_ImpegniOggettiQueen)
                        If Not _ImpegniOggettiQueen(i).LOGICALDELETED Then
                            _ImpegniOggettiQueen(i).LOGICALDELETED = True
                        End If
                    Next
                End If
                Call _PE.DESELEZIONA_SPRITES()
            End If
            ' The keypad buffers are reset before the dialog. A value or cancel flag left from an
            ' earlier keypad use is therefore not read back as this answer.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            ' The keypad opens on the current length in days. DAL to an AL seven days later shows
            ' 7.
            _tastNum = New V006_CommonKeypad(ParentForm, "Inserire il numero dei Giorni...", DateDiff(DateInterval.Day, _SELRILIA_DATA_DAL, _SELRILIA_DATA_AL), False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing
            ' Only a confirmed value above zero is applied. AL becomes DAL plus that many days, so
            ' entering 3 makes the period three days long. Cancel or 0 leaves AL unchanged.
            If Not _bufferAnnulloTastierino And _bufferTastierino > 0 Then
                _SELRILIA_DATA_AL = _SELRILIA_DATA_DAL.AddDays(_bufferTastierino)
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ProceduraOccupazioneImmediataTramiteSettore(ByVal settore As Integer)
        Try
            Dim QT As Integer = 1
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False
            ' The keypad opens on 1. Its title shows the sector one-based, so sector 0 appears as
            ' S1.
            _tastNum = New V006_CommonKeypad(ParentForm, "Inserire il numero di ombrelloni da inserire nel settore S" & (settore + 1).ToString, 1, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum = Nothing
            ' A cancel or a zero ends the procedure before anything is searched or created.
            If Not _bufferAnnulloTastierino And _bufferTastierino > 0 Then
                QT = _bufferTastierino
            Else
                Exit Sub
            End If
            Dim n_TAVOLINI As Integer = 0
            Dim IDOBJS As String = ""
            ' Rows from 5 up to _CAS_Y - 1 whose entry in _MATRICE_Settori equals the sector are
            ' scanned in order. In each such row, only sprites of type 1 with texture 30 that sit
            ' on that row are collected. IDs are appended as "id-", so three hits give
            ' "12-15-18-".
            For j As Integer = 5 To _CAS_Y - 1
                If _MATRICE_Settori(j) = settore Then
                    If IsNothing(_PE._MIEISPRITES) = False Then
                        For c As Integer = 0 To UBound(_PE._MIEISPRITES)
                            If Not IsNothing(_PE._MIEISPRITES(c)) Then
                                With _PE._MIEISPRITES(c)
                                    'come nel login max.con gli ombrelloni
                                    If (._ID_OBJ_TYPE = 1 And ._ID_OBJ_TEXTURE = 30) And ABS_Y(._Posizione.Y) = j Then
                                        IDOBJS &= ._ID_OBJ & "-"
                                        n_TAVOLINI += 1
                                        ' This Exit For leaves only the sprite loop. The check
                                        ' after the inner loop is what stops the row loop once QT
                                        ' objects are found.
                                        If n_TAVOLINI = QT Then Exit For
                                    End If
                                End With
                            End If
                        Next
                    End If
                End If
                If n_TAVOLINI = QT Then Exit For
            Next
            ' Finding fewer umbrellas than requested needs the operator's confirmation. A refusal
            ' exits with nothing created, and acceptance goes on with the ones found.
            If n_TAVOLINI < QT AndAlso Not Msg.Question("Sono presenti soltanto " & n_TAVOLINI & " OMBRELLONI dei " & QT & " richiesti, procedere ugualmente?", True, 0) Then Exit Sub

            'CREAZIONE IMPEGNO
            _ImpegniQueen = Nothing
            _ImpegniQueen = New Queen(_ImpegniTableName, "")
            _ImpegniOggettiQueen = Nothing
            'PREPOPOLAZIONE DATI NUOVO IMPEGNO CON DATI VISIBILI...
            _ImpegniQueen("DAL") = _SELRILIA_DATA_DAL
            _ImpegniQueen("AL") = _SELRILIA_DATA_AL
            With _ImpegniQueen
                ' The header state depends on whether the visible period starts after the current
                ' moment.
                If _SELRILIA_DATA_DAL > Now Then
                    .Item("STATO") = 4 ''TENTATIVO DI PRENOTAZIONE
                Else
                    .Item("STATO") = 20 ''CHECK IN
                End If
                .Item("NOTE") = "Nessuna"
                .Item("PAGATO") = 0
                .Item("ACCONTO") = 0
                .Item("CODSCONTRINO") = ""
                ' The generic customer code is stored. A code starting with "TMP" names the
                ' booking with the characters after the prefix; any other code uses the customer's
                ' denomination.
                .Item("CODCLIENTE") = IMPEGNI_GET_CODE_CLIENTE_GENERICO("")
                If Mid(.Item("CODCLIENTE"), 1, 3) = "TMP" Then
                    .Item("DENOMINAZIONE") = "Pren. cliente " & Mid(.Item("CODCLIENTE"), 4)
                Else
                    .Item("DENOMINAZIONE") = "Pren. cliente " & IMPEGNI_GET_DENOMINAZIONE_CLIENTE(.Item("CODCLIENTE"))
                End If
            End With
            'creazione dettaglio impegni 
            If IsNothing(_ImpegniQueen) = False Then
                ' The trailing "-" makes Split return an empty last element, which the loop skips
                ' by stopping at UBound - 1. "12-15-" splits into "12", "15" and "", so x runs
                ' over 0 and 1 only.
                Dim arrObj() As String = IDOBJS.Split(CChar("-"))
                For x As Integer = 0 To UBound(arrObj) - 1
                    Dim IDOGGETTOMAPPA As String = arrObj(x)
                    ' Each found object gets a new detail row with quantity 1. The row copies the
                    ' header's period and state and is priced by the map for that object over that
                    ' period, with ALIVA set to 0.
                    Queen.AddNewMatrixElement(_ImpegniOggettiQueen, _ImpegniOggettiTableName)
                    With _ImpegniOggettiQueen(UBound(_ImpegniOggettiQueen))
                        .Item("IDIMPEGNO") = _ImpegniQueen.ID
                        .Item("ID_OBJ") = IDOGGETTOMAPPA
                        .Item("QUANTITA") = 1
                        .Item("DAL") = _ImpegniQueen("DAL")
                        .Item("AL") = _ImpegniQueen("AL")
                        .Item("STATO") = _ImpegniQueen("STATO")
                        'AGGIORNAMENTO PREZZO SECONDO PREVISIONE...
                        .Item("TOTALE") = MAPPA_GET_PRICE_OBJ(_SELRILIA_ACTUAL_MAP, .Item("ID_OBJ"), .Item("DAL"), .Item("AL")) 'IVA COMPRESA
                        .Item("ALIVA") = 0
                    End With
                Next x
            End If
            Dim cn As New SqlConnection
            Dim sqlTrans As SqlClient.SqlTransaction = Nothing
            Try
                cn.ConnectionString = GestioneDB.CNS(0)
                cn.Open()
                sqlTrans = cn.BeginTransaction(IsolationLevel.ReadUncommitted)
                ' The header is inserted first. Each detail row's IDIMPEGNO is then set to the
                ' header's ID as it stands after the insert, and the rows are written. All of this
                ' runs in one transaction, so a failure in any step rolls back the header as well.
                _ImpegniQueen.Insert_DB(cn, sqlTrans)
                Queen.UpdateFieldMatrix(_ImpegniOggettiQueen, "IDIMPEGNO", _ImpegniQueen.ID, cn, sqlTrans)
                Queen.SyncMatrix(_ImpegniOggettiQueen, cn, sqlTrans)
                sqlTrans.Commit()
            Catch ex As Exception
                'ROLLBACK
                If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
                ' The exception is rethrown to the outer handler, which reports it. The Finally
                ' releases the connection whether or not the commit succeeded.
                Throw ex
            Finally
                GestioneDB.KillConn(cn)
            End Try
            ' After saving, the in-memory commitment is dropped and the map is reloaded from the
            ' database, so the new occupation shows on the map.
            _ImpegniQueen = Nothing
            _ImpegniOggettiQueen = Nothing
            MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ProceduraOccupazioneImmediataTramiteElencoOggetti(ByVal dal As DateTime, ByVal al As DateTime, ByVal elencoOggetti As String)
        Try
            MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lbl_SELRILIA_PAGATO_N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lbl_SELRILIA_PAGATO_N.Click
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn_SELRILIA_AlConto_N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Nothing happens when there is no current commitment. Otherwise it is synced to the
            ' receipt.
            If GETIDIMPEGNOCORRENTE() = "" Then Exit Sub
            INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(GETIDIMPEGNOCORRENTE(), True)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn_SELRILIA_Concludi_N_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    '^^^ FUNZIONI ^^^
End Class
