<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V014_CommonKeyboard
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._lblDisplay = New System.Windows.Forms.Label()
        Me._ritardoChiusuraForm = New System.Windows.Forms.Timer(Me.components)
        Me._keyboard = New Retail.V013_CTRL_Keyboard()
        Me.SuspendLayout()
        '
        '_lblDisplay
        '
        Me._lblDisplay.BackColor = System.Drawing.Color.Blue
        Me._lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDisplay.ForeColor = System.Drawing.Color.White
        Me._lblDisplay.Location = New System.Drawing.Point(3, 5)
        Me._lblDisplay.Name = "_lblDisplay"
        Me._lblDisplay.Size = New System.Drawing.Size(727, 34)
        Me._lblDisplay.TabIndex = 1
        Me._lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_ritardoChiusuraForm
        '
        '
        '_keyboard
        '
        Me._keyboard.BackColor = System.Drawing.Color.Silver
        Me._keyboard.Location = New System.Drawing.Point(0, 42)
        Me._keyboard.Name = "_keyboard"
        Me._keyboard.Size = New System.Drawing.Size(732, 230)
        Me._keyboard.TabIndex = 2
        '
        'V014_CommonKeyboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(733, 274)
        Me.Controls.Add(Me._lblDisplay)
        Me.Controls.Add(Me._keyboard)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "V014_CommonKeyboard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _keyboard As Retail.V013_CTRL_Keyboard
    Friend WithEvents _lblDisplay As System.Windows.Forms.Label
    Friend WithEvents _ritardoChiusuraForm As System.Windows.Forms.Timer
End Class
