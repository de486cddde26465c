<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V021_CommonTimeSelector2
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(V021_CommonTimeSelector2))
        Me._btnORE7 = New System.Windows.Forms.Button
        Me._btnORE8 = New System.Windows.Forms.Button
        Me._btnORE9 = New System.Windows.Forms.Button
        Me._btnORE4 = New System.Windows.Forms.Button
        Me._btnORE6 = New System.Windows.Forms.Button
        Me._btnMIN7 = New System.Windows.Forms.Button
        Me._btnMIN8 = New System.Windows.Forms.Button
        Me._btnMIN9 = New System.Windows.Forms.Button
        Me._btnMIN4 = New System.Windows.Forms.Button
        Me._btnMIN5 = New System.Windows.Forms.Button
        Me._btnMIN6 = New System.Windows.Forms.Button
        Me._btnMIN1 = New System.Windows.Forms.Button
        Me._btnOREC = New System.Windows.Forms.Button
        Me._btnMINC = New System.Windows.Forms.Button
        Me._btnMIN0 = New System.Windows.Forms.Button
        Me._btnMIN3 = New System.Windows.Forms.Button
        Me._btnMIN2 = New System.Windows.Forms.Button
        Me._btnORE3 = New System.Windows.Forms.Button
        Me._btnORE2 = New System.Windows.Forms.Button
        Me._btnORE1 = New System.Windows.Forms.Button
        Me._btnORE5 = New System.Windows.Forms.Button
        Me._btnORE0 = New System.Windows.Forms.Button
        Me._lblOrario = New System.Windows.Forms.Label
        Me._pcb_00 = New System.Windows.Forms.PictureBox
        Me._pcb_15 = New System.Windows.Forms.PictureBox
        Me._pcb_30 = New System.Windows.Forms.PictureBox
        Me._pcb_45 = New System.Windows.Forms.PictureBox
        Me._pcbSole = New System.Windows.Forms.PictureBox
        Me._pcbLuna = New System.Windows.Forms.PictureBox
        Me._btnAnnulla = New System.Windows.Forms.Button
        Me._btnConferma = New System.Windows.Forms.Button
        Me._lblOre = New System.Windows.Forms.Label
        Me._lblMinuti = New System.Windows.Forms.Label
        Me._btnNow = New System.Windows.Forms.Button
        Me._btnPrecedente = New System.Windows.Forms.Button
        Me._btnSuccessivo = New System.Windows.Forms.Button
        Me._timAggiornaOraAttuale = New System.Windows.Forms.Timer(Me.components)
        CType(Me._pcb_00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbSole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcbLuna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnORE7
        '
        Me._btnORE7.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE7.FlatAppearance.BorderSize = 0
        Me._btnORE7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE7.ForeColor = System.Drawing.Color.Blue
        Me._btnORE7.Location = New System.Drawing.Point(52, 99)
        Me._btnORE7.Name = "_btnORE7"
        Me._btnORE7.Size = New System.Drawing.Size(42, 42)
        Me._btnORE7.TabIndex = 5
        Me._btnORE7.Text = "7"
        Me._btnORE7.UseVisualStyleBackColor = False
        '
        '_btnORE8
        '
        Me._btnORE8.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE8.FlatAppearance.BorderSize = 0
        Me._btnORE8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE8.ForeColor = System.Drawing.Color.Blue
        Me._btnORE8.Location = New System.Drawing.Point(100, 99)
        Me._btnORE8.Name = "_btnORE8"
        Me._btnORE8.Size = New System.Drawing.Size(42, 42)
        Me._btnORE8.TabIndex = 6
        Me._btnORE8.Text = "8"
        Me._btnORE8.UseVisualStyleBackColor = False
        '
        '_btnORE9
        '
        Me._btnORE9.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE9.FlatAppearance.BorderSize = 0
        Me._btnORE9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE9.ForeColor = System.Drawing.Color.Blue
        Me._btnORE9.Location = New System.Drawing.Point(148, 99)
        Me._btnORE9.Name = "_btnORE9"
        Me._btnORE9.Size = New System.Drawing.Size(42, 42)
        Me._btnORE9.TabIndex = 7
        Me._btnORE9.Text = "9"
        Me._btnORE9.UseVisualStyleBackColor = False
        '
        '_btnORE4
        '
        Me._btnORE4.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE4.FlatAppearance.BorderSize = 0
        Me._btnORE4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE4.ForeColor = System.Drawing.Color.Blue
        Me._btnORE4.Location = New System.Drawing.Point(52, 147)
        Me._btnORE4.Name = "_btnORE4"
        Me._btnORE4.Size = New System.Drawing.Size(42, 42)
        Me._btnORE4.TabIndex = 8
        Me._btnORE4.Text = "4"
        Me._btnORE4.UseVisualStyleBackColor = False
        '
        '_btnORE6
        '
        Me._btnORE6.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE6.FlatAppearance.BorderSize = 0
        Me._btnORE6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE6.ForeColor = System.Drawing.Color.Blue
        Me._btnORE6.Location = New System.Drawing.Point(148, 147)
        Me._btnORE6.Name = "_btnORE6"
        Me._btnORE6.Size = New System.Drawing.Size(42, 42)
        Me._btnORE6.TabIndex = 10
        Me._btnORE6.Text = "6"
        Me._btnORE6.UseVisualStyleBackColor = False
        '
        '_btnMIN7
        '
        Me._btnMIN7.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN7.FlatAppearance.BorderSize = 0
        Me._btnMIN7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN7.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN7.Location = New System.Drawing.Point(289, 99)
        Me._btnMIN7.Name = "_btnMIN7"
        Me._btnMIN7.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN7.TabIndex = 16
        Me._btnMIN7.Text = "7"
        Me._btnMIN7.UseVisualStyleBackColor = False
        '
        '_btnMIN8
        '
        Me._btnMIN8.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN8.FlatAppearance.BorderSize = 0
        Me._btnMIN8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN8.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN8.Location = New System.Drawing.Point(337, 99)
        Me._btnMIN8.Name = "_btnMIN8"
        Me._btnMIN8.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN8.TabIndex = 17
        Me._btnMIN8.Text = "8"
        Me._btnMIN8.UseVisualStyleBackColor = False
        '
        '_btnMIN9
        '
        Me._btnMIN9.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN9.FlatAppearance.BorderSize = 0
        Me._btnMIN9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN9.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN9.Location = New System.Drawing.Point(385, 99)
        Me._btnMIN9.Name = "_btnMIN9"
        Me._btnMIN9.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN9.TabIndex = 18
        Me._btnMIN9.Text = "9"
        Me._btnMIN9.UseVisualStyleBackColor = False
        '
        '_btnMIN4
        '
        Me._btnMIN4.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN4.FlatAppearance.BorderSize = 0
        Me._btnMIN4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN4.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN4.Location = New System.Drawing.Point(289, 147)
        Me._btnMIN4.Name = "_btnMIN4"
        Me._btnMIN4.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN4.TabIndex = 19
        Me._btnMIN4.Text = "4"
        Me._btnMIN4.UseVisualStyleBackColor = False
        '
        '_btnMIN5
        '
        Me._btnMIN5.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN5.FlatAppearance.BorderSize = 0
        Me._btnMIN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN5.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN5.Location = New System.Drawing.Point(337, 147)
        Me._btnMIN5.Name = "_btnMIN5"
        Me._btnMIN5.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN5.TabIndex = 20
        Me._btnMIN5.Text = "5"
        Me._btnMIN5.UseVisualStyleBackColor = False
        '
        '_btnMIN6
        '
        Me._btnMIN6.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN6.FlatAppearance.BorderSize = 0
        Me._btnMIN6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN6.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN6.Location = New System.Drawing.Point(385, 147)
        Me._btnMIN6.Name = "_btnMIN6"
        Me._btnMIN6.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN6.TabIndex = 21
        Me._btnMIN6.Text = "6"
        Me._btnMIN6.UseVisualStyleBackColor = False
        '
        '_btnMIN1
        '
        Me._btnMIN1.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN1.FlatAppearance.BorderSize = 0
        Me._btnMIN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN1.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN1.Location = New System.Drawing.Point(289, 195)
        Me._btnMIN1.Name = "_btnMIN1"
        Me._btnMIN1.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN1.TabIndex = 22
        Me._btnMIN1.Text = "1"
        Me._btnMIN1.UseVisualStyleBackColor = False
        '
        '_btnOREC
        '
        Me._btnOREC.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnOREC.FlatAppearance.BorderSize = 0
        Me._btnOREC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnOREC.ForeColor = System.Drawing.Color.Blue
        Me._btnOREC.Location = New System.Drawing.Point(148, 243)
        Me._btnOREC.Name = "_btnOREC"
        Me._btnOREC.Size = New System.Drawing.Size(42, 42)
        Me._btnOREC.TabIndex = 15
        Me._btnOREC.Text = "C"
        Me._btnOREC.UseVisualStyleBackColor = False
        Me._btnOREC.Visible = False
        '
        '_btnMINC
        '
        Me._btnMINC.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMINC.FlatAppearance.BorderSize = 0
        Me._btnMINC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMINC.ForeColor = System.Drawing.Color.Blue
        Me._btnMINC.Location = New System.Drawing.Point(385, 243)
        Me._btnMINC.Name = "_btnMINC"
        Me._btnMINC.Size = New System.Drawing.Size(42, 42)
        Me._btnMINC.TabIndex = 26
        Me._btnMINC.Text = "C"
        Me._btnMINC.UseVisualStyleBackColor = False
        Me._btnMINC.Visible = False
        '
        '_btnMIN0
        '
        Me._btnMIN0.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN0.FlatAppearance.BorderSize = 0
        Me._btnMIN0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN0.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN0.Location = New System.Drawing.Point(289, 243)
        Me._btnMIN0.Name = "_btnMIN0"
        Me._btnMIN0.Size = New System.Drawing.Size(90, 42)
        Me._btnMIN0.TabIndex = 25
        Me._btnMIN0.Text = "0"
        Me._btnMIN0.UseVisualStyleBackColor = False
        '
        '_btnMIN3
        '
        Me._btnMIN3.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN3.FlatAppearance.BorderSize = 0
        Me._btnMIN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN3.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN3.Location = New System.Drawing.Point(385, 195)
        Me._btnMIN3.Name = "_btnMIN3"
        Me._btnMIN3.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN3.TabIndex = 24
        Me._btnMIN3.Text = "3"
        Me._btnMIN3.UseVisualStyleBackColor = False
        '
        '_btnMIN2
        '
        Me._btnMIN2.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnMIN2.FlatAppearance.BorderSize = 0
        Me._btnMIN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnMIN2.ForeColor = System.Drawing.Color.Blue
        Me._btnMIN2.Location = New System.Drawing.Point(337, 195)
        Me._btnMIN2.Name = "_btnMIN2"
        Me._btnMIN2.Size = New System.Drawing.Size(42, 42)
        Me._btnMIN2.TabIndex = 23
        Me._btnMIN2.Text = "2"
        Me._btnMIN2.UseVisualStyleBackColor = False
        '
        '_btnORE3
        '
        Me._btnORE3.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE3.FlatAppearance.BorderSize = 0
        Me._btnORE3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE3.ForeColor = System.Drawing.Color.Blue
        Me._btnORE3.Location = New System.Drawing.Point(148, 195)
        Me._btnORE3.Name = "_btnORE3"
        Me._btnORE3.Size = New System.Drawing.Size(42, 42)
        Me._btnORE3.TabIndex = 13
        Me._btnORE3.Text = "3"
        Me._btnORE3.UseVisualStyleBackColor = False
        '
        '_btnORE2
        '
        Me._btnORE2.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE2.FlatAppearance.BorderSize = 0
        Me._btnORE2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE2.ForeColor = System.Drawing.Color.Blue
        Me._btnORE2.Location = New System.Drawing.Point(100, 195)
        Me._btnORE2.Name = "_btnORE2"
        Me._btnORE2.Size = New System.Drawing.Size(42, 42)
        Me._btnORE2.TabIndex = 12
        Me._btnORE2.Text = "2"
        Me._btnORE2.UseVisualStyleBackColor = False
        '
        '_btnORE1
        '
        Me._btnORE1.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE1.FlatAppearance.BorderSize = 0
        Me._btnORE1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE1.ForeColor = System.Drawing.Color.Blue
        Me._btnORE1.Location = New System.Drawing.Point(52, 195)
        Me._btnORE1.Name = "_btnORE1"
        Me._btnORE1.Size = New System.Drawing.Size(42, 42)
        Me._btnORE1.TabIndex = 11
        Me._btnORE1.Text = "1"
        Me._btnORE1.UseVisualStyleBackColor = False
        '
        '_btnORE5
        '
        Me._btnORE5.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE5.FlatAppearance.BorderSize = 0
        Me._btnORE5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE5.ForeColor = System.Drawing.Color.Blue
        Me._btnORE5.Location = New System.Drawing.Point(100, 147)
        Me._btnORE5.Name = "_btnORE5"
        Me._btnORE5.Size = New System.Drawing.Size(42, 42)
        Me._btnORE5.TabIndex = 9
        Me._btnORE5.Text = "5"
        Me._btnORE5.UseVisualStyleBackColor = False
        '
        '_btnORE0
        '
        Me._btnORE0.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnORE0.FlatAppearance.BorderSize = 0
        Me._btnORE0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnORE0.ForeColor = System.Drawing.Color.Blue
        Me._btnORE0.Location = New System.Drawing.Point(52, 243)
        Me._btnORE0.Name = "_btnORE0"
        Me._btnORE0.Size = New System.Drawing.Size(90, 42)
        Me._btnORE0.TabIndex = 14
        Me._btnORE0.Text = "0"
        Me._btnORE0.UseVisualStyleBackColor = False
        '
        '_lblOrario
        '
        Me._lblOrario.BackColor = System.Drawing.Color.Blue
        Me._lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOrario.Location = New System.Drawing.Point(5, 4)
        Me._lblOrario.Name = "_lblOrario"
        Me._lblOrario.Size = New System.Drawing.Size(495, 70)
        Me._lblOrario.TabIndex = 0
        Me._lblOrario.Text = "00:00"
        Me._lblOrario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pcb_00
        '
        Me._pcb_00.BackColor = System.Drawing.Color.Silver
        Me._pcb_00.Location = New System.Drawing.Point(452, 243)
        Me._pcb_00.Name = "_pcb_00"
        Me._pcb_00.Size = New System.Drawing.Size(42, 42)
        Me._pcb_00.TabIndex = 35
        Me._pcb_00.TabStop = False
        '
        '_pcb_15
        '
        Me._pcb_15.BackColor = System.Drawing.Color.Silver
        Me._pcb_15.Location = New System.Drawing.Point(452, 99)
        Me._pcb_15.Name = "_pcb_15"
        Me._pcb_15.Size = New System.Drawing.Size(42, 42)
        Me._pcb_15.TabIndex = 36
        Me._pcb_15.TabStop = False
        '
        '_pcb_30
        '
        Me._pcb_30.BackColor = System.Drawing.Color.Silver
        Me._pcb_30.Location = New System.Drawing.Point(452, 147)
        Me._pcb_30.Name = "_pcb_30"
        Me._pcb_30.Size = New System.Drawing.Size(42, 42)
        Me._pcb_30.TabIndex = 37
        Me._pcb_30.TabStop = False
        '
        '_pcb_45
        '
        Me._pcb_45.BackColor = System.Drawing.Color.Silver
        Me._pcb_45.Location = New System.Drawing.Point(452, 195)
        Me._pcb_45.Name = "_pcb_45"
        Me._pcb_45.Size = New System.Drawing.Size(42, 42)
        Me._pcb_45.TabIndex = 38
        Me._pcb_45.TabStop = False
        '
        '_pcbSole
        '
        Me._pcbSole.BackColor = System.Drawing.Color.Blue
        Me._pcbSole.BackgroundImage = CType(resources.GetObject("_pcbSole.BackgroundImage"), System.Drawing.Image)
        Me._pcbSole.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbSole.Location = New System.Drawing.Point(360, 15)
        Me._pcbSole.Name = "_pcbSole"
        Me._pcbSole.Size = New System.Drawing.Size(42, 42)
        Me._pcbSole.TabIndex = 39
        Me._pcbSole.TabStop = False
        '
        '_pcbLuna
        '
        Me._pcbLuna.BackColor = System.Drawing.Color.Blue
        Me._pcbLuna.BackgroundImage = CType(resources.GetObject("_pcbLuna.BackgroundImage"), System.Drawing.Image)
        Me._pcbLuna.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbLuna.Location = New System.Drawing.Point(100, 15)
        Me._pcbLuna.Name = "_pcbLuna"
        Me._pcbLuna.Size = New System.Drawing.Size(42, 42)
        Me._pcbLuna.TabIndex = 40
        Me._pcbLuna.TabStop = False
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(5, 309)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 27
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_btnConferma
        '
        Me._btnConferma.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._btnConferma.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnConferma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._btnConferma.Location = New System.Drawing.Point(420, 309)
        Me._btnConferma.Name = "_btnConferma"
        Me._btnConferma.Size = New System.Drawing.Size(80, 40)
        Me._btnConferma.TabIndex = 29
        Me._btnConferma.Text = "CONFERMA"
        Me._btnConferma.UseVisualStyleBackColor = False
        '
        '_lblOre
        '
        Me._lblOre.BackColor = System.Drawing.Color.Silver
        Me._lblOre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblOre.ForeColor = System.Drawing.Color.Black
        Me._lblOre.Location = New System.Drawing.Point(5, 76)
        Me._lblOre.Name = "_lblOre"
        Me._lblOre.Size = New System.Drawing.Size(241, 20)
        Me._lblOre.TabIndex = 3
        Me._lblOre.Text = "ORE"
        Me._lblOre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblMinuti
        '
        Me._lblMinuti.BackColor = System.Drawing.Color.Silver
        Me._lblMinuti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblMinuti.ForeColor = System.Drawing.Color.Black
        Me._lblMinuti.Location = New System.Drawing.Point(259, 74)
        Me._lblMinuti.Name = "_lblMinuti"
        Me._lblMinuti.Size = New System.Drawing.Size(241, 20)
        Me._lblMinuti.TabIndex = 4
        Me._lblMinuti.Text = "MINUTI"
        Me._lblMinuti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnNow
        '
        Me._btnNow.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnNow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnNow.ForeColor = System.Drawing.Color.Blue
        Me._btnNow.Location = New System.Drawing.Point(203, 309)
        Me._btnNow.Name = "_btnNow"
        Me._btnNow.Size = New System.Drawing.Size(100, 40)
        Me._btnNow.TabIndex = 28
        Me._btnNow.TabStop = False
        Me._btnNow.Text = "ADESSO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "23:59"
        Me._btnNow.UseVisualStyleBackColor = False
        '
        '_btnPrecedente
        '
        Me._btnPrecedente.BackColor = System.Drawing.Color.Blue
        Me._btnPrecedente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnPrecedente.FlatAppearance.BorderSize = 0
        Me._btnPrecedente.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnPrecedente.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPrecedente.ForeColor = System.Drawing.Color.White
        Me._btnPrecedente.Location = New System.Drawing.Point(8, 8)
        Me._btnPrecedente.Name = "_btnPrecedente"
        Me._btnPrecedente.Size = New System.Drawing.Size(54, 53)
        Me._btnPrecedente.TabIndex = 1
        Me._btnPrecedente.TabStop = False
        Me._btnPrecedente.Text = "◄"
        Me._btnPrecedente.UseVisualStyleBackColor = False
        '
        '_btnSuccessivo
        '
        Me._btnSuccessivo.BackColor = System.Drawing.Color.Blue
        Me._btnSuccessivo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnSuccessivo.FlatAppearance.BorderSize = 0
        Me._btnSuccessivo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._btnSuccessivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnSuccessivo.ForeColor = System.Drawing.Color.White
        Me._btnSuccessivo.Location = New System.Drawing.Point(444, 8)
        Me._btnSuccessivo.Name = "_btnSuccessivo"
        Me._btnSuccessivo.Size = New System.Drawing.Size(52, 53)
        Me._btnSuccessivo.TabIndex = 2
        Me._btnSuccessivo.TabStop = False
        Me._btnSuccessivo.Text = "►"
        Me._btnSuccessivo.UseVisualStyleBackColor = False
        '
        '_timAggiornaOraAttuale
        '
        Me._timAggiornaOraAttuale.Enabled = True
        Me._timAggiornaOraAttuale.Interval = 1000
        '
        'V021_CommonTimeSelector2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(506, 354)
        Me.Controls.Add(Me._btnSuccessivo)
        Me.Controls.Add(Me._btnPrecedente)
        Me.Controls.Add(Me._btnNow)
        Me.Controls.Add(Me._lblMinuti)
        Me.Controls.Add(Me._lblOre)
        Me.Controls.Add(Me._btnConferma)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._pcbLuna)
        Me.Controls.Add(Me._pcbSole)
        Me.Controls.Add(Me._pcb_45)
        Me.Controls.Add(Me._pcb_30)
        Me.Controls.Add(Me._pcb_15)
        Me.Controls.Add(Me._pcb_00)
        Me.Controls.Add(Me._lblOrario)
        Me.Controls.Add(Me._btnOREC)
        Me.Controls.Add(Me._btnMINC)
        Me.Controls.Add(Me._btnMIN0)
        Me.Controls.Add(Me._btnMIN3)
        Me.Controls.Add(Me._btnMIN2)
        Me.Controls.Add(Me._btnORE3)
        Me.Controls.Add(Me._btnORE2)
        Me.Controls.Add(Me._btnORE1)
        Me.Controls.Add(Me._btnORE5)
        Me.Controls.Add(Me._btnORE0)
        Me.Controls.Add(Me._btnMIN1)
        Me.Controls.Add(Me._btnMIN6)
        Me.Controls.Add(Me._btnMIN5)
        Me.Controls.Add(Me._btnMIN4)
        Me.Controls.Add(Me._btnMIN9)
        Me.Controls.Add(Me._btnMIN8)
        Me.Controls.Add(Me._btnMIN7)
        Me.Controls.Add(Me._btnORE6)
        Me.Controls.Add(Me._btnORE4)
        Me.Controls.Add(Me._btnORE9)
        Me.Controls.Add(Me._btnORE8)
        Me.Controls.Add(Me._btnORE7)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "V021_CommonTimeSelector2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcb_00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbSole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcbLuna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnORE7 As System.Windows.Forms.Button
    Friend WithEvents _btnORE8 As System.Windows.Forms.Button
    Friend WithEvents _btnORE9 As System.Windows.Forms.Button
    Friend WithEvents _btnORE4 As System.Windows.Forms.Button
    Friend WithEvents _btnORE6 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN7 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN8 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN9 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN4 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN5 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN6 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN1 As System.Windows.Forms.Button
    Friend WithEvents _btnOREC As System.Windows.Forms.Button
    Friend WithEvents _btnMINC As System.Windows.Forms.Button
    Friend WithEvents _btnMIN0 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN3 As System.Windows.Forms.Button
    Friend WithEvents _btnMIN2 As System.Windows.Forms.Button
    Friend WithEvents _btnORE3 As System.Windows.Forms.Button
    Friend WithEvents _btnORE2 As System.Windows.Forms.Button
    Friend WithEvents _btnORE1 As System.Windows.Forms.Button
    Friend WithEvents _btnORE5 As System.Windows.Forms.Button
    Friend WithEvents _btnORE0 As System.Windows.Forms.Button
    Friend WithEvents _lblOrario As System.Windows.Forms.Label
    Friend WithEvents _pcb_00 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_15 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_30 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcb_45 As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbSole As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbLuna As System.Windows.Forms.PictureBox
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _btnConferma As System.Windows.Forms.Button
    Friend WithEvents _lblOre As System.Windows.Forms.Label
    Friend WithEvents _lblMinuti As System.Windows.Forms.Label
    Friend WithEvents _btnNow As System.Windows.Forms.Button
    Friend WithEvents _btnPrecedente As System.Windows.Forms.Button
    Friend WithEvents _btnSuccessivo As System.Windows.Forms.Button
    Friend WithEvents _timAggiornaOraAttuale As System.Windows.Forms.Timer
End Class
