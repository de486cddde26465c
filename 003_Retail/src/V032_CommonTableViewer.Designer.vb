<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V032_CommonTableViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DGPlus = New DataGridPlus
        CType(Me.DGPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGPlus
        '
        Me.DGPlus.AlternatingBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DGPlus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGPlus.CaptionVisible = False
        Me.DGPlus.DataMember = ""
        Me.DGPlus.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DGPlus.Location = New System.Drawing.Point(2, 2)
        Me.DGPlus.Name = "DGPlus"
        Me.DGPlus.ReadOnly = True
        Me.DGPlus.Size = New System.Drawing.Size(895, 488)
        Me.DGPlus.TabIndex = 4
        '
        'VisoreTabelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 492)
        Me.Controls.Add(Me.DGPlus)
        Me.Name = "VisoreTabelle"
        CType(Me.DGPlus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGPlus As DataGridPlus

End Class
