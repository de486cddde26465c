<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A003_SplashScreen
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._lblProprietario = New System.Windows.Forms.Label()
        Me._lblVersione = New System.Windows.Forms.Label()
        Me._lblModuli = New System.Windows.Forms.Label()
        Me._lblServiziScaduti = New System.Windows.Forms.Label()
        Me._timerChiusura = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        '_lblTitolo
        '
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold)
        Me._lblTitolo.ForeColor = System.Drawing.Color.White
        Me._lblTitolo.Location = New System.Drawing.Point(12, 12)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(476, 45)
        Me._lblTitolo.Text = "Retail"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblProprietario
        '
        Me._lblProprietario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._lblProprietario.ForeColor = System.Drawing.Color.White
        Me._lblProprietario.Location = New System.Drawing.Point(12, 62)
        Me._lblProprietario.Name = "_lblProprietario"
        Me._lblProprietario.Size = New System.Drawing.Size(476, 25)
        Me._lblProprietario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblVersione
        '
        Me._lblVersione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me._lblVersione.ForeColor = System.Drawing.Color.White
        Me._lblVersione.Location = New System.Drawing.Point(12, 90)
        Me._lblVersione.Name = "_lblVersione"
        Me._lblVersione.Size = New System.Drawing.Size(476, 22)
        Me._lblVersione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblModuli
        '
        Me._lblModuli.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._lblModuli.ForeColor = System.Drawing.Color.White
        Me._lblModuli.Location = New System.Drawing.Point(12, 118)
        Me._lblModuli.Name = "_lblModuli"
        Me._lblModuli.Size = New System.Drawing.Size(476, 150)
        Me._lblModuli.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblServiziScaduti
        '
        Me._lblServiziScaduti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me._lblServiziScaduti.ForeColor = System.Drawing.Color.Yellow
        Me._lblServiziScaduti.Location = New System.Drawing.Point(12, 272)
        Me._lblServiziScaduti.Name = "_lblServiziScaduti"
        Me._lblServiziScaduti.Size = New System.Drawing.Size(476, 40)
        Me._lblServiziScaduti.Text = "Servizi di assistenza scaduti: contattare il rivenditore"
        Me._lblServiziScaduti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblServiziScaduti.Visible = False
        '
        '_timerChiusura
        '
        Me._timerChiusura.Interval = 3000
        '
        'A003_SplashScreen
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 320)
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._lblProprietario)
        Me.Controls.Add(Me._lblVersione)
        Me.Controls.Add(Me._lblModuli)
        Me.Controls.Add(Me._lblServiziScaduti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "A003_SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblProprietario As System.Windows.Forms.Label
    Friend WithEvents _lblVersione As System.Windows.Forms.Label
    Friend WithEvents _lblModuli As System.Windows.Forms.Label
    Friend WithEvents _lblServiziScaduti As System.Windows.Forms.Label
    Friend WithEvents _timerChiusura As System.Windows.Forms.Timer
End Class
