' Builds and fills a grid map of bookable objects on a partial user control, drawn by the
' rendering engine held in _PE. WELCOME_TO_SELRILIA does a one-time setup guarded by
' _EGEInitialize: button captions, the date range, MAPPA_REINIT to configure the engine, the
' row-to-sector table _MATRICE_Settori and the zoom. It then reloads the current map through
' MAPPA_DB_LOAD on every call. MAPPA_DB_LOAD clears all sprites and redraws them in three passes:
' grid cells labelled with StringaDaNumero letters and column numbers, fixed header sprites whose
' indices go into _SELRILIA_IndiciSpritesFissi, then one sprite per database row. _MATRICE_Settori
' must be filled before MAPPA_DB_LOAD reads it. Errors from both private routines are rethrown and
' reported only by WELCOME_TO_SELRILIA.
Imports System.Data.SqlClient
Imports System.Threading
Imports Newtonsoft
Imports CKeeperLibV2
Imports Newtonsoft.Json
Imports System.Web
Imports System.Web.Script
Imports System.Web.Script.Serialization
Imports EldeRa
Imports System.Runtime.InteropServices
Imports System.Security.Permissions

Imports Microsoft.PointOfService

Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

#Region " Declarations - Dichiarazioni"


#End Region

#Region " Metodi e Funzioni Generali"

    ''' <summary>
    ''' Entry point each time the control is shown. The block guarded by _EGEInitialize runs until
    ''' it completes once. Everything after it runs on every call. Because a single Try wraps all
    ''' steps, the first failing step skips every step after it.
    ''' </summary>
    Public Sub WELCOME_TO_SELRILIA()

        Try

            Me.Visible = True
            ' The single-planning checkbox is offered in every error mode except release.
            Me._chkSinglePlanning.Visible = (Libreria_Impostazioni._VG_errMode <> enErrorMode.eM_Release)

            ' _EGEInitialize becomes True only after MAPPA_REINIT and the labels succeed. If
            ' MAPPA_REINIT throws, the flag stays False and the next call retries the whole setup.
            If Not _EGEInitialize Then

                _btn_SELRILIA_Mappa1.Text = Libreria_Impostazioni._VG_SELRILIA_MAP1_text
                _btn_SELRILIA_Mappa2.Text = Libreria_Impostazioni._VG_SELRILIA_MAP2_text
                _btn_SELRILIA_Mappa3.Text = Libreria_Impostazioni._VG_SELRILIA_MAP3_text
                _btn_SELRILIA_Mappa4.Text = Libreria_Impostazioni._VG_SELRILIA_MAP4_text

                ' SELRILIA_DATA_DAL(False) is the start of the range and
                ' SELRILIA_DATA_AL(False) is the end. Together they cover one whole day, from today
                ' at 00:00 to tomorrow at 00:00. The end is set first: each setter refreshes the
                ' labels, which show the day before the end.
                Me.SELRILIA_DATA_AL(False) = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0).AddDays(1)
                SELRILIA_DATA_DAL(False) = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)

                ' Normal mode is selected during setup. The call further down switches to Impegni,
                ' so each call ends in that mode.
                SELRILIA_ModalitySelector(Me._btn_SELRILIA_Normal, Nothing)

                Me._rdb_BUILDER_Spento.Checked = True
                Me._EGE_mouseMode = EGE_MouseMode.NEW_InfoScroll

                Me._lbl_SELRILIA_INFOCOMMAND.Text = ""
                Me._lbl_SELRILIA_INFO_I.Text = ""
                Me._lbl_EGE_INIT.Text = "Inizializzazione in corso" & vbCrLf & "Attendere..."
                Me._lbl_EGE_INIT.Visible = True
                ' Refresh forces a repaint so the waiting message is visible before MAPPA_REINIT
                ' blocks the UI thread.
                Me.Refresh()

                MAPPA_REINIT()

                Me._lbl_EGE_INIT.Text = ""
                Me._lbl_EGE_INIT.Visible = False

                ' In debug mode the zoom buttons get different captions.
                If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Then
                    Me._btnPcbZOOMPiu.Text = "+O"
                    Me._btnPcbZOOMP.Text = "-O"
                End If

                Me._EGEInitialize = True

                Dim dt As DataTable = Nothing
                ' Only rows with POS_X = 0 are used, and POS_Y is the index into _MATRICE_Settori.
                ' For example, a row with POS_X 0, POS_Y 7 and IDSETTORE 2 makes grid row 7 draw
                ' with type -1003 in MAPPA_DB_LOAD. Grid rows not listed keep their existing
                ' entry. The table is read only during setup, so later sector changes are not
                ' picked up here.
                dt = SETTORI_GET_DT()
                If Not IsNothing(dt) Then
                    For Each dr As DataRow In dt.Rows
                        If dr("POS_X") = 0 Then
                            _MATRICE_Settori(dr("POS_Y")) = dr("IDSETTORE")
                        End If
                    Next
                End If

                ' Zoom levels are loaded only when the array does not exist yet.
                If IsNothing(Me._zoomLevel) Then
                    caricaLivelliZoom()
                End If

                ' Index 1 of _zoomLevel is the starting zoom.
                Me._zoomCurrentLevel = 1

                With Me._PE
                    .ZOOM = Me._zoomLevel(Me._zoomCurrentLevel)
                    ' Scrolling by half the extra size centres the zoomed view. With Width 800 and
                    ' ZOOM 2, SCROLL_X = 800 / 2 * (2 - 1) = 400. At ZOOM 1 both scrolls are 0.
                    .SCROLL_X = .Width / 2 * (.ZOOM - 1)
                    .SCROLL_Y = .Height / 2 * (.ZOOM - 1)
                End With


            End If

            ' Rendering is switched on here on every call. If MAPPA_REINIT threw, this line is
            ' skipped and RENDERING_STATE stays False.
            Me._PE.RENDERING_STATE = True
            Me._PE.Visible = True

            ' the map and plannings read the state of each object as of today
            _SELRILIA_DATA_TODAY = Date.Today
            MAPPA_DB_LOAD(_SELRILIA_ACTUAL_MAP)

            Me.Focus()

            ' -1 means no home object is stored. Otherwise the stored object is reselected once
            ' the sprites have been rebuilt.
            If _SELRILIA_OggettoSelezionatoHome <> -1 Then
                SELRILIA_OggettoSelezionatoINFOCOMMAND = _SELRILIA_OggettoSelezionatoHome
            End If
            SELRILIA_ModalitySelector(_btn_SELRILIA_Impegni, Nothing)
            ' Runs the today label's click handler with no sender or event arguments.
            _lblOGGI_Click(Nothing, Nothing)


            ' The timer starts only when the listener is enabled in the settings and the timer is
            ' not already running, so repeated calls do not restart it or change its interval.
            If Libreria_Impostazioni._VG_SELRILIA_WEB_Listener_State Then
                If Not _timerWebListener.Enabled Then
                    _timerWebListener.Interval = Libreria_Impostazioni._VG_SELRILIA_WEB_Listener_Interval
                    _timerWebListener.Enabled = True
                End If
            End If

        Catch ex As Exception
            ' Every exception from this method, MAPPA_REINIT and MAPPA_DB_LOAD ends up here and is
            ' reported through Msg.Err. The control stays visible in whatever state it had
            ' reached.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Configures _PE before first use: canvas size, grid geometry, visible layers and the texture
    ''' list, then calls INIZIALIZA. It runs only from the setup branch of WELCOME_TO_SELRILIA.
    ''' </summary>
    Private Sub MAPPA_REINIT()

        ''costantifinali
        Dim _path As String
        Dim _exT32 As String
        Dim _exT64 As String
        Dim _exT128 As String

        Try

            With Me._PE

                ' Rendering is turned off while the engine is reconfigured. It is turned back on
                ' only when INIZIALIZA returns normally.
                .RENDERING_STATE = False
                ''costantifinali

                ._TELA_W = 2040 + IIf(Libreria_Impostazioni._VG_SELRILIA_OPZIONI = 1, 896, 0)
                ' The canvas grows when _VG_SELRILIA_OPZIONI is 1. In that case it is 2040 + 896 =
                ' 2936 wide and 1312 + 512 = 1824 high; any other value gives 2040 by 1312.
                ._TELA_H = 1312 + IIf(Libreria_Impostazioni._VG_SELRILIA_OPZIONI = 1, 512, 0)

                ' The engine grid gets the same offsets, cell counts and cell sizes the control
                ' holds in _OFS_* and _CAS_*. _CAS_X and _CAS_Y also bound the cell loops in
                ' MAPPA_DB_LOAD.
                ._GRID_FUNC_OFS_X = Me._OFS_X
                ._GRID_FUNC_OFS_Y = Me._OFS_Y
                ._GRID_FUNC_CAS_X = Me._CAS_X
                ._GRID_FUNC_CAS_Y = Me._CAS_Y
                ._GRID_FUNC_CAS_W = Me._CAS_W
                ._GRID_FUNC_CAS_H = Me._CAS_H

                ' Background, sprite and sprite-text layers are on. The fixed layer and fixed
                ' texts are off.
                ._livelloFondaleOffOn = True
                ._livelloFissoOffOn = False
                ._livelloSpritesOffOn = True
                ._livelloTestiSpritesOffOn = True
                ._livelloTestiFissiOffOn = False
                ._FAST_SELECTION = 32
                ._offsetAdjustCompatibility = Libreria_Impostazioni._VG_EGE_OffsetSelezione

                ' All textures live under the main root. The size suffixes select the 32, 64 or
                ' 128 variant of each image.
                _path = Libreria_Impostazioni._VG_mainRoot & "IMMAGINI\SELRILIA\TEXTURES\"
                _exT32 = "_032.png"
                _exT64 = "_064.png"
                _exT128 = "_128.png"

                ' ReDim with upper bound 79 gives 80 slots, 0 to 79. The texture argument of
                ' ADD_SpritePlus indexes this list. For example, the header sprite with texture 10
                ' uses Sdraio_128.png, and texture 19 uses Meno Blu_064.png. Slots with no
                ' dedicated image point to Interrogativo_032.png, so any index from 0 to 79
                ' resolves to an existing path.
                ReDim ._TEXTURE_LIST(79)

                ._TEXTURE_LIST(0) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(1) = _path & "Passo2" & _exT32
                ._TEXTURE_LIST(2) = _path & "Passo" & _exT32
                ._TEXTURE_LIST(3) = _path & "Palma3" & _exT32
                ._TEXTURE_LIST(4) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(5) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(6) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(7) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(8) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(9) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(10) = _path & "Sdraio" & _exT128
                ._TEXTURE_LIST(11) = _path & "Sedia" & _exT128
                ._TEXTURE_LIST(12) = _path & "Lettino" & _exT128
                ._TEXTURE_LIST(13) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(14) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(15) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(16) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(17) = _path & "Ball Verde" & _exT32
                ._TEXTURE_LIST(18) = _path & "Ball Rossa" & _exT32
                ._TEXTURE_LIST(19) = _path & "Meno Blu" & _exT64
                ._TEXTURE_LIST(20) = _path & "Acqua Canoa" & _exT64
                ._TEXTURE_LIST(21) = _path & "Acqua Kayak" & _exT64
                ._TEXTURE_LIST(22) = _path & "Acqua Pedalo" & _exT64
                ._TEXTURE_LIST(23) = _path & "Acqua Surf" & _exT64
                ._TEXTURE_LIST(24) = _path & "Acqua Windsurf" & _exT64
                ._TEXTURE_LIST(25) = _path & "Relax Doccia" & _exT64
                ._TEXTURE_LIST(26) = _path & "Relax Piscina" & _exT64
                ._TEXTURE_LIST(27) = _path & "Relax Sauna" & _exT64
                ._TEXTURE_LIST(28) = _path & "Relax Vasca" & _exT64
                ._TEXTURE_LIST(29) = _path & "Interrogativo" & _exT32
                ' Slots 30 to 35, 40 to 45, 60 to 65 and 70 to 75 each hold one image family in
                ' the same six suffix variants and order. Slots 36 to 39, 46 to 49, 66 to 69 and
                ' 76 to 79 are filler.
                ._TEXTURE_LIST(30) = _path & "OmbVer" & _exT32
                ._TEXTURE_LIST(31) = _path & "OmbBlu" & _exT32
                ._TEXTURE_LIST(32) = _path & "OmbRos" & _exT32
                ._TEXTURE_LIST(33) = _path & "OmbGia" & _exT32
                ._TEXTURE_LIST(34) = _path & "OmbGri" & _exT32
                ._TEXTURE_LIST(35) = _path & "OmbAra" & _exT32
                ._TEXTURE_LIST(36) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(37) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(38) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(39) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(40) = _path & "OmbVer2" & _exT32
                ._TEXTURE_LIST(41) = _path & "OmbBlu2" & _exT32
                ._TEXTURE_LIST(42) = _path & "OmbRos2" & _exT32
                ._TEXTURE_LIST(43) = _path & "OmbGia2" & _exT32
                ._TEXTURE_LIST(44) = _path & "OmbGri2" & _exT32
                ._TEXTURE_LIST(45) = _path & "OmbAra2" & _exT32
                ._TEXTURE_LIST(46) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(47) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(48) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(49) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(50) = _path & "Sport Basketball" & _exT64
                ._TEXTURE_LIST(51) = _path & "Sport Football" & _exT64
                ._TEXTURE_LIST(52) = _path & "Sport PingPong" & _exT64
                ._TEXTURE_LIST(53) = _path & "Sport Tennis" & _exT64
                ._TEXTURE_LIST(54) = _path & "Sport Volleyball" & _exT64
                ._TEXTURE_LIST(55) = _path & "Sport Golf" & _exT64
                ._TEXTURE_LIST(56) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(57) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(58) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(59) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(60) = _path & "CabVer" & _exT32
                ._TEXTURE_LIST(61) = _path & "CabBlu" & _exT32
                ._TEXTURE_LIST(62) = _path & "CabRos" & _exT32
                ._TEXTURE_LIST(63) = _path & "CabGia" & _exT32
                ._TEXTURE_LIST(64) = _path & "CabGri" & _exT32
                ._TEXTURE_LIST(65) = _path & "CabAra" & _exT32
                ._TEXTURE_LIST(66) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(67) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(68) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(69) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(70) = _path & "ParVer" & _exT32
                ._TEXTURE_LIST(71) = _path & "ParBlu" & _exT32
                ._TEXTURE_LIST(72) = _path & "ParRos" & _exT32
                ._TEXTURE_LIST(73) = _path & "ParGia" & _exT32
                ._TEXTURE_LIST(74) = _path & "ParGri" & _exT32
                ._TEXTURE_LIST(75) = _path & "ParAra" & _exT32
                ._TEXTURE_LIST(76) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(77) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(78) = _path & "Interrogativo" & _exT32
                ._TEXTURE_LIST(79) = _path & "Interrogativo" & _exT32

                ' INIZIALIZA is called only after geometry, layers and all 80 texture paths are
                ' set, so it sees the full configuration.
                .INIZIALIZZA()

                .RENDERING_STATE = True

            End With

        Catch ex As Exception

            ' The exception is rethrown to WELCOME_TO_SELRILIA, which reports it and skips the rest
            ' of the setup.
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds every sprite of the map from scratch for map ID_MAPPA. It keeps the fetched table
    ''' in _SELRILIA_DT_MAPPA and marks it as in sync with the database when it finishes.
    ''' </summary>
    Private Sub MAPPA_DB_LOAD(ByVal ID_MAPPA As Integer)

        Dim _newMAPPAspriteIndex As Integer
        Dim EmpX As Integer
        Dim EmpY As Integer
        Dim _testo As String
        Dim _testo2 As String
        Dim _testoRiga2inLavorazione As String
        Dim _dr As DataRow


        Try

            ' Any previous table is disposed before the new query, so only one map table is held
            ' at a time.
            If Not IsNothing(_SELRILIA_DT_MAPPA) Then
                _SELRILIA_DT_MAPPA.Dispose()
                _SELRILIA_DT_MAPPA = Nothing
            End If

            ' The map id is passed negated when HIDE_HAND is set, so map 2 is requested as -2. The
            ' second and third arguments are the date range set in WELCOME_TO_SELRILIA.
            _SELRILIA_DT_MAPPA = MAPPA_GET_DT(IIf(Not HIDE_HAND, ID_MAPPA, -ID_MAPPA), Me.SELRILIA_DATA_DAL(False), Me.SELRILIA_DATA_AL(False), Me._SELRILIA_DATA_TODAY, AppParameters.Postazione)

            ' The background follows _SELRILIA_ACTUAL_MAP, not the ID_MAPPA argument. Values other
            ' than 1 to 4 keep the previous background.
            Select Case Me._SELRILIA_ACTUAL_MAP
                Case 1
                    Me._PE.TEXTURE_FONDALE = Libreria_Impostazioni._VG_mainRoot & "IMMAGINI\SELRILIA\BACKGROUNDS\Sfondo_1.png"
                Case 2
                    Me._PE.TEXTURE_FONDALE = Libreria_Impostazioni._VG_mainRoot & "IMMAGINI\SELRILIA\BACKGROUNDS\Sfondo_2.png"
                Case 3
                    Me._PE.TEXTURE_FONDALE = Libreria_Impostazioni._VG_mainRoot & "IMMAGINI\SELRILIA\BACKGROUNDS\Sfondo_3.png"
                Case 4
                    Me._PE.TEXTURE_FONDALE = Libreria_Impostazioni._VG_mainRoot & "IMMAGINI\SELRILIA\BACKGROUNDS\Sfondo_4.png"
            End Select

            ' All sprites are cleared first, so sprite indices restart. The indices saved in
            ' _SELRILIA_IndiciSpritesFissi are valid only until the next reload.
            Me._PE.RESET_SpritePlus()

            _newMAPPAspriteIndex = -1

            ' Rows 0 to 4 are left free for the header sprites placed at rows 0 and 2. Row 5
            ' carries the column numbers, and rows 6 up to _CAS_Y - 1 are lettered map rows.
            ' Columns run from 0 to _CAS_X - 1.
            For EmpY = 5 To Me._CAS_Y - 1

                For EmpX = 0 To Me._CAS_X - 1

                    'CARICO ILSPRITE NON FISSO "EMP SETTORI" COME FONDALE

                    If Me._BUILDER_SectorToInsert = 0 And Not Me._SELRILIA_VisualizzaSettori Then

                        _testo = ""

                        ' Column 0 of rows after 5 shows a letter: row 6 gives StringaDaNumero(1)
                        ' = "A" and row 15 gives "L". Row 5 shows the column number in every
                        ' column except 0. Cell (0, 5) and all other cells stay blank.
                        If EmpX = 0 Then

                            If EmpY > 5 Then

                                _testo = StringaDaNumero(EmpY - 5)

                            End If

                        Else

                            If EmpY = 5 Then

                                _testo = EmpX

                            End If

                        End If

                        ' In plain mode only the lettered cells of column 0 show their sector.
                        ' _MATRICE_Settori values 0 to 4 map to types -1001 to -1005, and all
                        ' other cells get type -1. A sector value outside 0 to 4 matches no Case,
                        ' so that cell gets no sprite.
                        If EmpX = 0 And EmpY > 5 Then

                            Select Case Me._MATRICE_Settori(EmpY)
                                Case 0
                                    _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1001, 0, 0, _testo, "", "", "", "")
                                Case 1
                                    _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1002, 0, 0, _testo, "", "", "", "")
                                Case 2
                                    _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1003, 0, 0, _testo, "", "", "", "")
                                Case 3
                                    _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1004, 0, 0, _testo, "", "", "", "")
                                Case 4
                                    _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1005, 0, 0, _testo, "", "", "", "")
                            End Select

                        Else

                            _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1, 0, 0, _testo, "", "", "", "")

                        End If

                    Else


                        _testoRiga2inLavorazione = ""

                        ' In sector mode column 0 is labelled "S" plus the sector value plus one,
                        ' so value 2 shows "S3". Other columns carry no text.
                        If EmpX = 0 Then

                            'CARICO TESTI A SINISTRA DEI SETTORI
                            _testoRiga2inLavorazione = "S" & (Me._MATRICE_Settori(EmpY) + 1).ToString

                        End If

                        ' Every cell of a row takes its row's sector type, from -1001 for 0 to
                        ' -1005 for 4. Any other value adds no sprite for the cell.
                        Select Case Me._MATRICE_Settori(EmpY)

                            Case 0
                                'Settore 1
                                _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1001, 0, 0, _testoRiga2inLavorazione, "", "", "", "")
                            Case 1
                                'Settore 2
                                _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1002, 0, 0, _testoRiga2inLavorazione, "", "", "", "")
                            Case 2
                                'Settore 3
                                _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1003, 0, 0, _testoRiga2inLavorazione, "", "", "", "")
                            Case 3
                                'Settore4
                                _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1004, 0, 0, _testoRiga2inLavorazione, "", "", "", "")
                            Case 4
                                'Settore 5
                                _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(EmpX), REAL_Y(EmpY)), "EMP", -1005, 0, 0, _testoRiga2inLavorazione, "", "", "", "")

                        End Select

                    End If

                Next

            Next

            ' _SELRILIA_IndiciSpritesFissi must have at least 31 entries, because slot 30 is written
            ' below.
            _SELRILIA_IndiciSpritesFissi(1) = Me._PE.ADD_SpritePlus(New Point(REAL_X(1), REAL_Y(0)), "GAM1", -501, 10, 0, "Sdraio", "", "", "", "")
            ' Three captioned header sprites sit on row 0 at columns 1, 6 and 11. They have ids
            ' GAM1 to GAM3, types -501 to -503 and textures 10 to 12.
            _SELRILIA_IndiciSpritesFissi(2) = Me._PE.ADD_SpritePlus(New Point(REAL_X(6), REAL_Y(0)), "GAM2", -502, 11, 0, "Sedia", "", "", "", "")
            _SELRILIA_IndiciSpritesFissi(3) = Me._PE.ADD_SpritePlus(New Point(REAL_X(11), REAL_Y(0)), "GAM3", -503, 12, 0, "Lettino", "", "", "", "")


            ' The second header row, row 2, is shifted two columns right of the captions. It uses
            ' types -511 to -513 and the same texture 19 for all three sprites.
            _SELRILIA_IndiciSpritesFissi(11) = Me._PE.ADD_SpritePlus(New Point(REAL_X(3), REAL_Y(2)), "GAM1", -511, 19, 0, "", "", "", "", "")
            _SELRILIA_IndiciSpritesFissi(12) = Me._PE.ADD_SpritePlus(New Point(REAL_X(8), REAL_Y(2)), "GAM2", -512, 19, 0, "", "", "", "", "")
            _SELRILIA_IndiciSpritesFissi(13) = Me._PE.ADD_SpritePlus(New Point(REAL_X(13), REAL_Y(2)), "GAM3", -513, 19, 0, "", "", "", "", "")
            ' Slot 30 holds a plain EMP cell with texture 0 at column 20 of row 0. Only slots 1 to
            ' 3, 11 to 13 and 30 are written by this method.
            _SELRILIA_IndiciSpritesFissi(30) = Me._PE.ADD_SpritePlus(New Point(REAL_X(20), REAL_Y(0)), "EMP", -1, 0, 0, "", "", "", "", "")


            ' When the query returns no table, only the grid and header sprites are drawn.
            If Not IsNothing(Me._SELRILIA_DT_MAPPA) Then

                For Each _dr In Me._SELRILIA_DT_MAPPA.Rows

                    _testo2 = ""

                    ' Secondary text mode 1 marks rows that have a commitment but are unpaid. Mode
                    ' 2 takes seven characters starting at the fifteenth character of
                    ' DENOMINAZIONE after "(*)" is removed. Mid gives "" when the name is shorter
                    ' than 15 characters. Any other mode leaves the text empty.
                    Select Case Me._SELRILIA_VisualizzaTestiSecondari

                        Case 1
                            If _dr("IDIMPEGNO").ToString.Trim() <> "" Then
                                ' PAGATO is converted to Boolean. A DBNull there fails the
                                ' conversion, and the exception is rethrown through the Catch
                                ' below.
                                If Not _dr("PAGATO") Then
                                    _testo2 = "NON PAG"
                                End If
                            End If

                        Case 2
                            _testo2 = (Mid(_dr("DENOMINAZIONE").ToString.Replace("(*)", ""), 15, 7))
                    End Select

                    ' Each row becomes one sprite. Its grid position goes through REAL_X and
                    ' REAL_Y, and its texture comes from DECODER_OBJ_STATE_TYPE_TO_TEXTURE using
                    ' the object type and state. The row's three texts, the computed secondary
                    ' text and IDIMPEGNO are stored with the sprite.
                    _newMAPPAspriteIndex = Me._PE.ADD_SpritePlus(New Point(REAL_X(_dr("POS_X")), _
                                                                 REAL_Y(_dr("POS_Y"))), _
                                                                 _dr("ID_OBJ"), _
                                                                 _dr("ID_OBJ_TYPE"), _
                                                                 DECODER_OBJ_STATE_TYPE_TO_TEXTURE(_dr("ID_OBJ_TYPE"), _dr("OBJ_STATE")), _
                                                                 _dr("Z_ORDER"), _
                                                                 _dr("TESTO_1"), _
                                                                 _dr("TESTO_2"), _
                                                                 _dr("TESTO_3"), _
                                                                 _testo2, _
                                                                 _dr("IDIMPEGNO"))


                Next

            End If

            ' The sync flag is set only after every sprite has been added. Any earlier failure
            ' leaves it unchanged.
            Me._SELRILIA_DT_MAPPA_DB_SYNC = True

        Catch ex As Exception

            ' The exception is rethrown so that WELCOME_TO_SELRILIA reports it through Msg.Err.
            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Turns a row number into the letters shown on the left of the map, using a 21-letter alphabet
    ''' without J, K, W, X and Y. Numbers 1 to 21 give A to Z, so 10 is "L" and 21 is "Z". From 22
    ''' on, two letters are used in the same alphabet: 22 is "AA", 43 is "BA" and 84 is "CZ". 0,
    ''' negative numbers and numbers above 84 give "".
    ''' </summary>
    Private Function StringaDaNumero(ByVal numero As Int32) As String

        Dim newNumero As String = ""

        Try

            Select Case numero

                Case 1
                    newNumero = "A"
                Case 2
                    newNumero = "B"
                Case 3
                    newNumero = "C"
                Case 4
                    newNumero = "D"
                Case 5
                    newNumero = "E"
                Case 6
                    newNumero = "F"
                Case 7
                    newNumero = "G"
                Case 8
                    newNumero = "H"
                Case 9
                    newNumero = "I"
                Case 10
                    newNumero = "L"
                Case 11
                    newNumero = "M"
                Case 12
                    newNumero = "N"
                Case 13
                    newNumero = "O"
                Case 14
                    newNumero = "P"
                Case 15
                    newNumero = "Q"
                Case 16
                    newNumero = "R"
                Case 17
                    newNumero = "S"
                Case 18
                    newNumero = "T"
                Case 19
                    newNumero = "U"
                Case 20
                    newNumero = "V"
                Case 21
                    newNumero = "Z"
                Case 22
                    newNumero = "AA"
                Case 23
                    newNumero = "AB"
                Case 24
                    newNumero = "AC"
                Case 25
                    newNumero = "AD"
                Case 26
                    newNumero = "AE"
                Case 27
                    newNumero = "AF"
                Case 28
                    newNumero = "AG"
                Case 29
                    newNumero = "AH"
                Case 30
                    newNumero = "AI"
                Case 31
                    newNumero = "AL"
                Case 32
                    newNumero = "AM"
                Case 33
                    newNumero = "AN"
                Case 34
                    newNumero = "AO"
                Case 35
                    newNumero = "AP"
                Case 36
                    newNumero = "AQ"
                Case 37
                    newNumero = "AR"
                Case 38
                    newNumero = "AS"
                Case 39
                    newNumero = "AT"
                Case 40
                    newNumero = "AU"
                Case 41
                    newNumero = "AV"
                Case 42
                    newNumero = "AZ"
                Case 43
                    newNumero = "BA"
                Case 44
                    newNumero = "BB"
                Case 45
                    newNumero = "BC"
                Case 46
                    newNumero = "BD"
                Case 47
                    newNumero = "BE"
                Case 48
                    newNumero = "BF"
                Case 49
                    newNumero = "BG"
                Case 50
                    newNumero = "BH"
                Case 51
                    newNumero = "BI"
                Case 52
                    newNumero = "BL"
                Case 53
                    newNumero = "BM"
                Case 54
                    newNumero = "BN"
                Case 55
                    newNumero = "BO"
                Case 56
                    newNumero = "BP"
                Case 57
                    newNumero = "BQ"
                Case 58
                    newNumero = "BR"
                Case 59
                    newNumero = "BS"
                Case 60
                    newNumero = "BT"
                Case 61
                    newNumero = "BU"
                Case 62
                    newNumero = "BV"
                Case 63
                    newNumero = "BZ"
                Case 64
                    newNumero = "CA"
                Case 65
                    newNumero = "CB"
                Case 66
                    newNumero = "CC"
                Case 67
                    newNumero = "CD"
                Case 68
                    newNumero = "CE"
                Case 69
                    newNumero = "CF"
                Case 70
                    newNumero = "CG"
                Case 71
                    newNumero = "CH"
                Case 72
                    newNumero = "CI"
                Case 73
                    newNumero = "CL"
                Case 74
                    newNumero = "CM"
                Case 75
                    newNumero = "CN"
                Case 76
                    newNumero = "CO"
                Case 77
                    newNumero = "CP"
                Case 78
                    newNumero = "CQ"
                Case 79
                    newNumero = "CR"
                Case 80
                    newNumero = "CS"
                Case 81
                    newNumero = "CT"
                Case 82
                    newNumero = "CU"
                Case 83
                    newNumero = "CV"
                Case 84
                    newNumero = "CZ"

            End Select

        Catch ex As Exception

            ' Any failure also yields the empty label, so callers always get a string back.
            newNumero = ""

        End Try

        Return newNumero

    End Function

#End Region

End Class
