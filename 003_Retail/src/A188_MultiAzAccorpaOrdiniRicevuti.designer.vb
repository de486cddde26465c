<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A188_MultiAzAccorpaOrdiniRicevuti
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

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._cmb_ListaAziende = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me._bnAccorpa = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '_cmb_ListaAziende
        '
        Me._cmb_ListaAziende.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmb_ListaAziende.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmb_ListaAziende.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmb_ListaAziende.Location = New System.Drawing.Point(12, 20)
        Me._cmb_ListaAziende.Name = "_cmb_ListaAziende"
        Me._cmb_ListaAziende.Size = New System.Drawing.Size(281, 21)
        Me._cmb_ListaAziende.TabIndex = 87
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(9, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 195
        Me.Label7.Text = "Azienda"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.Location = New System.Drawing.Point(12, 47)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(281, 193)
        Me.ListView1.TabIndex = 196
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Accorpa Ordine"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Data Creazione"
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Data Spedizione"
        Me.ColumnHeader3.Width = 80
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "CODORDINE"
        Me.ColumnHeader4.Width = 0
        '
        '_bnAccorpa
        '
        Me._bnAccorpa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAccorpa.ForeColor = System.Drawing.Color.White
        Me._bnAccorpa.Location = New System.Drawing.Point(215, 246)
        Me._bnAccorpa.Name = "_bnAccorpa"
        Me._bnAccorpa.Size = New System.Drawing.Size(78, 34)
        Me._bnAccorpa.TabIndex = 197
        Me._bnAccorpa.Text = "Accorpa"
        Me._bnAccorpa.UseVisualStyleBackColor = False
        '
        'A188_MultiAzAccorpaOrdiniRicevuti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(300, 292)
        Me.Controls.Add(Me._bnAccorpa)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me._cmb_ListaAziende)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A188_MultiAzAccorpaOrdiniRicevuti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "A188_MultiAzAccorpaOrdiniRicevuti"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _cmb_ListaAziende As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _bnAccorpa As System.Windows.Forms.Button
End Class
