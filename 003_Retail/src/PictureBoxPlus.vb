''' <summary>
''' Image button of the touch screens. BackgroundImage is the normal image; while the pointer is
''' over it, pressed on it or the control is disabled, the matching image is shown instead (the
''' normal one where that image is Nothing). CODE tells the handlers which function the button has.
''' </summary>
Public Class PictureBoxPlus
    Inherits PictureBox

#Region " Dichiarazioni variabili locali "
    ''' <summary>
    ''' The normal image is stored here and not in the base class, because the base BackgroundImage
    ''' always holds the image now on screen; AggiornaImmagine is the only place that writes the
    ''' base property.
    ''' </summary>
    Private _immagineNormale As Image = Nothing
    Private _mouseHoverImage As Image = Nothing
    Private _mouseClickImage As Image = Nothing
    Private _disableImage As Image = Nothing
    ''' <summary>
    ''' The pointer and button flags are set only by the mouse overrides below; they are the state
    ''' ImmagineVisualizzata reads.
    ''' </summary>
    Private _mouseISIN As Boolean = False
    Private _mouseISDOWN As Boolean = False
    Private _codice As String = ""
#End Region

#Region " Proprieta' "
    Public Property CODE() As String
        Get
            Return _codice
        End Get
        Set(ByVal value As String)
            _codice = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the normal image even while another image is shown, so while hovering,
    ''' reading BackgroundImage gives the normal image, not the hover one.
    ''' </summary>
    Public Overrides Property BackgroundImage() As Image
        Get
            Return _immagineNormale
        End Get
        Set(ByVal value As Image)
            _immagineNormale = value
            AggiornaImmagine()
        End Set
    End Property

    Public Property MouseHoverImage() As Image
        Get
            Return _mouseHoverImage
        End Get
        Set(ByVal value As Image)
            _mouseHoverImage = value
            AggiornaImmagine()
        End Set
    End Property

    Public Property MouseClickImage() As Image
        Get
            Return _mouseClickImage
        End Get
        Set(ByVal value As Image)
            _mouseClickImage = value
            AggiornaImmagine()
        End Set
    End Property

    Public Property DisableImage() As Image
        Get
            Return _disableImage
        End Get
        Set(ByVal value As Image)
            _disableImage = value
            AggiornaImmagine()
        End Set
    End Property

    ''' <summary>
    ''' The image that the present state shows: disabled, pressed, under the pointer or normal.
    ''' </summary>
    Public ReadOnly Property ImmagineVisualizzata() As Image
        Get
            Dim immagine As Image = Nothing
            ' The checks run in order, so disabled wins over pressed and pressed over hover; for
            ' example, a disabled control with DisableImage Nothing shows the normal image even if
            ' a press was in progress.
            If Not Me.Enabled Then
                immagine = _disableImage
            ElseIf _mouseISDOWN Then
                immagine = _mouseClickImage
            ElseIf _mouseISIN Then
                immagine = _mouseHoverImage
            End If
            If IsNothing(immagine) Then immagine = _immagineNormale
            Return immagine
        End Get
    End Property
#End Region

#Region " Gestione stati "
    Private Sub AggiornaImmagine()
        Dim immagine As Image = ImmagineVisualizzata
        ' This writes through MyBase, because the overridden setter would store the image as the
        ' new normal image and call back into this method; the reference test skips the assignment
        ' when the same image object is already set.
        If Not MyBase.BackgroundImage Is immagine Then MyBase.BackgroundImage = immagine
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        _mouseISIN = True
        AggiornaImmagine()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        _mouseISIN = False
        ' Pressed is cleared here too, so a press dragged off the control and released outside
        ' does not leave the pressed image when the pointer comes back.
        _mouseISDOWN = False
        AggiornaImmagine()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        _mouseISDOWN = True
        AggiornaImmagine()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        _mouseISDOWN = False
        AggiornaImmagine()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' A press cut short by disabling is forgotten, so enabling the control again shows the
        ' hover or normal image, not the pressed one.
        If Not Me.Enabled Then _mouseISDOWN = False
        AggiornaImmagine()
        MyBase.OnEnabledChanged(e)
    End Sub
#End Region

End Class
