<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B018_SelezioneBuoniPastoEmittenti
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
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._gbPagamenti = New System.Windows.Forms.GroupBox
        Me._cmbPagamenti = New System.Windows.Forms.ComboBox
        Me._lblTipologie = New System.Windows.Forms.Label
        Me._gbDatiBanca = New System.Windows.Forms.GroupBox
        Me._txtIBan = New System.Windows.Forms.TextBox
        Me._lblIBan = New System.Windows.Forms.Label
        Me._txtBanca = New System.Windows.Forms.TextBox
        Me._lblBanca = New System.Windows.Forms.Label
        Me._gbRecapiti = New System.Windows.Forms.GroupBox
        Me._cmbComune = New System.Windows.Forms.ComboBox
        Me._lblComune = New System.Windows.Forms.Label
        Me._gbPagamenti.SuspendLayout()
        Me._gbDatiBanca.SuspendLayout()
        Me._gbRecapiti.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 267)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 83
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(449, 267)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 84
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_gbPagamenti
        '
        Me._gbPagamenti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbPagamenti.Controls.Add(Me._cmbPagamenti)
        Me._gbPagamenti.Controls.Add(Me._lblTipologie)
        Me._gbPagamenti.ForeColor = System.Drawing.Color.White
        Me._gbPagamenti.Location = New System.Drawing.Point(289, 12)
        Me._gbPagamenti.Name = "_gbPagamenti"
        Me._gbPagamenti.Size = New System.Drawing.Size(232, 73)
        Me._gbPagamenti.TabIndex = 82
        Me._gbPagamenti.TabStop = False
        Me._gbPagamenti.Text = "Descrizione Pagamenti"
        '
        '_cmbPagamenti
        '
        Me._cmbPagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbPagamenti.FormattingEnabled = True
        Me._cmbPagamenti.Location = New System.Drawing.Point(12, 34)
        Me._cmbPagamenti.Name = "_cmbPagamenti"
        Me._cmbPagamenti.Size = New System.Drawing.Size(198, 21)
        Me._cmbPagamenti.TabIndex = 36
        '
        '_lblTipologie
        '
        Me._lblTipologie.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblTipologie.ForeColor = System.Drawing.Color.White
        Me._lblTipologie.Location = New System.Drawing.Point(10, 17)
        Me._lblTipologie.Name = "_lblTipologie"
        Me._lblTipologie.Size = New System.Drawing.Size(100, 20)
        Me._lblTipologie.TabIndex = 35
        Me._lblTipologie.Text = "Tipologie"
        '
        '_gbDatiBanca
        '
        Me._gbDatiBanca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbDatiBanca.Controls.Add(Me._txtIBan)
        Me._gbDatiBanca.Controls.Add(Me._lblIBan)
        Me._gbDatiBanca.Controls.Add(Me._txtBanca)
        Me._gbDatiBanca.Controls.Add(Me._lblBanca)
        Me._gbDatiBanca.ForeColor = System.Drawing.Color.White
        Me._gbDatiBanca.Location = New System.Drawing.Point(12, 91)
        Me._gbDatiBanca.Name = "_gbDatiBanca"
        Me._gbDatiBanca.Size = New System.Drawing.Size(509, 162)
        Me._gbDatiBanca.TabIndex = 81
        Me._gbDatiBanca.TabStop = False
        Me._gbDatiBanca.Text = "Dati Bancari"
        '
        '_txtIBan
        '
        Me._txtIBan.ForeColor = System.Drawing.Color.Black
        Me._txtIBan.Location = New System.Drawing.Point(62, 27)
        Me._txtIBan.MaxLength = 27
        Me._txtIBan.Name = "_txtIBan"
        Me._txtIBan.Size = New System.Drawing.Size(427, 20)
        Me._txtIBan.TabIndex = 48
        '
        '_lblIBan
        '
        Me._lblIBan.ForeColor = System.Drawing.Color.White
        Me._lblIBan.Location = New System.Drawing.Point(10, 30)
        Me._lblIBan.Name = "_lblIBan"
        Me._lblIBan.Size = New System.Drawing.Size(46, 20)
        Me._lblIBan.TabIndex = 47
        Me._lblIBan.Text = "IBan"
        '
        '_txtBanca
        '
        Me._txtBanca.BackColor = System.Drawing.Color.White
        Me._txtBanca.ForeColor = System.Drawing.Color.Black
        Me._txtBanca.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._txtBanca.Location = New System.Drawing.Point(62, 54)
        Me._txtBanca.MaxLength = 400
        Me._txtBanca.Multiline = True
        Me._txtBanca.Name = "_txtBanca"
        Me._txtBanca.Size = New System.Drawing.Size(427, 92)
        Me._txtBanca.TabIndex = 46
        '
        '_lblBanca
        '
        Me._lblBanca.ForeColor = System.Drawing.Color.White
        Me._lblBanca.Location = New System.Drawing.Point(10, 57)
        Me._lblBanca.Name = "_lblBanca"
        Me._lblBanca.Size = New System.Drawing.Size(46, 20)
        Me._lblBanca.TabIndex = 45
        Me._lblBanca.Text = "Banca"
        '
        '_gbRecapiti
        '
        Me._gbRecapiti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbRecapiti.Controls.Add(Me._cmbComune)
        Me._gbRecapiti.Controls.Add(Me._lblComune)
        Me._gbRecapiti.ForeColor = System.Drawing.Color.White
        Me._gbRecapiti.Location = New System.Drawing.Point(12, 12)
        Me._gbRecapiti.Name = "_gbRecapiti"
        Me._gbRecapiti.Size = New System.Drawing.Size(271, 73)
        Me._gbRecapiti.TabIndex = 80
        Me._gbRecapiti.TabStop = False
        Me._gbRecapiti.Text = "Recapito "
        '
        '_cmbComune
        '
        Me._cmbComune.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbComune.FormattingEnabled = True
        Me._cmbComune.Location = New System.Drawing.Point(12, 34)
        Me._cmbComune.Name = "_cmbComune"
        Me._cmbComune.Size = New System.Drawing.Size(240, 21)
        Me._cmbComune.TabIndex = 3
        '
        '_lblComune
        '
        Me._lblComune.Location = New System.Drawing.Point(10, 17)
        Me._lblComune.Name = "_lblComune"
        Me._lblComune.Size = New System.Drawing.Size(100, 23)
        Me._lblComune.TabIndex = 2
        Me._lblComune.Text = "Comune"
        '
        'B018_SelezioneBuoniPastoEmittenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(534, 311)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._gbPagamenti)
        Me.Controls.Add(Me._gbDatiBanca)
        Me.Controls.Add(Me._gbRecapiti)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B018_SelezioneBuoniPastoEmittenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbPagamenti.ResumeLayout(False)
        Me._gbDatiBanca.ResumeLayout(False)
        Me._gbDatiBanca.PerformLayout()
        Me._gbRecapiti.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _gbPagamenti As GroupBox
    Friend WithEvents _cmbPagamenti As ComboBox
    Friend WithEvents _lblTipologie As Label
    Friend WithEvents _gbDatiBanca As GroupBox
    Friend WithEvents _gbRecapiti As GroupBox
    Friend WithEvents _cmbComune As ComboBox
    Friend WithEvents _lblComune As Label
    Friend WithEvents _txtIBan As TextBox
    Friend WithEvents _lblIBan As Label
    Friend WithEvents _txtBanca As TextBox
    Friend WithEvents _lblBanca As Label
End Class
