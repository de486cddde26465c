' Designer-generated partial half of a Windows Forms form, declaring its controls as fields: a tab
' control with five tab pages, seven data grids, and five buttons. It also holds a few private
' fields for a containing form, a caller reference and a resize helper, which are all declared
' here but never used in this file. Disposal releases the designer container before handing off to
' the base form.
Imports System.Net.Dns
Imports System.Net.Sockets
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose(True) call, and only if it was
        ' ever created, so a False call or an empty designer does nothing here.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base Form still releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents keeps any Handles clauses attached when the designer assigns a new control to one
    ''' of these fields.
    ''' </summary>
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _tbMachines As System.Windows.Forms.TabControl
    Friend WithEvents _tbPageLSRV As System.Windows.Forms.TabPage
    Friend WithEvents _tbPagEVX As System.Windows.Forms.TabPage
    Friend WithEvents _tbPagAM As System.Windows.Forms.TabPage
    Friend WithEvents _tbPagTecnoD As System.Windows.Forms.TabPage
    Friend WithEvents _dgvLSRV As System.Windows.Forms.DataGridView
    Friend WithEvents _dgvEVX As System.Windows.Forms.DataGridView
    Friend WithEvents _dgvAM As System.Windows.Forms.DataGridView
    Friend WithEvents _dgvTecnoD As System.Windows.Forms.DataGridView
    Friend WithEvents _bnRipulisci As System.Windows.Forms.Button
    Friend WithEvents _dgv_clienti As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_postazioni As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_operatori As System.Windows.Forms.DataGridView
    Friend WithEvents AddMachine As System.Windows.Forms.Button
    Friend WithEvents _BnArresta As System.Windows.Forms.Button
    Friend WithEvents _bnAvvia As System.Windows.Forms.Button
    Friend WithEvents _dgv_IdTouch As System.Windows.Forms.DataGridView
    Friend WithEvents _tbPageAutomatika As System.Windows.Forms.TabPage
    Friend WithEvents _dgvAutoMatika As System.Windows.Forms.DataGridView

#Region "Variabili"

    Private _CLSrescaleForm As RidimensionamentoForm

    ''' <summary>
    ''' This is a plain literal, so renaming the class does not update it.
    ''' </summary>
    Const NOMEFORM As String = "C001_VendingMachine_Anagrafica"
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As Form
    Private _chiamante As Object


#End Region

#Region "LSRV"
#End Region

#Region "EVX"
#End Region

#Region "Avio Mechanics"
#End Region

#Region "TecnoD"
#End Region

#Region "Automatika"
#End Region

End Class
