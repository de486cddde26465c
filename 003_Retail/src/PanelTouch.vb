''' <summary>
''' Touch panel of the sales screen (A013_Touch). It is PanelTouch2: the same grid of buttons, with
''' the font that each PULSANTE names.
''' </summary>
Public Class PanelTouch
    Inherits PanelTouch2
End Class
