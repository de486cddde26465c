''' <summary>
''' Two-state image button (check box or radio button of the touch screens). Each of the four
''' states (normal, pointer over it, pressed, disabled) has an image for unchecked and one for
''' checked; a state without its image shows the back image of the present Checked value.
''' SHIFTMODE 1 turns Checked over at each click before Click is raised; with 0 only the code sets
''' Checked (radio buttons, whose handlers check the one clicked).
''' </summary>
Public Class PictureBoxPlusChecked
    Inherits PictureBox

#Region " Dichiarazioni variabili locali "
    ''' <summary>
    ''' The slot is twice the state (0 normal, 1 hover, 2 pressed, 3 disabled) plus 1 when checked;
    ''' for example, checked and under the pointer reads slot 2 + 1 = 3.
    ''' </summary>
    Private _immagini(7) As Image
    Private _checked As Boolean = False
    ''' <summary>
    ''' Only the value 1 turns Checked over on a click; any other value, such as 2, behaves as 0.
    ''' </summary>
    Private _shiftMode As Short = 0
    Private _codice As String = ""
    Private _mouseISIN As Boolean = False
    Private _mouseISDOWN As Boolean = False
#End Region

#Region " Proprieta' "
    Public Property A0_BackImage() As Image
        Get
            Return _immagini(0)
        End Get
        Set(ByVal value As Image)
            ImpostaImmagine(0, value)
        End Set
    End Property

    Public Property A1_BackImageCHECKED() As Image
        Get
            Return _immagini(1)
        End Get
        Set(ByVal value As Image)
            ImpostaImmagine(1, value)
        End Set
    End Property

    Public Property A2_MouseHoverImage() As Image
        Get
            Return _immagini(2)
        End Get
        Set(ByVal value As Image)
            ImpostaImmagine(2, value)
        End Set
    End Property

    Public Property A3_MouseHoverImageCHECKED() As Image
        Get
            Return _immagini(3)
        End Get
        Set(ByVal value As Image)
            ImpostaImmagine(3, value)
        End Set
    End Property

    Public Property A4_MouseClickImage() As Image
        Get
            Return _immagini(4)
        End Get
        Set(ByVal value As Image)
            ImpostaImmagine(4, value)
        End Set
    End Property

    Public Property A5_MouseClickImageCHECKED() As Image
        Get
            Return _immagini(5)
        End Get
        Set(ByVal value As Image)
            ImpostaImmagine(5, value)
        End Set
    End Property

    Public Property A6_DisableImage() As Image
        Get
            Return _immagini(6)
        End Get
        Set(ByVal value As Image)
            ImpostaImmagine(6, value)
        End Set
    End Property

    Public Property A7_DisableImageCHECKED() As Image
        Get
            Return _immagini(7)
        End Get
        Set(ByVal value As Image)
            ImpostaImmagine(7, value)
        End Set
    End Property

    Public Property Checked() As Boolean
        Get
            Return _checked
        End Get
        Set(ByVal value As Boolean)
            ' The setter repaints even when the value does not change, and Refresh repaints at
            ' once, so a handler that unchecks the other radio buttons and checks the clicked one
            ' sees them all redrawn before it returns.
            _checked = value
            AggiornaImmagine()
            Me.Refresh()
        End Set
    End Property

    Public Property SHIFTMODE() As Short
        Get
            Return _shiftMode
        End Get
        Set(ByVal value As Short)
            _shiftMode = value
        End Set
    End Property

    Public Property CODE() As String
        Get
            Return _codice
        End Get
        Set(ByVal value As String)
            _codice = value
        End Set
    End Property

    ''' <summary>
    ''' The image of the present state: the even slots hold the unchecked images, the odd slots
    ''' the checked ones.
    ''' </summary>
    Public ReadOnly Property ImmagineVisualizzata() As Image
        Get
            ' The offset is 0 or 1 and picks the unchecked or checked slot of each pair.
            Dim spostamento As Integer = IIf(_checked, 1, 0)
            Dim immagine As Image = Nothing
            If Not Me.Enabled Then
                immagine = _immagini(6 + spostamento)
            ElseIf _mouseISDOWN Then
                immagine = _immagini(4 + spostamento)
            ElseIf _mouseISIN Then
                immagine = _immagini(2 + spostamento)
            End If
            ' The fallback keeps the Checked value and not the state; for example, checked and
            ' pressed with slot 5 Nothing shows slot 1, never slot 4 or slot 0.
            If IsNothing(immagine) Then immagine = _immagini(spostamento)
            Return immagine
        End Get
    End Property
#End Region

#Region " Gestione stati "
    ''' <summary>
    ''' Every image setter goes through here, and the display is updated at once, so replacing the
    ''' image of the present state takes effect without any mouse event.
    ''' </summary>
    Private Sub ImpostaImmagine(ByVal indice As Integer, ByVal immagine As Image)
        _immagini(indice) = immagine
        AggiornaImmagine()
    End Sub

    Private Sub AggiornaImmagine()
        Dim immagine As Image = ImmagineVisualizzata
        ' No BackgroundImage override exists in this class, so Me.BackgroundImage is the base
        ' property and reads back the image on screen rather than A0_BackImage.
        If Not Me.BackgroundImage Is immagine Then Me.BackgroundImage = immagine
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        _mouseISIN = True
        AggiornaImmagine()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        _mouseISIN = False
        ' Pressed is cleared on leave, so a release outside the control cannot leave the pressed
        ' image behind.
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
        ' Disabling drops a press in progress, so enabling again shows the hover or back image of
        ' the present Checked value.
        If Not Me.Enabled Then _mouseISDOWN = False
        AggiornaImmagine()
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        ' Because Checked is set before the base raises Click, Click handlers read the new value;
        ' for example, with SHIFTMODE 1 an unchecked button is already True, and repainted, when
        ' they run.
        If _shiftMode = 1 Then Me.Checked = Not _checked
        MyBase.OnClick(e)
    End Sub
#End Region

End Class
