<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A204_LottiScadenze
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me._dtp_dallaData = New System.Windows.Forms.DateTimePicker()
        Me._dtp_allaData = New System.Windows.Forms.DateTimePicker()
        Me._bn_Esci = New System.Windows.Forms.Button()
        Me._bn_stampa_Elenco = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._dgw_elenco = New System.Windows.Forms.DataGridView()
        CType(Me._dgw_elenco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(610, 10)
        Me.GroupBox1.TabIndex = 292
        Me.GroupBox1.TabStop = False
        '
        '_dtp_dallaData
        '
        Me._dtp_dallaData.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dallaData.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_dallaData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_dallaData.Location = New System.Drawing.Point(12, 28)
        Me._dtp_dallaData.Name = "_dtp_dallaData"
        Me._dtp_dallaData.Size = New System.Drawing.Size(168, 31)
        Me._dtp_dallaData.TabIndex = 297
        Me._dtp_dallaData.Value = New Date(2015, 10, 22, 0, 0, 0, 0)
        '
        '_dtp_allaData
        '
        Me._dtp_allaData.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_allaData.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_allaData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_allaData.Location = New System.Drawing.Point(454, 28)
        Me._dtp_allaData.Name = "_dtp_allaData"
        Me._dtp_allaData.Size = New System.Drawing.Size(168, 31)
        Me._dtp_allaData.TabIndex = 298
        Me._dtp_allaData.Value = New Date(2015, 10, 22, 0, 0, 0, 0)
        '
        '_bn_Esci
        '
        Me._bn_Esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Esci.ForeColor = System.Drawing.Color.White
        Me._bn_Esci.Location = New System.Drawing.Point(628, 553)
        Me._bn_Esci.Name = "_bn_Esci"
        Me._bn_Esci.Size = New System.Drawing.Size(78, 62)
        Me._bn_Esci.TabIndex = 299
        Me._bn_Esci.Text = "ESCI"
        Me._bn_Esci.UseVisualStyleBackColor = False
        '
        '_bn_stampa_Elenco
        '
        Me._bn_stampa_Elenco.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_stampa_Elenco.ForeColor = System.Drawing.Color.White
        Me._bn_stampa_Elenco.Location = New System.Drawing.Point(628, 485)
        Me._bn_stampa_Elenco.Name = "_bn_stampa_Elenco"
        Me._bn_stampa_Elenco.Size = New System.Drawing.Size(78, 62)
        Me._bn_stampa_Elenco.TabIndex = 300
        Me._bn_stampa_Elenco.Text = "STAMPA"
        Me._bn_stampa_Elenco.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 13)
        Me.Label2.TabIndex = 301
        Me.Label2.Text = "Elenco Lotti e Scadenze"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 302
        Me.Label1.Text = "Dalla Data"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(451, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 303
        Me.Label3.Text = "Alla Data"
        '
        '_dgw_elenco
        '
        Me._dgw_elenco.AllowUserToAddRows = False
        Me._dgw_elenco.AllowUserToDeleteRows = False
        Me._dgw_elenco.AllowUserToResizeColumns = False
        Me._dgw_elenco.AllowUserToResizeRows = False
        Me._dgw_elenco.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgw_elenco.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgw_elenco.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me._dgw_elenco.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgw_elenco.DefaultCellStyle = DataGridViewCellStyle3
        Me._dgw_elenco.GridColor = System.Drawing.Color.DarkGray
        Me._dgw_elenco.Location = New System.Drawing.Point(12, 101)
        Me._dgw_elenco.MultiSelect = False
        Me._dgw_elenco.Name = "_dgw_elenco"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgw_elenco.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgw_elenco.RowHeadersVisible = False
        Me._dgw_elenco.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me._dgw_elenco.Size = New System.Drawing.Size(610, 514)
        Me._dgw_elenco.TabIndex = 304
        '
        'A204_LottiScadenze
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(714, 626)
        Me.Controls.Add(Me._dgw_elenco)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._bn_stampa_Elenco)
        Me.Controls.Add(Me._bn_Esci)
        Me.Controls.Add(Me._dtp_allaData)
        Me.Controls.Add(Me._dtp_dallaData)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A204_LottiScadenze"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgw_elenco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _dtp_dallaData As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_allaData As System.Windows.Forms.DateTimePicker
    Friend WithEvents _bn_Esci As System.Windows.Forms.Button
    Friend WithEvents _bn_stampa_Elenco As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _dgw_elenco As System.Windows.Forms.DataGridView
End Class
