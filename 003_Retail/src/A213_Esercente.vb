' Designer-generated half of a Windows Forms form that declares its child controls: check boxes,
' labels, combo boxes, radio buttons, group boxes and Retail.textBoxCustomPlus text boxes, grouped
' by the HO_, FE_, SEM_ and PEC_ prefixes. Dispose releases the designer's component container
' before handing off to the base form. Private fields hold a RidimensionamentoForm instance, a
' form reference, a caller reference and two offsets.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A213_Esercente
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False on the finalizer path, so the container is released only on explicit
        ' disposal; components stays Nothing when no designer component needed it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the base form always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the other half of this partial class bind handlers to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents HO_enabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents HO_pwd As Retail.textBoxCustomPlus
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents HO_usr As Retail.textBoxCustomPlus
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents HO_url As Retail.textBoxCustomPlus
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents HO_iv As Retail.textBoxCustomPlus
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents HO_azienda As Retail.textBoxCustomPlus
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents FE_chkDividiGG As System.Windows.Forms.CheckBox
    Friend WithEvents FE_pathDocumento As Retail.textBoxCustomPlus
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SEM_gb As System.Windows.Forms.GroupBox
    Friend WithEvents SEM_cmbSoggettoEmittente As System.Windows.Forms.ComboBox
    Friend WithEvents SEM_Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents FE_cmbCartelle As System.Windows.Forms.ComboBox
    Friend WithEvents FE_txtSezionaleDocumenti As Retail.textBoxCustomPlus
    Friend WithEvents FE_rbPrefix As System.Windows.Forms.RadioButton
    Friend WithEvents FE_rbSuffix As System.Windows.Forms.RadioButton
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents FE_mail As Retail.textBoxCustomPlus
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents FE_telefono As Retail.textBoxCustomPlus
    Friend WithEvents HO_LessPwdChar As System.Windows.Forms.CheckBox
    Friend WithEvents _txtCodiceGenNomeFileXml As Retail.textBoxCustomPlus
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PEC_chkInviaIntermediario As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox

#Region "Dichiarazioni"
    Private _CLSrescaleForm As RidimensionamentoForm
    ''' <summary>
    ''' A literal string, so renaming the class does not change this value.
    ''' </summary>
    Private Const NOMEFORM As String = "A213_Esercente"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As System.Windows.Forms.Form
    ''' <summary>
    ''' Typed as Object, so any caller fits, but using its members needs a cast or late binding.
    ''' </summary>
    Private _chiamante As Object
    ''' <summary>
    ''' Decimal fields start at 0 until assigned.
    ''' </summary>
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal
#End Region

End Class
