''' <summary>
''' Voci dei messaggi per lingua. Il valore e l'opzione passata a Msg per il visualizzatore
''' (0 = finestra standard).
''' </summary>
Public NotInheritable Class LanguageForm
    Public NotInheritable Class MsgBox
        Public Enum LangMsg As Integer
            Msg_Errore = 0
        End Enum
    End Class
End Class
