' Handles the selection-map console's mouse input, its zoom and minimap, and its mapping from
' object type and state bits to texture IDs. When the mouse is released on the sprite surface _PE,
' the current _EGE_mouseMode decides the action: identify an object, insert or delete objects,
' snap a dragged sprite to the grid, rename, or select. Every action that changes data writes to
' the database and then reloads the map through MAPPA_DB_LOAD, so the sprites on screen always
' come back from stored rows. Zoom factors come from _zoomLevel, which is filled on first use, and
' ScrollADJ then keeps SCROLL_X and SCROLL_Y in range. The minimap _pcbZOOM draws the visible area
' as a rectangle, and clicking or dragging on it sets the scroll through the reverse calculation.
#Region " Imports "

Imports System.Windows.Forms
Imports System.Drawing


#End Region

Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

#Region " Variables "

    'FIX DRAG'N'DROP OGGETTI

    '-------------------------------------------------------------------------------------------------
    ' ZOOM ADAPT
    '-------------------------------------------------------------------------------------------------

    '-------------------------------------------------------------------------------------------------
    ' BUILDER
    '     MODALITA' DI FUNZIONAMENTO DEL SELRILIA
    '     Scelta fra modalita' operativa e builder editor
    '-------------------------------------------------------------------------------------------------

#End Region

    ''' <summary>
    ''' Maps an object type and its state bit word to a texture ID. Types 1 to 4 use a base ID plus
    ''' an offset chosen from the state, with fixed precedence. Types 101, 102 and the negative
    ''' codes map to fixed IDs whatever the state. Any other type returns 0.
    ''' </summary>
    Public Function DECODER_OBJ_STATE_TYPE_TO_TEXTURE(ByVal obj_type As Int16, ByVal obj_state As Int16) As Int16

        ' Stays 0 when no branch assigns it, for example a type 1 object whose state has only bit
        ' 0 set.
        Dim ID_TEX As Int16 = 0
        Dim TYPE_BASEID As Int16

        'Stato oggetto al bit, 0=verdeOFF, bit0=giallo, bit1=bluProc, bit2=rosso, bit3=Paghi, bit4=verdeOn, bit5=incassato, bit6=stornato, bit7=eliminato, bit8=arrivo, bit9=partenza, bit10=circolante, bit11=firmato
        Dim STA_VOID As Boolean = False
        Dim STA_YELLOW As Boolean = False
        Dim STA_BLUPROC As Boolean = False
        Dim STA_RED As Boolean = False
        Dim STA_PAGHI As Boolean = False
        Dim STA_VERDEON As Boolean = False
        Dim STA_INCASSATO As Boolean = False
        Dim STA_STORNATO As Boolean = False

        Dim STA_ELIMINATO As Boolean = False
        Dim STA_ARRIVO As Boolean = False
        Dim STA_PARTENZA As Boolean = False
        Dim STA_CIRCOLANTE As Boolean = False
        Dim STA_FIRMATO As Boolean = False

        Try

            ' Void means the whole word is zero, so it cannot be true together with any other
            ' flag.
            STA_VOID = (obj_state = 0)
            STA_YELLOW = (obj_state And 1) = 1
            STA_BLUPROC = (obj_state And 2) = 2
            STA_RED = (obj_state And 4) = 4
            STA_PAGHI = (obj_state And 8) = 8
            STA_VERDEON = (obj_state And 16) = 16
            STA_INCASSATO = (obj_state And 32) = 32
            STA_STORNATO = (obj_state And 64) = 64
            STA_ELIMINATO = (obj_state And 128) = 128

            ' Bits 256 to 2048 still fit in the signed Int16. The result depends only on the
            ' signed, void, green-on, red, arrival, reversed and deleted flags.
            STA_ARRIVO = (obj_state And 256) = 256
            STA_PARTENZA = (obj_state And 512) = 512
            STA_CIRCOLANTE = (obj_state And 1024) = 1024
            STA_FIRMATO = (obj_state And 2048) = 2048

            ' The four bases do not overlap: type 1 gives 30, type 2 gives 40, type 3 gives 60 and
            ' type 4 gives 70, each with offsets 0 to 5.
            Select Case obj_type

                Case 1, 2

                    ' Example: type 2 with state 272 (16 + 256, green-on plus arrival) gives base
                    ' 40, and the arrival branch returns 44.
                    TYPE_BASEID = 20 + obj_type * 10

                    ' Signed (bit 2048) is checked before every other flag, so a signed object
                    ' always gets offset 5 whatever else is set.
                    If STA_FIRMATO Then

                        ID_TEX = TYPE_BASEID + 5

                    Else

                        ' Green-on is tested before red. A state with both bits set (16 + 4 = 20)
                        ' follows the green-on branch and never reaches the red tests.
                        If STA_VOID Then

                            'STATO ORIGINALE
                            ID_TEX = TYPE_BASEID + 0

                        ElseIf STA_VERDEON Then

                            ' Arrival wins over the other green-on flags. The reversed branch and
                            ' the fallback both give offset 2.
                            If STA_ARRIVO Then

                                'IN ATTESA DI PAGAMENTO
                                ID_TEX = TYPE_BASEID + 4

                            ElseIf STA_STORNATO Then

                                'SEGNATO COME DA ELIMINARE
                                ID_TEX = TYPE_BASEID + 2

                            Else

                                'FATTO, ELIMINATO
                                ID_TEX = TYPE_BASEID + 2

                            End If

                        ElseIf STA_RED Then

                            ' Under red, arrival wins (offset 4), then deleted (offset 3), and
                            ' otherwise offset 1. Example: state 4 + 128 = 132 on type 1 gives 33.
                            If STA_ARRIVO Then

                                'IN ATTESA DI PAGAMENTO
                                ID_TEX = TYPE_BASEID + 4

                            ElseIf STA_ELIMINATO Then

                                'DA FARE
                                ID_TEX = TYPE_BASEID + 3

                            Else

                                'IN EDIT
                                ID_TEX = TYPE_BASEID + 1

                            End If

                        End If

                    End If

                ' Same decision tree as types 1 and 2 with a higher base. Example: type 3 with
                ' state 0 gives 60, and type 4 signed gives 75.
                Case 3, 4

                    TYPE_BASEID = 30 + obj_type * 10

                    If STA_FIRMATO Then

                        ID_TEX = TYPE_BASEID + 5

                    Else

                        If STA_VOID Then

                            'STATO ORIGINALE
                            ID_TEX = TYPE_BASEID + 0

                        ElseIf STA_VERDEON Then

                            If STA_ARRIVO Then

                                'IN ATTESA DI PAGAMENTO
                                ID_TEX = TYPE_BASEID + 4

                            ElseIf STA_STORNATO Then

                                'SEGNATO COME DA ELIMINARE
                                ID_TEX = TYPE_BASEID + 2

                            Else

                                'FATTO, ELIMINATO
                                ID_TEX = TYPE_BASEID + 2

                            End If

                        ElseIf STA_RED Then

                            If STA_ARRIVO Then

                                'IN ATTESA DI PAGAMENTO
                                ID_TEX = TYPE_BASEID + 4

                            ElseIf STA_ELIMINATO Then

                                'DA FARE
                                ID_TEX = TYPE_BASEID + 3

                            Else

                                'IN EDIT
                                ID_TEX = TYPE_BASEID + 1

                            End If

                        End If

                    End If

                ' From here on the state bits are ignored and each type maps straight to one ID.
                ' The three codes -511, -512 and -513 share ID 19.
                Case 101
                    ID_TEX = 2

                Case 102
                    ID_TEX = 3

                Case -501
                    ID_TEX = 10

                Case -502
                    ID_TEX = 11

                Case -503
                    ID_TEX = 12

                Case -511, -512, -513
                    ID_TEX = 19

                Case -517
                    ID_TEX = 17

                Case -518
                    ID_TEX = 18

                Case -520
                    ID_TEX = 20

                Case -521
                    ID_TEX = 21

                Case -522
                    ID_TEX = 22

                Case -523
                    ID_TEX = 23

                Case -524
                    ID_TEX = 24

                Case -525
                    ID_TEX = 25

                Case -526
                    ID_TEX = 26

                Case -527
                    ID_TEX = 27

                Case -528
                    ID_TEX = 28

                Case -550
                    ID_TEX = 50

                Case -551
                    ID_TEX = 51

                Case -552
                    ID_TEX = 52

                Case -553
                    ID_TEX = 53

                Case -554
                    ID_TEX = 54

                Case -555
                    ID_TEX = 55

            End Select

        Catch ex As Exception
            ' A failure is reported through Msg.Err and is not rethrown. The function then returns
            ' whatever ID_TEX held at that moment, usually 0.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        ' Callers get 0 both for unknown types and for unmatched state combinations, so they
        ' cannot tell these cases apart.
        Return ID_TEX

    End Function

    ''' <summary>
    ''' Spegne tutto il pannello SELRILIA e ripristina lo stato originario
    ''' del DATAGRID
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub GOODBYE_FROM_SELRILIA()

        ' If Parent is not an A010_Principale, the cast throws. Control then jumps to the error
        ' report, and the offset reset and the _PE hiding below are skipped.
        Try

            ' Imposto invisibile pannello PLANNING eIMPEGNI
            Me.Visible = False
            CType(Me.Parent, A010_Principale)._dgvPlanningSELRILIA.Visible = False

            CType(Me.Parent, A010_Principale)._dgvPlanningGeneralSELRILIA.Visible = False
            ' Resetting the month offset means the general planning grid opens on its starting
            ' month the next time it is shown.
            _planningGeneralOffsetMese = 0

            ' Nascondo gli sprites
            _PE.Visible = False

            ' Spegno rendering
            _PE.RENDERING_STATE = False

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the action for the current mouse mode when the button is released over _PE. Every mode
    ''' reads the press point _EGE_mouseStartDown rather than the release point. The mouse-down flag
    ''' is cleared after the Try block, so it is cleared even after an error or an early exit.
    ''' </summary>
    Private Sub PCB_EGE_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _PE.MouseUp

        Try

            Select Case _EGE_mouseMode

                Case EGE_MouseMode.NEW_InfoScroll

                    ' click di info scroll
                    ' ritorna l'id dell'oggetto che sta sotto il mouse
                    ' in base alla sua tipologia di oggetto sara' inserito in un differente spazio

                    'OVERLOAD
                    If _SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeNORMAL Then

                        ' The object is looked up only in normal operating mode. In other modes a
                        ' click in this mouse mode leaves the selected object unchanged.
                        SELRILIA_OggettoSelezionatoINFOCOMMAND = _PE.IDENTIFICA_SpritePlus(_EGE_mouseStartDown.X, _EGE_mouseStartDown.Y)

                    End If

                Case EGE_MouseMode.NEW_InserimentoOggetto

                    ' hmmm, non so perche' lo faccio, ma lo faccio
                    _PE.TEXTURE_SELEZIONE_offOn = False

                    ' Staging table with one row per selected cell. Its rows go to Z1_SELRILIA_MAP,
                    ' then IDs are fixed and the map is reloaded from the database before the
                    ' selection is cleared.
                    Dim table As New DataTable

                    ' Fifteen untyped columns match the fifteen values added to each row below, in
                    ' that order.
                    For t As Integer = 0 To 14

                        table.Columns.Add(New DataColumn)

                    Next

                    ' Walks every slot of the selection flags. Unselected slots are skipped, so
                    ' with no selection an empty table is sent to the bulk insert.
                    For i As Integer = 0 To UBound(_PE._SPRITES_SELEZIONATI)

                        If _PE._SPRITES_SELEZIONATI(i) Then

                            Dim row As DataRow

                            row = table.NewRow

                            ' Values in order: map, "TMP", object type, texture, 1, grid X, grid
                            ' Y, 0, 0, linear index plus one, four empty strings, linear index.
                            ' Example: grid cell X=3, Y=2 with _CAS_X=10 gives 24 and 23.
                            table.Rows.Add(_SELRILIA_ACTUAL_MAP, "TMP", _BUILDER_ObjToInsertIDOBJTYPE, _BUILDER_ObjToInsertIDOBJTEXTURE, 1, ABS_X(_PE._MIEISPRITES(i)._Posizione.X), ABS_Y(_PE._MIEISPRITES(i)._Posizione.Y), 0, 0, ABS_Y(_PE._MIEISPRITES(i)._Posizione.Y) * _CAS_X + ABS_X(_PE._MIEISPRITES(i)._Posizione.X) + 1, "", "", "", "", _
                            ABS_Y(_PE._MIEISPRITES(i)._Posizione.Y) * _CAS_X + ABS_X(_PE._MIEISPRITES(i)._Posizione.X))

                        End If

                    Next

                    ' Inserimento dei dati in tabella MULTIPLO
                    MAPPA_INSERT_BULK(table, 14, "Z1_SELRILIA_MAP")

                    'Sposto gli OBJ collegati oltre gli spazi liberi (specie maggiori di 100)
                    MAPPA_FIX_ID_OBJ(_SELRILIA_ACTUAL_MAP, _BUILDER_ObjToInsertPREFX, _BUILDER_ObjToInsertIDOBJTYPE > 100)

                    ' Ricarico la mappa
                    MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)

                    ' Deseleziono le textures che ho appena inserito
                    _PE.DESELEZIONA_SPRITES()

                    ' Imposto modo puntatore libero
                    _PE._SPRITES_SELEZIONE_MODE = -1

                Case EGE_MouseMode.NEW_EliminazioneOggetto

                    ' Spengo la rappresentazione della selezione ora che eliminero' gli sprites
                    _PE.TEXTURE_SELEZIONE_offOn = False

                    ' One column of object IDs, staged into Z1_SELRILIA_MAP_ID_TO_DELETE. The delete
                    ' call after the loop acts on what was staged, so it must follow the insert.
                    Dim table As New DataTable
                    ' The staging table has a single column holding the _ID_OBJ of each selected
                    ' sprite. Each selected sprite adds one row.
                    table.Columns.Add(New DataColumn)

                    For i As Integer = 0 To UBound(_PE._SPRITES_SELEZIONATI)

                        If _PE._SPRITES_SELEZIONATI(i) Then

                            Dim row As DataRow

                            row = table.NewRow

                            table.Rows.Add(_PE._MIEISPRITES(i)._ID_OBJ)

                        End If

                    Next

                    ' Inserimento dei dati in tabella MULTIPLO
                    MAPPA_INSERT_BULK(table, 1, "Z1_SELRILIA_MAP_ID_TO_DELETE")

                    ' Cancello dal db gli oggetti appena marcati per cancellazione
                    MAPPA_FIX_DELETE_OBJ(_SELRILIA_ACTUAL_MAP)

                    ' Ricarico la mappa
                    MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)

                    ' Deseleziono le textures che ho appena cancellato
                    _PE.DESELEZIONA_SPRITES()

                ' On release the dragged sprite is snapped to the nearest grid cell. The snapped
                ' cell is then saved with MAPPA_MOVE_OBJ. The map is not reloaded afterwards.
                Case EGE_MouseMode.NEW_DragAndDrop

                    Dim restoX As Integer = 0
                    Dim restoY As Integer = 0

                    If _EGE_spriteToMove <> -1 Then

                        ' Prendo l'errore da X
                        '--------------------------------------------------------------------------------
                        restoX = 0
                        ' The remainder is measured from the grid origin _OFS_X. Example:
                        ' _OFS_X=10, _CAS_W=40, X=75 gives 65 Mod 40 = 25, which is at least half
                        ' a cell, so X moves forward by 15 to 90.
                        restoX = (_PE._MIEISPRITES(_EGE_spriteToMove)._Posizione.X - _OFS_X) Mod _CAS_W

                        ' A remainder below half a cell snaps back. VB Mod keeps the sign of the
                        ' dividend, so X=5 with _OFS_X=10 gives -5, and subtracting it also moves
                        ' X to 10. The half-width comparison uses floating division, so an odd
                        ' width such as 41 compares against 20.5.
                        Select Case restoX
                            Case 0
                            Case Is < _CAS_W / 2
                                _PE._MIEISPRITES(_EGE_spriteToMove)._Posizione.X -= restoX
                            Case Else
                                _PE._MIEISPRITES(_EGE_spriteToMove)._Posizione.X += (_CAS_W - restoX)
                        End Select

                        ' Prendo l'errore da Y
                        '--------------------------------------------------------------------------------
                        restoY = 0
                        ' Same rounding on the vertical axis, measured from _OFS_Y with cell
                        ' height _CAS_H.
                        restoY = (_PE._MIEISPRITES(_EGE_spriteToMove)._Posizione.Y - _OFS_Y) Mod _CAS_H

                        Select Case restoY
                            Case 0
                            Case Is < _CAS_H / 2
                                _PE._MIEISPRITES(_EGE_spriteToMove)._Posizione.Y -= restoY
                            Case Else
                                _PE._MIEISPRITES(_EGE_spriteToMove)._Posizione.Y += (_CAS_H - restoY)
                        End Select

                    End If

                    ' Cleared even when no sprite was being dragged, so no sprite stays drawn on
                    ' top after the release.
                    _PE._SPRITE_ON_TOP = -1

                    If _EGE_spriteToMove <> -1 Then

                        ' The pixel position, now aligned to the grid, is turned into grid
                        ' coordinates by ABS_X and ABS_Y before it is stored.
                        With _PE._MIEISPRITES(_EGE_spriteToMove)

                            'Fix coordinate e aggiornamento DB
                            MAPPA_MOVE_OBJ(_SELRILIA_ACTUAL_MAP, ._ID_OBJ, ABS_X(._Posizione.X), ABS_Y(._Posizione.Y))

                        End With

                    End If

                Case EGE_MouseMode.NEW_Rinomina

                    Dim idSprite As Integer
                    ' A negative ID means no sprite is under the press point. Exit Try skips the
                    ' rename, and the mouse-down flag is still cleared.
                    idSprite = _PE.IDENTIFICA_SpritePlus(_EGE_mouseStartDown.X, _EGE_mouseStartDown.Y)

                    If idSprite < 0 Then Exit Try

                    With _PE._MIEISPRITES(idSprite)

                        Select Case ._ID_OBJ_TYPE

                            ' Only object types 1 to 4 can be renamed. Other types fall through
                            ' the Select and nothing happens.
                            Case 1, 2, 3, 4

                                Dim newTextBox As TextBox : newTextBox = New TextBox

                                Dim NEW_KEYB As New V014_CommonKeyboard(Nothing, Nothing, 0, 0, ._Testo_2, "",
                                    newTextBox,
                                    20)
                                ' The dialog is modal, so the text box is read only after it
                                ' closes. The trimmed text is saved as it is, even when it is
                                ' empty.
                                NEW_KEYB.ShowDialog()
                                NEW_KEYB.Dispose()
                                NEW_KEYB = Nothing

                                ' Aggiorno il DB
                                MAPPA_SET_DESCNAME_OBJ(_SELRILIA_ACTUAL_MAP, ._ID_OBJ, newTextBox.Text.Trim)

                                ' Ricarico la mappa
                                MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)

                        End Select

                    End With

                Case EGE_MouseMode.NEW_ImpegniSelezioneAdditiva

                    '----------------------------------------------------------------------------------------------------------------
                    ' SELEZIONE OGGETTO CON DISABILITAZIONE SHIFT
                    '----------------------------------------------------------------------------------------------------------------
                    If Not _EGE_selSHIFT OrElse _EGE_selSHIFT_ID = -1 Then

                        ' A new object is identified only when additive shift selection is off or
                        ' has no anchor ID. Otherwise the release leaves the current selection as
                        ' it is.
                        SELRILIA_OggettoSelezionatoINFOCOMMAND = _PE.IDENTIFICA_SpritePlus(_EGE_mouseStartDown.X, _EGE_mouseStartDown.Y)

                    End If

                ' This mode takes no action on release.
                Case EGE_MouseMode.NEW_SelezioneSettore

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        ' Placed after the Try block so that a failed or exited action still ends the press.
        _EGE_mouseIsDown = False

    End Sub

#Region " Gestione ZOOM della console di controllo "

    ''' <summary>
    ''' Each wheel notch moves one step through _zoomLevel. A zero delta does nothing. Unlike the
    ''' plus button, the wheel stops at both ends and does not wrap.
    ''' </summary>
    Private Sub GENERAL_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles _PE.MouseWheel

        Try

            'la proprietà Delta restituisce i clic della rotellina
            Select Case e.Delta

                Case Is < 0

                    ' The level table is built on first use, so the wheel works even if the button
                    ' has never been pressed.
                    If IsNothing(_zoomLevel) Then caricaLivelliZoom()

                    ' zoom out
                    If _zoomCurrentLevel > 0 Then

                        ' Zoom out stops at index 0. ScrollADJ still runs, which pulls the scroll
                        ' back inside the smaller range.
                        _zoomCurrentLevel -= 1
                        _PE.ZOOM = _zoomLevel(_zoomCurrentLevel)

                    End If

                    ' Reimposta scroll
                    ScrollADJ()

                Case Is > 0

                    If IsNothing(_zoomLevel) Then caricaLivelliZoom()

                    'zoom in
                    If _zoomCurrentLevel < UBound(_zoomLevel) Then

                        ' Zoom in stops at the last index (6, which is 4x). Higher zoom widens the
                        ' allowed scroll range.
                        _zoomCurrentLevel += 1
                        _PE.ZOOM = _zoomLevel(_zoomCurrentLevel)

                    End If

                    ' Reimposta scroll
                    ScrollADJ()

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _btnPcbZOOMN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPcbZOOMN.Click

        Try

            ' SHOW_SECTOR_TEXT + SHOW_SIMPLE_TEXT + SHOW_DOUBLE_TEXT

            Static state As Byte : Select Case state

                ' Five-step cycle kept in a Static variable, so the step persists between clicks.
                ' Step 0 only hides the sprite texts and does not reload the map.
                Case 0
                    _PE._livelloTestiSpritesOffOn = False

                    state += 1

                ' Shows the texts again, turns on sectors and reloads the map, since the display
                ' flags take effect only through MAPPA_DB_LOAD.
                Case 1
                    _PE._livelloTestiSpritesOffOn = True

                    ' Abilitazione visualizzazione settori
                    _SELRILIA_VisualizzaSettori = True
                    MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)

                    state += 1

                ' Sectors are turned off and simple secondary texts turned on, all in one reload.
                Case 2
                    _SELRILIA_VisualizzaSettori = False

                    ' Abilitazione testi secondari (semplici)
                    _SELRILIA_VisualizzaTestiSecondari = 1
                    MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)

                    state += 1

                Case 3
                    ' Abilitazione testi secondari (doppi)
                    _SELRILIA_VisualizzaTestiSecondari = 2
                    MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)

                    state += 1

                ' Returns to no secondary texts and resets the cycle, so the sixth click behaves
                ' like the first.
                Case 4
                    ' Ripristino testi secondari (no)
                    _SELRILIA_VisualizzaTestiSecondari = 0
                    MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)

                    state = 0

            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' In debug error mode this button changes the compatibility offset shown on the minimap
    ''' instead of zooming. In other modes it steps the zoom up and wraps around.
    ''' </summary>
    Private Sub _btnPcbZOOMPiu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnPcbZOOMPiu.Click

        Try

            ' Attiva zoom
            '************************************************************
            ' ZOOM IN
            '************************************************************

            'COMPATIBILITA
            If _VG_errMode = enErrorMode.eM_Debug Then

                ' Each click adds one with no upper limit. The new value appears on the next
                ' minimap repaint.
                _PE._offsetAdjustCompatibility += 1

            Else

                If IsNothing(_zoomLevel) Then caricaLivelliZoom()

                If _zoomCurrentLevel < UBound(_zoomLevel) Then

                    _zoomCurrentLevel += 1
                    _PE.ZOOM = _zoomLevel(_zoomCurrentLevel)

                Else

                    ' After the largest level the zoom wraps to index 0 (1x). ScrollADJ then
                    ' clamps the scroll to zero, which centres the view.
                    _zoomCurrentLevel = 0
                    _PE.ZOOM = _zoomLevel(_zoomCurrentLevel)

                End If

                ' Reimposta scroll
                ScrollADJ()

            End If


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub caricaLivelliZoom()

        Try

            ' Seven levels, from index 0 at 1x to index 6 at 4x in steps of 0.5. _zoomCurrentLevel
            ' is an index into this array.
            ReDim _zoomLevel(6)
            _zoomLevel(0) = 1
            _zoomLevel(1) = 1.5
            _zoomLevel(2) = 2
            _zoomLevel(3) = 2.5
            _zoomLevel(4) = 3
            _zoomLevel(5) = 3.5
            _zoomLevel(6) = 4

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Clamps the _PE scroll so that the zoomed content still covers the view. The limit on each
    ''' axis is plus or minus half the control size times (ZOOM - 1).
    ''' </summary>
    Private Sub ScrollADJ()

        Try

            With _PE

                ' Example: width 800 at zoom 2 allows SCROLL_X from -400 to 400. At zoom 1 both
                ' limits are 0, so the scroll is forced to the centre. Zoom below 1 is not
                ' clamped.
                If .ZOOM >= 1 Then

                    ' Bound su scroll X
                    If .SCROLL_X < (-(.Width) / 2 * (.ZOOM - 1)) Then .SCROLL_X = (-(.Width) / 2 * (.ZOOM - 1))
                    If .SCROLL_X > (.Width / 2 * (.ZOOM - 1)) Then .SCROLL_X = (.Width / 2 * (.ZOOM - 1))

                    ' Bound su scroll Y
                    If .SCROLL_Y < (-(.Height) / 2 * (.ZOOM - 1)) Then .SCROLL_Y = (-(.Height) / 2 * (.ZOOM - 1))
                    If .SCROLL_Y > (.Height / 2 * (.ZOOM - 1)) Then .SCROLL_Y = (.Height / 2 * (.ZOOM - 1))

                End If

            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub _timerPcbZOOM_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerPcbZOOM.Tick

        Try

            ' The minimap is repainted on every tick and is visible only while _EGEInitialize is
            ' true.
            _pcbZOOM.Refresh() : _pcbZOOM.Visible = _EGEInitialize

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Draws the minimap: a background image, centre axes, a border, the visible-area rectangle in
    ''' blue, and the zoom factor as outlined text.
    ''' </summary>
    Private Sub _pcbZOOM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcbZOOM.Paint

        Try

            Dim larghezzaRett As Decimal
            Dim altezzaRett As Decimal

            ' Modificatori usati per non tenere conto dalla forma dell'oggetto Spritehandler (generalmente 4/3)
            '------------------------------------
            Dim ModW As Decimal = _pcbZOOM.Width
            Dim ModH As Decimal = _pcbZOOM.Height
            ' These ratios convert _PE pixels into minimap pixels, so that the scroll can be
            ' scaled onto the minimap.
            Dim ModZoomW As Decimal = CDec(_pcbZOOM.Width / _PE.Width)
            Dim ModZoomH As Decimal = CDec(_pcbZOOM.Height / _PE.Height)

            Dim xRett As Decimal
            Dim yRett As Decimal

            ' Calcolo dimensioni Rect
            '------------------------------------
            larghezzaRett = (ModW / _PE.ZOOM)
            ' The visible area shrinks with zoom. A 200x150 minimap at zoom 2 shows a 100x75
            ' rectangle.
            altezzaRett = (ModH / _PE.ZOOM)

            ' A centred rectangle is shifted against the scroll. Example: minimap 200, _PE 800,
            ' zoom 2, SCROLL_X 400 gives 50 - (400 / 2) * 0.25 = 0, which is the left edge. This
            ' is the inverse of ImpostaScrollDaMinimappa.
            xRett = (ModW / 2 - larghezzaRett / 2) - (_PE.SCROLL_X / _PE.ZOOM) * ModZoomW
            yRett = (ModH / 2 - altezzaRett / 2) - (_PE.SCROLL_Y / _PE.ZOOM) * ModZoomH

            ' Draw Cartesian
            '------------------------------------
            Dim Isrc As String = _VG_mainRoot & "IMMAGINI\SELRILIA\BACKGROUNDS\" & "SfondoSmall2.png"
            ' The background is loaded from disk on every paint and released by Using right after
            ' it is drawn.
            Using sfondo As Image = GetImg(Isrc)
                e.Graphics.DrawImage(sfondo, 0, 0)
            End Using

            ' The lines cross at the minimap centre, which matches zero scroll.
            e.Graphics.DrawLine(Pens.Black, 0, CInt(ModH / 2), ModW - 1, CInt(ModH / 2))
            e.Graphics.DrawLine(Pens.Black, CInt(ModW / 2) + 0, 0, CInt(ModW / 2), ModH - 1)
            e.Graphics.DrawRectangle(Pens.Black, 0, 0, ModW - 1, ModH - 1)

            e.Graphics.DrawRectangle(Pens.Blue, xRett, yRett, larghezzaRett - 1, altezzaRett - 1)

            Using Font As New System.Drawing.Font("ArialNarrow", 12, System.Drawing.FontStyle.Regular)
            Dim PointText As Point = New Point(5, 5)

            ' Four black copies offset by one pixel diagonally, then a white copy on top, give the
            ' zoom label an outline that stays readable on any background.
            e.Graphics.DrawString("x" & _PE.ZOOM, Font, System.Drawing.Brushes.Black, PointText.X - 1, PointText.Y - 1)
            e.Graphics.DrawString("x" & _PE.ZOOM, Font, System.Drawing.Brushes.Black, PointText.X + 1, PointText.Y - 1)
            e.Graphics.DrawString("x" & _PE.ZOOM, Font, System.Drawing.Brushes.Black, PointText.X - 1, PointText.Y + 1)
            e.Graphics.DrawString("x" & _PE.ZOOM, Font, System.Drawing.Brushes.Black, PointText.X + 1, PointText.Y + 1)
            e.Graphics.DrawString("x" & _PE.ZOOM, Font, System.Drawing.Brushes.White, PointText.X, PointText.Y)

            ' modifica dell'offset di compatibilita'
            If _VG_errMode = enErrorMode.eM_Debug Then

                ' In debug mode a second outlined label below the zoom shows the compatibility
                ' offset changed by the plus button.
                PointText = New Point(5, 25)
                e.Graphics.DrawString("Ofs " & _PE._offsetAdjustCompatibility, Font, System.Drawing.Brushes.Black, PointText.X - 1, PointText.Y - 1)
                e.Graphics.DrawString("Ofs " & _PE._offsetAdjustCompatibility, Font, System.Drawing.Brushes.Black, PointText.X + 1, PointText.Y - 1)
                e.Graphics.DrawString("Ofs " & _PE._offsetAdjustCompatibility, Font, System.Drawing.Brushes.Black, PointText.X - 1, PointText.Y + 1)
                e.Graphics.DrawString("Ofs " & _PE._offsetAdjustCompatibility, Font, System.Drawing.Brushes.Black, PointText.X + 1, PointText.Y + 1)
                e.Graphics.DrawString("Ofs " & _PE._offsetAdjustCompatibility, Font, System.Drawing.Brushes.White, PointText.X, PointText.Y)

            End If

            End Using

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub _pcbZOOM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _pcbZOOM.MouseDown

        Try

            ' The flag lets MouseMove keep scrolling while the button is held. A click alone
            ' already moves the view.
            _pcbZOOMmouseIsDown = True
            ImpostaScrollDaMinimappa(e.X, e.Y)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub _pcbZOOM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _pcbZOOM.MouseMove

        Try

            ' Moves without a press are ignored, so hovering over the minimap does not scroll.
            If _pcbZOOMmouseIsDown Then
                ImpostaScrollDaMinimappa(e.X, e.Y)
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub _pcbZOOM_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _pcbZOOM.MouseUp

        Try

            ' Ends the minimap drag started in MouseDown.
            _pcbZOOMmouseIsDown = False

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Converts a point on the minimap into a _PE scroll: the offset from the minimap centre is
    ''' scaled up to _PE size, multiplied by the zoom and negated. The result is clamped to the same
    ''' range as in ScrollADJ.
    ''' </summary>
    Private Sub ImpostaScrollDaMinimappa(ByVal X As Integer, ByVal Y As Integer)

        Try

            With _PE

                ' Assigning Nothing to a Decimal sets it to 0.
                Dim pScrollX As Decimal : pScrollX = Nothing
                Dim pScrollY As Decimal : pScrollY = Nothing

                ' Calcolo dimensioni Rect
                '------------------------------------
                Dim ModW As Decimal = CDec(.Width) / CDec(_pcbZOOM.Width)
                Dim ModH As Decimal = CDec(.Height) / CDec(_pcbZOOM.Height)

                ' Example: minimap 200, _PE 800, zoom 2, click at x=50 gives -(50 - 100) * 4 * 2 =
                ' 400. That is exactly the limit, and the painted rectangle is then centred on
                ' x=50.
                pScrollX = -(X - (_pcbZOOM.Width / 2)) * ModW * .ZOOM
                pScrollY = -(Y - (_pcbZOOM.Height / 2)) * ModH * .ZOOM

                '**************************
                ' Bound
                ' ----------------
                If .ZOOM >= 1 Then

                    ' Bound su scroll X
                    If pScrollX < (-(.Width) / 2 * (.ZOOM - 1)) Then pScrollX = (-(.Width) / 2 * (.ZOOM - 1))
                    If pScrollX > (.Width / 2 * (.ZOOM - 1)) Then pScrollX = (.Width / 2 * (.ZOOM - 1))

                    ' Bound su scroll Y
                    If pScrollY < (-(.Height) / 2 * (.ZOOM - 1)) Then pScrollY = (-(.Height) / 2 * (.ZOOM - 1))
                    If pScrollY > (.Height / 2 * (.ZOOM - 1)) Then pScrollY = (.Height / 2 * (.ZOOM - 1))
                End If

                ' Both axes are written only after clamping, so _PE never holds an out-of-range
                ' scroll from a minimap click.
                .SCROLL_X = pScrollX
                .SCROLL_Y = pScrollY

            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

End Class
