Partial Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl

End Class
