<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A017_VenditaLibera
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me._btnArticolo = New System.Windows.Forms.Button()
        Me._lblArticolo = New System.Windows.Forms.Label()
        Me._lblPrezzo = New System.Windows.Forms.Label()
        Me._txtPrezzo = New System.Windows.Forms.TextBox()
        Me._lblQuantita = New System.Windows.Forms.Label()
        Me._txtQuantita = New System.Windows.Forms.TextBox()
        Me._tastierino = New Retail.V005_CTRL_Keypad()
        Me._btnChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '_lblTitolo
        '
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me._lblTitolo.ForeColor = System.Drawing.Color.White
        Me._lblTitolo.Location = New System.Drawing.Point(8, 8)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(496, 30)
        Me._lblTitolo.Text = "VENDITA A VALORE"
        '
        '_btnArticolo
        '
        Me._btnArticolo.BackColor = System.Drawing.Color.WhiteSmoke
        Me._btnArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnArticolo.ForeColor = System.Drawing.Color.Black
        Me._btnArticolo.Location = New System.Drawing.Point(8, 44)
        Me._btnArticolo.Name = "_btnArticolo"
        Me._btnArticolo.Size = New System.Drawing.Size(160, 40)
        Me._btnArticolo.Text = "Articolo..."
        Me._btnArticolo.UseVisualStyleBackColor = False
        '
        '_lblArticolo
        '
        Me._lblArticolo.BackColor = System.Drawing.Color.White
        Me._lblArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._lblArticolo.ForeColor = System.Drawing.Color.Black
        Me._lblArticolo.Location = New System.Drawing.Point(176, 44)
        Me._lblArticolo.Name = "_lblArticolo"
        Me._lblArticolo.Size = New System.Drawing.Size(328, 40)
        Me._lblArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblPrezzo
        '
        Me._lblPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._lblPrezzo.ForeColor = System.Drawing.Color.White
        Me._lblPrezzo.Location = New System.Drawing.Point(8, 96)
        Me._lblPrezzo.Name = "_lblPrezzo"
        Me._lblPrezzo.Size = New System.Drawing.Size(110, 32)
        Me._lblPrezzo.Text = "Prezzo"
        '
        '_txtPrezzo
        '
        Me._txtPrezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me._txtPrezzo.Location = New System.Drawing.Point(124, 92)
        Me._txtPrezzo.Name = "_txtPrezzo"
        Me._txtPrezzo.Size = New System.Drawing.Size(180, 32)
        Me._txtPrezzo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_lblQuantita
        '
        Me._lblQuantita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._lblQuantita.ForeColor = System.Drawing.Color.White
        Me._lblQuantita.Location = New System.Drawing.Point(8, 136)
        Me._lblQuantita.Name = "_lblQuantita"
        Me._lblQuantita.Size = New System.Drawing.Size(110, 32)
        Me._lblQuantita.Text = "Quantità"
        '
        '_txtQuantita
        '
        Me._txtQuantita.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold)
        Me._txtQuantita.Location = New System.Drawing.Point(124, 132)
        Me._txtQuantita.Name = "_txtQuantita"
        Me._txtQuantita.Size = New System.Drawing.Size(180, 32)
        Me._txtQuantita.Text = "1"
        Me._txtQuantita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_tastierino
        '
        Me._tastierino.Location = New System.Drawing.Point(124, 176)
        Me._tastierino.Name = "_tastierino"
        Me._tastierino.Size = New System.Drawing.Size(280, 280)
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.WhiteSmoke
        Me._btnChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnChiudi.ForeColor = System.Drawing.Color.Black
        Me._btnChiudi.Location = New System.Drawing.Point(344, 470)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(160, 50)
        Me._btnChiudi.Text = "Chiudi"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        'A017_VenditaLibera
        '
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._btnArticolo)
        Me.Controls.Add(Me._lblArticolo)
        Me.Controls.Add(Me._lblPrezzo)
        Me.Controls.Add(Me._txtPrezzo)
        Me.Controls.Add(Me._lblQuantita)
        Me.Controls.Add(Me._txtQuantita)
        Me.Controls.Add(Me._tastierino)
        Me.Controls.Add(Me._btnChiudi)
        Me.Name = "A017_VenditaLibera"
        Me.Size = New System.Drawing.Size(512, 580)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _btnArticolo As System.Windows.Forms.Button
    Friend WithEvents _lblArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzo As System.Windows.Forms.Label
    Friend WithEvents _txtPrezzo As System.Windows.Forms.TextBox
    Friend WithEvents _lblQuantita As System.Windows.Forms.Label
    Friend WithEvents _txtQuantita As System.Windows.Forms.TextBox
    Friend WithEvents _tastierino As Retail.V005_CTRL_Keypad
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
End Class
