<global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A051_EdicolaBundle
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
        Me._gridBoundle = New System.Windows.Forms.DataGrid
        Me._lblListaRiepilogo = New System.Windows.Forms.Label
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        CType(Me._gridBoundle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gridBoundle
        '
        Me._gridBoundle.CaptionVisible = False
        Me._gridBoundle.DataMember = ""
        Me._gridBoundle.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridBoundle.Location = New System.Drawing.Point(15, 25)
        Me._gridBoundle.Name = "_gridBoundle"
        Me._gridBoundle.Size = New System.Drawing.Size(639, 424)
        Me._gridBoundle.TabIndex = 30
        '
        '_lblListaRiepilogo
        '
        Me._lblListaRiepilogo.AutoSize = True
        Me._lblListaRiepilogo.ForeColor = System.Drawing.Color.White
        Me._lblListaRiepilogo.Location = New System.Drawing.Point(12, 9)
        Me._lblListaRiepilogo.Name = "_lblListaRiepilogo"
        Me._lblListaRiepilogo.Size = New System.Drawing.Size(126, 13)
        Me._lblListaRiepilogo.TabIndex = 29
        Me._lblListaRiepilogo.Text = "Lista dei boundle a touch"
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.Enabled = False
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(93, 460)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 28
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(584, 460)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 27
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(15, 460)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 26
        Me._bnInserisce.Text = "Aggiorna"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        'A051_EdicolaBundle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(668, 504)
        Me.Controls.Add(Me._gridBoundle)
        Me.Controls.Add(Me._lblListaRiepilogo)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnInserisce)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A051_EdicolaBundle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridBoundle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _gridBoundle As System.Windows.Forms.DataGrid
    Friend WithEvents _lblListaRiepilogo As System.Windows.Forms.Label
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
End Class
