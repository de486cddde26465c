<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B010_SelezioneConto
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
        Me._panConti = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnPreconto = New System.Windows.Forms.Button()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '_panConti
        '
        Me._panConti.Location = New System.Drawing.Point(6, 6)
        Me._panConti.Size = New System.Drawing.Size(548, 352)
        Me._panConti.AutoScroll = True
        Me._panConti.Name = "_panConti"
        '
        '_btnPreconto
        '
        Me._btnPreconto.Location = New System.Drawing.Point(6, 364)
        Me._btnPreconto.Size = New System.Drawing.Size(180, 50)
        Me._btnPreconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnPreconto.Text = "Stampa preconto"
        Me._btnPreconto.Name = "_btnPreconto"
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.Location = New System.Drawing.Point(374, 364)
        Me._btnAnnulla.Size = New System.Drawing.Size(180, 50)
        Me._btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnAnnulla.Text = "Annulla"
        Me._btnAnnulla.Name = "_btnAnnulla"
        '
        'B010_SelezioneConto
        '
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.Controls.Add(Me._panConti)
        Me.Controls.Add(Me._btnPreconto)
        Me.Controls.Add(Me._btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B010_SelezioneConto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selezione conto"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _panConti As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _btnPreconto As System.Windows.Forms.Button
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
End Class
