Partial Class A010_Principale
    Inherits System.Windows.Forms.Form

    Friend WithEvents _timerShareware As System.Windows.Forms.Timer
    Friend WithEvents _timerTesto As System.Windows.Forms.Timer
    Friend WithEvents _pbp_X08 As PictureBoxPlus
    Friend WithEvents _pbp_X07_Timer As PictureBoxPlusTimer
    Friend WithEvents _pbp_X09 As PictureBoxPlusTimer
    Friend WithEvents _pbp_X10 As PictureBoxPlusTimer
    Friend WithEvents _pbp_X11 As PictureBoxPlusTimer
    Friend WithEvents _pbp_X12 As PictureBoxPlusTimer
    Friend WithEvents _timerSafePay As System.Windows.Forms.Timer
    Friend WithEvents _timerEdicola As System.Windows.Forms.Timer
    Friend WithEvents _timerInattivita As System.Windows.Forms.Timer

    Friend WithEvents _panSELRILIAConsole As Z030_SELRILIA_Console

    Friend WithEvents _panEXCELSIORConsole As Z130_EXCELSIOR_Console

    Friend WithEvents _dgvPlanningSELRILIA As System.Windows.Forms.DataGridView

    Friend WithEvents _dgvPlanningGeneralSELRILIA As System.Windows.Forms.DataGridView

    Friend WithEvents Col00 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col01 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col02 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col03 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col04 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col05 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col06 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col07 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col08 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col09 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col10 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col11 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col12 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col13 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col14 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col15 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col16 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col17 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col18 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col19 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col20 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col21 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col22 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col23 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col24 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col25 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col26 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col27 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col28 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col29 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Col30 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
