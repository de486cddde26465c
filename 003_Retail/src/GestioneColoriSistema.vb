Imports System.Runtime.InteropServices

''' <summary>
''' Colori ed effetti di Windows che l'applicativo può cambiare (aspetto coloriSistema /
''' effettoVetro): qui si riportano a quelli predefiniti. Fuori da Windows non c'è nulla da ripristinare.
''' </summary>
Public Module GestioneColoriSistema

    <DllImport("user32.dll")>
    Private Function SetSysColors(ByVal elementi As Integer, ByVal indici() As Integer, ByVal colori() As Integer) As Boolean
    End Function

    <DllImport("dwmapi.dll")>
    Private Function DwmEnableComposition(ByVal azione As Integer) As Integer
    End Function

    Private Function SuWindows() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT
    End Function

    ''' <summary>
    ''' Riporta l'elemento di sistema indicato (13 = selezione, 14 = testo selezionato) al colore predefinito
    ''' </summary>
    Public Sub RipristinaColoreSistema(ByVal indice As Integer)
        Dim colore As Color
        Select Case indice
            Case 13
                colore = Color.FromArgb(0, 120, 215)
            Case 14
                colore = Color.White
            Case Else
                Exit Sub
        End Select
        If Not SuWindows() Then Exit Sub
        SetSysColors(1, New Integer() {indice}, New Integer() {ColorTranslator.ToWin32(colore)})
    End Sub

    ''' <summary>
    ''' Riattiva l'effetto vetro (composizione del desktop)
    ''' </summary>
    Public Sub RipristinaVetro()
        If Not SuWindows() Then Exit Sub
        DwmEnableComposition(1)
    End Sub

End Module
