' Partial Windows Forms class for the A135_Documentistica form, holding the designer-managed part:
' the WithEvents control fields, the form's private state fields, and the Dispose override that
' releases the component container. The fields declared here are shared by every part of the
' partial class, so any part can read and set them. Dispose frees the tracked components first and
' then always hands off to the base Form cleanup.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports ReportManagement
Imports System.Data.SQLite
Imports System.Math
Imports Retail.DataMappatureWooCommerce

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declaring the controls WithEvents lets methods with Handles clauses on these fields receive
    ''' their events; assigning a new control to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents _rbPagati As System.Windows.Forms.RadioButton
    Friend WithEvents _rbNonPagati As System.Windows.Forms.RadioButton
    Friend WithEvents _rbTutti As System.Windows.Forms.RadioButton
    Friend WithEvents _bn_ricercaCliente As System.Windows.Forms.Button
    Friend WithEvents _txt_ricercaCliente As System.Windows.Forms.TextBox
    Friend WithEvents _dgv_ListaClienti As System.Windows.Forms.DataGridView
    Friend WithEvents _cmbCausali As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCausale As System.Windows.Forms.Label
    Friend WithEvents _bn_DocInterno As Retail.ButtonPlus
    Friend WithEvents _txt_docInt As System.Windows.Forms.TextBox
    Friend WithEvents _rbDocInt As System.Windows.Forms.RadioButton
    Friend WithEvents _bn_attestatiImmediati As Retail.ButtonPlus
    Friend WithEvents _bn_notaCredito As Retail.ButtonPlus
    Friend WithEvents _cmbDenPagamento As System.Windows.Forms.ComboBox
    Friend WithEvents _gbTipoPagamento As System.Windows.Forms.GroupBox
    Friend WithEvents _bnGeneraNotaCredito As System.Windows.Forms.Button
    Friend WithEvents _bn_fatturaDifferita As Retail.ButtonPlus
    Friend WithEvents _cmbListaEsercenti As System.Windows.Forms.ComboBox
    Friend WithEvents _bn_fatturaAcconto As Retail.ButtonPlus
    Friend WithEvents _txtSezionale As System.Windows.Forms.TextBox
    Friend WithEvents _lblSez As System.Windows.Forms.Label
    Friend WithEvents _bnInvaMailSollecito As System.Windows.Forms.Button
    Friend WithEvents FE_pathDocumento As Retail.textBoxCustomPlus
    Friend WithEvents FE_lblDocumento As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _cmbAliquota As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Holds the RidimensionamentoForm instance for this form; it stays Nothing until some code
    ''' assigns it.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm
    Private Const NOMEFORM As String = "A135_Documentistica"
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As Object
    ''' <summary>
    ''' The two MDI offsets are Decimal rather than Integer, so they can carry fractional values.
    ''' </summary>
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal
    Private _clienteCorrente As _Strutture.Cliente
    ''' <summary>
    ''' These hold references to grid cells rather than row indexes, so they refer to cells of
    ''' whichever grid they were taken from.
    ''' </summary>
    Private penultimaRigaModificataCorpo As System.Windows.Forms.DataGridViewCell
    Private penultimaRigaModificataIntestazione As System.Windows.Forms.DataGridViewCell
    Private _listaClienti As String()
    Private tbc As System.Windows.Forms.TextBox
    Private _frmViewer As ReportViewer
    Private _listaCausali As String()
    Private _DatiRiepilogoDoc As System.Data.DataTable
    Private _DatiGeneraliDoc As _Strutture.ADE_EDocumentoDatiGenerali
    Private _DatiPagamentoDoc As _Strutture.ADE_EDocumentoDatiPagamento
    Private _EsercenteAttuale As Esercente
    ''' <summary>
    ''' String-keyed dictionary; a duplicate key on Add throws, while assignment through the indexer
    ''' overwrites.
    ''' </summary>
    Private _datiOrdineAcquisto As System.Collections.Generic.Dictionary(Of String, String)

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form cleanup runs even if disposing the components
        ' throws.
        Try
            ' When disposing is False, the components container is left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
