' Partial half of a Windows Forms screen for a cash device: it declares the form's buttons, text
' boxes, radio buttons, combo box, picture boxes and labels, and overrides Dispose to free the
' designer's component container. It also holds form-level state: a resize helper, the MDI
' container and caller references, and values buffered from a keypad.
Option Explicit On
Option Strict On

Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports CKeeperLibV2
Imports Microsoft.PointOfService

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class B068_DispositivoVNEAutomaticCash
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose (disposing True) and only if it
        ' was created; the finalizer path skips managed components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the form's window and child controls are released
        ' even when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents _btnCMD_41 As System.Windows.Forms.Button
    Friend WithEvents _btnCMD_40 As System.Windows.Forms.Button
    Friend WithEvents _btnCMD_31 As System.Windows.Forms.Button
    Friend WithEvents _btnCMD_30 As System.Windows.Forms.Button
    Friend WithEvents _cmbTaglio As System.Windows.Forms.ComboBox
    Friend WithEvents _btnCMD_12 As System.Windows.Forms.Button
    Friend WithEvents _txtPrelievoPendente As System.Windows.Forms.TextBox
    Friend WithEvents _btnCMD_11 As System.Windows.Forms.Button
    Friend WithEvents _btnCMD_10 As System.Windows.Forms.Button
    Friend WithEvents _btnCMD_05 As System.Windows.Forms.Button
    Friend WithEvents _rdbRestituisci As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbAccettaPagamentoParziale As System.Windows.Forms.RadioButton
    Friend WithEvents _btnCMD_03 As System.Windows.Forms.Button
    Friend WithEvents _txtPagamentoPendente As System.Windows.Forms.TextBox
    Friend WithEvents _btnCMD_02 As System.Windows.Forms.Button
    Friend WithEvents _btnCMD_01 As System.Windows.Forms.Button
    Friend WithEvents _btnCMD_20 As System.Windows.Forms.Button
    Friend WithEvents _lblStatus As System.Windows.Forms.Label
    Friend WithEvents _rtbTEST As System.Windows.Forms.RichTextBox
    Friend WithEvents _pcb_50000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_20000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_10000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_05000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_01000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_00500 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_02000 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The labels and picture boxes come in sets of three per index (Level, QTA and image), for
    ''' indices 3 to 5.
    ''' </summary>
    Friend WithEvents _lblBanconota_5Level As System.Windows.Forms.Label
    Friend WithEvents _lblBanconota_5QTA As System.Windows.Forms.Label
    Friend WithEvents _pcbBanconota_5 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblBanconota_4Level As System.Windows.Forms.Label
    Friend WithEvents _lblBanconota_4QTA As System.Windows.Forms.Label
    Friend WithEvents _pcbBanconota_4 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblBanconota_3Level As System.Windows.Forms.Label
    Friend WithEvents _lblBanconota_3QTA As System.Windows.Forms.Label
    Friend WithEvents _pcbBanconota_3 As System.Windows.Forms.PictureBox

#Region "Variabili"

    Private _CLSrescaleForm As RidimensionamentoForm
    ''' <summary>
    ''' A literal copy of the class name, so it stays the same if the class is renamed unless it is
    ''' edited too.
    ''' </summary>
    Const NOMEFORM As String = "B068_DispositivoVNEAutomaticCash"            'Nome della form

    Const MSGPREFX As String = "????"  'Prefisso per i messaggi 
    Private _contenitoreMDI As Form

    ''' <summary>
    ''' Because it is typed Object and Option Strict is On, its members can be called only after a
    ''' cast to a concrete type.
    ''' </summary>
    Private _chiamante As Object

    'Modalità di funzionamento: OUT=deposito, IN=prelievo

    'In modalità DEPOSITO    (OUT) prevede deborsamento. La form è sempre in grado di accettare versamento
    'In modalità PRELIEVO (IN) per accettare il deborsamento deve essere precedentemente attivato il versamento

    Friend WithEvents _tastNum As V006_CommonKeypad

    ''' <summary>
    ''' Dim at class level declares private fields; this starts at 0 and the two flags below start
    ''' as False until code sets them.
    ''' </summary>
    Dim _bufferTastierino As Decimal
    Dim _bufferInPercentuale As Boolean
    Dim _bufferAnnulloTastierino As Boolean

#End Region

End Class
