<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A056_EdicolaBundleSelezione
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._gridData = New System.Windows.Forms.DataGrid()
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gridData
        '
        Me._gridData.CaptionVisible = False
        Me._gridData.DataMember = ""
        Me._gridData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridData.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridData.Location = New System.Drawing.Point(13, 13)
        Me._gridData.Name = "_gridData"
        Me._gridData.ReadOnly = True
        Me._gridData.Size = New System.Drawing.Size(879, 407)
        Me._gridData.TabIndex = 52
        '
        'A056_EdicolaBundleSelezione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(904, 436)
        Me.Controls.Add(Me._gridData)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A056_EdicolaBundleSelezione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gridData As System.Windows.Forms.DataGrid
End Class
