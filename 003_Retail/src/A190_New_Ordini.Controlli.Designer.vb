Partial Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

    Friend WithEvents _bnEsci As System.Windows.Forms.Button
    Friend WithEvents _dgv_fornitori As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_TipoOrdini As System.Windows.Forms.DataGridView
    Friend WithEvents _lbl_codfornitore As System.Windows.Forms.Label
    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_descrizione As System.Windows.Forms.Label
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents _gb_inserimentoProdotto As System.Windows.Forms.GroupBox
    Friend WithEvents _bn_nuovoOrdine As System.Windows.Forms.Button
    Friend WithEvents TimerInvisibleColumnsOnStart As System.Windows.Forms.Timer
    Friend WithEvents _dgv_numero As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaXDescrizione As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_ListaXCodiceFornitore As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_clienti As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_unita As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents _dtp_dal As System.Windows.Forms.DateTimePicker
    Friend WithEvents _dtp_al As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _lblPeso As System.Windows.Forms.Label
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents _lbl_bc As System.Windows.Forms.Label
    Friend WithEvents _gb_elimina As System.Windows.Forms.GroupBox
    Friend WithEvents _bnGenera As System.Windows.Forms.Button
    Friend WithEvents _bn_spedisci As System.Windows.Forms.Button
    Friend WithEvents _bn_ricevi As System.Windows.Forms.Button
    Friend WithEvents _bn_EliminaOrdine As System.Windows.Forms.Button
    Friend WithEvents _bn_eliminaRigheOrdine As System.Windows.Forms.Button
    Friend WithEvents _bn_azioniSuOrdini As System.Windows.Forms.Button
    Friend WithEvents _bn_info As System.Windows.Forms.Button
    Friend WithEvents _bn_ricercaFornitore As System.Windows.Forms.Button
    Friend WithEvents _txt_ricercaFornitore As System.Windows.Forms.TextBox
    Friend WithEvents _bgw_spostaOrdine As System.ComponentModel.BackgroundWorker
    Friend WithEvents _bn_easy_control As System.Windows.Forms.Button
    Friend WithEvents _bn_cambiaGrigliaRighe As System.Windows.Forms.Button
    Friend WithEvents _dgv_righeMAXI As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_righe As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
