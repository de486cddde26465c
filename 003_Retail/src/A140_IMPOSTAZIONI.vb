' Designer-generated half of a Windows Forms form. It declares the form's controls: check boxes,
' radio buttons in group boxes, combo boxes, grids, custom text boxes, labels and a file dialog.
' It also holds shared state for the form's methods, including the MDI container and calling form,
' X/Y offsets, and ADO.NET data-access objects. Because the class is Partial, the compiler merges
' these fields with the rest of the class, so every method of the form sees the same control and
' state fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases the designer component container before base cleanup, so components such as the
    ''' file dialog are freed together with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed objects are touched only when disposing is True, meaning a Dispose call rather
        ' than finalization. The Nothing check covers a form whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always reached, so the base Form still disposes its child controls and window handle
        ' even when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesta da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach handlers to these fields. If a field is assigned a
    ''' new control, the handlers move to the new instance.
    ''' </summary>
    Friend WithEvents _chk_comande As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _chk_Gunnebo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _rbLiStinoPermanente As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_turniAutomatici As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_listinoDiDefault As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents _chk_AbilitaStatVendite As System.Windows.Forms.CheckBox
    Friend WithEvents _txt_castelletto As Retail.textBoxCustomPlus
    Friend WithEvents _txt_ggArrivo As Retail.textBoxCustomPlus
    Friend WithEvents _txt_ggFabbisogno As Retail.textBoxCustomPlus
    Friend WithEvents _txt_ggStatistica As Retail.textBoxCustomPlus
    Friend WithEvents _chk_reintegro As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_codiciTabacchiSoloNumerici As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents _txtPLUS_AumentoPercentuale As Retail.textBoxCustomPlus
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents _chk_tipoStatVendite As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents _cmb_documenti As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents _txt_immagine As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents _txt_nomePulsante As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents _cmb_fornitore As System.Windows.Forms.ComboBox
    Friend WithEvents _bn_inserisci As System.Windows.Forms.Button
    Friend WithEvents _dgv_ordini_fast As System.Windows.Forms.DataGridView
    Friend WithEvents _cmb_tiporiordino As System.Windows.Forms.ComboBox
    Friend WithEvents _chk_MisterUp As System.Windows.Forms.CheckBox
    Friend WithEvents _gbRistorante As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
    Friend WithEvents _txt_CopertoCodprodotto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _chkCopertoState As System.Windows.Forms.CheckBox
    Friend WithEvents _chkCopertoRicNumeri As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _cmbListaEsercenti As System.Windows.Forms.ComboBox

    Private _CLSrescaleForm As RidimensionamentoForm

    Const NOMEFORM As String = "A140_Impostazioni"
    Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form
    Private _chiamante As Form

    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' Together with the adapter and connection, this is the ADO.NET data-access state that the
    ''' form's methods share. The adapter moves rows between the connection and this DataSet.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    Private _conn As SqlClient.SqlConnection

    Private _LINGUA_path As SqlClient.SqlParameter
    Private _rbRenrenia As String

#Region "Variabili Form"

    ''' <summary>
    ''' Declared without bounds, so it stays Nothing until an array is assigned. Code must check for
    ''' Nothing before reading its Length or indexing it.
    ''' </summary>
    Private _listaFornitori() As String
#End Region

End Class
