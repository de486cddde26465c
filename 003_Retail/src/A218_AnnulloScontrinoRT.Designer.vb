<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A218_AnnulloScontrinoRT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A218_AnnulloScontrinoRT))
        Me._txtMatricola = New System.Windows.Forms.TextBox
        Me._txtChiusuraNumero = New System.Windows.Forms.TextBox
        Me._txtNumeroDoc = New System.Windows.Forms.TextBox
        Me._dtp_DataDoc = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._btnResoFiscale = New System.Windows.Forms.Button
        Me._grbArrotondamento = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me._pict_okNumZReport = New System.Windows.Forms.PictureBox
        Me._pict_okNumDoc = New System.Windows.Forms.PictureBox
        Me._pict_okMatricola = New System.Windows.Forms.PictureBox
        Me._btnResoGestionale = New System.Windows.Forms.Button
        Me._grbArrotondamento.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pict_okNumZReport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pict_okNumDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pict_okMatricola, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtMatricola
        '
        Me._txtMatricola.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txtMatricola.Enabled = False
        Me._txtMatricola.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtMatricola.Location = New System.Drawing.Point(22, 56)
        Me._txtMatricola.Name = "_txtMatricola"
        Me._txtMatricola.Size = New System.Drawing.Size(171, 29)
        Me._txtMatricola.TabIndex = 1
        Me._txtMatricola.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtChiusuraNumero
        '
        Me._txtChiusuraNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txtChiusuraNumero.Enabled = False
        Me._txtChiusuraNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtChiusuraNumero.Location = New System.Drawing.Point(22, 163)
        Me._txtChiusuraNumero.Name = "_txtChiusuraNumero"
        Me._txtChiusuraNumero.Size = New System.Drawing.Size(171, 29)
        Me._txtChiusuraNumero.TabIndex = 5
        Me._txtChiusuraNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtNumeroDoc
        '
        Me._txtNumeroDoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txtNumeroDoc.Enabled = False
        Me._txtNumeroDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNumeroDoc.Location = New System.Drawing.Point(23, 218)
        Me._txtNumeroDoc.Name = "_txtNumeroDoc"
        Me._txtNumeroDoc.Size = New System.Drawing.Size(171, 29)
        Me._txtNumeroDoc.TabIndex = 4
        Me._txtNumeroDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_dtp_DataDoc
        '
        Me._dtp_DataDoc.Enabled = False
        Me._dtp_DataDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DataDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDoc.Location = New System.Drawing.Point(22, 111)
        Me._dtp_DataDoc.MinDate = New Date(2019, 7, 1, 0, 0, 0, 0)
        Me._dtp_DataDoc.Name = "_dtp_DataDoc"
        Me._dtp_DataDoc.Size = New System.Drawing.Size(171, 26)
        Me._dtp_DataDoc.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(18, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(196, 18)
        Me.Label2.TabIndex = 306
        Me.Label2.Text = "MATRICOLA MISURATORE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(18, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(183, 18)
        Me.Label3.TabIndex = 307
        Me.Label3.Text = "DATA DEL DOCUMENTO"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(19, 195)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(213, 18)
        Me.Label4.TabIndex = 308
        Me.Label4.Text = "NUMERO DEL DOCUMENTO"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(18, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(221, 18)
        Me.Label5.TabIndex = 309
        Me.Label5.Text = "NUMERO CHIUSURA FISCALE"
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(463, 373)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(178, 55)
        Me._btnChiudi.TabIndex = 7
        Me._btnChiudi.Text = "ESCI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnResoFiscale
        '
        Me._btnResoFiscale.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnResoFiscale.Enabled = False
        Me._btnResoFiscale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnResoFiscale.ForeColor = System.Drawing.Color.Red
        Me._btnResoFiscale.Location = New System.Drawing.Point(10, 301)
        Me._btnResoFiscale.Name = "_btnResoFiscale"
        Me._btnResoFiscale.Size = New System.Drawing.Size(178, 127)
        Me._btnResoFiscale.TabIndex = 6
        Me._btnResoFiscale.Text = "RESO FISCALE"
        Me._btnResoFiscale.UseVisualStyleBackColor = False
        '
        '_grbArrotondamento
        '
        Me._grbArrotondamento.Controls.Add(Me.PictureBox1)
        Me._grbArrotondamento.Controls.Add(Me._pict_okNumZReport)
        Me._grbArrotondamento.Controls.Add(Me._pict_okNumDoc)
        Me._grbArrotondamento.Controls.Add(Me._pict_okMatricola)
        Me._grbArrotondamento.Controls.Add(Me.Label2)
        Me._grbArrotondamento.Controls.Add(Me._txtMatricola)
        Me._grbArrotondamento.Controls.Add(Me._txtChiusuraNumero)
        Me._grbArrotondamento.Controls.Add(Me._txtNumeroDoc)
        Me._grbArrotondamento.Controls.Add(Me._dtp_DataDoc)
        Me._grbArrotondamento.Controls.Add(Me.Label3)
        Me._grbArrotondamento.Controls.Add(Me.Label4)
        Me._grbArrotondamento.Controls.Add(Me.Label5)
        Me._grbArrotondamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._grbArrotondamento.ForeColor = System.Drawing.Color.Black
        Me._grbArrotondamento.Location = New System.Drawing.Point(10, 12)
        Me._grbArrotondamento.Name = "_grbArrotondamento"
        Me._grbArrotondamento.Size = New System.Drawing.Size(631, 272)
        Me._grbArrotondamento.TabIndex = 315
        Me._grbArrotondamento.TabStop = False
        Me._grbArrotondamento.Text = "DATI OBBLIGATORI PER RESO FISCALE"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(267, 33)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(345, 217)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 313
        Me.PictureBox1.TabStop = False
        '
        '_pict_okNumZReport
        '
        Me._pict_okNumZReport.Image = CType(resources.GetObject("_pict_okNumZReport.Image"), System.Drawing.Image)
        Me._pict_okNumZReport.Location = New System.Drawing.Point(199, 163)
        Me._pict_okNumZReport.Name = "_pict_okNumZReport"
        Me._pict_okNumZReport.Size = New System.Drawing.Size(47, 29)
        Me._pict_okNumZReport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pict_okNumZReport.TabIndex = 312
        Me._pict_okNumZReport.TabStop = False
        Me._pict_okNumZReport.Visible = False
        '
        '_pict_okNumDoc
        '
        Me._pict_okNumDoc.Image = CType(resources.GetObject("_pict_okNumDoc.Image"), System.Drawing.Image)
        Me._pict_okNumDoc.Location = New System.Drawing.Point(200, 218)
        Me._pict_okNumDoc.Name = "_pict_okNumDoc"
        Me._pict_okNumDoc.Size = New System.Drawing.Size(47, 29)
        Me._pict_okNumDoc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pict_okNumDoc.TabIndex = 311
        Me._pict_okNumDoc.TabStop = False
        Me._pict_okNumDoc.Visible = False
        '
        '_pict_okMatricola
        '
        Me._pict_okMatricola.Image = CType(resources.GetObject("_pict_okMatricola.Image"), System.Drawing.Image)
        Me._pict_okMatricola.Location = New System.Drawing.Point(199, 56)
        Me._pict_okMatricola.Name = "_pict_okMatricola"
        Me._pict_okMatricola.Size = New System.Drawing.Size(47, 29)
        Me._pict_okMatricola.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pict_okMatricola.TabIndex = 310
        Me._pict_okMatricola.TabStop = False
        Me._pict_okMatricola.Visible = False
        '
        '_btnResoGestionale
        '
        Me._btnResoGestionale.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnResoGestionale.Enabled = False
        Me._btnResoGestionale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnResoGestionale.ForeColor = System.Drawing.Color.Blue
        Me._btnResoGestionale.Location = New System.Drawing.Point(463, 301)
        Me._btnResoGestionale.Name = "_btnResoGestionale"
        Me._btnResoGestionale.Size = New System.Drawing.Size(178, 55)
        Me._btnResoGestionale.TabIndex = 316
        Me._btnResoGestionale.Text = "RESO GESTIONALE"
        Me._btnResoGestionale.UseVisualStyleBackColor = False
        '
        'A218_AnnulloScontrinoRT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(653, 440)
        Me.Controls.Add(Me._btnResoGestionale)
        Me.Controls.Add(Me._grbArrotondamento)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._btnResoFiscale)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A218_AnnulloScontrinoRT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbArrotondamento.ResumeLayout(False)
        Me._grbArrotondamento.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pict_okNumZReport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pict_okNumDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pict_okMatricola, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _txtMatricola As System.Windows.Forms.TextBox
    Friend WithEvents _txtChiusuraNumero As System.Windows.Forms.TextBox
    Friend WithEvents _txtNumeroDoc As System.Windows.Forms.TextBox
    Friend WithEvents _dtp_DataDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnResoFiscale As System.Windows.Forms.Button
    Friend WithEvents _grbArrotondamento As System.Windows.Forms.GroupBox
    Friend WithEvents _pict_okNumZReport As System.Windows.Forms.PictureBox
    Friend WithEvents _pict_okNumDoc As System.Windows.Forms.PictureBox
    Friend WithEvents _pict_okMatricola As System.Windows.Forms.PictureBox
    Friend WithEvents _btnResoGestionale As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
