Partial Public Class Z130_EXCELSIOR_Console
    Inherits System.Windows.Forms.UserControl

End Class
