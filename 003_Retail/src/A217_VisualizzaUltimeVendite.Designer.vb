<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A217_VisualizzaUltimeVendite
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._dgv_righe = New System.Windows.Forms.DataGridView
        Me._bnEsci = New System.Windows.Forms.Button
        Me._cmbListaNumeroScontrini = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._bnDettaglioScontrinoUp = New System.Windows.Forms.Button
        Me._bnDettaglioScontrinoDown = New System.Windows.Forms.Button
        Me._bnListaScontriniUp = New System.Windows.Forms.Button
        Me._bnListaScontriniDown = New System.Windows.Forms.Button
        Me._txtPagamento = New System.Windows.Forms.TextBox
        Me._dgvDettagli = New System.Windows.Forms.DataGridView
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgvDettagli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToResizeColumns = False
        Me._dgv_righe.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._dgv_righe.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_righe.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me._dgv_righe.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_righe.GridColor = System.Drawing.Color.Black
        Me._dgv_righe.Location = New System.Drawing.Point(12, 25)
        Me._dgv_righe.MultiSelect = False
        Me._dgv_righe.Name = "_dgv_righe"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_righe.RowHeadersVisible = False
        Me._dgv_righe.RowTemplate.Height = 35
        Me._dgv_righe.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_righe.ShowEditingIcon = False
        Me._dgv_righe.Size = New System.Drawing.Size(254, 368)
        Me._dgv_righe.TabIndex = 247
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(276, 469)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(305, 45)
        Me._bnEsci.TabIndex = 248
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_cmbListaNumeroScontrini
        '
        Me._cmbListaNumeroScontrini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaNumeroScontrini.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaNumeroScontrini.FormattingEnabled = True
        Me._cmbListaNumeroScontrini.Location = New System.Drawing.Point(12, 480)
        Me._cmbListaNumeroScontrini.Name = "_cmbListaNumeroScontrini"
        Me._cmbListaNumeroScontrini.Size = New System.Drawing.Size(254, 32)
        Me._cmbListaNumeroScontrini.TabIndex = 250
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 463)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(173, 13)
        Me.Label1.TabIndex = 251
        Me.Label1.Text = "Numero Transazioni da visualizzare"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(272, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 252
        Me.Label2.Text = "Dettaglio Transazione"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 253
        Me.Label3.Text = "Elenco Transazioni"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 449)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(569, 10)
        Me.GroupBox1.TabIndex = 293
        Me.GroupBox1.TabStop = False
        '
        '_bnDettaglioScontrinoUp
        '
        Me._bnDettaglioScontrinoUp.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnDettaglioScontrinoUp.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnDettaglioScontrinoUp.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnDettaglioScontrinoUp.ForeColor = System.Drawing.Color.Blue
        Me._bnDettaglioScontrinoUp.Location = New System.Drawing.Point(431, 401)
        Me._bnDettaglioScontrinoUp.Name = "_bnDettaglioScontrinoUp"
        Me._bnDettaglioScontrinoUp.Size = New System.Drawing.Size(103, 44)
        Me._bnDettaglioScontrinoUp.TabIndex = 295
        Me._bnDettaglioScontrinoUp.Text = " ▲"
        Me._bnDettaglioScontrinoUp.UseVisualStyleBackColor = False
        '
        '_bnDettaglioScontrinoDown
        '
        Me._bnDettaglioScontrinoDown.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnDettaglioScontrinoDown.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnDettaglioScontrinoDown.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnDettaglioScontrinoDown.ForeColor = System.Drawing.Color.Blue
        Me._bnDettaglioScontrinoDown.Location = New System.Drawing.Point(322, 401)
        Me._bnDettaglioScontrinoDown.Name = "_bnDettaglioScontrinoDown"
        Me._bnDettaglioScontrinoDown.Size = New System.Drawing.Size(103, 44)
        Me._bnDettaglioScontrinoDown.TabIndex = 294
        Me._bnDettaglioScontrinoDown.Text = " ▼"
        Me._bnDettaglioScontrinoDown.UseVisualStyleBackColor = False
        '
        '_bnListaScontriniUp
        '
        Me._bnListaScontriniUp.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnListaScontriniUp.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnListaScontriniUp.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnListaScontriniUp.ForeColor = System.Drawing.Color.Blue
        Me._bnListaScontriniUp.Location = New System.Drawing.Point(139, 399)
        Me._bnListaScontriniUp.Name = "_bnListaScontriniUp"
        Me._bnListaScontriniUp.Size = New System.Drawing.Size(103, 44)
        Me._bnListaScontriniUp.TabIndex = 298
        Me._bnListaScontriniUp.Text = " ▲"
        Me._bnListaScontriniUp.UseVisualStyleBackColor = False
        '
        '_bnListaScontriniDown
        '
        Me._bnListaScontriniDown.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnListaScontriniDown.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnListaScontriniDown.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnListaScontriniDown.ForeColor = System.Drawing.Color.Blue
        Me._bnListaScontriniDown.Location = New System.Drawing.Point(30, 399)
        Me._bnListaScontriniDown.Name = "_bnListaScontriniDown"
        Me._bnListaScontriniDown.Size = New System.Drawing.Size(103, 44)
        Me._bnListaScontriniDown.TabIndex = 297
        Me._bnListaScontriniDown.Text = " ▼"
        Me._bnListaScontriniDown.UseVisualStyleBackColor = False
        '
        '_txtPagamento
        '
        Me._txtPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPagamento.Location = New System.Drawing.Point(275, 27)
        Me._txtPagamento.Name = "_txtPagamento"
        Me._txtPagamento.ReadOnly = True
        Me._txtPagamento.Size = New System.Drawing.Size(306, 29)
        Me._txtPagamento.TabIndex = 299
        '
        '_dgvDettagli
        '
        Me._dgvDettagli.AllowUserToAddRows = False
        Me._dgvDettagli.AllowUserToDeleteRows = False
        Me._dgvDettagli.AllowUserToResizeColumns = False
        Me._dgvDettagli.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        Me._dgvDettagli.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me._dgvDettagli.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me._dgvDettagli.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvDettagli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgvDettagli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvDettagli.DefaultCellStyle = DataGridViewCellStyle7
        Me._dgvDettagli.GridColor = System.Drawing.Color.DarkGray
        Me._dgvDettagli.Location = New System.Drawing.Point(275, 62)
        Me._dgvDettagli.Name = "_dgvDettagli"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvDettagli.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgvDettagli.RowHeadersVisible = False
        Me._dgvDettagli.RowTemplate.Height = 35
        Me._dgvDettagli.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me._dgvDettagli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvDettagli.ShowEditingIcon = False
        Me._dgvDettagli.Size = New System.Drawing.Size(306, 331)
        Me._dgvDettagli.TabIndex = 300
        '
        'A217_VisualizzaUltimeVendite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(589, 526)
        Me.Controls.Add(Me._dgvDettagli)
        Me.Controls.Add(Me._txtPagamento)
        Me.Controls.Add(Me._bnListaScontriniUp)
        Me.Controls.Add(Me._bnListaScontriniDown)
        Me.Controls.Add(Me._bnDettaglioScontrinoUp)
        Me.Controls.Add(Me._bnDettaglioScontrinoDown)
        Me.Controls.Add(Me._dgv_righe)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._cmbListaNumeroScontrini)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A217_VisualizzaUltimeVendite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Visualizza le ultime transazioni della postazione"
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgvDettagli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _cmbListaNumeroScontrini As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _bnDettaglioScontrinoUp As System.Windows.Forms.Button
    Friend WithEvents _bnDettaglioScontrinoDown As System.Windows.Forms.Button
    Friend WithEvents _bnListaScontriniUp As System.Windows.Forms.Button
    Friend WithEvents _bnListaScontriniDown As System.Windows.Forms.Button
    Friend WithEvents _txtPagamento As System.Windows.Forms.TextBox
    Friend WithEvents _dgvDettagli As System.Windows.Forms.DataGridView
End Class
