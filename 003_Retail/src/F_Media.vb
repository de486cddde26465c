' Static helpers for images, system sounds and the primary screen's resolution. GetImg reads the
' whole file into memory and returns an independent Bitmap. MessageBeep maps the enum to a .NET
' system sound. ImpostaRisoluzione reads the current display mode through user32, changes only its
' width and height and applies it.
Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Funzioni su immagini, suoni e schermo
''' </summary>
Public NotInheritable Class F_Media

    Public Enum MessageBeepType
        [Default] = -1
        [Error] = 16
        Question = 32
        Warning = 48
        Information = 64
    End Enum

    ''' <summary>
    ''' Carica l'immagine dal file senza tenerlo aperto; se il file non c'è restituisce un'immagine vuota
    ''' </summary>
    Public Shared Function GetImg(ByVal percorso As String) As Image
        Dim file As String = Replace(percorso, "\", Path.DirectorySeparatorChar)
        ' A missing file gives a 1x1 bitmap rather than Nothing, but a file that is not a valid
        ' image still throws.
        If Not IO.File.Exists(file) Then Return New Bitmap(1, 1)
        ' An image from FromStream needs its stream open for its whole life. Copying it into a new
        ' Bitmap lets both the stream and the decoded image be disposed, so the file is never held
        ' open.
        Using flusso As New MemoryStream(IO.File.ReadAllBytes(file))
            Using immagine As Image = Image.FromStream(flusso)
                Return New Bitmap(immagine)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Emette il suono di sistema associato al tipo di messaggio
    ''' </summary>
    Public Shared Sub MessageBeep(ByVal tipo As MessageBeepType)
        Select Case tipo
            Case MessageBeepType.Error
                Media.SystemSounds.Hand.Play()
            Case MessageBeepType.Question
                Media.SystemSounds.Question.Play()
            Case MessageBeepType.Warning
                Media.SystemSounds.Exclamation.Play()
            Case MessageBeepType.Information
                Media.SystemSounds.Asterisk.Play()
            ' Any value other than the four named ones, Default included, plays the generic Beep.
            Case Else
                Media.SystemSounds.Beep.Play()
        End Select
    End Sub

#Region "Risoluzione dello schermo"

    ''' <summary>
    ''' The fields must match the Win32 DEVMODE layout in order and size, or the API reads the wrong
    ''' offsets.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
    Private Structure DEVMODE
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmDeviceName As String
        Public dmSpecVersion As Short
        Public dmDriverVersion As Short
        Public dmSize As Short
        Public dmDriverExtra As Short
        Public dmFields As Integer
        Public dmPositionX As Integer
        Public dmPositionY As Integer
        Public dmDisplayOrientation As Integer
        Public dmDisplayFixedOutput As Integer
        Public dmColor As Short
        Public dmDuplex As Short
        Public dmYResolution As Short
        Public dmTTOption As Short
        Public dmCollate As Short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmFormName As String
        Public dmLogPixels As Short
        Public dmBitsPerPel As Integer
        Public dmPelsWidth As Integer
        Public dmPelsHeight As Integer
        Public dmDisplayFlags As Integer
        Public dmDisplayFrequency As Integer
        Public dmICMMethod As Integer
        Public dmICMIntent As Integer
        Public dmMediaType As Integer
        Public dmDitherType As Integer
        Public dmReserved1 As Integer
        Public dmReserved2 As Integer
        Public dmPanningWidth As Integer
        Public dmPanningHeight As Integer
    End Structure

    Private Const ENUM_CURRENT_SETTINGS As Integer = -1
    Private Const DM_PELSWIDTH As Integer = &H80000
    Private Const DM_PELSHEIGHT As Integer = &H100000

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function EnumDisplaySettings(ByVal deviceName As String, ByVal modeNum As Integer, ByRef devMode As DEVMODE) As Boolean
    End Function

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function ChangeDisplaySettings(ByRef devMode As DEVMODE, ByVal flags As Integer) As Integer
    End Function

    ''' <summary>
    ''' Imposta la risoluzione dello schermo principale
    ''' </summary>
    ''' <returns>True se la risoluzione è stata cambiata</returns>
    Public Shared Function ImpostaRisoluzione(ByVal larghezza As Integer, ByVal altezza As Integer) As Boolean
        Dim modo As New DEVMODE
        ' dmSize must be filled before the call so the API knows how large the structure is.
        modo.dmSize = CShort(Marshal.SizeOf(GetType(DEVMODE)))
        ' Nothing means the current display device, and ENUM_CURRENT_SETTINGS reads its active
        ' mode into modo.
        If Not EnumDisplaySettings(Nothing, ENUM_CURRENT_SETTINGS, modo) Then Return False
        modo.dmPelsWidth = larghezza
        modo.dmPelsHeight = altezza
        ' dmFields marks which fields to apply, so every other setting of the current mode stays
        ' as it was.
        modo.dmFields = DM_PELSWIDTH Or DM_PELSHEIGHT
        ' With flags 0 the mode changes for this session only. Any result other than 0 returns
        ' False, including a change that needs a restart.
        Return ChangeDisplaySettings(modo, 0) = 0
    End Function

#End Region

End Class
