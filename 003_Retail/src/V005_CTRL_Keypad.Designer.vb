<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V005_CTRL_Keypad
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'V005_CTRL_Keypad
        '
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Name = "V005_CTRL_Keypad"
        Me.Size = New System.Drawing.Size(203, 202)
        Me.ResumeLayout(False)

    End Sub

End Class
