' Holds the designer-declared part of a Windows Forms form: disposal of designer components, grid,
' combo box and label controls, a resize helper, name constants, references to two forms and three
' string arrays.
Imports System.Drawing.Color
Imports Retail.BCL
Imports Retail.Giacenze
Imports Retail.Listino
Imports Retail.Movimento
Imports Retail.BCL.ThemeManager

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A196_New_Ordini_Insert_Anagrafica_Prodotto
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, and only if the container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _lbl_fornitore As System.Windows.Forms.Label
    Friend WithEvents _cmbFornitori As System.Windows.Forms.ComboBox
    Friend WithEvents _lbl_14 As System.Windows.Forms.Label
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaFornitori As System.Windows.Forms.DataGridView

    Dim _CLSrescaleForm As Retail.RidimensionamentoForm
    ''' <summary>
    ''' Matches the class name exactly.
    ''' </summary>
    Private Const NOMEFORM As String = "A196_New_Ordini_Insert_Anagrafica_Prodotto"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form
    Private _chiamante As Form

    ''' <summary>
    ''' Stays Nothing until assigned, so readers must check before indexing.
    ''' </summary>
    Dim _listaCategorie() As String

    Dim _listaUnita() As String


    Dim _listaFornitori() As String

End Class
