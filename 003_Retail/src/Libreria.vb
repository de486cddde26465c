''' <summary>
''' Shared enums of the program's library (Libreria.*).
''' </summary>
Partial Public NotInheritable Class Libreria

    ''' <summary>
    ''' States of an operator's drawer (CassettoOperatore._statoCassetto_, @TIPO_STATO) as
    ''' A210_Gestione_CassettiOperatori reads them. ANNULLATO is the state of a postponed drawer
    ''' taken up from the back office (A212): A210 counts and closes it.
    ''' </summary>
    Public Enum enStatoCassettoOperatore As Byte
        ANNULLATO = 4
    End Enum

End Class
