<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A039_ArticoliRicercaArticoliFornitori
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
        Me._gridDati = New System.Windows.Forms.DataGrid
        CType(Me._gridDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gridDati
        '
        Me._gridDati.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._gridDati.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridDati.CaptionVisible = False
        Me._gridDati.DataMember = ""
        Me._gridDati.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridDati.ForeColor = System.Drawing.SystemColors.ControlText
        Me._gridDati.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridDati.Location = New System.Drawing.Point(13, 12)
        Me._gridDati.Name = "_gridDati"
        Me._gridDati.ParentRowsForeColor = System.Drawing.SystemColors.ControlText
        Me._gridDati.ReadOnly = True
        Me._gridDati.Size = New System.Drawing.Size(474, 340)
        Me._gridDati.TabIndex = 2
        '
        'A039_ArticoliRicercaArticoliFornitori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(494, 366)
        Me.Controls.Add(Me._gridDati)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A039_ArticoliRicercaArticoliFornitori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gridDati As System.Windows.Forms.DataGrid
End Class
