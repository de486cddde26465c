<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A198_New_Ordini_Controllo_Easy
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._dgv_righe = New System.Windows.Forms.DataGridView()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._bn_stampa = New System.Windows.Forms.Button()
        Me._bn_annullaUltimaAzione = New System.Windows.Forms.Button()
        Me._txt_numeroOrdine = New System.Windows.Forms.TextBox()
        Me._lbl_codordine = New System.Windows.Forms.Label()
        Me._txt_Fornitore = New System.Windows.Forms.TextBox()
        Me._lbl_fornitore = New System.Windows.Forms.Label()
        Me._cmb_cliente = New System.Windows.Forms.ComboBox()
        Me._lbl_cliente = New System.Windows.Forms.Label()
        Me._chkAutomatico = New System.Windows.Forms.CheckBox()
        Me._lbl_msg = New System.Windows.Forms.Label()
        Me._chk_Positivo = New System.Windows.Forms.CheckBox()
        Me.TimerInvisibleColumnsOnStart = New System.Windows.Forms.Timer(Me.components)
        Me._rb_tutte = New System.Windows.Forms.RadioButton()
        Me._rb_elaborate = New System.Windows.Forms.RadioButton()
        Me._rb_nonElaborate = New System.Windows.Forms.RadioButton()
        Me._rb_ConDifferenze = New System.Windows.Forms.RadioButton()
        Me._chk_artFromConf = New System.Windows.Forms.CheckBox()
        Me._lbl_ProdNonTrovato = New System.Windows.Forms.Label()
        Me._bn_conteggioPassaggi = New System.Windows.Forms.Button()
        Me._txt_barcode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._chk_ConfFromArt = New System.Windows.Forms.CheckBox()
        Me._lnKlbl_ConfFromArt = New System.Windows.Forms.LinkLabel()
        Me._lnKlbl_ArtFromConf = New System.Windows.Forms.LinkLabel()
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_righe.Location = New System.Drawing.Point(12, 81)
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
        Me._dgv_righe.RowTemplate.Height = 32
        Me._dgv_righe.Size = New System.Drawing.Size(717, 390)
        Me._dgv_righe.TabIndex = 0
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(738, 450)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(119, 51)
        Me._bnEsci.TabIndex = 65
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_bn_stampa
        '
        Me._bn_stampa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampa.ForeColor = System.Drawing.Color.White
        Me._bn_stampa.Location = New System.Drawing.Point(736, 260)
        Me._bn_stampa.Name = "_bn_stampa"
        Me._bn_stampa.Size = New System.Drawing.Size(121, 51)
        Me._bn_stampa.TabIndex = 66
        Me._bn_stampa.Text = "STAMPA"
        Me._bn_stampa.UseVisualStyleBackColor = False
        '
        '_bn_annullaUltimaAzione
        '
        Me._bn_annullaUltimaAzione.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_annullaUltimaAzione.ForeColor = System.Drawing.Color.White
        Me._bn_annullaUltimaAzione.Location = New System.Drawing.Point(735, 317)
        Me._bn_annullaUltimaAzione.Name = "_bn_annullaUltimaAzione"
        Me._bn_annullaUltimaAzione.Size = New System.Drawing.Size(122, 51)
        Me._bn_annullaUltimaAzione.TabIndex = 67
        Me._bn_annullaUltimaAzione.Text = "ANNULLA ULTIMA AZIONE"
        Me._bn_annullaUltimaAzione.UseVisualStyleBackColor = False
        Me._bn_annullaUltimaAzione.Visible = False
        '
        '_txt_numeroOrdine
        '
        Me._txt_numeroOrdine.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_numeroOrdine.Enabled = False
        Me._txt_numeroOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_numeroOrdine.Location = New System.Drawing.Point(85, 16)
        Me._txt_numeroOrdine.Name = "_txt_numeroOrdine"
        Me._txt_numeroOrdine.Size = New System.Drawing.Size(61, 23)
        Me._txt_numeroOrdine.TabIndex = 246
        '
        '_lbl_codordine
        '
        Me._lbl_codordine.AutoSize = True
        Me._lbl_codordine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_codordine.ForeColor = System.Drawing.Color.White
        Me._lbl_codordine.Location = New System.Drawing.Point(9, 23)
        Me._lbl_codordine.Name = "_lbl_codordine"
        Me._lbl_codordine.Size = New System.Drawing.Size(72, 13)
        Me._lbl_codordine.TabIndex = 247
        Me._lbl_codordine.Text = "Num. Ordine :"
        '
        '_txt_Fornitore
        '
        Me._txt_Fornitore.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_Fornitore.Enabled = False
        Me._txt_Fornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_Fornitore.Location = New System.Drawing.Point(222, 16)
        Me._txt_Fornitore.Name = "_txt_Fornitore"
        Me._txt_Fornitore.Size = New System.Drawing.Size(189, 23)
        Me._txt_Fornitore.TabIndex = 248
        '
        '_lbl_fornitore
        '
        Me._lbl_fornitore.AutoSize = True
        Me._lbl_fornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_fornitore.ForeColor = System.Drawing.Color.White
        Me._lbl_fornitore.Location = New System.Drawing.Point(162, 23)
        Me._lbl_fornitore.Name = "_lbl_fornitore"
        Me._lbl_fornitore.Size = New System.Drawing.Size(54, 13)
        Me._lbl_fornitore.TabIndex = 249
        Me._lbl_fornitore.Text = "Fornitore :"
        '
        '_cmb_cliente
        '
        Me._cmb_cliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_cliente.FormattingEnabled = True
        Me._cmb_cliente.ItemHeight = 16
        Me._cmb_cliente.Location = New System.Drawing.Point(478, 16)
        Me._cmb_cliente.MaxDropDownItems = 10
        Me._cmb_cliente.Name = "_cmb_cliente"
        Me._cmb_cliente.Size = New System.Drawing.Size(251, 24)
        Me._cmb_cliente.TabIndex = 250
        '
        '_lbl_cliente
        '
        Me._lbl_cliente.AutoSize = True
        Me._lbl_cliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._lbl_cliente.ForeColor = System.Drawing.Color.White
        Me._lbl_cliente.Location = New System.Drawing.Point(427, 23)
        Me._lbl_cliente.Name = "_lbl_cliente"
        Me._lbl_cliente.Size = New System.Drawing.Size(45, 13)
        Me._lbl_cliente.TabIndex = 251
        Me._lbl_cliente.Text = "Cliente :"
        '
        '_chkAutomatico
        '
        Me._chkAutomatico.Appearance = System.Windows.Forms.Appearance.Button
        Me._chkAutomatico.AutoSize = True
        Me._chkAutomatico.Checked = True
        Me._chkAutomatico.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkAutomatico.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me._chkAutomatico.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me._chkAutomatico.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me._chkAutomatico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkAutomatico.ForeColor = System.Drawing.Color.Yellow
        Me._chkAutomatico.Location = New System.Drawing.Point(12, 477)
        Me._chkAutomatico.Name = "_chkAutomatico"
        Me._chkAutomatico.Size = New System.Drawing.Size(160, 23)
        Me._chkAutomatico.TabIndex = 254
        Me._chkAutomatico.Text = "MODIFICA AUTOMATICA"
        Me._chkAutomatico.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chkAutomatico.UseVisualStyleBackColor = True
        '
        '_lbl_msg
        '
        Me._lbl_msg.AutoSize = True
        Me._lbl_msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_msg.ForeColor = System.Drawing.Color.Yellow
        Me._lbl_msg.Location = New System.Drawing.Point(12, 60)
        Me._lbl_msg.Name = "_lbl_msg"
        Me._lbl_msg.Size = New System.Drawing.Size(507, 16)
        Me._lbl_msg.TabIndex = 255
        Me._lbl_msg.Text = "GRIGLIA BLOCCATA, al  passaggio del Barcode,  aumenta di  '1'  la col Qta Arrivat" & _
    "a."
        '
        '_chk_Positivo
        '
        Me._chk_Positivo.Appearance = System.Windows.Forms.Appearance.Button
        Me._chk_Positivo.AutoSize = True
        Me._chk_Positivo.Checked = True
        Me._chk_Positivo.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chk_Positivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_Positivo.ForeColor = System.Drawing.Color.Chartreuse
        Me._chk_Positivo.Location = New System.Drawing.Point(617, 477)
        Me._chk_Positivo.Name = "_chk_Positivo"
        Me._chk_Positivo.Size = New System.Drawing.Size(115, 23)
        Me._chk_Positivo.TabIndex = 256
        Me._chk_Positivo.Text = "DIMINUISCI QTA"
        Me._chk_Positivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._chk_Positivo.UseVisualStyleBackColor = True
        '
        'TimerInvisibleColumnsOnStart
        '
        Me.TimerInvisibleColumnsOnStart.Enabled = True
        '
        '_rb_tutte
        '
        Me._rb_tutte.AutoSize = True
        Me._rb_tutte.Checked = True
        Me._rb_tutte.ForeColor = System.Drawing.Color.White
        Me._rb_tutte.Location = New System.Drawing.Point(742, 374)
        Me._rb_tutte.Name = "_rb_tutte"
        Me._rb_tutte.Size = New System.Drawing.Size(50, 17)
        Me._rb_tutte.TabIndex = 257
        Me._rb_tutte.TabStop = True
        Me._rb_tutte.Text = "Tutte"
        Me._rb_tutte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._rb_tutte.UseVisualStyleBackColor = True
        '
        '_rb_elaborate
        '
        Me._rb_elaborate.AutoSize = True
        Me._rb_elaborate.ForeColor = System.Drawing.Color.White
        Me._rb_elaborate.Location = New System.Drawing.Point(742, 391)
        Me._rb_elaborate.Name = "_rb_elaborate"
        Me._rb_elaborate.Size = New System.Drawing.Size(70, 17)
        Me._rb_elaborate.TabIndex = 258
        Me._rb_elaborate.TabStop = True
        Me._rb_elaborate.Text = "Elaborate"
        Me._rb_elaborate.UseVisualStyleBackColor = True
        '
        '_rb_nonElaborate
        '
        Me._rb_nonElaborate.AutoSize = True
        Me._rb_nonElaborate.ForeColor = System.Drawing.Color.White
        Me._rb_nonElaborate.Location = New System.Drawing.Point(742, 408)
        Me._rb_nonElaborate.Name = "_rb_nonElaborate"
        Me._rb_nonElaborate.Size = New System.Drawing.Size(93, 17)
        Me._rb_nonElaborate.TabIndex = 259
        Me._rb_nonElaborate.TabStop = True
        Me._rb_nonElaborate.Text = "Non Elaborate"
        Me._rb_nonElaborate.UseVisualStyleBackColor = True
        '
        '_rb_ConDifferenze
        '
        Me._rb_ConDifferenze.AutoSize = True
        Me._rb_ConDifferenze.ForeColor = System.Drawing.Color.White
        Me._rb_ConDifferenze.Location = New System.Drawing.Point(742, 425)
        Me._rb_ConDifferenze.Name = "_rb_ConDifferenze"
        Me._rb_ConDifferenze.Size = New System.Drawing.Size(95, 17)
        Me._rb_ConDifferenze.TabIndex = 260
        Me._rb_ConDifferenze.TabStop = True
        Me._rb_ConDifferenze.Text = "Con Differenze"
        Me._rb_ConDifferenze.UseVisualStyleBackColor = True
        '
        '_chk_artFromConf
        '
        Me._chk_artFromConf.AutoSize = True
        Me._chk_artFromConf.Location = New System.Drawing.Point(736, 199)
        Me._chk_artFromConf.Name = "_chk_artFromConf"
        Me._chk_artFromConf.Size = New System.Drawing.Size(15, 14)
        Me._chk_artFromConf.TabIndex = 261
        Me._chk_artFromConf.UseVisualStyleBackColor = True
        '
        '_lbl_ProdNonTrovato
        '
        Me._lbl_ProdNonTrovato.AutoSize = True
        Me._lbl_ProdNonTrovato.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_ProdNonTrovato.ForeColor = System.Drawing.Color.MidnightBlue
        Me._lbl_ProdNonTrovato.Location = New System.Drawing.Point(187, 480)
        Me._lbl_ProdNonTrovato.Name = "_lbl_ProdNonTrovato"
        Me._lbl_ProdNonTrovato.Size = New System.Drawing.Size(212, 18)
        Me._lbl_ProdNonTrovato.TabIndex = 263
        Me._lbl_ProdNonTrovato.Text = "Nessun Prodotto Trovato !!"
        Me._lbl_ProdNonTrovato.Visible = False
        '
        '_bn_conteggioPassaggi
        '
        Me._bn_conteggioPassaggi.BackColor = System.Drawing.Color.DimGray
        Me._bn_conteggioPassaggi.ForeColor = System.Drawing.Color.White
        Me._bn_conteggioPassaggi.Location = New System.Drawing.Point(739, 14)
        Me._bn_conteggioPassaggi.Name = "_bn_conteggioPassaggi"
        Me._bn_conteggioPassaggi.Size = New System.Drawing.Size(118, 82)
        Me._bn_conteggioPassaggi.TabIndex = 264
        Me._bn_conteggioPassaggi.Text = "GESTIONE CONTENITORI"
        Me._bn_conteggioPassaggi.UseVisualStyleBackColor = False
        '
        '_txt_barcode
        '
        Me._txt_barcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me._txt_barcode.Location = New System.Drawing.Point(656, 56)
        Me._txt_barcode.Name = "_txt_barcode"
        Me._txt_barcode.Size = New System.Drawing.Size(73, 20)
        Me._txt_barcode.TabIndex = 265
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(597, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 266
        Me.Label2.Text = "Lettura Bc"
        '
        '_chk_ConfFromArt
        '
        Me._chk_ConfFromArt.AutoSize = True
        Me._chk_ConfFromArt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chk_ConfFromArt.Location = New System.Drawing.Point(735, 146)
        Me._chk_ConfFromArt.Name = "_chk_ConfFromArt"
        Me._chk_ConfFromArt.Size = New System.Drawing.Size(15, 14)
        Me._chk_ConfFromArt.TabIndex = 267
        Me._chk_ConfFromArt.UseVisualStyleBackColor = True
        '
        '_lnKlbl_ConfFromArt
        '
        Me._lnKlbl_ConfFromArt.AutoSize = True
        Me._lnKlbl_ConfFromArt.LinkColor = System.Drawing.Color.White
        Me._lnKlbl_ConfFromArt.Location = New System.Drawing.Point(754, 130)
        Me._lnKlbl_ConfFromArt.Name = "_lnKlbl_ConfFromArt"
        Me._lnKlbl_ConfFromArt.Size = New System.Drawing.Size(105, 39)
        Me._lnKlbl_ConfFromArt.TabIndex = 269
        Me._lnKlbl_ConfFromArt.TabStop = True
        Me._lnKlbl_ConfFromArt.Text = "Usa Articolo Singolo " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "per ricerca " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Confezione"
        '
        '_lnKlbl_ArtFromConf
        '
        Me._lnKlbl_ArtFromConf.AutoSize = True
        Me._lnKlbl_ArtFromConf.LinkColor = System.Drawing.Color.White
        Me._lnKlbl_ArtFromConf.Location = New System.Drawing.Point(755, 184)
        Me._lnKlbl_ArtFromConf.Name = "_lnKlbl_ArtFromConf"
        Me._lnKlbl_ArtFromConf.Size = New System.Drawing.Size(82, 39)
        Me._lnKlbl_ArtFromConf.TabIndex = 270
        Me._lnKlbl_ArtFromConf.TabStop = True
        Me._lnKlbl_ArtFromConf.Text = "Usa Confezione" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " per ricerca " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A" & _
    "rticolo Singolo"
        '
        'A198_New_Ordini_Controllo_Easy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(862, 518)
        Me.Controls.Add(Me._chk_artFromConf)
        Me.Controls.Add(Me._chk_ConfFromArt)
        Me.Controls.Add(Me._lnKlbl_ArtFromConf)
        Me.Controls.Add(Me._lnKlbl_ConfFromArt)
        Me.Controls.Add(Me._txt_barcode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._rb_ConDifferenze)
        Me.Controls.Add(Me._rb_nonElaborate)
        Me.Controls.Add(Me._rb_elaborate)
        Me.Controls.Add(Me._bn_conteggioPassaggi)
        Me.Controls.Add(Me._lbl_ProdNonTrovato)
        Me.Controls.Add(Me._rb_tutte)
        Me.Controls.Add(Me._chk_Positivo)
        Me.Controls.Add(Me._lbl_msg)
        Me.Controls.Add(Me._chkAutomatico)
        Me.Controls.Add(Me._lbl_cliente)
        Me.Controls.Add(Me._cmb_cliente)
        Me.Controls.Add(Me._txt_numeroOrdine)
        Me.Controls.Add(Me._lbl_codordine)
        Me.Controls.Add(Me._txt_Fornitore)
        Me.Controls.Add(Me._lbl_fornitore)
        Me.Controls.Add(Me._bn_annullaUltimaAzione)
        Me.Controls.Add(Me._bn_stampa)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._dgv_righe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A198_New_Ordini_Controllo_Easy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bn_stampa As System.Windows.Forms.Button
    Friend WithEvents _bn_annullaUltimaAzione As System.Windows.Forms.Button
    Friend WithEvents _txt_numeroOrdine As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_codordine As System.Windows.Forms.Label
    Friend WithEvents _txt_Fornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_fornitore As System.Windows.Forms.Label
    Friend WithEvents _cmb_cliente As System.Windows.Forms.ComboBox
    Friend WithEvents _lbl_cliente As System.Windows.Forms.Label
    Friend WithEvents _chkAutomatico As System.Windows.Forms.CheckBox
    Friend WithEvents _lbl_msg As System.Windows.Forms.Label
    Friend WithEvents _chk_Positivo As System.Windows.Forms.CheckBox
    Friend WithEvents TimerInvisibleColumnsOnStart As System.Windows.Forms.Timer
    Friend WithEvents _rb_tutte As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_elaborate As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_nonElaborate As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_ConDifferenze As System.Windows.Forms.RadioButton
    Friend WithEvents _chk_artFromConf As System.Windows.Forms.CheckBox
    Friend WithEvents _lbl_ProdNonTrovato As System.Windows.Forms.Label
    Friend WithEvents _bn_conteggioPassaggi As System.Windows.Forms.Button
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents _chk_ConfFromArt As System.Windows.Forms.CheckBox
    Friend WithEvents _lnKlbl_ConfFromArt As System.Windows.Forms.LinkLabel
    Friend WithEvents _lnKlbl_ArtFromConf As System.Windows.Forms.LinkLabel
End Class
