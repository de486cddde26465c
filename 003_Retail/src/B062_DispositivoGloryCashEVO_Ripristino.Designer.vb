<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B062_DispositivoGloryCashEVO_Ripristino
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(B062_DispositivoGloryCashEVO_Ripristino))
        Me._btnAnnulla = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me._wbrVisualizzaInfo = New System.Windows.Forms.WebBrowser
        Me._lblErrorCode = New System.Windows.Forms.Label
        Me._lblDESCErrorCode = New System.Windows.Forms.Label
        Me._btnRESET = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnAnnulla.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnAnnulla.ForeColor = System.Drawing.Color.Blue
        Me._btnAnnulla.Location = New System.Drawing.Point(672, 372)
        Me._btnAnnulla.Name = "_btnAnnulla"
        Me._btnAnnulla.Size = New System.Drawing.Size(120, 40)
        Me._btnAnnulla.TabIndex = 4
        Me._btnAnnulla.Text = "CHIUDI"
        Me._btnAnnulla.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        '_wbrVisualizzaInfo
        '
        Me._wbrVisualizzaInfo.AllowWebBrowserDrop = False
        Me._wbrVisualizzaInfo.IsWebBrowserContextMenuEnabled = False
        Me._wbrVisualizzaInfo.Location = New System.Drawing.Point(138, 12)
        Me._wbrVisualizzaInfo.MinimumSize = New System.Drawing.Size(20, 20)
        Me._wbrVisualizzaInfo.Name = "_wbrVisualizzaInfo"
        Me._wbrVisualizzaInfo.ScrollBarsEnabled = False
        Me._wbrVisualizzaInfo.Size = New System.Drawing.Size(488, 400)
        Me._wbrVisualizzaInfo.TabIndex = 15
        '
        '_lblErrorCode
        '
        Me._lblErrorCode.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me._lblErrorCode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblErrorCode.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblErrorCode.ForeColor = System.Drawing.Color.Red
        Me._lblErrorCode.Location = New System.Drawing.Point(636, 47)
        Me._lblErrorCode.Name = "_lblErrorCode"
        Me._lblErrorCode.Size = New System.Drawing.Size(183, 35)
        Me._lblErrorCode.TabIndex = 14
        Me._lblErrorCode.Text = "1234"
        Me._lblErrorCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDESCErrorCode
        '
        Me._lblDESCErrorCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDESCErrorCode.ForeColor = System.Drawing.Color.Black
        Me._lblDESCErrorCode.Location = New System.Drawing.Point(632, 12)
        Me._lblDESCErrorCode.Name = "_lblDESCErrorCode"
        Me._lblDESCErrorCode.Size = New System.Drawing.Size(187, 35)
        Me._lblDESCErrorCode.TabIndex = 13
        Me._lblDESCErrorCode.Text = "Error Code"
        Me._lblDESCErrorCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnRESET
        '
        Me._btnRESET.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnRESET.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnRESET.ForeColor = System.Drawing.Color.Blue
        Me._btnRESET.Location = New System.Drawing.Point(672, 307)
        Me._btnRESET.Name = "_btnRESET"
        Me._btnRESET.Size = New System.Drawing.Size(120, 40)
        Me._btnRESET.TabIndex = 12
        Me._btnRESET.Text = "RESET"
        Me._btnRESET.UseVisualStyleBackColor = False
        Me._btnRESET.Visible = False
        '
        'B062_DispositivoGloryCashEVO_Ripristino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(834, 436)
        Me.Controls.Add(Me._wbrVisualizzaInfo)
        Me.Controls.Add(Me._lblErrorCode)
        Me.Controls.Add(Me._lblDESCErrorCode)
        Me.Controls.Add(Me._btnRESET)
        Me.Controls.Add(Me._btnAnnulla)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "B062_DispositivoGloryCashEVO_Ripristino"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents _wbrVisualizzaInfo As System.Windows.Forms.WebBrowser
    Friend WithEvents _lblErrorCode As System.Windows.Forms.Label
    Friend WithEvents _lblDESCErrorCode As System.Windows.Forms.Label
    Friend WithEvents _btnRESET As System.Windows.Forms.Button
End Class
