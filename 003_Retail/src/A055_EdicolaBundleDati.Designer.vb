<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A055_EdicolaBundleDati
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
        Me._lblDescDurata = New System.Windows.Forms.Label
        Me._lblDescGiorni = New System.Windows.Forms.Label
        Me._btnMeno = New System.Windows.Forms.Button
        Me._btnPiu = New System.Windows.Forms.Button
        Me._lblFinoAl = New System.Windows.Forms.Label
        Me._lblPerGiorni = New System.Windows.Forms.Label
        Me._lblPermanente = New System.Windows.Forms.Label
        Me._dtpDataFine = New System.Windows.Forms.DateTimePicker
        Me._txtGiorni = New System.Windows.Forms.TextBox
        Me._lblDom = New System.Windows.Forms.Label
        Me._lblSab = New System.Windows.Forms.Label
        Me._lblVen = New System.Windows.Forms.Label
        Me._lblGio = New System.Windows.Forms.Label
        Me._lblMer = New System.Windows.Forms.Label
        Me._lblMar = New System.Windows.Forms.Label
        Me._lblLun = New System.Windows.Forms.Label
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_lblDescDurata
        '
        Me._lblDescDurata.AutoSize = True
        Me._lblDescDurata.ForeColor = System.Drawing.Color.White
        Me._lblDescDurata.Location = New System.Drawing.Point(12, 106)
        Me._lblDescDurata.Name = "_lblDescDurata"
        Me._lblDescDurata.Size = New System.Drawing.Size(97, 13)
        Me._lblDescDurata.TabIndex = 108
        Me._lblDescDurata.Text = "Durata del boundle"
        '
        '_lblDescGiorni
        '
        Me._lblDescGiorni.AutoSize = True
        Me._lblDescGiorni.ForeColor = System.Drawing.Color.White
        Me._lblDescGiorni.Location = New System.Drawing.Point(12, 21)
        Me._lblDescGiorni.Name = "_lblDescGiorni"
        Me._lblDescGiorni.Size = New System.Drawing.Size(165, 13)
        Me._lblDescGiorni.TabIndex = 107
        Me._lblDescGiorni.Text = "Giorni in cui il bundle è disponibile"
        '
        '_btnMeno
        '
        Me._btnMeno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnMeno.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMeno.ForeColor = System.Drawing.Color.White
        Me._btnMeno.Location = New System.Drawing.Point(150, 179)
        Me._btnMeno.Name = "_btnMeno"
        Me._btnMeno.Size = New System.Drawing.Size(40, 29)
        Me._btnMeno.TabIndex = 106
        Me._btnMeno.Text = "-"
        Me._btnMeno.UseVisualStyleBackColor = False
        '
        '_btnPiu
        '
        Me._btnPiu.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnPiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPiu.ForeColor = System.Drawing.Color.White
        Me._btnPiu.Location = New System.Drawing.Point(288, 179)
        Me._btnPiu.Name = "_btnPiu"
        Me._btnPiu.Size = New System.Drawing.Size(40, 28)
        Me._btnPiu.TabIndex = 105
        Me._btnPiu.Text = "+"
        Me._btnPiu.UseVisualStyleBackColor = False
        '
        '_lblFinoAl
        '
        Me._lblFinoAl.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblFinoAl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblFinoAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFinoAl.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFinoAl.Location = New System.Drawing.Point(12, 216)
        Me._lblFinoAl.Name = "_lblFinoAl"
        Me._lblFinoAl.Size = New System.Drawing.Size(132, 40)
        Me._lblFinoAl.TabIndex = 104
        Me._lblFinoAl.Text = "Fino al"
        Me._lblFinoAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblPerGiorni
        '
        Me._lblPerGiorni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblPerGiorni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPerGiorni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPerGiorni.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPerGiorni.Location = New System.Drawing.Point(12, 172)
        Me._lblPerGiorni.Name = "_lblPerGiorni"
        Me._lblPerGiorni.Size = New System.Drawing.Size(132, 40)
        Me._lblPerGiorni.TabIndex = 103
        Me._lblPerGiorni.Text = "Per giorni"
        Me._lblPerGiorni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblPermanente
        '
        Me._lblPermanente.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblPermanente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPermanente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPermanente.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblPermanente.Location = New System.Drawing.Point(12, 128)
        Me._lblPermanente.Name = "_lblPermanente"
        Me._lblPermanente.Size = New System.Drawing.Size(132, 40)
        Me._lblPermanente.TabIndex = 102
        Me._lblPermanente.Text = "Permanente"
        Me._lblPermanente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_dtpDataFine
        '
        Me._dtpDataFine.Location = New System.Drawing.Point(150, 227)
        Me._dtpDataFine.Name = "_dtpDataFine"
        Me._dtpDataFine.Size = New System.Drawing.Size(178, 20)
        Me._dtpDataFine.TabIndex = 101
        '
        '_txtGiorni
        '
        Me._txtGiorni.Location = New System.Drawing.Point(196, 184)
        Me._txtGiorni.Name = "_txtGiorni"
        Me._txtGiorni.Size = New System.Drawing.Size(86, 20)
        Me._txtGiorni.TabIndex = 100
        Me._txtGiorni.Text = "1"
        Me._txtGiorni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblDom
        '
        Me._lblDom.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDom.ForeColor = System.Drawing.Color.Red
        Me._lblDom.Location = New System.Drawing.Point(288, 41)
        Me._lblDom.Name = "_lblDom"
        Me._lblDom.Size = New System.Drawing.Size(40, 40)
        Me._lblDom.TabIndex = 99
        Me._lblDom.Text = "Dom"
        Me._lblDom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblSab
        '
        Me._lblSab.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblSab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSab.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblSab.Location = New System.Drawing.Point(242, 41)
        Me._lblSab.Name = "_lblSab"
        Me._lblSab.Size = New System.Drawing.Size(40, 40)
        Me._lblSab.TabIndex = 98
        Me._lblSab.Text = "Sab"
        Me._lblSab.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblVen
        '
        Me._lblVen.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblVen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblVen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblVen.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblVen.Location = New System.Drawing.Point(196, 41)
        Me._lblVen.Name = "_lblVen"
        Me._lblVen.Size = New System.Drawing.Size(40, 40)
        Me._lblVen.TabIndex = 97
        Me._lblVen.Text = "Ven"
        Me._lblVen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblGio
        '
        Me._lblGio.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblGio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGio.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblGio.Location = New System.Drawing.Point(150, 41)
        Me._lblGio.Name = "_lblGio"
        Me._lblGio.Size = New System.Drawing.Size(40, 40)
        Me._lblGio.TabIndex = 96
        Me._lblGio.Text = "Gio"
        Me._lblGio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblMer
        '
        Me._lblMer.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblMer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblMer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMer.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblMer.Location = New System.Drawing.Point(104, 41)
        Me._lblMer.Name = "_lblMer"
        Me._lblMer.Size = New System.Drawing.Size(40, 40)
        Me._lblMer.TabIndex = 95
        Me._lblMer.Text = "Mer"
        Me._lblMer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblMar
        '
        Me._lblMar.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblMar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblMar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMar.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblMar.Location = New System.Drawing.Point(58, 41)
        Me._lblMar.Name = "_lblMar"
        Me._lblMar.Size = New System.Drawing.Size(40, 40)
        Me._lblMar.TabIndex = 94
        Me._lblMar.Text = "Mar"
        Me._lblMar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblLun
        '
        Me._lblLun.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblLun.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLun.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLun.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLun.Location = New System.Drawing.Point(12, 41)
        Me._lblLun.Name = "_lblLun"
        Me._lblLun.Size = New System.Drawing.Size(40, 40)
        Me._lblLun.TabIndex = 93
        Me._lblLun.Text = "Lun"
        Me._lblLun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 287)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 92
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(256, 287)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 91
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'A055_EdicolaBundleDati
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(343, 333)
        Me.Controls.Add(Me._lblDescDurata)
        Me.Controls.Add(Me._lblDescGiorni)
        Me.Controls.Add(Me._btnMeno)
        Me.Controls.Add(Me._btnPiu)
        Me.Controls.Add(Me._lblFinoAl)
        Me.Controls.Add(Me._lblPerGiorni)
        Me.Controls.Add(Me._lblPermanente)
        Me.Controls.Add(Me._dtpDataFine)
        Me.Controls.Add(Me._txtGiorni)
        Me.Controls.Add(Me._lblDom)
        Me.Controls.Add(Me._lblSab)
        Me.Controls.Add(Me._lblVen)
        Me.Controls.Add(Me._lblGio)
        Me.Controls.Add(Me._lblMer)
        Me.Controls.Add(Me._lblMar)
        Me.Controls.Add(Me._lblLun)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A055_EdicolaBundleDati"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblDescDurata As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiorni As System.Windows.Forms.Label
    Friend WithEvents _btnMeno As System.Windows.Forms.Button
    Friend WithEvents _btnPiu As System.Windows.Forms.Button
    Friend WithEvents _lblFinoAl As System.Windows.Forms.Label
    Friend WithEvents _lblPerGiorni As System.Windows.Forms.Label
    Friend WithEvents _lblPermanente As System.Windows.Forms.Label
    Friend WithEvents _dtpDataFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _txtGiorni As System.Windows.Forms.TextBox
    Friend WithEvents _lblDom As System.Windows.Forms.Label
    Friend WithEvents _lblSab As System.Windows.Forms.Label
    Friend WithEvents _lblVen As System.Windows.Forms.Label
    Friend WithEvents _lblGio As System.Windows.Forms.Label
    Friend WithEvents _lblMer As System.Windows.Forms.Label
    Friend WithEvents _lblMar As System.Windows.Forms.Label
    Friend WithEvents _lblLun As System.Windows.Forms.Label
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
End Class
