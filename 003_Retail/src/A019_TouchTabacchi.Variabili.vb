' Keeps the state of a Windows Forms user control: lists shared by every instance, plus
' per-instance group, quantity and mode fields, with a constructor that only builds the designer
' layout.
Partial Public Class A019_TouchTabacchi
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shared by all instances of the control, and Nothing until assigned.
    ''' </summary>
    Public Shared READYMotors As List(Of Integer) = Nothing
    Public Shared READYMotors_REMOTE As List(Of Integer) = Nothing

    Dim SOLO_NON_VUOTI As Boolean = True

#Region "Variabili"
    ''' <summary>
    ''' Evita che il click spedisca comandi ESC POS alle stampanti
    ''' </summary>
    Dim _modalitaProgrammazione As Boolean = False
    Dim _gruppoPredefinito As Integer = 0
    Dim _gruppoVisualizzato As Integer = 0
    ''' <summary>
    ''' An upper bound of 30 gives each of these three arrays 31 slots, indices 0 to 30.
    ''' </summary>
    Dim _matriceGruppi(30) As String
    Dim _matriceGruppiColori(30) As String
    Dim _matriceGruppiViewOnTablet(30) As Boolean
    ''' <summary>
    ''' Quantity is kept as text, starting at "1".
    ''' </summary>
    Dim _QTA As String = "1"
    Dim _FIRSTClick As Boolean = True
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
