Imports System.Drawing
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The shared helpers of issue 6 whose own rule decides a job's result.
''' </summary>
Public Class GestioneStringheTests

    <Fact>
    Public Sub SPCV_TurnsDecimalPointIntoComma()
        Assert.Equal("1234,50", GestioneStringhe.SPCV("1234.50"))
    End Sub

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

Public Class RidimensionamentoFormTests

    <Fact>
    Public Sub Form_FollowsScreenThenItsOwnResize()
        Using finestra As New Form
            finestra.FormBorderStyle = FormBorderStyle.None
            finestra.Size = New Size(200, 150)
            Dim pulsante As New Button With {.Bounds = New Rectangle(10, 10, 100, 50)}
            finestra.Controls.Add(pulsante)

            ' a base screen half as wide and high as this one doubles the form and its controls
            Dim schermo As Rectangle = Screen.PrimaryScreen.Bounds
            Dim scala As New RidimensionamentoForm(finestra, schermo.Width / 2D, schermo.Height / 2D, 0, 0, 0, 0, False, 200, 150)
            Assert.Equal(New Size(400, 300), finestra.Size)
            Assert.Equal(New Rectangle(20, 20, 200, 100), pulsante.Bounds)

            ' a later resize scales from the starting size again
            finestra.Size = New Size(300, 225)
            Assert.Equal(New Rectangle(15, 15, 150, 75), pulsante.Bounds)

            scala.Dispose()
            finestra.Size = New Size(200, 150)
            Assert.Equal(New Rectangle(15, 15, 150, 75), pulsante.Bounds)
        End Using
    End Sub

End Class
