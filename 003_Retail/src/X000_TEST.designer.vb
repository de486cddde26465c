<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class X000_TEST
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._lblTitolo = New System.Windows.Forms.Label
        Me._lblDENOMINAZIONE = New System.Windows.Forms.Label
        Me._lblCODICE = New System.Windows.Forms.Label
        Me._lblTEST = New System.Windows.Forms.Label
        Me._txtRicerca = New System.Windows.Forms.TextBox
        Me._dgvResult = New System.Windows.Forms.DataGridView
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._btnTest_002 = New System.Windows.Forms.Button
        Me._btnTest_001 = New System.Windows.Forms.Button
        Me._txtPathComuni = New System.Windows.Forms.TextBox
        Me._txtPathBanche = New System.Windows.Forms.TextBox
        Me._txtPathAgenzie = New System.Windows.Forms.TextBox
        Me._btnLybroGetProdotto = New System.Windows.Forms.Button
        Me._txtISBN = New System.Windows.Forms.TextBox
        Me._btnLybroLeggiContoAperto = New System.Windows.Forms.Button
        Me._btnLybroAnnullaVendita = New System.Windows.Forms.Button
        Me._txtCodiceCliente = New System.Windows.Forms.TextBox
        Me._btnLybroSetup = New System.Windows.Forms.Button
        Me._btnTEST = New System.Windows.Forms.Button
        Me._rtbOUTPUT = New System.Windows.Forms.RichTextBox
        CType(Me._dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblTitolo
        '
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(844, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "UTILITIES"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDENOMINAZIONE
        '
        Me._lblDENOMINAZIONE.BackColor = System.Drawing.Color.Gold
        Me._lblDENOMINAZIONE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDENOMINAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDENOMINAZIONE.Location = New System.Drawing.Point(310, 9)
        Me._lblDENOMINAZIONE.Name = "_lblDENOMINAZIONE"
        Me._lblDENOMINAZIONE.Size = New System.Drawing.Size(307, 23)
        Me._lblDENOMINAZIONE.TabIndex = 3
        Me._lblDENOMINAZIONE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblDENOMINAZIONE.Visible = False
        '
        '_lblCODICE
        '
        Me._lblCODICE.BackColor = System.Drawing.Color.Salmon
        Me._lblCODICE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCODICE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCODICE.Location = New System.Drawing.Point(135, 9)
        Me._lblCODICE.Name = "_lblCODICE"
        Me._lblCODICE.Size = New System.Drawing.Size(169, 23)
        Me._lblCODICE.TabIndex = 2
        Me._lblCODICE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblCODICE.Visible = False
        '
        '_lblTEST
        '
        Me._lblTEST.BackColor = System.Drawing.Color.YellowGreen
        Me._lblTEST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTEST.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTEST.Location = New System.Drawing.Point(14, 480)
        Me._lblTEST.Name = "_lblTEST"
        Me._lblTEST.Size = New System.Drawing.Size(745, 37)
        Me._lblTEST.TabIndex = 1
        Me._lblTEST.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtRicerca
        '
        Me._txtRicerca.BackColor = System.Drawing.Color.White
        Me._txtRicerca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtRicerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRicerca.ForeColor = System.Drawing.Color.Black
        Me._txtRicerca.Location = New System.Drawing.Point(310, 35)
        Me._txtRicerca.Name = "_txtRicerca"
        Me._txtRicerca.Size = New System.Drawing.Size(307, 22)
        Me._txtRicerca.TabIndex = 5
        Me._txtRicerca.Visible = False
        '
        '_dgvResult
        '
        Me._dgvResult.AllowUserToAddRows = False
        Me._dgvResult.AllowUserToDeleteRows = False
        Me._dgvResult.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvResult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvResult.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgvResult.Location = New System.Drawing.Point(623, 9)
        Me._dgvResult.MultiSelect = False
        Me._dgvResult.Name = "_dgvResult"
        Me._dgvResult.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvResult.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgvResult.RowTemplate.Height = 40
        Me._dgvResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvResult.Size = New System.Drawing.Size(149, 45)
        Me._dgvResult.TabIndex = 6
        Me._dgvResult.Visible = False
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(776, 480)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 8
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnTest_002
        '
        Me._btnTest_002.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnTest_002.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnTest_002.ForeColor = System.Drawing.Color.Blue
        Me._btnTest_002.Location = New System.Drawing.Point(13, 105)
        Me._btnTest_002.Name = "_btnTest_002"
        Me._btnTest_002.Size = New System.Drawing.Size(274, 40)
        Me._btnTest_002.TabIndex = 7
        Me._btnTest_002.Text = "IMPORTA FILE ABI CAB"
        Me._btnTest_002.UseVisualStyleBackColor = False
        '
        '_btnTest_001
        '
        Me._btnTest_001.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnTest_001.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnTest_001.ForeColor = System.Drawing.Color.Blue
        Me._btnTest_001.Location = New System.Drawing.Point(13, 59)
        Me._btnTest_001.Name = "_btnTest_001"
        Me._btnTest_001.Size = New System.Drawing.Size(274, 40)
        Me._btnTest_001.TabIndex = 9
        Me._btnTest_001.Text = "IMPORTA FILE COMUNI"
        Me._btnTest_001.UseVisualStyleBackColor = False
        '
        '_txtPathComuni
        '
        Me._txtPathComuni.BackColor = System.Drawing.Color.White
        Me._txtPathComuni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtPathComuni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPathComuni.ForeColor = System.Drawing.Color.Black
        Me._txtPathComuni.Location = New System.Drawing.Point(295, 69)
        Me._txtPathComuni.Name = "_txtPathComuni"
        Me._txtPathComuni.Size = New System.Drawing.Size(562, 22)
        Me._txtPathComuni.TabIndex = 10
        Me._txtPathComuni.Text = "C:\listacomuni.txt"
        '
        '_txtPathBanche
        '
        Me._txtPathBanche.BackColor = System.Drawing.Color.White
        Me._txtPathBanche.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtPathBanche.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPathBanche.ForeColor = System.Drawing.Color.Black
        Me._txtPathBanche.Location = New System.Drawing.Point(295, 115)
        Me._txtPathBanche.Name = "_txtPathBanche"
        Me._txtPathBanche.Size = New System.Drawing.Size(562, 22)
        Me._txtPathBanche.TabIndex = 11
        Me._txtPathBanche.Text = "C:\COD_ABI.TXT"
        '
        '_txtPathAgenzie
        '
        Me._txtPathAgenzie.BackColor = System.Drawing.Color.White
        Me._txtPathAgenzie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtPathAgenzie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPathAgenzie.ForeColor = System.Drawing.Color.Black
        Me._txtPathAgenzie.Location = New System.Drawing.Point(295, 143)
        Me._txtPathAgenzie.Name = "_txtPathAgenzie"
        Me._txtPathAgenzie.Size = New System.Drawing.Size(562, 22)
        Me._txtPathAgenzie.TabIndex = 12
        Me._txtPathAgenzie.Text = "C:\COD_CAB.TXT"
        '
        '_btnLybroGetProdotto
        '
        Me._btnLybroGetProdotto.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnLybroGetProdotto.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnLybroGetProdotto.ForeColor = System.Drawing.Color.Blue
        Me._btnLybroGetProdotto.Location = New System.Drawing.Point(171, 182)
        Me._btnLybroGetProdotto.Name = "_btnLybroGetProdotto"
        Me._btnLybroGetProdotto.Size = New System.Drawing.Size(152, 40)
        Me._btnLybroGetProdotto.TabIndex = 13
        Me._btnLybroGetProdotto.Text = "LYBRO GET PRODOTTO"
        Me._btnLybroGetProdotto.UseVisualStyleBackColor = False
        '
        '_txtISBN
        '
        Me._txtISBN.BackColor = System.Drawing.Color.White
        Me._txtISBN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtISBN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtISBN.ForeColor = System.Drawing.Color.Black
        Me._txtISBN.Location = New System.Drawing.Point(329, 192)
        Me._txtISBN.Name = "_txtISBN"
        Me._txtISBN.Size = New System.Drawing.Size(528, 22)
        Me._txtISBN.TabIndex = 15
        Me._txtISBN.Text = "9788841908327"
        '
        '_btnLybroLeggiContoAperto
        '
        Me._btnLybroLeggiContoAperto.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnLybroLeggiContoAperto.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnLybroLeggiContoAperto.ForeColor = System.Drawing.Color.Blue
        Me._btnLybroLeggiContoAperto.Location = New System.Drawing.Point(14, 228)
        Me._btnLybroLeggiContoAperto.Name = "_btnLybroLeggiContoAperto"
        Me._btnLybroLeggiContoAperto.Size = New System.Drawing.Size(151, 40)
        Me._btnLybroLeggiContoAperto.TabIndex = 17
        Me._btnLybroLeggiContoAperto.Text = "LYBRO LEGGI CONTO APERTO"
        Me._btnLybroLeggiContoAperto.UseVisualStyleBackColor = False
        '
        '_btnLybroAnnullaVendita
        '
        Me._btnLybroAnnullaVendita.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnLybroAnnullaVendita.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnLybroAnnullaVendita.ForeColor = System.Drawing.Color.Blue
        Me._btnLybroAnnullaVendita.Location = New System.Drawing.Point(171, 228)
        Me._btnLybroAnnullaVendita.Name = "_btnLybroAnnullaVendita"
        Me._btnLybroAnnullaVendita.Size = New System.Drawing.Size(149, 40)
        Me._btnLybroAnnullaVendita.TabIndex = 18
        Me._btnLybroAnnullaVendita.Text = "LYBRO ANNULLA VENDITA"
        Me._btnLybroAnnullaVendita.UseVisualStyleBackColor = False
        '
        '_txtCodiceCliente
        '
        Me._txtCodiceCliente.BackColor = System.Drawing.Color.White
        Me._txtCodiceCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtCodiceCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodiceCliente.ForeColor = System.Drawing.Color.Black
        Me._txtCodiceCliente.Location = New System.Drawing.Point(329, 238)
        Me._txtCodiceCliente.Name = "_txtCodiceCliente"
        Me._txtCodiceCliente.Size = New System.Drawing.Size(528, 22)
        Me._txtCodiceCliente.TabIndex = 19
        Me._txtCodiceCliente.Text = "3"
        '
        '_btnLybroSetup
        '
        Me._btnLybroSetup.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnLybroSetup.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnLybroSetup.ForeColor = System.Drawing.Color.Blue
        Me._btnLybroSetup.Location = New System.Drawing.Point(13, 182)
        Me._btnLybroSetup.Name = "_btnLybroSetup"
        Me._btnLybroSetup.Size = New System.Drawing.Size(152, 40)
        Me._btnLybroSetup.TabIndex = 20
        Me._btnLybroSetup.Text = "LYBRO SETUP"
        Me._btnLybroSetup.UseVisualStyleBackColor = False
        '
        '_btnTEST
        '
        Me._btnTEST.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnTEST.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnTEST.ForeColor = System.Drawing.Color.Blue
        Me._btnTEST.Location = New System.Drawing.Point(82, 368)
        Me._btnTEST.Name = "_btnTEST"
        Me._btnTEST.Size = New System.Drawing.Size(149, 40)
        Me._btnTEST.TabIndex = 21
        Me._btnTEST.Text = "TEST"
        Me._btnTEST.UseVisualStyleBackColor = False
        '
        '_rtbOUTPUT
        '
        Me._rtbOUTPUT.Location = New System.Drawing.Point(249, 284)
        Me._rtbOUTPUT.Name = "_rtbOUTPUT"
        Me._rtbOUTPUT.Size = New System.Drawing.Size(510, 187)
        Me._rtbOUTPUT.TabIndex = 22
        Me._rtbOUTPUT.Text = ""
        '
        'X000_TEST
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(868, 526)
        Me.Controls.Add(Me._rtbOUTPUT)
        Me.Controls.Add(Me._btnTEST)
        Me.Controls.Add(Me._btnLybroSetup)
        Me.Controls.Add(Me._txtCodiceCliente)
        Me.Controls.Add(Me._btnLybroAnnullaVendita)
        Me.Controls.Add(Me._btnLybroLeggiContoAperto)
        Me.Controls.Add(Me._txtISBN)
        Me.Controls.Add(Me._btnLybroGetProdotto)
        Me.Controls.Add(Me._txtPathAgenzie)
        Me.Controls.Add(Me._txtPathBanche)
        Me.Controls.Add(Me._txtPathComuni)
        Me.Controls.Add(Me._btnTest_001)
        Me.Controls.Add(Me._btnTest_002)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._dgvResult)
        Me.Controls.Add(Me._lblDENOMINAZIONE)
        Me.Controls.Add(Me._lblCODICE)
        Me.Controls.Add(Me._lblTEST)
        Me.Controls.Add(Me._txtRicerca)
        Me.Controls.Add(Me._lblTitolo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "X000_TEST"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblDENOMINAZIONE As System.Windows.Forms.Label
    Friend WithEvents _lblCODICE As System.Windows.Forms.Label
    Friend WithEvents _lblTEST As System.Windows.Forms.Label
    Friend WithEvents _txtRicerca As System.Windows.Forms.TextBox
    Friend WithEvents _dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnTest_002 As System.Windows.Forms.Button
    Friend WithEvents _btnTest_001 As System.Windows.Forms.Button
    Friend WithEvents _txtPathComuni As System.Windows.Forms.TextBox
    Friend WithEvents _txtPathBanche As System.Windows.Forms.TextBox
    Friend WithEvents _txtPathAgenzie As System.Windows.Forms.TextBox
    Friend WithEvents _btnLybroGetProdotto As System.Windows.Forms.Button
    Friend WithEvents _txtISBN As System.Windows.Forms.TextBox
    Friend WithEvents _btnLybroLeggiContoAperto As System.Windows.Forms.Button
    Friend WithEvents _btnLybroAnnullaVendita As System.Windows.Forms.Button
    Friend WithEvents _txtCodiceCliente As System.Windows.Forms.TextBox
    Friend WithEvents _btnLybroSetup As System.Windows.Forms.Button
    Friend WithEvents _btnTEST As System.Windows.Forms.Button
    Friend WithEvents _rtbOUTPUT As System.Windows.Forms.RichTextBox

End Class
