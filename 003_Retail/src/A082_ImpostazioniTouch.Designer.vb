<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A082_ImpostazioniTouch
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
        Me._grbElimina = New System.Windows.Forms.GroupBox()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._cmbDaEliminare = New System.Windows.Forms.ComboBox()
        Me._lblDaEliminare = New System.Windows.Forms.Label()
        Me._grbDuplica = New System.Windows.Forms.GroupBox()
        Me._cmbDestinazione = New System.Windows.Forms.ComboBox()
        Me._bnDuplica = New System.Windows.Forms.Button()
        Me._lblDestinazione = New System.Windows.Forms.Label()
        Me._cmbSorgente = New System.Windows.Forms.ComboBox()
        Me._lblSorgente = New System.Windows.Forms.Label()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._grbElimina.SuspendLayout()
        Me._grbDuplica.SuspendLayout()
        Me.SuspendLayout()
        '
        '_grbElimina
        '
        Me._grbElimina.Controls.Add(Me._bnElimina)
        Me._grbElimina.Controls.Add(Me._cmbDaEliminare)
        Me._grbElimina.Controls.Add(Me._lblDaEliminare)
        Me._grbElimina.ForeColor = System.Drawing.Color.White
        Me._grbElimina.Location = New System.Drawing.Point(275, 12)
        Me._grbElimina.Name = "_grbElimina"
        Me._grbElimina.Size = New System.Drawing.Size(257, 196)
        Me._grbElimina.TabIndex = 4
        Me._grbElimina.TabStop = False
        Me._grbElimina.Text = "Elimina"
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(92, 147)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 2
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_cmbDaEliminare
        '
        Me._cmbDaEliminare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbDaEliminare.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbDaEliminare.FormattingEnabled = True
        Me._cmbDaEliminare.Location = New System.Drawing.Point(24, 44)
        Me._cmbDaEliminare.Name = "_cmbDaEliminare"
        Me._cmbDaEliminare.Size = New System.Drawing.Size(211, 32)
        Me._cmbDaEliminare.TabIndex = 1
        '
        '_lblDaEliminare
        '
        Me._lblDaEliminare.AutoSize = True
        Me._lblDaEliminare.Location = New System.Drawing.Point(21, 28)
        Me._lblDaEliminare.Name = "_lblDaEliminare"
        Me._lblDaEliminare.Size = New System.Drawing.Size(118, 13)
        Me._lblDaEliminare.TabIndex = 0
        Me._lblDaEliminare.Text = "Postazione da eliminare"
        '
        '_grbDuplica
        '
        Me._grbDuplica.Controls.Add(Me._cmbDestinazione)
        Me._grbDuplica.Controls.Add(Me._bnDuplica)
        Me._grbDuplica.Controls.Add(Me._lblDestinazione)
        Me._grbDuplica.Controls.Add(Me._cmbSorgente)
        Me._grbDuplica.Controls.Add(Me._lblSorgente)
        Me._grbDuplica.ForeColor = System.Drawing.Color.White
        Me._grbDuplica.Location = New System.Drawing.Point(12, 12)
        Me._grbDuplica.Name = "_grbDuplica"
        Me._grbDuplica.Size = New System.Drawing.Size(257, 196)
        Me._grbDuplica.TabIndex = 3
        Me._grbDuplica.TabStop = False
        Me._grbDuplica.Text = "Duplica"
        '
        '_cmbDestinazione
        '
        Me._cmbDestinazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbDestinazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbDestinazione.FormattingEnabled = True
        Me._cmbDestinazione.Location = New System.Drawing.Point(24, 96)
        Me._cmbDestinazione.Name = "_cmbDestinazione"
        Me._cmbDestinazione.Size = New System.Drawing.Size(211, 32)
        Me._cmbDestinazione.TabIndex = 3
        '
        '_bnDuplica
        '
        Me._bnDuplica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnDuplica.ForeColor = System.Drawing.Color.White
        Me._bnDuplica.Location = New System.Drawing.Point(92, 147)
        Me._bnDuplica.Name = "_bnDuplica"
        Me._bnDuplica.Size = New System.Drawing.Size(72, 32)
        Me._bnDuplica.TabIndex = 4
        Me._bnDuplica.Text = "Duplica"
        Me._bnDuplica.UseVisualStyleBackColor = False
        '
        '_lblDestinazione
        '
        Me._lblDestinazione.AutoSize = True
        Me._lblDestinazione.Location = New System.Drawing.Point(21, 80)
        Me._lblDestinazione.Name = "_lblDestinazione"
        Me._lblDestinazione.Size = New System.Drawing.Size(126, 13)
        Me._lblDestinazione.TabIndex = 2
        Me._lblDestinazione.Text = "Destinazione per la copia"
        '
        '_cmbSorgente
        '
        Me._cmbSorgente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbSorgente.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbSorgente.FormattingEnabled = True
        Me._cmbSorgente.Location = New System.Drawing.Point(24, 44)
        Me._cmbSorgente.Name = "_cmbSorgente"
        Me._cmbSorgente.Size = New System.Drawing.Size(211, 32)
        Me._cmbSorgente.TabIndex = 1
        '
        '_lblSorgente
        '
        Me._lblSorgente.AutoSize = True
        Me._lblSorgente.Location = New System.Drawing.Point(21, 28)
        Me._lblSorgente.Name = "_lblSorgente"
        Me._lblSorgente.Size = New System.Drawing.Size(108, 13)
        Me._lblSorgente.TabIndex = 0
        Me._lblSorgente.Text = "Sorgente per la copia"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(460, 225)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 5
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'A082_ImpostazioniTouch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(547, 267)
        Me.Controls.Add(Me._grbElimina)
        Me.Controls.Add(Me._grbDuplica)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A082_ImpostazioniTouch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbElimina.ResumeLayout(False)
        Me._grbElimina.PerformLayout()
        Me._grbDuplica.ResumeLayout(False)
        Me._grbDuplica.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _grbElimina As System.Windows.Forms.GroupBox
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _cmbDaEliminare As System.Windows.Forms.ComboBox
    Friend WithEvents _lblDaEliminare As System.Windows.Forms.Label
    Friend WithEvents _grbDuplica As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbDestinazione As System.Windows.Forms.ComboBox
    Friend WithEvents _bnDuplica As System.Windows.Forms.Button
    Friend WithEvents _lblDestinazione As System.Windows.Forms.Label
    Friend WithEvents _cmbSorgente As System.Windows.Forms.ComboBox
    Friend WithEvents _lblSorgente As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
End Class
