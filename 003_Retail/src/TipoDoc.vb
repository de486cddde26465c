''' <summary>
''' Tipi di documento come li vale _bnAttivo di A135_Documentistica (il pulsante premuto):
''' 1 _bn_ddt. Il disbattimento non ha un pulsante in A135: il suo codice è uno che nessun pulsante
''' imposta (i pulsanti usano 1-6 e 11-15), così i controlli su di esso non bloccano altri documenti.
''' </summary>
Public Enum TipoDoc As Int16
    DDT = 1
    DISBATTI = 7
End Enum
