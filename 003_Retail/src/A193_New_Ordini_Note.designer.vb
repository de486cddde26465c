<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A193_New_Ordini_Note
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._bn_esci = New System.Windows.Forms.Button()
        Me._txtdataCreazione = New System.Windows.Forms.TextBox()
        Me._txtnDdt = New System.Windows.Forms.TextBox()
        Me._lblTotaliImpEsente = New System.Windows.Forms.Label()
        Me._dtp_ddt = New System.Windows.Forms.DateTimePicker()
        Me._lblPeso = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._txtdataSpedizione = New System.Windows.Forms.TextBox()
        Me._txtdataEvasione = New System.Windows.Forms.TextBox()
        Me._txt_nclienti = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._txtCodAz = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._txtLastUser = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._txtprodDel = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._cmbProdEliminati = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._txt_valven = New System.Windows.Forms.TextBox()
        Me._txt_valAcq = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me._bn_Stampa = New System.Windows.Forms.Button()
        Me._txt_prodaut = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._txt_prodman = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me._txt_prodmod = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._chk_8 = New System.Windows.Forms.CheckBox()
        Me._txtNotes = New System.Windows.Forms.TextBox()
        Me._chk_7 = New System.Windows.Forms.CheckBox()
        Me._chk_11 = New System.Windows.Forms.CheckBox()
        Me._chk_10 = New System.Windows.Forms.CheckBox()
        Me._chk_9 = New System.Windows.Forms.CheckBox()
        Me._chk_12 = New System.Windows.Forms.CheckBox()
        Me._chk_13 = New System.Windows.Forms.CheckBox()
        Me._chk_14 = New System.Windows.Forms.CheckBox()
        Me._chk_6 = New System.Windows.Forms.CheckBox()
        Me._chk_5 = New System.Windows.Forms.CheckBox()
        Me._chk_4 = New System.Windows.Forms.CheckBox()
        Me._chk_3 = New System.Windows.Forms.CheckBox()
        Me._chk_2 = New System.Windows.Forms.CheckBox()
        Me._chk_1 = New System.Windows.Forms.CheckBox()
        Me._dtp_ora_ddt = New System.Windows.Forms.DateTimePicker()
        Me._cmb_tipoDoc = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me._chk_15 = New System.Windows.Forms.CheckBox()
        Me._cmbCausali = New System.Windows.Forms.ComboBox()
        Me._lblCausali = New System.Windows.Forms.Label()
        Me._txt_LuogoConsegnaMerce = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_bn_esci
        '
        Me._bn_esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(580, 440)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(106, 31)
        Me._bn_esci.TabIndex = 242
        Me._bn_esci.Text = "ESCI"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_txtdataCreazione
        '
        Me._txtdataCreazione.ForeColor = System.Drawing.Color.Black
        Me._txtdataCreazione.Location = New System.Drawing.Point(118, 43)
        Me._txtdataCreazione.Name = "_txtdataCreazione"
        Me._txtdataCreazione.Size = New System.Drawing.Size(100, 20)
        Me._txtdataCreazione.TabIndex = 93
        Me._txtdataCreazione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtnDdt
        '
        Me._txtnDdt.ForeColor = System.Drawing.Color.Black
        Me._txtnDdt.Location = New System.Drawing.Point(416, 257)
        Me._txtnDdt.Name = "_txtnDdt"
        Me._txtnDdt.Size = New System.Drawing.Size(65, 20)
        Me._txtnDdt.TabIndex = 69
        Me._txtnDdt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblTotaliImpEsente
        '
        Me._lblTotaliImpEsente.ForeColor = System.Drawing.Color.White
        Me._lblTotaliImpEsente.Location = New System.Drawing.Point(360, 262)
        Me._lblTotaliImpEsente.Name = "_lblTotaliImpEsente"
        Me._lblTotaliImpEsente.Size = New System.Drawing.Size(59, 20)
        Me._lblTotaliImpEsente.TabIndex = 68
        Me._lblTotaliImpEsente.Text = "N° Doc :"
        '
        '_dtp_ddt
        '
        Me._dtp_ddt.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_ddt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_ddt.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_ddt.Location = New System.Drawing.Point(517, 257)
        Me._dtp_ddt.Name = "_dtp_ddt"
        Me._dtp_ddt.Size = New System.Drawing.Size(80, 20)
        Me._dtp_ddt.TabIndex = 261
        '
        '_lblPeso
        '
        Me._lblPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPeso.ForeColor = System.Drawing.Color.White
        Me._lblPeso.Location = New System.Drawing.Point(487, 262)
        Me._lblPeso.Name = "_lblPeso"
        Me._lblPeso.Size = New System.Drawing.Size(44, 20)
        Me._lblPeso.TabIndex = 262
        Me._lblPeso.Text = "Del :"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 264
        Me.Label2.Text = "Data Spedizione :"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 265
        Me.Label3.Text = "Data Creazione :"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 266
        Me.Label4.Text = "Data Evasione :"
        '
        '_txtdataSpedizione
        '
        Me._txtdataSpedizione.ForeColor = System.Drawing.Color.Black
        Me._txtdataSpedizione.Location = New System.Drawing.Point(118, 69)
        Me._txtdataSpedizione.Name = "_txtdataSpedizione"
        Me._txtdataSpedizione.Size = New System.Drawing.Size(100, 20)
        Me._txtdataSpedizione.TabIndex = 267
        Me._txtdataSpedizione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txtdataEvasione
        '
        Me._txtdataEvasione.ForeColor = System.Drawing.Color.Black
        Me._txtdataEvasione.Location = New System.Drawing.Point(118, 95)
        Me._txtdataEvasione.Name = "_txtdataEvasione"
        Me._txtdataEvasione.Size = New System.Drawing.Size(100, 20)
        Me._txtdataEvasione.TabIndex = 268
        Me._txtdataEvasione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txt_nclienti
        '
        Me._txt_nclienti.ForeColor = System.Drawing.Color.Black
        Me._txt_nclienti.Location = New System.Drawing.Point(118, 122)
        Me._txt_nclienti.Name = "_txt_nclienti"
        Me._txt_nclienti.Size = New System.Drawing.Size(51, 20)
        Me._txt_nclienti.TabIndex = 271
        Me._txt_nclienti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 20)
        Me.Label1.TabIndex = 270
        Me.Label1.Text = "N° Clienti Coinvolti :"
        '
        '_txtCodAz
        '
        Me._txtCodAz.ForeColor = System.Drawing.Color.Black
        Me._txtCodAz.Location = New System.Drawing.Point(118, 18)
        Me._txtCodAz.Name = "_txtCodAz"
        Me._txtCodAz.Size = New System.Drawing.Size(51, 20)
        Me._txtCodAz.TabIndex = 273
        Me._txtCodAz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(12, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 272
        Me.Label5.Text = "Codice Azienda :"
        '
        '_txtLastUser
        '
        Me._txtLastUser.ForeColor = System.Drawing.Color.Black
        Me._txtLastUser.Location = New System.Drawing.Point(118, 148)
        Me._txtLastUser.Name = "_txtLastUser"
        Me._txtLastUser.Size = New System.Drawing.Size(218, 20)
        Me._txtLastUser.TabIndex = 275
        Me._txtLastUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(12, 151)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(226, 20)
        Me.Label6.TabIndex = 274
        Me.Label6.Text = "Ultimo Utilizzatore :"
        '
        '_txtprodDel
        '
        Me._txtprodDel.ForeColor = System.Drawing.Color.Black
        Me._txtprodDel.Location = New System.Drawing.Point(618, 118)
        Me._txtprodDel.Name = "_txtprodDel"
        Me._txtprodDel.Size = New System.Drawing.Size(51, 20)
        Me._txtprodDel.TabIndex = 277
        Me._txtprodDel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(380, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(219, 20)
        Me.Label7.TabIndex = 276
        Me.Label7.Text = "N° Prodotti Eliminati :"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(380, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(145, 33)
        Me.Label8.TabIndex = 278
        Me.Label8.Text = "Valore Acquisto Prodotti Eliminati € :"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(380, 173)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 34)
        Me.Label9.TabIndex = 280
        Me.Label9.Text = "Valore Vendita Prodotti Eliminati  € :"
        '
        '_cmbProdEliminati
        '
        Me._cmbProdEliminati.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbProdEliminati.FormattingEnabled = True
        Me._cmbProdEliminati.Location = New System.Drawing.Point(474, 204)
        Me._cmbProdEliminati.Name = "_cmbProdEliminati"
        Me._cmbProdEliminati.Size = New System.Drawing.Size(195, 21)
        Me._cmbProdEliminati.TabIndex = 282
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(380, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(158, 20)
        Me.Label10.TabIndex = 283
        Me.Label10.Text = "Prodotti Eliminati :"
        '
        '_txt_valven
        '
        Me._txt_valven.ForeColor = System.Drawing.Color.Black
        Me._txt_valven.Location = New System.Drawing.Point(531, 174)
        Me._txt_valven.Name = "_txt_valven"
        Me._txt_valven.Size = New System.Drawing.Size(138, 20)
        Me._txt_valven.TabIndex = 284
        Me._txt_valven.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_txt_valAcq
        '
        Me._txt_valAcq.ForeColor = System.Drawing.Color.Black
        Me._txt_valAcq.Location = New System.Drawing.Point(531, 146)
        Me._txt_valAcq.Name = "_txt_valAcq"
        Me._txt_valAcq.Size = New System.Drawing.Size(138, 20)
        Me._txt_valAcq.TabIndex = 285
        Me._txt_valAcq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox5
        '
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(12, 238)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(658, 10)
        Me.GroupBox5.TabIndex = 286
        Me.GroupBox5.TabStop = False
        '
        '_bn_Stampa
        '
        Me._bn_Stampa.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._bn_Stampa.ForeColor = System.Drawing.Color.White
        Me._bn_Stampa.Location = New System.Drawing.Point(12, 440)
        Me._bn_Stampa.Name = "_bn_Stampa"
        Me._bn_Stampa.Size = New System.Drawing.Size(106, 31)
        Me._bn_Stampa.TabIndex = 287
        Me._bn_Stampa.Text = "STAMPA"
        Me._bn_Stampa.UseVisualStyleBackColor = False
        '
        '_txt_prodaut
        '
        Me._txt_prodaut.ForeColor = System.Drawing.Color.Black
        Me._txt_prodaut.Location = New System.Drawing.Point(618, 14)
        Me._txt_prodaut.Name = "_txt_prodaut"
        Me._txt_prodaut.Size = New System.Drawing.Size(51, 20)
        Me._txt_prodaut.TabIndex = 289
        Me._txt_prodaut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(379, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(233, 20)
        Me.Label11.TabIndex = 288
        Me.Label11.Text = "N° Prodotti Creati Automaticamente :"
        '
        '_txt_prodman
        '
        Me._txt_prodman.ForeColor = System.Drawing.Color.Black
        Me._txt_prodman.Location = New System.Drawing.Point(618, 40)
        Me._txt_prodman.Name = "_txt_prodman"
        Me._txt_prodman.Size = New System.Drawing.Size(51, 20)
        Me._txt_prodman.TabIndex = 291
        Me._txt_prodman.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(379, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(220, 20)
        Me.Label12.TabIndex = 290
        Me.Label12.Text = "N° Prodotti Inseriti Manualmente :"
        '
        '_txt_prodmod
        '
        Me._txt_prodmod.ForeColor = System.Drawing.Color.Black
        Me._txt_prodmod.Location = New System.Drawing.Point(618, 66)
        Me._txt_prodmod.Name = "_txt_prodmod"
        Me._txt_prodmod.Size = New System.Drawing.Size(51, 20)
        Me._txt_prodmod.TabIndex = 293
        Me._txt_prodmod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(380, 69)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(188, 20)
        Me.Label13.TabIndex = 292
        Me.Label13.Text = "N° Prodotti Modificati :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(381, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(289, 10)
        Me.GroupBox1.TabIndex = 287
        Me.GroupBox1.TabStop = False
        '
        '_chk_8
        '
        Me._chk_8.AutoSize = True
        Me._chk_8.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_8.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_8.Checked = True
        Me._chk_8.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_8.Location = New System.Drawing.Point(672, 288)
        Me._chk_8.Name = "_chk_8"
        Me._chk_8.Size = New System.Drawing.Size(14, 17)
        Me._chk_8.TabIndex = 301
        Me._chk_8.Text = " "
        Me._chk_8.UseVisualStyleBackColor = False
        '
        '_txtNotes
        '
        Me._txtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtNotes.Location = New System.Drawing.Point(12, 286)
        Me._txtNotes.Multiline = True
        Me._txtNotes.Name = "_txtNotes"
        Me._txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtNotes.Size = New System.Drawing.Size(654, 117)
        Me._txtNotes.TabIndex = 308
        '
        '_chk_7
        '
        Me._chk_7.AutoSize = True
        Me._chk_7.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_7.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_7.Checked = True
        Me._chk_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_7.Location = New System.Drawing.Point(672, 259)
        Me._chk_7.Name = "_chk_7"
        Me._chk_7.Size = New System.Drawing.Size(14, 17)
        Me._chk_7.TabIndex = 309
        Me._chk_7.Text = " "
        Me._chk_7.UseVisualStyleBackColor = False
        '
        '_chk_11
        '
        Me._chk_11.AutoSize = True
        Me._chk_11.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_11.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_11.Checked = True
        Me._chk_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_11.Location = New System.Drawing.Point(672, 67)
        Me._chk_11.Name = "_chk_11"
        Me._chk_11.Size = New System.Drawing.Size(14, 17)
        Me._chk_11.TabIndex = 310
        Me._chk_11.Text = " "
        Me._chk_11.UseVisualStyleBackColor = False
        '
        '_chk_10
        '
        Me._chk_10.AutoSize = True
        Me._chk_10.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_10.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_10.Checked = True
        Me._chk_10.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_10.Location = New System.Drawing.Point(672, 43)
        Me._chk_10.Name = "_chk_10"
        Me._chk_10.Size = New System.Drawing.Size(14, 17)
        Me._chk_10.TabIndex = 311
        Me._chk_10.Text = " "
        Me._chk_10.UseVisualStyleBackColor = False
        '
        '_chk_9
        '
        Me._chk_9.AutoSize = True
        Me._chk_9.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_9.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_9.Checked = True
        Me._chk_9.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_9.Location = New System.Drawing.Point(672, 16)
        Me._chk_9.Name = "_chk_9"
        Me._chk_9.Size = New System.Drawing.Size(14, 17)
        Me._chk_9.TabIndex = 312
        Me._chk_9.Text = " "
        Me._chk_9.UseVisualStyleBackColor = False
        '
        '_chk_12
        '
        Me._chk_12.AutoSize = True
        Me._chk_12.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_12.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_12.Checked = True
        Me._chk_12.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_12.Location = New System.Drawing.Point(672, 119)
        Me._chk_12.Name = "_chk_12"
        Me._chk_12.Size = New System.Drawing.Size(14, 17)
        Me._chk_12.TabIndex = 313
        Me._chk_12.Text = " "
        Me._chk_12.UseVisualStyleBackColor = False
        '
        '_chk_13
        '
        Me._chk_13.AutoSize = True
        Me._chk_13.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_13.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_13.Checked = True
        Me._chk_13.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_13.Location = New System.Drawing.Point(672, 148)
        Me._chk_13.Name = "_chk_13"
        Me._chk_13.Size = New System.Drawing.Size(14, 17)
        Me._chk_13.TabIndex = 314
        Me._chk_13.Text = " "
        Me._chk_13.UseVisualStyleBackColor = False
        '
        '_chk_14
        '
        Me._chk_14.AutoSize = True
        Me._chk_14.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_14.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_14.Checked = True
        Me._chk_14.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_14.Location = New System.Drawing.Point(672, 175)
        Me._chk_14.Name = "_chk_14"
        Me._chk_14.Size = New System.Drawing.Size(14, 17)
        Me._chk_14.TabIndex = 315
        Me._chk_14.Text = " "
        Me._chk_14.UseVisualStyleBackColor = False
        '
        '_chk_6
        '
        Me._chk_6.AutoSize = True
        Me._chk_6.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_6.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_6.Checked = True
        Me._chk_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_6.Location = New System.Drawing.Point(342, 149)
        Me._chk_6.Name = "_chk_6"
        Me._chk_6.Size = New System.Drawing.Size(14, 17)
        Me._chk_6.TabIndex = 316
        Me._chk_6.Text = " "
        Me._chk_6.UseVisualStyleBackColor = False
        '
        '_chk_5
        '
        Me._chk_5.AutoSize = True
        Me._chk_5.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_5.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_5.Checked = True
        Me._chk_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_5.Location = New System.Drawing.Point(175, 123)
        Me._chk_5.Name = "_chk_5"
        Me._chk_5.Size = New System.Drawing.Size(14, 17)
        Me._chk_5.TabIndex = 317
        Me._chk_5.Text = " "
        Me._chk_5.UseVisualStyleBackColor = False
        '
        '_chk_4
        '
        Me._chk_4.AutoSize = True
        Me._chk_4.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_4.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_4.Checked = True
        Me._chk_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_4.Location = New System.Drawing.Point(224, 96)
        Me._chk_4.Name = "_chk_4"
        Me._chk_4.Size = New System.Drawing.Size(14, 17)
        Me._chk_4.TabIndex = 318
        Me._chk_4.Text = " "
        Me._chk_4.UseVisualStyleBackColor = False
        '
        '_chk_3
        '
        Me._chk_3.AutoSize = True
        Me._chk_3.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_3.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_3.Checked = True
        Me._chk_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_3.Location = New System.Drawing.Point(224, 70)
        Me._chk_3.Name = "_chk_3"
        Me._chk_3.Size = New System.Drawing.Size(14, 17)
        Me._chk_3.TabIndex = 319
        Me._chk_3.Text = " "
        Me._chk_3.UseVisualStyleBackColor = False
        '
        '_chk_2
        '
        Me._chk_2.AutoSize = True
        Me._chk_2.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_2.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_2.Checked = True
        Me._chk_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_2.Location = New System.Drawing.Point(224, 46)
        Me._chk_2.Name = "_chk_2"
        Me._chk_2.Size = New System.Drawing.Size(14, 17)
        Me._chk_2.TabIndex = 320
        Me._chk_2.Text = " "
        Me._chk_2.UseVisualStyleBackColor = False
        '
        '_chk_1
        '
        Me._chk_1.AutoSize = True
        Me._chk_1.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_1.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_1.Checked = True
        Me._chk_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_1.Location = New System.Drawing.Point(177, 19)
        Me._chk_1.Name = "_chk_1"
        Me._chk_1.Size = New System.Drawing.Size(14, 17)
        Me._chk_1.TabIndex = 321
        Me._chk_1.Text = " "
        Me._chk_1.UseVisualStyleBackColor = False
        '
        '_dtp_ora_ddt
        '
        Me._dtp_ora_ddt.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_ora_ddt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_ora_ddt.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me._dtp_ora_ddt.Location = New System.Drawing.Point(600, 257)
        Me._dtp_ora_ddt.Name = "_dtp_ora_ddt"
        Me._dtp_ora_ddt.ShowUpDown = True
        Me._dtp_ora_ddt.Size = New System.Drawing.Size(64, 20)
        Me._dtp_ora_ddt.TabIndex = 322
        '
        '_cmb_tipoDoc
        '
        Me._cmb_tipoDoc.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_tipoDoc.FormattingEnabled = True
        Me._cmb_tipoDoc.Items.AddRange(New Object() {"------", "DDT", "FATTURA ACQUISTO"})
        Me._cmb_tipoDoc.Location = New System.Drawing.Point(65, 256)
        Me._cmb_tipoDoc.Name = "_cmb_tipoDoc"
        Me._cmb_tipoDoc.Size = New System.Drawing.Size(249, 21)
        Me._cmb_tipoDoc.TabIndex = 323
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(9, 260)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 20)
        Me.Label14.TabIndex = 324
        Me.Label14.Text = "Tipo Doc. :"
        '
        '_chk_15
        '
        Me._chk_15.AutoSize = True
        Me._chk_15.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me._chk_15.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_15.Checked = True
        Me._chk_15.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chk_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chk_15.Location = New System.Drawing.Point(320, 259)
        Me._chk_15.Name = "_chk_15"
        Me._chk_15.Size = New System.Drawing.Size(14, 17)
        Me._chk_15.TabIndex = 325
        Me._chk_15.Text = " "
        Me._chk_15.UseVisualStyleBackColor = False
        '
        '_cmbCausali
        '
        Me._cmbCausali.Enabled = False
        Me._cmbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbCausali.FormattingEnabled = True
        Me._cmbCausali.Location = New System.Drawing.Point(118, 199)
        Me._cmbCausali.Name = "_cmbCausali"
        Me._cmbCausali.Size = New System.Drawing.Size(248, 28)
        Me._cmbCausali.TabIndex = 326
        Me._cmbCausali.Visible = False
        '
        '_lblCausali
        '
        Me._lblCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCausali.ForeColor = System.Drawing.Color.White
        Me._lblCausali.Location = New System.Drawing.Point(15, 205)
        Me._lblCausali.Name = "_lblCausali"
        Me._lblCausali.Size = New System.Drawing.Size(93, 20)
        Me._lblCausali.TabIndex = 327
        Me._lblCausali.Text = "Causale : "
        Me._lblCausali.Visible = False
        '
        '_txt_LuogoConsegnaMerce
        '
        Me._txt_LuogoConsegnaMerce.ForeColor = System.Drawing.Color.Black
        Me._txt_LuogoConsegnaMerce.Location = New System.Drawing.Point(139, 409)
        Me._txt_LuogoConsegnaMerce.Name = "_txt_LuogoConsegnaMerce"
        Me._txt_LuogoConsegnaMerce.Size = New System.Drawing.Size(527, 20)
        Me._txt_LuogoConsegnaMerce.TabIndex = 328
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(9, 411)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 20)
        Me.Label15.TabIndex = 329
        Me.Label15.Text = "Luogo Consegna Merce :"
        '
        'A193_New_Ordini_Note
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(698, 476)
        Me.Controls.Add(Me._txt_LuogoConsegnaMerce)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me._lblCausali)
        Me.Controls.Add(Me._cmbCausali)
        Me.Controls.Add(Me._chk_15)
        Me.Controls.Add(Me._cmb_tipoDoc)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me._txtnDdt)
        Me.Controls.Add(Me._dtp_ddt)
        Me.Controls.Add(Me._chk_5)
        Me.Controls.Add(Me._chk_6)
        Me.Controls.Add(Me._txtLastUser)
        Me.Controls.Add(Me._txt_nclienti)
        Me.Controls.Add(Me._txtdataEvasione)
        Me.Controls.Add(Me._txt_prodmod)
        Me.Controls.Add(Me._txt_prodman)
        Me.Controls.Add(Me._txt_prodaut)
        Me.Controls.Add(Me._txt_valAcq)
        Me.Controls.Add(Me._txt_valven)
        Me.Controls.Add(Me._cmbProdEliminati)
        Me.Controls.Add(Me._txtprodDel)
        Me.Controls.Add(Me._dtp_ora_ddt)
        Me.Controls.Add(Me._chk_1)
        Me.Controls.Add(Me._chk_2)
        Me.Controls.Add(Me._chk_3)
        Me.Controls.Add(Me._chk_4)
        Me.Controls.Add(Me._chk_14)
        Me.Controls.Add(Me._chk_13)
        Me.Controls.Add(Me._chk_12)
        Me.Controls.Add(Me._chk_9)
        Me.Controls.Add(Me._chk_10)
        Me.Controls.Add(Me._chk_11)
        Me.Controls.Add(Me._chk_7)
        Me.Controls.Add(Me._txtNotes)
        Me.Controls.Add(Me._chk_8)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me._bn_Stampa)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me._txtCodAz)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._txtdataCreazione)
        Me.Controls.Add(Me._txtdataSpedizione)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._lblPeso)
        Me.Controls.Add(Me._bn_esci)
        Me.Controls.Add(Me._lblTotaliImpEsente)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A193_New_Ordini_Note"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bn_esci As System.Windows.Forms.Button
    Friend WithEvents _txtdataCreazione As System.Windows.Forms.TextBox
    Friend WithEvents _txtnDdt As System.Windows.Forms.TextBox
    Friend WithEvents _lblTotaliImpEsente As System.Windows.Forms.Label
    Friend WithEvents _dtp_ddt As System.Windows.Forms.DateTimePicker
    Friend WithEvents _lblPeso As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _txtdataSpedizione As System.Windows.Forms.TextBox
    Friend WithEvents _txtdataEvasione As System.Windows.Forms.TextBox
    Friend WithEvents _txt_nclienti As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _txtCodAz As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _txtLastUser As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _txtprodDel As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _cmbProdEliminati As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _txt_valven As System.Windows.Forms.TextBox
    Friend WithEvents _txt_valAcq As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents _bn_Stampa As System.Windows.Forms.Button
    Friend WithEvents _txt_prodaut As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _txt_prodman As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _txt_prodmod As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _chk_8 As System.Windows.Forms.CheckBox
    Friend WithEvents _txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents _chk_7 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_11 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_10 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_9 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_12 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_13 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_14 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_6 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_5 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_4 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_3 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_2 As System.Windows.Forms.CheckBox
    Friend WithEvents _chk_1 As System.Windows.Forms.CheckBox
    Friend WithEvents _dtp_ora_ddt As System.Windows.Forms.DateTimePicker
    Friend WithEvents _cmb_tipoDoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents _chk_15 As System.Windows.Forms.CheckBox
    Friend WithEvents _cmbCausali As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCausali As System.Windows.Forms.Label
    Friend WithEvents _txt_LuogoConsegnaMerce As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
