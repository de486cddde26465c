Public Module GestioneColoriApplicativo

    ''' <summary>
    ''' Applica alla griglia lo stile comune dell'applicativo (colori, righe alternate, caratteri);
    ''' il chiamante imposta dopo quello che vuole diverso.
    ''' </summary>
    Public Sub StileGrigliaGeneralizzato(ByRef stile As DataGridTableStyle)
        With stile
            .BackColor = Color.White
            .ForeColor = Color.Black
            .AlternatingBackColor = Color.FromArgb(255, 192, 255, 192)
            .GridLineColor = Color.Silver
            .HeaderBackColor = SystemColors.Control
            .HeaderForeColor = Color.Black
            .SelectionBackColor = SystemColors.Highlight
            .SelectionForeColor = SystemColors.HighlightText
            .RowHeadersVisible = False
            .AllowSorting = False
            .ReadOnly = True
        End With
    End Sub

End Module
