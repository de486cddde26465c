''' <summary>
''' Fidelity card types as stored in IDTIPOLOGIA. B019_Fidelity names them by how the card value
''' moves; A084_StampaCards by the labels of its type combo, whose index is the type (0 = all).
''' </summary>
Public Enum TipoFidelity As Integer
    TUTTE = 0
    CostoVinto = 1
    CostoCarica = 2
    CostoScalare = 3
    CostoFisso = 4
    CostoCalmierato = 5
    SCALARE = CostoVinto
    ROSSO = CostoCarica
    PUNTI = CostoScalare
    Giornaliera = CostoFisso
    Multipla = CostoCalmierato
End Enum

''' <summary>
''' Unit of a fidelity card (IDUNITA).
''' </summary>
Public Enum UnitaFidelity As Integer
    Euro = 1
    Punti = 2
End Enum

''' <summary>
''' @tipoOperazione of SP_INSERT_MOVIMENTI_FIDELITY for the manual movements (A041_Clienti sends
''' 2 to load and 5 to unload a card).
''' </summary>
Public Enum TipoMovimentoFidelity As Integer
    CaricoManuale = 2
    ScaricoManuale = 5
End Enum
