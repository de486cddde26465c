Imports System.Drawing
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' RidimensionamentoForm, the shared helper that scales a form and its controls from
''' the screen it was drawn for to this one.
''' </summary>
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
