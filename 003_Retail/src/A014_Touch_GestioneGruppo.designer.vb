<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A014_Touch_GestioneGruppo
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
        Me._bnAnnulla = New System.Windows.Forms.Button
        Me._bnElimina = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._txtDescrizione = New System.Windows.Forms.TextBox
        Me._lblGruppoNumero = New System.Windows.Forms.Label
        Me._chkPredefinito = New System.Windows.Forms.CheckBox
        Me._bnSposta = New System.Windows.Forms.Button
        Me._lblColore = New System.Windows.Forms.Label
        Me._lblBackColor = New System.Windows.Forms.Label
        Me._lblContenitore = New System.Windows.Forms.Label
        Me._ColorDialogFont = New System.Windows.Forms.ColorDialog
        Me._btnCancColore = New System.Windows.Forms.Button
        Me._chkViewOnTablet = New System.Windows.Forms.CheckBox
        Me._chkViewOnShopRelax = New System.Windows.Forms.CheckBox
        Me._chkSoloConCucinaAperta = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(407, 172)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 13
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(90, 172)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 11
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 172)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 10
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDescrizione.Location = New System.Drawing.Point(13, 48)
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(264, 20)
        Me._txtDescrizione.TabIndex = 1
        '
        '_lblGruppoNumero
        '
        Me._lblGruppoNumero.ForeColor = System.Drawing.Color.White
        Me._lblGruppoNumero.Location = New System.Drawing.Point(10, 25)
        Me._lblGruppoNumero.Name = "_lblGruppoNumero"
        Me._lblGruppoNumero.Size = New System.Drawing.Size(267, 20)
        Me._lblGruppoNumero.TabIndex = 0
        Me._lblGruppoNumero.Text = "GRUPPO 1"
        '
        '_chkPredefinito
        '
        Me._chkPredefinito.AutoSize = True
        Me._chkPredefinito.Location = New System.Drawing.Point(325, 28)
        Me._chkPredefinito.Name = "_chkPredefinito"
        Me._chkPredefinito.Size = New System.Drawing.Size(98, 17)
        Me._chkPredefinito.TabIndex = 6
        Me._chkPredefinito.Text = "PREDEFINITO"
        Me._chkPredefinito.UseVisualStyleBackColor = True
        '
        '_bnSposta
        '
        Me._bnSposta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSposta.ForeColor = System.Drawing.Color.White
        Me._bnSposta.Location = New System.Drawing.Point(168, 172)
        Me._bnSposta.Name = "_bnSposta"
        Me._bnSposta.Size = New System.Drawing.Size(187, 32)
        Me._bnSposta.TabIndex = 12
        Me._bnSposta.Text = "Sposta Gruppo Visualizzato"
        Me._bnSposta.UseVisualStyleBackColor = False
        '
        '_lblColore
        '
        Me._lblColore.ForeColor = System.Drawing.Color.White
        Me._lblColore.Location = New System.Drawing.Point(10, 87)
        Me._lblColore.Name = "_lblColore"
        Me._lblColore.Size = New System.Drawing.Size(267, 20)
        Me._lblColore.TabIndex = 2
        Me._lblColore.Text = "COLORE"
        '
        '_lblBackColor
        '
        Me._lblBackColor.BackColor = System.Drawing.Color.Black
        Me._lblBackColor.Location = New System.Drawing.Point(28, 116)
        Me._lblBackColor.Name = "_lblBackColor"
        Me._lblBackColor.Size = New System.Drawing.Size(114, 20)
        Me._lblBackColor.TabIndex = 4
        Me._lblBackColor.Visible = False
        '
        '_lblContenitore
        '
        Me._lblContenitore.BackColor = System.Drawing.Color.White
        Me._lblContenitore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblContenitore.ForeColor = System.Drawing.Color.Black
        Me._lblContenitore.Location = New System.Drawing.Point(23, 111)
        Me._lblContenitore.Name = "_lblContenitore"
        Me._lblContenitore.Size = New System.Drawing.Size(124, 30)
        Me._lblContenitore.TabIndex = 3
        Me._lblContenitore.Text = "DEFAULT"
        Me._lblContenitore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnCancColore
        '
        Me._btnCancColore.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnCancColore.ForeColor = System.Drawing.Color.White
        Me._btnCancColore.Location = New System.Drawing.Point(153, 111)
        Me._btnCancColore.Name = "_btnCancColore"
        Me._btnCancColore.Size = New System.Drawing.Size(30, 30)
        Me._btnCancColore.TabIndex = 5
        Me._btnCancColore.Text = "X"
        Me._btnCancColore.UseVisualStyleBackColor = False
        '
        '_chkViewOnTablet
        '
        Me._chkViewOnTablet.AutoSize = True
        Me._chkViewOnTablet.Location = New System.Drawing.Point(325, 51)
        Me._chkViewOnTablet.Name = "_chkViewOnTablet"
        Me._chkViewOnTablet.Size = New System.Drawing.Size(118, 17)
        Me._chkViewOnTablet.TabIndex = 7
        Me._chkViewOnTablet.Text = "VEDI SU RistoGest"
        Me._chkViewOnTablet.UseVisualStyleBackColor = True
        '
        '_chkViewOnShopRelax
        '
        Me._chkViewOnShopRelax.AutoSize = True
        Me._chkViewOnShopRelax.Location = New System.Drawing.Point(325, 74)
        Me._chkViewOnShopRelax.Name = "_chkViewOnShopRelax"
        Me._chkViewOnShopRelax.Size = New System.Drawing.Size(124, 17)
        Me._chkViewOnShopRelax.TabIndex = 8
        Me._chkViewOnShopRelax.Text = "VEDI SU ShopRelax"
        Me._chkViewOnShopRelax.UseVisualStyleBackColor = True
        Me._chkViewOnShopRelax.Visible = False
        '
        '_chkSoloConCucinaAperta
        '
        Me._chkSoloConCucinaAperta.AutoSize = True
        Me._chkSoloConCucinaAperta.Location = New System.Drawing.Point(325, 97)
        Me._chkSoloConCucinaAperta.Name = "_chkSoloConCucinaAperta"
        Me._chkSoloConCucinaAperta.Size = New System.Drawing.Size(157, 17)
        Me._chkSoloConCucinaAperta.TabIndex = 9
        Me._chkSoloConCucinaAperta.Text = "Solo con CUCINA APERTA"
        Me._chkSoloConCucinaAperta.UseVisualStyleBackColor = True
        Me._chkSoloConCucinaAperta.Visible = False
        '
        'A014_Touch_GestioneGruppo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(491, 216)
        Me.Controls.Add(Me._chkSoloConCucinaAperta)
        Me.Controls.Add(Me._chkViewOnShopRelax)
        Me.Controls.Add(Me._chkViewOnTablet)
        Me.Controls.Add(Me._btnCancColore)
        Me.Controls.Add(Me._lblBackColor)
        Me.Controls.Add(Me._lblContenitore)
        Me.Controls.Add(Me._lblColore)
        Me.Controls.Add(Me._bnSposta)
        Me.Controls.Add(Me._chkPredefinito)
        Me.Controls.Add(Me._txtDescrizione)
        Me.Controls.Add(Me._lblGruppoNumero)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A014_Touch_GestioneGruppo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _lblGruppoNumero As System.Windows.Forms.Label
    Friend WithEvents _chkPredefinito As System.Windows.Forms.CheckBox
    Friend WithEvents _bnSposta As System.Windows.Forms.Button
    Friend WithEvents _lblColore As System.Windows.Forms.Label
    Friend WithEvents _lblBackColor As System.Windows.Forms.Label
    Friend WithEvents _lblContenitore As System.Windows.Forms.Label
    Friend WithEvents _ColorDialogFont As System.Windows.Forms.ColorDialog
    Friend WithEvents _btnCancColore As System.Windows.Forms.Button
    Friend WithEvents _chkViewOnTablet As System.Windows.Forms.CheckBox
    Friend WithEvents _chkViewOnShopRelax As System.Windows.Forms.CheckBox
    Friend WithEvents _chkSoloConCucinaAperta As System.Windows.Forms.CheckBox
End Class
