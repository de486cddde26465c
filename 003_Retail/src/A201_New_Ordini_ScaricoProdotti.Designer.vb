<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A201_New_Ordini_ScaricoProdotti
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._bnEsci = New System.Windows.Forms.Button
        Me._dgv_righe = New System.Windows.Forms.DataGridView
        Me._cmb_cliente = New System.Windows.Forms.ComboBox
        Me._bnScarico = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._lblCliente = New System.Windows.Forms.Label
        Me._txt_tot_In_Qta = New System.Windows.Forms.TextBox
        Me._txt_Peso = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._chkSelectALL = New System.Windows.Forms.CheckBox
        Me._bnNoControlQta = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(547, 585)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(120, 45)
        Me._bnEsci.TabIndex = 5
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToResizeColumns = False
        Me._dgv_righe.AllowUserToResizeRows = False
        Me._dgv_righe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_righe.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_righe.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_righe.Location = New System.Drawing.Point(9, 113)
        Me._dgv_righe.MultiSelect = False
        Me._dgv_righe.Name = "_dgv_righe"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_righe.RowHeadersVisible = False
        Me._dgv_righe.RowTemplate.Height = 30
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_righe.Size = New System.Drawing.Size(658, 466)
        Me._dgv_righe.TabIndex = 6
        '
        '_cmb_cliente
        '
        Me._cmb_cliente.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me._cmb_cliente.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me._cmb_cliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_cliente.FormattingEnabled = True
        Me._cmb_cliente.ItemHeight = 20
        Me._cmb_cliente.Location = New System.Drawing.Point(9, 29)
        Me._cmb_cliente.MaxDropDownItems = 10
        Me._cmb_cliente.Name = "_cmb_cliente"
        Me._cmb_cliente.Size = New System.Drawing.Size(322, 28)
        Me._cmb_cliente.TabIndex = 0
        '
        '_bnScarico
        '
        Me._bnScarico.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._bnScarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnScarico.ForeColor = System.Drawing.Color.White
        Me._bnScarico.Location = New System.Drawing.Point(9, 585)
        Me._bnScarico.Name = "_bnScarico"
        Me._bnScarico.Size = New System.Drawing.Size(120, 45)
        Me._bnScarico.TabIndex = 4
        Me._bnScarico.Text = "GENERA DOCUMENTO"
        Me._bnScarico.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(9, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(658, 10)
        Me.GroupBox1.TabIndex = 259
        Me.GroupBox1.TabStop = False
        '
        '_lblCliente
        '
        Me._lblCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCliente.ForeColor = System.Drawing.Color.White
        Me._lblCliente.Location = New System.Drawing.Point(9, 9)
        Me._lblCliente.Name = "_lblCliente"
        Me._lblCliente.Size = New System.Drawing.Size(79, 20)
        Me._lblCliente.TabIndex = 266
        Me._lblCliente.Text = "Cliente"
        '
        '_txt_tot_In_Qta
        '
        Me._txt_tot_In_Qta.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_tot_In_Qta.ForeColor = System.Drawing.Color.Black
        Me._txt_tot_In_Qta.Location = New System.Drawing.Point(491, 33)
        Me._txt_tot_In_Qta.Name = "_txt_tot_In_Qta"
        Me._txt_tot_In_Qta.ReadOnly = True
        Me._txt_tot_In_Qta.Size = New System.Drawing.Size(85, 24)
        Me._txt_tot_In_Qta.TabIndex = 1
        Me._txt_tot_In_Qta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txt_Peso
        '
        Me._txt_Peso.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_Peso.ForeColor = System.Drawing.Color.Black
        Me._txt_Peso.Location = New System.Drawing.Point(582, 33)
        Me._txt_Peso.Name = "_txt_Peso"
        Me._txt_Peso.ReadOnly = True
        Me._txt_Peso.Size = New System.Drawing.Size(85, 24)
        Me._txt_Peso.TabIndex = 2
        Me._txt_Peso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(488, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 20)
        Me.Label1.TabIndex = 270
        Me.Label1.Text = "N° Lotti"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(579, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 20)
        Me.Label2.TabIndex = 271
        Me.Label2.Text = "Peso in KG"
        '
        '_chkSelectALL
        '
        Me._chkSelectALL.AutoSize = True
        Me._chkSelectALL.ForeColor = System.Drawing.Color.White
        Me._chkSelectALL.Location = New System.Drawing.Point(15, 93)
        Me._chkSelectALL.Name = "_chkSelectALL"
        Me._chkSelectALL.Size = New System.Drawing.Size(96, 17)
        Me._chkSelectALL.TabIndex = 3
        Me._chkSelectALL.Text = "Seleziona Tutti"
        Me._chkSelectALL.UseVisualStyleBackColor = True
        '
        '_bnNoControlQta
        '
        Me._bnNoControlQta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnNoControlQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnNoControlQta.ForeColor = System.Drawing.Color.White
        Me._bnNoControlQta.Location = New System.Drawing.Point(288, 585)
        Me._bnNoControlQta.Name = "_bnNoControlQta"
        Me._bnNoControlQta.Size = New System.Drawing.Size(120, 45)
        Me._bnNoControlQta.TabIndex = 273
        Me._bnNoControlQta.Text = "Disabilita controllo limite quantità"
        Me._bnNoControlQta.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Lime
        Me.Label3.Location = New System.Drawing.Point(539, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 13)
        Me.Label3.TabIndex = 274
        Me.Label3.Text = "Controllo quantità abilitato"
        '
        'A201_New_Ordini_ScaricoProdotti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(676, 641)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._bnNoControlQta)
        Me.Controls.Add(Me._chkSelectALL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._txt_Peso)
        Me.Controls.Add(Me._txt_tot_In_Qta)
        Me.Controls.Add(Me._lblCliente)
        Me.Controls.Add(Me._cmb_cliente)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._bnScarico)
        Me.Controls.Add(Me._dgv_righe)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A201_New_Ordini_ScaricoProdotti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "  Scarico Immediato"
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents _cmb_cliente As System.Windows.Forms.ComboBox
    Friend WithEvents _bnScarico As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _lblCliente As System.Windows.Forms.Label
    Friend WithEvents _txt_tot_In_Qta As System.Windows.Forms.TextBox
    Friend WithEvents _txt_Peso As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _chkSelectALL As System.Windows.Forms.CheckBox
    Friend WithEvents _bnNoControlQta As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
