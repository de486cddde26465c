<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B051_DispositivoCashMatic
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
    'Può essere modificata  in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B051_DispositivoCashMatic))
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._tmrControlloFile = New System.Windows.Forms.Timer(Me.components)
        Me._lblDESCTotaleDaPagareErogare = New System.Windows.Forms.Label()
        Me._lblTotaleDaPagareErogare = New System.Windows.Forms.Label()
        Me._lblTotalePagatoErogato = New System.Windows.Forms.Label()
        Me._lblDESCTotalePagatoErogato = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me._lblEuro = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(406, 306)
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
        '_lblDESCTotaleDaPagareErogare
        '
        Me._lblDESCTotaleDaPagareErogare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESCTotaleDaPagareErogare.ForeColor = System.Drawing.Color.Black
        Me._lblDESCTotaleDaPagareErogare.Location = New System.Drawing.Point(8, 153)
        Me._lblDESCTotaleDaPagareErogare.Name = "_lblDESCTotaleDaPagareErogare"
        Me._lblDESCTotaleDaPagareErogare.Size = New System.Drawing.Size(215, 35)
        Me._lblDESCTotaleDaPagareErogare.TabIndex = 0
        Me._lblDESCTotaleDaPagareErogare.Text = "TOTALE DA PAGARE"
        Me._lblDESCTotaleDaPagareErogare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotaleDaPagareErogare
        '
        Me._lblTotaleDaPagareErogare.BackColor = System.Drawing.Color.Blue
        Me._lblTotaleDaPagareErogare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotaleDaPagareErogare.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotaleDaPagareErogare.Location = New System.Drawing.Point(229, 147)
        Me._lblTotaleDaPagareErogare.Name = "_lblTotaleDaPagareErogare"
        Me._lblTotaleDaPagareErogare.Size = New System.Drawing.Size(267, 45)
        Me._lblTotaleDaPagareErogare.TabIndex = 1
        Me._lblTotaleDaPagareErogare.Text = "0"
        Me._lblTotaleDaPagareErogare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotalePagatoErogato
        '
        Me._lblTotalePagatoErogato.BackColor = System.Drawing.Color.Blue
        Me._lblTotalePagatoErogato.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotalePagatoErogato.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotalePagatoErogato.Location = New System.Drawing.Point(229, 209)
        Me._lblTotalePagatoErogato.Name = "_lblTotalePagatoErogato"
        Me._lblTotalePagatoErogato.Size = New System.Drawing.Size(267, 45)
        Me._lblTotalePagatoErogato.TabIndex = 3
        Me._lblTotalePagatoErogato.Text = "0"
        Me._lblTotalePagatoErogato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESCTotalePagatoErogato
        '
        Me._lblDESCTotalePagatoErogato.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESCTotalePagatoErogato.ForeColor = System.Drawing.Color.Black
        Me._lblDESCTotalePagatoErogato.Location = New System.Drawing.Point(8, 215)
        Me._lblDESCTotalePagatoErogato.Name = "_lblDESCTotalePagatoErogato"
        Me._lblDESCTotalePagatoErogato.Size = New System.Drawing.Size(215, 35)
        Me._lblDESCTotalePagatoErogato.TabIndex = 2
        Me._lblDESCTotalePagatoErogato.Text = "TOTALE PAGATO"
        Me._lblDESCTotalePagatoErogato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(12, -14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(514, 151)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        '_lblEuro
        '
        Me._lblEuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro.ForeColor = System.Drawing.Color.Black
        Me._lblEuro.Location = New System.Drawing.Point(498, 153)
        Me._lblEuro.Name = "_lblEuro"
        Me._lblEuro.Size = New System.Drawing.Size(40, 35)
        Me._lblEuro.TabIndex = 12
        Me._lblEuro.Text = "€"
        Me._lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(498, 215)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 35)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "€"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B051_DispositivoCashMatic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(538, 358)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._lblEuro)
        Me.Controls.Add(Me._lblTotalePagatoErogato)
        Me.Controls.Add(Me._lblDESCTotalePagatoErogato)
        Me.Controls.Add(Me._lblTotaleDaPagareErogare)
        Me.Controls.Add(Me._lblDESCTotaleDaPagareErogare)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B051_DispositivoCashMatic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _tmrControlloFile As System.Windows.Forms.Timer
    Friend WithEvents _lblDESCTotaleDaPagareErogare As System.Windows.Forms.Label
    Friend WithEvents _lblTotaleDaPagareErogare As System.Windows.Forms.Label
    Friend WithEvents _lblTotalePagatoErogato As System.Windows.Forms.Label
    Friend WithEvents _lblDESCTotalePagatoErogato As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblEuro As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
