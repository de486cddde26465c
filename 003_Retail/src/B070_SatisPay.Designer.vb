<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B070_SatisPay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B070_SatisPay))
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._tmrControllo = New System.Windows.Forms.Timer(Me.components)
        Me._lblDESCTotaleDaPagareErogare = New System.Windows.Forms.Label()
        Me._lblTotaleDaPagareErogare = New System.Windows.Forms.Label()
        Me._lblTelefono = New System.Windows.Forms.Label()
        Me._lblDESCTelefono = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me._lblEuro = New System.Windows.Forms.Label()
        Me._btnConferma = New System.Windows.Forms.Button()
        Me._btn7 = New System.Windows.Forms.Button()
        Me._btn8 = New System.Windows.Forms.Button()
        Me._btn9 = New System.Windows.Forms.Button()
        Me._btn6 = New System.Windows.Forms.Button()
        Me._btn5 = New System.Windows.Forms.Button()
        Me._btn4 = New System.Windows.Forms.Button()
        Me._btn3 = New System.Windows.Forms.Button()
        Me._btn2 = New System.Windows.Forms.Button()
        Me._btn1 = New System.Windows.Forms.Button()
        Me._btn0 = New System.Windows.Forms.Button()
        Me._btnC = New System.Windows.Forms.Button()
        Me._lblSTATUS = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(12, 493)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(120, 70)
        Me._btnAnnulla.TabIndex = 4
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        '_tmrControllo
        '
        Me._tmrControllo.Interval = 1000
        '
        '_lblDESCTotaleDaPagareErogare
        '
        Me._lblDESCTotaleDaPagareErogare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESCTotaleDaPagareErogare.ForeColor = System.Drawing.Color.Black
        Me._lblDESCTotaleDaPagareErogare.Location = New System.Drawing.Point(3, 153)
        Me._lblDESCTotaleDaPagareErogare.Name = "_lblDESCTotaleDaPagareErogare"
        Me._lblDESCTotaleDaPagareErogare.Size = New System.Drawing.Size(155, 35)
        Me._lblDESCTotaleDaPagareErogare.TabIndex = 0
        Me._lblDESCTotaleDaPagareErogare.Text = "IMPORTO"
        Me._lblDESCTotaleDaPagareErogare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTotaleDaPagareErogare
        '
        Me._lblTotaleDaPagareErogare.BackColor = System.Drawing.Color.Blue
        Me._lblTotaleDaPagareErogare.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotaleDaPagareErogare.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotaleDaPagareErogare.Location = New System.Drawing.Point(164, 147)
        Me._lblTotaleDaPagareErogare.Name = "_lblTotaleDaPagareErogare"
        Me._lblTotaleDaPagareErogare.Size = New System.Drawing.Size(267, 45)
        Me._lblTotaleDaPagareErogare.TabIndex = 1
        Me._lblTotaleDaPagareErogare.Text = "0"
        Me._lblTotaleDaPagareErogare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTelefono
        '
        Me._lblTelefono.BackColor = System.Drawing.Color.Blue
        Me._lblTelefono.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTelefono.Location = New System.Drawing.Point(164, 209)
        Me._lblTelefono.Name = "_lblTelefono"
        Me._lblTelefono.Size = New System.Drawing.Size(267, 45)
        Me._lblTelefono.TabIndex = 3
        Me._lblTelefono.Text = "+39"
        Me._lblTelefono.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESCTelefono
        '
        Me._lblDESCTelefono.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESCTelefono.ForeColor = System.Drawing.Color.Black
        Me._lblDESCTelefono.Location = New System.Drawing.Point(7, 215)
        Me._lblDESCTelefono.Name = "_lblDESCTelefono"
        Me._lblDESCTelefono.Size = New System.Drawing.Size(151, 35)
        Me._lblDESCTelefono.TabIndex = 2
        Me._lblDESCTelefono.Text = "TELEFONO"
        Me._lblDESCTelefono.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(-8, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(609, 133)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        '_lblEuro
        '
        Me._lblEuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEuro.ForeColor = System.Drawing.Color.Black
        Me._lblEuro.Location = New System.Drawing.Point(442, 153)
        Me._lblEuro.Name = "_lblEuro"
        Me._lblEuro.Size = New System.Drawing.Size(40, 35)
        Me._lblEuro.TabIndex = 12
        Me._lblEuro.Text = "€"
        Me._lblEuro.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnConferma
        '
        Me._btnConferma.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnConferma.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnConferma.ForeColor = System.Drawing.Color.Blue
        Me._btnConferma.Location = New System.Drawing.Point(462, 493)
        Me._btnConferma.Name = "_btnConferma"
        Me._btnConferma.Size = New System.Drawing.Size(120, 70)
        Me._btnConferma.TabIndex = 13
        Me._btnConferma.Text = "CONFERMA"
        Me._btnConferma.UseVisualStyleBackColor = False
        '
        '_btn7
        '
        Me._btn7.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn7.ForeColor = System.Drawing.Color.Blue
        Me._btn7.Location = New System.Drawing.Point(183, 265)
        Me._btn7.Name = "_btn7"
        Me._btn7.Size = New System.Drawing.Size(70, 70)
        Me._btn7.TabIndex = 14
        Me._btn7.Text = "7"
        Me._btn7.UseVisualStyleBackColor = False
        '
        '_btn8
        '
        Me._btn8.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn8.ForeColor = System.Drawing.Color.Blue
        Me._btn8.Location = New System.Drawing.Point(259, 265)
        Me._btn8.Name = "_btn8"
        Me._btn8.Size = New System.Drawing.Size(70, 70)
        Me._btn8.TabIndex = 15
        Me._btn8.Text = "8"
        Me._btn8.UseVisualStyleBackColor = False
        '
        '_btn9
        '
        Me._btn9.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn9.ForeColor = System.Drawing.Color.Blue
        Me._btn9.Location = New System.Drawing.Point(335, 265)
        Me._btn9.Name = "_btn9"
        Me._btn9.Size = New System.Drawing.Size(70, 70)
        Me._btn9.TabIndex = 16
        Me._btn9.Text = "9"
        Me._btn9.UseVisualStyleBackColor = False
        '
        '_btn6
        '
        Me._btn6.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn6.ForeColor = System.Drawing.Color.Blue
        Me._btn6.Location = New System.Drawing.Point(335, 341)
        Me._btn6.Name = "_btn6"
        Me._btn6.Size = New System.Drawing.Size(70, 70)
        Me._btn6.TabIndex = 19
        Me._btn6.Text = "6"
        Me._btn6.UseVisualStyleBackColor = False
        '
        '_btn5
        '
        Me._btn5.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn5.ForeColor = System.Drawing.Color.Blue
        Me._btn5.Location = New System.Drawing.Point(259, 341)
        Me._btn5.Name = "_btn5"
        Me._btn5.Size = New System.Drawing.Size(70, 70)
        Me._btn5.TabIndex = 18
        Me._btn5.Text = "5"
        Me._btn5.UseVisualStyleBackColor = False
        '
        '_btn4
        '
        Me._btn4.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn4.ForeColor = System.Drawing.Color.Blue
        Me._btn4.Location = New System.Drawing.Point(183, 341)
        Me._btn4.Name = "_btn4"
        Me._btn4.Size = New System.Drawing.Size(70, 70)
        Me._btn4.TabIndex = 17
        Me._btn4.Text = "4"
        Me._btn4.UseVisualStyleBackColor = False
        '
        '_btn3
        '
        Me._btn3.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn3.ForeColor = System.Drawing.Color.Blue
        Me._btn3.Location = New System.Drawing.Point(335, 417)
        Me._btn3.Name = "_btn3"
        Me._btn3.Size = New System.Drawing.Size(70, 70)
        Me._btn3.TabIndex = 22
        Me._btn3.Text = "3"
        Me._btn3.UseVisualStyleBackColor = False
        '
        '_btn2
        '
        Me._btn2.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn2.ForeColor = System.Drawing.Color.Blue
        Me._btn2.Location = New System.Drawing.Point(259, 417)
        Me._btn2.Name = "_btn2"
        Me._btn2.Size = New System.Drawing.Size(70, 70)
        Me._btn2.TabIndex = 21
        Me._btn2.Text = "2"
        Me._btn2.UseVisualStyleBackColor = False
        '
        '_btn1
        '
        Me._btn1.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn1.ForeColor = System.Drawing.Color.Blue
        Me._btn1.Location = New System.Drawing.Point(183, 417)
        Me._btn1.Name = "_btn1"
        Me._btn1.Size = New System.Drawing.Size(70, 70)
        Me._btn1.TabIndex = 20
        Me._btn1.Text = "1"
        Me._btn1.UseVisualStyleBackColor = False
        '
        '_btn0
        '
        Me._btn0.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn0.ForeColor = System.Drawing.Color.Blue
        Me._btn0.Location = New System.Drawing.Point(183, 493)
        Me._btn0.Name = "_btn0"
        Me._btn0.Size = New System.Drawing.Size(146, 70)
        Me._btn0.TabIndex = 24
        Me._btn0.Text = "0"
        Me._btn0.UseVisualStyleBackColor = False
        '
        '_btnC
        '
        Me._btnC.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnC.ForeColor = System.Drawing.Color.Blue
        Me._btnC.Location = New System.Drawing.Point(335, 493)
        Me._btnC.Name = "_btnC"
        Me._btnC.Size = New System.Drawing.Size(70, 70)
        Me._btnC.TabIndex = 23
        Me._btnC.Text = "C"
        Me._btnC.UseVisualStyleBackColor = False
        '
        '_lblSTATUS
        '
        Me._lblSTATUS.BackColor = System.Drawing.Color.White
        Me._lblSTATUS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSTATUS.ForeColor = System.Drawing.Color.Black
        Me._lblSTATUS.Location = New System.Drawing.Point(-8, 570)
        Me._lblSTATUS.Name = "_lblSTATUS"
        Me._lblSTATUS.Size = New System.Drawing.Size(609, 23)
        Me._lblSTATUS.TabIndex = 25
        '
        'B070_SatisPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(594, 594)
        Me.Controls.Add(Me._lblSTATUS)
        Me.Controls.Add(Me._btn0)
        Me.Controls.Add(Me._btnC)
        Me.Controls.Add(Me._btn3)
        Me.Controls.Add(Me._btn2)
        Me.Controls.Add(Me._btn1)
        Me.Controls.Add(Me._btn6)
        Me.Controls.Add(Me._btn5)
        Me.Controls.Add(Me._btn4)
        Me.Controls.Add(Me._btn9)
        Me.Controls.Add(Me._btn8)
        Me.Controls.Add(Me._btn7)
        Me.Controls.Add(Me._btnConferma)
        Me.Controls.Add(Me._lblEuro)
        Me.Controls.Add(Me._lblTelefono)
        Me.Controls.Add(Me._lblDESCTelefono)
        Me.Controls.Add(Me._lblTotaleDaPagareErogare)
        Me.Controls.Add(Me._lblDESCTotaleDaPagareErogare)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _tmrControllo As System.Windows.Forms.Timer
    Friend WithEvents _lblDESCTotaleDaPagareErogare As System.Windows.Forms.Label
    Friend WithEvents _lblTotaleDaPagareErogare As System.Windows.Forms.Label
    Friend WithEvents _lblTelefono As System.Windows.Forms.Label
    Friend WithEvents _lblDESCTelefono As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblEuro As System.Windows.Forms.Label
    Friend WithEvents _btnConferma As System.Windows.Forms.Button
    Friend WithEvents _btn7 As System.Windows.Forms.Button
    Friend WithEvents _btn8 As System.Windows.Forms.Button
    Friend WithEvents _btn9 As System.Windows.Forms.Button
    Friend WithEvents _btn6 As System.Windows.Forms.Button
    Friend WithEvents _btn5 As System.Windows.Forms.Button
    Friend WithEvents _btn4 As System.Windows.Forms.Button
    Friend WithEvents _btn3 As System.Windows.Forms.Button
    Friend WithEvents _btn2 As System.Windows.Forms.Button
    Friend WithEvents _btn1 As System.Windows.Forms.Button
    Friend WithEvents _btn0 As System.Windows.Forms.Button
    Friend WithEvents _btnC As System.Windows.Forms.Button
    Friend WithEvents _lblSTATUS As System.Windows.Forms.Label
End Class
