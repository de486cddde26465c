' Declares one part of the partial form class A190_New_Ordini: its Dispose override, its
' WithEvents controls, one public event and its private state. That state covers the MDI container
' and caller, row totals, visibility flags and references to secondary forms. None of these fields
' is assigned in this part, so their values come from other parts of the class.
Imports System.Threading
Imports Retail.MiscFunction
Imports System.Data.OleDb
Imports System.ComponentModel
Imports ExcelEngine.ExcelEngine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), and only if
            ' it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _txt_totalRowForDelete As TextBox
    Friend WithEvents _bn_ImportExport As Button
    Friend WithEvents _btn_ordini_old As Button
    Friend WithEvents _bn_addProdottoDesc As Button
    Friend WithEvents _bn_addProdottoCod As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents _chkGeneraVendita As CheckBox
    Friend WithEvents _lblGeneraVendita As Label

#Region "Dichiarazioni"

#Region "OBJECT FORM"

    Private _CLSrescaleForm As RidimensionamentoForm

#End Region

#Region "Variabili generali"

#Region "Costanti"
    Private Const NOMEFORM As String = "A190_New_Ordini"
    Private Const MSGPREFX As String = "XXXX"
#End Region

    ''' <summary>
    ''' The caller is typed as Object, so any kind of caller can be stored without a cast.
    ''' </summary>
    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As Object

    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    Private _tipoOrdine As Byte


    Private _editRigaCorpoOrdine As Boolean
    Private _qta As Decimal
    Private _prezzo As Decimal
    Private _prezzoVendita As Decimal
    Private _totaleRiga As Decimal
    Private _totaleRigaVendita As Decimal
    Private _totaleConf As Decimal
    Private _totaleKg As Decimal
    ''' <summary>
    ''' These hold one reference per secondary form, so each can be reused instead of rebuilt.
    ''' </summary>
    Private OperazioneSuOrdini As A191_New_Ordini_Operazioni
    Private InfoOrdini As A192_New_Ordini_Info_Ordini
    Private frmOrdineAutomatico As A195_New_Ordini_GenerazioneAutomatica
    Private frmBugsOrdine As A194_New_Ordini_Bugs
    Private frmInsertProdottoanagrafica As A196_New_Ordini_Insert_Anagrafica_Prodotto
    Private frmSelezioneCliente As B015_SelezioneCliente
    Private frmEasyControl As A198_New_Ordini_Controllo_Easy
    Private frmImportExport As A199_New_Ordini_ImportExport
    Private frmOrdiniOld As A200_New_Ordini_OrdiniOld
    Private frmAssociaBc As A201_New_Ordini_AssociaBarcode

    ''' <summary>
    ''' This is the only public event declared here, and it uses a custom delegate type.
    ''' </summary>
    Public Event richiestaAperturaRemotaAnagraficaProdotto As richiestaAperturaRemotaAnagraficaProdottoEventHandler
    Private _VisibleKG As Boolean
    Private _Visibleconf As Boolean

    ''' <summary>
    ''' Only a TextBox can be stored here as the last control that had focus.
    ''' </summary>
    Private _lastNameControlFocus As System.Windows.Forms.TextBox

#End Region

#End Region

End Class
