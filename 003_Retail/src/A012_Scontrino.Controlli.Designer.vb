Partial Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _gridArticoli As System.Windows.Forms.DataGrid
    Friend WithEvents _lblScartaConfezione As System.Windows.Forms.Label
    Friend WithEvents _txtCodFisc As System.Windows.Forms.TextBox
    Friend WithEvents _txtPiva As System.Windows.Forms.TextBox
    Friend WithEvents _txtTextPiva As System.Windows.Forms.TextBox
    Friend WithEvents _txtTextCodFisc As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodTurno As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodOperatore As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodCliente As System.Windows.Forms.TextBox
    Friend WithEvents _txtCodArticolo As System.Windows.Forms.TextBox
    Friend WithEvents _pbRestoScontrino As System.Windows.Forms.PictureBox
    Friend WithEvents _pbTotaleScontrino As System.Windows.Forms.PictureBox
    Friend WithEvents _txtArticoliNumber As System.Windows.Forms.TextBox
    Friend WithEvents _txtTastierinoOutput As System.Windows.Forms.TextBox
    Friend WithEvents _txtRestoConto As System.Windows.Forms.TextBox
    Friend WithEvents _txtTotale As System.Windows.Forms.TextBox
    Friend WithEvents _picConto As System.Windows.Forms.PictureBox
    Friend WithEvents _txtConto As System.Windows.Forms.TextBox
    Friend WithEvents _picTurno As System.Windows.Forms.PictureBox
    Friend WithEvents _picOperatore As System.Windows.Forms.PictureBox
    Friend WithEvents _picArticolo_OFF As System.Windows.Forms.PictureBox
    Friend WithEvents _picCliente_OFF As System.Windows.Forms.PictureBox
    Friend WithEvents scartaConfezioni As System.Windows.Forms.Timer

#Region "COMPONENT DESIGNER"
    Friend WithEvents _timerDisplay As System.Windows.Forms.Timer
    Friend WithEvents _timerSubtotaleDisplay As System.Windows.Forms.Timer
    Friend WithEvents _rdbListino01 As Retail.PictureBoxPlusChecked
    Friend WithEvents _rdbListino02 As Retail.PictureBoxPlusChecked
    Friend WithEvents _rdbListino03 As Retail.PictureBoxPlusChecked
    Friend WithEvents _rdbListino04 As Retail.PictureBoxPlusChecked
    Friend WithEvents _rdbListino05 As Retail.PictureBoxPlusChecked
    Friend WithEvents _btnChiudiConto As Retail.PictureBoxPlus
    Friend WithEvents _rdbConto01 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _rdbConto02 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _rdbContoXX As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _chkEmettiDocumento As Retail.PictureBoxPlusChecked
    Friend WithEvents _btnSconto As Retail.PictureBoxPlus
    Friend WithEvents _btnMaggiorazione As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_BuoniPasto As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_FN01 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_FN02 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_6 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_1 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_7 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_2 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_0 As Retail.PictureBoxPlus
#End Region

End Class
