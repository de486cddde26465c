<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A090_StampeAnagrafiche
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._lblOutOperazione = New System.Windows.Forms.Label()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnEsegui = New System.Windows.Forms.Button()
        Me._gbFiltri = New System.Windows.Forms.GroupBox()
        Me._txtEdicola = New System.Windows.Forms.TextBox()
        Me._rbEdicola = New System.Windows.Forms.RadioButton()
        Me._bnEdicola = New System.Windows.Forms.Button()
        Me._rbMarca = New System.Windows.Forms.RadioButton()
        Me._bnMarche = New System.Windows.Forms.Button()
        Me._txtMarche = New System.Windows.Forms.TextBox()
        Me._bnAliquoteIva = New System.Windows.Forms.Button()
        Me._txtAliquoteIva = New System.Windows.Forms.TextBox()
        Me._rbReparti = New System.Windows.Forms.RadioButton()
        Me._bnReparti = New System.Windows.Forms.Button()
        Me._txtReparti = New System.Windows.Forms.TextBox()
        Me._rbFornitore = New System.Windows.Forms.RadioButton()
        Me._bnFornitore = New System.Windows.Forms.Button()
        Me._txtFornitore = New System.Windows.Forms.TextBox()
        Me._rbCategoria = New System.Windows.Forms.RadioButton()
        Me._bnCategoria = New System.Windows.Forms.Button()
        Me._txtCategoria = New System.Windows.Forms.TextBox()
        Me._rbGruppo = New System.Windows.Forms.RadioButton()
        Me._bnGruppo = New System.Windows.Forms.Button()
        Me._txtGruppo = New System.Windows.Forms.TextBox()
        Me._txtProdotti = New System.Windows.Forms.TextBox()
        Me._rbProdotti = New System.Windows.Forms.RadioButton()
        Me._rbSettore = New System.Windows.Forms.RadioButton()
        Me._bnProdotti = New System.Windows.Forms.Button()
        Me._bnSettore = New System.Windows.Forms.Button()
        Me._txtSettore = New System.Windows.Forms.TextBox()
        Me._rbAliquoteIva = New System.Windows.Forms.RadioButton()
        Me._gbStatistiche = New System.Windows.Forms.GroupBox()
        Me._rb_parametriRiordino = New System.Windows.Forms.RadioButton()
        Me._rbAnaEdicola = New System.Windows.Forms.RadioButton()
        Me._rbOperatori = New System.Windows.Forms.RadioButton()
        Me._rbTurni = New System.Windows.Forms.RadioButton()
        Me._rbEmittentiBP = New System.Windows.Forms.RadioButton()
        Me._rbVettori = New System.Windows.Forms.RadioButton()
        Me._rbClienti = New System.Windows.Forms.RadioButton()
        Me._rbSettori = New System.Windows.Forms.RadioButton()
        Me._rbGruppi = New System.Windows.Forms.RadioButton()
        Me._rbCategorie = New System.Windows.Forms.RadioButton()
        Me._rbFornitori = New System.Windows.Forms.RadioButton()
        Me._rbMarche = New System.Windows.Forms.RadioButton()
        Me._rbConfezioni = New System.Windows.Forms.RadioButton()
        Me._rbArticoli = New System.Windows.Forms.RadioButton()
        Me._rb_Listini = New System.Windows.Forms.RadioButton()
        Me._gbFiltri.SuspendLayout()
        Me._gbStatistiche.SuspendLayout()
        Me.SuspendLayout()
        '
        '_lblOutOperazione
        '
        Me._lblOutOperazione.AutoSize = True
        Me._lblOutOperazione.ForeColor = System.Drawing.Color.Red
        Me._lblOutOperazione.Location = New System.Drawing.Point(12, 488)
        Me._lblOutOperazione.Name = "_lblOutOperazione"
        Me._lblOutOperazione.Size = New System.Drawing.Size(255, 13)
        Me._lblOutOperazione.TabIndex = 11
        Me._lblOutOperazione.Text = "... attività in corso ... non interrompere l'operazione ..."
        Me._lblOutOperazione.Visible = False
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(390, 513)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 10
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnEsegui
        '
        Me._bnEsegui.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnEsegui.ForeColor = System.Drawing.Color.White
        Me._bnEsegui.Location = New System.Drawing.Point(11, 513)
        Me._bnEsegui.Name = "_bnEsegui"
        Me._bnEsegui.Size = New System.Drawing.Size(162, 32)
        Me._bnEsegui.TabIndex = 9
        Me._bnEsegui.Text = "Esegui Anteprima a Video"
        Me._bnEsegui.UseVisualStyleBackColor = False
        '
        '_gbFiltri
        '
        Me._gbFiltri.Controls.Add(Me._txtEdicola)
        Me._gbFiltri.Controls.Add(Me._rbEdicola)
        Me._gbFiltri.Controls.Add(Me._bnEdicola)
        Me._gbFiltri.Controls.Add(Me._rbMarca)
        Me._gbFiltri.Controls.Add(Me._bnMarche)
        Me._gbFiltri.Controls.Add(Me._txtMarche)
        Me._gbFiltri.Controls.Add(Me._bnAliquoteIva)
        Me._gbFiltri.Controls.Add(Me._txtAliquoteIva)
        Me._gbFiltri.Controls.Add(Me._rbReparti)
        Me._gbFiltri.Controls.Add(Me._bnReparti)
        Me._gbFiltri.Controls.Add(Me._txtReparti)
        Me._gbFiltri.Controls.Add(Me._rbFornitore)
        Me._gbFiltri.Controls.Add(Me._bnFornitore)
        Me._gbFiltri.Controls.Add(Me._txtFornitore)
        Me._gbFiltri.Controls.Add(Me._rbCategoria)
        Me._gbFiltri.Controls.Add(Me._bnCategoria)
        Me._gbFiltri.Controls.Add(Me._txtCategoria)
        Me._gbFiltri.Controls.Add(Me._rbGruppo)
        Me._gbFiltri.Controls.Add(Me._bnGruppo)
        Me._gbFiltri.Controls.Add(Me._txtGruppo)
        Me._gbFiltri.Controls.Add(Me._txtProdotti)
        Me._gbFiltri.Controls.Add(Me._rbProdotti)
        Me._gbFiltri.Controls.Add(Me._rbSettore)
        Me._gbFiltri.Controls.Add(Me._bnProdotti)
        Me._gbFiltri.Controls.Add(Me._bnSettore)
        Me._gbFiltri.Controls.Add(Me._txtSettore)
        Me._gbFiltri.Controls.Add(Me._rbAliquoteIva)
        Me._gbFiltri.ForeColor = System.Drawing.Color.White
        Me._gbFiltri.Location = New System.Drawing.Point(11, 224)
        Me._gbFiltri.Name = "_gbFiltri"
        Me._gbFiltri.Size = New System.Drawing.Size(450, 261)
        Me._gbFiltri.TabIndex = 8
        Me._gbFiltri.TabStop = False
        Me._gbFiltri.Text = "Filtri tipologia stampa :"
        '
        '_txtEdicola
        '
        Me._txtEdicola.Location = New System.Drawing.Point(121, 113)
        Me._txtEdicola.Name = "_txtEdicola"
        Me._txtEdicola.ReadOnly = True
        Me._txtEdicola.Size = New System.Drawing.Size(270, 20)
        Me._txtEdicola.TabIndex = 40
        '
        '_rbEdicola
        '
        Me._rbEdicola.AutoSize = True
        Me._rbEdicola.ForeColor = System.Drawing.Color.White
        Me._rbEdicola.Location = New System.Drawing.Point(18, 114)
        Me._rbEdicola.Name = "_rbEdicola"
        Me._rbEdicola.Size = New System.Drawing.Size(74, 17)
        Me._rbEdicola.TabIndex = 39
        Me._rbEdicola.Text = "TESTATE"
        Me._rbEdicola.UseVisualStyleBackColor = True
        '
        '_bnEdicola
        '
        Me._bnEdicola.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnEdicola.ForeColor = System.Drawing.Color.White
        Me._bnEdicola.Location = New System.Drawing.Point(397, 111)
        Me._bnEdicola.Name = "_bnEdicola"
        Me._bnEdicola.Size = New System.Drawing.Size(43, 23)
        Me._bnEdicola.TabIndex = 41
        Me._bnEdicola.Text = "..."
        '
        '_rbMarca
        '
        Me._rbMarca.AutoSize = True
        Me._rbMarca.ForeColor = System.Drawing.Color.White
        Me._rbMarca.Location = New System.Drawing.Point(18, 209)
        Me._rbMarca.Name = "_rbMarca"
        Me._rbMarca.Size = New System.Drawing.Size(71, 17)
        Me._rbMarca.TabIndex = 36
        Me._rbMarca.Text = "MARCHE"
        Me._rbMarca.UseVisualStyleBackColor = True
        '
        '_bnMarche
        '
        Me._bnMarche.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnMarche.ForeColor = System.Drawing.Color.White
        Me._bnMarche.Location = New System.Drawing.Point(397, 206)
        Me._bnMarche.Name = "_bnMarche"
        Me._bnMarche.Size = New System.Drawing.Size(43, 23)
        Me._bnMarche.TabIndex = 38
        Me._bnMarche.Text = "..."
        '
        '_txtMarche
        '
        Me._txtMarche.Location = New System.Drawing.Point(121, 208)
        Me._txtMarche.Name = "_txtMarche"
        Me._txtMarche.ReadOnly = True
        Me._txtMarche.Size = New System.Drawing.Size(270, 20)
        Me._txtMarche.TabIndex = 37
        '
        '_bnAliquoteIva
        '
        Me._bnAliquoteIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnAliquoteIva.ForeColor = System.Drawing.Color.White
        Me._bnAliquoteIva.Location = New System.Drawing.Point(397, 182)
        Me._bnAliquoteIva.Name = "_bnAliquoteIva"
        Me._bnAliquoteIva.Size = New System.Drawing.Size(43, 23)
        Me._bnAliquoteIva.TabIndex = 35
        Me._bnAliquoteIva.Text = "..."
        '
        '_txtAliquoteIva
        '
        Me._txtAliquoteIva.Location = New System.Drawing.Point(121, 184)
        Me._txtAliquoteIva.Name = "_txtAliquoteIva"
        Me._txtAliquoteIva.ReadOnly = True
        Me._txtAliquoteIva.Size = New System.Drawing.Size(270, 20)
        Me._txtAliquoteIva.TabIndex = 34
        '
        '_rbReparti
        '
        Me._rbReparti.AutoSize = True
        Me._rbReparti.ForeColor = System.Drawing.Color.White
        Me._rbReparti.Location = New System.Drawing.Point(18, 162)
        Me._rbReparti.Name = "_rbReparti"
        Me._rbReparti.Size = New System.Drawing.Size(72, 17)
        Me._rbReparti.TabIndex = 30
        Me._rbReparti.Text = "REPARTI"
        Me._rbReparti.UseVisualStyleBackColor = True
        '
        '_bnReparti
        '
        Me._bnReparti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnReparti.ForeColor = System.Drawing.Color.White
        Me._bnReparti.Location = New System.Drawing.Point(397, 159)
        Me._bnReparti.Name = "_bnReparti"
        Me._bnReparti.Size = New System.Drawing.Size(43, 23)
        Me._bnReparti.TabIndex = 32
        Me._bnReparti.Text = "..."
        '
        '_txtReparti
        '
        Me._txtReparti.Location = New System.Drawing.Point(121, 161)
        Me._txtReparti.Name = "_txtReparti"
        Me._txtReparti.ReadOnly = True
        Me._txtReparti.Size = New System.Drawing.Size(270, 20)
        Me._txtReparti.TabIndex = 31
        '
        '_rbFornitore
        '
        Me._rbFornitore.AutoSize = True
        Me._rbFornitore.ForeColor = System.Drawing.Color.White
        Me._rbFornitore.Location = New System.Drawing.Point(17, 138)
        Me._rbFornitore.Name = "_rbFornitore"
        Me._rbFornitore.Size = New System.Drawing.Size(88, 17)
        Me._rbFornitore.TabIndex = 24
        Me._rbFornitore.Text = "FORNITORE"
        Me._rbFornitore.UseVisualStyleBackColor = True
        '
        '_bnFornitore
        '
        Me._bnFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnFornitore.ForeColor = System.Drawing.Color.White
        Me._bnFornitore.Location = New System.Drawing.Point(397, 135)
        Me._bnFornitore.Name = "_bnFornitore"
        Me._bnFornitore.Size = New System.Drawing.Size(43, 23)
        Me._bnFornitore.TabIndex = 26
        Me._bnFornitore.Text = "..."
        '
        '_txtFornitore
        '
        Me._txtFornitore.Location = New System.Drawing.Point(121, 137)
        Me._txtFornitore.Name = "_txtFornitore"
        Me._txtFornitore.ReadOnly = True
        Me._txtFornitore.Size = New System.Drawing.Size(270, 20)
        Me._txtFornitore.TabIndex = 25
        '
        '_rbCategoria
        '
        Me._rbCategoria.AutoSize = True
        Me._rbCategoria.ForeColor = System.Drawing.Color.White
        Me._rbCategoria.Location = New System.Drawing.Point(18, 68)
        Me._rbCategoria.Name = "_rbCategoria"
        Me._rbCategoria.Size = New System.Drawing.Size(87, 17)
        Me._rbCategoria.TabIndex = 6
        Me._rbCategoria.Text = "CATEGORIA"
        Me._rbCategoria.UseVisualStyleBackColor = True
        '
        '_bnCategoria
        '
        Me._bnCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnCategoria.ForeColor = System.Drawing.Color.White
        Me._bnCategoria.Location = New System.Drawing.Point(397, 65)
        Me._bnCategoria.Name = "_bnCategoria"
        Me._bnCategoria.Size = New System.Drawing.Size(43, 23)
        Me._bnCategoria.TabIndex = 8
        Me._bnCategoria.Text = "..."
        '
        '_txtCategoria
        '
        Me._txtCategoria.Location = New System.Drawing.Point(121, 67)
        Me._txtCategoria.Name = "_txtCategoria"
        Me._txtCategoria.ReadOnly = True
        Me._txtCategoria.Size = New System.Drawing.Size(270, 20)
        Me._txtCategoria.TabIndex = 7
        '
        '_rbGruppo
        '
        Me._rbGruppo.AutoSize = True
        Me._rbGruppo.ForeColor = System.Drawing.Color.White
        Me._rbGruppo.Location = New System.Drawing.Point(18, 45)
        Me._rbGruppo.Name = "_rbGruppo"
        Me._rbGruppo.Size = New System.Drawing.Size(71, 17)
        Me._rbGruppo.TabIndex = 3
        Me._rbGruppo.Text = "GRUPPO"
        Me._rbGruppo.UseVisualStyleBackColor = True
        '
        '_bnGruppo
        '
        Me._bnGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnGruppo.ForeColor = System.Drawing.Color.White
        Me._bnGruppo.Location = New System.Drawing.Point(397, 42)
        Me._bnGruppo.Name = "_bnGruppo"
        Me._bnGruppo.Size = New System.Drawing.Size(43, 23)
        Me._bnGruppo.TabIndex = 5
        Me._bnGruppo.Text = "..."
        '
        '_txtGruppo
        '
        Me._txtGruppo.Location = New System.Drawing.Point(121, 44)
        Me._txtGruppo.Name = "_txtGruppo"
        Me._txtGruppo.ReadOnly = True
        Me._txtGruppo.Size = New System.Drawing.Size(270, 20)
        Me._txtGruppo.TabIndex = 4
        '
        '_txtProdotti
        '
        Me._txtProdotti.Location = New System.Drawing.Point(121, 90)
        Me._txtProdotti.Name = "_txtProdotti"
        Me._txtProdotti.ReadOnly = True
        Me._txtProdotti.Size = New System.Drawing.Size(270, 20)
        Me._txtProdotti.TabIndex = 10
        '
        '_rbProdotti
        '
        Me._rbProdotti.AutoSize = True
        Me._rbProdotti.ForeColor = System.Drawing.Color.White
        Me._rbProdotti.Location = New System.Drawing.Point(18, 91)
        Me._rbProdotti.Name = "_rbProdotti"
        Me._rbProdotti.Size = New System.Drawing.Size(81, 17)
        Me._rbProdotti.TabIndex = 9
        Me._rbProdotti.Text = "PRODOTTI"
        Me._rbProdotti.UseVisualStyleBackColor = True
        '
        '_rbSettore
        '
        Me._rbSettore.AutoSize = True
        Me._rbSettore.Checked = True
        Me._rbSettore.ForeColor = System.Drawing.Color.White
        Me._rbSettore.Location = New System.Drawing.Point(18, 22)
        Me._rbSettore.Name = "_rbSettore"
        Me._rbSettore.Size = New System.Drawing.Size(76, 17)
        Me._rbSettore.TabIndex = 0
        Me._rbSettore.TabStop = True
        Me._rbSettore.Text = "SETTORE"
        Me._rbSettore.UseVisualStyleBackColor = True
        '
        '_bnProdotti
        '
        Me._bnProdotti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnProdotti.ForeColor = System.Drawing.Color.White
        Me._bnProdotti.Location = New System.Drawing.Point(397, 88)
        Me._bnProdotti.Name = "_bnProdotti"
        Me._bnProdotti.Size = New System.Drawing.Size(43, 23)
        Me._bnProdotti.TabIndex = 11
        Me._bnProdotti.Text = "..."
        '
        '_bnSettore
        '
        Me._bnSettore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._bnSettore.ForeColor = System.Drawing.Color.White
        Me._bnSettore.Location = New System.Drawing.Point(397, 19)
        Me._bnSettore.Name = "_bnSettore"
        Me._bnSettore.Size = New System.Drawing.Size(43, 23)
        Me._bnSettore.TabIndex = 2
        Me._bnSettore.Text = "..."
        '
        '_txtSettore
        '
        Me._txtSettore.Location = New System.Drawing.Point(121, 21)
        Me._txtSettore.Name = "_txtSettore"
        Me._txtSettore.ReadOnly = True
        Me._txtSettore.Size = New System.Drawing.Size(270, 20)
        Me._txtSettore.TabIndex = 1
        '
        '_rbAliquoteIva
        '
        Me._rbAliquoteIva.AutoSize = True
        Me._rbAliquoteIva.ForeColor = System.Drawing.Color.White
        Me._rbAliquoteIva.Location = New System.Drawing.Point(18, 185)
        Me._rbAliquoteIva.Name = "_rbAliquoteIva"
        Me._rbAliquoteIva.Size = New System.Drawing.Size(99, 17)
        Me._rbAliquoteIva.TabIndex = 33
        Me._rbAliquoteIva.Text = "ALIQUOTE IVA"
        Me._rbAliquoteIva.UseVisualStyleBackColor = True
        '
        '_gbStatistiche
        '
        Me._gbStatistiche.Controls.Add(Me._rb_Listini)
        Me._gbStatistiche.Controls.Add(Me._rb_parametriRiordino)
        Me._gbStatistiche.Controls.Add(Me._rbAnaEdicola)
        Me._gbStatistiche.Controls.Add(Me._rbOperatori)
        Me._gbStatistiche.Controls.Add(Me._rbTurni)
        Me._gbStatistiche.Controls.Add(Me._rbEmittentiBP)
        Me._gbStatistiche.Controls.Add(Me._rbVettori)
        Me._gbStatistiche.Controls.Add(Me._rbClienti)
        Me._gbStatistiche.Controls.Add(Me._rbSettori)
        Me._gbStatistiche.Controls.Add(Me._rbGruppi)
        Me._gbStatistiche.Controls.Add(Me._rbCategorie)
        Me._gbStatistiche.Controls.Add(Me._rbFornitori)
        Me._gbStatistiche.Controls.Add(Me._rbMarche)
        Me._gbStatistiche.Controls.Add(Me._rbConfezioni)
        Me._gbStatistiche.Controls.Add(Me._rbArticoli)
        Me._gbStatistiche.ForeColor = System.Drawing.Color.White
        Me._gbStatistiche.Location = New System.Drawing.Point(12, 12)
        Me._gbStatistiche.Name = "_gbStatistiche"
        Me._gbStatistiche.Size = New System.Drawing.Size(450, 206)
        Me._gbStatistiche.TabIndex = 7
        Me._gbStatistiche.TabStop = False
        Me._gbStatistiche.Text = "Stampe :"
        '
        '_rb_parametriRiordino
        '
        Me._rb_parametriRiordino.AutoSize = True
        Me._rb_parametriRiordino.Location = New System.Drawing.Point(207, 28)
        Me._rb_parametriRiordino.Name = "_rb_parametriRiordino"
        Me._rb_parametriRiordino.Size = New System.Drawing.Size(111, 17)
        Me._rb_parametriRiordino.TabIndex = 15
        Me._rb_parametriRiordino.Text = "Parametri Riordino"
        Me._rb_parametriRiordino.UseVisualStyleBackColor = True
        '
        '_rbAnaEdicola
        '
        Me._rbAnaEdicola.AutoSize = True
        Me._rbAnaEdicola.Location = New System.Drawing.Point(207, 167)
        Me._rbAnaEdicola.Name = "_rbAnaEdicola"
        Me._rbAnaEdicola.Size = New System.Drawing.Size(114, 17)
        Me._rbAnaEdicola.TabIndex = 14
        Me._rbAnaEdicola.Text = "Anagrafica Edicola"
        Me._rbAnaEdicola.UseVisualStyleBackColor = True
        '
        '_rbOperatori
        '
        Me._rbOperatori.AutoSize = True
        Me._rbOperatori.Location = New System.Drawing.Point(207, 144)
        Me._rbOperatori.Name = "_rbOperatori"
        Me._rbOperatori.Size = New System.Drawing.Size(122, 17)
        Me._rbOperatori.TabIndex = 13
        Me._rbOperatori.Text = "Anagrafica Operatori"
        Me._rbOperatori.UseVisualStyleBackColor = True
        '
        '_rbTurni
        '
        Me._rbTurni.AutoSize = True
        Me._rbTurni.Location = New System.Drawing.Point(19, 166)
        Me._rbTurni.Name = "_rbTurni"
        Me._rbTurni.Size = New System.Drawing.Size(103, 17)
        Me._rbTurni.TabIndex = 12
        Me._rbTurni.Text = "Anagrafica Turni"
        Me._rbTurni.UseVisualStyleBackColor = True
        '
        '_rbEmittentiBP
        '
        Me._rbEmittentiBP.AutoSize = True
        Me._rbEmittentiBP.Location = New System.Drawing.Point(19, 144)
        Me._rbEmittentiBP.Name = "_rbEmittentiBP"
        Me._rbEmittentiBP.Size = New System.Drawing.Size(179, 17)
        Me._rbEmittentiBP.TabIndex = 10
        Me._rbEmittentiBP.Text = "Anagrafica Emittenti Buoni Pasto"
        Me._rbEmittentiBP.UseVisualStyleBackColor = True
        '
        '_rbVettori
        '
        Me._rbVettori.AutoSize = True
        Me._rbVettori.Location = New System.Drawing.Point(19, 121)
        Me._rbVettori.Name = "_rbVettori"
        Me._rbVettori.Size = New System.Drawing.Size(109, 17)
        Me._rbVettori.TabIndex = 9
        Me._rbVettori.Text = "Anagrafica Vettori"
        Me._rbVettori.UseVisualStyleBackColor = True
        '
        '_rbClienti
        '
        Me._rbClienti.AutoSize = True
        Me._rbClienti.Location = New System.Drawing.Point(207, 121)
        Me._rbClienti.Name = "_rbClienti"
        Me._rbClienti.Size = New System.Drawing.Size(107, 17)
        Me._rbClienti.TabIndex = 8
        Me._rbClienti.Text = "Anagrafica Clienti"
        Me._rbClienti.UseVisualStyleBackColor = True
        '
        '_rbSettori
        '
        Me._rbSettori.AutoSize = True
        Me._rbSettori.Location = New System.Drawing.Point(207, 98)
        Me._rbSettori.Name = "_rbSettori"
        Me._rbSettori.Size = New System.Drawing.Size(109, 17)
        Me._rbSettori.TabIndex = 7
        Me._rbSettori.Text = "Anagrafica Settori"
        Me._rbSettori.UseVisualStyleBackColor = True
        '
        '_rbGruppi
        '
        Me._rbGruppi.AutoSize = True
        Me._rbGruppi.Location = New System.Drawing.Point(207, 74)
        Me._rbGruppi.Name = "_rbGruppi"
        Me._rbGruppi.Size = New System.Drawing.Size(110, 17)
        Me._rbGruppi.TabIndex = 6
        Me._rbGruppi.Text = "Anagrafica Gruppi"
        Me._rbGruppi.UseVisualStyleBackColor = True
        '
        '_rbCategorie
        '
        Me._rbCategorie.AutoSize = True
        Me._rbCategorie.Location = New System.Drawing.Point(207, 51)
        Me._rbCategorie.Name = "_rbCategorie"
        Me._rbCategorie.Size = New System.Drawing.Size(124, 17)
        Me._rbCategorie.TabIndex = 5
        Me._rbCategorie.Text = "Anagrafica Categorie"
        Me._rbCategorie.UseVisualStyleBackColor = True
        '
        '_rbFornitori
        '
        Me._rbFornitori.AutoSize = True
        Me._rbFornitori.Location = New System.Drawing.Point(18, 97)
        Me._rbFornitori.Name = "_rbFornitori"
        Me._rbFornitori.Size = New System.Drawing.Size(116, 17)
        Me._rbFornitori.TabIndex = 3
        Me._rbFornitori.Text = "Anagrafica Fornitori"
        Me._rbFornitori.UseVisualStyleBackColor = True
        '
        '_rbMarche
        '
        Me._rbMarche.AutoSize = True
        Me._rbMarche.Location = New System.Drawing.Point(18, 74)
        Me._rbMarche.Name = "_rbMarche"
        Me._rbMarche.Size = New System.Drawing.Size(115, 17)
        Me._rbMarche.TabIndex = 2
        Me._rbMarche.Text = "Anagrafica Marche"
        Me._rbMarche.UseVisualStyleBackColor = True
        '
        '_rbConfezioni
        '
        Me._rbConfezioni.AutoSize = True
        Me._rbConfezioni.Location = New System.Drawing.Point(18, 51)
        Me._rbConfezioni.Name = "_rbConfezioni"
        Me._rbConfezioni.Size = New System.Drawing.Size(128, 17)
        Me._rbConfezioni.TabIndex = 1
        Me._rbConfezioni.Text = "Anagrafica Confezioni"
        Me._rbConfezioni.UseVisualStyleBackColor = True
        '
        '_rbArticoli
        '
        Me._rbArticoli.AutoSize = True
        Me._rbArticoli.Checked = True
        Me._rbArticoli.Location = New System.Drawing.Point(18, 28)
        Me._rbArticoli.Name = "_rbArticoli"
        Me._rbArticoli.Size = New System.Drawing.Size(110, 17)
        Me._rbArticoli.TabIndex = 0
        Me._rbArticoli.TabStop = True
        Me._rbArticoli.Text = "Anagrafica Articoli"
        Me._rbArticoli.UseVisualStyleBackColor = True
        '
        '_rb_Listini
        '
        Me._rb_Listini.AutoSize = True
        Me._rb_Listini.Location = New System.Drawing.Point(354, 28)
        Me._rb_Listini.Name = "_rb_Listini"
        Me._rb_Listini.Size = New System.Drawing.Size(51, 17)
        Me._rb_Listini.TabIndex = 16
        Me._rb_Listini.Text = "Listini"
        Me._rb_Listini.UseVisualStyleBackColor = True
        '
        'A090_StampeAnagrafiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(474, 556)
        Me.Controls.Add(Me._lblOutOperazione)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnEsegui)
        Me.Controls.Add(Me._gbFiltri)
        Me.Controls.Add(Me._gbStatistiche)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A090_StampeAnagrafiche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._gbFiltri.ResumeLayout(False)
        Me._gbFiltri.PerformLayout()
        Me._gbStatistiche.ResumeLayout(False)
        Me._gbStatistiche.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _lblOutOperazione As System.Windows.Forms.Label
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnEsegui As System.Windows.Forms.Button
    Friend WithEvents _gbFiltri As System.Windows.Forms.GroupBox
    Friend WithEvents _txtEdicola As System.Windows.Forms.TextBox
    Friend WithEvents _rbEdicola As System.Windows.Forms.RadioButton
    Friend WithEvents _bnEdicola As System.Windows.Forms.Button
    Friend WithEvents _rbMarca As System.Windows.Forms.RadioButton
    Friend WithEvents _bnMarche As System.Windows.Forms.Button
    Friend WithEvents _txtMarche As System.Windows.Forms.TextBox
    Friend WithEvents _rbAliquoteIva As System.Windows.Forms.RadioButton
    Friend WithEvents _bnAliquoteIva As System.Windows.Forms.Button
    Friend WithEvents _txtAliquoteIva As System.Windows.Forms.TextBox
    Friend WithEvents _rbReparti As System.Windows.Forms.RadioButton
    Friend WithEvents _bnReparti As System.Windows.Forms.Button
    Friend WithEvents _txtReparti As System.Windows.Forms.TextBox
    Friend WithEvents _rbFornitore As System.Windows.Forms.RadioButton
    Friend WithEvents _bnFornitore As System.Windows.Forms.Button
    Friend WithEvents _txtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _rbCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents _bnCategoria As System.Windows.Forms.Button
    Friend WithEvents _txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents _rbGruppo As System.Windows.Forms.RadioButton
    Friend WithEvents _bnGruppo As System.Windows.Forms.Button
    Friend WithEvents _txtGruppo As System.Windows.Forms.TextBox
    Friend WithEvents _txtProdotti As System.Windows.Forms.TextBox
    Friend WithEvents _rbProdotti As System.Windows.Forms.RadioButton
    Friend WithEvents _rbSettore As System.Windows.Forms.RadioButton
    Friend WithEvents _bnProdotti As System.Windows.Forms.Button
    Friend WithEvents _bnSettore As System.Windows.Forms.Button
    Friend WithEvents _txtSettore As System.Windows.Forms.TextBox
    Friend WithEvents _gbStatistiche As System.Windows.Forms.GroupBox
    Friend WithEvents _rbAnaEdicola As System.Windows.Forms.RadioButton
    Friend WithEvents _rbOperatori As System.Windows.Forms.RadioButton
    Friend WithEvents _rbTurni As System.Windows.Forms.RadioButton
    Friend WithEvents _rbEmittentiBP As System.Windows.Forms.RadioButton
    Friend WithEvents _rbVettori As System.Windows.Forms.RadioButton
    Friend WithEvents _rbClienti As System.Windows.Forms.RadioButton
    Friend WithEvents _rbSettori As System.Windows.Forms.RadioButton
    Friend WithEvents _rbGruppi As System.Windows.Forms.RadioButton
    Friend WithEvents _rbCategorie As System.Windows.Forms.RadioButton
    Friend WithEvents _rbFornitori As System.Windows.Forms.RadioButton
    Friend WithEvents _rbMarche As System.Windows.Forms.RadioButton
    Friend WithEvents _rbConfezioni As System.Windows.Forms.RadioButton
    Friend WithEvents _rbArticoli As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_parametriRiordino As System.Windows.Forms.RadioButton
    Friend WithEvents _rb_Listini As System.Windows.Forms.RadioButton
End Class
