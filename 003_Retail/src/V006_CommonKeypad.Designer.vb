<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class V006_CommonKeypad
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(V006_CommonKeypad))
        Me._lblDisplay = New System.Windows.Forms.Label()
        Me._btn1 = New System.Windows.Forms.Button()
        Me._btn2 = New System.Windows.Forms.Button()
        Me._btn6 = New System.Windows.Forms.Button()
        Me._btn5 = New System.Windows.Forms.Button()
        Me._btn4 = New System.Windows.Forms.Button()
        Me._btn9 = New System.Windows.Forms.Button()
        Me._btn8 = New System.Windows.Forms.Button()
        Me._btn7 = New System.Windows.Forms.Button()
        Me._btn0 = New System.Windows.Forms.Button()
        Me._btnPunto = New System.Windows.Forms.Button()
        Me._btnInvio = New System.Windows.Forms.Button()
        Me._btnCancella = New System.Windows.Forms.Button()
        Me._lblDescrizioneOperazione = New System.Windows.Forms.Label()
        Me._btnPercentuale = New System.Windows.Forms.Button()
        Me._btnFunzione01 = New System.Windows.Forms.Button()
        Me._btnReset = New System.Windows.Forms.Button()
        Me._btnNegativo = New System.Windows.Forms.Button()
        Me._btnC = New System.Windows.Forms.Button()
        Me._btn3 = New System.Windows.Forms.Button()
        Me._btnFunzione02 = New System.Windows.Forms.Button()
        Me._lblTotale = New System.Windows.Forms.Label()
        Me._lblSingolo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_lblDisplay
        '
        Me._lblDisplay.BackColor = System.Drawing.Color.Blue
        Me._lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDisplay.ForeColor = System.Drawing.Color.White
        Me._lblDisplay.Location = New System.Drawing.Point(5, 4)
        Me._lblDisplay.Name = "_lblDisplay"
        Me._lblDisplay.Size = New System.Drawing.Size(359, 88)
        Me._lblDisplay.TabIndex = 1
        Me._lblDisplay.Text = "0"
        Me._lblDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        '_btn1
        '
        Me._btn1.BackgroundImage = CType(resources.GetObject("_btn1.BackgroundImage"), System.Drawing.Image)
        Me._btn1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn1.Location = New System.Drawing.Point(65, 217)
        Me._btn1.Name = "_btn1"
        Me._btn1.Size = New System.Drawing.Size(55, 55)
        Me._btn1.TabIndex = 15
        Me._btn1.TabStop = False
        Me._btn1.UseVisualStyleBackColor = True
        '
        '_btn2
        '
        Me._btn2.BackgroundImage = CType(resources.GetObject("_btn2.BackgroundImage"), System.Drawing.Image)
        Me._btn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn2.Location = New System.Drawing.Point(126, 217)
        Me._btn2.Name = "_btn2"
        Me._btn2.Size = New System.Drawing.Size(55, 55)
        Me._btn2.TabIndex = 16
        Me._btn2.TabStop = False
        Me._btn2.UseVisualStyleBackColor = True
        '
        '_btn6
        '
        Me._btn6.BackgroundImage = CType(resources.GetObject("_btn6.BackgroundImage"), System.Drawing.Image)
        Me._btn6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn6.Location = New System.Drawing.Point(187, 156)
        Me._btn6.Name = "_btn6"
        Me._btn6.Size = New System.Drawing.Size(55, 55)
        Me._btn6.TabIndex = 13
        Me._btn6.TabStop = False
        Me._btn6.UseVisualStyleBackColor = True
        '
        '_btn5
        '
        Me._btn5.BackgroundImage = CType(resources.GetObject("_btn5.BackgroundImage"), System.Drawing.Image)
        Me._btn5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn5.Location = New System.Drawing.Point(126, 156)
        Me._btn5.Name = "_btn5"
        Me._btn5.Size = New System.Drawing.Size(55, 55)
        Me._btn5.TabIndex = 12
        Me._btn5.TabStop = False
        Me._btn5.UseVisualStyleBackColor = True
        '
        '_btn4
        '
        Me._btn4.BackgroundImage = CType(resources.GetObject("_btn4.BackgroundImage"), System.Drawing.Image)
        Me._btn4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn4.Location = New System.Drawing.Point(65, 156)
        Me._btn4.Name = "_btn4"
        Me._btn4.Size = New System.Drawing.Size(55, 55)
        Me._btn4.TabIndex = 11
        Me._btn4.TabStop = False
        Me._btn4.UseVisualStyleBackColor = True
        '
        '_btn9
        '
        Me._btn9.BackgroundImage = CType(resources.GetObject("_btn9.BackgroundImage"), System.Drawing.Image)
        Me._btn9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn9.Location = New System.Drawing.Point(187, 95)
        Me._btn9.Name = "_btn9"
        Me._btn9.Size = New System.Drawing.Size(55, 55)
        Me._btn9.TabIndex = 9
        Me._btn9.TabStop = False
        Me._btn9.UseVisualStyleBackColor = True
        '
        '_btn8
        '
        Me._btn8.BackgroundImage = CType(resources.GetObject("_btn8.BackgroundImage"), System.Drawing.Image)
        Me._btn8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn8.Location = New System.Drawing.Point(126, 95)
        Me._btn8.Name = "_btn8"
        Me._btn8.Size = New System.Drawing.Size(55, 55)
        Me._btn8.TabIndex = 8
        Me._btn8.TabStop = False
        Me._btn8.UseVisualStyleBackColor = True
        '
        '_btn7
        '
        Me._btn7.BackgroundImage = CType(resources.GetObject("_btn7.BackgroundImage"), System.Drawing.Image)
        Me._btn7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn7.Location = New System.Drawing.Point(65, 95)
        Me._btn7.Name = "_btn7"
        Me._btn7.Size = New System.Drawing.Size(55, 55)
        Me._btn7.TabIndex = 7
        Me._btn7.TabStop = False
        Me._btn7.UseVisualStyleBackColor = True
        '
        '_btn0
        '
        Me._btn0.BackgroundImage = CType(resources.GetObject("_btn0.BackgroundImage"), System.Drawing.Image)
        Me._btn0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn0.Location = New System.Drawing.Point(65, 278)
        Me._btn0.Name = "_btn0"
        Me._btn0.Size = New System.Drawing.Size(116, 55)
        Me._btn0.TabIndex = 19
        Me._btn0.TabStop = False
        Me._btn0.UseVisualStyleBackColor = True
        '
        '_btnPunto
        '
        Me._btnPunto.BackgroundImage = CType(resources.GetObject("_btnPunto.BackgroundImage"), System.Drawing.Image)
        Me._btnPunto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnPunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPunto.Location = New System.Drawing.Point(187, 278)
        Me._btnPunto.Name = "_btnPunto"
        Me._btnPunto.Size = New System.Drawing.Size(55, 55)
        Me._btnPunto.TabIndex = 20
        Me._btnPunto.TabStop = False
        Me._btnPunto.UseVisualStyleBackColor = True
        '
        '_btnInvio
        '
        Me._btnInvio.BackgroundImage = CType(resources.GetObject("_btnInvio.BackgroundImage"), System.Drawing.Image)
        Me._btnInvio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnInvio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnInvio.ForeColor = System.Drawing.Color.Lime
        Me._btnInvio.Location = New System.Drawing.Point(309, 217)
        Me._btnInvio.Name = "_btnInvio"
        Me._btnInvio.Size = New System.Drawing.Size(55, 117)
        Me._btnInvio.TabIndex = 0
        Me._btnInvio.TabStop = False
        Me._btnInvio.UseVisualStyleBackColor = True
        '
        '_btnCancella
        '
        Me._btnCancella.BackgroundImage = CType(resources.GetObject("_btnCancella.BackgroundImage"), System.Drawing.Image)
        Me._btnCancella.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnCancella.ForeColor = System.Drawing.Color.Red
        Me._btnCancella.Location = New System.Drawing.Point(4, 217)
        Me._btnCancella.Name = "_btnCancella"
        Me._btnCancella.Size = New System.Drawing.Size(55, 116)
        Me._btnCancella.TabIndex = 22
        Me._btnCancella.TabStop = False
        Me._btnCancella.UseVisualStyleBackColor = True
        '
        '_lblDescrizioneOperazione
        '
        Me._lblDescrizioneOperazione.BackColor = System.Drawing.Color.Blue
        Me._lblDescrizioneOperazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescrizioneOperazione.ForeColor = System.Drawing.Color.White
        Me._lblDescrizioneOperazione.Location = New System.Drawing.Point(9, 9)
        Me._lblDescrizioneOperazione.Name = "_lblDescrizioneOperazione"
        Me._lblDescrizioneOperazione.Size = New System.Drawing.Size(350, 45)
        Me._lblDescrizioneOperazione.TabIndex = 2
        Me._lblDescrizioneOperazione.Text = "Inserire il valore di variazione..."
        Me._lblDescrizioneOperazione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnPercentuale
        '
        Me._btnPercentuale.BackgroundImage = CType(resources.GetObject("_btnPercentuale.BackgroundImage"), System.Drawing.Image)
        Me._btnPercentuale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnPercentuale.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPercentuale.Location = New System.Drawing.Point(248, 279)
        Me._btnPercentuale.Name = "_btnPercentuale"
        Me._btnPercentuale.Size = New System.Drawing.Size(55, 55)
        Me._btnPercentuale.TabIndex = 21
        Me._btnPercentuale.TabStop = False
        Me._btnPercentuale.UseVisualStyleBackColor = True
        '
        '_btnFunzione01
        '
        Me._btnFunzione01.BackgroundImage = CType(resources.GetObject("_btnFunzione01.BackgroundImage"), System.Drawing.Image)
        Me._btnFunzione01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnFunzione01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnFunzione01.Location = New System.Drawing.Point(4, 95)
        Me._btnFunzione01.Name = "_btnFunzione01"
        Me._btnFunzione01.Size = New System.Drawing.Size(55, 116)
        Me._btnFunzione01.TabIndex = 5
        Me._btnFunzione01.TabStop = False
        Me._btnFunzione01.UseVisualStyleBackColor = True
        '
        '_btnReset
        '
        Me._btnReset.BackgroundImage = CType(resources.GetObject("_btnReset.BackgroundImage"), System.Drawing.Image)
        Me._btnReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnReset.Location = New System.Drawing.Point(248, 156)
        Me._btnReset.Name = "_btnReset"
        Me._btnReset.Size = New System.Drawing.Size(55, 55)
        Me._btnReset.TabIndex = 14
        Me._btnReset.TabStop = False
        Me._btnReset.UseVisualStyleBackColor = True
        '
        '_btnNegativo
        '
        Me._btnNegativo.BackgroundImage = CType(resources.GetObject("_btnNegativo.BackgroundImage"), System.Drawing.Image)
        Me._btnNegativo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnNegativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnNegativo.Location = New System.Drawing.Point(248, 217)
        Me._btnNegativo.Name = "_btnNegativo"
        Me._btnNegativo.Size = New System.Drawing.Size(55, 55)
        Me._btnNegativo.TabIndex = 18
        Me._btnNegativo.TabStop = False
        Me._btnNegativo.UseVisualStyleBackColor = True
        '
        '_btnC
        '
        Me._btnC.BackgroundImage = CType(resources.GetObject("_btnC.BackgroundImage"), System.Drawing.Image)
        Me._btnC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnC.Location = New System.Drawing.Point(248, 95)
        Me._btnC.Name = "_btnC"
        Me._btnC.Size = New System.Drawing.Size(55, 55)
        Me._btnC.TabIndex = 10
        Me._btnC.TabStop = False
        Me._btnC.UseVisualStyleBackColor = True
        '
        '_btn3
        '
        Me._btn3.BackgroundImage = CType(resources.GetObject("_btn3.BackgroundImage"), System.Drawing.Image)
        Me._btn3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btn3.Location = New System.Drawing.Point(187, 217)
        Me._btn3.Name = "_btn3"
        Me._btn3.Size = New System.Drawing.Size(55, 55)
        Me._btn3.TabIndex = 17
        Me._btn3.TabStop = False
        Me._btn3.UseVisualStyleBackColor = True
        '
        '_btnFunzione02
        '
        Me._btnFunzione02.BackgroundImage = CType(resources.GetObject("_btnFunzione02.BackgroundImage"), System.Drawing.Image)
        Me._btnFunzione02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me._btnFunzione02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnFunzione02.Location = New System.Drawing.Point(309, 95)
        Me._btnFunzione02.Name = "_btnFunzione02"
        Me._btnFunzione02.Size = New System.Drawing.Size(55, 116)
        Me._btnFunzione02.TabIndex = 6
        Me._btnFunzione02.TabStop = False
        Me._btnFunzione02.UseVisualStyleBackColor = True
        '
        '_lblTotale
        '
        Me._lblTotale.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotale.ForeColor = System.Drawing.Color.White
        Me._lblTotale.Location = New System.Drawing.Point(248, 5)
        Me._lblTotale.Name = "_lblTotale"
        Me._lblTotale.Size = New System.Drawing.Size(111, 15)
        Me._lblTotale.TabIndex = 4
        Me._lblTotale.Text = "TOTALE"
        Me._lblTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblSingolo
        '
        Me._lblSingolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblSingolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSingolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSingolo.ForeColor = System.Drawing.Color.White
        Me._lblSingolo.Location = New System.Drawing.Point(8, 5)
        Me._lblSingolo.Name = "_lblSingolo"
        Me._lblSingolo.Size = New System.Drawing.Size(111, 15)
        Me._lblSingolo.TabIndex = 3
        Me._lblSingolo.Text = "SINGOLO"
        Me._lblSingolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TastierinoNumerico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(368, 338)
        Me.Controls.Add(Me._lblSingolo)
        Me.Controls.Add(Me._lblTotale)
        Me.Controls.Add(Me._btnFunzione02)
        Me.Controls.Add(Me._btnC)
        Me.Controls.Add(Me._btnNegativo)
        Me.Controls.Add(Me._btnReset)
        Me.Controls.Add(Me._btnFunzione01)
        Me.Controls.Add(Me._btnPercentuale)
        Me.Controls.Add(Me._lblDescrizioneOperazione)
        Me.Controls.Add(Me._btnCancella)
        Me.Controls.Add(Me._btnInvio)
        Me.Controls.Add(Me._btnPunto)
        Me.Controls.Add(Me._btn0)
        Me.Controls.Add(Me._btn9)
        Me.Controls.Add(Me._btn8)
        Me.Controls.Add(Me._btn7)
        Me.Controls.Add(Me._btn6)
        Me.Controls.Add(Me._btn5)
        Me.Controls.Add(Me._btn4)
        Me.Controls.Add(Me._btn3)
        Me.Controls.Add(Me._btn2)
        Me.Controls.Add(Me._btn1)
        Me.Controls.Add(Me._lblDisplay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TastierinoNumericoNEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblDisplay As System.Windows.Forms.Label
    Friend WithEvents _btn1 As System.Windows.Forms.Button
    Friend WithEvents _btn2 As System.Windows.Forms.Button
    Friend WithEvents _btn6 As System.Windows.Forms.Button
    Friend WithEvents _btn5 As System.Windows.Forms.Button
    Friend WithEvents _btn4 As System.Windows.Forms.Button
    Friend WithEvents _btn9 As System.Windows.Forms.Button
    Friend WithEvents _btn8 As System.Windows.Forms.Button
    Friend WithEvents _btn7 As System.Windows.Forms.Button
    Friend WithEvents _btn0 As System.Windows.Forms.Button
    Friend WithEvents _btnPunto As System.Windows.Forms.Button
    Friend WithEvents _btnInvio As System.Windows.Forms.Button
    Friend WithEvents _btnCancella As System.Windows.Forms.Button
    Friend WithEvents _lblDescrizioneOperazione As System.Windows.Forms.Label
    Friend WithEvents _btnPercentuale As Button
    Friend WithEvents _btnFunzione01 As Button
    Friend WithEvents _btnReset As Button
    Friend WithEvents _btnNegativo As Button
    Friend WithEvents _btnC As Button
    Friend WithEvents _btn3 As System.Windows.Forms.Button
    Friend WithEvents _btnFunzione02 As Button
    Friend WithEvents _lblTotale As System.Windows.Forms.Label
    Friend WithEvents _lblSingolo As System.Windows.Forms.Label
End Class
