<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A185_OrdiniFast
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

    'NOTA: la procedura che segue è richiesta per Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A185_OrdiniFast))
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._bn_ordini = New System.Windows.Forms.Button()
        Me._bgw_creaOrdine = New System.ComponentModel.BackgroundWorker()
        Me._lbl_info = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._pct_ok_ins = New System.Windows.Forms.PictureBox()
        Me._pct_ok_qta = New System.Windows.Forms.PictureBox()
        Me._pct_ok_comp = New System.Windows.Forms.PictureBox()
        Me._pct_ok_Stat = New System.Windows.Forms.PictureBox()
        Me._pct_Ins = New System.Windows.Forms.PictureBox()
        Me._pct_Qta = New System.Windows.Forms.PictureBox()
        Me._pct_Comp = New System.Windows.Forms.PictureBox()
        Me._pcb_Stat = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._chk_RiordinaTutti = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chk_EscludiQtaZero = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._chkConsideraOrdiniInRicezione = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me._pct_ok_ins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_ok_qta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_ok_comp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_ok_Stat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_Ins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_Qta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_Comp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pcb_Stat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(455, 435)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(72, 108)
        Me._bnEsci.TabIndex = 34
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_bn_ordini
        '
        Me._bn_ordini.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_ordini.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_ordini.ForeColor = System.Drawing.Color.White
        Me._bn_ordini.Location = New System.Drawing.Point(12, 435)
        Me._bn_ordini.Name = "_bn_ordini"
        Me._bn_ordini.Size = New System.Drawing.Size(103, 108)
        Me._bn_ordini.TabIndex = 36
        Me._bn_ordini.Text = "APRI ORDINI"
        Me._bn_ordini.UseVisualStyleBackColor = False
        '
        '_bgw_creaOrdine
        '
        Me._bgw_creaOrdine.WorkerReportsProgress = True
        Me._bgw_creaOrdine.WorkerSupportsCancellation = True
        '
        '_lbl_info
        '
        Me._lbl_info.AutoSize = True
        Me._lbl_info.BackColor = System.Drawing.Color.Transparent
        Me._lbl_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_info.ForeColor = System.Drawing.Color.Orange
        Me._lbl_info.Location = New System.Drawing.Point(149, 525)
        Me._lbl_info.Name = "_lbl_info"
        Me._lbl_info.Size = New System.Drawing.Size(248, 18)
        Me._lbl_info.TabIndex = 37
        Me._lbl_info.Text = "Attendere Annullamento in Corso ....."
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox1.Controls.Add(Me._pct_ok_ins)
        Me.GroupBox1.Controls.Add(Me._pct_ok_qta)
        Me.GroupBox1.Controls.Add(Me._pct_ok_comp)
        Me.GroupBox1.Controls.Add(Me._pct_ok_Stat)
        Me.GroupBox1.Controls.Add(Me._pct_Ins)
        Me.GroupBox1.Controls.Add(Me._pct_Qta)
        Me.GroupBox1.Controls.Add(Me._pct_Comp)
        Me.GroupBox1.Controls.Add(Me._pcb_Stat)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.GroupBox1.Location = New System.Drawing.Point(12, 301)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(515, 115)
        Me.GroupBox1.TabIndex = 116
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Avanzamento Processo"
        '
        '_pct_ok_ins
        '
        Me._pct_ok_ins.Image = CType(resources.GetObject("_pct_ok_ins.Image"), System.Drawing.Image)
        Me._pct_ok_ins.Location = New System.Drawing.Point(247, 83)
        Me._pct_ok_ins.Name = "_pct_ok_ins"
        Me._pct_ok_ins.Size = New System.Drawing.Size(26, 15)
        Me._pct_ok_ins.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_ins.TabIndex = 124
        Me._pct_ok_ins.TabStop = False
        '
        '_pct_ok_qta
        '
        Me._pct_ok_qta.Image = CType(resources.GetObject("_pct_ok_qta.Image"), System.Drawing.Image)
        Me._pct_ok_qta.Location = New System.Drawing.Point(247, 60)
        Me._pct_ok_qta.Name = "_pct_ok_qta"
        Me._pct_ok_qta.Size = New System.Drawing.Size(26, 15)
        Me._pct_ok_qta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_qta.TabIndex = 123
        Me._pct_ok_qta.TabStop = False
        '
        '_pct_ok_comp
        '
        Me._pct_ok_comp.Image = CType(resources.GetObject("_pct_ok_comp.Image"), System.Drawing.Image)
        Me._pct_ok_comp.Location = New System.Drawing.Point(247, 37)
        Me._pct_ok_comp.Name = "_pct_ok_comp"
        Me._pct_ok_comp.Size = New System.Drawing.Size(26, 15)
        Me._pct_ok_comp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_comp.TabIndex = 122
        Me._pct_ok_comp.TabStop = False
        '
        '_pct_ok_Stat
        '
        Me._pct_ok_Stat.Image = CType(resources.GetObject("_pct_ok_Stat.Image"), System.Drawing.Image)
        Me._pct_ok_Stat.Location = New System.Drawing.Point(247, 17)
        Me._pct_ok_Stat.Name = "_pct_ok_Stat"
        Me._pct_ok_Stat.Size = New System.Drawing.Size(26, 15)
        Me._pct_ok_Stat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_Stat.TabIndex = 121
        Me._pct_ok_Stat.TabStop = False
        '
        '_pct_Ins
        '
        Me._pct_Ins.Image = CType(resources.GetObject("_pct_Ins.Image"), System.Drawing.Image)
        Me._pct_Ins.Location = New System.Drawing.Point(281, 88)
        Me._pct_Ins.Name = "_pct_Ins"
        Me._pct_Ins.Size = New System.Drawing.Size(213, 10)
        Me._pct_Ins.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_Ins.TabIndex = 120
        Me._pct_Ins.TabStop = False
        '
        '_pct_Qta
        '
        Me._pct_Qta.Image = CType(resources.GetObject("_pct_Qta.Image"), System.Drawing.Image)
        Me._pct_Qta.Location = New System.Drawing.Point(281, 65)
        Me._pct_Qta.Name = "_pct_Qta"
        Me._pct_Qta.Size = New System.Drawing.Size(213, 10)
        Me._pct_Qta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_Qta.TabIndex = 119
        Me._pct_Qta.TabStop = False
        '
        '_pct_Comp
        '
        Me._pct_Comp.Image = CType(resources.GetObject("_pct_Comp.Image"), System.Drawing.Image)
        Me._pct_Comp.Location = New System.Drawing.Point(281, 42)
        Me._pct_Comp.Name = "_pct_Comp"
        Me._pct_Comp.Size = New System.Drawing.Size(213, 10)
        Me._pct_Comp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_Comp.TabIndex = 118
        Me._pct_Comp.TabStop = False
        '
        '_pcb_Stat
        '
        Me._pcb_Stat.Image = CType(resources.GetObject("_pcb_Stat.Image"), System.Drawing.Image)
        Me._pcb_Stat.Location = New System.Drawing.Point(280, 23)
        Me._pcb_Stat.Name = "_pcb_Stat"
        Me._pcb_Stat.Size = New System.Drawing.Size(213, 9)
        Me._pcb_Stat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pcb_Stat.TabIndex = 117
        Me._pcb_Stat.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(20, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(329, 16)
        Me.Label4.TabIndex = 116
        Me.Label4.Text = "Inserimento dei Prodotti In Ordine ..................."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(20, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(329, 16)
        Me.Label3.TabIndex = 114
        Me.Label3.Text = "Calcolo Quantità Effettiva da Riordinare.........."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(20, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(384, 16)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Gestione Prodotti Composti, se presenti ........."
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(329, 16)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Raccolta Dati Statistici Vendite Prodotti ........."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(152, 488)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(283, 22)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "Includi Prodotti  dove è Fornitore Secondario"
        '
        '_chk_RiordinaTutti
        '
        Me._chk_RiordinaTutti.AutoSize = True
        Me._chk_RiordinaTutti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._chk_RiordinaTutti.ForeColor = System.Drawing.Color.White
        Me._chk_RiordinaTutti.Location = New System.Drawing.Point(131, 486)
        Me._chk_RiordinaTutti.Name = "_chk_RiordinaTutti"
        Me._chk_RiordinaTutti.Size = New System.Drawing.Size(15, 14)
        Me._chk_RiordinaTutti.TabIndex = 117
        Me._chk_RiordinaTutti.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(152, 466)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(292, 23)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "Escludi Prodotti con Kg a Zero nel file Excel per Logista"
        '
        'chk_EscludiQtaZero
        '
        Me.chk_EscludiQtaZero.AutoSize = True
        Me.chk_EscludiQtaZero.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_EscludiQtaZero.Checked = True
        Me.chk_EscludiQtaZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_EscludiQtaZero.ForeColor = System.Drawing.Color.White
        Me.chk_EscludiQtaZero.Location = New System.Drawing.Point(131, 465)
        Me.chk_EscludiQtaZero.Name = "chk_EscludiQtaZero"
        Me.chk_EscludiQtaZero.Size = New System.Drawing.Size(15, 14)
        Me.chk_EscludiQtaZero.TabIndex = 119
        Me.chk_EscludiQtaZero.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gold
        Me.Label7.Location = New System.Drawing.Point(152, 445)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 21)
        Me.Label7.TabIndex = 122
        Me.Label7.Text = "Considera Ordini in ricezione "
        '
        '_chkConsideraOrdiniInRicezione
        '
        Me._chkConsideraOrdiniInRicezione.AutoSize = True
        Me._chkConsideraOrdiniInRicezione.Location = New System.Drawing.Point(131, 445)
        Me._chkConsideraOrdiniInRicezione.Name = "_chkConsideraOrdiniInRicezione"
        Me._chkConsideraOrdiniInRicezione.Size = New System.Drawing.Size(15, 14)
        Me._chkConsideraOrdiniInRicezione.TabIndex = 121
        Me._chkConsideraOrdiniInRicezione.UseVisualStyleBackColor = True
        '
        'A185_OrdiniFast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(538, 555)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me._chkConsideraOrdiniInRicezione)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chk_EscludiQtaZero)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me._chk_RiordinaTutti)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._lbl_info)
        Me.Controls.Add(Me._bn_ordini)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A185_OrdiniFast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        CType(Me._pct_ok_ins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_ok_qta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_ok_comp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_ok_Stat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_Ins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_Qta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_Comp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pcb_Stat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bn_ordini As System.Windows.Forms.Button
    Friend WithEvents _bgw_creaOrdine As System.ComponentModel.BackgroundWorker
    Friend WithEvents _lbl_info As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents _pct_ok_ins As PictureBox
    Friend WithEvents _pct_ok_qta As PictureBox
    Friend WithEvents _pct_ok_comp As PictureBox
    Friend WithEvents _pct_ok_Stat As PictureBox
    Friend WithEvents _pct_Ins As PictureBox
    Friend WithEvents _pct_Qta As PictureBox
    Friend WithEvents _pct_Comp As PictureBox
    Friend WithEvents _pcb_Stat As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents _chk_RiordinaTutti As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents chk_EscludiQtaZero As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents _chkConsideraOrdiniInRicezione As CheckBox
End Class
