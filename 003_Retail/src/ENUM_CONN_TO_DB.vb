''' <summary>
''' Connessioni per GestioneDB.CNS(numeroConnessione). Ce n'e una sola, la 0: il database del programma.
''' </summary>
Public Enum ENUM_CONN_TO_DB As Integer
    Concept_light = 0
End Enum
