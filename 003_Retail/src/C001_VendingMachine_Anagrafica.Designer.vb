Partial Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._bnRipulisci = New System.Windows.Forms.Button
        Me._bnEsci = New System.Windows.Forms.Button
        Me._tbMachines = New System.Windows.Forms.TabControl
        Me._tbPageLSRV = New System.Windows.Forms.TabPage
        Me._dgv_IdTouch = New System.Windows.Forms.DataGridView
        Me._dgv_operatori = New System.Windows.Forms.DataGridView
        Me._dgv_postazioni = New System.Windows.Forms.DataGridView
        Me._dgv_clienti = New System.Windows.Forms.DataGridView
        Me._dgvLSRV = New System.Windows.Forms.DataGridView
        Me._tbPagEVX = New System.Windows.Forms.TabPage
        Me._dgvEVX = New System.Windows.Forms.DataGridView
        Me._tbPagAM = New System.Windows.Forms.TabPage
        Me._dgvAM = New System.Windows.Forms.DataGridView
        Me._tbPagTecnoD = New System.Windows.Forms.TabPage
        Me._dgvTecnoD = New System.Windows.Forms.DataGridView
        Me.AddMachine = New System.Windows.Forms.Button
        Me._BnArresta = New System.Windows.Forms.Button
        Me._bnAvvia = New System.Windows.Forms.Button
        Me._tbPageAutomatika = New System.Windows.Forms.TabPage
        Me._dgvAutoMatika = New System.Windows.Forms.DataGridView
        Me._tbMachines.SuspendLayout()
        Me._tbPageLSRV.SuspendLayout()
        CType(Me._dgv_IdTouch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_operatori, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_postazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_clienti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvLSRV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbPagEVX.SuspendLayout()
        CType(Me._dgvEVX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbPagAM.SuspendLayout()
        CType(Me._dgvAM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbPagTecnoD.SuspendLayout()
        CType(Me._dgvTecnoD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._tbPageAutomatika.SuspendLayout()
        CType(Me._dgvAutoMatika, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnRipulisci
        '
        Me._bnRipulisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRipulisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRipulisci.ForeColor = System.Drawing.Color.White
        Me._bnRipulisci.Location = New System.Drawing.Point(757, 320)
        Me._bnRipulisci.Name = "_bnRipulisci"
        Me._bnRipulisci.Size = New System.Drawing.Size(118, 47)
        Me._bnRipulisci.TabIndex = 277
        Me._bnRipulisci.Text = "RIPULISCI"
        Me._bnRipulisci.UseVisualStyleBackColor = False
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(757, 369)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(118, 47)
        Me._bnEsci.TabIndex = 276
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_tbMachines
        '
        Me._tbMachines.Controls.Add(Me._tbPageLSRV)
        Me._tbMachines.Controls.Add(Me._tbPagEVX)
        Me._tbMachines.Controls.Add(Me._tbPagAM)
        Me._tbMachines.Controls.Add(Me._tbPagTecnoD)
        Me._tbMachines.Controls.Add(Me._tbPageAutomatika)
        Me._tbMachines.Location = New System.Drawing.Point(10, 4)
        Me._tbMachines.Name = "_tbMachines"
        Me._tbMachines.SelectedIndex = 0
        Me._tbMachines.Size = New System.Drawing.Size(865, 310)
        Me._tbMachines.TabIndex = 279
        '
        '_tbPageLSRV
        '
        Me._tbPageLSRV.BackColor = System.Drawing.Color.Gainsboro
        Me._tbPageLSRV.Controls.Add(Me._dgv_IdTouch)
        Me._tbPageLSRV.Controls.Add(Me._dgv_operatori)
        Me._tbPageLSRV.Controls.Add(Me._dgv_postazioni)
        Me._tbPageLSRV.Controls.Add(Me._dgv_clienti)
        Me._tbPageLSRV.Controls.Add(Me._dgvLSRV)
        Me._tbPageLSRV.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbPageLSRV.Location = New System.Drawing.Point(4, 22)
        Me._tbPageLSRV.Name = "_tbPageLSRV"
        Me._tbPageLSRV.Padding = New System.Windows.Forms.Padding(3)
        Me._tbPageLSRV.Size = New System.Drawing.Size(857, 284)
        Me._tbPageLSRV.TabIndex = 0
        Me._tbPageLSRV.Text = "LaserVideo"
        Me._tbPageLSRV.UseVisualStyleBackColor = True
        '
        '_dgv_IdTouch
        '
        Me._dgv_IdTouch.AllowUserToAddRows = False
        Me._dgv_IdTouch.AllowUserToDeleteRows = False
        Me._dgv_IdTouch.AllowUserToResizeColumns = False
        Me._dgv_IdTouch.AllowUserToResizeRows = False
        Me._dgv_IdTouch.BackgroundColor = System.Drawing.Color.White
        Me._dgv_IdTouch.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me._dgv_IdTouch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_IdTouch.ColumnHeadersVisible = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_IdTouch.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_IdTouch.GridColor = System.Drawing.Color.Black
        Me._dgv_IdTouch.Location = New System.Drawing.Point(545, 68)
        Me._dgv_IdTouch.MultiSelect = False
        Me._dgv_IdTouch.Name = "_dgv_IdTouch"
        Me._dgv_IdTouch.RowHeadersVisible = False
        Me._dgv_IdTouch.RowHeadersWidth = 4
        Me._dgv_IdTouch.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_IdTouch.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_IdTouch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_IdTouch.Size = New System.Drawing.Size(127, 124)
        Me._dgv_IdTouch.TabIndex = 283
        Me._dgv_IdTouch.Visible = False
        '
        '_dgv_operatori
        '
        Me._dgv_operatori.AllowUserToAddRows = False
        Me._dgv_operatori.AllowUserToDeleteRows = False
        Me._dgv_operatori.AllowUserToResizeColumns = False
        Me._dgv_operatori.AllowUserToResizeRows = False
        Me._dgv_operatori.BackgroundColor = System.Drawing.Color.White
        Me._dgv_operatori.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me._dgv_operatori.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_operatori.ColumnHeadersVisible = False
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_operatori.DefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_operatori.GridColor = System.Drawing.Color.Black
        Me._dgv_operatori.Location = New System.Drawing.Point(698, 112)
        Me._dgv_operatori.MultiSelect = False
        Me._dgv_operatori.Name = "_dgv_operatori"
        Me._dgv_operatori.RowHeadersVisible = False
        Me._dgv_operatori.RowHeadersWidth = 4
        Me._dgv_operatori.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_operatori.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_operatori.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_operatori.Size = New System.Drawing.Size(130, 124)
        Me._dgv_operatori.TabIndex = 282
        Me._dgv_operatori.Visible = False
        '
        '_dgv_postazioni
        '
        Me._dgv_postazioni.AllowUserToAddRows = False
        Me._dgv_postazioni.AllowUserToDeleteRows = False
        Me._dgv_postazioni.AllowUserToResizeColumns = False
        Me._dgv_postazioni.AllowUserToResizeRows = False
        Me._dgv_postazioni.BackgroundColor = System.Drawing.Color.White
        Me._dgv_postazioni.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me._dgv_postazioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_postazioni.ColumnHeadersVisible = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_postazioni.DefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_postazioni.GridColor = System.Drawing.Color.Black
        Me._dgv_postazioni.Location = New System.Drawing.Point(545, 112)
        Me._dgv_postazioni.MultiSelect = False
        Me._dgv_postazioni.Name = "_dgv_postazioni"
        Me._dgv_postazioni.RowHeadersVisible = False
        Me._dgv_postazioni.RowHeadersWidth = 4
        Me._dgv_postazioni.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_postazioni.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_postazioni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_postazioni.Size = New System.Drawing.Size(200, 124)
        Me._dgv_postazioni.TabIndex = 281
        Me._dgv_postazioni.Visible = False
        '
        '_dgv_clienti
        '
        Me._dgv_clienti.AllowUserToAddRows = False
        Me._dgv_clienti.AllowUserToDeleteRows = False
        Me._dgv_clienti.AllowUserToResizeColumns = False
        Me._dgv_clienti.AllowUserToResizeRows = False
        Me._dgv_clienti.BackgroundColor = System.Drawing.Color.White
        Me._dgv_clienti.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me._dgv_clienti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_clienti.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_clienti.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_clienti.GridColor = System.Drawing.Color.Black
        Me._dgv_clienti.Location = New System.Drawing.Point(450, 112)
        Me._dgv_clienti.MultiSelect = False
        Me._dgv_clienti.Name = "_dgv_clienti"
        Me._dgv_clienti.RowHeadersVisible = False
        Me._dgv_clienti.RowHeadersWidth = 4
        Me._dgv_clienti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_clienti.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_clienti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_clienti.Size = New System.Drawing.Size(150, 124)
        Me._dgv_clienti.TabIndex = 280
        Me._dgv_clienti.Visible = False
        '
        '_dgvLSRV
        '
        Me._dgvLSRV.AllowUserToAddRows = False
        Me._dgvLSRV.AllowUserToDeleteRows = False
        Me._dgvLSRV.AllowUserToResizeColumns = False
        Me._dgvLSRV.AllowUserToResizeRows = False
        Me._dgvLSRV.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgvLSRV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvLSRV.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgvLSRV.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dgvLSRV.GridColor = System.Drawing.Color.DarkGray
        Me._dgvLSRV.Location = New System.Drawing.Point(3, 3)
        Me._dgvLSRV.MultiSelect = False
        Me._dgvLSRV.Name = "_dgvLSRV"
        Me._dgvLSRV.RowHeadersVisible = False
        Me._dgvLSRV.RowHeadersWidth = 200
        Me._dgvLSRV.RowTemplate.Height = 30
        Me._dgvLSRV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgvLSRV.Size = New System.Drawing.Size(851, 278)
        Me._dgvLSRV.TabIndex = 251
        '
        '_tbPagEVX
        '
        Me._tbPagEVX.BackColor = System.Drawing.Color.Gainsboro
        Me._tbPagEVX.Controls.Add(Me._dgvEVX)
        Me._tbPagEVX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbPagEVX.Location = New System.Drawing.Point(4, 22)
        Me._tbPagEVX.Name = "_tbPagEVX"
        Me._tbPagEVX.Padding = New System.Windows.Forms.Padding(3)
        Me._tbPagEVX.Size = New System.Drawing.Size(857, 284)
        Me._tbPagEVX.TabIndex = 1
        Me._tbPagEVX.Text = "Evx"
        Me._tbPagEVX.UseVisualStyleBackColor = True
        '
        '_dgvEVX
        '
        Me._dgvEVX.AllowUserToAddRows = False
        Me._dgvEVX.AllowUserToDeleteRows = False
        Me._dgvEVX.AllowUserToResizeColumns = False
        Me._dgvEVX.AllowUserToResizeRows = False
        Me._dgvEVX.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgvEVX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvEVX.DefaultCellStyle = DataGridViewCellStyle4
        Me._dgvEVX.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dgvEVX.GridColor = System.Drawing.Color.DarkGray
        Me._dgvEVX.Location = New System.Drawing.Point(3, 3)
        Me._dgvEVX.MultiSelect = False
        Me._dgvEVX.Name = "_dgvEVX"
        Me._dgvEVX.RowHeadersVisible = False
        Me._dgvEVX.RowTemplate.Height = 30
        Me._dgvEVX.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgvEVX.Size = New System.Drawing.Size(851, 278)
        Me._dgvEVX.TabIndex = 252
        '
        '_tbPagAM
        '
        Me._tbPagAM.BackColor = System.Drawing.Color.Gainsboro
        Me._tbPagAM.Controls.Add(Me._dgvAM)
        Me._tbPagAM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbPagAM.Location = New System.Drawing.Point(4, 22)
        Me._tbPagAM.Name = "_tbPagAM"
        Me._tbPagAM.Size = New System.Drawing.Size(857, 284)
        Me._tbPagAM.TabIndex = 2
        Me._tbPagAM.Text = "AM"
        Me._tbPagAM.UseVisualStyleBackColor = True
        '
        '_dgvAM
        '
        Me._dgvAM.AllowUserToAddRows = False
        Me._dgvAM.AllowUserToDeleteRows = False
        Me._dgvAM.AllowUserToResizeColumns = False
        Me._dgvAM.AllowUserToResizeRows = False
        Me._dgvAM.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgvAM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvAM.DefaultCellStyle = DataGridViewCellStyle9
        Me._dgvAM.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dgvAM.GridColor = System.Drawing.Color.DarkGray
        Me._dgvAM.Location = New System.Drawing.Point(0, 0)
        Me._dgvAM.MultiSelect = False
        Me._dgvAM.Name = "_dgvAM"
        Me._dgvAM.RowHeadersVisible = False
        Me._dgvAM.RowHeadersWidth = 200
        Me._dgvAM.RowTemplate.Height = 30
        Me._dgvAM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgvAM.Size = New System.Drawing.Size(857, 284)
        Me._dgvAM.TabIndex = 253
        '
        '_tbPagTecnoD
        '
        Me._tbPagTecnoD.BackColor = System.Drawing.Color.Gainsboro
        Me._tbPagTecnoD.Controls.Add(Me._dgvTecnoD)
        Me._tbPagTecnoD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._tbPagTecnoD.Location = New System.Drawing.Point(4, 22)
        Me._tbPagTecnoD.Name = "_tbPagTecnoD"
        Me._tbPagTecnoD.Size = New System.Drawing.Size(857, 284)
        Me._tbPagTecnoD.TabIndex = 3
        Me._tbPagTecnoD.Text = "TecnoDistributori"
        Me._tbPagTecnoD.UseVisualStyleBackColor = True
        '
        '_dgvTecnoD
        '
        Me._dgvTecnoD.AllowUserToAddRows = False
        Me._dgvTecnoD.AllowUserToDeleteRows = False
        Me._dgvTecnoD.AllowUserToResizeColumns = False
        Me._dgvTecnoD.AllowUserToResizeRows = False
        Me._dgvTecnoD.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgvTecnoD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvTecnoD.DefaultCellStyle = DataGridViewCellStyle7
        Me._dgvTecnoD.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dgvTecnoD.GridColor = System.Drawing.Color.DarkGray
        Me._dgvTecnoD.Location = New System.Drawing.Point(0, 0)
        Me._dgvTecnoD.MultiSelect = False
        Me._dgvTecnoD.Name = "_dgvTecnoD"
        Me._dgvTecnoD.RowHeadersVisible = False
        Me._dgvTecnoD.RowHeadersWidth = 200
        Me._dgvTecnoD.RowTemplate.Height = 30
        Me._dgvTecnoD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgvTecnoD.Size = New System.Drawing.Size(857, 284)
        Me._dgvTecnoD.TabIndex = 253
        '
        'AddMachine
        '
        Me.AddMachine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.AddMachine.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddMachine.ForeColor = System.Drawing.Color.White
        Me.AddMachine.Location = New System.Drawing.Point(8, 316)
        Me.AddMachine.Name = "AddMachine"
        Me.AddMachine.Size = New System.Drawing.Size(138, 100)
        Me.AddMachine.TabIndex = 280
        Me.AddMachine.Text = "AGGIUNGI DISTRIBUTORE"
        Me.AddMachine.UseVisualStyleBackColor = False
        '
        '_BnArresta
        '
        Me._BnArresta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._BnArresta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._BnArresta.ForeColor = System.Drawing.Color.White
        Me._BnArresta.Location = New System.Drawing.Point(152, 369)
        Me._BnArresta.Name = "_BnArresta"
        Me._BnArresta.Size = New System.Drawing.Size(241, 47)
        Me._BnArresta.TabIndex = 281
        Me._BnArresta.Text = "ARRESTA COMUNICAZIONE"
        Me._BnArresta.UseVisualStyleBackColor = False
        '
        '_bnAvvia
        '
        Me._bnAvvia.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAvvia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAvvia.ForeColor = System.Drawing.Color.White
        Me._bnAvvia.Location = New System.Drawing.Point(152, 317)
        Me._bnAvvia.Name = "_bnAvvia"
        Me._bnAvvia.Size = New System.Drawing.Size(241, 47)
        Me._bnAvvia.TabIndex = 282
        Me._bnAvvia.Text = "AVVIA COMUNICAZIONE"
        Me._bnAvvia.UseVisualStyleBackColor = False
        '
        '_tbPageAutomatika
        '
        Me._tbPageAutomatika.Controls.Add(Me._dgvAutoMatika)
        Me._tbPageAutomatika.Location = New System.Drawing.Point(4, 22)
        Me._tbPageAutomatika.Name = "_tbPageAutomatika"
        Me._tbPageAutomatika.Padding = New System.Windows.Forms.Padding(3)
        Me._tbPageAutomatika.Size = New System.Drawing.Size(857, 284)
        Me._tbPageAutomatika.TabIndex = 4
        Me._tbPageAutomatika.Text = "Automatika"
        Me._tbPageAutomatika.UseVisualStyleBackColor = True
        '
        '_dgvAutoMatika
        '
        Me._dgvAutoMatika.AllowUserToAddRows = False
        Me._dgvAutoMatika.AllowUserToDeleteRows = False
        Me._dgvAutoMatika.AllowUserToResizeColumns = False
        Me._dgvAutoMatika.AllowUserToResizeRows = False
        Me._dgvAutoMatika.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgvAutoMatika.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvAutoMatika.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgvAutoMatika.Dock = System.Windows.Forms.DockStyle.Fill
        Me._dgvAutoMatika.GridColor = System.Drawing.Color.DarkGray
        Me._dgvAutoMatika.Location = New System.Drawing.Point(3, 3)
        Me._dgvAutoMatika.MultiSelect = False
        Me._dgvAutoMatika.Name = "_dgvAutoMatika"
        Me._dgvAutoMatika.RowHeadersVisible = False
        Me._dgvAutoMatika.RowHeadersWidth = 200
        Me._dgvAutoMatika.RowTemplate.Height = 30
        Me._dgvAutoMatika.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgvAutoMatika.Size = New System.Drawing.Size(851, 278)
        Me._dgvAutoMatika.TabIndex = 252
        '
        'C001_VendingMachine_Anagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(887, 418)
        Me.Controls.Add(Me._bnAvvia)
        Me.Controls.Add(Me._BnArresta)
        Me.Controls.Add(Me.AddMachine)
        Me.Controls.Add(Me._tbMachines)
        Me.Controls.Add(Me._bnRipulisci)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._tbMachines.ResumeLayout(False)
        Me._tbPageLSRV.ResumeLayout(False)
        CType(Me._dgv_IdTouch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_operatori, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_postazioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_clienti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvLSRV, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbPagEVX.ResumeLayout(False)
        CType(Me._dgvEVX, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbPagAM.ResumeLayout(False)
        CType(Me._dgvAM, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbPagTecnoD.ResumeLayout(False)
        CType(Me._dgvTecnoD, System.ComponentModel.ISupportInitialize).EndInit()
        Me._tbPageAutomatika.ResumeLayout(False)
        CType(Me._dgvAutoMatika, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
