''' <summary>
''' Exposes the DataGrid's protected vertical scroll bar so callers can scroll it to a value, read
''' its value and set its width.
''' </summary>
Public Class DataGridPlus

    Inherits System.Windows.Forms.DataGrid

    Public Sub VaiAllaRiga(ByVal riga As Integer)
        Try
            If Me.DataSource IsNot Nothing Then
                ' Passes riga as the new value through the grid's own scroll handler; nothing
                ' happens while no data source is bound.
                Me.GridVScrolled(Me, New System.Windows.Forms.ScrollEventArgs(ScrollEventType.LargeIncrement, riga))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public ReadOnly Property PosizioneCorrenteVScroll() As Integer
        Get
            Return Me.VertScrollBar.Value
        End Get
    End Property

    Public Sub VerticalScrollBarWidthSet(ByVal value As Integer)
        Try
            Me.VertScrollBar.Width = value
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
