Partial Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _btnPULS_5 As PictureBoxPlus
    Friend WithEvents _btnPULS_9 As PictureBoxPlus
    Friend WithEvents _btnPULS_4 As PictureBoxPlus
    Friend WithEvents _btnPULS_8 As PictureBoxPlus
    Friend WithEvents _btnPULS_3 As PictureBoxPlus
    Friend WithEvents _btnPULS_Virgola As PictureBoxPlus
    Friend WithEvents _btnPULS_C As PictureBoxPlus
    Friend WithEvents _btnPULS_OK As PictureBoxPlus
    Friend WithEvents _picCliente_ON As System.Windows.Forms.PictureBox
    Friend WithEvents _picArticolo_ON As System.Windows.Forms.PictureBox
    Friend WithEvents _gridDataNEW As System.Windows.Forms.DataGridView
    Friend WithEvents _timerAggiorna As System.Windows.Forms.Timer
    Friend WithEvents _btnStampaComande_Timer As PictureBoxPlusTimer
    Friend WithEvents _timerAsporto As System.Windows.Forms.Timer


    Friend WithEvents _lblspiaStatoComande As System.Windows.Forms.Label
    Friend WithEvents _timerSpiaStatoComande As System.Windows.Forms.Timer
    Friend WithEvents _timerSubtotaleDisplayPostArticolo As System.Windows.Forms.Timer
    Friend WithEvents _lblAcconto As System.Windows.Forms.Label
    Friend WithEvents _TimerTurni As System.Windows.Forms.Timer
    Friend WithEvents _lblProssimaUscita As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _lblUscita1 As System.Windows.Forms.Label
    Friend WithEvents _lblUscita2 As System.Windows.Forms.Label
    Friend WithEvents _lblUscita3 As System.Windows.Forms.Label
    Friend WithEvents _lblUscita4 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents U1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents U2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents U3 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents U4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DESCRIZIONE2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
