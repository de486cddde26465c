''' <summary>
''' A Label with long-press detection: holding the mouse down longer than LONGCLICK milliseconds
''' raises ClickPlus with longClick True from the timer tick, while a quicker press raises it with
''' False. OnMouseDown starts the timer, and OnMouseUp or OnClick stops it. _triggerLongClick counts
''' down from 2 so that the Click following a long press is not reported a second time.
''' </summary>
Public Class LabelPlus
    Inherits Label

#Region " Dichiarazioni variabili locali "
    Friend WithEvents _temporizzatore As New Timer
    Private _tempoTemporizzatore As Long = 1000
    Private _triggerLongClick As Byte = 0
#End Region

    ' 1 - l'evento OnMouseDown() è gestito..
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If _tempoTemporizzatore > 0 Then
                _temporizzatore.Interval = _tempoTemporizzatore
                _temporizzatore.Enabled = True
            End If
            ' Each press starts in the plain-click state, which also clears a 1 left over when a
            ' long press ended without a Click, for example when released off the label.
            _triggerLongClick = 0

            MyBase.OnMouseDown(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' Releasing the button ends the countdown wherever the pointer is.
            _temporizzatore.Enabled = False
            MyBase.OnMouseUp(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        Try
            MyBase.OnEnabledChanged(e)

            ' Disabling the label cancels a countdown in progress, so no long click fires on a
            ' disabled control.
            If Not Me.Enabled And _tempoTemporizzatore > 0 Then
                _temporizzatore.Enabled = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Property LONGCLICK() As Long
        Get
            Return _tempoTemporizzatore
        End Get
        Set(ByVal value As Long)
            Try
                _tempoTemporizzatore = value
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Private Sub Temporizzatore_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _temporizzatore.Tick
        Try
            _triggerLongClick = 2
            ' The tick passes Nothing as the event args, so both ClickPlus and Click handlers
            ' receive e as Nothing for a long click.
            OnClick(Nothing)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------
    Public Delegate Sub ClickPlusEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean)
    Public Event ClickPlus As ClickPlusEventHandler
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        Try
            _temporizzatore.Enabled = False
            Select Case _triggerLongClick
                Case 0
                    ' ClickPlus is raised before the base OnClick, so its handlers run ahead of
                    ' ordinary Click handlers.
                    RaiseEvent ClickPlus(Me, e, False)
                    MyBase.OnClick(e)
                Case 1
                    ' This is the Click that follows the release of a long press: it is swallowed
                    ' and the counter returns to 0.
                    _triggerLongClick -= 1
                Case 2
                    _triggerLongClick -= 1
                    RaiseEvent ClickPlus(Me, e, True)
                    MyBase.OnClick(e)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        Try
            _temporizzatore.Enabled = False
            MyBase.OnDoubleClick(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '----------------------------------------------------------------------------------------------------

End Class
