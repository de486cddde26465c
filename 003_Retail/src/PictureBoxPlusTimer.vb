''' <summary>
''' PictureBoxPlus that reports each click through ClickPlus: longClick is True when the button was
''' held for LONGCLICK milliseconds (as ButtonPlus does), False otherwise.
''' </summary>
Public Class PictureBoxPlusTimer
    Inherits PictureBoxPlus

#Region " Dichiarazioni variabili locali "
    Friend WithEvents _temporizzatore As New Timer
    Private _tempoTemporizzatore As Long = 1000
    ''' <summary>
    ''' 0 idle or short press, 2 set by the tick, 1 the long click was reported and the Click of
    ''' the release is swallowed.
    ''' </summary>
    Private _triggerLongClick As Byte = 0
#End Region

    Public Property LONGCLICK() As Long
        Get
            Return _tempoTemporizzatore
        End Get
        Set(ByVal value As Long)
            _tempoTemporizzatore = value
        End Set
    End Property

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        If _tempoTemporizzatore > 0 Then
            _temporizzatore.Interval = _tempoTemporizzatore
            _temporizzatore.Enabled = True
        End If
        _triggerLongClick = 0
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        _temporizzatore.Enabled = False
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        If Not Me.Enabled Then _temporizzatore.Enabled = False
    End Sub

    Private Sub Temporizzatore_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _temporizzatore.Tick
        _triggerLongClick = 2
        OnClick(Nothing)
    End Sub

    Public Delegate Sub ClickPlusEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean)
    Public Event ClickPlus As ClickPlusEventHandler

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        _temporizzatore.Enabled = False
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
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        _temporizzatore.Enabled = False
        MyBase.OnDoubleClick(e)
    End Sub

End Class
