''' <summary>
''' Aspetto della finestra dei messaggi (opzioniAggiuntive di Msg e di V030_CommonMessageViewer)
''' </summary>
Public Enum MsgStato As Integer
    Standard = 0
    ' finestra più grande, per i messaggi lunghi
    Extra = 1
End Enum
