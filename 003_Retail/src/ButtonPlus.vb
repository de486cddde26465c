''' <summary>
''' A Button that tells a press held past a set time apart from an ordinary click, and reports both
''' through ClickPlus with a longClick flag. Pressing starts a timer and releasing stops it. If the
''' timer ticks first, OnClick runs at once as a long click and arms a counter so that the Click
''' produced by the later release is swallowed. _triggerLongClick is the state shared by the mouse
''' handlers, the tick and OnClick.
''' </summary>
Public Class ButtonPlus
    Inherits Button

#Region " Dichiarazioni variabili locali "
    Friend WithEvents _temporizzatore As New Timer
    ''' <summary>
    ''' Long-press threshold in milliseconds, 1000 by default; zero or less never starts the timer,
    ''' so every press is a plain click.
    ''' </summary>
    Private _tempoTemporizzatore As Long = 1000
    ''' <summary>
    ''' 0 means a plain click is pending, 2 means the tick is firing a long click, and 1 means the
    ''' next OnClick must be dropped.
    ''' </summary>
    Private _triggerLongClick As Byte = 0
#End Region

    ' 1 - l'evento OnMouseDown() è gestito..
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If _tempoTemporizzatore > 0 Then
                _temporizzatore.Interval = _tempoTemporizzatore
                _temporizzatore.Enabled = True
            End If
            _triggerLongClick = 0

            MyBase.OnMouseDown(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            _temporizzatore.Enabled = False
            MyBase.OnMouseUp(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        Try
            MyBase.OnEnabledChanged(e)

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
            ' Stopping the timer here makes the tick one-shot, so a long press fires once however
            ' long the button stays down.
            _temporizzatore.Enabled = False
            ' Trace: the tick sets 2, raises ClickPlus with True and leaves 1. The release's Click
            ' then hits case 1, which only resets the counter to 0. A short press never ticks and
            ' stays at case 0.
            Select Case _triggerLongClick
                Case 0
                    RaiseEvent ClickPlus(Me, e, False)
                    MyBase.OnClick(e)
                Case 1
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
