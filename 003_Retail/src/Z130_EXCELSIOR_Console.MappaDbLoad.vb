' Shows a map of up to 50 fixed buttons named BTN001 to BTN050, one per object, coloured by each
' object's state over a date range that starts at EXCELSIOR_DATA_DAL and ends before
' EXCELSIOR_DATA_AL. WELCOME_TO_EXCELSIOR sets the range and today's date, and MAPPA_DB_LOAD reads
' the rows into the _PE slots and the buttons. DECODER_OBJ_STATE_TYPE_TO_TEXTURE turns each state
' bit mask into a texture that picks the colour. The selection timer then reads _PE and the _SEL
' flags to blink the selected buttons. Button clicks toggle _SEL and, by operating mode, load the
' object's planning, record an editor selection, or add and remove the object in
' _ImpegniOggettiQueen. _PE, _SEL and the button names share the same index from 1 to 50.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient.SqlConnection

Partial Public Class Z130_EXCELSIOR_Console
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The setter stores the value and refreshes the period labels; the map is refreshed only when
    ''' MAPPA_DB_LOAD runs.
    ''' </summary>
    Property EXCELSIOR_DATA_DAL(Optional nonAggiornareImpegni As Boolean = False) As Date
        Get
            EXCELSIOR_DATA_DAL = _EXCELSIOR_DATA_DAL
        End Get
        Set(value As Date)
            _EXCELSIOR_DATA_DAL = value
            AggiornaVisualizzazioneDateGiorni()
        End Set
    End Property

    ''' <summary>
    ''' Like EXCELSIOR_DATA_DAL, the setter stores the value and rebuilds every period label, so
    ''' setting both ends refreshes the labels twice.
    ''' </summary>
    Property EXCELSIOR_DATA_AL(Optional nonAggiornareImpegni As Boolean = False) As Date
        Get
            EXCELSIOR_DATA_AL = _EXCELSIOR_DATA_AL
        End Get
        Set(value As Date)
            _EXCELSIOR_DATA_AL = value
            AggiornaVisualizzazioneDateGiorni()
        End Set
    End Property

    'Planning Generale

    Private Sub AggiornaVisualizzazioneDateGiorni()
        ' Rebuilds the day-count label and the start and end labels from the current range,
        ' comparing each end with midnight of yesterday, today and tomorrow taken from the clock
        ' at the moment of the call.
        Try


            Dim ReferenceDayYest As Date
            Dim ReferenceDay As Date
            Dim ReferenceDayDom As Date

            Dim _DIFF_GIORNI As Long
            Dim REFERENCE_NOW As Date = Now

            ' Cases match only on exact equality, so a range end whose time is not 00:00 never
            ' matches and falls to Case Else.
            ReferenceDay = New Date(Year(REFERENCE_NOW), Month(REFERENCE_NOW), (REFERENCE_NOW).Day, 0, 0, 0)
            ReferenceDayYest = ReferenceDay.AddDays(-1)
            ReferenceDayDom = ReferenceDay.AddDays(1)

            ' DateDiff by day counts midnights crossed: with DAL on the 10th at 00:00 and AL on
            ' the 13th at 00:00 this gives 3, shown as "3 g".
            _DIFF_GIORNI = DateDiff(DateInterval.Day, Me.EXCELSIOR_DATA_DAL(), Me.EXCELSIOR_DATA_AL())

            _lbl_Excelsior_GIORNI_N.Text = CStr(_DIFF_GIORNI) & " g"
            ' Each label exists as an _N and an _I copy, and both copies always receive the same
            ' text.
            _lbl_Excelsior_GIORNI_I.Text = CStr(_DIFF_GIORNI) & " g"

            'DAL
            Select Case _EXCELSIOR_DATA_DAL
                ' The prefix shows whether the start is yesterday, today or tomorrow; any other
                ' date gets "DAL", and the date text plus the weekday name follow on a second
                ' line.
                Case ReferenceDayYest
                    _lbl_Excelsior_DAL_N.Text = "IERI " & F_Data.GetDataStandard(_EXCELSIOR_DATA_DAL, 1) & vbCrLf & F_Data.GetNomeGiorno(_EXCELSIOR_DATA_DAL.DayOfWeek(), 0)
                Case ReferenceDay
                    _lbl_Excelsior_DAL_N.Text = "OGGI " & F_Data.GetDataStandard(_EXCELSIOR_DATA_DAL, 1) & vbCrLf & F_Data.GetNomeGiorno(_EXCELSIOR_DATA_DAL.DayOfWeek(), 0)
                Case ReferenceDayDom
                    _lbl_Excelsior_DAL_N.Text = "DOM. " & F_Data.GetDataStandard(_EXCELSIOR_DATA_DAL, 1) & vbCrLf & F_Data.GetNomeGiorno(_EXCELSIOR_DATA_DAL.DayOfWeek(), 0)
                Case Else
                    _lbl_Excelsior_DAL_N.Text = "DAL " & F_Data.GetDataStandard(_EXCELSIOR_DATA_DAL, 1) & vbCrLf & F_Data.GetNomeGiorno(_EXCELSIOR_DATA_DAL.DayOfWeek(), 0)
            End Select

            ' The _I start label is copied only after the Select has chosen the _N text.
            _lbl_Excelsior_DAL_I.Text = _lbl_Excelsior_DAL_N.Text


            'AL - DATEAdd fa NOW-1 poichè _EXCELSIOR_DATA_AL è la data target successiva al giorno richiesto (data al - cioè data inizio del giorno successivo)
            Select Case _EXCELSIOR_DATA_AL.AddDays(-1)
                Case ReferenceDayYest
                    _lbl_Excelsior_AL_N.Text = "IERI " & F_Data.GetDataStandard(_EXCELSIOR_DATA_AL.AddDays(-1), 1) & vbCrLf & F_Data.GetNomeGiorno(_EXCELSIOR_DATA_AL.AddDays(-1).DayOfWeek(), 0)
                Case ReferenceDay
                    _lbl_Excelsior_AL_N.Text = "OGGI " & F_Data.GetDataStandard(_EXCELSIOR_DATA_AL.AddDays(-1), 1) & vbCrLf & F_Data.GetNomeGiorno(_EXCELSIOR_DATA_AL.AddDays(-1).DayOfWeek(), 0)
                Case ReferenceDayDom
                    _lbl_Excelsior_AL_N.Text = "DOM. " & F_Data.GetDataStandard(_EXCELSIOR_DATA_AL.AddDays(-1), 1) & vbCrLf & F_Data.GetNomeGiorno(_EXCELSIOR_DATA_AL.AddDays(-1).DayOfWeek(), 0)
                Case Else
                    _lbl_Excelsior_AL_N.Text = "AL " & F_Data.GetDataStandard(_EXCELSIOR_DATA_AL.AddDays(-1), 1) & vbCrLf & F_Data.GetNomeGiorno(_EXCELSIOR_DATA_AL.AddDays(-1).DayOfWeek(), 0)
            End Select

            ' The _I end label is copied from the _N text here, so the single-day check below must
            ' clear both copies itself.
            _lbl_Excelsior_AL_I.Text = _lbl_Excelsior_AL_N.Text

            ' A single-day range, for example DAL today 00:00 and AL tomorrow 00:00, clears both
            ' end labels and turns a "DAL ..." start into "IL ...". A start labelled "OGGI",
            ' "IERI" or "DOM." is left as it is.
            If DateDiff(DateInterval.Day, Me.EXCELSIOR_DATA_DAL(), Me.EXCELSIOR_DATA_AL()) = 1 Then
                _lbl_Excelsior_AL_N.Text = ""
                _lbl_Excelsior_AL_I.Text = ""
                If Mid$(_lbl_Excelsior_DAL_N.Text, 1, 3) = "DAL" Then
                    _lbl_Excelsior_DAL_N.Text = _lbl_Excelsior_DAL_N.Text.Replace("DAL", "IL")
                    _lbl_Excelsior_DAL_I.Text = _lbl_Excelsior_DAL_N.Text
                End If
            End If
        Catch ex As Exception
            ' Errors go back to the caller, so the property setters and their callers see the
            ' failure.
            Throw ex
        End Try
    End Sub

    '***************************************************************************************************************
    '*** ROUTINES 
    '***************************************************************************************************************
    Public Sub WELCOME_TO_EXCELSIOR()

        ' Errors anywhere in opening the console are shown through Msg.Err rather than passed to
        ' the caller.
        Try
            Me.Visible = True
            _dgvPlanningGeneral.Visible = False
            ' Each opening resets the month offset of the general planning and hides its grid.
            _planningGeneralOffsetMese = 0

            ' The map and plannings read the state of each object as of today, from the first
            ' load on (the mode selector below loads the map).
            _EXCELSIOR_DATA_TODAY = Date.Today

            ' Only the first call sets the default range and mode, so later calls keep whatever
            ' range and mode the user last chose.
            If Not _EXCELSIOR_Initialize Then
                ' The first range is today 00:00 to tomorrow 00:00, a single day with an exclusive
                ' end. The end is set first: each setter refreshes the labels, which show the day
                ' before the end.
                With Me
                    .EXCELSIOR_DATA_AL(False) = New Date(Year(Now), Month(Now), Now.Day, 0, 0, 0).AddDays(1)
                End With
                Me.EXCELSIOR_DATA_DAL(False) = New Date(Year(Now), Month(Now), Now.Day, 0, 0, 0)
                ' Passing the Normal button as sender makes the selector act as if that button had
                ' been clicked.
                Call EXCELSIOR_ModalitySelector(_btn_Excelsior_Normal, Nothing)

                _lbl_Excelsior_INFO_N.Text = ""
                _lbl_Excelsior_INFO_I.Text = ""
                _lbl_Excelsior_STATO_N.Text = ""
                _lbl_Excelsior_STATO_I.Text = ""

                ' Set last, so an exception in the steps above leaves the console uninitialised
                ' and the next call runs this setup again.
                _EXCELSIOR_Initialize = True
            End If

            ' Every call reloads the current map, using the today value set above.
            Call MAPPA_DB_LOAD(_EXCELSIOR_ACTUAL_MAP)

            Me.Focus()
        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the whole map for ID_MAPPA: it fetches the rows for the current range, hides and
    ''' clears all 50 slots, then fills and shows one slot per row.
    ''' </summary>
    Private Sub MAPPA_DB_LOAD(ByVal ID_MAPPA As Integer)

        Try
            Dim nomeBottone As String

            Dim ridx As Integer

            ' The previous table is disposed before the new one replaces it, so only one map table
            ' is held at a time.
            If Not IsNothing(_EXCELSIOR_DT_MAPPA) Then
                Call _EXCELSIOR_DT_MAPPA.Dispose()
                _EXCELSIOR_DT_MAPPA = Nothing
            End If
            ' MAPPA_GET_DT receives the range ends and _EXCELSIOR_DATA_TODAY; the table may come
            ' back as Nothing, which is handled below.
            _EXCELSIOR_DT_MAPPA = MAPPA_GET_DT(ID_MAPPA, Me.EXCELSIOR_DATA_DAL(), Me.EXCELSIOR_DATA_AL(), _EXCELSIOR_DATA_TODAY)


            'RESET OGGETTI SU MAPPA
            For ridx = 1 To 50
                ' Pads the index to three digits: ridx 7 gives "BTN00" & "7" = "BTN007", and ridx
                ' 50 gives "BTN0" & "50" = "BTN050".
                nomeBottone = Mid$("BTN000", 1, 6 - Len(ridx.ToString)) & Trim(ridx.ToString)
                ' The button is looked up by name among this control's own Controls, so each
                ' BTNnnn from 1 to 50 must be a direct child of the control.
                With DirectCast(Me.Controls.Item(nomeBottone), Button)
                    .Visible = False
                    .Text = ""
                    .BackgroundImage = Nothing
                End With
                ' Every slot is cleared so that objects missing from the new table leave no stale
                ' data for the timer or the click handlers.
                With _PE(ridx)
                    ._ID_OBJ = ""
                    ._ID_OBJ_TYPE = 0
                    ._ID_OBJ_TEXTURE = 0
                    ._Testo_1 = ""
                    ._Testo_2 = ""
                    ._Testo_3 = ""
                    ._Testo_4 = ""
                    ._Testo_5 = ""
                End With
            Next

            ' With no table, all 50 buttons stay hidden and empty.
            If Not IsNothing(_EXCELSIOR_DT_MAPPA) Then
                For Each ROW As DataRow In _EXCELSIOR_DT_MAPPA.Rows
                    Dim rIDXStr As String
                    Dim rBTN As String
                    ' Characters 4 to 6 of ID_OBJ are the slot number: an ID_OBJ whose characters
                    ' 4 to 6 are "012" gives "BTN" & "012" = "BTN012" and slot 12.
                    rIDXStr = Mid(ROW.Item("ID_OBJ"), 4, 3)
                    rBTN = Mid$("BTN000", 1, 6 - Len(rIDXStr)) & rIDXStr

                    ' CInt("012") = 12; the number must lie between 1 and 50 to address both _PE
                    ' and an existing button.
                    With _PE(CInt(rIDXStr))
                        ._ID_OBJ = ROW.Item("ID_OBJ")
                        ._ID_OBJ_TYPE = ROW.Item("ID_OBJ_TYPE")
                        ' The decoded texture is stored so the selection timer can restore the
                        ' state colour without the table.
                        ._ID_OBJ_TEXTURE = DECODER_OBJ_STATE_TYPE_TO_TEXTURE(ROW.Item("ID_OBJ_TYPE"), ROW.Item("OBJ_STATE"))
                        ._Testo_1 = ROW.Item("TESTO_1")
                        ._Testo_2 = ROW.Item("TESTO_2")
                        ._Testo_3 = ROW.Item("TESTO_3")
                        ._Testo_4 = ROW.Item("TESTO_4")
                        ' _Testo_5 holds the IDIMPEGNO column, not a TESTO column.
                        ._Testo_5 = ROW.Item("IDIMPEGNO")
                    End With
                    'BUTTON CREAZIONE

                    With DirectCast(Me.Controls.Item(rBTN), Button)
                        .Visible = True
                        ' Blocked objects get no caption and no image; other types show TESTO_2 as
                        ' the caption.
                        If CInt(ROW.Item("ID_OBJ_TYPE")) <> EXCELSIOR_OBJ_TYPE.bloccato Then
                            .Text = ROW.Item("TESTO_2").ToString
                            ' The image is taken from one of the five picture boxes _pcb01 to
                            ' _pcb05 by type; any other type keeps the Nothing set during the
                            ' reset.
                            Select Case CInt(ROW.Item("ID_OBJ_TYPE"))
                                Case EXCELSIOR_OBJ_TYPE.TypeCAMERA
                                    .BackgroundImage = _pcb01.BackgroundImage
                                Case EXCELSIOR_OBJ_TYPE.TypeATTREZZATURA
                                    .BackgroundImage = _pcb02.BackgroundImage
                                Case EXCELSIOR_OBJ_TYPE.TypeMEETING_ROOM
                                    .BackgroundImage = _pcb03.BackgroundImage
                                Case EXCELSIOR_OBJ_TYPE.TypeCONFERENCE_ROOM
                                    .BackgroundImage = _pcb04.BackgroundImage
                                Case EXCELSIOR_OBJ_TYPE.TypeOPERATORE
                                    .BackgroundImage = _pcb05.BackgroundImage
                            End Select
                            ' This texture-to-colour mapping matches the one in
                            ' _timerSELEZIONE_Tick, so a button keeps the same colour when the
                            ' timer repaints it.
                            Select Case DECODER_OBJ_STATE_TYPE_TO_TEXTURE(ROW.Item("ID_OBJ_TYPE"), ROW.Item("OBJ_STATE"))
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.libero
                                    .BackColor = Color.Lime
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.prenotato
                                    .BackColor = Color.Blue
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.scaduto
                                    .BackColor = Color.Red
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.utilizzato
                                    .BackColor = Color.Yellow
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.indisponibile
                                    .BackColor = Color.Gray
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.NonDisponibile
                                    .BackColor = Color.Orange
                                Case Else
                                    .BackColor = Color.Black
                            End Select
                        Else
                            ' Blocked objects stay on the map only in editor mode and are drawn
                            ' grey.
                            .BackColor = Color.Gray
                            .Visible = (_EXCELSIOR_ModalitaFunzionamento = EXCELSIOR_ModalitaFunzionamento.ModeEDITOR)
                        End If
                    End With
                Next
            End If
            ' Marks the map as matching the database; the flag is set only when the whole load has
            ' succeeded.
            _EXCELSIOR_DT_MAPPA_DB_SYNC = True

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Maps an object type and its state bit mask to a texture. For the five listed types, state 0
    ''' gives libero, and bit 16 gives indisponibile with bit 256 and scaduto without it. Otherwise
    ''' bit 4 gives indisponibile with 256, utilizzato with 128, and prenotato with neither. For
    ''' example, 132 (4+128) gives utilizzato and 20 (16+4) gives scaduto.
    ''' </summary>
    Private Function DECODER_OBJ_STATE_TYPE_TO_TEXTURE(ByVal obj_type As Short, ByVal obj_state As Short) As Short

        Dim RETURN_TEXTURE As Short

        Try

            ' libero is also the result for any other type and for any nonzero state that has
            ' neither bit 4 nor bit 16 set, such as 2.
            RETURN_TEXTURE = EXCELSIOR_OBJ_STATE_TEXTURE.libero

            '**** MERGE DEI FLAG PER STATO
            Dim IsoS_notUSED As Boolean = (obj_state = 0)
            ' Only bits 4, 16, 128 and 256 affect the result; bit 64 leads to scaduto either way.
            Dim IsoS_FLAG_1 As Boolean = (obj_state And 1) = 1
            Dim IsoS_FLAG_2 As Boolean = (obj_state And 2) = 2
            Dim IsoS_FLAG_4 As Boolean = (obj_state And 4) = 4
            Dim IsoS_FLAG_8 As Boolean = (obj_state And 8) = 8
            Dim IsoS_FLAG_16 As Boolean = (obj_state And 16) = 16
            Dim IsoS_FLAG_32 As Boolean = (obj_state And 32) = 32
            Dim IsoS_FLAG_64 As Boolean = (obj_state And 64) = 64
            Dim IsoS_FLAG_128 As Boolean = (obj_state And 128) = 128
            Dim IsoS_FLAG_256 As Boolean = (obj_state And 256) = 256
            Dim IsoS_FLAG_512 As Boolean = (obj_state And 512) = 512
            Dim IsoS_FLAG_1024 As Boolean = (obj_state And 1024) = 1024

            ' Only these five types are decoded, so a blocked object always comes back as libero.
            Select Case obj_type
                Case EXCELSIOR_OBJ_TYPE.TypeCAMERA, EXCELSIOR_OBJ_TYPE.TypeATTREZZATURA, EXCELSIOR_OBJ_TYPE.TypeMEETING_ROOM, EXCELSIOR_OBJ_TYPE.TypeCONFERENCE_ROOM, EXCELSIOR_OBJ_TYPE.TypeOPERATORE
                    If IsoS_notUSED Then
                        RETURN_TEXTURE = EXCELSIOR_OBJ_STATE_TEXTURE.libero
                    Else
                        ' Bit 16 is tested before bit 4, so a state that carries both follows the
                        ' bit 16 path.
                        If IsoS_FLAG_16 Then

                            If IsoS_FLAG_256 Then
                                RETURN_TEXTURE = EXCELSIOR_OBJ_STATE_TEXTURE.indisponibile
                            Else
                                If IsoS_FLAG_64 Then
                                    RETURN_TEXTURE = EXCELSIOR_OBJ_STATE_TEXTURE.scaduto
                                Else
                                    RETURN_TEXTURE = EXCELSIOR_OBJ_STATE_TEXTURE.scaduto
                                End If
                            End If

                        Else
                            If IsoS_FLAG_4 Then
                                If IsoS_FLAG_256 Then
                                    RETURN_TEXTURE = EXCELSIOR_OBJ_STATE_TEXTURE.indisponibile
                                Else
                                    If IsoS_FLAG_128 Then
                                        RETURN_TEXTURE = EXCELSIOR_OBJ_STATE_TEXTURE.utilizzato
                                    Else
                                        RETURN_TEXTURE = EXCELSIOR_OBJ_STATE_TEXTURE.prenotato
                                    End If
                                End If
                            End If

                        End If
                    End If
            End Select

        Catch ex As Exception
            ' On an error the message is shown and the texture set so far is still returned,
            ' libero at the least.
            Call Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
        End Try

        DECODER_OBJ_STATE_TYPE_TO_TEXTURE = RETURN_TEXTURE

    End Function

    ''' <summary>
    ''' Only hides the control; the range, the map and the selections are kept for the next
    ''' WELCOME_TO_EXCELSIOR.
    ''' </summary>
    Public Sub GOODBYE_FROM_EXCELSIOR()
        Try
            Me.Visible = False
        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the selection flag of every slot from 1 to 50; the timer then paints all of them in
    ''' their state colours.
    ''' </summary>
    Private Sub SELEZIONE_RESET()
        Try
            'RESET OGGETTI SELEZIONATI
            For ridx As Integer = 1 To 50
                _SEL(ridx) = False
            Next
        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Makes the selected buttons blink: on alternate ticks they turn white, and every other button
    ''' is repainted in its state colour from _PE.
    ''' </summary>
    Private Sub _timerSELEZIONE_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerSELEZIONE.Tick
        Try
            ' Static, so the phase survives between ticks; it starts False, so the first tick
            ' paints state colours only.
            Static FLIP_SEL As Boolean = False
            Dim BTN As String
            Dim ridx As Integer

            For ridx = 1 To 50
                BTN = Mid$("BTN000", 1, 6 - Len(ridx.ToString)) & Trim(ridx.ToString)
                With DirectCast(Me.Controls.Item(BTN), Button)

                    ' White only on the "on" phase and only for slots whose _SEL flag is set.
                    If FLIP_SEL And _SEL(ridx) Then
                        .BackColor = Color.White
                    Else

                        ' The colour is rebuilt from the _PE data saved by MAPPA_DB_LOAD, with
                        ' blocked objects grey as on the map.
                        If _PE(ridx)._ID_OBJ_TYPE = EXCELSIOR_OBJ_TYPE.bloccato Then
                            .BackColor = Color.Gray
                        Else
                            Select Case _PE(ridx)._ID_OBJ_TEXTURE
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.libero
                                    .BackColor = Color.Lime
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.prenotato
                                    .BackColor = Color.Blue
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.scaduto
                                    .BackColor = Color.Red
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.utilizzato
                                    .BackColor = Color.Yellow
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.indisponibile
                                    .BackColor = Color.Gray
                                Case EXCELSIOR_OBJ_STATE_TEXTURE.NonDisponibile
                                    .BackColor = Color.Orange
                                Case Else
                                    .BackColor = Color.Black
                            End Select
                        End If
                    End If
                End With
            Next

            ' Flipping after the loop makes each selected button alternate between white and its
            ' state colour from one tick to the next.
            FLIP_SEL = Not FLIP_SEL

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
        End Try
    End Sub

    '***************************************************************************************************************
    '*** AREA DI GESTIONE - Aggiornamento PAnnello dettaglio filtrato
    '***************************************************************************************************************
    Private Sub BTNXXX_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles BTN001.Click, BTN002.Click, BTN003.Click, BTN004.Click, BTN005.Click, BTN006.Click, BTN007.Click, _
                BTN008.Click, BTN009.Click, BTN010.Click, BTN011.Click, BTN012.Click, BTN013.Click, BTN014.Click, _
                BTN015.Click, BTN016.Click, BTN017.Click, BTN018.Click, BTN019.Click, BTN020.Click, BTN021.Click, _
                BTN022.Click, BTN023.Click, BTN024.Click, BTN025.Click, BTN026.Click, BTN027.Click, BTN028.Click, _
                BTN029.Click, BTN030.Click, BTN031.Click, BTN032.Click, BTN033.Click, BTN034.Click, BTN035.Click, _
                BTN036.Click, BTN037.Click, BTN038.Click, BTN039.Click, BTN040.Click, BTN041.Click, BTN042.Click, _
                BTN043.Click, BTN044.Click, BTN045.Click, BTN046.Click, BTN047.Click, BTN048.Click, BTN049.Click, _
                BTN050.Click

        Try
            ' The slot comes from the sender's name: "BTN017" gives "017", which is converted to
            ' 17.
            Dim IDX As Integer = Mid(CStr(sender.name), 4, 3)

            Select Case _EXCELSIOR_ModalitaFunzionamento
                Case EXCELSIOR_ModalitaFunzionamento.ModeNORMAL
                    'RICONTROLLO LA SELEZIONE E POI PULISCO E AGISCO 
                    _dgvPlanning.Rows.Clear()
                    ' Clicking an unselected button clears all other selections first, so at most
                    ' one object stays selected; clicking the selected one just turns it off.
                    If Not _SEL(IDX) Then Call SELEZIONE_RESET()
                    _SEL(IDX) = Not _SEL(IDX)
                    If _SEL(IDX) Then
                        Me.EXCELSIOR_OggettoSelezionatoHome = IDX
                        ' The planning of the selected object is loaded from the start of the
                        ' range, with today's date.
                        Call PLANNING_DB_LOAD(_PE(IDX)._ID_OBJ, _EXCELSIOR_DATA_DAL, 4, _EXCELSIOR_DATA_TODAY)
                    Else
                        Me.EXCELSIOR_OggettoSelezionatoHome = -1
                    End If
                Case EXCELSIOR_ModalitaFunzionamento.ModeIMPEGNI
                    ' In this mode the selection is managed by IMPEGNO_GESTIONE_OGGETTI, which
                    ' allows several objects at once.
                    Call IMPEGNO_GESTIONE_OGGETTI(IDX)
                Case EXCELSIOR_ModalitaFunzionamento.ModeEDITOR
                    'RICONTROLLO LA SELEZIONE E POI PULISCO E AGISCO 
                    If Not _SEL(IDX) Then Call SELEZIONE_RESET()
                    _SEL(IDX) = Not _SEL(IDX)
                    If _SEL(IDX) Then
                        _EXCELSIOR_OggettoSelezionatoEditor = IDX
                    Else
                        _EXCELSIOR_OggettoSelezionatoEditor = -1
                    End If
            End Select

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
        End Try
    End Sub

