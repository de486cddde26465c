Partial Class A010_Principale
    Inherits System.Windows.Forms.Form

    Friend WithEvents _panInferiore As System.Windows.Forms.Panel
    Friend WithEvents _panBarraTitolo As System.Windows.Forms.Panel
    Friend WithEvents _lblBarraTitolo As System.Windows.Forms.Label
    Friend WithEvents _panSinistro As System.Windows.Forms.Panel
    Friend WithEvents _pbp_S01 As Retail.PictureBoxPlus

    Friend WithEvents _pbp_S14 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S13 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S12 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S11 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S10 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S09 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S08 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S07 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S06 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S05 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S04 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S03 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_S02 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_X01 As Retail.PictureBoxPlus
    Friend WithEvents _timerTastiera As System.Windows.Forms.Timer
    Friend WithEvents _pbp_MinimizeForm As Retail.PictureBoxPlus
    Friend WithEvents _pbp_CloseForm As Retail.PictureBoxPlus
    Friend WithEvents _pbp_X02 As Retail.PictureBoxPlusTimer
    Friend WithEvents _pbp_LOGIN As Retail.PictureBoxPlus
    Friend WithEvents _pbp_X05 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_X04 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_X03 As Retail.PictureBoxPlus
    Friend WithEvents _panComandiVendita As System.Windows.Forms.Panel
    Friend WithEvents _pbp_T01 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_T12 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_T10 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_T09 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_T08_Timer As Retail.PictureBoxPlusTimer
    Friend WithEvents _pbp_T06 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_T05 As Retail.PictureBoxPlusTimer
    Friend WithEvents _pbp_T04 As Retail.PictureBoxPlusTimer
    Friend WithEvents _pbp_T03_Timer As Retail.PictureBoxPlusTimer
    Friend WithEvents _pbp_T02 As Retail.PictureBoxPlus

    Friend WithEvents _pbp_T14 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_T13 As Retail.PictureBoxPlus
    Friend WithEvents _pbp_T07_Check As Retail.PictureBoxPlusChecked
    Friend WithEvents _pbp_T11_Timer As PictureBoxPlusTimer
End Class
