<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A194_New_Ordini_Bugs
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._dgv_righe = New System.Windows.Forms.DataGridView()
        Me._bn_stampa = New System.Windows.Forms.Button()
        Me._bn_Apri_anagrafica = New System.Windows.Forms.Button()
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(800, 454)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(91, 45)
        Me._bnEsci.TabIndex = 65
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToResizeColumns = False
        Me._dgv_righe.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._dgv_righe.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_righe.BackgroundColor = System.Drawing.Color.Gainsboro
        Me._dgv_righe.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle7
        Me._dgv_righe.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_righe.Location = New System.Drawing.Point(12, 12)
        Me._dgv_righe.Name = "_dgv_righe"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me._dgv_righe.RowHeadersVisible = False
        Me._dgv_righe.RowTemplate.Height = 35
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_righe.ShowEditingIcon = False
        Me._dgv_righe.Size = New System.Drawing.Size(782, 487)
        Me._dgv_righe.TabIndex = 246
        '
        '_bn_stampa
        '
        Me._bn_stampa.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampa.ForeColor = System.Drawing.Color.White
        Me._bn_stampa.Location = New System.Drawing.Point(800, 12)
        Me._bn_stampa.Name = "_bn_stampa"
        Me._bn_stampa.Size = New System.Drawing.Size(91, 45)
        Me._bn_stampa.TabIndex = 247
        Me._bn_stampa.Text = "STAMPA"
        Me._bn_stampa.UseVisualStyleBackColor = False
        '
        '_bn_Apri_anagrafica
        '
        Me._bn_Apri_anagrafica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Apri_anagrafica.ForeColor = System.Drawing.Color.White
        Me._bn_Apri_anagrafica.Location = New System.Drawing.Point(800, 107)
        Me._bn_Apri_anagrafica.Name = "_bn_Apri_anagrafica"
        Me._bn_Apri_anagrafica.Size = New System.Drawing.Size(91, 45)
        Me._bn_Apri_anagrafica.TabIndex = 248
        Me._bn_Apri_anagrafica.Text = "ANAGRAFICA"
        Me._bn_Apri_anagrafica.UseVisualStyleBackColor = False
        Me._bn_Apri_anagrafica.Visible = False
        '
        'A194_New_Ordini_Bugs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(903, 511)
        Me.Controls.Add(Me._bn_Apri_anagrafica)
        Me.Controls.Add(Me._bn_stampa)
        Me.Controls.Add(Me._dgv_righe)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A194_New_Ordini_Bugs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents _bn_stampa As System.Windows.Forms.Button
    Friend WithEvents _bn_Apri_anagrafica As System.Windows.Forms.Button

End Class