#Region "BLOCCO GESTIONE IMPEGNI"
    ''' <summary>
    ''' Toggles an object in or out of the current _ImpegniQueen. Selecting it appends an element to
    ''' _ImpegniOggettiQueen and refreshes the data, while deselecting it marks the matching
    ''' elements as logically deleted.
    ''' </summary>
    Private Sub IMPEGNO_GESTIONE_OGGETTI(ByVal objNumber As Integer)
        Try
            Dim objFound As Boolean
            ' Slot numbers outside 1 to 50 are ignored.
            If objNumber >= 1 And objNumber <= 50 Then
                If Not _SEL(objNumber) Then
                    ' An object that is not yet selected can be added only if it is libero, or if
                    ' it already appears in _ImpegniOggettiQueen.
                    Select Case _PE(objNumber)._ID_OBJ_TEXTURE
                        Case EXCELSIOR_OBJ_STATE_TEXTURE.libero
                            'bypass controllo
                        Case Else
                            'devo controllare che sia nell'array impegni
                            objFound = False
                            If Not IsNothing(_ImpegniOggettiQueen) Then
                                For idx As Integer = 0 To UBound(_ImpegniOggettiQueen)
                                    ' The search does not skip elements with LOGICALDELETED set,
                                    ' so an element already marked as deleted still lets the
                                    ' object be selected.
                                    If _ImpegniOggettiQueen(idx)("ID_OBJ") = _PE(objNumber)._ID_OBJ Then
                                        objFound = True
                                    End If
                                Next
                            End If
                            ' Objects that are busy and not in the list are left unselected, and
                            ' nothing changes.
                            If Not objFound Then Exit Sub
                    End Select
                End If
                'DO LA ROBA
                If _SEL(objNumber) Then
                    'INTO IMPEGNI OBJ CAMBIO STATO DA SELEZIONATO A DESELEZIONATO (E ELIMINO RECORD DALL'ARRAY)

                    'FORSE NON SERVE MA PER PULIZIA DI CONTROLLO INSERISCO LA SELEZIONE
                    _SEL(objNumber) = False
                    ' The flag is cleared even when _ImpegniQueen is Nothing; in that case the
                    ' list is not touched.
                    If Not IsNothing(_ImpegniQueen) Then
                        If Not IsNothing(_ImpegniOggettiQueen) Then
                            ' Every live element with the same ID_OBJ is marked, not just the
                            ' first, and no data refresh follows.
                            For idx As Integer = 0 To UBound(_ImpegniOggettiQueen)
                                'PERCHè DOVREI CONTROLLARE ANCHE QUELLI GIA ELIMINATI (AMMESSO CHE ESISTANO)
                                If Not _ImpegniOggettiQueen(idx).LOGICALDELETED Then
                                    'CONTROLLO L'OBJ 
                                    If _ImpegniOggettiQueen(idx)("ID_OBJ") = _PE(objNumber)._ID_OBJ Then
                                        'DA CANCELLARE
                                        _ImpegniOggettiQueen(idx).LOGICALDELETED = True
                                    End If
                                End If
                            Next
                        End If
                    End If

                Else
                    'INTO IMPEGNI OBJ CAMBIO STATO DA DESELEZIONATO A SELEZIONATO (E INSERISCO RECORD NELL'ARRAY)

                    'FORSE NON SERVE MA PER PULIZIA DI CONTROLLO INSERISCO LA SELEZIONE
                    _SEL(objNumber) = True
                    ' The flag is set even without a current _ImpegniQueen; an element is added
                    ' only when one exists.
                    If Not IsNothing(_ImpegniQueen) Then

                        ' AddNewMatrixElement appends to the array, so the new element is the one
                        ' at UBound and is filled right after.
                        Queen.AddNewMatrixElement(_ImpegniOggettiQueen, _ImpegniOggettiTableName)

                        With _ImpegniOggettiQueen(UBound(_ImpegniOggettiQueen))
                            .Item("IDIMPEGNO") = _ImpegniQueen.ID
                            .Item("ID_OBJ") = _PE(objNumber)._ID_OBJ
                        End With

                        ' The data is refreshed only after both keys of the new element are
                        ' filled.
                        Call EXCELSIOR_IMPEGNI_AGGIORNA_DATI()
                    End If
                End If
            End If


        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub IMPEGNO_RIMOZIONE_OGGETTI()
        Try

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

End Class
