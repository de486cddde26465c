<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A035_StampaEtichette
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
        Me._lblAnteprima = New System.Windows.Forms.Label()
        Me._lblCopie = New System.Windows.Forms.Label()
        Me._nudCopie = New System.Windows.Forms.NumericUpDown()
        Me._btnStampa = New System.Windows.Forms.Button()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '_lblAnteprima
        '
        Me._lblAnteprima.Location = New System.Drawing.Point(6, 6)
        Me._lblAnteprima.Size = New System.Drawing.Size(428, 120)
        Me._lblAnteprima.BackColor = System.Drawing.Color.White
        Me._lblAnteprima.ForeColor = System.Drawing.Color.Black
        Me._lblAnteprima.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._lblAnteprima.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblAnteprima.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblAnteprima.Name = "_lblAnteprima"
        '
        '_lblCopie
        '
        Me._lblCopie.Location = New System.Drawing.Point(6, 142)
        Me._lblCopie.Size = New System.Drawing.Size(120, 26)
        Me._lblCopie.Text = "Copie"
        Me._lblCopie.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._lblCopie.Name = "_lblCopie"
        '
        '_nudCopie
        '
        Me._nudCopie.Location = New System.Drawing.Point(130, 140)
        Me._nudCopie.Size = New System.Drawing.Size(100, 26)
        Me._nudCopie.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._nudCopie.Minimum = 1
        Me._nudCopie.Maximum = 999
        Me._nudCopie.Value = 1
        Me._nudCopie.Name = "_nudCopie"
        '
        '_btnStampa
        '
        Me._btnStampa.Location = New System.Drawing.Point(70, 200)
        Me._btnStampa.Size = New System.Drawing.Size(176, 50)
        Me._btnStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnStampa.Text = "Stampa"
        Me._btnStampa.Name = "_btnStampa"
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.Location = New System.Drawing.Point(258, 200)
        Me._btnAnnulla.Size = New System.Drawing.Size(176, 50)
        Me._btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnAnnulla.Text = "Annulla"
        Me._btnAnnulla.Name = "_btnAnnulla"
        '
        'A035_StampaEtichette
        '
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(440, 260)
        Me.Controls.Add(Me._lblAnteprima)
        Me.Controls.Add(Me._lblCopie)
        Me.Controls.Add(Me._nudCopie)
        Me.Controls.Add(Me._btnStampa)
        Me.Controls.Add(Me._btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A035_StampaEtichette"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa etichette"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _lblAnteprima As System.Windows.Forms.Label
    Friend WithEvents _lblCopie As System.Windows.Forms.Label
    Friend WithEvents _nudCopie As System.Windows.Forms.NumericUpDown
    Friend WithEvents _btnStampa As System.Windows.Forms.Button
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
End Class
