<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Z010_RicercaGeneralizzata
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Z010_RicercaGeneralizzata))
        Me._txtRadice = New System.Windows.Forms.TextBox
        Me._lblRadice = New System.Windows.Forms.Label
        Me._gridData = New System.Windows.Forms.DataGrid
        Me._bnQuery = New System.Windows.Forms.Button
        Me._btnAggiungi = New System.Windows.Forms.Button
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtRadice
        '
        Me._txtRadice.ForeColor = System.Drawing.Color.Black
        Me._txtRadice.Location = New System.Drawing.Point(15, 46)
        Me._txtRadice.Name = "_txtRadice"
        Me._txtRadice.Size = New System.Drawing.Size(337, 20)
        Me._txtRadice.TabIndex = 47
        '
        '_lblRadice
        '
        Me._lblRadice.ForeColor = System.Drawing.Color.White
        Me._lblRadice.Location = New System.Drawing.Point(12, 23)
        Me._lblRadice.Name = "_lblRadice"
        Me._lblRadice.Size = New System.Drawing.Size(128, 16)
        Me._lblRadice.TabIndex = 50
        Me._lblRadice.Text = "Ricerca"
        '
        '_gridData
        '
        Me._gridData.CaptionVisible = False
        Me._gridData.DataMember = ""
        Me._gridData.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridData.Location = New System.Drawing.Point(15, 75)
        Me._gridData.Name = "_gridData"
        Me._gridData.ReadOnly = True
        Me._gridData.Size = New System.Drawing.Size(524, 300)
        Me._gridData.TabIndex = 49
        '
        '_bnQuery
        '
        Me._bnQuery.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnQuery.BackgroundImage = CType(resources.GetObject("_bnQuery.BackgroundImage"), System.Drawing.Image)
        Me._bnQuery.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._bnQuery.Location = New System.Drawing.Point(469, 8)
        Me._bnQuery.Name = "_bnQuery"
        Me._bnQuery.Size = New System.Drawing.Size(70, 60)
        Me._bnQuery.TabIndex = 48
        Me._bnQuery.UseVisualStyleBackColor = False
        '
        '_btnAggiungi
        '
        Me._btnAggiungi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAggiungi.Location = New System.Drawing.Point(358, 37)
        Me._btnAggiungi.Name = "_btnAggiungi"
        Me._btnAggiungi.Size = New System.Drawing.Size(105, 31)
        Me._btnAggiungi.TabIndex = 51
        Me._btnAggiungi.Text = "Aggiungi"
        Me._btnAggiungi.UseVisualStyleBackColor = False
        '
        'Z010_RicercaGeneralizzata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(552, 390)
        Me.Controls.Add(Me._btnAggiungi)
        Me.Controls.Add(Me._txtRadice)
        Me.Controls.Add(Me._lblRadice)
        Me.Controls.Add(Me._gridData)
        Me.Controls.Add(Me._bnQuery)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Z010_RicercaGeneralizzata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtRadice As System.Windows.Forms.TextBox
    Friend WithEvents _lblRadice As System.Windows.Forms.Label
    Friend WithEvents _gridData As System.Windows.Forms.DataGrid
    Friend WithEvents _bnQuery As System.Windows.Forms.Button
    Friend WithEvents _btnAggiungi As System.Windows.Forms.Button
End Class
