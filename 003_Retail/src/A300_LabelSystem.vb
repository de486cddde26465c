' Designer-managed half of the partial WinForms form class A300_LabelSystem. It releases the
' component container when the form is disposed and declares the WithEvents fields for the form's
' controls and dialogs. It also holds private state: text-box defaults, mouse-drag flags, integer
' layout values (X, Y, W, H, SO, SV, NC, NR), a DataTable and a search form. Every field starts at
' its type default until other code assigns it.
#Region " IMPORTA librerie"
Imports System
Imports System.ComponentModel
Imports System.Math
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.SqlDbType
Imports System.Drawing.Printing
Imports Retail.Printing
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A300_LabelSystem
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container exists only when the designer added non-control components, so it can be
        ' Nothing. It is released only when disposing is True, because the finalizer path (False)
        ' must not touch other managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last and runs on both paths; Form's own Dispose also releases the
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These eight NumericUpDown fields share their suffixes with the eight Integer _tegola fields
    ''' below. Because they are WithEvents, Handles clauses can bind to their events.
    ''' </summary>
    Friend WithEvents _nupTegolaNR As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupTegolaNC As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupTegolaSV As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupTegolaSO As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupTegolaH As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupTegolaW As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupTegolaY As System.Windows.Forms.NumericUpDown
    Friend WithEvents _nupTegolaX As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Each label carries the same suffix as the NumericUpDown it sits beside in the layout group.
    ''' </summary>
    Friend WithEvents _lblTegolaNR As System.Windows.Forms.Label
    Friend WithEvents _lblTegolaNC As System.Windows.Forms.Label
    Friend WithEvents _lblTegolaSV As System.Windows.Forms.Label
    Friend WithEvents _lblTegolaSO As System.Windows.Forms.Label
    Friend WithEvents _lblTegolaH As System.Windows.Forms.Label
    Friend WithEvents _lblTegolaW As System.Windows.Forms.Label
    Friend WithEvents _lblTegolaY As System.Windows.Forms.Label
    Friend WithEvents _lblTegolaX As System.Windows.Forms.Label
    Friend WithEvents _ColorDialogFont As System.Windows.Forms.ColorDialog
    Friend WithEvents _tbpStampaUnione As System.Windows.Forms.TabPage
    Friend WithEvents _tbpCustom As System.Windows.Forms.TabPage
    Friend WithEvents _grbOrdinamento As System.Windows.Forms.GroupBox
    Friend WithEvents _rdbDESC As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbASC As System.Windows.Forms.RadioButton
    Friend WithEvents _lblOrdinamento As System.Windows.Forms.Label
    Friend WithEvents _chkOrdinamento As System.Windows.Forms.CheckBox
    Friend WithEvents _grbFiltro As System.Windows.Forms.GroupBox
    Friend WithEvents _chkInCUSTOM As System.Windows.Forms.CheckBox
    Friend WithEvents _dtpDallaData As System.Windows.Forms.DateTimePicker
    Friend WithEvents _mtbOra As System.Windows.Forms.MaskedTextBox
    Friend WithEvents _lblAlle As System.Windows.Forms.Label
    Friend WithEvents _chkFiltro As System.Windows.Forms.CheckBox
    Friend WithEvents _txtA As System.Windows.Forms.TextBox
    Friend WithEvents _lblFiltro As System.Windows.Forms.Label
    Friend WithEvents _txtDa As System.Windows.Forms.TextBox
    Friend WithEvents _lblDa As System.Windows.Forms.Label
    Friend WithEvents _lblA As System.Windows.Forms.Label
    Friend WithEvents _rdbQuery As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbTabella As System.Windows.Forms.RadioButton
    Friend WithEvents _bnDisassocia As System.Windows.Forms.Button
    Friend WithEvents _bnAssocia As System.Windows.Forms.Button
    Friend WithEvents _lblCAMPI As System.Windows.Forms.Label
    Friend WithEvents _lsbCAMPI As System.Windows.Forms.ListBox
    Friend WithEvents _cmbTABELLA As System.Windows.Forms.ComboBox
    Friend WithEvents _btnInserisciCUSTOM As System.Windows.Forms.Button
    Friend WithEvents _btnEliminaCUSTOM As System.Windows.Forms.Button
    Friend WithEvents _btnClearCUSTOM As System.Windows.Forms.Button
    Friend WithEvents _lblTestoCUSTOM As System.Windows.Forms.Label
    Friend WithEvents _txtElencoCUSTOM As System.Windows.Forms.TextBox
    Friend WithEvents _lsbElencoCUSTOM As System.Windows.Forms.ListBox
    Friend WithEvents _btnSalva As System.Windows.Forms.Button
    Friend WithEvents _btnCarica As System.Windows.Forms.Button
    Friend WithEvents _OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents _lblStampanteSEL As System.Windows.Forms.Label
    Friend WithEvents _lblFormatoCartaSEL As System.Windows.Forms.Label

#Region " CLASS objects"
    Private _CLSrescaleForm As RidimensionamentoForm
#End Region

#Region " DLL Imports"
#End Region

#Region " Dichiarazioni"
    ''' <summary>
    ''' The class name as a literal: renaming the class does not update this string.
    ''' </summary>
    Private Const NOMEFORM As String = "A300_LabelSystem" ' Nome della form
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As Form
    Private _chiamante As Object
    ''' <summary>
    ''' The brackets make the name resolve to the System.Decimal type rather than the Decimal
    ''' keyword; the same holds for the Y offset.
    ''' </summary>
    Private _offsetMDIX As [Decimal]
    Private _offsetMDIY As [Decimal]


    ' Parametri delle impostazioni editabili dall'utente


    ' Impostazioni delle caselle
    Private Const _casellaFontDefault As String = "Arial"
    ''' <summary>
    ''' The paired constants are default values; the editable instance fields below start empty and
    ''' must be filled from them.
    ''' </summary>
    Private Const _casellaFontSizeDefault As Integer = 22
    Private Const _casellaTestoDefault As String = "Inserire il testo per la casella!"

    ''' <summary>
    ''' Until assigned, these fields hold Nothing, 0 and Color.Empty, so reading them before
    ''' initialisation yields no usable font or colour.
    ''' </summary>
    Private _casellaFont As String
    Private _casellaFontSize As Integer
    Private _casellaColor As Color
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until ReDim or assignment; any loop over it
    ''' must check for Nothing first.
    ''' </summary>
    Private _MATCAS() As casellaDinamica

    ' Tegola
    Private _mouseStartX As Integer
    ''' <summary>
    ''' Together with _mouseStartX, this is the pointer position at the start of a drag; the two
    ''' flags that follow both default to False.
    ''' </summary>
    Private _mouseStartY As Integer
    Private _mouseTastoPremuto As Boolean
    Private _mouseSpostato As Boolean

    ''' <summary>
    ''' NumericUpDown.Value is Decimal, so moving values between these Integer fields and the
    ''' matching controls needs a conversion. Example: 12.5 becomes 12 with banker's rounding under
    ''' CInt.
    ''' </summary>
    Private _tegolaX As Integer
    Private _tegolaY As Integer
    Private _tegolaW As Integer
    Private _tegolaH As Integer
    Private _tegolaSO As Integer
    Private _tegolaSV As Integer
    Private _tegolaNC As Integer
    Private _tegolaNR As Integer

    ' Struttura che memorizza le definizioni delle query predefinite

    ' CUSTOM
    Private _tabCUSTOM As DataTable

    ''' <summary>
    ''' WithEvents lets Handles clauses catch this search form's events. Assigning a new instance
    ''' detaches those handlers from the old one and attaches them to the new one automatically.
    ''' </summary>
    Private WithEvents _frmRicerca As X010_RicercaGeneralizzata
#End Region


End Class
