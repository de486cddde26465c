' Designer-side half of a Windows Forms form. It declares the form's controls with WithEvents, so
' that event handlers in the rest of the partial class can bind to them with Handles clauses. It
' also holds private state that the other half of the class uses: a resize helper, the MDI
' container and caller references, a keypad instance and the keypad's buffered value and flags.
' Disposal releases the designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B065_DispositivoCashDro
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose, not from the finalizer,
        ' and only if the designer created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both paths, after the container, so the form's own resources are
        ' always released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Replacing any WithEvents field detaches handlers from the old control and attaches them to
    ''' the new one.
    ''' </summary>
    Friend WithEvents _pcb_00001 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_50000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_20000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_10000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_05000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_02000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_01000 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_00500 As System.Windows.Forms.PictureBox
    Friend WithEvents _btnPrelievo As System.Windows.Forms.Button
    Friend WithEvents _btnIncasso As System.Windows.Forms.Button
    Friend WithEvents _btnTrasfToCass As System.Windows.Forms.Button
    Friend WithEvents _btnTermina As System.Windows.Forms.Button
    Friend WithEvents _panArchiviazione As System.Windows.Forms.Panel
    Friend WithEvents _lblLegenda_00 As System.Windows.Forms.Label
    Friend WithEvents _rtbOutput As System.Windows.Forms.RichTextBox
    Friend WithEvents _chbVediCassetto As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

    Private _CLSrescaleForm As RidimensionamentoForm

    Private Const NOMEFORM As String = "B065_DispositivoCashDro"
    Private Const MSGPREFX As String = "????"

    Private _contenitoreMDI As Form

    Private _chiamante As Object
    'Il form chiamante

    'Header button Chiudi; viene utilizzato per nascondere il pulsante che chiude il form
    Private Const CP_NOCLOSE_BUTTON As Integer = &H200

    'istanza la tastiera
    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferInPercentuale As Boolean
    Private _bufferAnnulloTastierino As Boolean

End Class
