<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class C002_VendingMachine_Graphs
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me._txtColonna = New System.Windows.Forms.TextBox()
        Me._txtQta = New System.Windows.Forms.TextBox()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._bnEseguiColonna = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblAzienda = New System.Windows.Forms.Label()
        Me._cmbListMachines = New System.Windows.Forms.ComboBox()
        Me._cmbRange = New System.Windows.Forms.ComboBox()
        Me._bnEseguiProdotto = New System.Windows.Forms.Button()
        Me._lbl = New System.Windows.Forms.Label()
        Me._bnScelta = New System.Windows.Forms.Button()
        Me._bnSellSManualImport = New System.Windows.Forms.Button()
        Me.OpenAMfile = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(434, 573)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Posizione"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_txtColonna
        '
        Me._txtColonna.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtColonna.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtColonna.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtColonna.Location = New System.Drawing.Point(492, 563)
        Me._txtColonna.MaxLength = 50
        Me._txtColonna.Name = "_txtColonna"
        Me._txtColonna.ReadOnly = True
        Me._txtColonna.Size = New System.Drawing.Size(159, 26)
        Me._txtColonna.TabIndex = 48
        Me._txtColonna.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_txtQta
        '
        Me._txtQta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtQta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtQta.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQta.Location = New System.Drawing.Point(492, 594)
        Me._txtQta.MaxLength = 50
        Me._txtQta.Name = "_txtQta"
        Me._txtQta.ReadOnly = True
        Me._txtQta.Size = New System.Drawing.Size(159, 26)
        Me._txtQta.TabIndex = 47
        Me._txtQta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(919, 560)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(81, 61)
        Me._btnChiudi.TabIndex = 46
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_bnEseguiColonna
        '
        Me._bnEseguiColonna.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEseguiColonna.Enabled = False
        Me._bnEseguiColonna.ForeColor = System.Drawing.Color.White
        Me._bnEseguiColonna.Location = New System.Drawing.Point(665, 560)
        Me._bnEseguiColonna.Name = "_bnEseguiColonna"
        Me._bnEseguiColonna.Size = New System.Drawing.Size(146, 32)
        Me._bnEseguiColonna.TabIndex = 45
        Me._bnEseguiColonna.Text = "Visualizza N° colonna"
        Me._bnEseguiColonna.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(106, 603)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Range Colonne"
        '
        '_lblAzienda
        '
        Me._lblAzienda.AutoSize = True
        Me._lblAzienda.ForeColor = System.Drawing.Color.White
        Me._lblAzienda.Location = New System.Drawing.Point(106, 573)
        Me._lblAzienda.Name = "_lblAzienda"
        Me._lblAzienda.Size = New System.Drawing.Size(63, 13)
        Me._lblAzienda.TabIndex = 43
        Me._lblAzienda.Text = "Distributore "
        '
        '_cmbListMachines
        '
        Me._cmbListMachines.BackColor = System.Drawing.Color.White
        Me._cmbListMachines.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListMachines.FormattingEnabled = True
        Me._cmbListMachines.Location = New System.Drawing.Point(193, 562)
        Me._cmbListMachines.Name = "_cmbListMachines"
        Me._cmbListMachines.Size = New System.Drawing.Size(222, 28)
        Me._cmbListMachines.TabIndex = 42
        '
        '_cmbRange
        '
        Me._cmbRange.BackColor = System.Drawing.Color.White
        Me._cmbRange.Enabled = False
        Me._cmbRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbRange.FormattingEnabled = True
        Me._cmbRange.Items.AddRange(New Object() {"1     -     30", "31   -     60", "61   -     90", "91   -     120", "121 -     150", "151 -     180", "181 -     210", "TUTTE"})
        Me._cmbRange.Location = New System.Drawing.Point(193, 593)
        Me._cmbRange.Name = "_cmbRange"
        Me._cmbRange.Size = New System.Drawing.Size(222, 28)
        Me._cmbRange.TabIndex = 41
        '
        '_bnEseguiProdotto
        '
        Me._bnEseguiProdotto.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEseguiProdotto.Enabled = False
        Me._bnEseguiProdotto.ForeColor = System.Drawing.Color.White
        Me._bnEseguiProdotto.Location = New System.Drawing.Point(665, 592)
        Me._bnEseguiProdotto.Name = "_bnEseguiProdotto"
        Me._bnEseguiProdotto.Size = New System.Drawing.Size(146, 29)
        Me._bnEseguiProdotto.TabIndex = 40
        Me._bnEseguiProdotto.Text = "Visualizza Codice Prodotto"
        Me._bnEseguiProdotto.UseVisualStyleBackColor = False
        '
        '_lbl
        '
        Me._lbl.AutoSize = True
        Me._lbl.ForeColor = System.Drawing.Color.White
        Me._lbl.Location = New System.Drawing.Point(434, 603)
        Me._lbl.Name = "_lbl"
        Me._lbl.Size = New System.Drawing.Size(37, 13)
        Me._lbl.TabIndex = 50
        Me._lbl.Text = "Valore"
        Me._lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_bnScelta
        '
        Me._bnScelta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnScelta.Enabled = False
        Me._bnScelta.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnScelta.ForeColor = System.Drawing.Color.White
        Me._bnScelta.Location = New System.Drawing.Point(7, 560)
        Me._bnScelta.Name = "_bnScelta"
        Me._bnScelta.Size = New System.Drawing.Size(81, 61)
        Me._bnScelta.TabIndex = 51
        Me._bnScelta.Text = "GIACENZE"
        Me._bnScelta.UseVisualStyleBackColor = False
        '
        '_bnSellSManualImport
        '
        Me._bnSellSManualImport.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSellSManualImport.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bnSellSManualImport.ForeColor = System.Drawing.Color.White
        Me._bnSellSManualImport.Location = New System.Drawing.Point(817, 560)
        Me._bnSellSManualImport.Name = "_bnSellSManualImport"
        Me._bnSellSManualImport.Size = New System.Drawing.Size(81, 61)
        Me._bnSellSManualImport.TabIndex = 52
        Me._bnSellSManualImport.Text = "IMPORTA VENDITE DA FILE"
        Me._bnSellSManualImport.UseVisualStyleBackColor = False
        Me._bnSellSManualImport.Visible = False
        '
        'C002_VendingMachine_Graphs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(1012, 628)
        Me.Controls.Add(Me._bnSellSManualImport)
        Me.Controls.Add(Me._bnScelta)
        Me.Controls.Add(Me._lbl)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._txtColonna)
        Me.Controls.Add(Me._txtQta)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._bnEseguiColonna)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._lblAzienda)
        Me.Controls.Add(Me._cmbListMachines)
        Me.Controls.Add(Me._cmbRange)
        Me.Controls.Add(Me._bnEseguiProdotto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "C002_VendingMachine_Graphs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _txtColonna As System.Windows.Forms.TextBox
    Friend WithEvents _txtQta As System.Windows.Forms.TextBox
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _bnEseguiColonna As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _lblAzienda As System.Windows.Forms.Label
    Friend WithEvents _cmbListMachines As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbRange As System.Windows.Forms.ComboBox
    Friend WithEvents _bnEseguiProdotto As System.Windows.Forms.Button
    Friend WithEvents _lbl As System.Windows.Forms.Label
    Friend WithEvents _bnScelta As System.Windows.Forms.Button
    Friend WithEvents _bnSellSManualImport As System.Windows.Forms.Button
    Friend WithEvents OpenAMfile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Chart As System.Windows.Forms.DataVisualization.Charting.Chart

End Class
