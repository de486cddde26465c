Imports System.Threading
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class B066_DispositivoCashGuard
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container can be Nothing when the designer added no non-control
        ' components, so it is checked before use. It is disposed only when disposing is True,
        ' because on the finalizer path the managed objects it holds may already have been
        ' collected.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose must run on both paths, whether disposing is True or False, so the
        ' form's window handle and child controls are released even when the container is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents _lblComandi As System.Windows.Forms.Label
    Friend WithEvents _btnReset As System.Windows.Forms.Button
    Friend WithEvents _btnRegretAll As System.Windows.Forms.Button
    Friend WithEvents _btnRegretNote As System.Windows.Forms.Button
    Friend WithEvents _btnChange As System.Windows.Forms.Button
    Friend WithEvents _btnEnablePayin As System.Windows.Forms.Button
    Friend WithEvents _btnDisablePayin As System.Windows.Forms.Button
    Friend WithEvents _lblVers As System.Windows.Forms.Label

#Region "Variabili standard"
    '***************************************************************************
    ' Variabili standard
    '***************************************************************************
    Private _CLSrescaleForm As RidimensionamentoForm
    ''' <summary>
    ''' This holds the class name as plain text, so it does not change when the class is renamed and
    ''' has to be edited by hand.
    ''' </summary>
    Private Const NOMEFORM As String = "B066_DispositivoCashGuard"
    Private Const MSGPREFX As String = "????"

#End Region

#Region "Variabili"

    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As Object
    'vecchie variabili
    ''' <summary>
    ''' Because this field is WithEvents, assigning a new keypad instance moves the Handles-bound
    ''' handlers to that instance. Setting the field to Nothing detaches them.
    ''' </summary>
    Private WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferInPercentuale As Boolean
    Private _bufferAnnulloTastierino As Boolean

#End Region

End Class
