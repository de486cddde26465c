Partial Class B061_DispositivoGloryCashEVO_Cambio
    Inherits System.Windows.Forms.Form

    Friend WithEvents _lblSET_00500 As System.Windows.Forms.Label
    Friend WithEvents _lblEuro5 As System.Windows.Forms.Label
    Friend WithEvents _lblEuro4 As System.Windows.Forms.Label
    Friend WithEvents _lblEuro3 As System.Windows.Forms.Label
    Friend WithEvents _lblDescTotale As System.Windows.Forms.Label
    Friend WithEvents _lblDescTotMonete As System.Windows.Forms.Label
    Friend WithEvents _lblDescTotBanconote As System.Windows.Forms.Label
    Friend WithEvents _lblTotale As System.Windows.Forms.Label
    Friend WithEvents _lblTotMonete As System.Windows.Forms.Label
    Friend WithEvents _lblTotBanconote As System.Windows.Forms.Label
    Friend WithEvents _btnAUTO As System.Windows.Forms.Button
    Friend WithEvents _bnP_00500 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00200 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00100 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00050 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00020 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00010 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00005 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00002 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00001 As System.Windows.Forms.Button
    Friend WithEvents _bnP_00200 As System.Windows.Forms.Button
    Friend WithEvents _bnP_00100 As System.Windows.Forms.Button
    Friend WithEvents _bnP_00050 As System.Windows.Forms.Button
    Friend WithEvents _bnP_00020 As System.Windows.Forms.Button
    Friend WithEvents _bnP_00010 As System.Windows.Forms.Button
    Friend WithEvents _bnP_00005 As System.Windows.Forms.Button
    Friend WithEvents _bnP_00002 As System.Windows.Forms.Button
    Friend WithEvents _bnP_00001 As System.Windows.Forms.Button
    Friend WithEvents _bnM_50000 As System.Windows.Forms.Button
    Friend WithEvents _bnM_20000 As System.Windows.Forms.Button
    Friend WithEvents _bnM_10000 As System.Windows.Forms.Button
    Friend WithEvents _bnM_05000 As System.Windows.Forms.Button
    Friend WithEvents _bnM_02000 As System.Windows.Forms.Button
    Friend WithEvents _bnM_01000 As System.Windows.Forms.Button
    Friend WithEvents _bnM_00500 As System.Windows.Forms.Button
    Friend WithEvents _bnP_50000 As System.Windows.Forms.Button
    Friend WithEvents _bnP_20000 As System.Windows.Forms.Button
    Friend WithEvents _bnP_10000 As System.Windows.Forms.Button
    Friend WithEvents _bnP_05000 As System.Windows.Forms.Button
    Friend WithEvents _bnP_02000 As System.Windows.Forms.Button
    Friend WithEvents _bnP_01000 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00200 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00100 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00050 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00020 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00010 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00005 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00002 As System.Windows.Forms.Button
    Friend WithEvents _bnX_00001 As System.Windows.Forms.Button
    Friend WithEvents _bnX_50000 As System.Windows.Forms.Button

End Class
