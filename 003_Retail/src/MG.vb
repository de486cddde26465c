''' <summary>
''' Codes of the peripherals kept in the vending-machine settings (column TIPO), as
''' C001_VendingMachine_Anagrafica numbers its tabs.
''' </summary>
Public NotInheritable Class MG

    Public Enum MGPeriferico As Byte
        pfLSRV = 1
    End Enum

End Class
