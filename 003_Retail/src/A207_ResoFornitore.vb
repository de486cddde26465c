' Partial form class holding the control fields, disposal logic, constants and private state
' fields of the form. The WithEvents fields hold the form's controls, and Dispose releases the
' shared components container before handing off to the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, when disposing is True. On the
        ' finalizer path they are left alone, and a Nothing container is skipped.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, after component cleanup, so the form's own handle and
        ' child controls are released last.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any handler declared with a Handles clause on these fields attach
    ''' automatically when the field is assigned. Friend makes the controls reachable from elsewhere
    ''' in the assembly.
    ''' </summary>
    Friend WithEvents _gb_findProduct As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_bc As System.Windows.Forms.Label
    Friend WithEvents _lbl_codfornitore As System.Windows.Forms.Label
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_descrizione As System.Windows.Forms.Label
    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents _dgv_Prodotti As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bnRegistra As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents _txtNumeroDoc As Retail.textBoxCustomPlus
    Friend WithEvents _bn_ManualDropDoc As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTotale As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _txtNote As System.Windows.Forms.TextBox
    Friend WithEvents _gbCausali As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _cmbCausali As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbFornitore As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_RifOrdine As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaXCodiceFornitore As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaNumDoc As System.Windows.Forms.DataGridView
    Friend WithEvents _txtDecimali As Retail.textBoxCustomPlus
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _bnEliminaRighe As System.Windows.Forms.Button
    Friend WithEvents _bnEliminaDocumento As System.Windows.Forms.Button
    Friend WithEvents _dgv_unita As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbStorico As System.Windows.Forms.ComboBox
    Friend WithEvents _dtp_DataDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_OraDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkLastFocus As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level in a class is Private, so this field is visible only inside the form.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm

#Region "DICHIARAZIONI"

#Region "Dichirazione costanti"
    ''' <summary>
    ''' The class name is repeated as a string literal, so renaming the class does not update this
    ''' value.
    ''' </summary>
    Private Const NOMEFORM As String = "A207_ResoFornitore"
    Private Const MSGPREFX As String = "XXXX"
#End Region

#Region "Dichiarazione var"

    Private _contenitoreMDI As Form
    ''' <summary>
    ''' Typed as Object, so code using it must cast before calling members of a specific type.
    ''' </summary>
    Private _chiamante As Object

    Private _lastNameControlFocus As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These arrays are declared without a size and stay Nothing until assigned, so readers must
    ''' check for Nothing before indexing.
    ''' </summary>
    Private _listaFornitori() As String
    Private _listaCausali() As String
    Private _listaDocStorici() As String

#End Region


#End Region


End Class
