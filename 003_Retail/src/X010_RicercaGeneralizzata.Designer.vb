<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class X010_RicercaGeneralizzata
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(X010_RicercaGeneralizzata))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._lblDENOMINAZIONE = New System.Windows.Forms.Label()
        Me._lblCODICE = New System.Windows.Forms.Label()
        Me._lblTEST = New System.Windows.Forms.Label()
        Me._pcbCheck = New System.Windows.Forms.PictureBox()
        Me._lblRicercaPer = New System.Windows.Forms.Label()
        Me._txtRicerca = New System.Windows.Forms.TextBox()
        Me._dgvRicerca = New System.Windows.Forms.DataGridView()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._btnKeyboard = New System.Windows.Forms.Button()
        CType(Me._pcbCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvRicerca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblTitolo
        '
        Me._lblTitolo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(844, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "RICERCA"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDENOMINAZIONE
        '
        Me._lblDENOMINAZIONE.BackColor = System.Drawing.Color.Gold
        Me._lblDENOMINAZIONE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDENOMINAZIONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDENOMINAZIONE.Location = New System.Drawing.Point(294, 50)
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
        Me._lblCODICE.Location = New System.Drawing.Point(119, 50)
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
        Me._lblTEST.Location = New System.Drawing.Point(13, 50)
        Me._lblTEST.Name = "_lblTEST"
        Me._lblTEST.Size = New System.Drawing.Size(100, 23)
        Me._lblTEST.TabIndex = 1
        Me._lblTEST.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblTEST.Visible = False
        '
        '_pcbCheck
        '
        Me._pcbCheck.BackgroundImage = CType(resources.GetObject("_pcbCheck.BackgroundImage"), System.Drawing.Image)
        Me._pcbCheck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbCheck.Location = New System.Drawing.Point(636, 55)
        Me._pcbCheck.Name = "_pcbCheck"
        Me._pcbCheck.Size = New System.Drawing.Size(60, 60)
        Me._pcbCheck.TabIndex = 123
        Me._pcbCheck.TabStop = False
        Me._pcbCheck.Visible = False
        '
        '_lblRicercaPer
        '
        Me._lblRicercaPer.AutoSize = True
        Me._lblRicercaPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRicercaPer.ForeColor = System.Drawing.Color.Black
        Me._lblRicercaPer.Location = New System.Drawing.Point(176, 82)
        Me._lblRicercaPer.Name = "_lblRicercaPer"
        Me._lblRicercaPer.Size = New System.Drawing.Size(78, 16)
        Me._lblRicercaPer.TabIndex = 4
        Me._lblRicercaPer.Text = "Ricerca per"
        '
        '_txtRicerca
        '
        Me._txtRicerca.BackColor = System.Drawing.Color.White
        Me._txtRicerca.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtRicerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtRicerca.ForeColor = System.Drawing.Color.Black
        Me._txtRicerca.Location = New System.Drawing.Point(294, 79)
        Me._txtRicerca.Name = "_txtRicerca"
        Me._txtRicerca.Size = New System.Drawing.Size(307, 22)
        Me._txtRicerca.TabIndex = 5
        '
        '_dgvRicerca
        '
        Me._dgvRicerca.AllowUserToAddRows = False
        Me._dgvRicerca.AllowUserToDeleteRows = False
        Me._dgvRicerca.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me._dgvRicerca.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvRicerca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._dgvRicerca.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgvRicerca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvRicerca.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._dgvRicerca.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvRicerca.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgvRicerca.Location = New System.Drawing.Point(14, 124)
        Me._dgvRicerca.MultiSelect = False
        Me._dgvRicerca.Name = "_dgvRicerca"
        Me._dgvRicerca.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvRicerca.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgvRicerca.RowTemplate.Height = 40
        Me._dgvRicerca.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvRicerca.Size = New System.Drawing.Size(842, 350)
        Me._dgvRicerca.TabIndex = 6
        '
        '_btnChiudi
        '
        Me._btnChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        '_btnKeyboard
        '
        Me._btnKeyboard.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnKeyboard.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnKeyboard.ForeColor = System.Drawing.Color.Blue
        Me._btnKeyboard.Location = New System.Drawing.Point(14, 480)
        Me._btnKeyboard.Name = "_btnKeyboard"
        Me._btnKeyboard.Size = New System.Drawing.Size(80, 40)
        Me._btnKeyboard.TabIndex = 7
        Me._btnKeyboard.Text = "TASTIERA"
        Me._btnKeyboard.UseVisualStyleBackColor = False
        '
        'X010_RicercaGeneralizzata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(868, 526)
        Me.Controls.Add(Me._pcbCheck)
        Me.Controls.Add(Me._btnKeyboard)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._dgvRicerca)
        Me.Controls.Add(Me._lblDENOMINAZIONE)
        Me.Controls.Add(Me._lblCODICE)
        Me.Controls.Add(Me._lblTEST)
        Me.Controls.Add(Me._lblRicercaPer)
        Me.Controls.Add(Me._txtRicerca)
        Me.Controls.Add(Me._lblTitolo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "X010_RicercaGeneralizzata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcbCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvRicerca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblDENOMINAZIONE As System.Windows.Forms.Label
    Friend WithEvents _lblCODICE As System.Windows.Forms.Label
    Friend WithEvents _lblTEST As System.Windows.Forms.Label
    Friend WithEvents _pcbCheck As System.Windows.Forms.PictureBox
    Friend WithEvents _lblRicercaPer As System.Windows.Forms.Label
    Friend WithEvents _txtRicerca As System.Windows.Forms.TextBox
    Friend WithEvents _dgvRicerca As System.Windows.Forms.DataGridView
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnKeyboard As System.Windows.Forms.Button
End Class
