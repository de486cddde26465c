Partial Class A010_Principale
    Inherits System.Windows.Forms.Form

End Class
