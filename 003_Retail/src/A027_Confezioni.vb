' Partial Windows Forms class that declares the controls and instance state of a form built around
' a package record for an article. The controls are text boxes and labels for supplier, package
' quantity, barcode, stock, purchase and sale prices, and discount and markup values, plus action
' buttons. They are declared WithEvents so handlers elsewhere in the class can bind to them with
' Handles. The fields below hold a SQL Server connection and adapter, the current package and
' article structures, and two mode values that the rest of the class can read. The only code here
' is Dispose, which frees the designer's component container and then hands off to the base form.
Imports Retail._Enumerazioni
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets other parts of this partial class attach Handles clauses to each
    ''' control; the designer creates and places them.
    ''' </summary>
    Friend WithEvents _txtGiacenza As System.Windows.Forms.TextBox
    Friend WithEvents _bnStampaBarcode As System.Windows.Forms.Button
    Friend WithEvents _txtCodiceABarre As System.Windows.Forms.TextBox
    Friend WithEvents _gbGenerale As System.Windows.Forms.GroupBox
    Friend WithEvents _txtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _bnFornitore As System.Windows.Forms.Button
    Friend WithEvents _lblFornitore As System.Windows.Forms.Label
    Friend WithEvents _txtQtaInConfezione As System.Windows.Forms.TextBox
    Friend WithEvents _chkConfDefault As System.Windows.Forms.CheckBox
    Friend WithEvents _lblDa As System.Windows.Forms.Label
    Friend WithEvents _lblQtaInConfezione As System.Windows.Forms.Label
    Friend WithEvents _txtConfezione As System.Windows.Forms.TextBox
    Friend WithEvents _lblConfezione As System.Windows.Forms.Label
    Friend WithEvents _bnArtFornitore As System.Windows.Forms.Button
    Friend WithEvents _txtCodConfFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodConfezioneFornitore As System.Windows.Forms.Label
    Friend WithEvents _txtValScontoMaggVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtValScontoMaggAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblValScontoMaggAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblValScontoMaggVendita As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzoVendita As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrezzoVendita As System.Windows.Forms.Label
    Friend WithEvents _gbGestScontistica As System.Windows.Forms.GroupBox
    Friend WithEvents _txtAliqMaggVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtAliqScontoVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtMaggVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtScontoVendita As System.Windows.Forms.TextBox
    Friend WithEvents _lblAliqMaggVendita As System.Windows.Forms.Label
    Friend WithEvents _lblAliqScontoVendita As System.Windows.Forms.Label
    Friend WithEvents _lblMaggVendita As System.Windows.Forms.Label
    Friend WithEvents _lblScontoVendita As System.Windows.Forms.Label
    Friend WithEvents _txtAliqMaggAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _txtAliqScontoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _txtMaggAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _txtScontoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblAliqMaggAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblAliqScontoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblMaggAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblScontoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bn_storico As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Funzioni base PAGINA
#Region "Declares"

    ''' <summary>
    ''' Holds a RidimensionamentoForm helper; nothing in this part creates it, so it stays Nothing
    ''' until assigned.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm

#Region "Base Form Declares"
    ''' <summary>
    ''' Matches the class name, so it can serve as a fixed identifier for this form in shared code.
    ''' </summary>
    Private Const NOMEFORM As String = "A027_Confezioni"
    Private Const MSGPREFX As String = "0017"
    ''' <summary>
    ''' Typed Object, so any caller can be stored here, but its members can only be reached through
    ''' a cast or late binding.
    ''' </summary>
    Private _contenitoreMDI As Windows.Forms.Form
    Private _chiamante As Object


#End Region
    'variabili a-modali
    ''' <summary>
    ''' Like the connection, the adapter is not released by the Dispose below.
    ''' </summary>
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' The Dispose below never closes or disposes this connection, so whatever code opens it must
    ''' also release it.
    ''' </summary>
    Private _conn As SqlConnection

    'struttura x gestire l'articolo/confezione/fornitore
    Private _confezione As _Strutture.Confezione
    Private _artSingolo As _Strutture.ArticoloInFormConfezione
    Private _codArticolo As String

    'variabili x gestire la modalità di completamento
    Private _modOperate As Modality
    ''' <summary>
    ''' Two separate mode values: a general one of type Modality and a package-specific one of type
    ''' ModalityConfezioni, both coming from the imported Retail._Enumerazioni namespace.
    ''' </summary>
    Private _modConfezioni As ModalityConfezioni

    Private _codeIdTemporaneo As Integer
    'x attivare/disattivare i label
    Private _prezzoOldAcquisto As Double
    ''' <summary>
    ''' Both previous-price fields are Double and start at 0 until assigned.
    ''' </summary>
    Private _prezzoOldVendita As Double

    Private _denominazioneConfezione As String
    Private _codiceNuovaConfezione As String

    Private _previousCode As String


    'x gestire acquisizione da esterno

    Private _iCount As Integer

    Private _codAzienda As String
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is freed only on an explicit dispose (disposing True), and only
        ' when the designer has created it. On the finalizer path managed objects may already be
        ' collected, so they are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base Form always gets to release its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
