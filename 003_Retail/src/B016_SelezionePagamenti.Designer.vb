<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B016_SelezionePagamenti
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
        Me._panPagamenti = New System.Windows.Forms.FlowLayoutPanel()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '_panPagamenti
        '
        Me._panPagamenti.Location = New System.Drawing.Point(6, 6)
        Me._panPagamenti.Size = New System.Drawing.Size(408, 312)
        Me._panPagamenti.AutoScroll = True
        Me._panPagamenti.Name = "_panPagamenti"
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.Location = New System.Drawing.Point(234, 324)
        Me._btnAnnulla.Size = New System.Drawing.Size(180, 50)
        Me._btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnAnnulla.Text = "Annulla"
        Me._btnAnnulla.Name = "_btnAnnulla"
        '
        'B016_SelezionePagamenti
        '
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(420, 380)
        Me.Controls.Add(Me._panPagamenti)
        Me.Controls.Add(Me._btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B016_SelezionePagamenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selezione pagamento"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _panPagamenti As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
End Class
