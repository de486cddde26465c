<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A208_GestioneCassetto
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

    'NOTA: la procedura che segue č richiesta da Progettazione Windows Form
    'Puň essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._bnEsci = New System.Windows.Forms.Button
        Me._gb_contante = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._lbl_totVenduto = New System.Windows.Forms.Label
        Me._lblTotFondo = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me._dtp_DataDoc = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._bnAddRowConteggiati = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me._dgv_Conteggiati = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._bnAddRowPrelevati = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me._dgv_Prelevati = New System.Windows.Forms.DataGridView
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me._chkTutteLePostazioni = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me._bnSalva = New System.Windows.Forms.Button
        Me._chk_tastierino = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me._txt_differenza = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_TotPrelevati = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_TotConteggiati = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_totCassettoPrecedente = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_totaleVendutoCalcolato = New Retail.textBoxCustomPlus(Me.components)
        Me._txtTotCassettoAttuale = New Retail.textBoxCustomPlus(Me.components)
        Me._gb_contante.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me._dgv_Conteggiati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me._dgv_Prelevati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(291, 581)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(126, 37)
        Me._bnEsci.TabIndex = 252
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_gb_contante
        '
        Me._gb_contante.Controls.Add(Me.Label2)
        Me._gb_contante.Controls.Add(Me._lbl_totVenduto)
        Me._gb_contante.Controls.Add(Me._txt_totCassettoPrecedente)
        Me._gb_contante.Controls.Add(Me._lblTotFondo)
        Me._gb_contante.Controls.Add(Me._txt_totaleVendutoCalcolato)
        Me._gb_contante.Controls.Add(Me._txtTotCassettoAttuale)
        Me._gb_contante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gb_contante.ForeColor = System.Drawing.Color.White
        Me._gb_contante.Location = New System.Drawing.Point(18, 77)
        Me._gb_contante.Name = "_gb_contante"
        Me._gb_contante.Size = New System.Drawing.Size(399, 126)
        Me._gb_contante.TabIndex = 253
        Me._gb_contante.TabStop = False
        Me._gb_contante.Text = "Situazione "
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(13, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 20)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "Tot. Cassetto Precedente"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lbl_totVenduto
        '
        Me._lbl_totVenduto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._lbl_totVenduto.Location = New System.Drawing.Point(13, 60)
        Me._lbl_totVenduto.Name = "_lbl_totVenduto"
        Me._lbl_totVenduto.Size = New System.Drawing.Size(218, 20)
        Me._lbl_totVenduto.TabIndex = 102
        Me._lbl_totVenduto.Text = "Totale Venduto Calcolato"
        Me._lbl_totVenduto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblTotFondo
        '
        Me._lblTotFondo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotFondo.Location = New System.Drawing.Point(13, 92)
        Me._lblTotFondo.Name = "_lblTotFondo"
        Me._lblTotFondo.Size = New System.Drawing.Size(232, 17)
        Me._lblTotFondo.TabIndex = 23
        Me._lblTotFondo.Text = "Totale Cassetto Attuale"
        Me._lblTotFondo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox4.Controls.Add(Me._dtp_DataDoc)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(18, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(231, 64)
        Me.GroupBox4.TabIndex = 255
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Data Conteggio"
        '
        '_dtp_DataDoc
        '
        Me._dtp_DataDoc.Enabled = False
        Me._dtp_DataDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_DataDoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDoc.Location = New System.Drawing.Point(13, 23)
        Me._dtp_DataDoc.Name = "_dtp_DataDoc"
        Me._dtp_DataDoc.Size = New System.Drawing.Size(212, 26)
        Me._dtp_DataDoc.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._bnAddRowConteggiati)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me._txt_TotConteggiati)
        Me.GroupBox1.Controls.Add(Me._dgv_Conteggiati)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(18, 206)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(399, 151)
        Me.GroupBox1.TabIndex = 255
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cassetti Conteggiati"
        '
        '_bnAddRowConteggiati
        '
        Me._bnAddRowConteggiati.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAddRowConteggiati.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAddRowConteggiati.ForeColor = System.Drawing.Color.White
        Me._bnAddRowConteggiati.Location = New System.Drawing.Point(237, 20)
        Me._bnAddRowConteggiati.Name = "_bnAddRowConteggiati"
        Me._bnAddRowConteggiati.Size = New System.Drawing.Size(30, 37)
        Me._bnAddRowConteggiati.TabIndex = 262
        Me._bnAddRowConteggiati.Text = "+"
        Me._bnAddRowConteggiati.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(270, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 20)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Totale Effettivi"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_dgv_Conteggiati
        '
        Me._dgv_Conteggiati.AllowUserToAddRows = False
        Me._dgv_Conteggiati.AllowUserToResizeColumns = False
        Me._dgv_Conteggiati.AllowUserToResizeRows = False
        Me._dgv_Conteggiati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Conteggiati.DefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_Conteggiati.GridColor = System.Drawing.Color.Black
        Me._dgv_Conteggiati.Location = New System.Drawing.Point(16, 21)
        Me._dgv_Conteggiati.MultiSelect = False
        Me._dgv_Conteggiati.Name = "_dgv_Conteggiati"
        Me._dgv_Conteggiati.RowTemplate.Height = 41
        Me._dgv_Conteggiati.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_Conteggiati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_Conteggiati.Size = New System.Drawing.Size(215, 120)
        Me._dgv_Conteggiati.TabIndex = 256
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me._bnAddRowPrelevati)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me._txt_TotPrelevati)
        Me.GroupBox2.Controls.Add(Me._dgv_Prelevati)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(18, 360)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(399, 152)
        Me.GroupBox2.TabIndex = 257
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Prelevamenti"
        '
        '_bnAddRowPrelevati
        '
        Me._bnAddRowPrelevati.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAddRowPrelevati.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAddRowPrelevati.ForeColor = System.Drawing.Color.White
        Me._bnAddRowPrelevati.Location = New System.Drawing.Point(237, 17)
        Me._bnAddRowPrelevati.Name = "_bnAddRowPrelevati"
        Me._bnAddRowPrelevati.Size = New System.Drawing.Size(30, 37)
        Me._bnAddRowPrelevati.TabIndex = 263
        Me._bnAddRowPrelevati.Text = "+"
        Me._bnAddRowPrelevati.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(270, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 20)
        Me.Label3.TabIndex = 259
        Me.Label3.Text = "Totale Prelevati"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_dgv_Prelevati
        '
        Me._dgv_Prelevati.AllowUserToAddRows = False
        Me._dgv_Prelevati.AllowUserToResizeColumns = False
        Me._dgv_Prelevati.AllowUserToResizeRows = False
        Me._dgv_Prelevati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Prelevati.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_Prelevati.GridColor = System.Drawing.Color.Black
        Me._dgv_Prelevati.Location = New System.Drawing.Point(16, 19)
        Me._dgv_Prelevati.MultiSelect = False
        Me._dgv_Prelevati.Name = "_dgv_Prelevati"
        Me._dgv_Prelevati.RowTemplate.Height = 41
        Me._dgv_Prelevati.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_Prelevati.Size = New System.Drawing.Size(215, 125)
        Me._dgv_Prelevati.TabIndex = 256
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox3.Controls.Add(Me._txt_differenza)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(16, 514)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(401, 61)
        Me.GroupBox3.TabIndex = 256
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ecc. / Def."
        '
        '_chkTutteLePostazioni
        '
        Me._chkTutteLePostazioni.AutoSize = True
        Me._chkTutteLePostazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkTutteLePostazioni.Location = New System.Drawing.Point(74, 30)
        Me._chkTutteLePostazioni.Name = "_chkTutteLePostazioni"
        Me._chkTutteLePostazioni.Size = New System.Drawing.Size(15, 14)
        Me._chkTutteLePostazioni.TabIndex = 258
        Me._chkTutteLePostazioni.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox5.Controls.Add(Me._chkTutteLePostazioni)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(255, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(162, 64)
        Me.GroupBox5.TabIndex = 260
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Vedi Tutte le Postazioni"
        '
        '_bnSalva
        '
        Me._bnSalva.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSalva.ForeColor = System.Drawing.Color.White
        Me._bnSalva.Location = New System.Drawing.Point(16, 579)
        Me._bnSalva.Name = "_bnSalva"
        Me._bnSalva.Size = New System.Drawing.Size(126, 37)
        Me._bnSalva.TabIndex = 261
        Me._bnSalva.Text = "SALVA"
        Me._bnSalva.UseVisualStyleBackColor = False
        '
        '_chk_tastierino
        '
        Me._chk_tastierino.AutoSize = True
        Me._chk_tastierino.Checked = True
        Me._chk_tastierino.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_tastierino.Location = New System.Drawing.Point(255, 595)
        Me._chk_tastierino.Name = "_chk_tastierino"
        Me._chk_tastierino.Size = New System.Drawing.Size(15, 14)
        Me._chk_tastierino.TabIndex = 263
        Me._chk_tastierino.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(163, 592)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 16)
        Me.Label4.TabIndex = 262
        Me.Label4.Text = "Tastiera a Video"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        '_txt_differenza
        '
        Me._txt_differenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_differenza.ForeColor = System.Drawing.Color.Black
        Me._txt_differenza.Location = New System.Drawing.Point(275, 21)
        Me._txt_differenza.Name = "_txt_differenza"
        Me._txt_differenza.ReadOnly = True
        Me._txt_differenza.Size = New System.Drawing.Size(111, 26)
        Me._txt_differenza.TabIndex = 259
        Me._txt_differenza.Text = "0"
        Me._txt_differenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_differenza.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_differenza.BELNEZA_caratteriConsentiti = "D"c
        Me._txt_differenza.BELNEZA_consentiZeroIniziale = True
        Me._txt_differenza.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_differenza.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_differenza.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txt_differenza.BELNEZA_RossoSeNegativo = True
        Me._txt_differenza.BELNEZA_Segno = True
        '
        '_txt_TotPrelevati
        '
        Me._txt_TotPrelevati.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_TotPrelevati.ForeColor = System.Drawing.Color.Black
        Me._txt_TotPrelevati.Location = New System.Drawing.Point(273, 117)
        Me._txt_TotPrelevati.Name = "_txt_TotPrelevati"
        Me._txt_TotPrelevati.ReadOnly = True
        Me._txt_TotPrelevati.Size = New System.Drawing.Size(111, 26)
        Me._txt_TotPrelevati.TabIndex = 258
        Me._txt_TotPrelevati.Text = "0"
        Me._txt_TotPrelevati.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_TotPrelevati.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_TotPrelevati.BELNEZA_caratteriConsentiti = "D"c
        Me._txt_TotPrelevati.BELNEZA_consentiZeroIniziale = True
        Me._txt_TotPrelevati.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_TotPrelevati.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_TotPrelevati.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txt_TotPrelevati.BELNEZA_RossoSeNegativo = True
        Me._txt_TotPrelevati.BELNEZA_Segno = True
        '
        '_txt_TotConteggiati
        '
        Me._txt_TotConteggiati.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_TotConteggiati.ForeColor = System.Drawing.Color.Black
        Me._txt_TotConteggiati.Location = New System.Drawing.Point(273, 115)
        Me._txt_TotConteggiati.Name = "_txt_TotConteggiati"
        Me._txt_TotConteggiati.ReadOnly = True
        Me._txt_TotConteggiati.Size = New System.Drawing.Size(111, 26)
        Me._txt_TotConteggiati.TabIndex = 257
        Me._txt_TotConteggiati.Text = "0"
        Me._txt_TotConteggiati.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_TotConteggiati.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_TotConteggiati.BELNEZA_caratteriConsentiti = "D"c
        Me._txt_TotConteggiati.BELNEZA_consentiZeroIniziale = True
        Me._txt_TotConteggiati.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_TotConteggiati.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_TotConteggiati.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txt_TotConteggiati.BELNEZA_RossoSeNegativo = True
        Me._txt_TotConteggiati.BELNEZA_Segno = True
        '
        '_txt_totCassettoPrecedente
        '
        Me._txt_totCassettoPrecedente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_totCassettoPrecedente.ForeColor = System.Drawing.Color.Black
        Me._txt_totCassettoPrecedente.Location = New System.Drawing.Point(273, 22)
        Me._txt_totCassettoPrecedente.Name = "_txt_totCassettoPrecedente"
        Me._txt_totCassettoPrecedente.ReadOnly = True
        Me._txt_totCassettoPrecedente.Size = New System.Drawing.Size(111, 26)
        Me._txt_totCassettoPrecedente.TabIndex = 103
        Me._txt_totCassettoPrecedente.Text = "0"
        Me._txt_totCassettoPrecedente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_totCassettoPrecedente.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_totCassettoPrecedente.BELNEZA_caratteriConsentiti = "D"c
        Me._txt_totCassettoPrecedente.BELNEZA_consentiZeroIniziale = True
        Me._txt_totCassettoPrecedente.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_totCassettoPrecedente.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_totCassettoPrecedente.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txt_totCassettoPrecedente.BELNEZA_RossoSeNegativo = True
        Me._txt_totCassettoPrecedente.BELNEZA_Segno = True
        '
        '_txt_totaleVendutoCalcolato
        '
        Me._txt_totaleVendutoCalcolato.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_totaleVendutoCalcolato.ForeColor = System.Drawing.Color.Black
        Me._txt_totaleVendutoCalcolato.Location = New System.Drawing.Point(273, 54)
        Me._txt_totaleVendutoCalcolato.Name = "_txt_totaleVendutoCalcolato"
        Me._txt_totaleVendutoCalcolato.ReadOnly = True
        Me._txt_totaleVendutoCalcolato.Size = New System.Drawing.Size(111, 26)
        Me._txt_totaleVendutoCalcolato.TabIndex = 100
        Me._txt_totaleVendutoCalcolato.Text = "0"
        Me._txt_totaleVendutoCalcolato.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txt_totaleVendutoCalcolato.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_totaleVendutoCalcolato.BELNEZA_caratteriConsentiti = "D"c
        Me._txt_totaleVendutoCalcolato.BELNEZA_consentiZeroIniziale = True
        Me._txt_totaleVendutoCalcolato.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_totaleVendutoCalcolato.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_totaleVendutoCalcolato.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txt_totaleVendutoCalcolato.BELNEZA_RossoSeNegativo = True
        Me._txt_totaleVendutoCalcolato.BELNEZA_Segno = False
        '
        '_txtTotCassettoAttuale
        '
        Me._txtTotCassettoAttuale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTotCassettoAttuale.ForeColor = System.Drawing.Color.Black
        Me._txtTotCassettoAttuale.Location = New System.Drawing.Point(273, 86)
        Me._txtTotCassettoAttuale.Name = "_txtTotCassettoAttuale"
        Me._txtTotCassettoAttuale.ReadOnly = True
        Me._txtTotCassettoAttuale.Size = New System.Drawing.Size(111, 26)
        Me._txtTotCassettoAttuale.TabIndex = 20
        Me._txtTotCassettoAttuale.Text = "0"
        Me._txtTotCassettoAttuale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._txtTotCassettoAttuale.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtTotCassettoAttuale.BELNEZA_caratteriConsentiti = "D"c
        Me._txtTotCassettoAttuale.BELNEZA_consentiZeroIniziale = True
        Me._txtTotCassettoAttuale.BELNEZA_ConvalidaTestoEditato = False
        Me._txtTotCassettoAttuale.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtTotCassettoAttuale.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtTotCassettoAttuale.BELNEZA_RossoSeNegativo = True
        Me._txtTotCassettoAttuale.BELNEZA_Segno = True
        '
        'A208_GestioneCassetto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(429, 628)
        Me.Controls.Add(Me._chk_tastierino)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me._bnSalva)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me._gb_contante)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A208_GestioneCassetto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Gestione Cassetto"
        Me._gb_contante.ResumeLayout(False)
        Me._gb_contante.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me._dgv_Conteggiati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me._dgv_Prelevati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _gb_contante As System.Windows.Forms.GroupBox
    Friend WithEvents _lbl_totVenduto As System.Windows.Forms.Label
    Friend WithEvents _txt_totaleVendutoCalcolato As textBoxCustomPlus
    Friend WithEvents _txt_totCassettoPrecedente As textBoxCustomPlus
    Friend WithEvents _txtTotCassettoAttuale As textBoxCustomPlus
    Friend WithEvents _lblTotFondo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _dtp_DataDoc As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_Conteggiati As System.Windows.Forms.DataGridView
    Friend WithEvents _txt_TotConteggiati As textBoxCustomPlus
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_TotPrelevati As textBoxCustomPlus
    Friend WithEvents _dgv_Prelevati As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _txt_differenza As textBoxCustomPlus
    Friend WithEvents _chkTutteLePostazioni As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents _bnSalva As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _bnAddRowConteggiati As System.Windows.Forms.Button
    Friend WithEvents _bnAddRowPrelevati As System.Windows.Forms.Button
    Friend WithEvents _chk_tastierino As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
