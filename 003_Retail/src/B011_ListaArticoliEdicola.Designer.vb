<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B011_ListaArticoliEdicola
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
        Me._txtFiltro = New System.Windows.Forms.TextBox()
        Me._btnCerca = New System.Windows.Forms.Button()
        Me._lstArticoli = New System.Windows.Forms.ListBox()
        Me._btnConferma = New System.Windows.Forms.Button()
        Me._btnAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '_txtFiltro
        '
        Me._txtFiltro.Location = New System.Drawing.Point(6, 6)
        Me._txtFiltro.Size = New System.Drawing.Size(470, 26)
        Me._txtFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._txtFiltro.Name = "_txtFiltro"
        '
        '_btnCerca
        '
        Me._btnCerca.Location = New System.Drawing.Point(482, 4)
        Me._btnCerca.Size = New System.Drawing.Size(112, 30)
        Me._btnCerca.Text = "Cerca"
        Me._btnCerca.Name = "_btnCerca"
        '
        '_lstArticoli
        '
        Me._lstArticoli.Location = New System.Drawing.Point(6, 40)
        Me._lstArticoli.Size = New System.Drawing.Size(588, 330)
        Me._lstArticoli.Font = New System.Drawing.Font("DejaVu Sans Mono", 10.0!)
        Me._lstArticoli.Name = "_lstArticoli"
        '
        '_btnConferma
        '
        Me._btnConferma.Location = New System.Drawing.Point(234, 380)
        Me._btnConferma.Size = New System.Drawing.Size(176, 50)
        Me._btnConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnConferma.Text = "Conferma"
        Me._btnConferma.Name = "_btnConferma"
        '
        '_btnAnnulla
        '
        Me._btnAnnulla.Location = New System.Drawing.Point(418, 380)
        Me._btnAnnulla.Size = New System.Drawing.Size(176, 50)
        Me._btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me._btnAnnulla.Text = "Annulla"
        Me._btnAnnulla.Name = "_btnAnnulla"
        '
        'B011_ListaArticoliEdicola
        '
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(600, 440)
        Me.Controls.Add(Me._txtFiltro)
        Me.Controls.Add(Me._btnCerca)
        Me.Controls.Add(Me._lstArticoli)
        Me.Controls.Add(Me._btnConferma)
        Me.Controls.Add(Me._btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B011_ListaArticoliEdicola"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Articoli edicola"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents _btnCerca As System.Windows.Forms.Button
    Friend WithEvents _lstArticoli As System.Windows.Forms.ListBox
    Friend WithEvents _btnConferma As System.Windows.Forms.Button
    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
End Class
