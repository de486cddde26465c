<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class B012_SelezioneTurno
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._gridTurni = New System.Windows.Forms.DataGrid
        Me._bnAnnulla = New System.Windows.Forms.Button
        CType(Me._gridTurni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_gridTurni
        '
        Me._gridTurni.CaptionVisible = False
        Me._gridTurni.DataMember = ""
        Me._gridTurni.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._gridTurni.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me._gridTurni.Location = New System.Drawing.Point(12, 13)
        Me._gridTurni.Name = "_gridTurni"
        Me._gridTurni.ReadOnly = True
        Me._gridTurni.Size = New System.Drawing.Size(370, 220)
        Me._gridTurni.TabIndex = 50
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(310, 255)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 52
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        'B012_SelezioneTurno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(394, 299)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._gridTurni)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "B012_SelezioneTurno"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._gridTurni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _gridTurni As System.Windows.Forms.DataGrid
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
End Class
