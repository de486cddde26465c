<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A206_SpostamentiMerci
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _gb_ricProdotto As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_bc As System.Windows.Forms.Label
    Friend WithEvents _lbl_codfornitore As System.Windows.Forms.Label
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_descrizione As System.Windows.Forms.Label
    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_ListaXCodiceFornitore As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
    Friend WithEvents _bn_stampaStorico As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _dtp_dal As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_al As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _lblPeso As System.Windows.Forms.Label
    Friend WithEvents _txt_NumDoc As System.Windows.Forms.TextBox
    Friend WithEvents _mTb_dataDoc As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TimerInvisibleColumnsOnStart As System.Windows.Forms.Timer
    Friend WithEvents _dgv_unita As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_PartDest As System.Windows.Forms.DataGridView
    Friend WithEvents _txt_note As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _cmb_partenza As System.Windows.Forms.ComboBox
    Friend WithEvents _cmb_destinazione As System.Windows.Forms.ComboBox
    Friend WithEvents _dtp_AOraDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_DAOraDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents _chk_ripetiDestinazione As System.Windows.Forms.CheckBox

    'INTERNAL VALUE
    ''' <summary>
    ''' Holds the TextBox itself, not its name, and is Nothing until a text box is stored here, so
    ''' callers must check it before use.
    ''' </summary>
    Private _lastNameControlFocus As TextBox 'MEMORIZZA NOME CONTROLLO CHE HA LA FOCUS

    'VALORI DEL DOCUMENTO
    ''' <summary>
    ''' DateTime is a value type, so this holds DateTime.MinValue until a document date is assigned,
    ''' never Nothing.
    ''' </summary>
    Private _dataDocumento As DateTime

    'INTERNAL TABLE

    'PROPRIETA ORDINATO E IMPEGNATO
    Private _qta As Decimal
    Private _rigo As Decimal
    Private _rigoV As Decimal

    'VARIABILI RIDIMENSIONAMENTO
    Private _CLSrescaleForm As RidimensionamentoForm
    '-------------------------------------------------------------------------------------------------------
    'COSTANTI PER MESSAGGI E ISTRUZIONI DA FARE APPARIRE
    '-------------------------------------------------------------------------------------------------------
    Private Const NOMEFORM As String = "A206_SpostamentiMerci"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form
    Private _chiamante As Object
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' Byte limits the filter type to 0 through 255.
    ''' </summary>
    Private _tipoFiltro As Byte
    Private _codiceFiltro As String
    ''' <summary>
    ''' The array is Nothing until it is first assigned, so reading Length or indexing it before
    ''' then throws.
    ''' </summary>
    Private _listaFiltri() As String

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, so the managed components
        ' must not be touched then; components stays Nothing until the designer adds a component
        ' to the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on both paths so the form still releases its window handle and
        ' child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
