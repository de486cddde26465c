<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A187_MultiAz_NoteCredito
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._gb_ordini = New System.Windows.Forms.GroupBox()
        Me._cmb_ListaResi = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._dtp_dallaData = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._dgv_lista = New System.Windows.Forms.DataGridView()
        Me._txtNote = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me._bnRipulisci = New System.Windows.Forms.Button()
        Me._bnRegistra = New System.Windows.Forms.Button()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._txtNumDoc = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._dtp_OraDoc = New System.Windows.Forms.DateTimePicker()
        Me._dtp_DataDoc = New System.Windows.Forms.DateTimePicker()
        Me._gb_ordini.SuspendLayout()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        '_gb_ordini
        '
        Me._gb_ordini.Controls.Add(Me._cmb_ListaResi)
        Me._gb_ordini.Controls.Add(Me.Label7)
        Me._gb_ordini.Controls.Add(Me._dtp_dallaData)
        Me._gb_ordini.Controls.Add(Me.Label1)
        Me._gb_ordini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gb_ordini.ForeColor = System.Drawing.Color.White
        Me._gb_ordini.Location = New System.Drawing.Point(12, 3)
        Me._gb_ordini.Name = "_gb_ordini"
        Me._gb_ordini.Size = New System.Drawing.Size(604, 80)
        Me._gb_ordini.TabIndex = 90
        Me._gb_ordini.TabStop = False
        '
        '_cmb_ListaResi
        '
        Me._cmb_ListaResi.AllowDrop = True
        Me._cmb_ListaResi.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_ListaResi.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_ListaResi.Location = New System.Drawing.Point(10, 35)
        Me._cmb_ListaResi.Name = "_cmb_ListaResi"
        Me._cmb_ListaResi.Size = New System.Drawing.Size(437, 32)
        Me._cmb_ListaResi.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(450, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(137, 16)
        Me.Label7.TabIndex = 187
        Me.Label7.Text = "Visualizza dalla data :"
        '
        '_dtp_dallaData
        '
        Me._dtp_dallaData.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dallaData.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dallaData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_dallaData.Location = New System.Drawing.Point(453, 36)
        Me._dtp_dallaData.Name = "_dtp_dallaData"
        Me._dtp_dallaData.Size = New System.Drawing.Size(143, 31)
        Me._dtp_dallaData.TabIndex = 1
        Me._dtp_dallaData.Value = New Date(2017, 2, 8, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 20)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Azienda       ||       Numero       ||       Data Creazione       "
        '
        '_dgv_lista
        '
        Me._dgv_lista.AllowUserToAddRows = False
        Me._dgv_lista.AllowUserToDeleteRows = False
        Me._dgv_lista.AllowUserToResizeColumns = False
        Me._dgv_lista.AllowUserToResizeRows = False
        Me._dgv_lista.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_lista.DefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_lista.GridColor = System.Drawing.Color.White
        Me._dgv_lista.Location = New System.Drawing.Point(12, 89)
        Me._dgv_lista.Name = "_dgv_lista"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_lista.RowTemplate.Height = 40
        Me._dgv_lista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_lista.Size = New System.Drawing.Size(922, 410)
        Me._dgv_lista.TabIndex = 177
        '
        '_txtNote
        '
        Me._txtNote.Enabled = False
        Me._txtNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNote.ForeColor = System.Drawing.Color.Black
        Me._txtNote.Location = New System.Drawing.Point(71, 508)
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(863, 26)
        Me._txtNote.TabIndex = 179
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 513)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 20)
        Me.Label4.TabIndex = 178
        Me.Label4.Text = "Note"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me._bnRipulisci)
        Me.GroupBox7.Controls.Add(Me._bnRegistra)
        Me.GroupBox7.Controls.Add(Me._bnEsci)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox7.ForeColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(12, 536)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(922, 84)
        Me.GroupBox7.TabIndex = 267
        Me.GroupBox7.TabStop = False
        '
        '_bnRipulisci
        '
        Me._bnRipulisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRipulisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRipulisci.ForeColor = System.Drawing.Color.White
        Me._bnRipulisci.Location = New System.Drawing.Point(650, 17)
        Me._bnRipulisci.Name = "_bnRipulisci"
        Me._bnRipulisci.Size = New System.Drawing.Size(126, 57)
        Me._bnRipulisci.TabIndex = 252
        Me._bnRipulisci.Text = "Ripulisci"
        Me._bnRipulisci.UseVisualStyleBackColor = False
        '
        '_bnRegistra
        '
        Me._bnRegistra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRegistra.Enabled = False
        Me._bnRegistra.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnRegistra.ForeColor = System.Drawing.Color.White
        Me._bnRegistra.Location = New System.Drawing.Point(10, 17)
        Me._bnRegistra.Name = "_bnRegistra"
        Me._bnRegistra.Size = New System.Drawing.Size(126, 57)
        Me._bnRegistra.TabIndex = 250
        Me._bnRegistra.Text = "Registra Doc. Nota Di Credito"
        Me._bnRegistra.UseVisualStyleBackColor = False
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(783, 17)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(126, 57)
        Me._bnEsci.TabIndex = 251
        Me._bnEsci.Text = "Esci"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_txtNumDoc
        '
        Me._txtNumDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me._txtNumDoc.Location = New System.Drawing.Point(246, 38)
        Me._txtNumDoc.Name = "_txtNumDoc"
        Me._txtNumDoc.ReadOnly = True
        Me._txtNumDoc.Size = New System.Drawing.Size(53, 29)
        Me._txtNumDoc.TabIndex = 253
        Me._txtNumDoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me._txtNumDoc)
        Me.GroupBox4.Controls.Add(Me._dtp_OraDoc)
        Me.GroupBox4.Controls.Add(Me._dtp_DataDoc)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(622, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(312, 81)
        Me.GroupBox4.TabIndex = 268
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Documento: "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(243, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 16)
        Me.Label5.TabIndex = 254
        Me.Label5.Text = "Numero"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(136, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 16)
        Me.Label3.TabIndex = 189
        Me.Label3.Text = "Ora"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 188
        Me.Label2.Text = "Data"
        '
        '_dtp_OraDoc
        '
        Me._dtp_OraDoc.CustomFormat = " HH:mm "
        Me._dtp_OraDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._dtp_OraDoc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtp_OraDoc.Location = New System.Drawing.Point(139, 36)
        Me._dtp_OraDoc.Name = "_dtp_OraDoc"
        Me._dtp_OraDoc.ShowUpDown = True
        Me._dtp_OraDoc.Size = New System.Drawing.Size(87, 31)
        Me._dtp_OraDoc.TabIndex = 30
        '
        '_dtp_DataDoc
        '
        Me._dtp_DataDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._dtp_DataDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDoc.Location = New System.Drawing.Point(6, 36)
        Me._dtp_DataDoc.Name = "_dtp_DataDoc"
        Me._dtp_DataDoc.Size = New System.Drawing.Size(128, 31)
        Me._dtp_DataDoc.TabIndex = 12
        '
        'A187_MultiAz_NoteCredito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(946, 628)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me._txtNote)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me._dgv_lista)
        Me.Controls.Add(Me._gb_ordini)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A187_MultiAz_NoteCredito"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Gestione Resi Az. Periferiche"
        Me._gb_ordini.ResumeLayout(False)
        Me._gb_ordini.PerformLayout()
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _gb_ordini As System.Windows.Forms.GroupBox
    Friend WithEvents _cmb_ListaResi As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _dtp_dallaData As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _dgv_lista As System.Windows.Forms.DataGridView
    Friend WithEvents _txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents _bnRegistra As System.Windows.Forms.Button
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bnRipulisci As System.Windows.Forms.Button
    Friend WithEvents _txtNumDoc As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _dtp_OraDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_DataDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
