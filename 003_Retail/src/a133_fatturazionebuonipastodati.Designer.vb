<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A133_FatturazioneBuoniPastoDati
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
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnConferma = New System.Windows.Forms.Button()
        Me._txtBuoniEsclusi = New System.Windows.Forms.TextBox()
        Me._lblBuoniEsclusi = New System.Windows.Forms.Label()
        Me._txtBuoniDaFatturare = New System.Windows.Forms.TextBox()
        Me._lblBuoniDaFatturare = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(146, 101)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 70
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConferma.Enabled = False
        Me._bnConferma.ForeColor = System.Drawing.Color.White
        Me._bnConferma.Location = New System.Drawing.Point(12, 101)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New System.Drawing.Size(72, 32)
        Me._bnConferma.TabIndex = 69
        Me._bnConferma.Text = "Conferma"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        '_txtBuoniEsclusi
        '
        Me._txtBuoniEsclusi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBuoniEsclusi.ForeColor = System.Drawing.Color.Black
        Me._txtBuoniEsclusi.Location = New System.Drawing.Point(168, 61)
        Me._txtBuoniEsclusi.MaxLength = 50
        Me._txtBuoniEsclusi.Name = "_txtBuoniEsclusi"
        Me._txtBuoniEsclusi.Size = New System.Drawing.Size(50, 20)
        Me._txtBuoniEsclusi.TabIndex = 68
        '
        '_lblBuoniEsclusi
        '
        Me._lblBuoniEsclusi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblBuoniEsclusi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBuoniEsclusi.ForeColor = System.Drawing.Color.White
        Me._lblBuoniEsclusi.Location = New System.Drawing.Point(12, 61)
        Me._lblBuoniEsclusi.Name = "_lblBuoniEsclusi"
        Me._lblBuoniEsclusi.Size = New System.Drawing.Size(150, 20)
        Me._lblBuoniEsclusi.TabIndex = 67
        Me._lblBuoniEsclusi.Text = "Quantità buoni esclusi"
        '
        '_txtBuoniDaFatturare
        '
        Me._txtBuoniDaFatturare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBuoniDaFatturare.Location = New System.Drawing.Point(168, 19)
        Me._txtBuoniDaFatturare.MaxLength = 100
        Me._txtBuoniDaFatturare.Name = "_txtBuoniDaFatturare"
        Me._txtBuoniDaFatturare.Size = New System.Drawing.Size(50, 20)
        Me._txtBuoniDaFatturare.TabIndex = 66
        '
        '_lblBuoniDaFatturare
        '
        Me._lblBuoniDaFatturare.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblBuoniDaFatturare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBuoniDaFatturare.ForeColor = System.Drawing.Color.White
        Me._lblBuoniDaFatturare.Location = New System.Drawing.Point(12, 19)
        Me._lblBuoniDaFatturare.Name = "_lblBuoniDaFatturare"
        Me._lblBuoniDaFatturare.Size = New System.Drawing.Size(150, 20)
        Me._lblBuoniDaFatturare.TabIndex = 65
        Me._lblBuoniDaFatturare.Text = "Quantità buoni da fatturare"
        '
        'A133_FatturazioneBuoniPastoDati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(237, 144)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnConferma)
        Me.Controls.Add(Me._txtBuoniEsclusi)
        Me.Controls.Add(Me._lblBuoniEsclusi)
        Me.Controls.Add(Me._txtBuoniDaFatturare)
        Me.Controls.Add(Me._lblBuoniDaFatturare)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A133_FatturazioneBuoniPastoDati"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _txtBuoniEsclusi As System.Windows.Forms.TextBox
    Friend WithEvents _lblBuoniEsclusi As System.Windows.Forms.Label
    Friend WithEvents _txtBuoniDaFatturare As System.Windows.Forms.TextBox
    Friend WithEvents _lblBuoniDaFatturare As System.Windows.Forms.Label

End Class
