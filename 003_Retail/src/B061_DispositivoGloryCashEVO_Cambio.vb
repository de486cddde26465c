' Designer half of a Windows Forms dialog that declares its child controls and the private state
' fields shared with the form's other partial code. Dispose releases the designer container before
' the base form cleanup. It also holds the keypad control with its input buffers and two parallel
' sets of Integer counters keyed by the same five-digit suffixes.
Imports EldeRa
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class B061_DispositivoGloryCashEVO_Cambio
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, not during finalization, and only
        ' if it was ever created, since it stays Nothing until assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own handles are freed even when no
        ' container exists.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The button suffixes use the same five-digit scheme as the _D and _S counters below, but only
    ''' six of those suffixes get a button.
    ''' </summary>
    Friend WithEvents _bnX_20000 As System.Windows.Forms.Button
    Friend WithEvents _bnX_10000 As System.Windows.Forms.Button
    Friend WithEvents _bnX_05000 As System.Windows.Forms.Button
    Friend WithEvents _bnX_02000 As System.Windows.Forms.Button
    Friend WithEvents _bnX_01000 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00500 As System.Windows.Forms.Button
    Friend WithEvents _lblDIFFERENZADesc As System.Windows.Forms.Label
    Friend WithEvents _lblDIFFERENZA As System.Windows.Forms.Label
    Friend WithEvents _lblEuro1 As System.Windows.Forms.Label
    Friend WithEvents _lblINFO As System.Windows.Forms.Label

#Region " VARIABILI LOCALI "

    Private _CLSrescaleForm As RidimensionamentoForm

    Private Const NOMEFORM As String = "B061_DispositivoGloryCashEVO_Cambio"
    Private Const MSGPREFX As String = "????"

    Private _contenitoreMDI As Form
    Private _chiamante As Object

    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    ''' <summary>
    ''' The _D and _S sets each hold fifteen Integer counters with matching suffixes, and all of
    ''' them start at zero until assigned.
    ''' </summary>
    Private _D00001 As Integer
    Private _D00002 As Integer
    Private _D00005 As Integer
    Private _D00010 As Integer
    Private _D00020 As Integer
    Private _D00050 As Integer
    Private _D00100 As Integer
    Private _D00200 As Integer
    Private _D00500 As Integer

    Private _D01000 As Integer
    Private _D02000 As Integer
    Private _D05000 As Integer

    Private _D10000 As Integer
    Private _D20000 As Integer
    Private _D50000 As Integer

    Private _S00001 As Integer
    Private _S00002 As Integer
    Private _S00005 As Integer
    Private _S00010 As Integer
    Private _S00020 As Integer
    Private _S00050 As Integer
    Private _S00100 As Integer
    Private _S00200 As Integer
    Private _S00500 As Integer

    Private _S01000 As Integer
    Private _S02000 As Integer
    Private _S05000 As Integer

    Private _S10000 As Integer
    Private _S20000 As Integer
    Private _S50000 As Integer

    ' Per nascondere il pulsante di chiusura del form
    Const CP_NOCLOSE_BUTTON As Integer = &H200
    Friend WithEvents _tastNum As Retail.V006_CommonKeypad
    ''' <summary>
    ''' The keypad buffer starts at 0, and both Boolean flags start as False.
    ''' </summary>
    Dim _bufferTastierino As Decimal
    Dim _bufferInPercentuale As Boolean
    Dim _bufferAnnulloTastierino As Boolean

#End Region

End Class
