<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B052_DispositivoCashMaticCassetto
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B052_DispositivoCashMaticCassetto))
        Me._tmrAggiornamento = New System.Windows.Forms.Timer(Me.components)
        Me._lblDESCTotale = New System.Windows.Forms.Label
        Me._lblTotale = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me._lbl_2E = New System.Windows.Forms.Label
        Me._lbl_1E = New System.Windows.Forms.Label
        Me._lbl_20E = New System.Windows.Forms.Label
        Me._lbl_200E = New System.Windows.Forms.Label
        Me._lbl_10E = New System.Windows.Forms.Label
        Me._lbl_100E = New System.Windows.Forms.Label
        Me._lbl_5E = New System.Windows.Forms.Label
        Me._lbl_50E = New System.Windows.Forms.Label
        Me._lbl_500E = New System.Windows.Forms.Label
        Me._lbl_50C = New System.Windows.Forms.Label
        Me._lbl_20C = New System.Windows.Forms.Label
        Me._lbl_10C = New System.Windows.Forms.Label
        Me._lbl_5C = New System.Windows.Forms.Label
        Me._lbl_2C = New System.Windows.Forms.Label
        Me._lbl_1C = New System.Windows.Forms.Label
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._btnADD_500E = New System.Windows.Forms.Button
        Me._btnADD_200E = New System.Windows.Forms.Button
        Me._btnADD_100E = New System.Windows.Forms.Button
        Me._btnADD_50E = New System.Windows.Forms.Button
        Me._btnADD_20E = New System.Windows.Forms.Button
        Me._btnADD_10E = New System.Windows.Forms.Button
        Me._btnADD_2E = New System.Windows.Forms.Button
        Me._btnADD_1E = New System.Windows.Forms.Button
        Me._btnADD_50C = New System.Windows.Forms.Button
        Me._btnADD_20C = New System.Windows.Forms.Button
        Me._btnADD_10C = New System.Windows.Forms.Button
        Me._btnADD_5C = New System.Windows.Forms.Button
        Me._btnADD_2C = New System.Windows.Forms.Button
        Me._btnADD_1C = New System.Windows.Forms.Button
        Me._btnADD_5E = New System.Windows.Forms.Button
        Me._lblEuro = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_tmrAggiornamento
        '
        Me._tmrAggiornamento.Interval = 1200
        '
        '_lblDESCTotale
        '
        Me._lblDESCTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESCTotale.ForeColor = System.Drawing.Color.Black
        Me._lblDESCTotale.Location = New System.Drawing.Point(8, 153)
        Me._lblDESCTotale.Name = "_lblDESCTotale"
        Me._lblDESCTotale.Size = New System.Drawing.Size(239, 35)
        Me._lblDESCTotale.TabIndex = 0
        Me._lblDESCTotale.Text = "TOTALE CASSETTO"
        Me._lblDESCTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotale
        '
        Me._lblTotale.BackColor = System.Drawing.Color.Blue
        Me._lblTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotale.Location = New System.Drawing.Point(259, 147)
        Me._lblTotale.Name = "_lblTotale"
        Me._lblTotale.Size = New System.Drawing.Size(267, 45)
        Me._lblTotale.TabIndex = 1
        Me._lblTotale.Text = "0"
        Me._lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, -14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(514, 151)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        '_lbl_2E
        '
        Me._lbl_2E.BackColor = System.Drawing.Color.Blue
        Me._lbl_2E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_2E.ForeColor = System.Drawing.Color.White
        Me._lbl_2E.Location = New System.Drawing.Point(166, 376)
        Me._lbl_2E.Name = "_lbl_2E"
        Me._lbl_2E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_2E.TabIndex = 11
        Me._lbl_2E.Text = "x0"
        Me._lbl_2E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_1E
        '
        Me._lbl_1E.BackColor = System.Drawing.Color.Blue
        Me._lbl_1E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_1E.ForeColor = System.Drawing.Color.White
        Me._lbl_1E.Location = New System.Drawing.Point(65, 376)
        Me._lbl_1E.Name = "_lbl_1E"
        Me._lbl_1E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_1E.TabIndex = 9
        Me._lbl_1E.Text = "x0"
        Me._lbl_1E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20E
        '
        Me._lbl_20E.BackColor = System.Drawing.Color.Blue
        Me._lbl_20E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20E.ForeColor = System.Drawing.Color.White
        Me._lbl_20E.Location = New System.Drawing.Point(469, 376)
        Me._lbl_20E.Name = "_lbl_20E"
        Me._lbl_20E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_20E.TabIndex = 17
        Me._lbl_20E.Text = "x0"
        Me._lbl_20E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_200E
        '
        Me._lbl_200E.BackColor = System.Drawing.Color.Blue
        Me._lbl_200E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_200E.ForeColor = System.Drawing.Color.White
        Me._lbl_200E.Location = New System.Drawing.Point(469, 277)
        Me._lbl_200E.Name = "_lbl_200E"
        Me._lbl_200E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_200E.TabIndex = 5
        Me._lbl_200E.Text = "x0"
        Me._lbl_200E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10E
        '
        Me._lbl_10E.BackColor = System.Drawing.Color.Blue
        Me._lbl_10E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10E.ForeColor = System.Drawing.Color.White
        Me._lbl_10E.Location = New System.Drawing.Point(368, 376)
        Me._lbl_10E.Name = "_lbl_10E"
        Me._lbl_10E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_10E.TabIndex = 15
        Me._lbl_10E.Text = "x0"
        Me._lbl_10E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_100E
        '
        Me._lbl_100E.BackColor = System.Drawing.Color.Blue
        Me._lbl_100E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_100E.ForeColor = System.Drawing.Color.White
        Me._lbl_100E.Location = New System.Drawing.Point(368, 277)
        Me._lbl_100E.Name = "_lbl_100E"
        Me._lbl_100E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_100E.TabIndex = 3
        Me._lbl_100E.Text = "x0"
        Me._lbl_100E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_5E
        '
        Me._lbl_5E.BackColor = System.Drawing.Color.Blue
        Me._lbl_5E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_5E.ForeColor = System.Drawing.Color.White
        Me._lbl_5E.Location = New System.Drawing.Point(267, 376)
        Me._lbl_5E.Name = "_lbl_5E"
        Me._lbl_5E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_5E.TabIndex = 13
        Me._lbl_5E.Text = "x0"
        Me._lbl_5E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50E
        '
        Me._lbl_50E.BackColor = System.Drawing.Color.Blue
        Me._lbl_50E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50E.ForeColor = System.Drawing.Color.White
        Me._lbl_50E.Location = New System.Drawing.Point(570, 376)
        Me._lbl_50E.Name = "_lbl_50E"
        Me._lbl_50E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_50E.TabIndex = 19
        Me._lbl_50E.Text = "x0"
        Me._lbl_50E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_500E
        '
        Me._lbl_500E.BackColor = System.Drawing.Color.Blue
        Me._lbl_500E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_500E.ForeColor = System.Drawing.Color.White
        Me._lbl_500E.Location = New System.Drawing.Point(570, 277)
        Me._lbl_500E.Name = "_lbl_500E"
        Me._lbl_500E.Size = New System.Drawing.Size(42, 18)
        Me._lbl_500E.TabIndex = 7
        Me._lbl_500E.Text = "x0"
        Me._lbl_500E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_50C
        '
        Me._lbl_50C.BackColor = System.Drawing.Color.Blue
        Me._lbl_50C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_50C.ForeColor = System.Drawing.Color.White
        Me._lbl_50C.Location = New System.Drawing.Point(570, 477)
        Me._lbl_50C.Name = "_lbl_50C"
        Me._lbl_50C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_50C.TabIndex = 31
        Me._lbl_50C.Text = "x0"
        Me._lbl_50C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_20C
        '
        Me._lbl_20C.BackColor = System.Drawing.Color.Blue
        Me._lbl_20C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_20C.ForeColor = System.Drawing.Color.White
        Me._lbl_20C.Location = New System.Drawing.Point(469, 477)
        Me._lbl_20C.Name = "_lbl_20C"
        Me._lbl_20C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_20C.TabIndex = 29
        Me._lbl_20C.Text = "x0"
        Me._lbl_20C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_10C
        '
        Me._lbl_10C.BackColor = System.Drawing.Color.Blue
        Me._lbl_10C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_10C.ForeColor = System.Drawing.Color.White
        Me._lbl_10C.Location = New System.Drawing.Point(368, 477)
        Me._lbl_10C.Name = "_lbl_10C"
        Me._lbl_10C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_10C.TabIndex = 27
        Me._lbl_10C.Text = "x0"
        Me._lbl_10C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_5C
        '
        Me._lbl_5C.BackColor = System.Drawing.Color.Blue
        Me._lbl_5C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_5C.ForeColor = System.Drawing.Color.White
        Me._lbl_5C.Location = New System.Drawing.Point(267, 477)
        Me._lbl_5C.Name = "_lbl_5C"
        Me._lbl_5C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_5C.TabIndex = 25
        Me._lbl_5C.Text = "x0"
        Me._lbl_5C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_2C
        '
        Me._lbl_2C.BackColor = System.Drawing.Color.Blue
        Me._lbl_2C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_2C.ForeColor = System.Drawing.Color.White
        Me._lbl_2C.Location = New System.Drawing.Point(166, 477)
        Me._lbl_2C.Name = "_lbl_2C"
        Me._lbl_2C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_2C.TabIndex = 23
        Me._lbl_2C.Text = "x0"
        Me._lbl_2C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lbl_1C
        '
        Me._lbl_1C.BackColor = System.Drawing.Color.Blue
        Me._lbl_1C.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_1C.ForeColor = System.Drawing.Color.White
        Me._lbl_1C.Location = New System.Drawing.Point(65, 477)
        Me._lbl_1C.Name = "_lbl_1C"
        Me._lbl_1C.Size = New System.Drawing.Size(42, 18)
        Me._lbl_1C.TabIndex = 21
        Me._lbl_1C.Text = "x0"
        Me._lbl_1C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(535, 536)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 32
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnADD_500E
        '
        Me._btnADD_500E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_500E.BackgroundImage = CType(resources.GetObject("_btnADD_500E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_500E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_500E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_500E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_500E.Location = New System.Drawing.Point(517, 219)
        Me._btnADD_500E.Name = "_btnADD_500E"
        Me._btnADD_500E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_500E.TabIndex = 6
        Me._btnADD_500E.UseVisualStyleBackColor = False
        '
        '_btnADD_200E
        '
        Me._btnADD_200E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_200E.BackgroundImage = CType(resources.GetObject("_btnADD_200E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_200E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_200E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_200E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_200E.Location = New System.Drawing.Point(416, 219)
        Me._btnADD_200E.Name = "_btnADD_200E"
        Me._btnADD_200E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_200E.TabIndex = 4
        Me._btnADD_200E.UseVisualStyleBackColor = False
        '
        '_btnADD_100E
        '
        Me._btnADD_100E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_100E.BackgroundImage = CType(resources.GetObject("_btnADD_100E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_100E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_100E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_100E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_100E.Location = New System.Drawing.Point(315, 219)
        Me._btnADD_100E.Name = "_btnADD_100E"
        Me._btnADD_100E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_100E.TabIndex = 2
        Me._btnADD_100E.UseVisualStyleBackColor = False
        '
        '_btnADD_50E
        '
        Me._btnADD_50E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_50E.BackgroundImage = CType(resources.GetObject("_btnADD_50E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_50E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_50E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_50E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_50E.Location = New System.Drawing.Point(517, 318)
        Me._btnADD_50E.Name = "_btnADD_50E"
        Me._btnADD_50E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_50E.TabIndex = 18
        Me._btnADD_50E.UseVisualStyleBackColor = False
        '
        '_btnADD_20E
        '
        Me._btnADD_20E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_20E.BackgroundImage = CType(resources.GetObject("_btnADD_20E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_20E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_20E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_20E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_20E.Location = New System.Drawing.Point(416, 318)
        Me._btnADD_20E.Name = "_btnADD_20E"
        Me._btnADD_20E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_20E.TabIndex = 16
        Me._btnADD_20E.UseVisualStyleBackColor = False
        '
        '_btnADD_10E
        '
        Me._btnADD_10E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_10E.BackgroundImage = CType(resources.GetObject("_btnADD_10E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_10E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_10E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_10E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_10E.Location = New System.Drawing.Point(315, 318)
        Me._btnADD_10E.Name = "_btnADD_10E"
        Me._btnADD_10E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_10E.TabIndex = 14
        Me._btnADD_10E.UseVisualStyleBackColor = False
        '
        '_btnADD_2E
        '
        Me._btnADD_2E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_2E.BackgroundImage = CType(resources.GetObject("_btnADD_2E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_2E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnADD_2E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_2E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_2E.Location = New System.Drawing.Point(113, 318)
        Me._btnADD_2E.Name = "_btnADD_2E"
        Me._btnADD_2E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_2E.TabIndex = 10
        Me._btnADD_2E.UseVisualStyleBackColor = False
        '
        '_btnADD_1E
        '
        Me._btnADD_1E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_1E.BackgroundImage = CType(resources.GetObject("_btnADD_1E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_1E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnADD_1E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_1E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_1E.Location = New System.Drawing.Point(12, 318)
        Me._btnADD_1E.Name = "_btnADD_1E"
        Me._btnADD_1E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_1E.TabIndex = 8
        Me._btnADD_1E.UseVisualStyleBackColor = False
        '
        '_btnADD_50C
        '
        Me._btnADD_50C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_50C.BackgroundImage = CType(resources.GetObject("_btnADD_50C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_50C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnADD_50C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_50C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_50C.Location = New System.Drawing.Point(517, 419)
        Me._btnADD_50C.Name = "_btnADD_50C"
        Me._btnADD_50C.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_50C.TabIndex = 30
        Me._btnADD_50C.UseVisualStyleBackColor = False
        '
        '_btnADD_20C
        '
        Me._btnADD_20C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_20C.BackgroundImage = CType(resources.GetObject("_btnADD_20C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_20C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnADD_20C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_20C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_20C.Location = New System.Drawing.Point(416, 419)
        Me._btnADD_20C.Name = "_btnADD_20C"
        Me._btnADD_20C.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_20C.TabIndex = 28
        Me._btnADD_20C.UseVisualStyleBackColor = False
        '
        '_btnADD_10C
        '
        Me._btnADD_10C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_10C.BackgroundImage = CType(resources.GetObject("_btnADD_10C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_10C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnADD_10C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_10C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_10C.Location = New System.Drawing.Point(315, 419)
        Me._btnADD_10C.Name = "_btnADD_10C"
        Me._btnADD_10C.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_10C.TabIndex = 26
        Me._btnADD_10C.UseVisualStyleBackColor = False
        '
        '_btnADD_5C
        '
        Me._btnADD_5C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_5C.BackgroundImage = CType(resources.GetObject("_btnADD_5C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_5C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnADD_5C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_5C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_5C.Location = New System.Drawing.Point(214, 419)
        Me._btnADD_5C.Name = "_btnADD_5C"
        Me._btnADD_5C.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_5C.TabIndex = 24
        Me._btnADD_5C.UseVisualStyleBackColor = False
        '
        '_btnADD_2C
        '
        Me._btnADD_2C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_2C.BackgroundImage = CType(resources.GetObject("_btnADD_2C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_2C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnADD_2C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_2C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_2C.Location = New System.Drawing.Point(113, 419)
        Me._btnADD_2C.Name = "_btnADD_2C"
        Me._btnADD_2C.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_2C.TabIndex = 22
        Me._btnADD_2C.UseVisualStyleBackColor = False
        '
        '_btnADD_1C
        '
        Me._btnADD_1C.BackColor = System.Drawing.Color.Silver
        Me._btnADD_1C.BackgroundImage = CType(resources.GetObject("_btnADD_1C.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_1C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnADD_1C.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_1C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_1C.Location = New System.Drawing.Point(12, 419)
        Me._btnADD_1C.Name = "_btnADD_1C"
        Me._btnADD_1C.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_1C.TabIndex = 20
        Me._btnADD_1C.UseVisualStyleBackColor = False
        '
        '_btnADD_5E
        '
        Me._btnADD_5E.BackColor = System.Drawing.Color.Silver
        Me._btnADD_5E.BackgroundImage = CType(resources.GetObject("_btnADD_5E.BackgroundImage"), System.Drawing.Image)
        Me._btnADD_5E.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnADD_5E.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me._btnADD_5E.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnADD_5E.Location = New System.Drawing.Point(214, 318)
        Me._btnADD_5E.Name = "_btnADD_5E"
        Me._btnADD_5E.Size = New System.Drawing.Size(95, 55)
        Me._btnADD_5E.TabIndex = 12
        Me._btnADD_5E.UseVisualStyleBackColor = False
        '
        '_lblEuro
        '
        Me._lblEuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro.ForeColor = System.Drawing.Color.Black
        Me._lblEuro.Location = New System.Drawing.Point(528, 153)
        Me._lblEuro.Name = "_lblEuro"
        Me._lblEuro.Size = New System.Drawing.Size(40, 35)
        Me._lblEuro.TabIndex = 33
        Me._lblEuro.Text = "€"
        Me._lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B052_DispositivoCashMaticCassetto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(626, 587)
        Me.Controls.Add(Me._lblEuro)
        Me.Controls.Add(Me._lbl_2E)
        Me.Controls.Add(Me._lbl_1E)
        Me.Controls.Add(Me._lbl_20E)
        Me.Controls.Add(Me._lbl_200E)
        Me.Controls.Add(Me._lbl_10E)
        Me.Controls.Add(Me._lbl_100E)
        Me.Controls.Add(Me._lbl_5E)
        Me.Controls.Add(Me._lbl_50E)
        Me.Controls.Add(Me._lbl_500E)
        Me.Controls.Add(Me._lbl_50C)
        Me.Controls.Add(Me._lbl_20C)
        Me.Controls.Add(Me._lbl_10C)
        Me.Controls.Add(Me._lbl_5C)
        Me.Controls.Add(Me._lbl_2C)
        Me.Controls.Add(Me._lbl_1C)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._btnADD_500E)
        Me.Controls.Add(Me._btnADD_200E)
        Me.Controls.Add(Me._btnADD_100E)
        Me.Controls.Add(Me._btnADD_50E)
        Me.Controls.Add(Me._btnADD_20E)
        Me.Controls.Add(Me._btnADD_10E)
        Me.Controls.Add(Me._btnADD_2E)
        Me.Controls.Add(Me._btnADD_1E)
        Me.Controls.Add(Me._btnADD_50C)
        Me.Controls.Add(Me._btnADD_20C)
        Me.Controls.Add(Me._btnADD_10C)
        Me.Controls.Add(Me._btnADD_5C)
        Me.Controls.Add(Me._btnADD_2C)
        Me.Controls.Add(Me._btnADD_1C)
        Me.Controls.Add(Me._btnADD_5E)
        Me.Controls.Add(Me._lblTotale)
        Me.Controls.Add(Me._lblDESCTotale)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B052_DispositivoCashMaticCassetto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _tmrAggiornamento As System.Windows.Forms.Timer
    Friend WithEvents _lblDESCTotale As System.Windows.Forms.Label
    Friend WithEvents _lblTotale As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _lbl_2E As System.Windows.Forms.Label
    Friend WithEvents _lbl_1E As System.Windows.Forms.Label
    Friend WithEvents _lbl_20E As System.Windows.Forms.Label
    Friend WithEvents _lbl_200E As System.Windows.Forms.Label
    Friend WithEvents _lbl_10E As System.Windows.Forms.Label
    Friend WithEvents _lbl_100E As System.Windows.Forms.Label
    Friend WithEvents _lbl_5E As System.Windows.Forms.Label
    Friend WithEvents _lbl_50E As System.Windows.Forms.Label
    Friend WithEvents _lbl_500E As System.Windows.Forms.Label
    Friend WithEvents _lbl_50C As System.Windows.Forms.Label
    Friend WithEvents _lbl_20C As System.Windows.Forms.Label
    Friend WithEvents _lbl_10C As System.Windows.Forms.Label
    Friend WithEvents _lbl_5C As System.Windows.Forms.Label
    Friend WithEvents _lbl_2C As System.Windows.Forms.Label
    Friend WithEvents _lbl_1C As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnADD_500E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_200E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_100E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_50E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_20E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_10E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_2E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_1E As System.Windows.Forms.Button
    Friend WithEvents _btnADD_50C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_20C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_10C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_5C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_2C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_1C As System.Windows.Forms.Button
    Friend WithEvents _btnADD_5E As System.Windows.Forms.Button
    Friend WithEvents _lblEuro As System.Windows.Forms.Label
End Class
