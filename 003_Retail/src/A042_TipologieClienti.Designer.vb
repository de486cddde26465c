<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A042_TipologieClienti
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
        Me._bnComprimi = New System.Windows.Forms.Button()
        Me._bnEspandi = New System.Windows.Forms.Button()
        Me._lblNomeNodo = New System.Windows.Forms.Label()
        Me._lblPathNodo = New System.Windows.Forms.Label()
        Me._lblPercorsoNodo = New System.Windows.Forms.Label()
        Me._txtNomeNodo = New System.Windows.Forms.TextBox()
        Me._tvcTC = New System.Windows.Forms.TreeView()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnAggiorna = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._chkConsentiVariazione = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        '_bnComprimi
        '
        Me._bnComprimi.BackColor = System.Drawing.Color.Red
        Me._bnComprimi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bnComprimi.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnComprimi.Location = New System.Drawing.Point(666, 97)
        Me._bnComprimi.Name = "_bnComprimi"
        Me._bnComprimi.Size = New System.Drawing.Size(35, 35)
        Me._bnComprimi.TabIndex = 7
        Me._bnComprimi.Text = "-"
        Me._bnComprimi.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me._bnComprimi.UseVisualStyleBackColor = False
        '
        '_bnEspandi
        '
        Me._bnEspandi.BackColor = System.Drawing.Color.Red
        Me._bnEspandi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._bnEspandi.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEspandi.Location = New System.Drawing.Point(625, 97)
        Me._bnEspandi.Name = "_bnEspandi"
        Me._bnEspandi.Size = New System.Drawing.Size(35, 35)
        Me._bnEspandi.TabIndex = 6
        Me._bnEspandi.Text = "+"
        Me._bnEspandi.UseVisualStyleBackColor = False
        '
        '_lblNomeNodo
        '
        Me._lblNomeNodo.AutoSize = True
        Me._lblNomeNodo.Location = New System.Drawing.Point(22, 49)
        Me._lblNomeNodo.Name = "_lblNomeNodo"
        Me._lblNomeNodo.Size = New System.Drawing.Size(35, 13)
        Me._lblNomeNodo.TabIndex = 2
        Me._lblNomeNodo.Text = "Nome"
        '
        '_lblPathNodo
        '
        Me._lblPathNodo.AutoSize = True
        Me._lblPathNodo.Location = New System.Drawing.Point(22, 19)
        Me._lblPathNodo.Name = "_lblPathNodo"
        Me._lblPathNodo.Size = New System.Drawing.Size(49, 13)
        Me._lblPathNodo.TabIndex = 0
        Me._lblPathNodo.Text = "Percorso"
        '
        '_lblPercorsoNodo
        '
        Me._lblPercorsoNodo.BackColor = System.Drawing.Color.White
        Me._lblPercorsoNodo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPercorsoNodo.ForeColor = System.Drawing.Color.Black
        Me._lblPercorsoNodo.Location = New System.Drawing.Point(122, 18)
        Me._lblPercorsoNodo.Name = "_lblPercorsoNodo"
        Me._lblPercorsoNodo.Size = New System.Drawing.Size(597, 20)
        Me._lblPercorsoNodo.TabIndex = 1
        '
        '_txtNomeNodo
        '
        Me._txtNomeNodo.ForeColor = System.Drawing.Color.Black
        Me._txtNomeNodo.Location = New System.Drawing.Point(122, 46)
        Me._txtNomeNodo.Name = "_txtNomeNodo"
        Me._txtNomeNodo.Size = New System.Drawing.Size(169, 20)
        Me._txtNomeNodo.TabIndex = 3
        '
        '_tvcTC
        '
        Me._tvcTC.BackColor = System.Drawing.Color.LightGray
        Me._tvcTC.Location = New System.Drawing.Point(11, 83)
        Me._tvcTC.Name = "_tvcTC"
        Me._tvcTC.Size = New System.Drawing.Size(708, 354)
        Me._tvcTC.TabIndex = 5
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(647, 453)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 11
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnAggiorna
        '
        Me._bnAggiorna.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAggiorna.ForeColor = System.Drawing.Color.White
        Me._bnAggiorna.Location = New System.Drawing.Point(89, 453)
        Me._bnAggiorna.Name = "_bnAggiorna"
        Me._bnAggiorna.Size = New System.Drawing.Size(72, 32)
        Me._bnAggiorna.TabIndex = 9
        Me._bnAggiorna.Text = "Aggiorna"
        Me._bnAggiorna.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(167, 453)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 10
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(11, 453)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 8
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_chkConsentiVariazione
        '
        Me._chkConsentiVariazione.Location = New System.Drawing.Point(549, 48)
        Me._chkConsentiVariazione.Name = "_chkConsentiVariazione"
        Me._chkConsentiVariazione.Size = New System.Drawing.Size(156, 24)
        Me._chkConsentiVariazione.TabIndex = 4
        Me._chkConsentiVariazione.Text = "Consenti variazione"
        Me._chkConsentiVariazione.UseVisualStyleBackColor = True
        '
        'A042_TipologieClienti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(732, 502)
        Me.Controls.Add(Me._chkConsentiVariazione)
        Me.Controls.Add(Me._bnComprimi)
        Me.Controls.Add(Me._bnEspandi)
        Me.Controls.Add(Me._lblNomeNodo)
        Me.Controls.Add(Me._lblPathNodo)
        Me.Controls.Add(Me._lblPercorsoNodo)
        Me.Controls.Add(Me._txtNomeNodo)
        Me.Controls.Add(Me._tvcTC)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnAggiorna)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A042_TipologieClienti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnComprimi As System.Windows.Forms.Button
    Friend WithEvents _bnEspandi As System.Windows.Forms.Button
    Friend WithEvents _lblNomeNodo As System.Windows.Forms.Label
    Friend WithEvents _lblPathNodo As System.Windows.Forms.Label
    Friend WithEvents _lblPercorsoNodo As System.Windows.Forms.Label
    Friend WithEvents _txtNomeNodo As System.Windows.Forms.TextBox
    Friend WithEvents _tvcTC As System.Windows.Forms.TreeView
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnAggiorna As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _chkConsentiVariazione As System.Windows.Forms.CheckBox
End Class
