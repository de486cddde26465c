<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B040_DispositivoAzzurra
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B040_DispositivoAzzurra))
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._lblValore = New System.Windows.Forms.Label()
        Me._lblDescValore = New System.Windows.Forms.Label()
        Me._lblDescCodice = New System.Windows.Forms.Label()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._btnScarica = New System.Windows.Forms.Button()
        Me._btnCarica = New System.Windows.Forms.Button()
        Me._tmrThread = New System.Windows.Forms.Timer(Me.components)
        Me._pcbAzzurra = New System.Windows.Forms.PictureBox()
        Me._btnFormatta = New System.Windows.Forms.Button()
        Me._grbControlloAccessi = New System.Windows.Forms.GroupBox()
        Me._btnScriviArea = New System.Windows.Forms.Button()
        Me._lblAccessiGiornalieri = New System.Windows.Forms.Label()
        Me._lblAccessi = New System.Windows.Forms.Label()
        Me._lblDescAccessiGiornalieri = New System.Windows.Forms.Label()
        Me._lblDescAccessi = New System.Windows.Forms.Label()
        Me._lblFinoAl = New System.Windows.Forms.Label()
        Me._lblValidaDal = New System.Windows.Forms.Label()
        Me._lblDescFinoAl = New System.Windows.Forms.Label()
        Me._lblDescValidaDal = New System.Windows.Forms.Label()
        Me._lblDescSottoaree = New System.Windows.Forms.Label()
        Me._btnSub16 = New System.Windows.Forms.Button()
        Me._btnSub15 = New System.Windows.Forms.Button()
        Me._btnSub14 = New System.Windows.Forms.Button()
        Me._btnSub13 = New System.Windows.Forms.Button()
        Me._btnSub12 = New System.Windows.Forms.Button()
        Me._btnSub11 = New System.Windows.Forms.Button()
        Me._btnSub10 = New System.Windows.Forms.Button()
        Me._btnSub09 = New System.Windows.Forms.Button()
        Me._btnSub08 = New System.Windows.Forms.Button()
        Me._btnSub07 = New System.Windows.Forms.Button()
        Me._btnSub06 = New System.Windows.Forms.Button()
        Me._btnSub05 = New System.Windows.Forms.Button()
        Me._btnSub04 = New System.Windows.Forms.Button()
        Me._btnSub03 = New System.Windows.Forms.Button()
        Me._btnSub02 = New System.Windows.Forms.Button()
        Me._btnSub01 = New System.Windows.Forms.Button()
        Me._rdbAREA_5 = New System.Windows.Forms.RadioButton()
        Me._rdbAREA_4 = New System.Windows.Forms.RadioButton()
        Me._rdbAREA_3 = New System.Windows.Forms.RadioButton()
        Me._rdbAREA_2 = New System.Windows.Forms.RadioButton()
        Me._rdbAREA_1 = New System.Windows.Forms.RadioButton()
        Me._rdbAREA_0 = New System.Windows.Forms.RadioButton()
        Me._rtbTEST = New System.Windows.Forms.RichTextBox()
        Me._lblAccessiATTUALI = New System.Windows.Forms.Label()
        Me._lblAccessiGiornalieriATTUALI = New System.Windows.Forms.Label()
        Me._btnAzzeraContatori = New System.Windows.Forms.Button()
        CType(Me._pcbAzzurra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._grbControlloAccessi.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(401, 424)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 9
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_lblValore
        '
        Me._lblValore.BackColor = System.Drawing.SystemColors.Window
        Me._lblValore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblValore.ForeColor = System.Drawing.Color.Black
        Me._lblValore.Location = New System.Drawing.Point(128, 110)
        Me._lblValore.Name = "_lblValore"
        Me._lblValore.Size = New System.Drawing.Size(120, 37)
        Me._lblValore.TabIndex = 4
        Me._lblValore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescValore
        '
        Me._lblDescValore.BackColor = System.Drawing.Color.Silver
        Me._lblDescValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescValore.ForeColor = System.Drawing.Color.Black
        Me._lblDescValore.Location = New System.Drawing.Point(12, 110)
        Me._lblDescValore.Name = "_lblDescValore"
        Me._lblDescValore.Size = New System.Drawing.Size(110, 20)
        Me._lblDescValore.TabIndex = 3
        Me._lblDescValore.Text = "VALORE"
        Me._lblDescValore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblDescCodice
        '
        Me._lblDescCodice.BackColor = System.Drawing.Color.Silver
        Me._lblDescCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescCodice.ForeColor = System.Drawing.Color.Black
        Me._lblDescCodice.Location = New System.Drawing.Point(12, 79)
        Me._lblDescCodice.Name = "_lblDescCodice"
        Me._lblDescCodice.Size = New System.Drawing.Size(110, 20)
        Me._lblDescCodice.TabIndex = 1
        Me._lblDescCodice.Text = "CODICE"
        Me._lblDescCodice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblCodice
        '
        Me._lblCodice.BackColor = System.Drawing.SystemColors.Window
        Me._lblCodice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCodice.ForeColor = System.Drawing.Color.Black
        Me._lblCodice.Location = New System.Drawing.Point(128, 79)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(200, 20)
        Me._lblCodice.TabIndex = 2
        Me._lblCodice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnScarica
        '
        Me._btnScarica.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnScarica.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnScarica.ForeColor = System.Drawing.Color.Blue
        Me._btnScarica.Location = New System.Drawing.Point(98, 424)
        Me._btnScarica.Name = "_btnScarica"
        Me._btnScarica.Size = New System.Drawing.Size(80, 40)
        Me._btnScarica.TabIndex = 7
        Me._btnScarica.Text = "SCARICA"
        Me._btnScarica.UseVisualStyleBackColor = False
        '
        '_btnCarica
        '
        Me._btnCarica.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCarica.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCarica.ForeColor = System.Drawing.Color.Blue
        Me._btnCarica.Location = New System.Drawing.Point(12, 424)
        Me._btnCarica.Name = "_btnCarica"
        Me._btnCarica.Size = New System.Drawing.Size(80, 40)
        Me._btnCarica.TabIndex = 6
        Me._btnCarica.Text = "CARICA"
        Me._btnCarica.UseVisualStyleBackColor = False
        '
        '_tmrThread
        '
        Me._tmrThread.Enabled = True
        '
        '_pcbAzzurra
        '
        Me._pcbAzzurra.BackgroundImage = CType(resources.GetObject("_pcbAzzurra.BackgroundImage"), System.Drawing.Image)
        Me._pcbAzzurra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbAzzurra.Location = New System.Drawing.Point(12, 12)
        Me._pcbAzzurra.Name = "_pcbAzzurra"
        Me._pcbAzzurra.Size = New System.Drawing.Size(466, 52)
        Me._pcbAzzurra.TabIndex = 7
        Me._pcbAzzurra.TabStop = False
        '
        '_btnFormatta
        '
        Me._btnFormatta.BackColor = System.Drawing.Color.Red
        Me._btnFormatta.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnFormatta.ForeColor = System.Drawing.Color.White
        Me._btnFormatta.Location = New System.Drawing.Point(12, 424)
        Me._btnFormatta.Name = "_btnFormatta"
        Me._btnFormatta.Size = New System.Drawing.Size(227, 40)
        Me._btnFormatta.TabIndex = 8
        Me._btnFormatta.Text = "FORMATTA"
        Me._btnFormatta.UseVisualStyleBackColor = False
        Me._btnFormatta.Visible = False
        '
        '_grbControlloAccessi
        '
        Me._grbControlloAccessi.Controls.Add(Me._btnAzzeraContatori)
        Me._grbControlloAccessi.Controls.Add(Me._lblAccessiGiornalieriATTUALI)
        Me._grbControlloAccessi.Controls.Add(Me._lblAccessiATTUALI)
        Me._grbControlloAccessi.Controls.Add(Me._btnScriviArea)
        Me._grbControlloAccessi.Controls.Add(Me._lblAccessiGiornalieri)
        Me._grbControlloAccessi.Controls.Add(Me._lblAccessi)
        Me._grbControlloAccessi.Controls.Add(Me._lblDescAccessiGiornalieri)
        Me._grbControlloAccessi.Controls.Add(Me._lblDescAccessi)
        Me._grbControlloAccessi.Controls.Add(Me._lblFinoAl)
        Me._grbControlloAccessi.Controls.Add(Me._lblValidaDal)
        Me._grbControlloAccessi.Controls.Add(Me._lblDescFinoAl)
        Me._grbControlloAccessi.Controls.Add(Me._lblDescValidaDal)
        Me._grbControlloAccessi.Controls.Add(Me._lblDescSottoaree)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub16)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub15)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub14)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub13)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub12)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub11)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub10)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub09)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub08)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub07)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub06)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub05)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub04)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub03)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub02)
        Me._grbControlloAccessi.Controls.Add(Me._btnSub01)
        Me._grbControlloAccessi.Controls.Add(Me._rdbAREA_5)
        Me._grbControlloAccessi.Controls.Add(Me._rdbAREA_4)
        Me._grbControlloAccessi.Controls.Add(Me._rdbAREA_3)
        Me._grbControlloAccessi.Controls.Add(Me._rdbAREA_2)
        Me._grbControlloAccessi.Controls.Add(Me._rdbAREA_1)
        Me._grbControlloAccessi.Controls.Add(Me._rdbAREA_0)
        Me._grbControlloAccessi.ForeColor = System.Drawing.Color.Black
        Me._grbControlloAccessi.Location = New System.Drawing.Point(12, 158)
        Me._grbControlloAccessi.Name = "_grbControlloAccessi"
        Me._grbControlloAccessi.Size = New System.Drawing.Size(466, 253)
        Me._grbControlloAccessi.TabIndex = 5
        Me._grbControlloAccessi.TabStop = False
        Me._grbControlloAccessi.Text = "  CONTROLLO ACCESSI  "
        '
        '_btnScriviArea
        '
        Me._btnScriviArea.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnScriviArea.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnScriviArea.ForeColor = System.Drawing.Color.Blue
        Me._btnScriviArea.Location = New System.Drawing.Point(320, 201)
        Me._btnScriviArea.Name = "_btnScriviArea"
        Me._btnScriviArea.Size = New System.Drawing.Size(134, 40)
        Me._btnScriviArea.TabIndex = 34
        Me._btnScriviArea.Text = "SCRIVI AREA"
        Me._btnScriviArea.UseVisualStyleBackColor = False
        '
        '_lblAccessiGiornalieri
        '
        Me._lblAccessiGiornalieri.BackColor = System.Drawing.SystemColors.Window
        Me._lblAccessiGiornalieri.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblAccessiGiornalieri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAccessiGiornalieri.ForeColor = System.Drawing.Color.Black
        Me._lblAccessiGiornalieri.Location = New System.Drawing.Point(285, 166)
        Me._lblAccessiGiornalieri.Name = "_lblAccessiGiornalieri"
        Me._lblAccessiGiornalieri.Size = New System.Drawing.Size(75, 20)
        Me._lblAccessiGiornalieri.TabIndex = 31
        Me._lblAccessiGiornalieri.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblAccessi
        '
        Me._lblAccessi.BackColor = System.Drawing.SystemColors.Window
        Me._lblAccessi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblAccessi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAccessi.ForeColor = System.Drawing.Color.Black
        Me._lblAccessi.Location = New System.Drawing.Point(121, 166)
        Me._lblAccessi.Name = "_lblAccessi"
        Me._lblAccessi.Size = New System.Drawing.Size(75, 20)
        Me._lblAccessi.TabIndex = 28
        Me._lblAccessi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescAccessiGiornalieri
        '
        Me._lblDescAccessiGiornalieri.BackColor = System.Drawing.Color.Silver
        Me._lblDescAccessiGiornalieri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescAccessiGiornalieri.ForeColor = System.Drawing.Color.Black
        Me._lblDescAccessiGiornalieri.Location = New System.Drawing.Point(285, 146)
        Me._lblDescAccessiGiornalieri.Name = "_lblDescAccessiGiornalieri"
        Me._lblDescAccessiGiornalieri.Size = New System.Drawing.Size(158, 20)
        Me._lblDescAccessiGiornalieri.TabIndex = 30
        Me._lblDescAccessiGiornalieri.Text = "ACCESSI GIORNALIERI (Max)"
        Me._lblDescAccessiGiornalieri.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescAccessi
        '
        Me._lblDescAccessi.BackColor = System.Drawing.Color.Silver
        Me._lblDescAccessi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescAccessi.ForeColor = System.Drawing.Color.Black
        Me._lblDescAccessi.Location = New System.Drawing.Point(121, 146)
        Me._lblDescAccessi.Name = "_lblDescAccessi"
        Me._lblDescAccessi.Size = New System.Drawing.Size(158, 20)
        Me._lblDescAccessi.TabIndex = 27
        Me._lblDescAccessi.Text = "ACCESSI"
        Me._lblDescAccessi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblFinoAl
        '
        Me._lblFinoAl.BackColor = System.Drawing.SystemColors.Window
        Me._lblFinoAl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblFinoAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFinoAl.ForeColor = System.Drawing.Color.Black
        Me._lblFinoAl.Location = New System.Drawing.Point(285, 123)
        Me._lblFinoAl.Name = "_lblFinoAl"
        Me._lblFinoAl.Size = New System.Drawing.Size(158, 20)
        Me._lblFinoAl.TabIndex = 26
        Me._lblFinoAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblValidaDal
        '
        Me._lblValidaDal.BackColor = System.Drawing.SystemColors.Window
        Me._lblValidaDal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblValidaDal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblValidaDal.ForeColor = System.Drawing.Color.Black
        Me._lblValidaDal.Location = New System.Drawing.Point(121, 123)
        Me._lblValidaDal.Name = "_lblValidaDal"
        Me._lblValidaDal.Size = New System.Drawing.Size(158, 20)
        Me._lblValidaDal.TabIndex = 24
        Me._lblValidaDal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescFinoAl
        '
        Me._lblDescFinoAl.BackColor = System.Drawing.Color.Silver
        Me._lblDescFinoAl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescFinoAl.ForeColor = System.Drawing.Color.Black
        Me._lblDescFinoAl.Location = New System.Drawing.Point(285, 103)
        Me._lblDescFinoAl.Name = "_lblDescFinoAl"
        Me._lblDescFinoAl.Size = New System.Drawing.Size(158, 20)
        Me._lblDescFinoAl.TabIndex = 25
        Me._lblDescFinoAl.Text = "FINO AL"
        Me._lblDescFinoAl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescValidaDal
        '
        Me._lblDescValidaDal.BackColor = System.Drawing.Color.Silver
        Me._lblDescValidaDal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescValidaDal.ForeColor = System.Drawing.Color.Black
        Me._lblDescValidaDal.Location = New System.Drawing.Point(121, 103)
        Me._lblDescValidaDal.Name = "_lblDescValidaDal"
        Me._lblDescValidaDal.Size = New System.Drawing.Size(158, 20)
        Me._lblDescValidaDal.TabIndex = 23
        Me._lblDescValidaDal.Text = "VALIDA DAL"
        Me._lblDescValidaDal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDescSottoaree
        '
        Me._lblDescSottoaree.BackColor = System.Drawing.Color.Silver
        Me._lblDescSottoaree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescSottoaree.ForeColor = System.Drawing.Color.Black
        Me._lblDescSottoaree.Location = New System.Drawing.Point(121, 19)
        Me._lblDescSottoaree.Name = "_lblDescSottoaree"
        Me._lblDescSottoaree.Size = New System.Drawing.Size(322, 20)
        Me._lblDescSottoaree.TabIndex = 6
        Me._lblDescSottoaree.Text = "SOTTOAREE"
        Me._lblDescSottoaree.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnSub16
        '
        Me._btnSub16.Location = New System.Drawing.Point(408, 71)
        Me._btnSub16.Name = "_btnSub16"
        Me._btnSub16.Size = New System.Drawing.Size(35, 23)
        Me._btnSub16.TabIndex = 22
        Me._btnSub16.Text = "16"
        Me._btnSub16.UseVisualStyleBackColor = True
        '
        '_btnSub15
        '
        Me._btnSub15.Location = New System.Drawing.Point(367, 71)
        Me._btnSub15.Name = "_btnSub15"
        Me._btnSub15.Size = New System.Drawing.Size(35, 23)
        Me._btnSub15.TabIndex = 21
        Me._btnSub15.Text = "15"
        Me._btnSub15.UseVisualStyleBackColor = True
        '
        '_btnSub14
        '
        Me._btnSub14.Location = New System.Drawing.Point(326, 71)
        Me._btnSub14.Name = "_btnSub14"
        Me._btnSub14.Size = New System.Drawing.Size(35, 23)
        Me._btnSub14.TabIndex = 20
        Me._btnSub14.Text = "14"
        Me._btnSub14.UseVisualStyleBackColor = True
        '
        '_btnSub13
        '
        Me._btnSub13.Location = New System.Drawing.Point(285, 71)
        Me._btnSub13.Name = "_btnSub13"
        Me._btnSub13.Size = New System.Drawing.Size(35, 23)
        Me._btnSub13.TabIndex = 19
        Me._btnSub13.Text = "13"
        Me._btnSub13.UseVisualStyleBackColor = True
        '
        '_btnSub12
        '
        Me._btnSub12.Location = New System.Drawing.Point(244, 71)
        Me._btnSub12.Name = "_btnSub12"
        Me._btnSub12.Size = New System.Drawing.Size(35, 23)
        Me._btnSub12.TabIndex = 18
        Me._btnSub12.Text = "12"
        Me._btnSub12.UseVisualStyleBackColor = True
        '
        '_btnSub11
        '
        Me._btnSub11.Location = New System.Drawing.Point(203, 71)
        Me._btnSub11.Name = "_btnSub11"
        Me._btnSub11.Size = New System.Drawing.Size(35, 23)
        Me._btnSub11.TabIndex = 17
        Me._btnSub11.Text = "11"
        Me._btnSub11.UseVisualStyleBackColor = True
        '
        '_btnSub10
        '
        Me._btnSub10.Location = New System.Drawing.Point(162, 71)
        Me._btnSub10.Name = "_btnSub10"
        Me._btnSub10.Size = New System.Drawing.Size(35, 23)
        Me._btnSub10.TabIndex = 16
        Me._btnSub10.Text = "10"
        Me._btnSub10.UseVisualStyleBackColor = True
        '
        '_btnSub09
        '
        Me._btnSub09.Location = New System.Drawing.Point(121, 71)
        Me._btnSub09.Name = "_btnSub09"
        Me._btnSub09.Size = New System.Drawing.Size(35, 23)
        Me._btnSub09.TabIndex = 15
        Me._btnSub09.Text = "9"
        Me._btnSub09.UseVisualStyleBackColor = True
        '
        '_btnSub08
        '
        Me._btnSub08.Location = New System.Drawing.Point(408, 42)
        Me._btnSub08.Name = "_btnSub08"
        Me._btnSub08.Size = New System.Drawing.Size(35, 23)
        Me._btnSub08.TabIndex = 14
        Me._btnSub08.Text = "8"
        Me._btnSub08.UseVisualStyleBackColor = True
        '
        '_btnSub07
        '
        Me._btnSub07.Location = New System.Drawing.Point(367, 42)
        Me._btnSub07.Name = "_btnSub07"
        Me._btnSub07.Size = New System.Drawing.Size(35, 23)
        Me._btnSub07.TabIndex = 13
        Me._btnSub07.Text = "7"
        Me._btnSub07.UseVisualStyleBackColor = True
        '
        '_btnSub06
        '
        Me._btnSub06.Location = New System.Drawing.Point(326, 42)
        Me._btnSub06.Name = "_btnSub06"
        Me._btnSub06.Size = New System.Drawing.Size(35, 23)
        Me._btnSub06.TabIndex = 12
        Me._btnSub06.Text = "6"
        Me._btnSub06.UseVisualStyleBackColor = True
        '
        '_btnSub05
        '
        Me._btnSub05.Location = New System.Drawing.Point(285, 42)
        Me._btnSub05.Name = "_btnSub05"
        Me._btnSub05.Size = New System.Drawing.Size(35, 23)
        Me._btnSub05.TabIndex = 11
        Me._btnSub05.Text = "5"
        Me._btnSub05.UseVisualStyleBackColor = True
        '
        '_btnSub04
        '
        Me._btnSub04.Location = New System.Drawing.Point(244, 42)
        Me._btnSub04.Name = "_btnSub04"
        Me._btnSub04.Size = New System.Drawing.Size(35, 23)
        Me._btnSub04.TabIndex = 10
        Me._btnSub04.Text = "4"
        Me._btnSub04.UseVisualStyleBackColor = True
        '
        '_btnSub03
        '
        Me._btnSub03.Location = New System.Drawing.Point(203, 42)
        Me._btnSub03.Name = "_btnSub03"
        Me._btnSub03.Size = New System.Drawing.Size(35, 23)
        Me._btnSub03.TabIndex = 9
        Me._btnSub03.Text = "3"
        Me._btnSub03.UseVisualStyleBackColor = True
        '
        '_btnSub02
        '
        Me._btnSub02.Location = New System.Drawing.Point(162, 42)
        Me._btnSub02.Name = "_btnSub02"
        Me._btnSub02.Size = New System.Drawing.Size(35, 23)
        Me._btnSub02.TabIndex = 8
        Me._btnSub02.Text = "2"
        Me._btnSub02.UseVisualStyleBackColor = True
        '
        '_btnSub01
        '
        Me._btnSub01.Location = New System.Drawing.Point(121, 42)
        Me._btnSub01.Name = "_btnSub01"
        Me._btnSub01.Size = New System.Drawing.Size(35, 23)
        Me._btnSub01.TabIndex = 7
        Me._btnSub01.Text = "1"
        Me._btnSub01.UseVisualStyleBackColor = True
        '
        '_rdbAREA_5
        '
        Me._rdbAREA_5.AutoSize = True
        Me._rdbAREA_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbAREA_5.Location = New System.Drawing.Point(17, 171)
        Me._rdbAREA_5.Name = "_rdbAREA_5"
        Me._rdbAREA_5.Size = New System.Drawing.Size(73, 20)
        Me._rdbAREA_5.TabIndex = 5
        Me._rdbAREA_5.TabStop = True
        Me._rdbAREA_5.Text = "AREA 5"
        Me._rdbAREA_5.UseVisualStyleBackColor = True
        '
        '_rdbAREA_4
        '
        Me._rdbAREA_4.AutoSize = True
        Me._rdbAREA_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbAREA_4.Location = New System.Drawing.Point(17, 145)
        Me._rdbAREA_4.Name = "_rdbAREA_4"
        Me._rdbAREA_4.Size = New System.Drawing.Size(73, 20)
        Me._rdbAREA_4.TabIndex = 4
        Me._rdbAREA_4.TabStop = True
        Me._rdbAREA_4.Text = "AREA 4"
        Me._rdbAREA_4.UseVisualStyleBackColor = True
        '
        '_rdbAREA_3
        '
        Me._rdbAREA_3.AutoSize = True
        Me._rdbAREA_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbAREA_3.Location = New System.Drawing.Point(17, 119)
        Me._rdbAREA_3.Name = "_rdbAREA_3"
        Me._rdbAREA_3.Size = New System.Drawing.Size(73, 20)
        Me._rdbAREA_3.TabIndex = 3
        Me._rdbAREA_3.TabStop = True
        Me._rdbAREA_3.Text = "AREA 3"
        Me._rdbAREA_3.UseVisualStyleBackColor = True
        '
        '_rdbAREA_2
        '
        Me._rdbAREA_2.AutoSize = True
        Me._rdbAREA_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbAREA_2.Location = New System.Drawing.Point(17, 93)
        Me._rdbAREA_2.Name = "_rdbAREA_2"
        Me._rdbAREA_2.Size = New System.Drawing.Size(73, 20)
        Me._rdbAREA_2.TabIndex = 2
        Me._rdbAREA_2.TabStop = True
        Me._rdbAREA_2.Text = "AREA 2"
        Me._rdbAREA_2.UseVisualStyleBackColor = True
        '
        '_rdbAREA_1
        '
        Me._rdbAREA_1.AutoSize = True
        Me._rdbAREA_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbAREA_1.Location = New System.Drawing.Point(17, 67)
        Me._rdbAREA_1.Name = "_rdbAREA_1"
        Me._rdbAREA_1.Size = New System.Drawing.Size(73, 20)
        Me._rdbAREA_1.TabIndex = 1
        Me._rdbAREA_1.TabStop = True
        Me._rdbAREA_1.Text = "AREA 1"
        Me._rdbAREA_1.UseVisualStyleBackColor = True
        '
        '_rdbAREA_0
        '
        Me._rdbAREA_0.AutoSize = True
        Me._rdbAREA_0.BackColor = System.Drawing.Color.Silver
        Me._rdbAREA_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbAREA_0.Location = New System.Drawing.Point(17, 41)
        Me._rdbAREA_0.Name = "_rdbAREA_0"
        Me._rdbAREA_0.Size = New System.Drawing.Size(73, 20)
        Me._rdbAREA_0.TabIndex = 0
        Me._rdbAREA_0.TabStop = True
        Me._rdbAREA_0.Text = "AREA 0"
        Me._rdbAREA_0.UseVisualStyleBackColor = False
        '
        '_rtbTEST
        '
        Me._rtbTEST.BackColor = System.Drawing.Color.Blue
        Me._rtbTEST.ForeColor = System.Drawing.Color.White
        Me._rtbTEST.Location = New System.Drawing.Point(368, 80)
        Me._rtbTEST.Name = "_rtbTEST"
        Me._rtbTEST.Size = New System.Drawing.Size(110, 61)
        Me._rtbTEST.TabIndex = 0
        Me._rtbTEST.Text = ""
        Me._rtbTEST.Visible = False
        '
        '_lblAccessiATTUALI
        '
        Me._lblAccessiATTUALI.BackColor = System.Drawing.Color.Silver
        Me._lblAccessiATTUALI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblAccessiATTUALI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAccessiATTUALI.ForeColor = System.Drawing.Color.Black
        Me._lblAccessiATTUALI.Location = New System.Drawing.Point(204, 166)
        Me._lblAccessiATTUALI.Name = "_lblAccessiATTUALI"
        Me._lblAccessiATTUALI.Size = New System.Drawing.Size(75, 20)
        Me._lblAccessiATTUALI.TabIndex = 29
        Me._lblAccessiATTUALI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblAccessiGiornalieriATTUALI
        '
        Me._lblAccessiGiornalieriATTUALI.BackColor = System.Drawing.Color.Silver
        Me._lblAccessiGiornalieriATTUALI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblAccessiGiornalieriATTUALI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAccessiGiornalieriATTUALI.ForeColor = System.Drawing.Color.Black
        Me._lblAccessiGiornalieriATTUALI.Location = New System.Drawing.Point(368, 166)
        Me._lblAccessiGiornalieriATTUALI.Name = "_lblAccessiGiornalieriATTUALI"
        Me._lblAccessiGiornalieriATTUALI.Size = New System.Drawing.Size(75, 20)
        Me._lblAccessiGiornalieriATTUALI.TabIndex = 32
        Me._lblAccessiGiornalieriATTUALI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnAzzeraContatori
        '
        Me._btnAzzeraContatori.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAzzeraContatori.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAzzeraContatori.ForeColor = System.Drawing.Color.Blue
        Me._btnAzzeraContatori.Location = New System.Drawing.Point(121, 201)
        Me._btnAzzeraContatori.Name = "_btnAzzeraContatori"
        Me._btnAzzeraContatori.Size = New System.Drawing.Size(134, 40)
        Me._btnAzzeraContatori.TabIndex = 33
        Me._btnAzzeraContatori.Text = "AZZERA CONTATORI"
        Me._btnAzzeraContatori.UseVisualStyleBackColor = False
        '
        'B040_DispositivoAzzurra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(494, 476)
        Me.Controls.Add(Me._rtbTEST)
        Me.Controls.Add(Me._grbControlloAccessi)
        Me.Controls.Add(Me._btnFormatta)
        Me.Controls.Add(Me._pcbAzzurra)
        Me.Controls.Add(Me._btnScarica)
        Me.Controls.Add(Me._lblValore)
        Me.Controls.Add(Me._btnCarica)
        Me.Controls.Add(Me._lblDescValore)
        Me.Controls.Add(Me._lblDescCodice)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblCodice)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B040_DispositivoAzzurra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcbAzzurra, System.ComponentModel.ISupportInitialize).EndInit()
        Me._grbControlloAccessi.ResumeLayout(False)
        Me._grbControlloAccessi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _lblDescCodice As System.Windows.Forms.Label
    Friend WithEvents _btnScarica As System.Windows.Forms.Button
    Friend WithEvents _btnCarica As System.Windows.Forms.Button
    Friend WithEvents _lblDescValore As System.Windows.Forms.Label
    Friend WithEvents _lblValore As System.Windows.Forms.Label
    Friend WithEvents _tmrThread As System.Windows.Forms.Timer
    Friend WithEvents _pcbAzzurra As System.Windows.Forms.PictureBox
    Friend WithEvents _btnFormatta As System.Windows.Forms.Button
    Friend WithEvents _grbControlloAccessi As System.Windows.Forms.GroupBox
    Friend WithEvents _btnSub03 As System.Windows.Forms.Button
    Friend WithEvents _btnSub02 As System.Windows.Forms.Button
    Friend WithEvents _btnSub01 As System.Windows.Forms.Button
    Friend WithEvents _rdbAREA_5 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbAREA_4 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbAREA_3 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbAREA_2 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbAREA_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbAREA_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _btnSub16 As System.Windows.Forms.Button
    Friend WithEvents _btnSub15 As System.Windows.Forms.Button
    Friend WithEvents _btnSub14 As System.Windows.Forms.Button
    Friend WithEvents _btnSub13 As System.Windows.Forms.Button
    Friend WithEvents _btnSub12 As System.Windows.Forms.Button
    Friend WithEvents _btnSub11 As System.Windows.Forms.Button
    Friend WithEvents _btnSub10 As System.Windows.Forms.Button
    Friend WithEvents _btnSub09 As System.Windows.Forms.Button
    Friend WithEvents _btnSub08 As System.Windows.Forms.Button
    Friend WithEvents _btnSub07 As System.Windows.Forms.Button
    Friend WithEvents _btnSub06 As System.Windows.Forms.Button
    Friend WithEvents _btnSub05 As System.Windows.Forms.Button
    Friend WithEvents _btnSub04 As System.Windows.Forms.Button
    Friend WithEvents _lblFinoAl As System.Windows.Forms.Label
    Friend WithEvents _lblValidaDal As System.Windows.Forms.Label
    Friend WithEvents _lblDescFinoAl As System.Windows.Forms.Label
    Friend WithEvents _lblDescValidaDal As System.Windows.Forms.Label
    Friend WithEvents _lblDescSottoaree As System.Windows.Forms.Label
    Friend WithEvents _lblAccessiGiornalieri As System.Windows.Forms.Label
    Friend WithEvents _lblAccessi As System.Windows.Forms.Label
    Friend WithEvents _lblDescAccessiGiornalieri As System.Windows.Forms.Label
    Friend WithEvents _lblDescAccessi As System.Windows.Forms.Label
    Friend WithEvents _btnScriviArea As System.Windows.Forms.Button
    Friend WithEvents _rtbTEST As System.Windows.Forms.RichTextBox
    Friend WithEvents _lblAccessiGiornalieriATTUALI As System.Windows.Forms.Label
    Friend WithEvents _lblAccessiATTUALI As System.Windows.Forms.Label
    Friend WithEvents _btnAzzeraContatori As System.Windows.Forms.Button
End Class
