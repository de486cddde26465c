' Declares the designer half of a Windows Forms user control and the private state that the rest
' of the class shares. The controls are five picture boxes, a grid with two sets of column fields,
' two buttons and a search form reference. The state covers three dates, the currently loaded map
' table and whether it still matches the database, and per-button buffers with selection flags. It
' also holds the operating mode, the current selections, and the names and Queen handles of two
' bookings tables. Controls are declared WithEvents so that methods of the class can bind to their
' events with Handles clauses, and Dispose releases the designer's component container before the
' base control.
Imports EXCELSIOR
Imports System.Math


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class Z130_EXCELSIOR_Console
    Inherits System.Windows.Forms.UserControl

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so assigning a new PictureBox to one of these fields at run time moves
    ''' any Handles-bound event handlers to the new instance automatically.
    ''' </summary>
    Friend WithEvents _pcbPlRosso As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbPlGiallo As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbPlBlu As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbPlGrigia As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbPlBianca As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Col00 is a text column and Col01 to Col31 are 31 image columns, 32 in all; cells of the
    ''' image columns hold Image values rather than text.
    ''' </summary>
    Friend WithEvents Col00 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col01 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col02 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col03 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col04 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col05 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col06 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col07 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col08 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col09 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col10 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col11 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col12 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col13 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col14 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col15 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col16 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col17 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col18 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col19 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col20 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col21 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col22 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col23 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col24 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col25 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col26 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col27 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col28 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col29 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col30 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Col31 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _dgvPlanningGeneral As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A second set of the same shape: this text column followed by DataGridViewImageColumn1 to 31,
    ''' plus DataGridViewTextBoxColumn1 and DataGridViewTextBoxColumn2 as further text columns.
    ''' </summary>
    Friend WithEvents DataGridViewColonnaOrigine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn6 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn7 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn8 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn9 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn10 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn11 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn12 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn13 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn14 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn15 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn16 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn17 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn18 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn19 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn20 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn21 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn22 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn23 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn24 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn25 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn26 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn27 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn28 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn29 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn30 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn31 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Declared with the bare Button type, which resolves through the project's imports because
    ''' this file does not import System.Windows.Forms itself.
    ''' </summary>
    Friend WithEvents _btnMeseMeno As Button
    Friend WithEvents _btnMesePiu As Button

    ''' <summary>
    ''' Date fields start at Date.MinValue until assigned, so any comparison made before they are
    ''' set sees that value in all three.
    ''' </summary>
    Private _EXCELSIOR_DATA_DAL As Date
    Private _EXCELSIOR_DATA_AL As Date
    Private _EXCELSIOR_DATA_TODAY As Date

    ''' <summary>
    ''' Starts False, as do all Boolean fields here until the class sets them.
    ''' </summary>
    Private _EXCELSIOR_Initialize As Boolean
    ''' <summary>
    ''' Starts at 0 until some code assigns the index of a shown object.
    ''' </summary>
    Private _EXCELSIOR_ACTUAL_MAP As Integer          'CONTIENE L'INDICE DEL OGGETTO MOSTRATO ATTUALMENTE
    Private _EXCELSIOR_DT_MAPPA As DataTable         'CONTIENE SEMPRE LA MAPPA (CO ECO. PL...) selezionata
    ''' <summary>
    ''' Starts False, so by the rule in its own comment the first use must load the map from the
    ''' database.
    ''' </summary>
    Private _EXCELSIOR_DT_MAPPA_DB_SYNC As Boolean       'Se Vero... allora non ho bisogno di ricaricare la mappa da DB...
    ''' <summary>
    ''' One slot per map button BTN001..BTN050 (index 0 unused): the selection timer reads them from
    ''' the first tick, before any map is loaded.
    ''' </summary>
    Private _PE(50) As bufferDatiObjMappa
    ''' <summary>
    ''' _SEL(50) holds 51 flags, indices 0 to 50, one for each _PE slot; every flag and _MULTISEL
    ''' start False.
    ''' </summary>
    Private _SEL(50) As Boolean
    Private _MULTISEL As Boolean

    ''' <summary>
    ''' The mode field below starts at the enum's zero value, not at this constant, so it equals
    ''' ModeNORMAL only once it is set from the constant or if ModeNORMAL is zero.
    ''' </summary>
    Private Const EXCELSIOR_ModalitaFunzionamentoDefault As EXCELSIOR_ModalitaFunzionamento = EXCELSIOR_ModalitaFunzionamento.ModeNORMAL
    Private _EXCELSIOR_ModalitaFunzionamento As EXCELSIOR_ModalitaFunzionamento
    ''' <summary>
    ''' Separate Home and Editor selection fields keep one selection from overwriting the other; the
    ''' integers start at 0 and _EXCELSIOR_ImpegnoSelezionatoHome starts as Nothing, not as an empty
    ''' string.
    ''' </summary>
    Private _EXCELSIOR_OggettoSelezionatoHome As Integer
    Private _EXCELSIOR_ImpegnoSelezionatoHome As String
    Private _EXCELSIOR_OggettoSelezionatoEditor As Integer
    ' the bookings' tables (as its procedures Z5_EXCELSIOR_IMPEGNI_... name them)
    Private _ImpegniTableName As String = "Z5_EXCELSIOR_IMPEGNI"
    ''' <summary>
    ''' Starts as Nothing, so any member access before it is assigned raises a
    ''' NullReferenceException.
    ''' </summary>
    Private _ImpegniQueen As Queen

    ''' <summary>
    ''' Table name used with the array of Queen handles below.
    ''' </summary>
    Private _ImpegniOggettiTableName As String = "Z5_EXCELSIOR_IMPEGNI_OGGETTI"
    ''' <summary>
    ''' Declared with no size, so the array is Nothing until assigned and even its Length cannot be
    ''' read before then.
    ''' </summary>
    Private _ImpegniOggettiQueen() As Queen

    'buffer gestione ricerche con tastiera...
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata

    ''' <summary>
    ''' Both integers start at 0 until the class assigns them.
    ''' </summary>
    Private _ricercaMODE As Integer
    Private _planningGeneralOffsetMese As Integer

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call (disposing True) and only if
        ' it was created; on finalization only the base class runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called last, so the component container is released before the base UserControl disposes
        ' itself.
        MyBase.Dispose(disposing)
    End Sub
End Class
