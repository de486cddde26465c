<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A215_AdE_Esito_Invii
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._dgv_SdI_Msg = New System.Windows.Forms.DataGridView()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._lblSuggerimenti = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._txt_MsgSdI = New System.Windows.Forms.TextBox()
        Me._txt_HS_idMem = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_HS_IdOperazione = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_HS_MsgErr = New Retail.textBoxCustomPlus(Me.components)
        CType(Me._dgv_SdI_Msg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(12, 9)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(599, 10)
        Me.GroupBox8.TabIndex = 307
        Me.GroupBox8.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(275, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 20)
        Me.Label1.TabIndex = 308
        Me.Label1.Text = "Hosting"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(289, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 20)
        Me.Label2.TabIndex = 310
        Me.Label2.Text = "SdI"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 189)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(599, 10)
        Me.GroupBox1.TabIndex = 309
        Me.GroupBox1.TabStop = False
        '
        '_dgv_SdI_Msg
        '
        Me._dgv_SdI_Msg.AllowUserToAddRows = False
        Me._dgv_SdI_Msg.AllowUserToDeleteRows = False
        Me._dgv_SdI_Msg.AllowUserToOrderColumns = True
        Me._dgv_SdI_Msg.AllowUserToResizeRows = False
        Me._dgv_SdI_Msg.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_SdI_Msg.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me._dgv_SdI_Msg.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me._dgv_SdI_Msg.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_SdI_Msg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_SdI_Msg.DefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_SdI_Msg.GridColor = System.Drawing.Color.Gray
        Me._dgv_SdI_Msg.Location = New System.Drawing.Point(12, 267)
        Me._dgv_SdI_Msg.MultiSelect = False
        Me._dgv_SdI_Msg.Name = "_dgv_SdI_Msg"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_SdI_Msg.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me._dgv_SdI_Msg.RowHeadersVisible = False
        Me._dgv_SdI_Msg.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgv_SdI_Msg.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dgv_SdI_Msg.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._dgv_SdI_Msg.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me._dgv_SdI_Msg.RowTemplate.Height = 30
        Me._dgv_SdI_Msg.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_SdI_Msg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_SdI_Msg.Size = New System.Drawing.Size(599, 96)
        Me._dgv_SdI_Msg.TabIndex = 311
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(485, 531)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(126, 38)
        Me._bnEsci.TabIndex = 312
        Me._bnEsci.Text = "Esci"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(9, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 318
        Me.Label3.Text = "Messaggio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 319
        Me.Label4.Text = "Id. Operazione"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(224, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(155, 13)
        Me.Label5.TabIndex = 320
        Me.Label5.Text = "Id. Memorizzazione Documento"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(12, 251)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(190, 13)
        Me.Label7.TabIndex = 326
        Me.Label7.Text = "Elenco messaggi relativi al documento "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 204)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(596, 39)
        Me.GroupBox2.TabIndex = 327
        Me.GroupBox2.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(382, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(199, 13)
        Me.Label9.TabIndex = 329
        Me.Label9.Text = "MC = Ricevuta di impossibilità di recapito"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(208, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 13)
        Me.Label8.TabIndex = 328
        Me.Label8.Text = "NS = Ricevuta di scarto "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(6, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 13)
        Me.Label6.TabIndex = 327
        Me.Label6.Text = "RC = Ricevuta di consegna"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(13, 470)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(599, 10)
        Me.GroupBox4.TabIndex = 310
        Me.GroupBox4.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(264, 469)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 20)
        Me.Label10.TabIndex = 328
        Me.Label10.Text = "Suggerimenti"
        '
        '_lblSuggerimenti
        '
        Me._lblSuggerimenti.AutoSize = True
        Me._lblSuggerimenti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblSuggerimenti.Location = New System.Drawing.Point(19, 491)
        Me._lblSuggerimenti.Name = "_lblSuggerimenti"
        Me._lblSuggerimenti.Size = New System.Drawing.Size(13, 13)
        Me._lblSuggerimenti.TabIndex = 329
        Me._lblSuggerimenti.Text = "_"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(9, 366)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(151, 13)
        Me.Label11.TabIndex = 331
        Me.Label11.Text = "Testo Messaggio Risposta SdI"
        '
        '_txt_MsgSdI
        '
        Me._txt_MsgSdI.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me._txt_MsgSdI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txt_MsgSdI.Location = New System.Drawing.Point(12, 382)
        Me._txt_MsgSdI.Multiline = True
        Me._txt_MsgSdI.Name = "_txt_MsgSdI"
        Me._txt_MsgSdI.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._txt_MsgSdI.Size = New System.Drawing.Size(599, 85)
        Me._txt_MsgSdI.TabIndex = 332
        '
        '_txt_HS_idMem
        '
        Me._txt_HS_idMem.BackColor = System.Drawing.Color.LemonChiffon
        Me._txt_HS_idMem.ForeColor = System.Drawing.Color.Black
        Me._txt_HS_idMem.Location = New System.Drawing.Point(227, 50)
        Me._txt_HS_idMem.Name = "_txt_HS_idMem"
        Me._txt_HS_idMem.ReadOnly = True
        Me._txt_HS_idMem.Size = New System.Drawing.Size(165, 20)
        Me._txt_HS_idMem.TabIndex = 317
        Me._txt_HS_idMem.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_HS_idMem.BELNEZA_caratteriConsentiti = "T"c
        Me._txt_HS_idMem.BELNEZA_consentiZeroIniziale = True
        Me._txt_HS_idMem.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_HS_idMem.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_HS_idMem.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txt_HS_idMem.BELNEZA_RossoSeNegativo = True
        Me._txt_HS_idMem.BELNEZA_Segno = False
        '
        '_txt_HS_IdOperazione
        '
        Me._txt_HS_IdOperazione.BackColor = System.Drawing.Color.LemonChiffon
        Me._txt_HS_IdOperazione.ForeColor = System.Drawing.Color.Black
        Me._txt_HS_IdOperazione.Location = New System.Drawing.Point(12, 50)
        Me._txt_HS_IdOperazione.Name = "_txt_HS_IdOperazione"
        Me._txt_HS_IdOperazione.ReadOnly = True
        Me._txt_HS_IdOperazione.Size = New System.Drawing.Size(165, 20)
        Me._txt_HS_IdOperazione.TabIndex = 315
        Me._txt_HS_IdOperazione.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_HS_IdOperazione.BELNEZA_caratteriConsentiti = "T"c
        Me._txt_HS_IdOperazione.BELNEZA_consentiZeroIniziale = True
        Me._txt_HS_IdOperazione.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_HS_IdOperazione.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_HS_IdOperazione.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txt_HS_IdOperazione.BELNEZA_RossoSeNegativo = True
        Me._txt_HS_IdOperazione.BELNEZA_Segno = False
        '
        '_txt_HS_MsgErr
        '
        Me._txt_HS_MsgErr.BackColor = System.Drawing.Color.LemonChiffon
        Me._txt_HS_MsgErr.ForeColor = System.Drawing.Color.Black
        Me._txt_HS_MsgErr.Location = New System.Drawing.Point(12, 102)
        Me._txt_HS_MsgErr.Multiline = True
        Me._txt_HS_MsgErr.Name = "_txt_HS_MsgErr"
        Me._txt_HS_MsgErr.ReadOnly = True
        Me._txt_HS_MsgErr.Size = New System.Drawing.Size(599, 74)
        Me._txt_HS_MsgErr.TabIndex = 314
        Me._txt_HS_MsgErr.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_HS_MsgErr.BELNEZA_caratteriConsentiti = "T"c
        Me._txt_HS_MsgErr.BELNEZA_consentiZeroIniziale = True
        Me._txt_HS_MsgErr.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_HS_MsgErr.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_HS_MsgErr.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txt_HS_MsgErr.BELNEZA_RossoSeNegativo = True
        Me._txt_HS_MsgErr.BELNEZA_Segno = False
        '
        'A215_AdE_Esito_Invii
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(623, 581)
        Me.Controls.Add(Me._txt_MsgSdI)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me._lblSuggerimenti)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._txt_HS_idMem)
        Me.Controls.Add(Me._txt_HS_IdOperazione)
        Me.Controls.Add(Me._txt_HS_MsgErr)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._dgv_SdI_Msg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A215_AdE_Esito_Invii"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_SdI_Msg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _dgv_SdI_Msg As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _txt_HS_MsgErr As Retail.textBoxCustomPlus
    Friend WithEvents _txt_HS_IdOperazione As Retail.textBoxCustomPlus
    Friend WithEvents _txt_HS_idMem As Retail.textBoxCustomPlus
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _lblSuggerimenti As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _txt_MsgSdI As System.Windows.Forms.TextBox
End Class
