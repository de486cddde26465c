Imports Retail

''' <summary>
''' The shared helpers whose own rule decides a job's result.
''' </summary>
Public Class GestioneStringheTests

    <Fact>
    Public Sub ControlloPIVAValida_ChecksTheControlDigit()
        Assert.True(GestioneStringhe.ControlloPIVAValida("06363391001"))
        Assert.False(GestioneStringhe.ControlloPIVAValida("06363391002"))
        Assert.False(GestioneStringhe.ControlloPIVAValida("0636339100"))
    End Sub

    <Fact>
    Public Sub ControlloCFISValido_ChecksTheControlLetter()
        Assert.True(GestioneStringhe.ControlloCFISValido("rssmra85t10a562s"))
        Assert.False(GestioneStringhe.ControlloCFISValido("RSSMRA85T10A562T"))
        ' an 11-digit codice fiscale follows the partita IVA rule
        Assert.True(GestioneStringhe.ControlloCFISValido("06363391001"))
    End Sub

End Class
