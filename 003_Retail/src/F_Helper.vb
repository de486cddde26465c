''' <summary>
''' Funzioni di aiuto allo sviluppo
''' </summary>
Public NotInheritable Class F_Helper

    ''' <summary>
    ''' Mostra il contenuto di una tabella in una finestra con una griglia (chiusa la finestra si prosegue)
    ''' </summary>
    Public Shared Sub ViewDT(ByVal tabella As DataTable, Optional ByVal titolo As String = "")
        Using finestra As New V032_CommonTableViewer(tabella, If(titolo = "" AndAlso tabella IsNot Nothing, tabella.TableName, titolo))
            finestra.ShowDialog()
        End Using
    End Sub

End Class
