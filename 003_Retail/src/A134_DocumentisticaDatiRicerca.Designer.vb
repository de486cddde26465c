<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A134_DocumentisticaDatiRicerca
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
        Me._chkTutteAziende = New System.Windows.Forms.CheckBox()
        Me._lblDataFine = New System.Windows.Forms.Label()
        Me._dtpDataFine = New System.Windows.Forms.DateTimePicker()
        Me._lblDataInizio = New System.Windows.Forms.Label()
        Me._dtpDataInizio = New System.Windows.Forms.DateTimePicker()
        Me._cmbAzienda = New System.Windows.Forms.ComboBox()
        Me._bnConfirm = New System.Windows.Forms.Button()
        Me._lblAzienda = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_chkTutteAziende
        '
        Me._chkTutteAziende.AutoSize = True
        Me._chkTutteAziende.Location = New System.Drawing.Point(258, 43)
        Me._chkTutteAziende.Name = "_chkTutteAziende"
        Me._chkTutteAziende.Size = New System.Drawing.Size(51, 17)
        Me._chkTutteAziende.TabIndex = 10
        Me._chkTutteAziende.Text = "Tutte"
        Me._chkTutteAziende.UseVisualStyleBackColor = True
        '
        '_lblDataFine
        '
        Me._lblDataFine.Location = New System.Drawing.Point(12, 116)
        Me._lblDataFine.Name = "_lblDataFine"
        Me._lblDataFine.Size = New System.Drawing.Size(94, 13)
        Me._lblDataFine.TabIndex = 13
        Me._lblDataFine.Text = "Data fine"
        '
        '_dtpDataFine
        '
        Me._dtpDataFine.Location = New System.Drawing.Point(13, 136)
        Me._dtpDataFine.Name = "_dtpDataFine"
        Me._dtpDataFine.Size = New System.Drawing.Size(216, 20)
        Me._dtpDataFine.TabIndex = 14
        '
        '_lblDataInizio
        '
        Me._lblDataInizio.Location = New System.Drawing.Point(12, 68)
        Me._lblDataInizio.Name = "_lblDataInizio"
        Me._lblDataInizio.Size = New System.Drawing.Size(94, 13)
        Me._lblDataInizio.TabIndex = 11
        Me._lblDataInizio.Text = "Data inizio"
        '
        '_dtpDataInizio
        '
        Me._dtpDataInizio.Location = New System.Drawing.Point(13, 88)
        Me._dtpDataInizio.Name = "_dtpDataInizio"
        Me._dtpDataInizio.Size = New System.Drawing.Size(216, 20)
        Me._dtpDataInizio.TabIndex = 12
        '
        '_cmbAzienda
        '
        Me._cmbAzienda.FormattingEnabled = True
        Me._cmbAzienda.Location = New System.Drawing.Point(12, 39)
        Me._cmbAzienda.Name = "_cmbAzienda"
        Me._cmbAzienda.Size = New System.Drawing.Size(217, 21)
        Me._cmbAzienda.TabIndex = 9
        '
        '_bnConfirm
        '
        Me._bnConfirm.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConfirm.ForeColor = System.Drawing.Color.White
        Me._bnConfirm.Location = New System.Drawing.Point(235, 186)
        Me._bnConfirm.Name = "_bnConfirm"
        Me._bnConfirm.Size = New System.Drawing.Size(74, 32)
        Me._bnConfirm.TabIndex = 15
        Me._bnConfirm.Text = "Conferma"
        Me._bnConfirm.UseVisualStyleBackColor = False
        '
        '_lblAzienda
        '
        Me._lblAzienda.Location = New System.Drawing.Point(12, 22)
        Me._lblAzienda.Name = "_lblAzienda"
        Me._lblAzienda.Size = New System.Drawing.Size(94, 13)
        Me._lblAzienda.TabIndex = 8
        Me._lblAzienda.Text = "Azienda"
        '
        'A134_DocumentisticaDatiRicerca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(324, 229)
        Me.Controls.Add(Me._chkTutteAziende)
        Me.Controls.Add(Me._lblDataFine)
        Me.Controls.Add(Me._dtpDataFine)
        Me.Controls.Add(Me._lblDataInizio)
        Me.Controls.Add(Me._dtpDataInizio)
        Me.Controls.Add(Me._cmbAzienda)
        Me.Controls.Add(Me._bnConfirm)
        Me.Controls.Add(Me._lblAzienda)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A134_DocumentisticaDatiRicerca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _chkTutteAziende As System.Windows.Forms.CheckBox
    Friend WithEvents _lblDataFine As System.Windows.Forms.Label
    Friend WithEvents _dtpDataFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblDataInizio As System.Windows.Forms.Label
    Friend WithEvents _dtpDataInizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents _cmbAzienda As System.Windows.Forms.ComboBox
    Friend WithEvents _bnConfirm As System.Windows.Forms.Button
    Friend WithEvents _lblAzienda As System.Windows.Forms.Label
End Class
