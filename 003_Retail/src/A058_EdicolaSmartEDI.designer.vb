<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A058_EdicolaSmartEDI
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A058_EdicolaSmartEDI))
        Me._btnChiudi = New System.Windows.Forms.Button
        Me._bn_import = New System.Windows.Forms.Button
        Me._lblInfo = New System.Windows.Forms.Label
        Me._pct_ok_Stat_Ven = New System.Windows.Forms.PictureBox
        Me._bn_export = New System.Windows.Forms.Button
        Me._pct_ok_Stat_Bol = New System.Windows.Forms.PictureBox
        CType(Me._pct_ok_Stat_Ven, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._pct_ok_Stat_Bol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_btnChiudi
        '
        Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnChiudi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
        Me._btnChiudi.Location = New System.Drawing.Point(301, 44)
        Me._btnChiudi.Name = "_btnChiudi"
        Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
        Me._btnChiudi.TabIndex = 12
        Me._btnChiudi.Text = "CHIUDI"
        Me._btnChiudi.UseVisualStyleBackColor = False
        '
        '_bn_import
        '
        Me._bn_import.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bn_import.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bn_import.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_import.ForeColor = System.Drawing.Color.Blue
        Me._bn_import.Location = New System.Drawing.Point(12, 12)
        Me._bn_import.Name = "_bn_import"
        Me._bn_import.Size = New System.Drawing.Size(180, 72)
        Me._bn_import.TabIndex = 13
        Me._bn_import.Text = "IMPORTA BOLLA"
        Me._bn_import.UseVisualStyleBackColor = False
        '
        '_lblInfo
        '
        Me._lblInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblInfo.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblInfo.ForeColor = System.Drawing.Color.Black
        Me._lblInfo.Location = New System.Drawing.Point(12, 97)
        Me._lblInfo.Name = "_lblInfo"
        Me._lblInfo.Size = New System.Drawing.Size(650, 48)
        Me._lblInfo.TabIndex = 15
        Me._lblInfo.Text = "PRONTO PER IL COLLEGAMENTO CON SMARTEDI"
        Me._lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_pct_ok_Stat_Ven
        '
        Me._pct_ok_Stat_Ven.BackColor = System.Drawing.Color.LightSteelBlue
        Me._pct_ok_Stat_Ven.Image = CType(resources.GetObject("_pct_ok_Stat_Ven.Image"), System.Drawing.Image)
        Me._pct_ok_Stat_Ven.Location = New System.Drawing.Point(631, 56)
        Me._pct_ok_Stat_Ven.Name = "_pct_ok_Stat_Ven"
        Me._pct_ok_Stat_Ven.Size = New System.Drawing.Size(27, 22)
        Me._pct_ok_Stat_Ven.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_Stat_Ven.TabIndex = 122
        Me._pct_ok_Stat_Ven.TabStop = False
        Me._pct_ok_Stat_Ven.Visible = False
        '
        '_bn_export
        '
        Me._bn_export.BackColor = System.Drawing.Color.LightSteelBlue
        Me._bn_export.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._bn_export.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bn_export.ForeColor = System.Drawing.Color.Blue
        Me._bn_export.Location = New System.Drawing.Point(483, 12)
        Me._bn_export.Name = "_bn_export"
        Me._bn_export.Size = New System.Drawing.Size(180, 72)
        Me._bn_export.TabIndex = 124
        Me._bn_export.Text = "ESPORTA VENDITE"
        Me._bn_export.UseVisualStyleBackColor = False
        '
        '_pct_ok_Stat_Bol
        '
        Me._pct_ok_Stat_Bol.BackColor = System.Drawing.Color.LightSteelBlue
        Me._pct_ok_Stat_Bol.Image = CType(resources.GetObject("_pct_ok_Stat_Bol.Image"), System.Drawing.Image)
        Me._pct_ok_Stat_Bol.Location = New System.Drawing.Point(159, 56)
        Me._pct_ok_Stat_Bol.Name = "_pct_ok_Stat_Bol"
        Me._pct_ok_Stat_Bol.Size = New System.Drawing.Size(27, 22)
        Me._pct_ok_Stat_Bol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._pct_ok_Stat_Bol.TabIndex = 125
        Me._pct_ok_Stat_Bol.TabStop = False
        Me._pct_ok_Stat_Bol.Visible = False
        '
        'A058_EdicolaSmartEDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(674, 156)
        Me.Controls.Add(Me._pct_ok_Stat_Bol)
        Me.Controls.Add(Me._pct_ok_Stat_Ven)
        Me.Controls.Add(Me._bn_export)
        Me.Controls.Add(Me._lblInfo)
        Me.Controls.Add(Me._bn_import)
        Me.Controls.Add(Me._btnChiudi)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = NOMEFORM
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._pct_ok_Stat_Ven, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._pct_ok_Stat_Bol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btnChiudi As System.Windows.Forms.Button
    Friend WithEvents _bn_import As System.Windows.Forms.Button
    Friend WithEvents _lblInfo As System.Windows.Forms.Label
    Friend WithEvents _pct_ok_Stat_Ven As System.Windows.Forms.PictureBox
    Friend WithEvents _bn_export As System.Windows.Forms.Button
    Friend WithEvents _pct_ok_Stat_Bol As System.Windows.Forms.PictureBox
End Class
