<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A209_New_OrdiniOnScontrino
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._dgv_Testate = New System.Windows.Forms.DataGridView()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me._bnToBill = New System.Windows.Forms.Button()
        Me._txt_totaleEuro = New System.Windows.Forms.TextBox()
        Me._lblTitolo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._txt_totaleRighe = New System.Windows.Forms.TextBox()
        CType(Me._dgv_Testate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_dgv_Testate
        '
        Me._dgv_Testate.AllowUserToAddRows = False
        Me._dgv_Testate.AllowUserToDeleteRows = False
        Me._dgv_Testate.AllowUserToResizeColumns = False
        Me._dgv_Testate.AllowUserToResizeRows = False
        Me._dgv_Testate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Testate.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgv_Testate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.Desktop
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Testate.DefaultCellStyle = DataGridViewCellStyle2
        Me._dgv_Testate.GridColor = System.Drawing.Color.White
        Me._dgv_Testate.Location = New System.Drawing.Point(12, 52)
        Me._dgv_Testate.MultiSelect = False
        Me._dgv_Testate.Name = "_dgv_Testate"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Testate.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me._dgv_Testate.RowTemplate.Height = 40
        Me._dgv_Testate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_Testate.Size = New System.Drawing.Size(617, 551)
        Me._dgv_Testate.TabIndex = 178
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.Blue
        Me._bnEsci.Location = New System.Drawing.Point(653, 523)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(148, 80)
        Me._bnEsci.TabIndex = 255
        Me._bnEsci.Text = "ESCI"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        '_bnToBill
        '
        Me._bnToBill.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bnToBill.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnToBill.ForeColor = System.Drawing.Color.Blue
        Me._bnToBill.Location = New System.Drawing.Point(653, 437)
        Me._bnToBill.Name = "_bnToBill"
        Me._bnToBill.Size = New System.Drawing.Size(148, 80)
        Me._bnToBill.TabIndex = 256
        Me._bnToBill.Text = "SPOSTA NEL CONTO"
        Me._bnToBill.UseVisualStyleBackColor = False
        '
        '_txt_totaleEuro
        '
        Me._txt_totaleEuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_totaleEuro.Location = New System.Drawing.Point(652, 63)
        Me._txt_totaleEuro.Name = "_txt_totaleEuro"
        Me._txt_totaleEuro.ReadOnly = True
        Me._txt_totaleEuro.Size = New System.Drawing.Size(148, 31)
        Me._txt_totaleEuro.TabIndex = 258
        Me._txt_totaleEuro.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_lblTitolo
        '
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(617, 38)
        Me._lblTitolo.TabIndex = 259
        Me._lblTitolo.Text = "ORDINI CLIENTI IN ATTESA DI EVASIONE"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(651, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 260
        Me.Label1.Text = "TOTALE ORDINE IN €"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(652, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 263
        Me.Label3.Text = "TOTALE RIGHE"
        '
        '_txt_totaleRighe
        '
        Me._txt_totaleRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txt_totaleRighe.Location = New System.Drawing.Point(652, 121)
        Me._txt_totaleRighe.Name = "_txt_totaleRighe"
        Me._txt_totaleRighe.ReadOnly = True
        Me._txt_totaleRighe.Size = New System.Drawing.Size(148, 31)
        Me._txt_totaleRighe.TabIndex = 262
        Me._txt_totaleRighe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A209_New_OrdiniOnScontrino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(820, 615)
        Me.Controls.Add(Me._dgv_Testate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._txt_totaleRighe)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._txt_totaleEuro)
        Me.Controls.Add(Me._bnToBill)
        Me.Controls.Add(Me._bnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A209_New_OrdiniOnScontrino"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgv_Testate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dgv_Testate As System.Windows.Forms.DataGridView
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _bnToBill As System.Windows.Forms.Button
    Friend WithEvents _txt_totaleEuro As System.Windows.Forms.TextBox
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _txt_totaleRighe As System.Windows.Forms.TextBox
End Class
