<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B057_DispositivoMisterUp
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B057_DispositivoMisterUp))
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._tmrControlloFile = New System.Windows.Forms.Timer(Me.components)
        Me._pcbLogo = New System.Windows.Forms.PictureBox()
        Me._lblEuro2 = New System.Windows.Forms.Label()
        Me._lblEuro = New System.Windows.Forms.Label()
        Me._lblTotalePagatoErogato = New System.Windows.Forms.Label()
        Me._lblDESCTotalePagatoErogato = New System.Windows.Forms.Label()
        Me._lblTotaleDaPagareErogare = New System.Windows.Forms.Label()
        Me._lblDESCTotaleDaPagareErogare = New System.Windows.Forms.Label()
        Me._lblTEST = New System.Windows.Forms.Label()
        CType(Me._pcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(390, 306)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(120, 40)
        Me._btnAnnulla.TabIndex = 4
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_tmrControlloFile
        '
        Me._tmrControlloFile.Interval = 500
        '
        '_pcbLogo
        '
        Me._pcbLogo.BackgroundImage = CType(resources.GetObject("_pcbLogo.BackgroundImage"), System.Drawing.Image)
        Me._pcbLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me._pcbLogo.Location = New System.Drawing.Point(-7, -9)
        Me._pcbLogo.Name = "_pcbLogo"
        Me._pcbLogo.Size = New System.Drawing.Size(536, 151)
        Me._pcbLogo.TabIndex = 11
        Me._pcbLogo.TabStop = False
        '
        '_lblEuro2
        '
        Me._lblEuro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro2.ForeColor = System.Drawing.Color.Black
        Me._lblEuro2.Location = New System.Drawing.Point(477, 233)
        Me._lblEuro2.Name = "_lblEuro2"
        Me._lblEuro2.Size = New System.Drawing.Size(40, 35)
        Me._lblEuro2.TabIndex = 19
        Me._lblEuro2.Text = "€"
        Me._lblEuro2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblEuro
        '
        Me._lblEuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro.ForeColor = System.Drawing.Color.Black
        Me._lblEuro.Location = New System.Drawing.Point(477, 171)
        Me._lblEuro.Name = "_lblEuro"
        Me._lblEuro.Size = New System.Drawing.Size(40, 35)
        Me._lblEuro.TabIndex = 18
        Me._lblEuro.Text = "€"
        Me._lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotalePagatoErogato
        '
        Me._lblTotalePagatoErogato.BackColor = System.Drawing.Color.Blue
        Me._lblTotalePagatoErogato.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotalePagatoErogato.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalePagatoErogato.Location = New System.Drawing.Point(208, 227)
        Me._lblTotalePagatoErogato.Name = "_lblTotalePagatoErogato"
        Me._lblTotalePagatoErogato.Size = New System.Drawing.Size(267, 45)
        Me._lblTotalePagatoErogato.TabIndex = 17
        Me._lblTotalePagatoErogato.Text = "0"
        Me._lblTotalePagatoErogato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESCTotalePagatoErogato
        '
        Me._lblDESCTotalePagatoErogato.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESCTotalePagatoErogato.ForeColor = System.Drawing.Color.Black
        Me._lblDESCTotalePagatoErogato.Location = New System.Drawing.Point(4, 233)
        Me._lblDESCTotalePagatoErogato.Name = "_lblDESCTotalePagatoErogato"
        Me._lblDESCTotalePagatoErogato.Size = New System.Drawing.Size(198, 35)
        Me._lblDESCTotalePagatoErogato.TabIndex = 16
        Me._lblDESCTotalePagatoErogato.Text = "TOTALE PAGATO"
        Me._lblDESCTotalePagatoErogato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotaleDaPagareErogare
        '
        Me._lblTotaleDaPagareErogare.BackColor = System.Drawing.Color.Blue
        Me._lblTotaleDaPagareErogare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotaleDaPagareErogare.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotaleDaPagareErogare.Location = New System.Drawing.Point(208, 165)
        Me._lblTotaleDaPagareErogare.Name = "_lblTotaleDaPagareErogare"
        Me._lblTotaleDaPagareErogare.Size = New System.Drawing.Size(267, 45)
        Me._lblTotaleDaPagareErogare.TabIndex = 15
        Me._lblTotaleDaPagareErogare.Text = "0"
        Me._lblTotaleDaPagareErogare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESCTotaleDaPagareErogare
        '
        Me._lblDESCTotaleDaPagareErogare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESCTotaleDaPagareErogare.ForeColor = System.Drawing.Color.Black
        Me._lblDESCTotaleDaPagareErogare.Location = New System.Drawing.Point(0, 171)
        Me._lblDESCTotaleDaPagareErogare.Name = "_lblDESCTotaleDaPagareErogare"
        Me._lblDESCTotaleDaPagareErogare.Size = New System.Drawing.Size(202, 35)
        Me._lblDESCTotaleDaPagareErogare.TabIndex = 14
        Me._lblDESCTotaleDaPagareErogare.Text = "TOTALE DA PAGARE"
        Me._lblDESCTotaleDaPagareErogare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTEST
        '
        Me._lblTEST.BackColor = System.Drawing.Color.White
        Me._lblTEST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTEST.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTEST.ForeColor = System.Drawing.Color.Blue
        Me._lblTEST.Location = New System.Drawing.Point(12, 285)
        Me._lblTEST.Name = "_lblTEST"
        Me._lblTEST.Size = New System.Drawing.Size(372, 61)
        Me._lblTEST.TabIndex = 20
        Me._lblTEST.Text = "TEST"
        Me._lblTEST.Visible = False
        '
        'B057_DispositivoMisterUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(522, 358)
        Me.Controls.Add(Me._lblTEST)
        Me.Controls.Add(Me._lblEuro2)
        Me.Controls.Add(Me._lblEuro)
        Me.Controls.Add(Me._lblTotalePagatoErogato)
        Me.Controls.Add(Me._lblDESCTotalePagatoErogato)
        Me.Controls.Add(Me._lblTotaleDaPagareErogare)
        Me.Controls.Add(Me._lblDESCTotaleDaPagareErogare)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me._pcbLogo)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B057_DispositivoMisterUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pcbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _tmrControlloFile As System.Windows.Forms.Timer
    Friend WithEvents _pcbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents _lblEuro2 As System.Windows.Forms.Label
    Friend WithEvents _lblEuro As System.Windows.Forms.Label
    Friend WithEvents _lblTotalePagatoErogato As System.Windows.Forms.Label
    Friend WithEvents _lblDESCTotalePagatoErogato As System.Windows.Forms.Label
    Friend WithEvents _lblTotaleDaPagareErogare As System.Windows.Forms.Label
    Friend WithEvents _lblDESCTotaleDaPagareErogare As System.Windows.Forms.Label
    Friend WithEvents _lblTEST As System.Windows.Forms.Label
End Class
