<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A037_GiacenzeProdotto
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
        Me._lblDescCodiceProdotto = New System.Windows.Forms.Label()
        Me._lblCodiceProdotto = New System.Windows.Forms.Label()
        Me._lblCodiceArticolo = New System.Windows.Forms.Label()
        Me._lblDescCodiceArticolo = New System.Windows.Forms.Label()
        Me._lsvElementiCollegati = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me._lblPrezzoVendita = New System.Windows.Forms.Label()
        Me._lblDescGiacenzaArticolo = New System.Windows.Forms.Label()
        Me._lblGiacenzaArticolo = New System.Windows.Forms.Label()
        Me._lblGiacenzaInConfezione = New System.Windows.Forms.Label()
        Me._lblDescGiacenzaInConfezione = New System.Windows.Forms.Label()
        Me._lblGiacenzaTotale = New System.Windows.Forms.Label()
        Me._lblDescGiacenzaTotale = New System.Windows.Forms.Label()
        Me._lblGiacenzaSfusoInPezzi = New System.Windows.Forms.Label()
        Me._lblDescGiacenzaSfusoInPezzi = New System.Windows.Forms.Label()
        Me._grbGiacenzeTotali = New System.Windows.Forms.GroupBox()
        Me._grbGiacenzeElemento = New System.Windows.Forms.GroupBox()
        Me._lblSfusoInUDMA = New System.Windows.Forms.Label()
        Me._lblLEDRettInData = New System.Windows.Forms.Label()
        Me._lblDescSfusoInUDMA = New System.Windows.Forms.Label()
        Me._ckbUDMA = New System.Windows.Forms.CheckBox()
        Me._lblGiacenzaProdotto = New System.Windows.Forms.Label()
        Me._lblUDMSfuso = New System.Windows.Forms.Label()
        Me._lblGoldenrod = New System.Windows.Forms.Label()
        Me._lblDescGoldenrod = New System.Windows.Forms.Label()
        Me._lblListino5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._lblTipologiaProdotto = New System.Windows.Forms.Label()
        Me._lblListino1 = New System.Windows.Forms.Label()
        Me._lblListino2 = New System.Windows.Forms.Label()
        Me._lblDescPrezzoVendita = New System.Windows.Forms.Label()
        Me._lblListino4 = New System.Windows.Forms.Label()
        Me._lblPrezzoAcquisto = New System.Windows.Forms.Label()
        Me._lblListino3 = New System.Windows.Forms.Label()
        Me._lblDescPrezzoAcquisto = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._lblDescDesnominazione = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._lblDescCodiceArtFor = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me._lblCodiceArtFor = New System.Windows.Forms.Label()
        Me._gbInfo = New System.Windows.Forms.GroupBox()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnConferma = New System.Windows.Forms.Button()
        Me._btnParametriRiordinoArticolo = New System.Windows.Forms.Button()
        Me._btnAnagrafica = New System.Windows.Forms.Button()
        Me._gbCausali = New System.Windows.Forms.GroupBox()
        Me._cmbCausali = New System.Windows.Forms.ComboBox()
        Me._grbGiacenzeTotali.SuspendLayout()
        Me._grbGiacenzeElemento.SuspendLayout()
        Me._gbInfo.SuspendLayout()
        Me._gbCausali.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lblDescCodiceProdotto
        '
        Me._lblDescCodiceProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescCodiceProdotto.ForeColor = System.Drawing.Color.White
        Me._lblDescCodiceProdotto.Location = New System.Drawing.Point(167, 327)
        Me._lblDescCodiceProdotto.Name = "_lblDescCodiceProdotto"
        Me._lblDescCodiceProdotto.Size = New System.Drawing.Size(32, 13)
        Me._lblDescCodiceProdotto.TabIndex = 99
        Me._lblDescCodiceProdotto.Text = "Cod. Prodotto"
        Me._lblDescCodiceProdotto.Visible = False
        '
        '_lblCodiceProdotto
        '
        Me._lblCodiceProdotto.BackColor = System.Drawing.Color.Goldenrod
        Me._lblCodiceProdotto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodiceProdotto.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceProdotto.Location = New System.Drawing.Point(205, 320)
        Me._lblCodiceProdotto.Name = "_lblCodiceProdotto"
        Me._lblCodiceProdotto.Size = New System.Drawing.Size(10, 20)
        Me._lblCodiceProdotto.TabIndex = 100
        Me._lblCodiceProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblCodiceProdotto.Visible = False
        '
        '_lblCodiceArticolo
        '
        Me._lblCodiceArticolo.BackColor = System.Drawing.Color.Goldenrod
        Me._lblCodiceArticolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodiceArticolo.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceArticolo.Location = New System.Drawing.Point(291, 318)
        Me._lblCodiceArticolo.Name = "_lblCodiceArticolo"
        Me._lblCodiceArticolo.Size = New System.Drawing.Size(10, 20)
        Me._lblCodiceArticolo.TabIndex = 102
        Me._lblCodiceArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._lblCodiceArticolo.Visible = False
        '
        '_lblDescCodiceArticolo
        '
        Me._lblDescCodiceArticolo.AutoSize = True
        Me._lblDescCodiceArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescCodiceArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDescCodiceArticolo.Location = New System.Drawing.Point(221, 327)
        Me._lblDescCodiceArticolo.Name = "_lblDescCodiceArticolo"
        Me._lblDescCodiceArticolo.Size = New System.Drawing.Size(67, 13)
        Me._lblDescCodiceArticolo.TabIndex = 101
        Me._lblDescCodiceArticolo.Text = "Cod. Articolo"
        Me._lblDescCodiceArticolo.Visible = False
        '
        '_lsvElementiCollegati
        '
        Me._lsvElementiCollegati.BackColor = System.Drawing.Color.White
        Me._lsvElementiCollegati.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me._lsvElementiCollegati.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lsvElementiCollegati.ForeColor = System.Drawing.Color.Black
        Me._lsvElementiCollegati.FullRowSelect = True
        Me._lsvElementiCollegati.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me._lsvElementiCollegati.HideSelection = False
        Me._lsvElementiCollegati.Location = New System.Drawing.Point(12, 28)
        Me._lsvElementiCollegati.MultiSelect = False
        Me._lsvElementiCollegati.Name = "_lsvElementiCollegati"
        Me._lsvElementiCollegati.Size = New System.Drawing.Size(393, 96)
        Me._lsvElementiCollegati.TabIndex = 111
        Me._lsvElementiCollegati.UseCompatibleStateImageBehavior = False
        Me._lsvElementiCollegati.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "CODICE"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "CODICE ART. FOR."
        Me.ColumnHeader2.Width = 0
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "DENOMINAZIONE"
        Me.ColumnHeader3.Width = 286
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 13)
        Me.Label1.TabIndex = 112
        Me.Label1.Text = "Articolo e Confezioni collegate"
        '
        '_lblPrezzoVendita
        '
        Me._lblPrezzoVendita.BackColor = System.Drawing.Color.White
        Me._lblPrezzoVendita.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzoVendita.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzoVendita.Location = New System.Drawing.Point(316, 320)
        Me._lblPrezzoVendita.Name = "_lblPrezzoVendita"
        Me._lblPrezzoVendita.Size = New System.Drawing.Size(55, 20)
        Me._lblPrezzoVendita.TabIndex = 117
        Me._lblPrezzoVendita.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._lblPrezzoVendita.Visible = False
        '
        '_lblDescGiacenzaArticolo
        '
        Me._lblDescGiacenzaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescGiacenzaArticolo.ForeColor = System.Drawing.Color.White
        Me._lblDescGiacenzaArticolo.Location = New System.Drawing.Point(29, 28)
        Me._lblDescGiacenzaArticolo.Name = "_lblDescGiacenzaArticolo"
        Me._lblDescGiacenzaArticolo.Size = New System.Drawing.Size(83, 13)
        Me._lblDescGiacenzaArticolo.TabIndex = 118
        Me._lblDescGiacenzaArticolo.Text = "Articolo Singolo"
        Me._lblDescGiacenzaArticolo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblGiacenzaArticolo
        '
        Me._lblGiacenzaArticolo.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaArticolo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiacenzaArticolo.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaArticolo.Location = New System.Drawing.Point(118, 15)
        Me._lblGiacenzaArticolo.Name = "_lblGiacenzaArticolo"
        Me._lblGiacenzaArticolo.Size = New System.Drawing.Size(100, 26)
        Me._lblGiacenzaArticolo.TabIndex = 119
        Me._lblGiacenzaArticolo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblGiacenzaInConfezione
        '
        Me._lblGiacenzaInConfezione.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaInConfezione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaInConfezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiacenzaInConfezione.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaInConfezione.Location = New System.Drawing.Point(118, 73)
        Me._lblGiacenzaInConfezione.Name = "_lblGiacenzaInConfezione"
        Me._lblGiacenzaInConfezione.Size = New System.Drawing.Size(100, 26)
        Me._lblGiacenzaInConfezione.TabIndex = 121
        Me._lblGiacenzaInConfezione.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescGiacenzaInConfezione
        '
        Me._lblDescGiacenzaInConfezione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescGiacenzaInConfezione.ForeColor = System.Drawing.Color.White
        Me._lblDescGiacenzaInConfezione.Location = New System.Drawing.Point(6, 87)
        Me._lblDescGiacenzaInConfezione.Name = "_lblDescGiacenzaInConfezione"
        Me._lblDescGiacenzaInConfezione.Size = New System.Drawing.Size(106, 13)
        Me._lblDescGiacenzaInConfezione.TabIndex = 120
        Me._lblDescGiacenzaInConfezione.Text = "Articoli in Confezioni"
        Me._lblDescGiacenzaInConfezione.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblGiacenzaTotale
        '
        Me._lblGiacenzaTotale.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaTotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiacenzaTotale.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaTotale.Location = New System.Drawing.Point(118, 102)
        Me._lblGiacenzaTotale.Name = "_lblGiacenzaTotale"
        Me._lblGiacenzaTotale.Size = New System.Drawing.Size(100, 26)
        Me._lblGiacenzaTotale.TabIndex = 123
        Me._lblGiacenzaTotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescGiacenzaTotale
        '
        Me._lblDescGiacenzaTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescGiacenzaTotale.ForeColor = System.Drawing.Color.White
        Me._lblDescGiacenzaTotale.Location = New System.Drawing.Point(30, 116)
        Me._lblDescGiacenzaTotale.Name = "_lblDescGiacenzaTotale"
        Me._lblDescGiacenzaTotale.Size = New System.Drawing.Size(82, 13)
        Me._lblDescGiacenzaTotale.TabIndex = 122
        Me._lblDescGiacenzaTotale.Text = "Complessiva"
        Me._lblDescGiacenzaTotale.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblGiacenzaSfusoInPezzi
        '
        Me._lblGiacenzaSfusoInPezzi.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaSfusoInPezzi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaSfusoInPezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiacenzaSfusoInPezzi.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaSfusoInPezzi.Location = New System.Drawing.Point(118, 44)
        Me._lblGiacenzaSfusoInPezzi.Name = "_lblGiacenzaSfusoInPezzi"
        Me._lblGiacenzaSfusoInPezzi.Size = New System.Drawing.Size(100, 26)
        Me._lblGiacenzaSfusoInPezzi.TabIndex = 125
        Me._lblGiacenzaSfusoInPezzi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescGiacenzaSfusoInPezzi
        '
        Me._lblDescGiacenzaSfusoInPezzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescGiacenzaSfusoInPezzi.ForeColor = System.Drawing.Color.White
        Me._lblDescGiacenzaSfusoInPezzi.Location = New System.Drawing.Point(26, 58)
        Me._lblDescGiacenzaSfusoInPezzi.Name = "_lblDescGiacenzaSfusoInPezzi"
        Me._lblDescGiacenzaSfusoInPezzi.Size = New System.Drawing.Size(86, 13)
        Me._lblDescGiacenzaSfusoInPezzi.TabIndex = 124
        Me._lblDescGiacenzaSfusoInPezzi.Text = "Sfuso in PEZZI"
        Me._lblDescGiacenzaSfusoInPezzi.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_grbGiacenzeTotali
        '
        Me._grbGiacenzeTotali.Controls.Add(Me._lblGiacenzaTotale)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblGiacenzaSfusoInPezzi)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblDescGiacenzaArticolo)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblDescGiacenzaSfusoInPezzi)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblGiacenzaArticolo)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblDescGiacenzaInConfezione)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblDescGiacenzaTotale)
        Me._grbGiacenzeTotali.Controls.Add(Me._lblGiacenzaInConfezione)
        Me._grbGiacenzeTotali.ForeColor = System.Drawing.Color.White
        Me._grbGiacenzeTotali.Location = New System.Drawing.Point(418, 23)
        Me._grbGiacenzeTotali.Name = "_grbGiacenzeTotali"
        Me._grbGiacenzeTotali.Size = New System.Drawing.Size(232, 138)
        Me._grbGiacenzeTotali.TabIndex = 126
        Me._grbGiacenzeTotali.TabStop = False
        Me._grbGiacenzeTotali.Text = "   Giacenze Totali   "
        '
        '_grbGiacenzeElemento
        '
        Me._grbGiacenzeElemento.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._grbGiacenzeElemento.Controls.Add(Me._lblSfusoInUDMA)
        Me._grbGiacenzeElemento.Controls.Add(Me._lblLEDRettInData)
        Me._grbGiacenzeElemento.Controls.Add(Me._lblDescSfusoInUDMA)
        Me._grbGiacenzeElemento.Controls.Add(Me._ckbUDMA)
        Me._grbGiacenzeElemento.Controls.Add(Me._lblGiacenzaProdotto)
        Me._grbGiacenzeElemento.Controls.Add(Me._lblUDMSfuso)
        Me._grbGiacenzeElemento.ForeColor = System.Drawing.Color.White
        Me._grbGiacenzeElemento.Location = New System.Drawing.Point(418, 165)
        Me._grbGiacenzeElemento.Name = "_grbGiacenzeElemento"
        Me._grbGiacenzeElemento.Size = New System.Drawing.Size(232, 147)
        Me._grbGiacenzeElemento.TabIndex = 127
        Me._grbGiacenzeElemento.TabStop = False
        Me._grbGiacenzeElemento.Text = "   Giacenza Elemento Selezionato   "
        '
        '_lblSfusoInUDMA
        '
        Me._lblSfusoInUDMA.BackColor = System.Drawing.Color.White
        Me._lblSfusoInUDMA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblSfusoInUDMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblSfusoInUDMA.ForeColor = System.Drawing.Color.Black
        Me._lblSfusoInUDMA.Location = New System.Drawing.Point(14, 78)
        Me._lblSfusoInUDMA.Name = "_lblSfusoInUDMA"
        Me._lblSfusoInUDMA.Size = New System.Drawing.Size(119, 26)
        Me._lblSfusoInUDMA.TabIndex = 127
        Me._lblSfusoInUDMA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblLEDRettInData
        '
        Me._lblLEDRettInData.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblLEDRettInData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblLEDRettInData.ForeColor = System.Drawing.Color.Red
        Me._lblLEDRettInData.Location = New System.Drawing.Point(13, 110)
        Me._lblLEDRettInData.Name = "_lblLEDRettInData"
        Me._lblLEDRettInData.Size = New System.Drawing.Size(204, 28)
        Me._lblLEDRettInData.TabIndex = 130
        Me._lblLEDRettInData.Text = "RETTIFICA IN DATA"
        Me._lblLEDRettInData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._lblLEDRettInData.Visible = False
        '
        '_lblDescSfusoInUDMA
        '
        Me._lblDescSfusoInUDMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescSfusoInUDMA.ForeColor = System.Drawing.Color.White
        Me._lblDescSfusoInUDMA.Location = New System.Drawing.Point(11, 62)
        Me._lblDescSfusoInUDMA.Name = "_lblDescSfusoInUDMA"
        Me._lblDescSfusoInUDMA.Size = New System.Drawing.Size(101, 13)
        Me._lblDescSfusoInUDMA.TabIndex = 126
        Me._lblDescSfusoInUDMA.Text = "Sfuso in UDMA"
        '
        '_ckbUDMA
        '
        Me._ckbUDMA.Appearance = System.Windows.Forms.Appearance.Button
        Me._ckbUDMA.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._ckbUDMA.ForeColor = System.Drawing.Color.White
        Me._ckbUDMA.Location = New System.Drawing.Point(142, 18)
        Me._ckbUDMA.Name = "_ckbUDMA"
        Me._ckbUDMA.Size = New System.Drawing.Size(76, 50)
        Me._ckbUDMA.TabIndex = 122
        Me._ckbUDMA.Text = "PzConf/UDMA"
        Me._ckbUDMA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._ckbUDMA.UseVisualStyleBackColor = False
        '
        '_lblGiacenzaProdotto
        '
        Me._lblGiacenzaProdotto.BackColor = System.Drawing.Color.White
        Me._lblGiacenzaProdotto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGiacenzaProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblGiacenzaProdotto.ForeColor = System.Drawing.Color.Black
        Me._lblGiacenzaProdotto.Location = New System.Drawing.Point(14, 29)
        Me._lblGiacenzaProdotto.Name = "_lblGiacenzaProdotto"
        Me._lblGiacenzaProdotto.Size = New System.Drawing.Size(119, 26)
        Me._lblGiacenzaProdotto.TabIndex = 121
        Me._lblGiacenzaProdotto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblUDMSfuso
        '
        Me._lblUDMSfuso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblUDMSfuso.ForeColor = System.Drawing.Color.White
        Me._lblUDMSfuso.Location = New System.Drawing.Point(139, 91)
        Me._lblUDMSfuso.Name = "_lblUDMSfuso"
        Me._lblUDMSfuso.Size = New System.Drawing.Size(65, 13)
        Me._lblUDMSfuso.TabIndex = 128
        Me._lblUDMSfuso.Text = "UDMSfuso"
        Me._lblUDMSfuso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_lblGoldenrod
        '
        Me._lblGoldenrod.BackColor = System.Drawing.Color.Goldenrod
        Me._lblGoldenrod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblGoldenrod.Location = New System.Drawing.Point(12, 323)
        Me._lblGoldenrod.Name = "_lblGoldenrod"
        Me._lblGoldenrod.Size = New System.Drawing.Size(15, 15)
        Me._lblGoldenrod.TabIndex = 130
        Me._lblGoldenrod.Visible = False
        '
        '_lblDescGoldenrod
        '
        Me._lblDescGoldenrod.AutoSize = True
        Me._lblDescGoldenrod.Location = New System.Drawing.Point(44, 324)
        Me._lblDescGoldenrod.Name = "_lblDescGoldenrod"
        Me._lblDescGoldenrod.Size = New System.Drawing.Size(106, 13)
        Me._lblDescGoldenrod.TabIndex = 131
        Me._lblDescGoldenrod.Text = "Copia nella Clipboard"
        Me._lblDescGoldenrod.Visible = False
        '
        '_lblListino5
        '
        Me._lblListino5.BackColor = System.Drawing.Color.White
        Me._lblListino5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblListino5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblListino5.ForeColor = System.Drawing.Color.Black
        Me._lblListino5.Location = New System.Drawing.Point(123, 196)
        Me._lblListino5.Name = "_lblListino5"
        Me._lblListino5.Size = New System.Drawing.Size(100, 26)
        Me._lblListino5.TabIndex = 151
        Me._lblListino5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(230, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "Listino 2"
        '
        '_lblTipologiaProdotto
        '
        Me._lblTipologiaProdotto.AutoSize = True
        Me._lblTipologiaProdotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblTipologiaProdotto.ForeColor = System.Drawing.Color.White
        Me._lblTipologiaProdotto.Location = New System.Drawing.Point(209, 18)
        Me._lblTipologiaProdotto.Name = "_lblTipologiaProdotto"
        Me._lblTipologiaProdotto.Size = New System.Drawing.Size(128, 13)
        Me._lblTipologiaProdotto.TabIndex = 150
        Me._lblTipologiaProdotto.Text = "TIPOLOGIA PRODOTTO"
        '
        '_lblListino1
        '
        Me._lblListino1.BackColor = System.Drawing.Color.White
        Me._lblListino1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblListino1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblListino1.ForeColor = System.Drawing.Color.Black
        Me._lblListino1.Location = New System.Drawing.Point(123, 80)
        Me._lblListino1.Name = "_lblListino1"
        Me._lblListino1.Size = New System.Drawing.Size(100, 26)
        Me._lblListino1.TabIndex = 153
        Me._lblListino1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblListino2
        '
        Me._lblListino2.BackColor = System.Drawing.Color.White
        Me._lblListino2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblListino2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblListino2.ForeColor = System.Drawing.Color.Black
        Me._lblListino2.Location = New System.Drawing.Point(123, 109)
        Me._lblListino2.Name = "_lblListino2"
        Me._lblListino2.Size = New System.Drawing.Size(100, 26)
        Me._lblListino2.TabIndex = 155
        Me._lblListino2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescPrezzoVendita
        '
        Me._lblDescPrezzoVendita.AutoSize = True
        Me._lblDescPrezzoVendita.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._lblDescPrezzoVendita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescPrezzoVendita.ForeColor = System.Drawing.Color.White
        Me._lblDescPrezzoVendita.Location = New System.Drawing.Point(120, 64)
        Me._lblDescPrezzoVendita.Name = "_lblDescPrezzoVendita"
        Me._lblDescPrezzoVendita.Size = New System.Drawing.Size(98, 13)
        Me._lblDescPrezzoVendita.TabIndex = 116
        Me._lblDescPrezzoVendita.Text = "Prezzo Vendita in €"
        '
        '_lblListino4
        '
        Me._lblListino4.BackColor = System.Drawing.Color.White
        Me._lblListino4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblListino4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblListino4.ForeColor = System.Drawing.Color.Black
        Me._lblListino4.Location = New System.Drawing.Point(123, 167)
        Me._lblListino4.Name = "_lblListino4"
        Me._lblListino4.Size = New System.Drawing.Size(100, 26)
        Me._lblListino4.TabIndex = 157
        Me._lblListino4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblPrezzoAcquisto
        '
        Me._lblPrezzoAcquisto.BackColor = System.Drawing.Color.White
        Me._lblPrezzoAcquisto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblPrezzoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrezzoAcquisto.ForeColor = System.Drawing.Color.Black
        Me._lblPrezzoAcquisto.Location = New System.Drawing.Point(14, 80)
        Me._lblPrezzoAcquisto.Name = "_lblPrezzoAcquisto"
        Me._lblPrezzoAcquisto.Size = New System.Drawing.Size(100, 26)
        Me._lblPrezzoAcquisto.TabIndex = 115
        Me._lblPrezzoAcquisto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblListino3
        '
        Me._lblListino3.BackColor = System.Drawing.Color.White
        Me._lblListino3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblListino3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblListino3.ForeColor = System.Drawing.Color.Black
        Me._lblListino3.Location = New System.Drawing.Point(123, 138)
        Me._lblListino3.Name = "_lblListino3"
        Me._lblListino3.Size = New System.Drawing.Size(100, 26)
        Me._lblListino3.TabIndex = 159
        Me._lblListino3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '_lblDescPrezzoAcquisto
        '
        Me._lblDescPrezzoAcquisto.AutoSize = True
        Me._lblDescPrezzoAcquisto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescPrezzoAcquisto.ForeColor = System.Drawing.Color.White
        Me._lblDescPrezzoAcquisto.Location = New System.Drawing.Point(12, 64)
        Me._lblDescPrezzoAcquisto.Name = "_lblDescPrezzoAcquisto"
        Me._lblDescPrezzoAcquisto.Size = New System.Drawing.Size(103, 13)
        Me._lblDescPrezzoAcquisto.TabIndex = 114
        Me._lblDescPrezzoAcquisto.Text = "Prezzo Acquisto in €"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(230, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 160
        Me.Label10.Text = "Listino 1"
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.BackColor = System.Drawing.Color.White
        Me._lblDenominazione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblDenominazione.ForeColor = System.Drawing.Color.Black
        Me._lblDenominazione.Location = New System.Drawing.Point(123, 35)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(254, 20)
        Me._lblDenominazione.TabIndex = 106
        Me._lblDenominazione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(230, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 161
        Me.Label4.Text = "Listino 3"
        '
        '_lblDescDesnominazione
        '
        Me._lblDescDesnominazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescDesnominazione.ForeColor = System.Drawing.Color.White
        Me._lblDescDesnominazione.Location = New System.Drawing.Point(123, 18)
        Me._lblDescDesnominazione.Name = "_lblDescDesnominazione"
        Me._lblDescDesnominazione.Size = New System.Drawing.Size(98, 13)
        Me._lblDescDesnominazione.TabIndex = 105
        Me._lblDescDesnominazione.Text = "Denominazione"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(230, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 162
        Me.Label6.Text = "Listino 4"
        '
        '_lblDescCodiceArtFor
        '
        Me._lblDescCodiceArtFor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblDescCodiceArtFor.ForeColor = System.Drawing.Color.White
        Me._lblDescCodiceArtFor.Location = New System.Drawing.Point(12, 18)
        Me._lblDescCodiceArtFor.Name = "_lblDescCodiceArtFor"
        Me._lblDescCodiceArtFor.Size = New System.Drawing.Size(109, 13)
        Me._lblDescCodiceArtFor.TabIndex = 103
        Me._lblDescCodiceArtFor.Text = "Cod. Fornitore"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(230, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 163
        Me.Label8.Text = "Listino 5"
        '
        '_lblCodiceArtFor
        '
        Me._lblCodiceArtFor.BackColor = System.Drawing.Color.White
        Me._lblCodiceArtFor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._lblCodiceArtFor.ForeColor = System.Drawing.Color.Black
        Me._lblCodiceArtFor.Location = New System.Drawing.Point(14, 35)
        Me._lblCodiceArtFor.Name = "_lblCodiceArtFor"
        Me._lblCodiceArtFor.Size = New System.Drawing.Size(103, 20)
        Me._lblCodiceArtFor.TabIndex = 104
        Me._lblCodiceArtFor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_gbInfo
        '
        Me._gbInfo.Controls.Add(Me._lblTipologiaProdotto)
        Me._gbInfo.Controls.Add(Me._lblCodiceArtFor)
        Me._gbInfo.Controls.Add(Me.Label8)
        Me._gbInfo.Controls.Add(Me._lblDescCodiceArtFor)
        Me._gbInfo.Controls.Add(Me.Label6)
        Me._gbInfo.Controls.Add(Me._lblDescDesnominazione)
        Me._gbInfo.Controls.Add(Me.Label4)
        Me._gbInfo.Controls.Add(Me._lblDenominazione)
        Me._gbInfo.Controls.Add(Me.Label10)
        Me._gbInfo.Controls.Add(Me._lblDescPrezzoAcquisto)
        Me._gbInfo.Controls.Add(Me._lblListino3)
        Me._gbInfo.Controls.Add(Me._lblPrezzoAcquisto)
        Me._gbInfo.Controls.Add(Me._lblListino4)
        Me._gbInfo.Controls.Add(Me._lblDescPrezzoVendita)
        Me._gbInfo.Controls.Add(Me._lblListino2)
        Me._gbInfo.Controls.Add(Me._lblListino1)
        Me._gbInfo.Controls.Add(Me.Label3)
        Me._gbInfo.Controls.Add(Me._lblListino5)
        Me._gbInfo.ForeColor = System.Drawing.Color.White
        Me._gbInfo.Location = New System.Drawing.Point(12, 130)
        Me._gbInfo.Name = "_gbInfo"
        Me._gbInfo.Size = New System.Drawing.Size(393, 251)
        Me._gbInfo.TabIndex = 127
        Me._gbInfo.TabStop = False
        Me._gbInfo.Text = "    Info"
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(538, 397)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(112, 50)
        Me._bnAnnulla.TabIndex = 95
        Me._bnAnnulla.Text = "ANNULLA"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnConferma
        '
        Me._bnConferma.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnConferma.ForeColor = System.Drawing.Color.White
        Me._bnConferma.Location = New System.Drawing.Point(11, 397)
        Me._bnConferma.Name = "_bnConferma"
        Me._bnConferma.Size = New System.Drawing.Size(115, 50)
        Me._bnConferma.TabIndex = 94
        Me._bnConferma.Text = "CONFERMA"
        Me._bnConferma.UseVisualStyleBackColor = False
        '
        '_btnParametriRiordinoArticolo
        '
        Me._btnParametriRiordinoArticolo.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnParametriRiordinoArticolo.ForeColor = System.Drawing.Color.White
        Me._btnParametriRiordinoArticolo.Location = New System.Drawing.Point(330, 397)
        Me._btnParametriRiordinoArticolo.Name = "_btnParametriRiordinoArticolo"
        Me._btnParametriRiordinoArticolo.Size = New System.Drawing.Size(100, 50)
        Me._btnParametriRiordinoArticolo.TabIndex = 98
        Me._btnParametriRiordinoArticolo.Text = "Parametri Riordino Articolo"
        Me._btnParametriRiordinoArticolo.UseVisualStyleBackColor = False
        '
        '_btnAnagrafica
        '
        Me._btnAnagrafica.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._btnAnagrafica.ForeColor = System.Drawing.Color.White
        Me._btnAnagrafica.Location = New System.Drawing.Point(224, 397)
        Me._btnAnagrafica.Name = "_btnAnagrafica"
        Me._btnAnagrafica.Size = New System.Drawing.Size(100, 50)
        Me._btnAnagrafica.TabIndex = 149
        Me._btnAnagrafica.Text = "Anagrafica"
        Me._btnAnagrafica.UseVisualStyleBackColor = False
        '
        '_gbCausali
        '
        Me._gbCausali.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._gbCausali.Controls.Add(Me._cmbCausali)
        Me._gbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me._gbCausali.ForeColor = System.Drawing.Color.White
        Me._gbCausali.Location = New System.Drawing.Point(418, 318)
        Me._gbCausali.Name = "_gbCausali"
        Me._gbCausali.Size = New System.Drawing.Size(233, 63)
        Me._gbCausali.TabIndex = 257
        Me._gbCausali.TabStop = False
        Me._gbCausali.Text = "Causale"
        Me._gbCausali.Visible = False
        '
        '_cmbCausali
        '
        Me._cmbCausali.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCausali.Enabled = False
        Me._cmbCausali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbCausali.FormattingEnabled = True
        Me._cmbCausali.Location = New System.Drawing.Point(10, 21)
        Me._cmbCausali.Name = "_cmbCausali"
        Me._cmbCausali.Size = New System.Drawing.Size(216, 28)
        Me._cmbCausali.TabIndex = 259
        Me._cmbCausali.Visible = False
        '
        'A037_GiacenzeProdotto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(663, 455)
        Me.Controls.Add(Me._gbCausali)
        Me.Controls.Add(Me._gbInfo)
        Me.Controls.Add(Me._btnAnagrafica)
        Me.Controls.Add(Me._lblDescGoldenrod)
        Me.Controls.Add(Me._lblGoldenrod)
        Me.Controls.Add(Me._grbGiacenzeElemento)
        Me.Controls.Add(Me._grbGiacenzeTotali)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._lsvElementiCollegati)
        Me.Controls.Add(Me._lblCodiceArticolo)
        Me.Controls.Add(Me._lblDescCodiceArticolo)
        Me.Controls.Add(Me._lblCodiceProdotto)
        Me.Controls.Add(Me._lblDescCodiceProdotto)
        Me.Controls.Add(Me._btnParametriRiordinoArticolo)
        Me.Controls.Add(Me._bnConferma)
        Me.Controls.Add(Me._lblPrezzoVendita)
        Me.Controls.Add(Me._bnAnnulla)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A037_GiacenzeProdotto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._grbGiacenzeTotali.ResumeLayout(False)
        Me._grbGiacenzeElemento.ResumeLayout(False)
        Me._gbInfo.ResumeLayout(False)
        Me._gbInfo.PerformLayout()
        Me._gbCausali.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblDescCodiceProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblDescCodiceArticolo As System.Windows.Forms.Label
    Friend WithEvents _lsvElementiCollegati As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents _lblPrezzoVendita As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiacenzaArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblGiacenzaArticolo As System.Windows.Forms.Label
    Friend WithEvents _lblGiacenzaInConfezione As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiacenzaInConfezione As System.Windows.Forms.Label
    Friend WithEvents _lblGiacenzaTotale As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiacenzaTotale As System.Windows.Forms.Label
    Friend WithEvents _lblGiacenzaSfusoInPezzi As System.Windows.Forms.Label
    Friend WithEvents _lblDescGiacenzaSfusoInPezzi As System.Windows.Forms.Label
    Friend WithEvents _grbGiacenzeTotali As System.Windows.Forms.GroupBox
    Friend WithEvents _grbGiacenzeElemento As System.Windows.Forms.GroupBox
    Friend WithEvents _lblGiacenzaProdotto As System.Windows.Forms.Label
    Friend WithEvents _ckbUDMA As System.Windows.Forms.CheckBox
    Friend WithEvents _lblSfusoInUDMA As System.Windows.Forms.Label
    Friend WithEvents _lblDescSfusoInUDMA As System.Windows.Forms.Label
    Friend WithEvents _lblUDMSfuso As System.Windows.Forms.Label
    Friend WithEvents _lblLEDRettInData As System.Windows.Forms.Label
    Friend WithEvents _lblGoldenrod As System.Windows.Forms.Label
    Friend WithEvents _lblDescGoldenrod As System.Windows.Forms.Label
    Friend WithEvents _lblListino5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents _lblTipologiaProdotto As System.Windows.Forms.Label
    Friend WithEvents _lblListino1 As System.Windows.Forms.Label
    Friend WithEvents _lblListino2 As System.Windows.Forms.Label
    Friend WithEvents _lblDescPrezzoVendita As System.Windows.Forms.Label
    Friend WithEvents _lblListino4 As System.Windows.Forms.Label
    Friend WithEvents _lblPrezzoAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblListino3 As System.Windows.Forms.Label
    Friend WithEvents _lblDescPrezzoAcquisto As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _lblDescDesnominazione As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents _lblDescCodiceArtFor As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _lblCodiceArtFor As System.Windows.Forms.Label
    Friend WithEvents _gbInfo As System.Windows.Forms.GroupBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _btnParametriRiordinoArticolo As System.Windows.Forms.Button
    Friend WithEvents _btnAnagrafica As System.Windows.Forms.Button
    Friend WithEvents _gbCausali As GroupBox
    Friend WithEvents _cmbCausali As ComboBox
End Class
