Partial Class B064_DispositivoCustomCashKeeper
    Inherits System.Windows.Forms.Form

    Friend WithEvents _lbl_00020_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_00020_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_00020_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_00020_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_00020_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_00002_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_00002_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_00002_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_00002_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_00002_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_00050_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_00050_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_00050_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_00050_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_00050_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_00100_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_00100_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_00100_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_00100_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_00100_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_00200_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_00200_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_00200_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_00200_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_00200_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_01000_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_01000_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_01000_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_01000_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_01000_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_02000_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_02000_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_02000_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_02000_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_02000_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_05000_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_05000_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_05000_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_05000_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_05000_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_00500_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_00500_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_00500_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_00500_MAX As System.Windows.Forms.Label
End Class
