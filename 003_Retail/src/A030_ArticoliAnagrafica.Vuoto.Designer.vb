Partial Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

End Class
