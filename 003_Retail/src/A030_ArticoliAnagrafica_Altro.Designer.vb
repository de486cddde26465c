<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A030_ArticoliAnagrafica_Altro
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
        Me.components = New System.ComponentModel.Container()
        Me._bnBack = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me._tbDischi = New System.Windows.Forms.TabPage()
        Me._txtScontoPerc = New Retail.textBoxCustomPlus(Me.components)
        Me._txt_PrezzoLordo = New Retail.textBoxCustomPlus(Me.components)
        Me._txtqtaformato = New Retail.textBoxCustomPlus(Me.components)
        Me._txtReleaseDiscogs = New Retail.textBoxCustomPlus(Me.components)
        Me._lblPrzLordo = New System.Windows.Forms.Label()
        Me._cmbCategoria = New System.Windows.Forms.ComboBox()
        Me._lblCategoria = New System.Windows.Forms.Label()
        Me._cmbReparto = New System.Windows.Forms.ComboBox()
        Me._lblReparto = New System.Windows.Forms.Label()
        Me._cmbCondizioniCopertina = New System.Windows.Forms.ComboBox()
        Me._lblCond_Copertina = New System.Windows.Forms.Label()
        Me._cmbCondizioniDisco = New System.Windows.Forms.ComboBox()
        Me._lblCondizioniDisco = New System.Windows.Forms.Label()
        Me._chkOfferta = New System.Windows.Forms.CheckBox()
        Me._lblScontoPerc = New System.Windows.Forms.Label()
        Me._txt_locazione = New System.Windows.Forms.TextBox()
        Me._lblLocation = New System.Windows.Forms.Label()
        Me._lblqtaformato = New System.Windows.Forms.Label()
        Me._txtEtichetta = New System.Windows.Forms.TextBox()
        Me._lblEtichetta = New System.Windows.Forms.Label()
        Me._txt_titolo = New System.Windows.Forms.TextBox()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me._txtAutore = New System.Windows.Forms.TextBox()
        Me._lblAutore = New System.Windows.Forms.Label()
        Me._lblRelease = New System.Windows.Forms.Label()
        Me._bnExpDiscogs = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me._tbDischi.SuspendLayout()
        Me.SuspendLayout()
        '
        '_bnBack
        '
        Me._bnBack.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnBack.ForeColor = System.Drawing.Color.White
        Me._bnBack.Location = New System.Drawing.Point(355, 430)
        Me._bnBack.Name = "_bnBack"
        Me._bnBack.Size = New System.Drawing.Size(113, 52)
        Me._bnBack.TabIndex = 1
        Me._bnBack.Text = "CHIUDI"
        Me._bnBack.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me._tbDischi)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.TabControl1.Location = New System.Drawing.Point(10, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(457, 417)
        Me.TabControl1.TabIndex = 0
        '
        '_tbDischi
        '
        Me._tbDischi.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._tbDischi.Controls.Add(Me._txtScontoPerc)
        Me._tbDischi.Controls.Add(Me._txt_PrezzoLordo)
        Me._tbDischi.Controls.Add(Me._txtqtaformato)
        Me._tbDischi.Controls.Add(Me._txtReleaseDiscogs)
        Me._tbDischi.Controls.Add(Me._lblPrzLordo)
        Me._tbDischi.Controls.Add(Me._cmbCategoria)
        Me._tbDischi.Controls.Add(Me._lblCategoria)
        Me._tbDischi.Controls.Add(Me._cmbReparto)
        Me._tbDischi.Controls.Add(Me._lblReparto)
        Me._tbDischi.Controls.Add(Me._cmbCondizioniCopertina)
        Me._tbDischi.Controls.Add(Me._lblCond_Copertina)
        Me._tbDischi.Controls.Add(Me._cmbCondizioniDisco)
        Me._tbDischi.Controls.Add(Me._lblCondizioniDisco)
        Me._tbDischi.Controls.Add(Me._chkOfferta)
        Me._tbDischi.Controls.Add(Me._lblScontoPerc)
        Me._tbDischi.Controls.Add(Me._txt_locazione)
        Me._tbDischi.Controls.Add(Me._lblLocation)
        Me._tbDischi.Controls.Add(Me._lblqtaformato)
        Me._tbDischi.Controls.Add(Me._txtEtichetta)
        Me._tbDischi.Controls.Add(Me._lblEtichetta)
        Me._tbDischi.Controls.Add(Me._txt_titolo)
        Me._tbDischi.Controls.Add(Me.lblTitolo)
        Me._tbDischi.Controls.Add(Me._txtAutore)
        Me._tbDischi.Controls.Add(Me._lblAutore)
        Me._tbDischi.Controls.Add(Me._lblRelease)
        Me._tbDischi.ForeColor = System.Drawing.Color.White
        Me._tbDischi.Location = New System.Drawing.Point(4, 29)
        Me._tbDischi.Name = "_tbDischi"
        Me._tbDischi.Padding = New System.Windows.Forms.Padding(3)
        Me._tbDischi.Size = New System.Drawing.Size(449, 384)
        Me._tbDischi.TabIndex = 0
        Me._tbDischi.Text = "Gestione Dischi"
        '
        '_txtScontoPerc
        '
        Me._txtScontoPerc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtScontoPerc.ForeColor = System.Drawing.Color.Black
        Me._txtScontoPerc.Location = New System.Drawing.Point(255, 30)
        Me._txtScontoPerc.Name = "_txtScontoPerc"
        Me._txtScontoPerc.Size = New System.Drawing.Size(73, 26)
        Me._txtScontoPerc.TabIndex = 63
        Me._txtScontoPerc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtScontoPerc.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtScontoPerc.BELNEZA_caratteriConsentiti = CType("D"c, Char)
        Me._txtScontoPerc.BELNEZA_consentiZeroIniziale = True
        Me._txtScontoPerc.BELNEZA_ConvalidaTestoEditato = False
        Me._txtScontoPerc.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtScontoPerc.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txtScontoPerc.BELNEZA_RossoSeNegativo = True
        Me._txtScontoPerc.BELNEZA_Segno = False
        '
        '_txt_PrezzoLordo
        '
        Me._txt_PrezzoLordo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txt_PrezzoLordo.ForeColor = System.Drawing.Color.Black
        Me._txt_PrezzoLordo.Location = New System.Drawing.Point(175, 30)
        Me._txt_PrezzoLordo.Name = "_txt_PrezzoLordo"
        Me._txt_PrezzoLordo.Size = New System.Drawing.Size(73, 26)
        Me._txt_PrezzoLordo.TabIndex = 62
        Me._txt_PrezzoLordo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txt_PrezzoLordo.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txt_PrezzoLordo.BELNEZA_caratteriConsentiti = CType("D"c, Char)
        Me._txt_PrezzoLordo.BELNEZA_consentiZeroIniziale = True
        Me._txt_PrezzoLordo.BELNEZA_ConvalidaTestoEditato = False
        Me._txt_PrezzoLordo.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txt_PrezzoLordo.BELNEZA_limiteImmissionePosizioniDecimali = 2
        Me._txt_PrezzoLordo.BELNEZA_RossoSeNegativo = True
        Me._txt_PrezzoLordo.BELNEZA_Segno = False
        '
        '_txtqtaformato
        '
        Me._txtqtaformato.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtqtaformato.ForeColor = System.Drawing.Color.Black
        Me._txtqtaformato.Location = New System.Drawing.Point(94, 30)
        Me._txtqtaformato.Name = "_txtqtaformato"
        Me._txtqtaformato.Size = New System.Drawing.Size(73, 26)
        Me._txtqtaformato.TabIndex = 61
        Me._txtqtaformato.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtqtaformato.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtqtaformato.BELNEZA_caratteriConsentiti = CType("I"c, Char)
        Me._txtqtaformato.BELNEZA_consentiZeroIniziale = False
        Me._txtqtaformato.BELNEZA_ConvalidaTestoEditato = False
        Me._txtqtaformato.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtqtaformato.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtqtaformato.BELNEZA_RossoSeNegativo = True
        Me._txtqtaformato.BELNEZA_Segno = False
        '
        '_txtReleaseDiscogs
        '
        Me._txtReleaseDiscogs.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtReleaseDiscogs.ForeColor = System.Drawing.Color.Black
        Me._txtReleaseDiscogs.Location = New System.Drawing.Point(14, 30)
        Me._txtReleaseDiscogs.Name = "_txtReleaseDiscogs"
        Me._txtReleaseDiscogs.Size = New System.Drawing.Size(73, 26)
        Me._txtReleaseDiscogs.TabIndex = 60
        Me._txtReleaseDiscogs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._txtReleaseDiscogs.BELNEZA_AllineaTestoEditatoaDX = False
        Me._txtReleaseDiscogs.BELNEZA_caratteriConsentiti = CType("I"c, Char)
        Me._txtReleaseDiscogs.BELNEZA_consentiZeroIniziale = True
        Me._txtReleaseDiscogs.BELNEZA_ConvalidaTestoEditato = False
        Me._txtReleaseDiscogs.BELNEZA_limiteImmissioneCaratteriTotali = -1
        Me._txtReleaseDiscogs.BELNEZA_limiteImmissionePosizioniDecimali = -1
        Me._txtReleaseDiscogs.BELNEZA_RossoSeNegativo = True
        Me._txtReleaseDiscogs.BELNEZA_Segno = False
        '
        '_lblPrzLordo
        '
        Me._lblPrzLordo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrzLordo.ForeColor = System.Drawing.Color.White
        Me._lblPrzLordo.Location = New System.Drawing.Point(171, 13)
        Me._lblPrzLordo.Name = "_lblPrzLordo"
        Me._lblPrzLordo.Size = New System.Drawing.Size(86, 20)
        Me._lblPrzLordo.TabIndex = 59
        Me._lblPrzLordo.Text = "Prezzo Lordo"
        '
        '_cmbCategoria
        '
        Me._cmbCategoria.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbCategoria.Items.AddRange(New Object() {"test3"})
        Me._cmbCategoria.Location = New System.Drawing.Point(230, 340)
        Me._cmbCategoria.Name = "_cmbCategoria"
        Me._cmbCategoria.Size = New System.Drawing.Size(203, 28)
        Me._cmbCategoria.TabIndex = 12
        '
        '_lblCategoria
        '
        Me._lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCategoria.ForeColor = System.Drawing.Color.White
        Me._lblCategoria.Location = New System.Drawing.Point(228, 320)
        Me._lblCategoria.Name = "_lblCategoria"
        Me._lblCategoria.Size = New System.Drawing.Size(100, 20)
        Me._lblCategoria.TabIndex = 57
        Me._lblCategoria.Text = "Categoria"
        '
        '_cmbReparto
        '
        Me._cmbReparto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmbReparto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbReparto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbReparto.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbReparto.Items.AddRange(New Object() {"test2"})
        Me._cmbReparto.Location = New System.Drawing.Point(18, 340)
        Me._cmbReparto.Name = "_cmbReparto"
        Me._cmbReparto.Size = New System.Drawing.Size(204, 28)
        Me._cmbReparto.TabIndex = 11
        '
        '_lblReparto
        '
        Me._lblReparto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblReparto.ForeColor = System.Drawing.Color.White
        Me._lblReparto.Location = New System.Drawing.Point(17, 321)
        Me._lblReparto.Name = "_lblReparto"
        Me._lblReparto.Size = New System.Drawing.Size(100, 20)
        Me._lblReparto.TabIndex = 56
        Me._lblReparto.Text = "Reparto"
        '
        '_cmbCondizioniCopertina
        '
        Me._cmbCondizioniCopertina.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmbCondizioniCopertina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCondizioniCopertina.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbCondizioniCopertina.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbCondizioniCopertina.Items.AddRange(New Object() {"test1"})
        Me._cmbCondizioniCopertina.Location = New System.Drawing.Point(228, 286)
        Me._cmbCondizioniCopertina.Name = "_cmbCondizioniCopertina"
        Me._cmbCondizioniCopertina.Size = New System.Drawing.Size(204, 28)
        Me._cmbCondizioniCopertina.TabIndex = 10
        '
        '_lblCond_Copertina
        '
        Me._lblCond_Copertina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCond_Copertina.ForeColor = System.Drawing.Color.White
        Me._lblCond_Copertina.Location = New System.Drawing.Point(227, 267)
        Me._lblCond_Copertina.Name = "_lblCond_Copertina"
        Me._lblCond_Copertina.Size = New System.Drawing.Size(139, 20)
        Me._lblCond_Copertina.TabIndex = 54
        Me._lblCond_Copertina.Text = "Condizioni della Copertina"
        '
        '_cmbCondizioniDisco
        '
        Me._cmbCondizioniDisco.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._cmbCondizioniDisco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._cmbCondizioniDisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._cmbCondizioniDisco.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cmbCondizioniDisco.Items.AddRange(New Object() {"test"})
        Me._cmbCondizioniDisco.Location = New System.Drawing.Point(18, 286)
        Me._cmbCondizioniDisco.Name = "_cmbCondizioniDisco"
        Me._cmbCondizioniDisco.Size = New System.Drawing.Size(204, 28)
        Me._cmbCondizioniDisco.TabIndex = 9
        '
        '_lblCondizioniDisco
        '
        Me._lblCondizioniDisco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblCondizioniDisco.ForeColor = System.Drawing.Color.White
        Me._lblCondizioniDisco.Location = New System.Drawing.Point(17, 267)
        Me._lblCondizioniDisco.Name = "_lblCondizioniDisco"
        Me._lblCondizioniDisco.Size = New System.Drawing.Size(100, 20)
        Me._lblCondizioniDisco.TabIndex = 53
        Me._lblCondizioniDisco.Text = "Condizioni del disco"
        '
        '_chkOfferta
        '
        Me._chkOfferta.AutoSize = True
        Me._chkOfferta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkOfferta.Location = New System.Drawing.Point(365, 27)
        Me._chkOfferta.Name = "_chkOfferta"
        Me._chkOfferta.Size = New System.Drawing.Size(75, 36)
        Me._chkOfferta.TabIndex = 4
        Me._chkOfferta.Text = "Accetta " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Offerte"
        Me._chkOfferta.UseVisualStyleBackColor = True
        '
        '_lblScontoPerc
        '
        Me._lblScontoPerc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblScontoPerc.ForeColor = System.Drawing.Color.White
        Me._lblScontoPerc.Location = New System.Drawing.Point(254, 14)
        Me._lblScontoPerc.Name = "_lblScontoPerc"
        Me._lblScontoPerc.Size = New System.Drawing.Size(76, 20)
        Me._lblScontoPerc.TabIndex = 34
        Me._lblScontoPerc.Text = "Sconto %"
        '
        '_txt_locazione
        '
        Me._txt_locazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txt_locazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txt_locazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txt_locazione.Location = New System.Drawing.Point(18, 229)
        Me._txt_locazione.MaxLength = 100
        Me._txt_locazione.Name = "_txt_locazione"
        Me._txt_locazione.Size = New System.Drawing.Size(413, 26)
        Me._txt_locazione.TabIndex = 8
        '
        '_lblLocation
        '
        Me._lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLocation.ForeColor = System.Drawing.Color.White
        Me._lblLocation.Location = New System.Drawing.Point(16, 212)
        Me._lblLocation.Name = "_lblLocation"
        Me._lblLocation.Size = New System.Drawing.Size(100, 20)
        Me._lblLocation.TabIndex = 32
        Me._lblLocation.Text = "Posizione"
        '
        '_lblqtaformato
        '
        Me._lblqtaformato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblqtaformato.ForeColor = System.Drawing.Color.White
        Me._lblqtaformato.Location = New System.Drawing.Point(92, 13)
        Me._lblqtaformato.Name = "_lblqtaformato"
        Me._lblqtaformato.Size = New System.Drawing.Size(74, 20)
        Me._lblqtaformato.TabIndex = 30
        Me._lblqtaformato.Text = "Qta Formato"
        '
        '_txtEtichetta
        '
        Me._txtEtichetta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtEtichetta.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtEtichetta.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtEtichetta.Location = New System.Drawing.Point(15, 82)
        Me._txtEtichetta.MaxLength = 100
        Me._txtEtichetta.Name = "_txtEtichetta"
        Me._txtEtichetta.Size = New System.Drawing.Size(416, 26)
        Me._txtEtichetta.TabIndex = 5
        '
        '_lblEtichetta
        '
        Me._lblEtichetta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblEtichetta.ForeColor = System.Drawing.Color.White
        Me._lblEtichetta.Location = New System.Drawing.Point(13, 65)
        Me._lblEtichetta.Name = "_lblEtichetta"
        Me._lblEtichetta.Size = New System.Drawing.Size(100, 20)
        Me._lblEtichetta.TabIndex = 28
        Me._lblEtichetta.Text = "Etichetta"
        '
        '_txt_titolo
        '
        Me._txt_titolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txt_titolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txt_titolo.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txt_titolo.Location = New System.Drawing.Point(16, 130)
        Me._txt_titolo.MaxLength = 100
        Me._txt_titolo.Name = "_txt_titolo"
        Me._txt_titolo.Size = New System.Drawing.Size(415, 26)
        Me._txt_titolo.TabIndex = 6
        '
        'lblTitolo
        '
        Me.lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitolo.ForeColor = System.Drawing.Color.White
        Me.lblTitolo.Location = New System.Drawing.Point(14, 113)
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Size = New System.Drawing.Size(100, 20)
        Me.lblTitolo.TabIndex = 26
        Me.lblTitolo.Text = "Titolo"
        '
        '_txtAutore
        '
        Me._txtAutore.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me._txtAutore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me._txtAutore.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtAutore.Location = New System.Drawing.Point(17, 180)
        Me._txtAutore.MaxLength = 100
        Me._txtAutore.Name = "_txtAutore"
        Me._txtAutore.Size = New System.Drawing.Size(414, 26)
        Me._txtAutore.TabIndex = 7
        '
        '_lblAutore
        '
        Me._lblAutore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblAutore.ForeColor = System.Drawing.Color.White
        Me._lblAutore.Location = New System.Drawing.Point(15, 163)
        Me._lblAutore.Name = "_lblAutore"
        Me._lblAutore.Size = New System.Drawing.Size(100, 20)
        Me._lblAutore.TabIndex = 24
        Me._lblAutore.Text = "Autore"
        '
        '_lblRelease
        '
        Me._lblRelease.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblRelease.ForeColor = System.Drawing.Color.White
        Me._lblRelease.Location = New System.Drawing.Point(11, 13)
        Me._lblRelease.Name = "_lblRelease"
        Me._lblRelease.Size = New System.Drawing.Size(100, 20)
        Me._lblRelease.TabIndex = 2
        Me._lblRelease.Text = "Codice Release"
        '
        '_bnExpDiscogs
        '
        Me._bnExpDiscogs.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnExpDiscogs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnExpDiscogs.ForeColor = System.Drawing.Color.White
        Me._bnExpDiscogs.Location = New System.Drawing.Point(10, 430)
        Me._bnExpDiscogs.Name = "_bnExpDiscogs"
        Me._bnExpDiscogs.Size = New System.Drawing.Size(134, 52)
        Me._bnExpDiscogs.TabIndex = 20
        Me._bnExpDiscogs.Text = "Export For Discogs"
        Me._bnExpDiscogs.UseVisualStyleBackColor = False
        '
        'A030_ArticoliAnagrafica_Altro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(480, 503)
        Me.Controls.Add(Me._bnExpDiscogs)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me._bnBack)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A030_ArticoliAnagrafica_Altro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TabControl1.ResumeLayout(False)
        Me._tbDischi.ResumeLayout(False)
        Me._tbDischi.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _bnBack As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents _tbDischi As System.Windows.Forms.TabPage
    Friend WithEvents _txt_locazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblLocation As System.Windows.Forms.Label
    Friend WithEvents _txtEtichetta As System.Windows.Forms.TextBox
    Friend WithEvents _lblEtichetta As System.Windows.Forms.Label
    Friend WithEvents _txt_titolo As System.Windows.Forms.TextBox
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents _txtAutore As System.Windows.Forms.TextBox
    Friend WithEvents _lblAutore As System.Windows.Forms.Label
    Friend WithEvents _lblRelease As System.Windows.Forms.Label
    Friend WithEvents _lblScontoPerc As System.Windows.Forms.Label
    Friend WithEvents _cmbCondizioniDisco As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbReparto As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCondizioniDisco As System.Windows.Forms.Label
    Friend WithEvents _chkOfferta As System.Windows.Forms.CheckBox
    Friend WithEvents _cmbCondizioniCopertina As System.Windows.Forms.ComboBox
    Friend WithEvents _lblCond_Copertina As System.Windows.Forms.Label
    Friend WithEvents _lblReparto As System.Windows.Forms.Label
    Friend WithEvents _lblCategoria As System.Windows.Forms.Label
    Friend WithEvents _txtScontoPerc As Retail.textBoxCustomPlus
    Friend WithEvents _txt_PrezzoLordo As Retail.textBoxCustomPlus
    Friend WithEvents _txtqtaformato As Retail.textBoxCustomPlus
    Friend WithEvents _txtReleaseDiscogs As Retail.textBoxCustomPlus
    Friend WithEvents _lblPrzLordo As System.Windows.Forms.Label
    Friend WithEvents _lblqtaformato As System.Windows.Forms.Label
    Friend WithEvents _bnExpDiscogs As System.Windows.Forms.Button
End Class
