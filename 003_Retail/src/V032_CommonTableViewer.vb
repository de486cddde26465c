Public Class V032_CommonTableViewer

    ''' <summary>
    ''' A Nothing table leaves the read-only grid unbound and empty.
    ''' </summary>
    Sub New(ByVal tabella As DataTable, Optional ByVal titolo As String = "")

        ' chiamata richiesta da Progettazione Windows Form.
        Try
            InitializeComponent()

            Me.Text = titolo

            'assegnazione della tabella alla griglia
            If Not IsNothing(tabella) Then Me.DGPlus.DataSource = tabella
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
