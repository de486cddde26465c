<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A211_AnaCausali
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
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
        Me._txtDenominazione = New System.Windows.Forms.TextBox
        Me._lblDenominazione = New System.Windows.Forms.Label
        Me._rbMagazzino = New System.Windows.Forms.RadioButton
        Me._rbCassetto = New System.Windows.Forms.RadioButton
        Me._chkIsDefault = New System.Windows.Forms.CheckBox
        Me._lbl = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me._bnEsci = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._bn_elimina = New System.Windows.Forms.Button
        Me.bn_ripulisci = New System.Windows.Forms.Button
        Me._dgv_Lista = New System.Windows.Forms.DataGridView
        Me.GroupBox1.SuspendLayout()
        CType(Me._dgv_Lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(12, 82)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(373, 26)
        Me._txtDenominazione.TabIndex = 1
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(9, 62)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 3
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_rbMagazzino
        '
        Me._rbMagazzino.AutoSize = True
        Me._rbMagazzino.ForeColor = System.Drawing.Color.White
        Me._rbMagazzino.Location = New System.Drawing.Point(286, 16)
        Me._rbMagazzino.Name = "_rbMagazzino"
        Me._rbMagazzino.Size = New System.Drawing.Size(172, 20)
        Me._rbMagazzino.TabIndex = 19
        Me._rbMagazzino.Text = "Per Gestione Magazzino"
        Me._rbMagazzino.UseVisualStyleBackColor = True
        '
        '_rbCassetto
        '
        Me._rbCassetto.AutoSize = True
        Me._rbCassetto.Checked = True
        Me._rbCassetto.ForeColor = System.Drawing.Color.White
        Me._rbCassetto.Location = New System.Drawing.Point(6, 16)
        Me._rbCassetto.Name = "_rbCassetto"
        Me._rbCassetto.Size = New System.Drawing.Size(160, 20)
        Me._rbCassetto.TabIndex = 20
        Me._rbCassetto.TabStop = True
        Me._rbCassetto.Text = "Per Gestione Cassetto"
        Me._rbCassetto.UseVisualStyleBackColor = True
        '
        '_chkIsDefault
        '
        Me._chkIsDefault.AutoSize = True
        Me._chkIsDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIsDefault.Location = New System.Drawing.Point(434, 90)
        Me._chkIsDefault.Name = "_chkIsDefault"
        Me._chkIsDefault.Size = New System.Drawing.Size(15, 14)
        Me._chkIsDefault.TabIndex = 21
        Me._chkIsDefault.UseVisualStyleBackColor = True
        '
        '_lbl
        '
        Me._lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl.ForeColor = System.Drawing.Color.White
        Me._lbl.Location = New System.Drawing.Point(422, 61)
        Me._lbl.Name = "_lbl"
        Me._lbl.Size = New System.Drawing.Size(45, 20)
        Me._lbl.TabIndex = 22
        Me._lbl.Text = "Default"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._rbCassetto)
        Me.GroupBox1.Controls.Add(Me._rbMagazzino)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(12, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(476, 45)
        Me.GroupBox1.TabIndex = 257
        Me.GroupBox1.TabStop = False
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(390, 219)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(104, 39)
        Me._bnEsci.TabIndex = 260
        Me._bnEsci.Text = "Esci"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 219)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(104, 39)
        Me._bnInserisce.TabIndex = 259
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_bn_elimina
        '
        Me._bn_elimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_elimina.Enabled = False
        Me._bn_elimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._bn_elimina.ForeColor = System.Drawing.Color.White
        Me._bn_elimina.Location = New System.Drawing.Point(122, 219)
        Me._bn_elimina.Name = "_bn_elimina"
        Me._bn_elimina.Size = New System.Drawing.Size(104, 39)
        Me._bn_elimina.TabIndex = 261
        Me._bn_elimina.Text = "Elimina"
        Me._bn_elimina.UseVisualStyleBackColor = False
        '
        'bn_ripulisci
        '
        Me.bn_ripulisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.bn_ripulisci.Enabled = False
        Me.bn_ripulisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.bn_ripulisci.ForeColor = System.Drawing.Color.White
        Me.bn_ripulisci.Location = New System.Drawing.Point(280, 219)
        Me.bn_ripulisci.Name = "bn_ripulisci"
        Me.bn_ripulisci.Size = New System.Drawing.Size(104, 39)
        Me.bn_ripulisci.TabIndex = 262
        Me.bn_ripulisci.Text = "Ripulisci"
        Me.bn_ripulisci.UseVisualStyleBackColor = False
        '
        '_dgv_Lista
        '
        Me._dgv_Lista.AllowUserToAddRows = False
        Me._dgv_Lista.AllowUserToDeleteRows = False
        Me._dgv_Lista.AllowUserToResizeColumns = False
        Me._dgv_Lista.AllowUserToResizeRows = False
        Me._dgv_Lista.BackgroundColor = System.Drawing.Color.White
        Me._dgv_Lista.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._dgv_Lista.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Lista.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_Lista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Lista.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_Lista.GridColor = System.Drawing.Color.SteelBlue
        Me._dgv_Lista.Location = New System.Drawing.Point(12, 110)
        Me._dgv_Lista.MultiSelect = False
        Me._dgv_Lista.Name = "_dgv_Lista"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Lista.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_Lista.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_Lista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_Lista.Size = New System.Drawing.Size(372, 86)
        Me._dgv_Lista.TabIndex = 263
        Me._dgv_Lista.Visible = False
        '
        'A211_AnaCausali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(500, 262)
        Me.Controls.Add(Me._dgv_Lista)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bn_elimina)
        Me.Controls.Add(Me.bn_ripulisci)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me._lbl)
        Me.Controls.Add(Me._chkIsDefault)
        Me.Controls.Add(Me._lblDenominazione)
        Me.Controls.Add(Me._txtDenominazione)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me._dgv_Lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _rbMagazzino As System.Windows.Forms.RadioButton
    Friend WithEvents _rbCassetto As System.Windows.Forms.RadioButton
    Friend WithEvents _chkIsDefault As System.Windows.Forms.CheckBox
    Friend WithEvents _lbl As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _bn_elimina As System.Windows.Forms.Button
    Friend WithEvents bn_ripulisci As System.Windows.Forms.Button
    Friend WithEvents _dgv_Lista As System.Windows.Forms.DataGridView
End Class
