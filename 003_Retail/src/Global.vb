''' <summary>
''' Codici dei documenti elettronici come li imposta A135_Documentistica in _bnAttivo (il pulsante
''' di tipo documento premuto): _bn_fattura 2, _bn_notaCredito 13, _bn_fatturaDifferita 14.
''' Nessun pulsante imposta ancora la nota di credito differita: il suo codice segue gli altri.
''' </summary>
Public NotInheritable Class [Global]
    Public Const Fattura_ElettronicaBN As Int16 = 2
    Public Const Nota_Di_CreditoBN As Int16 = 13
    Public Const Fattura_Elettronica_DifferitaBN As Int16 = 14
    Public Const Nota_Di_CreditoBN_DIFF As Int16 = 16
End Class
