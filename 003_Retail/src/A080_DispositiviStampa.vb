' Declares a Windows Forms form's designer-managed controls (a label, a picture box and a grid
' with text, check box and button columns) and its private state: rescaling helper, MDI container,
' calling form, settings file name, station code, operator settings and a category mapping array.
' Dispose releases the designer's component container before the base form's own cleanup.
Imports Retail.DataSource.Sconto.ScontoDataSource
Imports MultiDriver
Imports System.Runtime.InteropServices
Imports System.IO.Ports


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, where disposing is True, and only
        ' if the designer created a container, since components stays Nothing otherwise.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, whether or not components was released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _lblAzzurraBack As System.Windows.Forms.Label
    Friend WithEvents _pcbAzzurra As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The grid uses four text columns, one check box column and one button column.
    ''' </summary>
    Friend WithEvents _dgvCategorieComande As System.Windows.Forms.DataGridView
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private _CLSrescaleForm As RidimensionamentoForm
    Private Const NOMEFORM As String = "A080_DispositiviStampa"
    Private Const MSGPREFX As String = "0050"
    Private _contenitoreMDI As Form
    Private _chiamante As Form
    Private Const _nomeFileConf As String = "Impostazioni.xml"
    Private _codicePostazione As String

    Private Imp As Operatore._impostazioniOperatorePostazione

    'mapping oggetto categorig
    Private _matriceCategoriaGruppoComanda() As CategoriaGruppoComanda

End Class
