<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A064_Comuni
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._txtPrefisso = New System.Windows.Forms.TextBox
        Me._txtProvincia = New System.Windows.Forms.TextBox
        Me._txtCAP = New System.Windows.Forms.TextBox
        Me._txtDescrizione = New System.Windows.Forms.TextBox
        Me._txtCodice = New System.Windows.Forms.TextBox
        Me._lblCodice = New System.Windows.Forms.Label
        Me._lblPrefisso = New System.Windows.Forms.Label
        Me._lblProvincia = New System.Windows.Forms.Label
        Me._lblCAP = New System.Windows.Forms.Label
        Me._lblDescrizione = New System.Windows.Forms.Label
        Me._bnEsci = New System.Windows.Forms.Button
        Me._bnInserisce = New System.Windows.Forms.Button
        Me._dgv_Lista = New System.Windows.Forms.DataGridView
        Me._bn_elimina = New System.Windows.Forms.Button
        Me.bn_ripulisci = New System.Windows.Forms.Button
        CType(Me._dgv_Lista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtPrefisso
        '
        Me._txtPrefisso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrefisso.Location = New System.Drawing.Point(378, 23)
        Me._txtPrefisso.Name = "_txtPrefisso"
        Me._txtPrefisso.Size = New System.Drawing.Size(57, 26)
        Me._txtPrefisso.TabIndex = 23
        '
        '_txtProvincia
        '
        Me._txtProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtProvincia.Location = New System.Drawing.Point(319, 23)
        Me._txtProvincia.Name = "_txtProvincia"
        Me._txtProvincia.Size = New System.Drawing.Size(57, 26)
        Me._txtProvincia.TabIndex = 21
        '
        '_txtCAP
        '
        Me._txtCAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCAP.Location = New System.Drawing.Point(260, 23)
        Me._txtCAP.Name = "_txtCAP"
        Me._txtCAP.Size = New System.Drawing.Size(57, 26)
        Me._txtCAP.TabIndex = 19
        '
        '_txtDescrizione
        '
        Me._txtDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDescrizione.Location = New System.Drawing.Point(12, 23)
        Me._txtDescrizione.Name = "_txtDescrizione"
        Me._txtDescrizione.Size = New System.Drawing.Size(246, 26)
        Me._txtDescrizione.TabIndex = 17
        '
        '_txtCodice
        '
        Me._txtCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtCodice.Location = New System.Drawing.Point(437, 23)
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.Size = New System.Drawing.Size(57, 26)
        Me._txtCodice.TabIndex = 15
        '
        '_lblCodice
        '
        Me._lblCodice.AutoSize = True
        Me._lblCodice.Location = New System.Drawing.Point(434, 9)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(65, 13)
        Me._lblCodice.TabIndex = 14
        Me._lblCodice.Text = "Cod.Catasto"
        '
        '_lblPrefisso
        '
        Me._lblPrefisso.AutoSize = True
        Me._lblPrefisso.Location = New System.Drawing.Point(373, 7)
        Me._lblPrefisso.Name = "_lblPrefisso"
        Me._lblPrefisso.Size = New System.Drawing.Size(44, 13)
        Me._lblPrefisso.TabIndex = 22
        Me._lblPrefisso.Text = "Prefisso"
        '
        '_lblProvincia
        '
        Me._lblProvincia.AutoSize = True
        Me._lblProvincia.Location = New System.Drawing.Point(316, 7)
        Me._lblProvincia.Name = "_lblProvincia"
        Me._lblProvincia.Size = New System.Drawing.Size(51, 13)
        Me._lblProvincia.TabIndex = 20
        Me._lblProvincia.Text = "Provincia"
        '
        '_lblCAP
        '
        Me._lblCAP.AutoSize = True
        Me._lblCAP.Location = New System.Drawing.Point(259, 7)
        Me._lblCAP.Name = "_lblCAP"
        Me._lblCAP.Size = New System.Drawing.Size(28, 13)
        Me._lblCAP.TabIndex = 18
        Me._lblCAP.Text = "CAP"
        '
        '_lblDescrizione
        '
        Me._lblDescrizione.AutoSize = True
        Me._lblDescrizione.Location = New System.Drawing.Point(9, 7)
        Me._lblDescrizione.Name = "_lblDescrizione"
        Me._lblDescrizione.Size = New System.Drawing.Size(62, 13)
        Me._lblDescrizione.TabIndex = 16
        Me._lblDescrizione.Text = "Descrizione"
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(390, 83)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(104, 39)
        Me._bnEsci.TabIndex = 25
        Me._bnEsci.Text = "Esci"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.Enabled = False
        Me._bnInserisce.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(12, 83)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(104, 39)
        Me._bnInserisce.TabIndex = 24
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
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
        Me._dgv_Lista.Location = New System.Drawing.Point(12, 49)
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
        Me._dgv_Lista.Size = New System.Drawing.Size(372, 46)
        Me._dgv_Lista.TabIndex = 253
        Me._dgv_Lista.Visible = False
        '
        '_bn_elimina
        '
        Me._bn_elimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_elimina.Enabled = False
        Me._bn_elimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._bn_elimina.ForeColor = System.Drawing.Color.White
        Me._bn_elimina.Location = New System.Drawing.Point(122, 83)
        Me._bn_elimina.Name = "_bn_elimina"
        Me._bn_elimina.Size = New System.Drawing.Size(104, 39)
        Me._bn_elimina.TabIndex = 254
        Me._bn_elimina.Text = "Elimina"
        Me._bn_elimina.UseVisualStyleBackColor = False
        '
        'bn_ripulisci
        '
        Me.bn_ripulisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.bn_ripulisci.Enabled = False
        Me.bn_ripulisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.bn_ripulisci.ForeColor = System.Drawing.Color.White
        Me.bn_ripulisci.Location = New System.Drawing.Point(280, 83)
        Me.bn_ripulisci.Name = "bn_ripulisci"
        Me.bn_ripulisci.Size = New System.Drawing.Size(104, 39)
        Me.bn_ripulisci.TabIndex = 255
        Me.bn_ripulisci.Text = "Ripulisci"
        Me.bn_ripulisci.UseVisualStyleBackColor = False
        '
        'A064_Comuni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(503, 131)
        Me.Controls.Add(Me._dgv_Lista)
        Me.Controls.Add(Me._txtPrefisso)
        Me.Controls.Add(Me._txtProvincia)
        Me.Controls.Add(Me._txtCAP)
        Me.Controls.Add(Me._txtDescrizione)
        Me.Controls.Add(Me._txtCodice)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._lblPrefisso)
        Me.Controls.Add(Me._lblProvincia)
        Me.Controls.Add(Me._lblCAP)
        Me.Controls.Add(Me._lblDescrizione)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._bn_elimina)
        Me.Controls.Add(Me.bn_ripulisci)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A064_Comuni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_Lista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtPrefisso As System.Windows.Forms.TextBox
    Friend WithEvents _txtProvincia As System.Windows.Forms.TextBox
    Friend WithEvents _txtCAP As System.Windows.Forms.TextBox
    Friend WithEvents _txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _lblPrefisso As System.Windows.Forms.Label
    Friend WithEvents _lblProvincia As System.Windows.Forms.Label
    Friend WithEvents _lblCAP As System.Windows.Forms.Label
    Friend WithEvents _lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _dgv_Lista As System.Windows.Forms.DataGridView
    Friend WithEvents _bn_elimina As System.Windows.Forms.Button
    Friend WithEvents bn_ripulisci As System.Windows.Forms.Button
End Class
