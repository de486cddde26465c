Imports Microsoft.VisualBasic
Imports System

Public NotInheritable Class _CG

    ''' <summary>
    ''' Const values are copied into callers at compile time; changing one means rebuilding them.
    ''' </summary>
    Public Const _codiceClienteGenerico As String = "1LTAUA010" 'Codice per la ricerca del cliente generico.
    Public Const _SCALING_risProgettoX As Decimal = 1024D 'Risoluzione utilizzata in fase di progettazione dell'XtraFrm X.
    Public Const _SCALING_risProgettoY As Decimal = 768D  'Risoluzione utilizzata in fase di progettazione dell'XtraFrm Y.

End Class
