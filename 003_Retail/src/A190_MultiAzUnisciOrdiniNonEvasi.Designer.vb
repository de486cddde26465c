<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A190_MultiAzUnisciOrdiniNonEvasi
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._dgv_lista = New System.Windows.Forms.DataGridView
        Me._bnEsci = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me._bn_unisci = New System.Windows.Forms.Button
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_dgv_lista
        '
        Me._dgv_lista.AllowUserToAddRows = False
        Me._dgv_lista.AllowUserToDeleteRows = False
        Me._dgv_lista.AllowUserToResizeColumns = False
        Me._dgv_lista.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_lista.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_lista.Location = New System.Drawing.Point(12, 26)
        Me._dgv_lista.Name = "_dgv_lista"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_lista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgv_lista.Size = New System.Drawing.Size(704, 360)
        Me._dgv_lista.TabIndex = 177
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(589, 392)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(127, 25)
        Me._bnEsci.TabIndex = 178
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(488, 13)
        Me.Label6.TabIndex = 193
        Me.Label6.Text = "LISTA PRODOTTI INEVASI O EVASI PARZIALMENTE PRECEDENTI ALL'ORDINE SELEZIONATO"
        '
        '_bn_unisci
        '
        Me._bn_unisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_unisci.ForeColor = System.Drawing.Color.White
        Me._bn_unisci.Location = New System.Drawing.Point(12, 391)
        Me._bn_unisci.Name = "_bn_unisci"
        Me._bn_unisci.Size = New System.Drawing.Size(127, 25)
        Me._bn_unisci.TabIndex = 194
        Me._bn_unisci.Text = "UNISCI"
        Me._bn_unisci.UseVisualStyleBackColor = False
        '
        'A190_MultiAzUnisciOrdiniNonEvasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(727, 428)
        Me.Controls.Add(Me._bn_unisci)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._dgv_lista)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A190_MultiAzUnisciOrdiniNonEvasi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Unisci Prodotti Ordini Inevasi "
        CType(Me._dgv_lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dgv_lista As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _bn_unisci As System.Windows.Forms.Button
End Class
