<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A214_AdE_Corrispettivi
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._dtp_DataDocALLA = New System.Windows.Forms.DateTimePicker()
        Me._dtp_DataDocDALLA = New System.Windows.Forms.DateTimePicker()
        Me._bnEsci = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._bnGeneraXML = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me._cmbListaEsercenti = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._dgv_righe = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me._bnAnteprima = New System.Windows.Forms.Button()
        Me.FE_pathDocumento = New Retail.textBoxCustomPlus(Me.components)
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_dtp_DataDocALLA
        '
        Me._dtp_DataDocALLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._dtp_DataDocALLA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDocALLA.Location = New System.Drawing.Point(277, 86)
        Me._dtp_DataDocALLA.Name = "_dtp_DataDocALLA"
        Me._dtp_DataDocALLA.Size = New System.Drawing.Size(235, 31)
        Me._dtp_DataDocALLA.TabIndex = 12
        '
        '_dtp_DataDocDALLA
        '
        Me._dtp_DataDocDALLA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!)
        Me._dtp_DataDocDALLA.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me._dtp_DataDocDALLA.Location = New System.Drawing.Point(11, 86)
        Me._dtp_DataDocDALLA.Name = "_dtp_DataDocDALLA"
        Me._dtp_DataDocDALLA.Size = New System.Drawing.Size(235, 31)
        Me._dtp_DataDocDALLA.TabIndex = 12
        '
        '_bnEsci
        '
        Me._bnEsci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEsci.ForeColor = System.Drawing.Color.White
        Me._bnEsci.Location = New System.Drawing.Point(386, 426)
        Me._bnEsci.Name = "_bnEsci"
        Me._bnEsci.Size = New System.Drawing.Size(126, 103)
        Me._bnEsci.TabIndex = 318
        Me._bnEsci.Text = "Esci"
        Me._bnEsci.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(11, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 18)
        Me.Label3.TabIndex = 321
        Me.Label3.Text = "Cartella Destinazione File Xml"
        '
        '_bnGeneraXML
        '
        Me._bnGeneraXML.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnGeneraXML.Enabled = False
        Me._bnGeneraXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnGeneraXML.ForeColor = System.Drawing.Color.Cyan
        Me._bnGeneraXML.Location = New System.Drawing.Point(11, 426)
        Me._bnGeneraXML.Name = "_bnGeneraXML"
        Me._bnGeneraXML.Size = New System.Drawing.Size(216, 103)
        Me._bnGeneraXML.TabIndex = 319
        Me._bnGeneraXML.Text = "GENERA FILE XML CORRISPETTIVI"
        Me._bnGeneraXML.UseVisualStyleBackColor = False
        '
        '_cmbListaEsercenti
        '
        Me._cmbListaEsercenti.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._cmbListaEsercenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbListaEsercenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbListaEsercenti.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me._cmbListaEsercenti.Location = New System.Drawing.Point(11, 27)
        Me._cmbListaEsercenti.Name = "_cmbListaEsercenti"
        Me._cmbListaEsercenti.Size = New System.Drawing.Size(501, 28)
        Me._cmbListaEsercenti.TabIndex = 322
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(9, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 18)
        Me.Label1.TabIndex = 323
        Me.Label1.Text = "Dalla data (compresa)"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(275, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 18)
        Me.Label2.TabIndex = 324
        Me.Label2.Text = "Alla data (compresa)"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(9, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 18)
        Me.Label4.TabIndex = 325
        Me.Label4.Text = "Esercente "
        '
        '_dgv_righe
        '
        Me._dgv_righe.AllowUserToAddRows = False
        Me._dgv_righe.AllowUserToDeleteRows = False
        Me._dgv_righe.AllowUserToResizeColumns = False
        Me._dgv_righe.AllowUserToResizeRows = False
        Me._dgv_righe.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._dgv_righe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me._dgv_righe.BackgroundColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me._dgv_righe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_righe.DefaultCellStyle = DataGridViewCellStyle5
        Me._dgv_righe.GridColor = System.Drawing.Color.DarkGray
        Me._dgv_righe.Location = New System.Drawing.Point(11, 214)
        Me._dgv_righe.MultiSelect = False
        Me._dgv_righe.Name = "_dgv_righe"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_righe.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me._dgv_righe.RowHeadersVisible = False
        Me._dgv_righe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_righe.Size = New System.Drawing.Size(501, 206)
        Me._dgv_righe.TabIndex = 326
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(11, 193)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(216, 18)
        Me.Label5.TabIndex = 327
        Me.Label5.Text = "Anteprima valori"
        '
        '_bnAnteprima
        '
        Me._bnAnteprima.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnteprima.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAnteprima.ForeColor = System.Drawing.Color.White
        Me._bnAnteprima.Location = New System.Drawing.Point(233, 426)
        Me._bnAnteprima.Name = "_bnAnteprima"
        Me._bnAnteprima.Size = New System.Drawing.Size(126, 103)
        Me._bnAnteprima.TabIndex = 328
        Me._bnAnteprima.Text = "Anteprima Corrispettivi"
        Me._bnAnteprima.UseVisualStyleBackColor = False
        '
        'FE_pathDocumento
        '
        Me.FE_pathDocumento.BackColor = System.Drawing.Color.LemonChiffon
        Me.FE_pathDocumento.Enabled = False
        Me.FE_pathDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FE_pathDocumento.ForeColor = System.Drawing.Color.Black
        Me.FE_pathDocumento.Location = New System.Drawing.Point(12, 156)
        Me.FE_pathDocumento.Name = "FE_pathDocumento"
        Me.FE_pathDocumento.Size = New System.Drawing.Size(501, 24)
        Me.FE_pathDocumento.TabIndex = 320
        Me.FE_pathDocumento.BELNEZA_AllineaTestoEditatoaDX = False
        Me.FE_pathDocumento.BELNEZA_caratteriConsentiti = Global.Microsoft.VisualBasic.ChrW(84)
        Me.FE_pathDocumento.BELNEZA_consentiZeroIniziale = True
        Me.FE_pathDocumento.BELNEZA_ConvalidaTestoEditato = False
        Me.FE_pathDocumento.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me.FE_pathDocumento.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me.FE_pathDocumento.BELNEZA_RossoSeNegativo = True
        Me.FE_pathDocumento.BELNEZA_Segno = False
        '
        'A214_AdE_Corrispettivi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(528, 541)
        Me.Controls.Add(Me._bnAnteprima)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me._dgv_righe)
        Me.Controls.Add(Me._cmbListaEsercenti)
        Me.Controls.Add(Me._dtp_DataDocALLA)
        Me.Controls.Add(Me._dtp_DataDocDALLA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FE_pathDocumento)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._bnGeneraXML)
        Me.Controls.Add(Me._bnEsci)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A214_AdE_Corrispettivi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " Corrispettivi Elettronici"
        CType(Me._dgv_righe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _dtp_DataDocALLA As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_DataDocDALLA As System.Windows.Forms.DateTimePicker
    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents FE_pathDocumento As Retail.textBoxCustomPlus
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _bnGeneraXML As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _cmbListaEsercenti As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _bnAnteprima As System.Windows.Forms.Button
End Class
