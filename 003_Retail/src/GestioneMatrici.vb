Public Module GestioneMatrici

    ''' <summary>
    ''' Allunga la matrice di un elemento (Nothing vale come matrice vuota); il chiamante riempie
    ''' l'ultimo elemento.
    ''' </summary>
    Public Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim dimensioneAttualeMatrice As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            dimensioneAttualeMatrice = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(dimensioneAttualeMatrice)
    End Sub

End Module
