<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B080_VeriFone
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B080_VeriFone))
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me._lblDESCTotaleDaPagareErogare = New System.Windows.Forms.Label()
        Me._lblTotaleDaPagareErogare = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me._lblEuro = New System.Windows.Forms.Label()
        Me._picWait = New System.Windows.Forms.PictureBox()
        Me._tmrThread = New System.Windows.Forms.Timer(Me.components)
        Me._lblAttesaPagamento = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._picWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(508, 122)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(83, 70)
        Me._btnAnnulla.TabIndex = 4
        Me._btnAnnulla.Text = "ANNULLA"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        Me._btnAnnulla.Visible = False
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
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(123, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(334, 114)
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
        '_picWait
        '
        Me._picWait.BackColor = System.Drawing.Color.Silver
        Me._picWait.Image = CType(resources.GetObject("_picWait.Image"), System.Drawing.Image)
        Me._picWait.Location = New System.Drawing.Point(446, 207)
        Me._picWait.Name = "_picWait"
        Me._picWait.Size = New System.Drawing.Size(91, 89)
        Me._picWait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me._picWait.TabIndex = 26
        Me._picWait.TabStop = False
        Me._picWait.Visible = False
        '
        '_tmrThread
        '
        Me._tmrThread.Enabled = True
        '
        '_lblAttesaPagamento
        '
        Me._lblAttesaPagamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAttesaPagamento.ForeColor = System.Drawing.Color.Black
        Me._lblAttesaPagamento.Location = New System.Drawing.Point(164, 207)
        Me._lblAttesaPagamento.Name = "_lblAttesaPagamento"
        Me._lblAttesaPagamento.Size = New System.Drawing.Size(267, 89)
        Me._lblAttesaPagamento.TabIndex = 27
        Me._lblAttesaPagamento.Text = "IN ATTESA DI PAGAMENTO"
        Me._lblAttesaPagamento.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblAttesaPagamento.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(-4, -4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(605, 123)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Label1"
        '
        'B080_VeriFone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(594, 308)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._lblAttesaPagamento)
        Me.Controls.Add(Me._picWait)
        Me.Controls.Add(Me._lblEuro)
        Me.Controls.Add(Me._lblTotaleDaPagareErogare)
        Me.Controls.Add(Me._lblDESCTotaleDaPagareErogare)
        Me.Controls.Add(Me._btnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B080_VeriFone"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._picWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblDESCTotaleDaPagareErogare As System.Windows.Forms.Label
    Friend WithEvents _lblTotaleDaPagareErogare As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblEuro As System.Windows.Forms.Label
    Friend WithEvents _picWait As System.Windows.Forms.PictureBox
    Friend WithEvents _tmrThread As System.Windows.Forms.Timer
    Friend WithEvents _lblAttesaPagamento As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
