''' <summary>
''' Saves the index of the top visible item so that RESTORE can scroll back to the item at that
''' index, even if the list has changed in between.
''' </summary>
Public Class ListViewPlus
    Inherits System.Windows.Forms.ListView

#Region "Properties"

    Private _triggerLastTopItemPosition As Integer = 0

#End Region

#Region "Methods"

    Public Sub SAVE_TriggerLastTopItemPosition()
        Try

            _triggerLastTopItemPosition = Me.Items.IndexOf(Me.TopItem)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RESTORE_TriggerLastTopItemPosition()
        Try

            ' An index that is no longer valid throws, and the exception is swallowed; the saved
            ' index resets to 0 in either case.
            Me.TopItem = Me.Items(_triggerLastTopItemPosition)

            Me.TopItem = Me.Items(_triggerLastTopItemPosition)

        Catch ex As Exception
        End Try

        _triggerLastTopItemPosition = 0

    End Sub

#End Region

End Class
