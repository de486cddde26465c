<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Z035_SELRILIA_Convenzioni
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._lblID = New System.Windows.Forms.Label()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._btnInserisciAggiorna = New System.Windows.Forms.Button()
        Me._btnElimina = New System.Windows.Forms.Button()
        Me._lblDescDenominazione = New System.Windows.Forms.Label()
        Me._rdbScontoPercentuale = New System.Windows.Forms.RadioButton()
        Me._rdbScontoAssoluto = New System.Windows.Forms.RadioButton()
        Me._lblDescNote = New System.Windows.Forms.Label()
        Me._lblDescValore = New System.Windows.Forms.Label()
        Me._lblValore = New System.Windows.Forms.Label()
        Me._txtNote = New System.Windows.Forms.TextBox()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._btnRicerca = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SuspendLayout()
        '
        '_lblTitolo
        '
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(620, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "CONFIGURAZIONE DELLE CONVENZIONI"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblID
        '
        Me._lblID.BackColor = System.Drawing.Color.Salmon
        Me._lblID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblID.Location = New System.Drawing.Point(463, 290)
        Me._lblID.Name = "_lblID"
        Me._lblID.Size = New System.Drawing.Size(169, 23)
        Me._lblID.TabIndex = 9
        Me._lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblID.Visible = False
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(552, 354)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 14
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(12, 354)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._btnAnnulla.TabIndex = 10
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_btnInserisciAggiorna
        '
        Me._btnInserisciAggiorna.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnInserisciAggiorna.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnInserisciAggiorna.ForeColor = System.Drawing.Color.Blue
        Me._btnInserisciAggiorna.Location = New System.Drawing.Point(295, 354)
        Me._btnInserisciAggiorna.Name = "_btnInserisciAggiorna"
        Me._btnInserisciAggiorna.Size = New System.Drawing.Size(80, 40)
        Me._btnInserisciAggiorna.TabIndex = 11
        Me._btnInserisciAggiorna.Text = "INSERISCI"
        Me._btnInserisciAggiorna.UseVisualStyleBackColor = False
        '
        '_btnElimina
        '
        Me._btnElimina.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnElimina.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnElimina.ForeColor = System.Drawing.Color.Blue
        Me._btnElimina.Location = New System.Drawing.Point(466, 354)
        Me._btnElimina.Name = "_btnElimina"
        Me._btnElimina.Size = New System.Drawing.Size(80, 40)
        Me._btnElimina.TabIndex = 13
        Me._btnElimina.Text = "ELIMINA"
        Me._btnElimina.UseVisualStyleBackColor = False
        '
        '_lblDescDenominazione
        '
        Me._lblDescDenominazione.AutoSize = True
        Me._lblDescDenominazione.Location = New System.Drawing.Point(21, 81)
        Me._lblDescDenominazione.Name = "_lblDescDenominazione"
        Me._lblDescDenominazione.Size = New System.Drawing.Size(98, 13)
        Me._lblDescDenominazione.TabIndex = 1
        Me._lblDescDenominazione.Text = "DENOMINAZIONE"
        '
        '_rdbScontoPercentuale
        '
        Me._rdbScontoPercentuale.AutoSize = True
        Me._rdbScontoPercentuale.Location = New System.Drawing.Point(293, 237)
        Me._rdbScontoPercentuale.Name = "_rdbScontoPercentuale"
        Me._rdbScontoPercentuale.Size = New System.Drawing.Size(152, 17)
        Me._rdbScontoPercentuale.TabIndex = 6
        Me._rdbScontoPercentuale.Text = "SCONTO PERCENTUALE"
        Me._rdbScontoPercentuale.UseVisualStyleBackColor = True
        '
        '_rdbScontoAssoluto
        '
        Me._rdbScontoAssoluto.AutoSize = True
        Me._rdbScontoAssoluto.Checked = True
        Me._rdbScontoAssoluto.Location = New System.Drawing.Point(138, 237)
        Me._rdbScontoAssoluto.Name = "_rdbScontoAssoluto"
        Me._rdbScontoAssoluto.Size = New System.Drawing.Size(131, 17)
        Me._rdbScontoAssoluto.TabIndex = 5
        Me._rdbScontoAssoluto.TabStop = True
        Me._rdbScontoAssoluto.Text = "SCONTO ASSOLUTO"
        Me._rdbScontoAssoluto.UseVisualStyleBackColor = True
        '
        '_lblDescNote
        '
        Me._lblDescNote.AutoSize = True
        Me._lblDescNote.Location = New System.Drawing.Point(21, 119)
        Me._lblDescNote.Name = "_lblDescNote"
        Me._lblDescNote.Size = New System.Drawing.Size(37, 13)
        Me._lblDescNote.TabIndex = 3
        Me._lblDescNote.Text = "NOTE"
        '
        '_lblDescValore
        '
        Me._lblDescValore.AutoSize = True
        Me._lblDescValore.Location = New System.Drawing.Point(21, 295)
        Me._lblDescValore.Name = "_lblDescValore"
        Me._lblDescValore.Size = New System.Drawing.Size(98, 13)
        Me._lblDescValore.TabIndex = 7
        Me._lblDescValore.Text = "VALORE SCONTO"
        '
        '_lblValore
        '
        Me._lblValore.BackColor = System.Drawing.Color.White
        Me._lblValore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblValore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblValore.Location = New System.Drawing.Point(138, 290)
        Me._lblValore.Name = "_lblValore"
        Me._lblValore.Size = New System.Drawing.Size(307, 23)
        Me._lblValore.TabIndex = 8
        Me._lblValore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_txtNote
        '
        Me._txtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtNote.Location = New System.Drawing.Point(138, 119)
        Me._txtNote.Multiline = True
        Me._txtNote.Name = "_txtNote"
        Me._txtNote.Size = New System.Drawing.Size(307, 90)
        Me._txtNote.TabIndex = 4
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtDenominazione.Location = New System.Drawing.Point(138, 79)
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(237, 20)
        Me._txtDenominazione.TabIndex = 2
        '
        '_btnRicerca
        '
        Me._btnRicerca.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRicerca.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRicerca.ForeColor = System.Drawing.Color.Blue
        Me._btnRicerca.Location = New System.Drawing.Point(380, 354)
        Me._btnRicerca.Name = "_btnRicerca"
        Me._btnRicerca.Size = New System.Drawing.Size(80, 40)
        Me._btnRicerca.TabIndex = 12
        Me._btnRicerca.Text = "RICERCA"
        Me._btnRicerca.UseVisualStyleBackColor = False
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn2.HeaderText = "SETTORE 5"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn3.HeaderText = "SETTORE 4"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn4.HeaderText = "SETTORE 3"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn5.HeaderText = "SETTORE 2"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn6.HeaderText = "SETTORE 1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Z035_SELRILIA_Convenzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(644, 406)
        Me.Controls.Add(Me._btnRicerca)
        Me.Controls.Add(Me._txtDenominazione)
        Me.Controls.Add(Me._txtNote)
        Me.Controls.Add(Me._lblDescValore)
        Me.Controls.Add(Me._lblValore)
        Me.Controls.Add(Me._lblDescNote)
        Me.Controls.Add(Me._rdbScontoAssoluto)
        Me.Controls.Add(Me._rdbScontoPercentuale)
        Me.Controls.Add(Me._lblDescDenominazione)
        Me.Controls.Add(Me._btnElimina)
        Me.Controls.Add(Me._btnInserisciAggiorna)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._lblID)
        Me.Controls.Add(Me._lblTitolo)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Z035_SELRILIA_Convenzioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblID As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _btnInserisciAggiorna As System.Windows.Forms.Button
    Friend WithEvents _btnElimina As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _lblDescDenominazione As System.Windows.Forms.Label
    Friend WithEvents _rdbScontoPercentuale As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbScontoAssoluto As System.Windows.Forms.RadioButton
    Friend WithEvents _lblDescNote As System.Windows.Forms.Label
    Friend WithEvents _lblDescValore As System.Windows.Forms.Label
    Friend WithEvents _lblValore As System.Windows.Forms.Label
    Friend WithEvents _txtNote As System.Windows.Forms.TextBox
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _btnRicerca As System.Windows.Forms.Button
End Class
