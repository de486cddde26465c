Imports System.IO
Imports Retail

''' <summary>
''' The settings reader behind Libreria_Impostazioni: a key that is missing or cannot be converted
''' stops the load with a message that names it.
''' </summary>
Public Class SostitutoHandlerXmlTests

    <Fact>
    Public Sub InizializzaVariabiliGlobali_NamesTheMissingOrWrongKey()
        Dim file As String = Path.GetTempFileName()
        Try
            IO.File.WriteAllText(file, "<Impostazioni></Impostazioni>")
            Dim mancante As Exception = Assert.ThrowsAny(Of Exception)(Sub() Libreria_Impostazioni.InizializzaVariabiliGlobali(file))
            Assert.StartsWith("Chiave XML mancante o errata" & vbCrLf & vbCrLf & "<errRoot>", mancante.Message)

            IO.File.WriteAllText(file, "<Impostazioni><errRoot>ERRORI\</errRoot><errMode>tutto</errMode></Impostazioni>")
            Dim errata As Exception = Assert.ThrowsAny(Of Exception)(Sub() Libreria_Impostazioni.InizializzaVariabiliGlobali(file))
            Assert.StartsWith("Chiave XML mancante o errata" & vbCrLf & vbCrLf & "<errMode>", errata.Message)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
