<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A200_New_Ordini_OrdiniOld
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
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._dgv_righe = New System.Windows.Forms.DataGridView
        Me._dgv_Lista = New System.Windows.Forms.DataGridView
        Me._bnEsci = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._bn_Compilazione = New System.Windows.Forms.Button
        Me._bn_ricezione = New System.Windows.Forms.Button
        Me._bn_evasi = New System.Windows.Forms.Button
        Me._bn_importOrdine = New System.Windows.Forms.Button
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_Lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToResizeColumns = False
        Me._dgv_righe.AllowUserToResizeRows = False
        Me._dgv_righe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_righe.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle19
        Me._dgv_righe.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_righe.Location = New System.Drawing.Point(334, 38)
        Me._dgv_righe.MultiSelect = False
        Me._dgv_righe.Name = "_dgv_righe"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me._dgv_righe.RowHeadersVisible = False
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_righe.Size = New System.Drawing.Size(555, 388)
        Me._dgv_righe.TabIndex = 246
        '
        '_dgv_Lista
        '
        Me._dgv_Lista.AllowUserToAddRows = False
        Me._dgv_Lista.AllowUserToDeleteRows = False
        Me._dgv_Lista.AllowUserToResizeColumns = False
        Me._dgv_Lista.AllowUserToResizeRows = False
        Me._dgv_Lista.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me._dgv_Lista.ColumnHeadersHeight = 26
        Me._dgv_Lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Lista.DefaultCellStyle = DataGridViewCellStyle22
        Me._dgv_Lista.GridColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._dgv_Lista.Location = New System.Drawing.Point(12, 38)
        Me._dgv_Lista.MultiSelect = False
        Me._dgv_Lista.Name = "_dgv_Lista"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me._dgv_Lista.RowHeadersVisible = False
        Me._dgv_Lista.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_Lista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_Lista.Size = New System.Drawing.Size(319, 388)
        Me._dgv_Lista.TabIndex = 247
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(839, 435)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(50, 45)
        Me._bnEsci.TabIndex = 248
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 249
        Me.Label2.Text = "Lista Ordini"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(334, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 250
        Me.Label1.Text = "Elenco Prodotti "
        '
        '_bn_Compilazione
        '
        Me._bn_Compilazione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Compilazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_Compilazione.ForeColor = System.Drawing.Color.White
        Me._bn_Compilazione.Location = New System.Drawing.Point(12, 432)
        Me._bn_Compilazione.Name = "_bn_Compilazione"
        Me._bn_Compilazione.Size = New System.Drawing.Size(109, 51)
        Me._bn_Compilazione.TabIndex = 251
        Me._bn_Compilazione.Text = "COMPILAZIONE"
        Me._bn_Compilazione.UseVisualStyleBackColor = False
        '
        '_bn_ricezione
        '
        Me._bn_ricezione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_ricezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ricezione.ForeColor = System.Drawing.Color.White
        Me._bn_ricezione.Location = New System.Drawing.Point(127, 432)
        Me._bn_ricezione.Name = "_bn_ricezione"
        Me._bn_ricezione.Size = New System.Drawing.Size(109, 51)
        Me._bn_ricezione.TabIndex = 252
        Me._bn_ricezione.Text = "RICEZIONE"
        Me._bn_ricezione.UseVisualStyleBackColor = False
        '
        '_bn_evasi
        '
        Me._bn_evasi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_evasi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_evasi.ForeColor = System.Drawing.Color.White
        Me._bn_evasi.Location = New System.Drawing.Point(244, 432)
        Me._bn_evasi.Name = "_bn_evasi"
        Me._bn_evasi.Size = New System.Drawing.Size(87, 51)
        Me._bn_evasi.TabIndex = 253
        Me._bn_evasi.Text = "EVASI"
        Me._bn_evasi.UseVisualStyleBackColor = False
        '
        '_bn_importOrdine
        '
        Me._bn_importOrdine.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_importOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_importOrdine.ForeColor = System.Drawing.Color.Gold
        Me._bn_importOrdine.Location = New System.Drawing.Point(488, 432)
        Me._bn_importOrdine.Name = "_bn_importOrdine"
        Me._bn_importOrdine.Size = New System.Drawing.Size(231, 51)
        Me._bn_importOrdine.TabIndex = 254
        Me._bn_importOrdine.Text = "IMPORTA ORDINE "
        Me._bn_importOrdine.UseVisualStyleBackColor = False
        Me._bn_importOrdine.Visible = False
        '
        'A200_New_Ordini_OrdiniOld
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(894, 495)
        Me.Controls.Add(Me._bn_importOrdine)
        Me.Controls.Add(Me._bn_evasi)
        Me.Controls.Add(Me._bn_ricezione)
        Me.Controls.Add(Me._bn_Compilazione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._dgv_Lista)
        Me.Controls.Add(Me._dgv_righe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A200_New_Ordini_OrdiniOld"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_Lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_Lista As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _bn_Compilazione As System.Windows.Forms.Button
    Friend WithEvents _bn_ricezione As System.Windows.Forms.Button
    Friend WithEvents _bn_evasi As System.Windows.Forms.Button
    Friend WithEvents _bn_importOrdine As System.Windows.Forms.Button
End Class
