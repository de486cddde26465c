Partial Class A130_Documentistica
    Inherits System.Windows.Forms.Form

End Class
