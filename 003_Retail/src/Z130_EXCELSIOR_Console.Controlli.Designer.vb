Partial Class Z130_EXCELSIOR_Console
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents _btn_ExcelsiorPlanningGeneral As System.Windows.Forms.Button
    Friend WithEvents _lbl_Cover_Dx As System.Windows.Forms.Label
    Friend WithEvents _btn_Excelsior_Normal As System.Windows.Forms.Button
    Friend WithEvents _btn_Excelsior_Impegni As System.Windows.Forms.Button
    Friend WithEvents _btn_Excelsior_Editor As System.Windows.Forms.Button
    Friend WithEvents _lbl_Cover_Sx As System.Windows.Forms.Label
    Friend WithEvents _tbc_Excelsior As System.Windows.Forms.TabControl
    Friend WithEvents _tbp_Excelsior_Normal As System.Windows.Forms.TabPage
    Friend WithEvents _lbl_Excelsior_PAGATO_N As System.Windows.Forms.Label
    Friend WithEvents _btn_Excelsior_Concludi_N As System.Windows.Forms.Button
    Friend WithEvents _btn_Excelsior_AlConto_N As System.Windows.Forms.Button
    Friend WithEvents _btn_Excelsior_Occupa_N As System.Windows.Forms.Button
    Friend WithEvents _lbl_Excelsior_STATO_N As System.Windows.Forms.Label
    Friend WithEvents _lbl_Excelsior_INFO_N As System.Windows.Forms.Label
    Friend WithEvents _lbl_Excelsior_GIORNI_N As System.Windows.Forms.Label
    Friend WithEvents _lbl_Excelsior_AL_N As System.Windows.Forms.Label
    Friend WithEvents _lbl_Excelsior_DAL_N As System.Windows.Forms.Label
    Friend WithEvents _tbp_Excelsior_Impegni As System.Windows.Forms.TabPage
    Friend WithEvents _btn_Excelsior_Elimina_I As System.Windows.Forms.Button
    Friend WithEvents _btn_Excelsior_InsAgg_I As System.Windows.Forms.Button
    Friend WithEvents _lbl_Excelsior_STATO_I As System.Windows.Forms.Label
    Friend WithEvents _lbl_Excelsior_GIORNI_I As System.Windows.Forms.Label
    Friend WithEvents _lbl_Excelsior_INFO_I As System.Windows.Forms.Label
    Friend WithEvents _lbl_Excelsior_AL_I As System.Windows.Forms.Label
    Friend WithEvents _lbl_Excelsior_DAL_I As System.Windows.Forms.Label
    Friend WithEvents _tbp_Excelsior_Editor As System.Windows.Forms.TabPage
    Friend WithEvents _pbp_ExcelsiorStampe As Retail.PictureBoxPlus
    Friend WithEvents _pbp_ExcelsiorExit As Retail.PictureBoxPlus
    Friend WithEvents _pbp_ExcelsiorLogin As Retail.PictureBoxPlus
    Friend WithEvents BTN001 As System.Windows.Forms.Button
    Friend WithEvents BTN002 As System.Windows.Forms.Button
    Friend WithEvents BTN003 As System.Windows.Forms.Button
    Friend WithEvents BTN004 As System.Windows.Forms.Button
    Friend WithEvents BTN005 As System.Windows.Forms.Button
    Friend WithEvents BTN006 As System.Windows.Forms.Button
    Friend WithEvents BTN007 As System.Windows.Forms.Button
    Friend WithEvents BTN008 As System.Windows.Forms.Button
    Friend WithEvents BTN009 As System.Windows.Forms.Button
    Friend WithEvents BTN010 As System.Windows.Forms.Button
    Friend WithEvents BTN011 As System.Windows.Forms.Button
    Friend WithEvents BTN012 As System.Windows.Forms.Button
    Friend WithEvents BTN013 As System.Windows.Forms.Button
    Friend WithEvents BTN014 As System.Windows.Forms.Button
    Friend WithEvents BTN015 As System.Windows.Forms.Button
    Friend WithEvents BTN016 As System.Windows.Forms.Button

End Class
