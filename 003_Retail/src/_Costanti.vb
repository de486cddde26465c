''' <summary>
''' Costanti applicative condivise fra le schede.
''' </summary>
Partial Public NotInheritable Class _Costanti

    ''' <summary>
    ''' Codici di statistica (getCodiceStatisticaRichiesta di A091) delle stampe degli ordini ai
    ''' fornitori: 30 ordini clienti (@tipoOrdine 1), 31 consegne a magazzino (@tipoOrdine 2).
    ''' </summary>
    Public Enum CODICE_STAMPA_ESTERNO_STATISTICA_NEW_ORDINI As Integer
        ORDINI_CLIENTI = 30
        CONSEGNE_MAGAZZINO = 31
    End Enum

End Class
