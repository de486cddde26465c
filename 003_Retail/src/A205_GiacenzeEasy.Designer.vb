<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A205_GiacenzeEasy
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._txt_barcode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._dgv_righe = New System.Windows.Forms.DataGridView
        Me._bnEsci = New System.Windows.Forms.Button
        Me._lbl_msg = New System.Windows.Forms.Label
        Me._chk_Positivo = New System.Windows.Forms.CheckBox
        Me._lbl_ProdNonTrovato = New System.Windows.Forms.Label
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txt_barcode
        '
        Me._txt_barcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_barcode.Location = New System.Drawing.Point(662, 5)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(52, 20)
        Me._txt_barcode.TabIndex = 268
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(602, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 269
        Me.Label2.Text = "Lettura Bc"
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToResizeColumns = False
        Me._dgv_righe.AllowUserToResizeRows = False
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
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.InactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_righe.Location = New System.Drawing.Point(11, 31)
        Me._dgv_righe.MultiSelect = False
        Me._dgv_righe.Name = "_dgv_righe"
        Me._dgv_righe.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_righe.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.SystemColors.InactiveCaption
        Me._dgv_righe.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me._dgv_righe.RowTemplate.Height = 32
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_righe.Size = New System.Drawing.Size(703, 436)
        Me._dgv_righe.TabIndex = 267
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(595, 472)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(119, 24)
        Me._bnEsci.TabIndex = 270
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_lbl_msg
        '
        Me._lbl_msg.AutoSize = True
        Me._lbl_msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_msg.ForeColor = System.Drawing.Color.Yellow
        Me._lbl_msg.Location = New System.Drawing.Point(9, 8)
        Me._lbl_msg.Name = "_lbl_msg"
        Me._lbl_msg.Size = New System.Drawing.Size(519, 16)
        Me._lbl_msg.TabIndex = 271
        Me._lbl_msg.Text = "GRIGLIA BLOCCATA, al  passaggio del Barcode,  aumenta di  '1'  la col Qta Invent" & _
            "ario."
        '
        '_chk_Positivo
        '
        Me._chk_Positivo.Appearance = System.Windows.Forms.Appearance.Button
        Me._chk_Positivo.AutoSize = True
        Me._chk_Positivo.Checked = True
        Me._chk_Positivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_Positivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_Positivo.ForeColor = System.Drawing.Color.Chartreuse
        Me._chk_Positivo.Location = New System.Drawing.Point(11, 472)
        Me._chk_Positivo.Name = "_chk_Positivo"
        Me._chk_Positivo.Size = New System.Drawing.Size(115, 23)
        Me._chk_Positivo.TabIndex = 274
        Me._chk_Positivo.Text = "AUMENTA QTA"
        Me._chk_Positivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_Positivo.UseVisualStyleBackColor = True
        '
        '_lbl_ProdNonTrovato
        '
        Me._lbl_ProdNonTrovato.AutoSize = True
        Me._lbl_ProdNonTrovato.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_ProdNonTrovato.ForeColor = System.Drawing.Color.MidnightBlue
        Me._lbl_ProdNonTrovato.Location = New System.Drawing.Point(132, 475)
        Me._lbl_ProdNonTrovato.Name = "_lbl_ProdNonTrovato"
        Me._lbl_ProdNonTrovato.Size = New System.Drawing.Size(212, 18)
        Me._lbl_ProdNonTrovato.TabIndex = 275
        Me._lbl_ProdNonTrovato.Text = "Nessun Prodotto Trovato !!"
        Me._lbl_ProdNonTrovato.Visible = False
        '
        'A205_GiacenzeEasy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(722, 504)
        Me.Controls.Add(Me._lbl_ProdNonTrovato)
        Me.Controls.Add(Me._chk_Positivo)
        Me.Controls.Add(Me._dgv_righe)
        Me.Controls.Add(Me._txt_barcode)
        Me.Controls.Add(Me._lbl_msg)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A205_GiacenzeEasy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _lbl_msg As System.Windows.Forms.Label
    Friend WithEvents _chk_Positivo As System.Windows.Forms.CheckBox
    Friend WithEvents _lbl_ProdNonTrovato As System.Windows.Forms.Label
End Class
