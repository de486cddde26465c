''' <summary>
''' Valori che una scheda passa a un'altra quando la apre.
''' </summary>
Public NotInheritable Class Enumerators

    ''' <summary>
    ''' Tipo di documento (_tipoDocumento_, il _bnAttivo di A135_Documentistica) con cui A010 apre
    ''' A135 su richiesta di A131: dalla fatturazione differita si modificano gli attestati di
    ''' vendita, cioè il pulsante _bn_attestati (6).
    ''' </summary>
    Public Enum A135 As Byte
        ModificaDaFatturazioneDifferita = 6
    End Enum

End Class
