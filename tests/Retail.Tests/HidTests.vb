Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The HID card reader of the main window in the running program (behind the licence check, as
''' StartTests starts it): a copy of the install root with the reader switched on, stubs/WinSCard
''' holding the card of a file of the test's own, stubs/SqlServerStandIn answering from a copy of
''' its data folder.
''' </summary>
Public Class HidTests
    Inherits Banco

    ' The main window types the card's code with SendKeys, which Mono sends to the active window's
    ' focused control. Bare Xvfb has no window manager to make the shown window active: the test
    ' gives it the X input focus, as the till's desktop does.
    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(ByVal nome As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSetInputFocus(ByVal display As IntPtr, ByVal finestra As IntPtr, ByVal ritorno As Integer, ByVal tempo As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function

    Public Overrides Sub Dispose()
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_CARD", Nothing)
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_LOG", Nothing)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A card put on the HID reader while the receipt's article box has the focus: its 8-digit UID,
    ''' padded to 16 characters and framed as a "BAY" badge, is typed into the box with Enter, and
    ''' the receipt looks up the fidelity barcode of that badge; none is found, and it says so.
    ''' </summary>
    <Fact>
    Public Sub CartaPosta_BadgeCercatoDalloScontrino()
        Dim carta As String = Path.Combine(_dati, "carta.txt")
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_CARD", carta)
        Environment.SetEnvironmentVariable("WINSCARD_STANDIN_LOG", Path.Combine(_dati, "winscard.log"))
        Guardian._HandycapProgramma = False
        Dim fine As Date
        Dim messaggi As List(Of String) = Programma(
            Function(principale, passo)
                Select Case passo
                    Case 1
                        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
                        XSetInputFocus(display, principale.Handle, 2, IntPtr.Zero)
                        XCloseDisplay(display)
                    Case 2
                        ' Mono's MDI window, once active, focuses its MdiClient: the operator's click in the box
                        principale.A012_Scontrino1._txtCodArticolo.Focus()
                        File.WriteAllText(carta, "uid=1A2B3C4D" & vbLf)
                        fine = Date.Now.AddSeconds(5)
                    Case Else
                        Return Not _messaggi.Contains("Nessuna Fidelity associata al Badge") AndAlso Date.Now <= fine
                End Select
                Return True
            End Function, impostazioni:={"//HIDCARDREADER_ATTIVO", "True", "//HIDCARDREADER_TIMESCAN", "100"})

        Assert.Equal("""BAY000000001A2B3C4D""", Valore(Chiamate("SP_SELECT_BARCODE_BYBADGE").Single(), "@badge"))
        Assert.Contains("Nessuna Fidelity associata al Badge", messaggi)
    End Sub

End Class
