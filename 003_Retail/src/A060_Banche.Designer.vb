<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A060_Banche
  Inherits System.Windows.Forms.Form

  'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Richiesto da Progettazione Win Form().
  Private components As System.ComponentModel.IContainer
  Friend WithEvents _panAgenzia As System.Windows.Forms.Panel
  Friend WithEvents _txtIndirizzo As System.Windows.Forms.TextBox
  Friend WithEvents _txtAgenzia As System.Windows.Forms.TextBox
  Friend WithEvents _txtComune As System.Windows.Forms.TextBox
  Friend WithEvents _panAgenziaTITLE As System.Windows.Forms.Label
  Friend WithEvents _txtCap As System.Windows.Forms.TextBox
  Friend WithEvents _lblCap As System.Windows.Forms.Label
  Friend WithEvents _lblIndirizzo As System.Windows.Forms.Label
  Friend WithEvents _txtProvincia As System.Windows.Forms.TextBox
  Friend WithEvents _lblProvincia As System.Windows.Forms.Label
  Friend WithEvents _lblComune As System.Windows.Forms.Label
  Friend WithEvents _lblTitolo As System.Windows.Forms.Label
  Friend WithEvents _panBanca As System.Windows.Forms.Panel
  Friend WithEvents _panBancaTITLE As System.Windows.Forms.Label
  Friend WithEvents _lblBanca As System.Windows.Forms.Label
  Friend WithEvents _lblABI As System.Windows.Forms.Label
  Friend WithEvents _btnChiudi As System.Windows.Forms.Button
  Friend WithEvents _btnInserisci As System.Windows.Forms.Button
  Friend WithEvents _btnElimina As System.Windows.Forms.Button
  Friend WithEvents _btnRicerca As System.Windows.Forms.Button
  Friend WithEvents _txtCAB As System.Windows.Forms.TextBox
  Friend WithEvents _lblDescCAB As System.Windows.Forms.Label
  Friend WithEvents _lblDescABI As System.Windows.Forms.Label
  Friend WithEvents _lblID As System.Windows.Forms.Label

  'NOTA: la procedura che segue è richiesta da Progettazione Win Form()
  'Può essere modificata in Progettazione Win Form().  
  'Non modificarla nell'editor del codice.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me._panAgenzia = New System.Windows.Forms.Panel()
    Me._txtCAB = New System.Windows.Forms.TextBox()
    Me._lblDescCAB = New System.Windows.Forms.Label()
    Me._txtIndirizzo = New System.Windows.Forms.TextBox()
    Me._txtAgenzia = New System.Windows.Forms.TextBox()
    Me._txtComune = New System.Windows.Forms.TextBox()
    Me._panAgenziaTITLE = New System.Windows.Forms.Label()
    Me._txtCap = New System.Windows.Forms.TextBox()
    Me._lblCap = New System.Windows.Forms.Label()
    Me._lblIndirizzo = New System.Windows.Forms.Label()
    Me._txtProvincia = New System.Windows.Forms.TextBox()
    Me._lblProvincia = New System.Windows.Forms.Label()
    Me._lblComune = New System.Windows.Forms.Label()
    Me._lblTitolo = New System.Windows.Forms.Label()
    Me._panBanca = New System.Windows.Forms.Panel()
    Me._lblABI = New System.Windows.Forms.Label()
    Me._lblDescABI = New System.Windows.Forms.Label()
    Me._lblBanca = New System.Windows.Forms.Label()
    Me._panBancaTITLE = New System.Windows.Forms.Label()
    Me._btnChiudi = New System.Windows.Forms.Button()
    Me._btnInserisci = New System.Windows.Forms.Button()
    Me._btnElimina = New System.Windows.Forms.Button()
    Me._btnRicerca = New System.Windows.Forms.Button()
    Me._lblID = New System.Windows.Forms.Label()
    Me._panAgenzia.SuspendLayout()
    Me._panBanca.SuspendLayout()
    Me.SuspendLayout()
    '
    '_panAgenzia
    '
    Me._panAgenzia.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
    Me._panAgenzia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._panAgenzia.Controls.Add(Me._lblID)
    Me._panAgenzia.Controls.Add(Me._txtCAB)
    Me._panAgenzia.Controls.Add(Me._lblDescCAB)
    Me._panAgenzia.Controls.Add(Me._txtIndirizzo)
    Me._panAgenzia.Controls.Add(Me._txtAgenzia)
    Me._panAgenzia.Controls.Add(Me._txtComune)
    Me._panAgenzia.Controls.Add(Me._panAgenziaTITLE)
    Me._panAgenzia.Controls.Add(Me._txtCap)
    Me._panAgenzia.Controls.Add(Me._lblCap)
    Me._panAgenzia.Controls.Add(Me._lblIndirizzo)
    Me._panAgenzia.Controls.Add(Me._txtProvincia)
    Me._panAgenzia.Controls.Add(Me._lblProvincia)
    Me._panAgenzia.Controls.Add(Me._lblComune)
    Me._panAgenzia.Location = New System.Drawing.Point(402, 76)
    Me._panAgenzia.Name = "_panAgenzia"
    Me._panAgenzia.Size = New System.Drawing.Size(380, 222)
    Me._panAgenzia.TabIndex = 2
    '
    '_txtCAB
    '
    Me._txtCAB.BackColor = System.Drawing.Color.GreenYellow
    Me._txtCAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._txtCAB.Location = New System.Drawing.Point(51, 37)
    Me._txtCAB.Name = "_txtCAB"
    Me._txtCAB.Size = New System.Drawing.Size(302, 35)
    Me._txtCAB.TabIndex = 2
    Me._txtCAB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_lblDescCAB
    '
    Me._lblDescCAB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblDescCAB.ForeColor = System.Drawing.Color.Black
    Me._lblDescCAB.Location = New System.Drawing.Point(17, 45)
    Me._lblDescCAB.Name = "_lblDescCAB"
    Me._lblDescCAB.Size = New System.Drawing.Size(60, 20)
    Me._lblDescCAB.TabIndex = 1
    Me._lblDescCAB.Text = "CAB"
    '
    '_txtIndirizzo
    '
    Me._txtIndirizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._txtIndirizzo.ForeColor = System.Drawing.Color.Black
    Me._txtIndirizzo.Location = New System.Drawing.Point(51, 120)
    Me._txtIndirizzo.Name = "_txtIndirizzo"
    Me._txtIndirizzo.Size = New System.Drawing.Size(302, 20)
    Me._txtIndirizzo.TabIndex = 5
    '
    '_txtAgenzia
    '
    Me._txtAgenzia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._txtAgenzia.Location = New System.Drawing.Point(51, 88)
    Me._txtAgenzia.Name = "_txtAgenzia"
    Me._txtAgenzia.Size = New System.Drawing.Size(302, 26)
    Me._txtAgenzia.TabIndex = 4
    Me._txtAgenzia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtComune
    '
    Me._txtComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._txtComune.Location = New System.Drawing.Point(113, 159)
    Me._txtComune.Name = "_txtComune"
    Me._txtComune.Size = New System.Drawing.Size(195, 20)
    Me._txtComune.TabIndex = 9
    '
    '_panAgenziaTITLE
    '
    Me._panAgenziaTITLE.AutoSize = True
    Me._panAgenziaTITLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._panAgenziaTITLE.ForeColor = System.Drawing.Color.Black
    Me._panAgenziaTITLE.Location = New System.Drawing.Point(3, 8)
    Me._panAgenziaTITLE.Name = "_panAgenziaTITLE"
    Me._panAgenziaTITLE.Size = New System.Drawing.Size(81, 20)
    Me._panAgenziaTITLE.TabIndex = 0
    Me._panAgenziaTITLE.Text = "AGENZIA"
    '
    '_txtCap
    '
    Me._txtCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._txtCap.Location = New System.Drawing.Point(51, 159)
    Me._txtCap.MaxLength = 5
    Me._txtCap.Name = "_txtCap"
    Me._txtCap.Size = New System.Drawing.Size(56, 20)
    Me._txtCap.TabIndex = 7
    Me._txtCap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_lblCap
    '
    Me._lblCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblCap.ForeColor = System.Drawing.Color.Black
    Me._lblCap.Location = New System.Drawing.Point(51, 144)
    Me._lblCap.Name = "_lblCap"
    Me._lblCap.Size = New System.Drawing.Size(56, 13)
    Me._lblCap.TabIndex = 6
    Me._lblCap.Text = "CAP"
    Me._lblCap.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_lblIndirizzo
    '
    Me._lblIndirizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblIndirizzo.ForeColor = System.Drawing.Color.Black
    Me._lblIndirizzo.Location = New System.Drawing.Point(4, 123)
    Me._lblIndirizzo.Name = "_lblIndirizzo"
    Me._lblIndirizzo.Size = New System.Drawing.Size(60, 20)
    Me._lblIndirizzo.TabIndex = 3
    Me._lblIndirizzo.Text = "Indirizzo"
    '
    '_txtProvincia
    '
    Me._txtProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._txtProvincia.Location = New System.Drawing.Point(314, 159)
    Me._txtProvincia.MaxLength = 2
    Me._txtProvincia.Name = "_txtProvincia"
    Me._txtProvincia.Size = New System.Drawing.Size(39, 20)
    Me._txtProvincia.TabIndex = 11
    Me._txtProvincia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_lblProvincia
    '
    Me._lblProvincia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblProvincia.ForeColor = System.Drawing.Color.Black
    Me._lblProvincia.Location = New System.Drawing.Point(304, 144)
    Me._lblProvincia.Name = "_lblProvincia"
    Me._lblProvincia.Size = New System.Drawing.Size(59, 13)
    Me._lblProvincia.TabIndex = 10
    Me._lblProvincia.Text = "Provincia"
    Me._lblProvincia.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_lblComune
    '
    Me._lblComune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblComune.ForeColor = System.Drawing.Color.Black
    Me._lblComune.Location = New System.Drawing.Point(113, 144)
    Me._lblComune.Name = "_lblComune"
    Me._lblComune.Size = New System.Drawing.Size(195, 20)
    Me._lblComune.TabIndex = 8
    Me._lblComune.Text = "Comune"
    Me._lblComune.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_lblTitolo
    '
    Me._lblTitolo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
    Me._lblTitolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me._lblTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblTitolo.ForeColor = System.Drawing.Color.Black
    Me._lblTitolo.Location = New System.Drawing.Point(12, 9)
    Me._lblTitolo.Name = "_lblTitolo"
    Me._lblTitolo.Size = New System.Drawing.Size(770, 38)
    Me._lblTitolo.TabIndex = 0
    Me._lblTitolo.Text = "ANAGRAFICA AGENZIE BANCARIE"
    Me._lblTitolo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    '_panBanca
    '
    Me._panBanca.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
    Me._panBanca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._panBanca.Controls.Add(Me._lblABI)
    Me._panBanca.Controls.Add(Me._lblDescABI)
    Me._panBanca.Controls.Add(Me._lblBanca)
    Me._panBanca.Controls.Add(Me._panBancaTITLE)
    Me._panBanca.Location = New System.Drawing.Point(12, 76)
    Me._panBanca.Name = "_panBanca"
    Me._panBanca.Size = New System.Drawing.Size(380, 222)
    Me._panBanca.TabIndex = 1
    '
    '_lblABI
    '
    Me._lblABI.BackColor = System.Drawing.Color.GreenYellow
    Me._lblABI.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._lblABI.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblABI.Location = New System.Drawing.Point(57, 37)
    Me._lblABI.Name = "_lblABI"
    Me._lblABI.Size = New System.Drawing.Size(299, 35)
    Me._lblABI.TabIndex = 2
    Me._lblABI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    '_lblDescABI
    '
    Me._lblDescABI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblDescABI.ForeColor = System.Drawing.Color.Black
    Me._lblDescABI.Location = New System.Drawing.Point(23, 45)
    Me._lblDescABI.Name = "_lblDescABI"
    Me._lblDescABI.Size = New System.Drawing.Size(60, 20)
    Me._lblDescABI.TabIndex = 1
    Me._lblDescABI.Text = "ABI"
    '
    '_lblBanca
    '
    Me._lblBanca.BackColor = System.Drawing.Color.White
    Me._lblBanca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._lblBanca.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblBanca.Location = New System.Drawing.Point(57, 88)
    Me._lblBanca.Name = "_lblBanca"
    Me._lblBanca.Size = New System.Drawing.Size(299, 91)
    Me._lblBanca.TabIndex = 3
    Me._lblBanca.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    '_panBancaTITLE
    '
    Me._panBancaTITLE.AutoSize = True
    Me._panBancaTITLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._panBancaTITLE.ForeColor = System.Drawing.Color.Black
    Me._panBancaTITLE.Location = New System.Drawing.Point(7, 8)
    Me._panBancaTITLE.Name = "_panBancaTITLE"
    Me._panBancaTITLE.Size = New System.Drawing.Size(64, 20)
    Me._panBancaTITLE.TabIndex = 0
    Me._panBancaTITLE.Text = "BANCA"
    '
    '_btnChiudi
    '
    Me._btnChiudi.BackColor = System.Drawing.Color.LightSteelBlue
    Me._btnChiudi.ForeColor = System.Drawing.Color.Blue
    Me._btnChiudi.Location = New System.Drawing.Point(702, 334)
    Me._btnChiudi.Name = "_btnChiudi"
    Me._btnChiudi.Size = New System.Drawing.Size(80, 40)
    Me._btnChiudi.TabIndex = 6
    Me._btnChiudi.Text = "ANNULLA"
    Me._btnChiudi.UseVisualStyleBackColor = False
    '
    '_btnInserisci
    '
    Me._btnInserisci.BackColor = System.Drawing.Color.LightSteelBlue
    Me._btnInserisci.Enabled = False
    Me._btnInserisci.ForeColor = System.Drawing.Color.Blue
    Me._btnInserisci.Location = New System.Drawing.Point(12, 334)
    Me._btnInserisci.Name = "_btnInserisci"
    Me._btnInserisci.Size = New System.Drawing.Size(80, 40)
    Me._btnInserisci.TabIndex = 3
    Me._btnInserisci.Text = "INSERISCI"
    Me._btnInserisci.UseVisualStyleBackColor = False
    '
    '_btnElimina
    '
    Me._btnElimina.BackColor = System.Drawing.Color.LightSteelBlue
    Me._btnElimina.Enabled = False
    Me._btnElimina.ForeColor = System.Drawing.Color.Blue
    Me._btnElimina.Location = New System.Drawing.Point(98, 334)
    Me._btnElimina.Name = "_btnElimina"
    Me._btnElimina.Size = New System.Drawing.Size(80, 40)
    Me._btnElimina.TabIndex = 4
    Me._btnElimina.Text = "ELIMINA"
    Me._btnElimina.UseVisualStyleBackColor = False
    '
    '_btnRicerca
    '
    Me._btnRicerca.BackColor = System.Drawing.Color.LightSteelBlue
    Me._btnRicerca.ForeColor = System.Drawing.Color.Blue
    Me._btnRicerca.Location = New System.Drawing.Point(184, 334)
    Me._btnRicerca.Name = "_btnRicerca"
    Me._btnRicerca.Size = New System.Drawing.Size(80, 40)
    Me._btnRicerca.TabIndex = 5
    Me._btnRicerca.Text = "RICERCA"
    Me._btnRicerca.UseVisualStyleBackColor = False
    '
    '_lblID
    '
    Me._lblID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
    Me._lblID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me._lblID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._lblID.Location = New System.Drawing.Point(247, 4)
    Me._lblID.Name = "_lblID"
    Me._lblID.Size = New System.Drawing.Size(127, 26)
    Me._lblID.TabIndex = 7
    Me._lblID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me._lblID.Visible = False
    '
    'A060_Banche
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Silver
    Me.ClientSize = New System.Drawing.Size(794, 386)
    Me.Controls.Add(Me._btnRicerca)
    Me.Controls.Add(Me._btnElimina)
    Me.Controls.Add(Me._btnInserisci)
    Me.Controls.Add(Me._btnChiudi)
    Me.Controls.Add(Me._panBanca)
    Me.Controls.Add(Me._lblTitolo)
    Me.Controls.Add(Me._panAgenzia)
    Me.ForeColor = System.Drawing.Color.Black
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Name = "A060_Banche"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me._panAgenzia.ResumeLayout(False)
    Me._panAgenzia.PerformLayout()
    Me._panBanca.ResumeLayout(False)
    Me._panBanca.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

End Class
