' Declares the controls and private state of an order-information form, as one part of a partial
' class whose other parts hold the logic. Dispose releases the designer's component container and
' then always hands off to the base Form disposal. The controls include buttons, total text boxes,
' payment and client combo boxes, a detail grid and checkboxes. The private fields are
' placeholders that stay Nothing or zero until other code assigns them.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Retail.A115_DittePdf

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A192_New_Ordini_Info_Ordini
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' Managed objects are released only when disposing is True, as in an explicit Dispose
            ' call and not during finalization. The Nothing check covers a form where the designer
            ' never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call must still run, so the form's handle and child controls are released
            ' in every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses in other parts of the class attach
    ''' event handlers. Friend makes them reachable from any code in the same assembly.
    ''' </summary>
    Friend WithEvents _bn_U88DataFax As System.Windows.Forms.Button
    Friend WithEvents _bn_Tabacchi As System.Windows.Forms.Button
    Friend WithEvents _bn_esci As System.Windows.Forms.Button
    Friend WithEvents _bn_Ordine_generico As System.Windows.Forms.Button
    Friend WithEvents _bn_U88DataFaxUrg As System.Windows.Forms.Button
    Friend WithEvents _bn_U88Pat As System.Windows.Forms.Button
    Friend WithEvents _bn_PrenValoriBollati As System.Windows.Forms.Button
    Friend WithEvents _txt_totale_righe As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _txtTotaliTotOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliTotOrdine As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _txt_TOTALECONF As System.Windows.Forms.TextBox
    Friend WithEvents _txt_TOTALEPZ As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaliTotOrdineVEN As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _cmbPAGAMENTO As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _gbTotaliDettaglio As System.Windows.Forms.GroupBox
    Friend WithEvents _txtTotaleLordoOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleIva As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotaleImponibile As System.Windows.Forms.TextBox
    Friend WithEvents _bn_Logista As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_tot_In_Qta As System.Windows.Forms.TextBox
    Friend WithEvents _txt_TABACCHI_totConf As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _txt_TABACCHI_KG As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _bn_Note As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _cmb_cliente As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _chk_PartizionaForMarca As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _txt_ScontoFin As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This uses the project's own textBoxCustomPlus type rather than a standard TextBox, so its
    ''' behaviour comes from that class.
    ''' </summary>
    Friend WithEvents _txtPlusScontoFin As Retail.textBoxCustomPlus
    ''' <summary>
    ''' Its columns are the four DataGridViewTextBoxColumn fields declared just below.
    ''' </summary>
    Friend WithEvents _dgv_Dettaglio As System.Windows.Forms.DataGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCustomPlus1 As Retail.textBoxCustomPlus
    Friend WithEvents TextBoxCustomPlus2 As Retail.textBoxCustomPlus
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _cmbOrdinamentoReport As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents _chkVediValoreVendita As System.Windows.Forms.CheckBox

#Region " Dichiarazione Variabili, Costanti e Proprieta' "
    ''' <summary>
    ''' Holds a RidimensionamentoForm instance, which starts as Nothing.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm
    ''' <summary>
    ''' The constant repeats the class name as a literal string, so renaming the class does not
    ''' update it.
    ''' </summary>
    Private Const NOMEFORM As String = "A192_New_Ordini_Info_Ordini"
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As Form
    Private _chiamante As Form
    ''' <summary>
    ''' Both offsets are declared Decimal in a single statement and start at zero.
    ''' </summary>
    Private _offsetMDIX, _offsetMDIY As Decimal
    ''' <summary>
    ''' Holds at most one A193_New_Ordini_Note instance at a time, and it stays Nothing until
    ''' assigned.
    ''' </summary>
    Private noteExtra As A193_New_Ordini_Note


    ''' <summary>
    ''' The array has no size fixed here, so it is Nothing until filled, and code reading it must
    ''' handle that case.
    ''' </summary>
    Private _listaPagamenti() As String

    Private _anaFornitore As _Strutture.Fornitore

    ''' <summary>
    ''' Like the payment list, this array is Nothing until assigned.
    ''' </summary>
    Private _listaClienti() As String


#End Region
End Class
