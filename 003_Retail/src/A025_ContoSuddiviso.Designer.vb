<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A025_ContoSuddiviso
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me._lblTotaleDiviso = New System.Windows.Forms.Label
        Me._lblTitolo = New System.Windows.Forms.Label
        Me._lblPrecontiDesc = New System.Windows.Forms.Label
        Me._lblScontriniDesc = New System.Windows.Forms.Label
        Me._lblScontriniParlantiDesc = New System.Windows.Forms.Label
        Me._lblCNRDesc = New System.Windows.Forms.Label
        Me._lblFattureImmediateDesc = New System.Windows.Forms.Label
        Me._lblDividiPer = New System.Windows.Forms.Label
        Me._lblScontriniParlanti = New System.Windows.Forms.Label
        Me._lblScontrini = New System.Windows.Forms.Label
        Me._lblCNR = New System.Windows.Forms.Label
        Me._lblFattureImmediate = New System.Windows.Forms.Label
        Me._lblPreconti = New System.Windows.Forms.Label
        Me._btnEsegui = New System.Windows.Forms.Button
        Me._lblTotaleNonDiviso = New System.Windows.Forms.Label
        Me._btnDividiPerMENO = New System.Windows.Forms.Button
        Me._btnDividiPerPIU = New System.Windows.Forms.Button
        Me._btnPrecontiPIU = New System.Windows.Forms.Button
        Me._btnPrecontiMENO = New System.Windows.Forms.Button
        Me._btnScontriniParlantiPIU = New System.Windows.Forms.Button
        Me._btnScontriniParlantiMENO = New System.Windows.Forms.Button
        Me._btnCNRPIU = New System.Windows.Forms.Button
        Me._btnCNRMENO = New System.Windows.Forms.Button
        Me._btnFattureImmediatePIU = New System.Windows.Forms.Button
        Me._btnFattureImmediateMENO = New System.Windows.Forms.Button
        Me._tmrKickStart = New System.Windows.Forms.Timer(Me.components)
        Me._prbAvanzamento = New System.Windows.Forms.ProgressBar
        Me._dgvELENCO = New Retail.DataGridViewPlus
        Me.ColID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColTIPO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColCLIENTE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColPIVA = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColCFIS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColFUNC1 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me._lblDescTotale = New System.Windows.Forms.Label
        Me._lblbDescTotaleAPersona = New System.Windows.Forms.Label
        CType(Me._dgvELENCO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblTotaleDiviso
        '
        Me._lblTotaleDiviso.BackColor = System.Drawing.Color.Blue
        Me._lblTotaleDiviso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotaleDiviso.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotaleDiviso.ForeColor = System.Drawing.Color.White
        Me._lblTotaleDiviso.Location = New System.Drawing.Point(325, 78)
        Me._lblTotaleDiviso.Name = "_lblTotaleDiviso"
        Me._lblTotaleDiviso.Size = New System.Drawing.Size(173, 45)
        Me._lblTotaleDiviso.TabIndex = 5
        Me._lblTotaleDiviso.Text = "Tot. a testa"
        Me._lblTotaleDiviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblTitolo
        '
        Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTitolo.ForeColor = System.Drawing.Color.Black
        Me._lblTitolo.Location = New System.Drawing.Point(15, 9)
        Me._lblTitolo.Name = "_lblTitolo"
        Me._lblTitolo.Size = New System.Drawing.Size(483, 38)
        Me._lblTitolo.TabIndex = 0
        Me._lblTitolo.Text = "CONTI SUDDIVISI"
        Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblPrecontiDesc
        '
        Me._lblPrecontiDesc.BackColor = System.Drawing.Color.White
        Me._lblPrecontiDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblPrecontiDesc.ForeColor = System.Drawing.Color.Black
        Me._lblPrecontiDesc.Location = New System.Drawing.Point(19, 148)
        Me._lblPrecontiDesc.Name = "_lblPrecontiDesc"
        Me._lblPrecontiDesc.Size = New System.Drawing.Size(90, 45)
        Me._lblPrecontiDesc.TabIndex = 6
        Me._lblPrecontiDesc.Text = "PRECONTI"
        Me._lblPrecontiDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblScontriniDesc
        '
        Me._lblScontriniDesc.BackColor = System.Drawing.Color.White
        Me._lblScontriniDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblScontriniDesc.ForeColor = System.Drawing.Color.Black
        Me._lblScontriniDesc.Location = New System.Drawing.Point(115, 148)
        Me._lblScontriniDesc.Name = "_lblScontriniDesc"
        Me._lblScontriniDesc.Size = New System.Drawing.Size(90, 45)
        Me._lblScontriniDesc.TabIndex = 10
        Me._lblScontriniDesc.Text = "SCONTRINI"
        Me._lblScontriniDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblScontriniParlantiDesc
        '
        Me._lblScontriniParlantiDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblScontriniParlantiDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblScontriniParlantiDesc.ForeColor = System.Drawing.Color.Black
        Me._lblScontriniParlantiDesc.Location = New System.Drawing.Point(211, 148)
        Me._lblScontriniParlantiDesc.Name = "_lblScontriniParlantiDesc"
        Me._lblScontriniParlantiDesc.Size = New System.Drawing.Size(90, 45)
        Me._lblScontriniParlantiDesc.TabIndex = 12
        Me._lblScontriniParlantiDesc.Text = "SCONTRINI PARLANTI"
        Me._lblScontriniParlantiDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCNRDesc
        '
        Me._lblCNRDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblCNRDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCNRDesc.ForeColor = System.Drawing.Color.Black
        Me._lblCNRDesc.Location = New System.Drawing.Point(307, 148)
        Me._lblCNRDesc.Name = "_lblCNRDesc"
        Me._lblCNRDesc.Size = New System.Drawing.Size(90, 45)
        Me._lblCNRDesc.TabIndex = 16
        Me._lblCNRDesc.Text = "C.N.R."
        Me._lblCNRDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblFattureImmediateDesc
        '
        Me._lblFattureImmediateDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._lblFattureImmediateDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblFattureImmediateDesc.ForeColor = System.Drawing.Color.Black
        Me._lblFattureImmediateDesc.Location = New System.Drawing.Point(403, 148)
        Me._lblFattureImmediateDesc.Name = "_lblFattureImmediateDesc"
        Me._lblFattureImmediateDesc.Size = New System.Drawing.Size(90, 45)
        Me._lblFattureImmediateDesc.TabIndex = 20
        Me._lblFattureImmediateDesc.Text = "FATTURE IMMEDIATE"
        Me._lblFattureImmediateDesc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblDividiPer
        '
        Me._lblDividiPer.BackColor = System.Drawing.Color.White
        Me._lblDividiPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblDividiPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDividiPer.ForeColor = System.Drawing.Color.Black
        Me._lblDividiPer.Location = New System.Drawing.Point(211, 62)
        Me._lblDividiPer.Name = "_lblDividiPer"
        Me._lblDividiPer.Size = New System.Drawing.Size(90, 45)
        Me._lblDividiPer.TabIndex = 2
        Me._lblDividiPer.Text = "/ 10"
        Me._lblDividiPer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblScontriniParlanti
        '
        Me._lblScontriniParlanti.BackColor = System.Drawing.Color.White
        Me._lblScontriniParlanti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblScontriniParlanti.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblScontriniParlanti.ForeColor = System.Drawing.Color.Black
        Me._lblScontriniParlanti.Location = New System.Drawing.Point(211, 194)
        Me._lblScontriniParlanti.Name = "_lblScontriniParlanti"
        Me._lblScontriniParlanti.Size = New System.Drawing.Size(90, 45)
        Me._lblScontriniParlanti.TabIndex = 13
        Me._lblScontriniParlanti.Text = "3"
        Me._lblScontriniParlanti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblScontrini
        '
        Me._lblScontrini.BackColor = System.Drawing.Color.White
        Me._lblScontrini.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblScontrini.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblScontrini.ForeColor = System.Drawing.Color.Black
        Me._lblScontrini.Location = New System.Drawing.Point(115, 194)
        Me._lblScontrini.Name = "_lblScontrini"
        Me._lblScontrini.Size = New System.Drawing.Size(90, 45)
        Me._lblScontrini.TabIndex = 11
        Me._lblScontrini.Text = "4"
        Me._lblScontrini.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblCNR
        '
        Me._lblCNR.BackColor = System.Drawing.Color.White
        Me._lblCNR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblCNR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCNR.ForeColor = System.Drawing.Color.Black
        Me._lblCNR.Location = New System.Drawing.Point(307, 194)
        Me._lblCNR.Name = "_lblCNR"
        Me._lblCNR.Size = New System.Drawing.Size(90, 45)
        Me._lblCNR.TabIndex = 17
        Me._lblCNR.Text = "0"
        Me._lblCNR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblFattureImmediate
        '
        Me._lblFattureImmediate.BackColor = System.Drawing.Color.White
        Me._lblFattureImmediate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblFattureImmediate.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblFattureImmediate.ForeColor = System.Drawing.Color.Black
        Me._lblFattureImmediate.Location = New System.Drawing.Point(403, 194)
        Me._lblFattureImmediate.Name = "_lblFattureImmediate"
        Me._lblFattureImmediate.Size = New System.Drawing.Size(90, 45)
        Me._lblFattureImmediate.TabIndex = 21
        Me._lblFattureImmediate.Text = "2"
        Me._lblFattureImmediate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblPreconti
        '
        Me._lblPreconti.BackColor = System.Drawing.Color.White
        Me._lblPreconti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblPreconti.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPreconti.ForeColor = System.Drawing.Color.Black
        Me._lblPreconti.Location = New System.Drawing.Point(19, 194)
        Me._lblPreconti.Name = "_lblPreconti"
        Me._lblPreconti.Size = New System.Drawing.Size(90, 45)
        Me._lblPreconti.TabIndex = 7
        Me._lblPreconti.Text = "1"
        Me._lblPreconti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnEsegui
        '
        Me._btnEsegui.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnEsegui.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnEsegui.ForeColor = System.Drawing.Color.Blue
        Me._btnEsegui.Location = New System.Drawing.Point(418, 535)
        Me._btnEsegui.Name = "_btnEsegui"
        Me._btnEsegui.Size = New System.Drawing.Size(80, 40)
        Me._btnEsegui.TabIndex = 25
        Me._btnEsegui.Text = "ESEGUI"
        Me._btnEsegui.UseVisualStyleBackColor = False
        '
        '_lblTotaleNonDiviso
        '
        Me._lblTotaleNonDiviso.BackColor = System.Drawing.Color.Blue
        Me._lblTotaleNonDiviso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblTotaleNonDiviso.Font = New System.Drawing.Font("Courier New", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTotaleNonDiviso.ForeColor = System.Drawing.Color.White
        Me._lblTotaleNonDiviso.Location = New System.Drawing.Point(15, 78)
        Me._lblTotaleNonDiviso.Name = "_lblTotaleNonDiviso"
        Me._lblTotaleNonDiviso.Size = New System.Drawing.Size(173, 45)
        Me._lblTotaleNonDiviso.TabIndex = 1
        Me._lblTotaleNonDiviso.Text = "Totale"
        Me._lblTotaleNonDiviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_btnDividiPerMENO
        '
        Me._btnDividiPerMENO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnDividiPerMENO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnDividiPerMENO.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnDividiPerMENO.ForeColor = System.Drawing.Color.Blue
        Me._btnDividiPerMENO.Location = New System.Drawing.Point(211, 110)
        Me._btnDividiPerMENO.Name = "_btnDividiPerMENO"
        Me._btnDividiPerMENO.Size = New System.Drawing.Size(44, 28)
        Me._btnDividiPerMENO.TabIndex = 3
        Me._btnDividiPerMENO.Text = " ▼"
        Me._btnDividiPerMENO.UseVisualStyleBackColor = False
        '
        '_btnDividiPerPIU
        '
        Me._btnDividiPerPIU.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnDividiPerPIU.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnDividiPerPIU.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnDividiPerPIU.ForeColor = System.Drawing.Color.Blue
        Me._btnDividiPerPIU.Location = New System.Drawing.Point(257, 110)
        Me._btnDividiPerPIU.Name = "_btnDividiPerPIU"
        Me._btnDividiPerPIU.Size = New System.Drawing.Size(44, 28)
        Me._btnDividiPerPIU.TabIndex = 4
        Me._btnDividiPerPIU.Text = " ▲"
        Me._btnDividiPerPIU.UseVisualStyleBackColor = False
        '
        '_btnPrecontiPIU
        '
        Me._btnPrecontiPIU.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPrecontiPIU.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPrecontiPIU.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPrecontiPIU.ForeColor = System.Drawing.Color.Blue
        Me._btnPrecontiPIU.Location = New System.Drawing.Point(65, 242)
        Me._btnPrecontiPIU.Name = "_btnPrecontiPIU"
        Me._btnPrecontiPIU.Size = New System.Drawing.Size(44, 28)
        Me._btnPrecontiPIU.TabIndex = 9
        Me._btnPrecontiPIU.Text = " ▲"
        Me._btnPrecontiPIU.UseVisualStyleBackColor = False
        '
        '_btnPrecontiMENO
        '
        Me._btnPrecontiMENO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnPrecontiMENO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnPrecontiMENO.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnPrecontiMENO.ForeColor = System.Drawing.Color.Blue
        Me._btnPrecontiMENO.Location = New System.Drawing.Point(19, 242)
        Me._btnPrecontiMENO.Name = "_btnPrecontiMENO"
        Me._btnPrecontiMENO.Size = New System.Drawing.Size(44, 28)
        Me._btnPrecontiMENO.TabIndex = 8
        Me._btnPrecontiMENO.Text = " ▼"
        Me._btnPrecontiMENO.UseVisualStyleBackColor = False
        '
        '_btnScontriniParlantiPIU
        '
        Me._btnScontriniParlantiPIU.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnScontriniParlantiPIU.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnScontriniParlantiPIU.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnScontriniParlantiPIU.ForeColor = System.Drawing.Color.Blue
        Me._btnScontriniParlantiPIU.Location = New System.Drawing.Point(257, 242)
        Me._btnScontriniParlantiPIU.Name = "_btnScontriniParlantiPIU"
        Me._btnScontriniParlantiPIU.Size = New System.Drawing.Size(44, 28)
        Me._btnScontriniParlantiPIU.TabIndex = 15
        Me._btnScontriniParlantiPIU.Text = " ▲"
        Me._btnScontriniParlantiPIU.UseVisualStyleBackColor = False
        '
        '_btnScontriniParlantiMENO
        '
        Me._btnScontriniParlantiMENO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnScontriniParlantiMENO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnScontriniParlantiMENO.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnScontriniParlantiMENO.ForeColor = System.Drawing.Color.Blue
        Me._btnScontriniParlantiMENO.Location = New System.Drawing.Point(211, 242)
        Me._btnScontriniParlantiMENO.Name = "_btnScontriniParlantiMENO"
        Me._btnScontriniParlantiMENO.Size = New System.Drawing.Size(44, 28)
        Me._btnScontriniParlantiMENO.TabIndex = 14
        Me._btnScontriniParlantiMENO.Text = " ▼"
        Me._btnScontriniParlantiMENO.UseVisualStyleBackColor = False
        '
        '_btnCNRPIU
        '
        Me._btnCNRPIU.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCNRPIU.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCNRPIU.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnCNRPIU.ForeColor = System.Drawing.Color.Blue
        Me._btnCNRPIU.Location = New System.Drawing.Point(353, 242)
        Me._btnCNRPIU.Name = "_btnCNRPIU"
        Me._btnCNRPIU.Size = New System.Drawing.Size(44, 28)
        Me._btnCNRPIU.TabIndex = 19
        Me._btnCNRPIU.Text = " ▲"
        Me._btnCNRPIU.UseVisualStyleBackColor = False
        '
        '_btnCNRMENO
        '
        Me._btnCNRMENO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnCNRMENO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnCNRMENO.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnCNRMENO.ForeColor = System.Drawing.Color.Blue
        Me._btnCNRMENO.Location = New System.Drawing.Point(307, 242)
        Me._btnCNRMENO.Name = "_btnCNRMENO"
        Me._btnCNRMENO.Size = New System.Drawing.Size(44, 28)
        Me._btnCNRMENO.TabIndex = 18
        Me._btnCNRMENO.Text = " ▼"
        Me._btnCNRMENO.UseVisualStyleBackColor = False
        '
        '_btnFattureImmediatePIU
        '
        Me._btnFattureImmediatePIU.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnFattureImmediatePIU.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnFattureImmediatePIU.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnFattureImmediatePIU.ForeColor = System.Drawing.Color.Blue
        Me._btnFattureImmediatePIU.Location = New System.Drawing.Point(449, 242)
        Me._btnFattureImmediatePIU.Name = "_btnFattureImmediatePIU"
        Me._btnFattureImmediatePIU.Size = New System.Drawing.Size(44, 28)
        Me._btnFattureImmediatePIU.TabIndex = 23
        Me._btnFattureImmediatePIU.Text = " ▲"
        Me._btnFattureImmediatePIU.UseVisualStyleBackColor = False
        '
        '_btnFattureImmediateMENO
        '
        Me._btnFattureImmediateMENO.BackColor = System.Drawing.Color.LightSteelBlue
        Me._btnFattureImmediateMENO.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me._btnFattureImmediateMENO.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._btnFattureImmediateMENO.ForeColor = System.Drawing.Color.Blue
        Me._btnFattureImmediateMENO.Location = New System.Drawing.Point(403, 242)
        Me._btnFattureImmediateMENO.Name = "_btnFattureImmediateMENO"
        Me._btnFattureImmediateMENO.Size = New System.Drawing.Size(44, 28)
        Me._btnFattureImmediateMENO.TabIndex = 22
        Me._btnFattureImmediateMENO.Text = " ▼"
        Me._btnFattureImmediateMENO.UseVisualStyleBackColor = False
        '
        '_tmrKickStart
        '
        '
        '_prbAvanzamento
        '
        Me._prbAvanzamento.BackColor = System.Drawing.Color.Blue
        Me._prbAvanzamento.ForeColor = System.Drawing.Color.White
        Me._prbAvanzamento.Location = New System.Drawing.Point(115, 542)
        Me._prbAvanzamento.Name = "_prbAvanzamento"
        Me._prbAvanzamento.Size = New System.Drawing.Size(282, 23)
        Me._prbAvanzamento.TabIndex = 26
        Me._prbAvanzamento.Value = 50
        '
        '_dgvELENCO
        '
        Me._dgvELENCO.AllowUserToAddRows = False
        Me._dgvELENCO.AllowUserToDeleteRows = False
        Me._dgvELENCO.AllowUserToResizeColumns = False
        Me._dgvELENCO.AllowUserToResizeRows = False
        Me._dgvELENCO.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._dgvELENCO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvELENCO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me._dgvELENCO.ColumnHeadersHeight = 30
        Me._dgvELENCO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me._dgvELENCO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColID, Me.ColTIPO, Me.ColCLIENTE, Me.ColPIVA, Me.ColCFIS, Me.ColFUNC1})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me._dgvELENCO.DefaultCellStyle = DataGridViewCellStyle11
        Me._dgvELENCO.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me._dgvELENCO.Location = New System.Drawing.Point(15, 288)
        Me._dgvELENCO.MultiSelect = False
        Me._dgvELENCO.Name = "_dgvELENCO"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me._dgvELENCO.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me._dgvELENCO.RowHeadersVisible = False
        Me._dgvELENCO.RowTemplate.Height = 30
        Me._dgvELENCO.RowTemplate.ReadOnly = True
        Me._dgvELENCO.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._dgvELENCO.Size = New System.Drawing.Size(483, 242)
        Me._dgvELENCO.TabIndex = 24
        '
        'ColID
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.ColID.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColID.HeaderText = "ID"
        Me.ColID.Name = "ColID"
        Me.ColID.ReadOnly = True
        Me.ColID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColID.Visible = False
        Me.ColID.Width = 80
        '
        'ColTIPO
        '
        Me.ColTIPO.HeaderText = "TIPO"
        Me.ColTIPO.Name = "ColTIPO"
        Me.ColTIPO.ReadOnly = True
        Me.ColTIPO.Visible = False
        Me.ColTIPO.Width = 40
        '
        'ColCLIENTE
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCLIENTE.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColCLIENTE.HeaderText = "CLIENTE"
        Me.ColCLIENTE.Name = "ColCLIENTE"
        Me.ColCLIENTE.ReadOnly = True
        Me.ColCLIENTE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCLIENTE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCLIENTE.Width = 150
        '
        'ColPIVA
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.ColPIVA.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColPIVA.HeaderText = "P. IVA"
        Me.ColPIVA.Name = "ColPIVA"
        Me.ColPIVA.ReadOnly = True
        Me.ColPIVA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColPIVA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColPIVA.Width = 120
        '
        'ColCFIS
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.ColCFIS.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColCFIS.HeaderText = "C. FISCALE"
        Me.ColCFIS.Name = "ColCFIS"
        Me.ColCFIS.ReadOnly = True
        Me.ColCFIS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColCFIS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColCFIS.Width = 140
        '
        'ColFUNC1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Red
        Me.ColFUNC1.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColFUNC1.HeaderText = "(<=)"
        Me.ColFUNC1.Name = "ColFUNC1"
        Me.ColFUNC1.ReadOnly = True
        Me.ColFUNC1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColFUNC1.Text = ""
        Me.ColFUNC1.Width = 40
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "CONFEZIONE"
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn6.HeaderText = "CONF."
        Me.DataGridViewTextBoxColumn6.MinimumWidth = 205
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Visible = False
        Me.DataGridViewTextBoxColumn6.Width = 205
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "QUANTITA"
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn7.HeaderText = "QTA."
        Me.DataGridViewTextBoxColumn7.MinimumWidth = 205
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 205
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "EURO"
        Me.DataGridViewTextBoxColumn8.HeaderText = "PRZ."
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "RIGO"
        Me.DataGridViewTextBoxColumn9.HeaderText = "TOTRIGA"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 75
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "VAR"
        Me.DataGridViewTextBoxColumn10.HeaderText = "VAR."
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 56
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "ISRALRETOR"
        Me.DataGridViewTextBoxColumn11.HeaderText = "ISRALRETOR"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "IDRIGA"
        Me.DataGridViewTextBoxColumn12.HeaderText = "IDRIGA"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 5
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "CODLISTINO"
        Me.DataGridViewTextBoxColumn13.HeaderText = "CODLISTINO"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 5
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "RIGO"
        Me.DataGridViewTextBoxColumn14.HeaderText = "RIGO"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 5
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "RICHIEDIQUANTITA"
        Me.DataGridViewTextBoxColumn15.HeaderText = "A PESO"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        '_lblDescTotale
        '
        Me._lblDescTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescTotale.Location = New System.Drawing.Point(16, 52)
        Me._lblDescTotale.Name = "_lblDescTotale"
        Me._lblDescTotale.Size = New System.Drawing.Size(172, 20)
        Me._lblDescTotale.TabIndex = 27
        Me._lblDescTotale.Text = "TOTALE"
        Me._lblDescTotale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblbDescTotaleAPersona
        '
        Me._lblbDescTotaleAPersona.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblbDescTotaleAPersona.Location = New System.Drawing.Point(326, 52)
        Me._lblbDescTotaleAPersona.Name = "_lblbDescTotaleAPersona"
        Me._lblbDescTotaleAPersona.Size = New System.Drawing.Size(172, 20)
        Me._lblbDescTotaleAPersona.TabIndex = 28
        Me._lblbDescTotaleAPersona.Text = "TOT. A PERSONA"
        Me._lblbDescTotaleAPersona.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A025_ContoSuddiviso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.Controls.Add(Me._lblbDescTotaleAPersona)
        Me.Controls.Add(Me._lblDescTotale)
        Me.Controls.Add(Me._prbAvanzamento)
        Me.Controls.Add(Me._btnFattureImmediatePIU)
        Me.Controls.Add(Me._btnFattureImmediateMENO)
        Me.Controls.Add(Me._btnCNRPIU)
        Me.Controls.Add(Me._btnCNRMENO)
        Me.Controls.Add(Me._btnScontriniParlantiPIU)
        Me.Controls.Add(Me._btnScontriniParlantiMENO)
        Me.Controls.Add(Me._btnPrecontiPIU)
        Me.Controls.Add(Me._btnPrecontiMENO)
        Me.Controls.Add(Me._btnDividiPerPIU)
        Me.Controls.Add(Me._btnDividiPerMENO)
        Me.Controls.Add(Me._lblTotaleNonDiviso)
        Me.Controls.Add(Me._btnEsegui)
        Me.Controls.Add(Me._dgvELENCO)
        Me.Controls.Add(Me._lblPreconti)
        Me.Controls.Add(Me._lblFattureImmediate)
        Me.Controls.Add(Me._lblCNR)
        Me.Controls.Add(Me._lblScontrini)
        Me.Controls.Add(Me._lblScontriniParlanti)
        Me.Controls.Add(Me._lblDividiPer)
        Me.Controls.Add(Me._lblFattureImmediateDesc)
        Me.Controls.Add(Me._lblCNRDesc)
        Me.Controls.Add(Me._lblScontriniParlantiDesc)
        Me.Controls.Add(Me._lblScontriniDesc)
        Me.Controls.Add(Me._lblPrecontiDesc)
        Me.Controls.Add(Me._lblTitolo)
        Me.Controls.Add(Me._lblTotaleDiviso)
        Me.Name = "A025_ContoSuddiviso"
        Me.Size = New System.Drawing.Size(512, 580)
        CType(Me._dgvELENCO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _lblTotaleDiviso As System.Windows.Forms.Label
    Friend WithEvents _lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _lblPrecontiDesc As System.Windows.Forms.Label
    Friend WithEvents _lblScontriniDesc As System.Windows.Forms.Label
    Friend WithEvents _lblScontriniParlantiDesc As System.Windows.Forms.Label
    Friend WithEvents _lblCNRDesc As System.Windows.Forms.Label
    Friend WithEvents _lblFattureImmediateDesc As System.Windows.Forms.Label
    Friend WithEvents _lblDividiPer As System.Windows.Forms.Label
    Friend WithEvents _lblScontriniParlanti As System.Windows.Forms.Label
    Friend WithEvents _lblScontrini As System.Windows.Forms.Label
    Friend WithEvents _lblCNR As System.Windows.Forms.Label
    Friend WithEvents _lblFattureImmediate As System.Windows.Forms.Label
    Friend WithEvents _lblPreconti As System.Windows.Forms.Label
    Friend WithEvents _dgvELENCO As DataGridViewPlus
    Friend WithEvents _btnEsegui As System.Windows.Forms.Button
    Friend WithEvents _lblTotaleNonDiviso As System.Windows.Forms.Label
    Friend WithEvents _btnDividiPerMENO As System.Windows.Forms.Button
    Friend WithEvents _btnDividiPerPIU As System.Windows.Forms.Button
    Friend WithEvents _btnPrecontiPIU As System.Windows.Forms.Button
    Friend WithEvents _btnPrecontiMENO As System.Windows.Forms.Button
    Friend WithEvents _btnScontriniParlantiPIU As System.Windows.Forms.Button
    Friend WithEvents _btnScontriniParlantiMENO As System.Windows.Forms.Button
    Friend WithEvents _btnCNRPIU As System.Windows.Forms.Button
    Friend WithEvents _btnCNRMENO As System.Windows.Forms.Button
    Friend WithEvents _btnFattureImmediatePIU As System.Windows.Forms.Button
    Friend WithEvents _btnFattureImmediateMENO As System.Windows.Forms.Button
    Friend WithEvents _tmrKickStart As System.Windows.Forms.Timer
    Friend WithEvents ColID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTIPO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCLIENTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPIVA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColCFIS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColFUNC1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents _prbAvanzamento As System.Windows.Forms.ProgressBar
    Friend WithEvents _lblDescTotale As System.Windows.Forms.Label
    Friend WithEvents _lblbDescTotaleAPersona As System.Windows.Forms.Label

End Class
