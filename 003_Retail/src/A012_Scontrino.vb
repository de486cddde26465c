' Declares the designer-side state of a Windows Forms UserControl: grid columns, labels, a timer,
' a text box, SQL connection and adapter objects, data tables, references to other forms and
' keypad controls, value buffers and three public events. The WithEvents fields let event handlers
' bind to these objects, and Dispose releases the designer's component container before the base
' control cleans up.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Xml
Imports CKeeperLibV2
Imports System.Xml.Serialization
Imports cg.ActiveXApi
Imports ExcelEngine

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Holds the non-visual components the designer creates, so Dispose can release them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these columns are WithEvents, any Handles clause tied to them follows the field:
    ''' assigning a new column detaches the old handlers and attaches them to the new object.
    ''' </summary>
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RICHIEDIQUANTITA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STATOCOMANDA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _lblRestRestTicket As System.Windows.Forms.Label
    Friend WithEvents _timerSafePay As System.Windows.Forms.Timer
    Friend WithEvents _lblScontoSuTOT As System.Windows.Forms.Label
    Friend WithEvents _txtCodOperatoreImposto As System.Windows.Forms.TextBox

    Private Const NOMEFORM As String = "A012_Scontrino"
    Private Const MSGPREFX As String = "0905"
    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As System.Windows.Forms.Form
    ''' <summary>
    ''' Public events are raised with RaiseEvent inside the class; a host must subscribe to receive
    ''' them.
    ''' </summary>
    Public Event SELRILIA_OpenWorld As SELRILIA_OpenWorldEventHandler
    Public Event EXCELSIOR_OpenWorld As EXCELSIOR_OpenWorldEventHandler
    ''' <summary>
    ''' Connection, adapter and tables are plain fields, so their lifetime is not tied to the
    ''' components container disposed below.
    ''' </summary>
    Private _conn As SqlConnection
    Private _da As SqlDataAdapter
    Private _tbScontrino As DataTable
    Private _tbArticoli As DataTable
    Friend WithEvents _formSelezioneContoDinamica As B010_SelezioneConto
    Private Const _nomeFileConf As String = "Impostazioni.xml"
    Private Imp As Operatore._impostazioniOperatorePostazione
    Private _codeItemSelected As String
    Private _fVenditaLibera As Boolean
    Private _fattImmediata As _Strutture.DatiReportFATTURE_EMESSE
    Private _inizioVisLabelScartaConf As DateTime
    Private _entClienteCorrente As Entita_Cliente
    Friend WithEvents _frmCASHMATIC As B051_DispositivoCashMatic
    Friend WithEvents _frmMISTERUP As B057_DispositivoMisterUp
    Friend WithEvents _frmVNEAutomaticCash As B068_DispositivoVNEAutomaticCash
    Public _triggerDataScontrinoFiscale As DateTime
    Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata
    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' These buffer fields keep their values between calls until code in the class resets them.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean
    Private _bufferInPercentualeTastierino As Boolean
    Private _bufferSuSingoloTastierino As Boolean
    Friend WithEvents _tastNumPWD As V007_CommonKeypadPWD
    Private _bufferTastierinoPWD As String
    Private _bufferAnnulloTastierinoPWD As Boolean
    Public _buffer_ZALVONOR_MODE_OrdineInterno As OrdineCliente
    Friend WithEvents _frmTastieraRICART As V014_CommonKeyboard
    Private _tabellaAnaarticoliBounded As DataTable
    Public Event RILEGGICONTOSPLIT As RILEGGICONTOSPLITEventHandler

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose call and only if the container was
        ' created; during finalization disposing is False and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always called last, even when disposing is False, so the base UserControl can release
        ' its own resources.
        MyBase.Dispose(disposing)
    End Sub
End Class
