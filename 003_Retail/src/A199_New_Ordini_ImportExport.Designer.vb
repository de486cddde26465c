<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A199_New_Ordini_ImportExport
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
    'deve essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._bn_esci = New System.Windows.Forms.Button()
        Me._dgv_Lista = New System.Windows.Forms.DataGridView()
        Me._bn_Export = New System.Windows.Forms.Button()
        Me._gb_Esportazione = New System.Windows.Forms.GroupBox()
        Me._rbXml = New System.Windows.Forms.RadioButton()
        Me._rbTxt = New System.Windows.Forms.RadioButton()
        Me._gb_Importazione = New System.Windows.Forms.GroupBox()
        Me._dgv_clienti = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblListaOrdini = New System.Windows.Forms.Label()
        Me._bn_Import = New System.Windows.Forms.Button()
        Me._dgv_Dettaglio = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me._cmbUnita = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me._dgv_Lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._gb_Esportazione.SuspendLayout()
        Me._gb_Importazione.SuspendLayout()
        CType(Me._dgv_clienti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_Dettaglio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bn_esci
        '
        Me._bn_esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(430, 645)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(113, 26)
        Me._bn_esci.TabIndex = 235
        Me._bn_esci.Text = "ESCI"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_dgv_Lista
        '
        Me._dgv_Lista.AllowUserToAddRows = False
        Me._dgv_Lista.AllowUserToDeleteRows = False
        Me._dgv_Lista.AllowUserToResizeColumns = False
        Me._dgv_Lista.AllowUserToResizeRows = False
        Me._dgv_Lista.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me._dgv_Lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Lista.DefaultCellStyle = DataGridViewCellStyle18
        Me._dgv_Lista.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_Lista.Location = New System.Drawing.Point(15, 46)
        Me._dgv_Lista.MultiSelect = False
        Me._dgv_Lista.Name = "_dgv_Lista"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me._dgv_Lista.RowHeadersVisible = False
        Me._dgv_Lista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_Lista.Size = New System.Drawing.Size(505, 119)
        Me._dgv_Lista.TabIndex = 246
        '
        '_bn_Export
        '
        Me._bn_Export.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Export.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_Export.ForeColor = System.Drawing.Color.LawnGreen
        Me._bn_Export.Location = New System.Drawing.Point(15, 19)
        Me._bn_Export.Name = "_bn_Export"
        Me._bn_Export.Size = New System.Drawing.Size(280, 31)
        Me._bn_Export.TabIndex = 247
        Me._bn_Export.Text = "ESPORTA ORDINE N° "
        Me._bn_Export.UseVisualStyleBackColor = False
        '
        '_gb_Esportazione
        '
        Me._gb_Esportazione.Controls.Add(Me._rbXml)
        Me._gb_Esportazione.Controls.Add(Me._rbTxt)
        Me._gb_Esportazione.Controls.Add(Me._bn_Export)
        Me._gb_Esportazione.ForeColor = System.Drawing.Color.White
        Me._gb_Esportazione.Location = New System.Drawing.Point(12, 12)
        Me._gb_Esportazione.Name = "_gb_Esportazione"
        Me._gb_Esportazione.Size = New System.Drawing.Size(531, 59)
        Me._gb_Esportazione.TabIndex = 248
        Me._gb_Esportazione.TabStop = False
        Me._gb_Esportazione.Text = "ESPORTAZIONE "
        '
        '_rbXml
        '
        Me._rbXml.AutoSize = True
        Me._rbXml.Location = New System.Drawing.Point(311, 26)
        Me._rbXml.Name = "_rbXml"
        Me._rbXml.Size = New System.Drawing.Size(61, 17)
        Me._rbXml.TabIndex = 249
        Me._rbXml.TabStop = True
        Me._rbXml.Text = "in  XML"
        Me._rbXml.UseVisualStyleBackColor = True
        Me._rbXml.Visible = False
        '
        '_rbTxt
        '
        Me._rbTxt.AutoSize = True
        Me._rbTxt.Location = New System.Drawing.Point(392, 26)
        Me._rbTxt.Name = "_rbTxt"
        Me._rbTxt.Size = New System.Drawing.Size(57, 17)
        Me._rbTxt.TabIndex = 248
        Me._rbTxt.TabStop = True
        Me._rbTxt.Text = "in TXT"
        Me._rbTxt.UseVisualStyleBackColor = True
        Me._rbTxt.Visible = False
        '
        '_gb_Importazione
        '
        Me._gb_Importazione.Controls.Add(Me.Label2)
        Me._gb_Importazione.Controls.Add(Me._cmbUnita)
        Me._gb_Importazione.Controls.Add(Me._dgv_clienti)
        Me._gb_Importazione.Controls.Add(Me.Label1)
        Me._gb_Importazione.Controls.Add(Me._dgv_Lista)
        Me._gb_Importazione.Controls.Add(Me._lblListaOrdini)
        Me._gb_Importazione.Controls.Add(Me._bn_Import)
        Me._gb_Importazione.Controls.Add(Me._dgv_Dettaglio)
        Me._gb_Importazione.ForeColor = System.Drawing.Color.White
        Me._gb_Importazione.Location = New System.Drawing.Point(12, 93)
        Me._gb_Importazione.Name = "_gb_Importazione"
        Me._gb_Importazione.Size = New System.Drawing.Size(531, 546)
        Me._gb_Importazione.TabIndex = 249
        Me._gb_Importazione.TabStop = False
        Me._gb_Importazione.Text = "IMPORTAZIONE"
        '
        '_dgv_clienti
        '
        Me._dgv_clienti.AllowUserToAddRows = False
        Me._dgv_clienti.AllowUserToDeleteRows = False
        Me._dgv_clienti.AllowUserToResizeColumns = False
        Me._dgv_clienti.AllowUserToResizeRows = False
        Me._dgv_clienti.BackgroundColor = System.Drawing.Color.White
        Me._dgv_clienti.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_clienti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me._dgv_clienti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_clienti.ColumnHeadersVisible = False
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_clienti.DefaultCellStyle = DataGridViewCellStyle21
        Me._dgv_clienti.GridColor = System.Drawing.Color.Black
        Me._dgv_clienti.Location = New System.Drawing.Point(369, 225)
        Me._dgv_clienti.MultiSelect = False
        Me._dgv_clienti.Name = "_dgv_clienti"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_clienti.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me._dgv_clienti.RowHeadersVisible = False
        Me._dgv_clienti.RowHeadersWidth = 4
        Me._dgv_clienti.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_clienti.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_clienti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_clienti.Size = New System.Drawing.Size(151, 80)
        Me._dgv_clienti.TabIndex = 365
        Me._dgv_clienti.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 170)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 18)
        Me.Label1.TabIndex = 364
        Me.Label1.Text = "Dettaglio Ordine Selezionato"
        '
        '_lblListaOrdini
        '
        Me._lblListaOrdini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblListaOrdini.ForeColor = System.Drawing.Color.White
        Me._lblListaOrdini.Location = New System.Drawing.Point(12, 24)
        Me._lblListaOrdini.Name = "_lblListaOrdini"
        Me._lblListaOrdini.Size = New System.Drawing.Size(199, 18)
        Me._lblListaOrdini.TabIndex = 363
        Me._lblListaOrdini.Text = "Lista Ordini Disponibili"
        '
        '_bn_Import
        '
        Me._bn_Import.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Import.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_Import.ForeColor = System.Drawing.Color.Cyan
        Me._bn_Import.Location = New System.Drawing.Point(301, 485)
        Me._bn_Import.Name = "_bn_Import"
        Me._bn_Import.Size = New System.Drawing.Size(219, 39)
        Me._bn_Import.TabIndex = 248
        Me._bn_Import.Text = "IMPORTA FILE N° "
        Me._bn_Import.UseVisualStyleBackColor = False
        '
        '_dgv_Dettaglio
        '
        Me._dgv_Dettaglio.AllowUserToAddRows = False
        Me._dgv_Dettaglio.AllowUserToDeleteRows = False
        Me._dgv_Dettaglio.AllowUserToResizeColumns = False
        Me._dgv_Dettaglio.AllowUserToResizeRows = False
        Me._dgv_Dettaglio.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Dettaglio.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me._dgv_Dettaglio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Dettaglio.DefaultCellStyle = DataGridViewCellStyle24
        Me._dgv_Dettaglio.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_Dettaglio.Location = New System.Drawing.Point(15, 193)
        Me._dgv_Dettaglio.MultiSelect = False
        Me._dgv_Dettaglio.Name = "_dgv_Dettaglio"
        Me._dgv_Dettaglio.ReadOnly = True
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Dettaglio.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me._dgv_Dettaglio.RowHeadersVisible = False
        Me._dgv_Dettaglio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_Dettaglio.Size = New System.Drawing.Size(267, 331)
        Me._dgv_Dettaglio.TabIndex = 247
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(531, 10)
        Me.GroupBox3.TabIndex = 250
        Me.GroupBox3.TabStop = False
        '
        '_cmbUnita
        '
        Me._cmbUnita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbUnita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbUnita.FormattingEnabled = True
        Me._cmbUnita.Location = New System.Drawing.Point(301, 347)
        Me._cmbUnita.Name = "_cmbUnita"
        Me._cmbUnita.Size = New System.Drawing.Size(219, 28)
        Me._cmbUnita.TabIndex = 366
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(298, 326)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(222, 18)
        Me.Label2.TabIndex = 367
        Me.Label2.Text = "Seleziona l'unità di misura"
        '
        'A199_New_Ordini_ImportExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(555, 680)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me._gb_Importazione)
        Me.Controls.Add(Me._gb_Esportazione)
        Me.Controls.Add(Me._bn_esci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A199_New_Ordini_ImportExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_Lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me._gb_Esportazione.ResumeLayout(False)
        Me._gb_Esportazione.PerformLayout()
        Me._gb_Importazione.ResumeLayout(False)
        CType(Me._dgv_clienti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_Dettaglio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bn_esci As System.Windows.Forms.Button
    Friend WithEvents _dgv_Lista As System.Windows.Forms.DataGridView
    Friend WithEvents _bn_Export As System.Windows.Forms.Button
    Friend WithEvents _gb_Esportazione As System.Windows.Forms.GroupBox
    Friend WithEvents _gb_Importazione As System.Windows.Forms.GroupBox
    Friend WithEvents _bn_Import As System.Windows.Forms.Button
    Friend WithEvents _dgv_Dettaglio As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _lblListaOrdini As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _rbXml As System.Windows.Forms.RadioButton
    Friend WithEvents _rbTxt As System.Windows.Forms.RadioButton
    Friend WithEvents _dgv_clienti As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _cmbUnita As System.Windows.Forms.ComboBox
End Class
