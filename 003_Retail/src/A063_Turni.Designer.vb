<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A063_Turni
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle143 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle144 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle145 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle146 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle147 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle148 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me._lblfineOraValidita = New System.Windows.Forms.Label()
        Me._lblinizioOraValidita = New System.Windows.Forms.Label()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._bn_Inserisci = New System.Windows.Forms.Button()
        Me._dtp_OraInizio = New System.Windows.Forms.DateTimePicker()
        Me._dtp_OraFine = New System.Windows.Forms.DateTimePicker()
        Me._dgvTurni = New System.Windows.Forms.DataGridView()
        Me._bn_esci = New System.Windows.Forms.Button()
        Me._bn_elimina = New System.Windows.Forms.Button()
        Me._dgv_Listini = New System.Windows.Forms.DataGridView()
        Me.TimerInvisibleColumnsOnStart = New System.Windows.Forms.Timer(Me.components)
        Me._lbl_messaggi = New System.Windows.Forms.Label()
        CType(Me._dgvTurni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._dgv_Listini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblfineOraValidita
        '
        Me._lblfineOraValidita.ForeColor = System.Drawing.Color.White
        Me._lblfineOraValidita.Location = New System.Drawing.Point(407, 225)
        Me._lblfineOraValidita.Name = "_lblfineOraValidita"
        Me._lblfineOraValidita.Size = New System.Drawing.Size(81, 20)
        Me._lblfineOraValidita.TabIndex = 22
        Me._lblfineOraValidita.Text = "Fine Validità"
        '
        '_lblinizioOraValidita
        '
        Me._lblinizioOraValidita.ForeColor = System.Drawing.Color.White
        Me._lblinizioOraValidita.Location = New System.Drawing.Point(324, 225)
        Me._lblinizioOraValidita.Name = "_lblinizioOraValidita"
        Me._lblinizioOraValidita.Size = New System.Drawing.Size(100, 20)
        Me._lblinizioOraValidita.TabIndex = 20
        Me._lblinizioOraValidita.Text = "Inizio Validità"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(11, 243)
        Me._txtDenominazione.MaxLength = 200
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(281, 29)
        Me._txtDenominazione.TabIndex = 19
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(9, 224)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 23)
        Me._lblDenominazione.TabIndex = 18
        Me._lblDenominazione.Text = "Denominazione"
        '
        '_bn_Inserisci
        '
        Me._bn_Inserisci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_Inserisci.ForeColor = System.Drawing.Color.White
        Me._bn_Inserisci.Location = New System.Drawing.Point(195, 289)
        Me._bn_Inserisci.Name = "_bn_Inserisci"
        Me._bn_Inserisci.Size = New System.Drawing.Size(97, 33)
        Me._bn_Inserisci.TabIndex = 24
        Me._bn_Inserisci.Text = "INSERISCI"
        Me._bn_Inserisci.UseVisualStyleBackColor = False
        '
        '_dtp_OraInizio
        '
        Me._dtp_OraInizio.CustomFormat = " HH:mm "
        Me._dtp_OraInizio.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_OraInizio.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtp_OraInizio.Location = New System.Drawing.Point(326, 243)
        Me._dtp_OraInizio.Name = "_dtp_OraInizio"
        Me._dtp_OraInizio.ShowUpDown = True
        Me._dtp_OraInizio.Size = New System.Drawing.Size(78, 29)
        Me._dtp_OraInizio.TabIndex = 29
        '
        '_dtp_OraFine
        '
        Me._dtp_OraFine.CustomFormat = " HH:mm "
        Me._dtp_OraFine.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._dtp_OraFine.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me._dtp_OraFine.Location = New System.Drawing.Point(410, 243)
        Me._dtp_OraFine.Name = "_dtp_OraFine"
        Me._dtp_OraFine.ShowUpDown = True
        Me._dtp_OraFine.Size = New System.Drawing.Size(78, 29)
        Me._dtp_OraFine.TabIndex = 30
        '
        '_dgvTurni
        '
        Me._dgvTurni.AllowUserToAddRows = False
        Me._dgvTurni.AllowUserToDeleteRows = False
        Me._dgvTurni.AllowUserToResizeColumns = False
        Me._dgvTurni.AllowUserToResizeRows = False
        DataGridViewCellStyle143.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle143.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle143.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle143.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle143.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle143.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle143.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvTurni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle143
        Me._dgvTurni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle144.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle144.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle144.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle144.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle144.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle144.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvTurni.DefaultCellStyle = DataGridViewCellStyle144
        Me._dgvTurni.Location = New System.Drawing.Point(11, 30)
        Me._dgvTurni.MultiSelect = False
        Me._dgvTurni.Name = "_dgvTurni"
        DataGridViewCellStyle145.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle145.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle145.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle145.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle145.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle145.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle145.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvTurni.RowHeadersDefaultCellStyle = DataGridViewCellStyle145
        Me._dgvTurni.RowTemplate.Height = 30
        Me._dgvTurni.Size = New System.Drawing.Size(477, 185)
        Me._dgvTurni.TabIndex = 31
        '
        '_bn_esci
        '
        Me._bn_esci.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_esci.ForeColor = System.Drawing.Color.White
        Me._bn_esci.Location = New System.Drawing.Point(385, 289)
        Me._bn_esci.Name = "_bn_esci"
        Me._bn_esci.Size = New System.Drawing.Size(103, 33)
        Me._bn_esci.TabIndex = 32
        Me._bn_esci.Text = "ESCI"
        Me._bn_esci.UseVisualStyleBackColor = False
        '
        '_bn_elimina
        '
        Me._bn_elimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bn_elimina.ForeColor = System.Drawing.Color.White
        Me._bn_elimina.Location = New System.Drawing.Point(11, 289)
        Me._bn_elimina.Name = "_bn_elimina"
        Me._bn_elimina.Size = New System.Drawing.Size(97, 33)
        Me._bn_elimina.TabIndex = 33
        Me._bn_elimina.Text = "ELIMINA"
        Me._bn_elimina.UseVisualStyleBackColor = False
        '
        '_dgv_Listini
        '
        Me._dgv_Listini.AllowUserToAddRows = False
        Me._dgv_Listini.AllowUserToDeleteRows = False
        Me._dgv_Listini.AllowUserToResizeColumns = False
        Me._dgv_Listini.AllowUserToResizeRows = False
        Me._dgv_Listini.BackgroundColor = System.Drawing.Color.White
        Me._dgv_Listini.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle146.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle146.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle146.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle146.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle146.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle146.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Listini.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle146
        Me._dgv_Listini.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._dgv_Listini.ColumnHeadersVisible = False
        DataGridViewCellStyle147.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle147.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle147.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle147.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle147.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle147.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle147.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgv_Listini.DefaultCellStyle = DataGridViewCellStyle147
        Me._dgv_Listini.GridColor = System.Drawing.Color.Black
        Me._dgv_Listini.Location = New System.Drawing.Point(390, 123)
        Me._dgv_Listini.MultiSelect = False
        Me._dgv_Listini.Name = "_dgv_Listini"
        DataGridViewCellStyle148.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle148.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle148.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle148.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle148.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle148.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle148.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgv_Listini.RowHeadersDefaultCellStyle = DataGridViewCellStyle148
        Me._dgv_Listini.RowHeadersVisible = False
        Me._dgv_Listini.RowHeadersWidth = 4
        Me._dgv_Listini.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me._dgv_Listini.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._dgv_Listini.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgv_Listini.Size = New System.Drawing.Size(90, 92)
        Me._dgv_Listini.TabIndex = 255
        Me._dgv_Listini.Visible = False
        '
        'TimerInvisibleColumnsOnStart
        '
        Me.TimerInvisibleColumnsOnStart.Enabled = True
        '
        '_lbl_messaggi
        '
        Me._lbl_messaggi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lbl_messaggi.ForeColor = System.Drawing.Color.White
        Me._lbl_messaggi.Location = New System.Drawing.Point(12, 9)
        Me._lbl_messaggi.Name = "_lbl_messaggi"
        Me._lbl_messaggi.Size = New System.Drawing.Size(468, 15)
        Me._lbl_messaggi.TabIndex = 256
        Me._lbl_messaggi.Text = "Lista Turni"
        '
        'A063_Turni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(500, 329)
        Me.Controls.Add(Me._lbl_messaggi)
        Me.Controls.Add(Me._dgv_Listini)
        Me.Controls.Add(Me._dtp_OraFine)
        Me.Controls.Add(Me._dtp_OraInizio)
        Me.Controls.Add(Me._txtDenominazione)
        Me.Controls.Add(Me._bn_elimina)
        Me.Controls.Add(Me._bn_esci)
        Me.Controls.Add(Me._bn_Inserisci)
        Me.Controls.Add(Me._dgvTurni)
        Me.Controls.Add(Me._lblfineOraValidita)
        Me.Controls.Add(Me._lblinizioOraValidita)
        Me.Controls.Add(Me._lblDenominazione)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A063_Turni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me._dgvTurni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._dgv_Listini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblfineOraValidita As System.Windows.Forms.Label
    Friend WithEvents _lblinizioOraValidita As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _bn_Inserisci As System.Windows.Forms.Button
    Friend WithEvents _dtp_OraInizio As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_OraFine As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dgvTurni As System.Windows.Forms.DataGridView
    Friend WithEvents _bn_esci As System.Windows.Forms.Button
    Friend WithEvents _bn_elimina As System.Windows.Forms.Button
    Friend WithEvents _dgv_Listini As System.Windows.Forms.DataGridView
    Friend WithEvents TimerInvisibleColumnsOnStart As System.Windows.Forms.Timer
    Friend WithEvents _lbl_messaggi As System.Windows.Forms.Label
End Class
