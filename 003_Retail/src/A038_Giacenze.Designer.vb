<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A038_Giacenze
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
        Me._txtCodArticolo = New System.Windows.Forms.TextBox()
        Me._lblDescrizioneArticolo = New System.Windows.Forms.Label()
        Me._bnSelectArticolo = New System.Windows.Forms.Button()
        Me._tabQuantita = New System.Windows.Forms.TabControl()
        Me._pagConfezioni = New System.Windows.Forms.TabPage()
        Me._gridConfezioni = New System.Windows.Forms.DataGrid()
        Me._pagInConfezioni = New System.Windows.Forms.TabPage()
        Me._txtQtaInConfezioni = New System.Windows.Forms.TextBox()
        Me._lblQtaInConfezioni = New System.Windows.Forms.Label()
        Me._pagArtSingolo = New System.Windows.Forms.TabPage()
        Me._txtQtaSingolo = New System.Windows.Forms.TextBox()
        Me._lblQtaSingolo = New System.Windows.Forms.Label()
        Me._bnImposta = New System.Windows.Forms.Button()
        Me._pagTotaleArticoli = New System.Windows.Forms.TabPage()
        Me._txtQtaTotaleArticoli = New System.Windows.Forms.TextBox()
        Me._lblQtaTotaleArticoli = New System.Windows.Forms.Label()
        Me._lblCodArticolo = New System.Windows.Forms.Label()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me._tabQuantita.SuspendLayout()
        Me._pagConfezioni.SuspendLayout()
        CType(Me._gridConfezioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._pagInConfezioni.SuspendLayout()
        Me._pagArtSingolo.SuspendLayout()
        Me._pagTotaleArticoli.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtCodArticolo
        '
        Me._txtCodArticolo.BackColor = System.Drawing.Color.White
        Me._txtCodArticolo.Enabled = False
        Me._txtCodArticolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodArticolo.Location = New System.Drawing.Point(15, 39)
        Me._txtCodArticolo.Name = "_txtCodArticolo"
        Me._txtCodArticolo.ReadOnly = True
        Me._txtCodArticolo.Size = New System.Drawing.Size(100, 20)
        Me._txtCodArticolo.TabIndex = 122
        '
        '_lblDescrizioneArticolo
        '
        Me._lblDescrizioneArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDescrizioneArticolo.Location = New System.Drawing.Point(242, 46)
        Me._lblDescrizioneArticolo.Name = "_lblDescrizioneArticolo"
        Me._lblDescrizioneArticolo.Size = New System.Drawing.Size(196, 13)
        Me._lblDescrizioneArticolo.TabIndex = 125
        Me._lblDescrizioneArticolo.Text = "DESCRIZIONE ARTICOLO"
        '
        '_bnSelectArticolo
        '
        Me._bnSelectArticolo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnSelectArticolo.Enabled = False
        Me._bnSelectArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSelectArticolo.ForeColor = System.Drawing.Color.White
        Me._bnSelectArticolo.Location = New System.Drawing.Point(121, 36)
        Me._bnSelectArticolo.Name = "_bnSelectArticolo"
        Me._bnSelectArticolo.Size = New System.Drawing.Size(41, 25)
        Me._bnSelectArticolo.TabIndex = 123
        Me._bnSelectArticolo.Text = "..."
        Me._bnSelectArticolo.UseVisualStyleBackColor = False
        '
        '_tabQuantita
        '
        Me._tabQuantita.Controls.Add(Me._pagConfezioni)
        Me._tabQuantita.Controls.Add(Me._pagInConfezioni)
        Me._tabQuantita.Controls.Add(Me._pagArtSingolo)
        Me._tabQuantita.Controls.Add(Me._pagTotaleArticoli)
        Me._tabQuantita.Location = New System.Drawing.Point(15, 78)
        Me._tabQuantita.Name = "_tabQuantita"
        Me._tabQuantita.SelectedIndex = 0
        Me._tabQuantita.Size = New System.Drawing.Size(547, 209)
        Me._tabQuantita.TabIndex = 124
        '
        '_pagConfezioni
        '
        Me._pagConfezioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pagConfezioni.Controls.Add(Me._gridConfezioni)
        Me._pagConfezioni.Location = New System.Drawing.Point(4, 22)
        Me._pagConfezioni.Name = "_pagConfezioni"
        Me._pagConfezioni.Padding = New System.Windows.Forms.Padding(3)
        Me._pagConfezioni.Size = New System.Drawing.Size(539, 183)
        Me._pagConfezioni.TabIndex = 0
        Me._pagConfezioni.Text = "Confezioni"
        Me._pagConfezioni.ToolTipText = "Visualizza le confezioni in cui è questo articolo"
        '
        '_gridConfezioni
        '
        Me._gridConfezioni.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridConfezioni.CaptionVisible = False
        Me._gridConfezioni.DataMember = ""
        Me._gridConfezioni.ForeColor = System.Drawing.SystemColors.ControlText
        Me._gridConfezioni.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridConfezioni.Location = New System.Drawing.Point(6, 6)
        Me._gridConfezioni.Name = "_gridConfezioni"
        Me._gridConfezioni.ReadOnly = True
        Me._gridConfezioni.Size = New System.Drawing.Size(475, 125)
        Me._gridConfezioni.TabIndex = 5
        '
        '_pagInConfezioni
        '
        Me._pagInConfezioni.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pagInConfezioni.Controls.Add(Me._txtQtaInConfezioni)
        Me._pagInConfezioni.Controls.Add(Me._lblQtaInConfezioni)
        Me._pagInConfezioni.Location = New System.Drawing.Point(4, 22)
        Me._pagInConfezioni.Name = "_pagInConfezioni"
        Me._pagInConfezioni.Size = New System.Drawing.Size(539, 183)
        Me._pagInConfezioni.TabIndex = 2
        Me._pagInConfezioni.Text = "Totale Articoli In Confezioni"
        '
        '_txtQtaInConfezioni
        '
        Me._txtQtaInConfezioni.BackColor = System.Drawing.Color.White
        Me._txtQtaInConfezioni.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQtaInConfezioni.Location = New System.Drawing.Point(12, 26)
        Me._txtQtaInConfezioni.Name = "_txtQtaInConfezioni"
        Me._txtQtaInConfezioni.ReadOnly = True
        Me._txtQtaInConfezioni.Size = New System.Drawing.Size(100, 20)
        Me._txtQtaInConfezioni.TabIndex = 7
        '
        '_lblQtaInConfezioni
        '
        Me._lblQtaInConfezioni.ForeColor = System.Drawing.Color.White
        Me._lblQtaInConfezioni.Location = New System.Drawing.Point(10, 9)
        Me._lblQtaInConfezioni.Name = "_lblQtaInConfezioni"
        Me._lblQtaInConfezioni.Size = New System.Drawing.Size(100, 20)
        Me._lblQtaInConfezioni.TabIndex = 6
        Me._lblQtaInConfezioni.Text = "Quantità Articoli"
        '
        '_pagArtSingolo
        '
        Me._pagArtSingolo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pagArtSingolo.Controls.Add(Me._txtQtaSingolo)
        Me._pagArtSingolo.Controls.Add(Me._lblQtaSingolo)
        Me._pagArtSingolo.Controls.Add(Me._bnImposta)
        Me._pagArtSingolo.Location = New System.Drawing.Point(4, 22)
        Me._pagArtSingolo.Name = "_pagArtSingolo"
        Me._pagArtSingolo.Padding = New System.Windows.Forms.Padding(3)
        Me._pagArtSingolo.Size = New System.Drawing.Size(539, 183)
        Me._pagArtSingolo.TabIndex = 1
        Me._pagArtSingolo.Text = "Totale Articolo Singolo"
        '
        '_txtQtaSingolo
        '
        Me._txtQtaSingolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQtaSingolo.Location = New System.Drawing.Point(12, 26)
        Me._txtQtaSingolo.Name = "_txtQtaSingolo"
        Me._txtQtaSingolo.Size = New System.Drawing.Size(100, 20)
        Me._txtQtaSingolo.TabIndex = 9
        '
        '_lblQtaSingolo
        '
        Me._lblQtaSingolo.ForeColor = System.Drawing.Color.White
        Me._lblQtaSingolo.Location = New System.Drawing.Point(10, 9)
        Me._lblQtaSingolo.Name = "_lblQtaSingolo"
        Me._lblQtaSingolo.Size = New System.Drawing.Size(100, 20)
        Me._lblQtaSingolo.TabIndex = 8
        Me._lblQtaSingolo.Text = "Quantità Articoli"
        '
        '_bnImposta
        '
        Me._bnImposta.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnImposta.ForeColor = System.Drawing.Color.White
        Me._bnImposta.Location = New System.Drawing.Point(12, 100)
        Me._bnImposta.Name = "_bnImposta"
        Me._bnImposta.Size = New System.Drawing.Size(72, 32)
        Me._bnImposta.TabIndex = 10
        Me._bnImposta.Text = "Imposta"
        Me._bnImposta.UseVisualStyleBackColor = False
        '
        '_pagTotaleArticoli
        '
        Me._pagTotaleArticoli.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._pagTotaleArticoli.Controls.Add(Me._txtQtaTotaleArticoli)
        Me._pagTotaleArticoli.Controls.Add(Me._lblQtaTotaleArticoli)
        Me._pagTotaleArticoli.Location = New System.Drawing.Point(4, 22)
        Me._pagTotaleArticoli.Name = "_pagTotaleArticoli"
        Me._pagTotaleArticoli.Size = New System.Drawing.Size(539, 183)
        Me._pagTotaleArticoli.TabIndex = 3
        Me._pagTotaleArticoli.Text = "Totale Giacenza Articoli"
        '
        '_txtQtaTotaleArticoli
        '
        Me._txtQtaTotaleArticoli.BackColor = System.Drawing.Color.White
        Me._txtQtaTotaleArticoli.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtQtaTotaleArticoli.Location = New System.Drawing.Point(12, 26)
        Me._txtQtaTotaleArticoli.Name = "_txtQtaTotaleArticoli"
        Me._txtQtaTotaleArticoli.ReadOnly = True
        Me._txtQtaTotaleArticoli.Size = New System.Drawing.Size(100, 20)
        Me._txtQtaTotaleArticoli.TabIndex = 12
        '
        '_lblQtaTotaleArticoli
        '
        Me._lblQtaTotaleArticoli.ForeColor = System.Drawing.Color.White
        Me._lblQtaTotaleArticoli.Location = New System.Drawing.Point(10, 9)
        Me._lblQtaTotaleArticoli.Name = "_lblQtaTotaleArticoli"
        Me._lblQtaTotaleArticoli.Size = New System.Drawing.Size(100, 20)
        Me._lblQtaTotaleArticoli.TabIndex = 11
        Me._lblQtaTotaleArticoli.Text = "Quantità Articoli"
        '
        '_lblCodArticolo
        '
        Me._lblCodArticolo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblCodArticolo.ForeColor = System.Drawing.Color.White
        Me._lblCodArticolo.Location = New System.Drawing.Point(12, 16)
        Me._lblCodArticolo.Name = "_lblCodArticolo"
        Me._lblCodArticolo.Size = New System.Drawing.Size(100, 20)
        Me._lblCodArticolo.TabIndex = 121
        Me._lblCodArticolo.Text = "Codice Articolo"
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnChiudi.ForeColor = System.Drawing.Color.White
        Me._btnChiudi.Location = New System.Drawing.Point(490, 307)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(72, 32)
        Me._btnChiudi.TabIndex = 126
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        'A038_Giacenze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(579, 352)
        Me.Controls.Add(Me._btnChiudi)
        Me.Controls.Add(Me._txtCodArticolo)
        Me.Controls.Add(Me._lblDescrizioneArticolo)
        Me.Controls.Add(Me._bnSelectArticolo)
        Me.Controls.Add(Me._tabQuantita)
        Me.Controls.Add(Me._lblCodArticolo)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A038_Giacenze"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._tabQuantita.ResumeLayout(False)
        Me._pagConfezioni.ResumeLayout(False)
        CType(Me._gridConfezioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me._pagInConfezioni.ResumeLayout(False)
        Me._pagInConfezioni.PerformLayout()
        Me._pagArtSingolo.ResumeLayout(False)
        Me._pagArtSingolo.PerformLayout()
        Me._pagTotaleArticoli.ResumeLayout(False)
        Me._pagTotaleArticoli.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCodArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrizioneArticolo As System.Windows.Forms.Label
    Friend WithEvents _bnSelectArticolo As System.Windows.Forms.Button
    Friend WithEvents _tabQuantita As System.Windows.Forms.TabControl
    Friend WithEvents _pagConfezioni As System.Windows.Forms.TabPage
    Friend WithEvents _gridConfezioni As System.Windows.Forms.DataGrid
    Friend WithEvents _pagInConfezioni As System.Windows.Forms.TabPage
    Friend WithEvents _txtQtaInConfezioni As System.Windows.Forms.TextBox
    Friend WithEvents _lblQtaInConfezioni As System.Windows.Forms.Label
    Friend WithEvents _pagArtSingolo As System.Windows.Forms.TabPage
    Friend WithEvents _txtQtaSingolo As System.Windows.Forms.TextBox
    Friend WithEvents _lblQtaSingolo As System.Windows.Forms.Label
    Friend WithEvents _bnImposta As System.Windows.Forms.Button
    Friend WithEvents _pagTotaleArticoli As System.Windows.Forms.TabPage
    Friend WithEvents _txtQtaTotaleArticoli As System.Windows.Forms.TextBox
    Friend WithEvents _lblQtaTotaleArticoli As System.Windows.Forms.Label
    Friend WithEvents _lblCodArticolo As System.Windows.Forms.Label
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
End Class
