<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _lbl_EGE_INIT As Label
    Friend WithEvents _pcbZOOM As PictureBox
    Friend WithEvents _btnPcbZOOMPiu As Button
    Friend WithEvents _btnPcbZOOMN As Button
    Friend WithEvents _btnPcbZOOMP As Button
    Friend WithEvents _btn_SELRILIA_Normal As Button
    Friend WithEvents _btn_SELRILIA_Impegni As Button
    Friend WithEvents _btn_SELRILIA_Editor As Button
    Friend WithEvents _lbl_SELRILIA_INFOCOMMAND As Label
    Friend WithEvents _btn_SELRILIA_Elimina As Button
    Friend WithEvents _btn_SELRILIA_InsAgg As Button
    Friend WithEvents _lbl_SELRILIA_GIORNI_I As Label
    Friend WithEvents _lbl_SELRILIA_INFO_I As LabelPlus
    Friend WithEvents _lbl_SELRILIA_AL As Label
    Friend WithEvents _lbl_SELRILIA_DAL As Label
    Friend WithEvents _rdb_BUILDER_Sposta As RadioButton
    Friend WithEvents _rdb_BUILDER_Spento As RadioButton
    Friend WithEvents _rdb_BUILDER_Strada As RadioButton
    Friend WithEvents _rdb_BUILDER_Cancella As RadioButton
    Friend WithEvents _rdb_BUILDER_Ombrellone As RadioButton
    Friend WithEvents _pbp_SelriliaStampe As PictureBoxPlus
    Friend WithEvents _ppb_SelriliaExit As PictureBoxPlus
    Friend WithEvents _pbp_SelriliaLogin As PictureBoxPlus
    Friend WithEvents _timerPcbZOOM As Timer
    Friend WithEvents _rdb_BUILDER_Palma As RadioButton
    Friend WithEvents _rdb_BUILDER_Tenda As RadioButton
    Friend WithEvents _lbl_SELRILIA_PAGATO_N As Label
    Friend WithEvents _pcbPlBianca As PictureBox
    Friend WithEvents _pcbPlGrigia As PictureBox
    Friend WithEvents _pcbPlBlu As PictureBox
    Friend WithEvents _pcbPlGiallo As PictureBox
    Friend WithEvents _pcbPlRosso As PictureBox
    Friend WithEvents _pcbPlVerde As PictureBox
    Friend WithEvents _btnMesePiu As Button
    Friend WithEvents _btnMeseMeno As Button
    Friend WithEvents _btn_SELRILIAPlanningGeneral As Button
    Friend WithEvents _rdb_BUILDER_Settore_1 As RadioButton
    Friend WithEvents _rdb_BUILDER_Settore_5 As RadioButton
    Friend WithEvents _rdb_BUILDER_Settore_4 As RadioButton
    Friend WithEvents _rdb_BUILDER_Settore_3 As RadioButton
    Friend WithEvents _rdb_BUILDER_Settore_2 As RadioButton
    Friend WithEvents _btnStagioni As Button
    Friend WithEvents _btnPrezzi As Button
    Friend WithEvents _btn_SELRILIA_Ricerca As Button
    Friend WithEvents _rdb_BUILDER_Parcheggio As RadioButton
    Friend WithEvents _rdb_BUILDER_Cabina As RadioButton
    Friend WithEvents _btn_SELRILIA_Acconto_N As ButtonPlus
    Friend WithEvents _btn_SELRILIA_Preconto_N As Button
    Friend WithEvents _btnConvenzioni As Button
    Friend WithEvents _btnPack As Button
    Friend WithEvents _btn_SELRILIA_Pacchetto As Button
    Friend WithEvents _btn_SELRILIA_Convenzione As Button
    Friend WithEvents _panEDITOR As Panel
    Friend WithEvents _btnChiudiEDITOR As Button
    Friend WithEvents _lblOGGI As Label
    Friend WithEvents _btn_SELRILIA_Prenota As Button
    Friend WithEvents _btn_SELRILIA_Occupa As Button
    Friend WithEvents _chkSinglePlanning As CheckBox
    Friend WithEvents _rdb_BUILDER_Rinomina As RadioButton
    Friend WithEvents _btnChessboard As Button
    Friend WithEvents _timerWebListener As Timer
    Friend WithEvents _timerWebResponder As Timer
    Friend WithEvents _rtbOUTPUT As RichTextBox
    Friend WithEvents _btn_SELRILIA_Mappa1 As Button
    Friend WithEvents _btn_SELRILIA_Mappa2 As Button
    Friend WithEvents _btn_SELRILIA_Mappa3 As Button
    Friend WithEvents _btn_SELRILIA_Mappa4 As Button
    Friend WithEvents _PE As PictureBox_TortavioGraphicsEngine

    Private _SELRILIA_DATA_DAL As Date
    Private _SELRILIA_DATA_AL As Date
    Public _SELRILIA_DATA_TODAY As Date
    ' the map's fixed sprites (header sprites 1-3, 11-13 and 30)
    Private _SELRILIA_IndiciSpritesFissi(30) As Integer
    ' the sector of each grid row (up to _CAS_Y rows)
    Private _MATRICE_Settori(41 + 16) As Short
    Private _SELRILIA_VisualizzaSettori As Boolean
    Private _SELRILIA_VisualizzaTestiSecondari As Short
    Private _EGEInitialize As Boolean
    ' the grid on the canvas (MAPPA_REINIT: 2040 x 1312, the extended map 896 x 512 more) in
    ' cells of 32 x 32, the size of the _032 textures: 63 x 41 cells, 28 x 16 more when extended
    Private _OFS_X As Integer = 12
    Private _OFS_Y As Integer = 0
    Private _CAS_X As Object = 63 + IIf(Libreria_Impostazioni._VG_SELRILIA_OPZIONI = 1, 28, 0)
    Private _CAS_Y As Object = 41 + IIf(Libreria_Impostazioni._VG_SELRILIA_OPZIONI = 1, 16, 0)
    Private _CAS_W As Integer = 32
    Private _CAS_H As Integer = 32
    Public _SELRILIA_ACTUAL_MAP As Integer
    Private _SELRILIA_DT_MAPPA As DataTable
    Private _SELRILIA_DT_MAPPA_DB_SYNC As Boolean
    Private _HIDE_HAND As Boolean
    Private Const EGE_mouseModeDefault As EGE_MouseMode = EGE_MouseMode.NEW_InfoScroll
    Private _EGE_mouseMode As EGE_MouseMode
    Private _EGE_mouseIsDown As Boolean
    Private _EGE_mouseStartDown As Point
    Private _EGE_initialScrollX As Integer
    Private _EGE_initialScrollY As Integer
    Private _EGE_spriteToMove As Integer
    Private _EGE_spritePositionBeforeMove As Point
    Private _EGE_selSHIFT As Boolean
    Private _EGE_selSHIFT_ID As Integer
    Private _zoomNormal As Decimal
    Private _pcbZOOMmouseIsDown As Boolean
    Private _zoomCurrentLevel As Integer
    Private _zoomLevel As Decimal()
    Private Const SELRILIA_ModalitaFunzionamentoDefault As SELRILIA_ModalitaFunzionamento = SELRILIA_ModalitaFunzionamento.ModeIMPEGNI
    Private _SELRILIA_ModalitaFunzionamento As SELRILIA_ModalitaFunzionamento
    Private _SELRILIA_OggettoSelezionatoHome As Integer
    Private _SELRILIA_ImpegnoSelezionatoHome As String
    Private _SELRILIA_BufferDataRicevuta As Date
    Public _SELRILIA_BufferRicevuto As Boolean
    Private _SELRILIA_BufferDataRicevuta_DAL As Date
    Private _SELRILIA_BufferDataRicevuta_AL As Date
    Private _BUILDER_ObjToInsertPREFX As String
    Private _BUILDER_ObjToInsertIDOBJTYPE As Short
    Private _BUILDER_ObjToInsertIDOBJTEXTURE As Short
    Private _BUILDER_SectorToInsert As Byte
    ' the bookings' tables (as SELEZIONE_SINCRONIZZATA_RESET names them)
    Private _ImpegniTableName As String = "Z1_SELRILIA_IMPEGNI"
    Private _ImpegniQueen As Queen
    Private _ImpegniOggettiTableName As String = "Z1_SELRILIA_IMPEGNI_OGGETTI"
    Private _ImpegniOggettiQueen As Queen()
    Private _informazioniImpegno As String
    Public _bufferCodiceCliente As String
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    Private _ricercaMODE As Integer
    Private _planningGeneralOffsetMese As Integer
    Private GRP_GEST As NFI_STAMPANTE_SISTEMA.GestioneGrafica
    Private _LC As Decimal
    Private _stringaValuta As String
    Private _FNT1 As Font
    Private _NCF1 As Integer
    Private _FNT2 As Font
    Private _NCF2 As Integer
    Private _FNT_PRO_name As String
    Private _FNT_PRO_size As Integer
    Private _FNT_PRO_descriptionChar As Integer
    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    Private _WEB_SELRILIA_REQUESTS_LIST_ID As List(Of Integer)
    Private _WEB_SELRILIA_REQUESTS_LIST As List(Of _WEB_SELRILIA_REQUEST)
End Class
