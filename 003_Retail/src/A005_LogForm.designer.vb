<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A005_LogForm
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
        Me._lstNomeUtente = New System.Windows.Forms.ListBox()
        Me._txtBarcode = New System.Windows.Forms.TextBox()
        Me._lblBarCode = New System.Windows.Forms.Label()
        Me._txtPassword = New System.Windows.Forms.TextBox()
        Me._lblPassword = New System.Windows.Forms.Label()
        Me._lblNomeUtente = New System.Windows.Forms.Label()
        Me._pcbIconSecurity = New System.Windows.Forms.PictureBox()
        Me._btnTastiera = New System.Windows.Forms.Button()
        Me._btnEsci = New System.Windows.Forms.Button()
        Me._btnEntra = New System.Windows.Forms.Button()
        CType(Me._pcbIconSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lstNomeUtente
        '
        Me._lstNomeUtente.BackColor = System.Drawing.Color.Silver
        Me._lstNomeUtente.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lstNomeUtente.FormattingEnabled = True
        Me._lstNomeUtente.ItemHeight = 20
        Me._lstNomeUtente.Location = New System.Drawing.Point(14, 39)
        Me._lstNomeUtente.Name = "_lstNomeUtente"
        Me._lstNomeUtente.Size = New System.Drawing.Size(246, 324)
        Me._lstNomeUtente.TabIndex = 7
        '
        '_txtBarcode
        '
        Me._txtBarcode.BackColor = System.Drawing.Color.Silver
        Me._txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBarcode.Location = New System.Drawing.Point(275, 100)
        Me._txtBarcode.MaxLength = 100
        Me._txtBarcode.Name = "_txtBarcode"
        Me._txtBarcode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtBarcode.Size = New System.Drawing.Size(228, 26)
        Me._txtBarcode.TabIndex = 2
        '
        '_lblBarCode
        '
        Me._lblBarCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblBarCode.Location = New System.Drawing.Point(272, 74)
        Me._lblBarCode.Name = "_lblBarCode"
        Me._lblBarCode.Size = New System.Drawing.Size(164, 23)
        Me._lblBarCode.TabIndex = 1
        Me._lblBarCode.Text = "Barcode"
        '
        '_txtPassword
        '
        Me._txtPassword.BackColor = System.Drawing.Color.Silver
        Me._txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPassword.Location = New System.Drawing.Point(275, 39)
        Me._txtPassword.MaxLength = 100
        Me._txtPassword.Name = "_txtPassword"
        Me._txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me._txtPassword.Size = New System.Drawing.Size(228, 26)
        Me._txtPassword.TabIndex = 9
        '
        '_lblPassword
        '
        Me._lblPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPassword.Location = New System.Drawing.Point(272, 13)
        Me._lblPassword.Name = "_lblPassword"
        Me._lblPassword.Size = New System.Drawing.Size(100, 23)
        Me._lblPassword.TabIndex = 8
        Me._lblPassword.Text = "Password"
        '
        '_lblNomeUtente
        '
        Me._lblNomeUtente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblNomeUtente.Location = New System.Drawing.Point(14, 13)
        Me._lblNomeUtente.Name = "_lblNomeUtente"
        Me._lblNomeUtente.Size = New System.Drawing.Size(100, 23)
        Me._lblNomeUtente.TabIndex = 6
        Me._lblNomeUtente.Text = "Nome"
        '
        '_pcbIconSecurity
        '
        Me._pcbIconSecurity.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._pcbIconSecurity.Location = New System.Drawing.Point(275, 139)
        Me._pcbIconSecurity.Name = "_pcbIconSecurity"
        Me._pcbIconSecurity.Size = New System.Drawing.Size(228, 138)
        Me._pcbIconSecurity.TabIndex = 28
        Me._pcbIconSecurity.TabStop = False
        '
        '_btnTastiera
        '
        Me._btnTastiera.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnTastiera.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnTastiera.Location = New System.Drawing.Point(353, 291)
        Me._btnTastiera.Name = "_btnTastiera"
        Me._btnTastiera.Size = New System.Drawing.Size(72, 72)
        Me._btnTastiera.TabIndex = 4
        Me._btnTastiera.UseVisualStyleBackColor = False
        '
        '_btnEsci
        '
        Me._btnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEsci.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._btnEsci.Location = New System.Drawing.Point(275, 291)
        Me._btnEsci.Name = "_btnEsci"
        Me._btnEsci.Size = New System.Drawing.Size(72, 72)
        Me._btnEsci.TabIndex = 3
        Me._btnEsci.UseVisualStyleBackColor = False
        '
        '_btnEntra
        '
        Me._btnEntra.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnEntra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnEntra.Location = New System.Drawing.Point(431, 291)
        Me._btnEntra.Name = "_btnEntra"
        Me._btnEntra.Size = New System.Drawing.Size(72, 72)
        Me._btnEntra.TabIndex = 5
        Me._btnEntra.UseVisualStyleBackColor = False
        '
        'A005_LogForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(517, 382)
        Me.Controls.Add(Me._btnTastiera)
        Me.Controls.Add(Me._btnEsci)
        Me.Controls.Add(Me._btnEntra)
        Me.Controls.Add(Me._pcbIconSecurity)
        Me.Controls.Add(Me._txtBarcode)
        Me.Controls.Add(Me._lblBarCode)
        Me.Controls.Add(Me._txtPassword)
        Me.Controls.Add(Me._lblPassword)
        Me.Controls.Add(Me._lblNomeUtente)
        Me.Controls.Add(Me._lstNomeUtente)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(250, 166)
        Me.Name = "A005_LogForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me._pcbIconSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lstNomeUtente As System.Windows.Forms.ListBox
    Friend WithEvents _txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents _lblBarCode As System.Windows.Forms.Label
    Friend WithEvents _txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents _lblPassword As System.Windows.Forms.Label
    Friend WithEvents _lblNomeUtente As System.Windows.Forms.Label
    Friend WithEvents _pcbIconSecurity As System.Windows.Forms.PictureBox
    Friend WithEvents _btnTastiera As System.Windows.Forms.Button
    Friend WithEvents _btnEsci As System.Windows.Forms.Button
    Friend WithEvents _btnEntra As System.Windows.Forms.Button
End Class
