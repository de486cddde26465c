<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A189_MultiAzAccorpaOrdiniEsterni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me._bn_esci = New System.Windows.Forms.Button
        Me._bn_Accorpa = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4})
        Me.ListView1.Location = New System.Drawing.Point(12, 12)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(107, 243)
        Me.ListView1.TabIndex = 197
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Accorpa Ordine N°"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "CODORDINE"
        Me.ColumnHeader4.Width = 0
        '
        '_bn_esci
        '
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(125, 218)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(89, 37)
        Me._bn_esci.TabIndex = 198
        Me._bn_esci.Text = "ESCI"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_bn_Accorpa
        '
        Me._bn_Accorpa.ForeColor = System.Drawing.Color.White
        Me._bn_Accorpa.Location = New System.Drawing.Point(125, 12)
        Me._bn_Accorpa.Name = "_bn_Accorpa"
        Me._bn_Accorpa.Size = New System.Drawing.Size(89, 37)
        Me._bn_Accorpa.TabIndex = 199
        Me._bn_Accorpa.Text = "ACCORPA"
        Me._bn_Accorpa.UseVisualStyleBackColor = False
        '
        'A189_MultiAzAccorpaOrdiniEsterni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(223, 267)
        Me.Controls.Add(Me._bn_Accorpa)
        Me.Controls.Add(Me._bn_esci)
        Me.Controls.Add(Me.ListView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A189_MultiAzAccorpaOrdiniEsterni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Accorpa Ordini Ricevuti"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _bn_esci As System.Windows.Forms.Button
    Friend WithEvents _bn_Accorpa As System.Windows.Forms.Button
End Class
