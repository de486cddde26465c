<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A030_ArticoliAnagrafica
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

    Friend WithEvents _chkGiacenzaImpostabileComposto As System.Windows.Forms.CheckBox
    Friend WithEvents _gbBarcode As System.Windows.Forms.GroupBox
    Friend WithEvents _bnStampaBarcode As System.Windows.Forms.Button
    Friend WithEvents _txtCodiceABarre As System.Windows.Forms.TextBox
    Friend WithEvents _chkArticoloComposto As System.Windows.Forms.CheckBox
    Friend WithEvents _bnCopiaDa As System.Windows.Forms.Button
    Friend WithEvents _gbConfezioni As System.Windows.Forms.GroupBox
    Friend WithEvents _lstConfezione As System.Windows.Forms.ListBox
    Friend WithEvents _txtQta As System.Windows.Forms.TextBox
    Friend WithEvents _bnConfezione As System.Windows.Forms.Button
    Friend WithEvents _gbUnita As System.Windows.Forms.GroupBox
    Friend WithEvents _cmbUdmAcquisto As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbUdmVendita As System.Windows.Forms.ComboBox
    Friend WithEvents _cmbUdmRiordino As System.Windows.Forms.ComboBox
    Friend WithEvents _lblUdmVendita As System.Windows.Forms.Label
    Friend WithEvents _lblUdmAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblUdmRiordino As System.Windows.Forms.Label
    Friend WithEvents _txtPeso As System.Windows.Forms.TextBox
    Friend WithEvents _lblPeso As System.Windows.Forms.Label
    Friend WithEvents _gbGestione As System.Windows.Forms.GroupBox
    Friend WithEvents _lblDataUltimoAggiornamento As System.Windows.Forms.Label
    Friend WithEvents _bnScartaConfezioni As System.Windows.Forms.Button
    Friend WithEvents _bnQta As System.Windows.Forms.Button
    Friend WithEvents _bnParametriRiordino As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisci As System.Windows.Forms.Button
    Friend WithEvents _gbDetails As System.Windows.Forms.GroupBox
    Friend WithEvents _chkVisualizzazaSuStatistica As System.Windows.Forms.CheckBox
    Friend WithEvents _txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents _txtImmagine As System.Windows.Forms.TextBox
    Friend WithEvents _lblNotes As System.Windows.Forms.Label
    Friend WithEvents _lblImmagine As System.Windows.Forms.Label
    Friend WithEvents _bnImmagine As System.Windows.Forms.Button
    Friend WithEvents _chkInPromozione As System.Windows.Forms.CheckBox
    Friend WithEvents _gbParametri As System.Windows.Forms.GroupBox
    Friend WithEvents _bnArtFornitore As System.Windows.Forms.Button
    Friend WithEvents _txtPrezzoVendita As System.Windows.Forms.TextBox
    Friend WithEvents _txtPrezzoAcquisto As System.Windows.Forms.TextBox
    Friend WithEvents _lblPrzAcquisto As System.Windows.Forms.Label
    Friend WithEvents _lblAgio As System.Windows.Forms.Label
    Friend WithEvents _lblPrzVendita As System.Windows.Forms.Label
    Friend WithEvents _txtCodFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _lblCodFornitore As System.Windows.Forms.Label
    Friend WithEvents _gbGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents _txtGruppo As System.Windows.Forms.TextBox
    Friend WithEvents _txtFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents _txtMarca As System.Windows.Forms.TextBox
    Friend WithEvents _bnMarca As System.Windows.Forms.Button
    Friend WithEvents _txtDesTouchScreen As System.Windows.Forms.TextBox
    Friend WithEvents _lblDescrTouch As System.Windows.Forms.Label
    Friend WithEvents _bnFornitore As System.Windows.Forms.Button
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblGruppo As System.Windows.Forms.Label
    Friend WithEvents _lblCategoria As System.Windows.Forms.Label
    Friend WithEvents _lblMarca As System.Windows.Forms.Label
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label
    Friend WithEvents _lblFornitore As System.Windows.Forms.Label
    Friend WithEvents _bnCategoria As System.Windows.Forms.Button
    Friend WithEvents _bnGruppo As System.Windows.Forms.Button
    Friend WithEvents _OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _btnEsportaArticoliBilancia As System.Windows.Forms.Button
    Friend WithEvents _btnCreaBarcode As System.Windows.Forms.Button
    Friend WithEvents _btnCALLANIA As System.Windows.Forms.Button
    Friend WithEvents _gb_lotti As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _lblScadenza As System.Windows.Forms.Label
    Friend WithEvents _mTb_scadenza As System.Windows.Forms.MaskedTextBox
    Friend WithEvents _txt_lotto As Retail.textBoxCustomPlus
    Friend WithEvents _bn_storico As System.Windows.Forms.Button
    Friend WithEvents _txtAgio As System.Windows.Forms.TextBox
    Friend WithEvents _chkVenditaLibera As System.Windows.Forms.CheckBox
    Friend WithEvents _bnAltro As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
