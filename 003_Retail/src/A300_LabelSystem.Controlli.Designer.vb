Partial Class A300_LabelSystem
    Inherits System.Windows.Forms.Form

    Friend WithEvents _btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _vsbDocumento As System.Windows.Forms.VScrollBar
    Friend WithEvents _hsbDocumento As System.Windows.Forms.HScrollBar
    Friend WithEvents _panDocumento As System.Windows.Forms.Panel
    Friend WithEvents _pictPreview As System.Windows.Forms.PictureBox
    Friend WithEvents _docToPrint As System.Drawing.Printing.PrintDocument
    Friend WithEvents _btnEliminaTutto As System.Windows.Forms.Button
    Friend WithEvents _ckbVisualizzaBordi As System.Windows.Forms.CheckBox
    Friend WithEvents _btnEliminaCasella As System.Windows.Forms.Button
    Friend WithEvents _lsbElencoCaselle As System.Windows.Forms.ListBox
    Friend WithEvents _btnStampa As System.Windows.Forms.Button

    Friend WithEvents CONSOLE As TabControl
    Friend WithEvents _tbpImpostazioni As TabPage
    Friend WithEvents _tbpEditor As TabPage
    Friend WithEvents _lblEtichetteDaStampare As Label
    Friend WithEvents _lblStampante As Label
    Friend WithEvents _lblFormatoCarta As Label
    Friend WithEvents _lblMargini As Label
    Friend WithEvents _ckbOrientamentoOrizzontale As CheckBox
    Friend WithEvents _tbpTegola As TabPage
    Friend WithEvents _nupMargineSup As NumericUpDown
    Friend WithEvents _nupEtichetteDaStampare As NumericUpDown
    Friend WithEvents _nupMargineInf As NumericUpDown
    Friend WithEvents _nupMargineDx As NumericUpDown
    Friend WithEvents _nupMargineSx As NumericUpDown
    Friend WithEvents _nupEtichettaFontSize As NumericUpDown
    Friend WithEvents _nupEtichettaH As NumericUpDown
    Friend WithEvents _nupEtichettaW As NumericUpDown
    Friend WithEvents _nupEtichettaY As NumericUpDown
    Friend WithEvents _nupEtichettaX As NumericUpDown
    Friend WithEvents _ckbNumeroStandard As CheckBox
    Friend WithEvents _lblFontColor As Label
    Friend WithEvents _lblContenitore As Label
    Friend WithEvents _ckbAggiungiAsterischi As CheckBox
    Friend WithEvents _ckbStampaBordi As CheckBox
    Friend WithEvents _cmbFont As ComboBox
    Friend WithEvents _lblTesto As Label
    Friend WithEvents _txtTesto As TextBox
    Friend WithEvents _ckbFontUnderline As CheckBox
    Friend WithEvents _ckbFontItalic As CheckBox
    Friend WithEvents _ckbFontBold As CheckBox
    Friend WithEvents _lblX As Label
    Friend WithEvents _lblY As Label
    Friend WithEvents _lblW As Label
    Friend WithEvents _lblH As Label
    Friend WithEvents _lblDinNomeCasella As Label
    Friend WithEvents _ckbTegolaAttiva As CheckBox
End Class
