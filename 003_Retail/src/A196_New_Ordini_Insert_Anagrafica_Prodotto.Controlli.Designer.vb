Partial Class A196_New_Ordini_Insert_Anagrafica_Prodotto
    Inherits System.Windows.Forms.Form

    Friend WithEvents _txt_codice As System.Windows.Forms.TextBox
    Friend WithEvents _txt_descrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _bn_annulla As System.Windows.Forms.Button
    Friend WithEvents _bnInserisci As System.Windows.Forms.Button
    Friend WithEvents _txt_Bc_Conf As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents _txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents _lbl1 As System.Windows.Forms.Label
    Friend WithEvents _lbl2 As System.Windows.Forms.Label
    Friend WithEvents _lbl3 As System.Windows.Forms.Label
    Friend WithEvents _lbl4 As System.Windows.Forms.Label
    Friend WithEvents _lbl5 As System.Windows.Forms.Label
    Friend WithEvents _lbl6 As System.Windows.Forms.Label
    Friend WithEvents _lbl7 As System.Windows.Forms.Label
    Friend WithEvents _lbl8 As System.Windows.Forms.Label
    Friend WithEvents _cmb_Categoria As System.Windows.Forms.ComboBox
    Friend WithEvents _lbl9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _dgv_unita As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_unita2 As System.Windows.Forms.DataGridView
    Friend WithEvents _cmb_uma As System.Windows.Forms.ComboBox
    Friend WithEvents _cmb_umr As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _lbl12 As System.Windows.Forms.Label
    Friend WithEvents _lbl13 As System.Windows.Forms.Label
    Friend WithEvents TimerInvisibleColumnsOnStart As System.Windows.Forms.Timer
    Friend WithEvents _txt_qtaInConf As Retail.textBoxCustomPlus
    Friend WithEvents _prz_Ven As Retail.textBoxCustomPlus
    Friend WithEvents _txt_przacq As Retail.textBoxCustomPlus
    Friend WithEvents _txtPeso As Retail.textBoxCustomPlus
    Friend WithEvents _dgv_MultiBcSingolo As System.Windows.Forms.DataGridView
    Friend WithEvents _dgv_MultiBcConfezione As System.Windows.Forms.DataGridView
    Friend WithEvents bc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bcconf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
