<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A201_New_Ordini_AssociaBarcode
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._gb_inserimentoProdotto = New System.Windows.Forms.GroupBox()
        Me._txt_codice = New System.Windows.Forms.TextBox()
        Me._lbl_codfornitore = New System.Windows.Forms.Label()
        Me._txt_descrizione = New System.Windows.Forms.TextBox()
        Me._lbl_descrizione = New System.Windows.Forms.Label()
        Me._dgv_ListaXCodiceFornitore = New System.Windows.Forms.DataGridView()
        Me._dgv_ListaXDescrizione = New System.Windows.Forms.DataGridView()
        Me._bn_annulla = New System.Windows.Forms.Button()
        Me._gb_inserimentoProdotto.SuspendLayout()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gb_inserimentoProdotto
        '
        Me._gb_inserimentoProdotto.Controls.Add(Me._txt_codice)
        Me._gb_inserimentoProdotto.Controls.Add(Me._lbl_codfornitore)
        Me._gb_inserimentoProdotto.Controls.Add(Me._txt_descrizione)
        Me._gb_inserimentoProdotto.Controls.Add(Me._lbl_descrizione)
        Me._gb_inserimentoProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_inserimentoProdotto.ForeColor = System.Drawing.Color.White
        Me._gb_inserimentoProdotto.Location = New System.Drawing.Point(12, 12)
        Me._gb_inserimentoProdotto.Name = "_gb_inserimentoProdotto"
        Me._gb_inserimentoProdotto.Size = New System.Drawing.Size(672, 75)
        Me._gb_inserimentoProdotto.TabIndex = 238
        Me._gb_inserimentoProdotto.TabStop = False
        Me._gb_inserimentoProdotto.Text = "Inserimento Prodotto"
        '
        '_txt_codice
        '
        Me._txt_codice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_codice.Location = New System.Drawing.Point(8, 34)
        Me._txt_codice.Name = "_txt_codice"
        Me._txt_codice.Size = New System.Drawing.Size(121, 22)
        Me._txt_codice.TabIndex = 242
        '
        '_lbl_codfornitore
        '
        Me._lbl_codfornitore.AutoSize = True
        Me._lbl_codfornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_codfornitore.ForeColor = System.Drawing.Color.White
        Me._lbl_codfornitore.Location = New System.Drawing.Point(7, 18)
        Me._lbl_codfornitore.Name = "_lbl_codfornitore"
        Me._lbl_codfornitore.Size = New System.Drawing.Size(90, 13)
        Me._lbl_codfornitore.TabIndex = 243
        Me._lbl_codfornitore.Text = "Codice Fornitore :"
        '
        '_txt_descrizione
        '
        Me._txt_descrizione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_descrizione.Location = New System.Drawing.Point(135, 34)
        Me._txt_descrizione.Name = "_txt_descrizione"
        Me._txt_descrizione.Size = New System.Drawing.Size(521, 22)
        Me._txt_descrizione.TabIndex = 244
        '
        '_lbl_descrizione
        '
        Me._lbl_descrizione.AutoSize = True
        Me._lbl_descrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_descrizione.ForeColor = System.Drawing.Color.White
        Me._lbl_descrizione.Location = New System.Drawing.Point(133, 18)
        Me._lbl_descrizione.Name = "_lbl_descrizione"
        Me._lbl_descrizione.Size = New System.Drawing.Size(68, 13)
        Me._lbl_descrizione.TabIndex = 245
        Me._lbl_descrizione.Text = "Descrizione :"
        '
        '_dgv_ListaXCodiceFornitore
        '
        Me._dgv_ListaXCodiceFornitore.AllowUserToAddRows = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToDeleteRows = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToResizeColumns = False
        Me._dgv_ListaXCodiceFornitore.AllowUserToResizeRows = False
        Me._dgv_ListaXCodiceFornitore.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaXCodiceFornitore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaXCodiceFornitore.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_ListaXCodiceFornitore.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXCodiceFornitore.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_ListaXCodiceFornitore.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXCodiceFornitore.Location = New System.Drawing.Point(18, 68)
        Me._dgv_ListaXCodiceFornitore.MultiSelect = False
        Me._dgv_ListaXCodiceFornitore.Name = "_dgv_ListaXCodiceFornitore"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXCodiceFornitore.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_ListaXCodiceFornitore.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXCodiceFornitore.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXCodiceFornitore.Size = New System.Drawing.Size(523, 94)
        Me._dgv_ListaXCodiceFornitore.TabIndex = 254
        '
        '_dgv_ListaXDescrizione
        '
        Me._dgv_ListaXDescrizione.AllowUserToAddRows = False
        Me._dgv_ListaXDescrizione.AllowUserToDeleteRows = False
        Me._dgv_ListaXDescrizione.AllowUserToResizeColumns = False
        Me._dgv_ListaXDescrizione.AllowUserToResizeRows = False
        Me._dgv_ListaXDescrizione.BackgroundColor = System.Drawing.Color.White
        Me._dgv_ListaXDescrizione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_ListaXDescrizione.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_ListaXDescrizione.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_ListaXDescrizione.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_ListaXDescrizione.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_ListaXDescrizione.Location = New System.Drawing.Point(145, 68)
        Me._dgv_ListaXDescrizione.MultiSelect = False
        Me._dgv_ListaXDescrizione.Name = "_dgv_ListaXDescrizione"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_ListaXDescrizione.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_ListaXDescrizione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_ListaXDescrizione.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_ListaXDescrizione.Size = New System.Drawing.Size(523, 94)
        Me._dgv_ListaXDescrizione.TabIndex = 253
        '
        '_bn_annulla
        '
        Me._bn_annulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_annulla.ForeColor = System.Drawing.Color.White
        Me._bn_annulla.Location = New System.Drawing.Point(5, 168)
        Me._bn_annulla.Name = "_bn_annulla"
        Me._bn_annulla.Size = New System.Drawing.Size(104, 43)
        Me._bn_annulla.TabIndex = 255
        Me._bn_annulla.Text = "ANNULLA"
        Me._bn_annulla.UseVisualStyleBackColor = False
        '
        'A201_New_Ordini_AssociaBarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(692, 212)
        Me.Controls.Add(Me._bn_annulla)
        Me.Controls.Add(Me._dgv_ListaXCodiceFornitore)
        Me.Controls.Add(Me._dgv_ListaXDescrizione)
        Me.Controls.Add(Me._gb_inserimentoProdotto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A201_New_Ordini_AssociaBarcode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gb_inserimentoProdotto.ResumeLayout(False)
        Me._gb_inserimentoProdotto.PerformLayout()
        CType(Me._dgv_ListaXCodiceFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_ListaXDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gb_inserimentoProdotto As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_codfornitore As System.Windows.Forms.Label
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_descrizione As System.Windows.Forms.Label
    Friend WithEvents _dgv_ListaXCodiceFornitore As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
    Friend WithEvents _bn_annulla As System.Windows.Forms.Button
End Class
