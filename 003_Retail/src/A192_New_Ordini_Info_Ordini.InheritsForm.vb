Partial Public Class A192_New_Ordini_Info_Ordini
	Inherits System.Windows.Forms.Form

End Class
