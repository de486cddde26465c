''' <summary>
''' Funzioni di aiuto allo sviluppo
''' </summary>
Public NotInheritable Class F_Helper

    ''' <summary>
    ''' Mostra il contenuto di una tabella in una finestra con una griglia (chiusa la finestra si prosegue)
    ''' </summary>
    Public Shared Sub ViewDT(ByVal tabella As DataTable)
        Using finestra As New Form
            Dim griglia As New DataGridView
            griglia.Dock = DockStyle.Fill
            griglia.ReadOnly = True
            griglia.DataSource = tabella
            finestra.Text = IIf(IsNothing(tabella), "", tabella.TableName)
            finestra.Size = New Size(800, 600)
            finestra.Controls.Add(griglia)
            finestra.ShowDialog()
        End Using
    End Sub

End Class
