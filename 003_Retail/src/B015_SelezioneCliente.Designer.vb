<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B015_SelezioneCliente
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me._rdbNomeBreve = New System.Windows.Forms.RadioButton
        Me._rdbDenominazione = New System.Windows.Forms.RadioButton
        Me._lblRicercaPer = New System.Windows.Forms.Label
        Me._btnTastieraPerClienti = New System.Windows.Forms.Button
        Me._txtRicercaCliente = New System.Windows.Forms.TextBox
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._btnClienteGenerico = New System.Windows.Forms.Button
        Me._btnAggiungi = New System.Windows.Forms.Button
        Me._rdbPIVA = New System.Windows.Forms.RadioButton
        Me._rdbCFISC = New System.Windows.Forms.RadioButton
        Me._gridClienti = New DataGridPlus
        Me._autoScatto = New System.Windows.Forms.Timer(Me.components)
        Me._ckbOrdinaPerDataUso = New System.Windows.Forms.CheckBox
        Me._lblTitolo = New System.Windows.Forms.Label
        Me._btnOrdinativiClienti = New System.Windows.Forms.Button
        CType(Me._gridClienti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_rdbNomeBreve
        '
        Me._rdbNomeBreve.AutoSize = True
        Me._rdbNomeBreve.ForeColor = System.Drawing.Color.Black
        Me._rdbNomeBreve.Location = New System.Drawing.Point(242, 63)
        Me._rdbNomeBreve.Name = "_rdbNomeBreve"
        Me._rdbNomeBreve.Size = New System.Drawing.Size(96, 17)
        Me._rdbNomeBreve.TabIndex = 3
        Me._rdbNomeBreve.Text = "NOME BREVE"
        Me._rdbNomeBreve.UseVisualStyleBackColor = True
        '
        '_rdbDenominazione
        '
        Me._rdbDenominazione.AutoSize = True
        Me._rdbDenominazione.Checked = True
        Me._rdbDenominazione.ForeColor = System.Drawing.Color.Black
        Me._rdbDenominazione.Location = New System.Drawing.Point(120, 63)
        Me._rdbDenominazione.Name = "_rdbDenominazione"
        Me._rdbDenominazione.Size = New System.Drawing.Size(116, 17)
        Me._rdbDenominazione.TabIndex = 2
        Me._rdbDenominazione.TabStop = True
        Me._rdbDenominazione.Text = "DENOMINAZIONE"
        Me._rdbDenominazione.UseVisualStyleBackColor = True
        '
        '_lblRicercaPer
        '
        Me._lblRicercaPer.AutoSize = True
        Me._lblRicercaPer.ForeColor = System.Drawing.Color.Black
        Me._lblRicercaPer.Location = New System.Drawing.Point(12, 65)
        Me._lblRicercaPer.Name = "_lblRicercaPer"
        Me._lblRicercaPer.Size = New System.Drawing.Size(88, 13)
        Me._lblRicercaPer.TabIndex = 1
        Me._lblRicercaPer.Text = "RICERCA PER..."
        '
        '_btnTastieraPerClienti
        '
        Me._btnTastieraPerClienti.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnTastieraPerClienti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._btnTastieraPerClienti.ForeColor = System.Drawing.Color.Blue
        Me._btnTastieraPerClienti.Location = New System.Drawing.Point(662, 65)
        Me._btnTastieraPerClienti.Name = "_btnTastieraPerClienti"
        Me._btnTastieraPerClienti.Size = New System.Drawing.Size(80, 40)
        Me._btnTastieraPerClienti.TabIndex = 6
        Me._btnTastieraPerClienti.Text = "TASTIERA"
        Me._btnTastieraPerClienti.UseVisualStyleBackColor = False
        '
        '_txtRicercaCliente
        '
        Me._txtRicercaCliente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtRicercaCliente.Location = New System.Drawing.Point(12, 86)
        Me._txtRicercaCliente.Name = "_txtRicercaCliente"
        Me._txtRicercaCliente.Size = New System.Drawing.Size(471, 20)
        Me._txtRicercaCliente.TabIndex = 0
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._bnAnnulla.Location = New System.Drawing.Point(662, 563)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(80, 40)
        Me._bnAnnulla.TabIndex = 11
        Me._bnAnnulla.Text = "CHIUDI"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_btnClienteGenerico
        '
        Me._btnClienteGenerico.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnClienteGenerico.ForeColor = System.Drawing.Color.Blue
        Me._btnClienteGenerico.Location = New System.Drawing.Point(12, 563)
        Me._btnClienteGenerico.Name = "_btnClienteGenerico"
        Me._btnClienteGenerico.Size = New System.Drawing.Size(140, 40)
        Me._btnClienteGenerico.TabIndex = 8
        Me._btnClienteGenerico.Text = "CLIENTE GENERICO"
        Me._btnClienteGenerico.UseVisualStyleBackColor = False
        '
        '_btnAggiungi
        '
        Me._btnAggiungi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAggiungi.ForeColor = System.Drawing.Color.Blue
        Me._btnAggiungi.Location = New System.Drawing.Point(158, 563)
        Me._btnAggiungi.Name = "_btnAggiungi"
        Me._btnAggiungi.Size = New System.Drawing.Size(140, 40)
        Me._btnAggiungi.TabIndex = 9
        Me._btnAggiungi.Text = "NUOVO CLIENTE"
        Me._btnAggiungi.UseVisualStyleBackColor = False
        '
        '_rdbPIVA
        '
        Me._rdbPIVA.AutoSize = True
        Me._rdbPIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbPIVA.ForeColor = System.Drawing.Color.Blue
        Me._rdbPIVA.Location = New System.Drawing.Point(340, 60)
        Me._rdbPIVA.Name = "_rdbPIVA"
        Me._rdbPIVA.Size = New System.Drawing.Size(56, 20)
        Me._rdbPIVA.TabIndex = 4
        Me._rdbPIVA.Text = "PIVA"
        Me._rdbPIVA.UseVisualStyleBackColor = True
        '
        '_rdbCFISC
        '
        Me._rdbCFISC.AutoSize = True
        Me._rdbCFISC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._rdbCFISC.ForeColor = System.Drawing.Color.Blue
        Me._rdbCFISC.Location = New System.Drawing.Point(402, 60)
        Me._rdbCFISC.Name = "_rdbCFISC"
        Me._rdbCFISC.Size = New System.Drawing.Size(64, 20)
        Me._rdbCFISC.TabIndex = 5
        Me._rdbCFISC.Text = "CFISC"
        Me._rdbCFISC.UseVisualStyleBackColor = True
        '
        '_gridClienti
        '
        Me._gridClienti.CaptionBackColor = System.Drawing.SystemColors.ActiveBorder
        Me._gridClienti.CaptionVisible = False
        Me._gridClienti.DataMember = ""
        Me._gridClienti.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridClienti.Location = New System.Drawing.Point(12, 112)
        Me._gridClienti.Name = "_gridClienti"
        Me._gridClienti.PreferredRowHeight = 45
        Me._gridClienti.ReadOnly = True
        Me._gridClienti.RowHeadersVisible = False
        Me._gridClienti.Size = New System.Drawing.Size(730, 445)
        Me._gridClienti.TabIndex = 7
        '
        '_autoScatto
        '
        Me._autoScatto.Interval = 1000
        '
        '_ckbOrdinaPerDataUso
        '
        Me._ckbOrdinaPerDataUso.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbOrdinaPerDataUso.BackColor = System.Drawing.Color.LightSteelBlue
        Me._ckbOrdinaPerDataUso.ForeColor = System.Drawing.Color.Blue
        Me._ckbOrdinaPerDataUso.Location = New System.Drawing.Point(516, 66)
        Me._ckbOrdinaPerDataUso.Name = "_ckbOrdinaPerDataUso"
        Me._ckbOrdinaPerDataUso.Size = New System.Drawing.Size(140, 40)
        Me._ckbOrdinaPerDataUso.TabIndex = 12
        Me._ckbOrdinaPerDataUso.Text = "ORDINA PER UTILIZZO"
        Me._ckbOrdinaPerDataUso.UseVisualStyleBackColor = False
        '
        '_lblTitolo
        '
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(730, 38)
        Me._lblTitolo.TabIndex = 13
        Me._lblTitolo.Text = "SELEZIONE CLIENTE"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnOrdinativiClienti
        '
        Me._btnOrdinativiClienti.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnOrdinativiClienti.ForeColor = System.Drawing.Color.Blue
        Me._btnOrdinativiClienti.Location = New System.Drawing.Point(431, 563)
        Me._btnOrdinativiClienti.Name = "_btnOrdinativiClienti"
        Me._btnOrdinativiClienti.Size = New System.Drawing.Size(140, 40)
        Me._btnOrdinativiClienti.TabIndex = 14
        Me._btnOrdinativiClienti.Text = "ORDINI "
        Me._btnOrdinativiClienti.UseVisualStyleBackColor = False
        '
        'B015_SelezioneCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(753, 615)
        Me.Controls.Add(Me._btnOrdinativiClienti)
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._ckbOrdinaPerDataUso)
        Me.Controls.Add(Me._rdbCFISC)
        Me.Controls.Add(Me._rdbPIVA)
        Me.Controls.Add(Me._btnAggiungi)
        Me.Controls.Add(Me._btnClienteGenerico)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._rdbNomeBreve)
        Me.Controls.Add(Me._rdbDenominazione)
        Me.Controls.Add(Me._lblRicercaPer)
        Me.Controls.Add(Me._btnTastieraPerClienti)
        Me.Controls.Add(Me._txtRicercaCliente)
        Me.Controls.Add(Me._gridClienti)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B015_SelezioneCliente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridClienti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _rdbNomeBreve As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbDenominazione As System.Windows.Forms.RadioButton
    Friend WithEvents _lblRicercaPer As System.Windows.Forms.Label
    Friend WithEvents _btnTastieraPerClienti As System.Windows.Forms.Button
    Friend WithEvents _txtRicercaCliente As System.Windows.Forms.TextBox
    Friend WithEvents _gridClienti As DataGridPlus
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _btnClienteGenerico As System.Windows.Forms.Button
    Friend WithEvents _btnAggiungi As System.Windows.Forms.Button
    Friend WithEvents _rdbPIVA As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbCFISC As System.Windows.Forms.RadioButton
    Friend WithEvents _autoScatto As System.Windows.Forms.Timer
    Friend WithEvents _ckbOrdinaPerDataUso As System.Windows.Forms.CheckBox
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _btnOrdinativiClienti As System.Windows.Forms.Button

End Class
