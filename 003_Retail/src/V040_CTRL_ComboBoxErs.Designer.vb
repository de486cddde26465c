<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V040_CTRL_ComboBoxErs
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._TXB = New System.Windows.Forms.TextBox()
        Me._LSB = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        '_TXB
        '
        Me._TXB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._TXB.Location = New System.Drawing.Point(0, 0)
        Me._TXB.Name = "_TXB"
        Me._TXB.Size = New System.Drawing.Size(250, 20)
        Me._TXB.TabIndex = 0
        '
        '_LSB
        '
        Me._LSB.FormattingEnabled = True
        Me._LSB.Location = New System.Drawing.Point(0, 20)
        Me._LSB.Name = "_LSB"
        Me._LSB.Size = New System.Drawing.Size(250, 134)
        Me._LSB.TabIndex = 1
        '
        'ComboBoxErs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me._LSB)
        Me.Controls.Add(Me._TXB)
        Me.Name = "ComboBoxErs"
        Me.Size = New System.Drawing.Size(250, 154)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _TXB As System.Windows.Forms.TextBox
    Friend WithEvents _LSB As System.Windows.Forms.ListBox
End Class
