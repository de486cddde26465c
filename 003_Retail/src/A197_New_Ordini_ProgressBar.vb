''' <summary>
''' Two LED panels step 11 pixels left or right on each Timer tick, bouncing between fixed limits
''' and swapping colour at each end. The constructor sizes and places the form from par, may hide
''' the cancel button, and attaches the form to an MDI container when one is given. Closing is
''' refused until a DialogResult is set or _chiudi is True, and the cancel button only raises
''' nuovaNotifica.
''' </summary>
Public Class A197_New_Ordini_ProgressBar

    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A197_New_Ordini_ProgressBar"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    Dim versoDestraPrimoLed As Boolean = True
    Dim xAttualePrimoLed As Integer = 5

    Dim limiteSuperiorePrimoLed As Integer = 110
    Dim limiteInferiorePrimoLed As Integer = 5
    Dim versoDestraSecondoLed As Boolean = True
    Dim xAttualeSecondoLed As Integer = 18

    Dim limiteSuperioreSecondoLed As Integer = 121
    Dim limiteInferioreSecondoLed As Integer = 18
    Dim _chiudi As Boolean = False


    Private Sub Timer_Tick(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                           Handles Timer.Tick
        'spostamento a destra
        If xAttualePrimoLed > limiteSuperiorePrimoLed Then
            primoLed.BackColor = Color.RoyalBlue
            versoDestraPrimoLed = False
            xAttualePrimoLed -= 11
        ElseIf xAttualePrimoLed = limiteInferiorePrimoLed Then
            primoLed.BackColor = Color.CornflowerBlue
            versoDestraPrimoLed = True
            xAttualePrimoLed += 11
        Else
            If versoDestraPrimoLed = False Then
                xAttualePrimoLed -= 11
            Else
                versoDestraPrimoLed = True
                xAttualePrimoLed += 11
            End If
        End If

        primoLed.Location = New Point(xAttualePrimoLed, 7)

        '-------------------------------------------------------------------------
        If xAttualeSecondoLed > limiteSuperioreSecondoLed Then
            secondoLed.BackColor = Color.CornflowerBlue
            versoDestraSecondoLed = False
            xAttualeSecondoLed -= 11
        ElseIf xAttualeSecondoLed = limiteInferioreSecondoLed Then
            secondoLed.BackColor = Color.RoyalBlue
            versoDestraSecondoLed = True
            xAttualeSecondoLed += 11
        Else
            If versoDestraSecondoLed = False Then
                xAttualeSecondoLed -= 11
            Else
                versoDestraSecondoLed = True
                xAttualeSecondoLed += 11
            End If
        End If

        secondoLed.Location = New Point(xAttualeSecondoLed, 7)

    End Sub

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal par() As Object)

        Try
            InitializeComponent()


            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' If par(0) is False, the form is the short 59-pixel one with no cancel button,
            ' otherwise it is 97 pixels; par needs at least two elements, or the error is reported
            ' and the rest of setup is skipped.
            Dim HForm As Integer = 97
            If CBool(par(0)) = False Then
                HForm = 59
                _btnAnnulla.Visible = False
            End If

            With Me
                .Width = 123
                .Height = HForm
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                If Not (IsNothing(_contenitoreMDI)) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(500, 300)
                End If

                ' Without a container the offsets are zeroed here, before they are handed to
                ' RidimensionamentoForm below, so the caller's offsets only count for MDI
                ' children.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' This is built after Width and Height are set, with 1024 by 768 and the design size
            ' 123 by HForm passed in.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                    _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 123, HForm)


            Me.Text = CStr(par(1))

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' A False return from Clean_GC is turned into an exception so that it is reported
            ' through the same Msg.Err path.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not (F_Application.Clean_GC) Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub A197_New_Ordini_ProgressBar_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close is refused while _chiudi is False, including the title-bar button, but the one
        ' its caller asks for by giving the dialog its result.
        If Not _chiudi AndAlso DialogResult = DialogResult.None Then
            e.Cancel = True
        End If
    End Sub

    Public Event nuovaNotifica()
    ''' <summary>
    ''' Raising nuovaNotifica leaves the form open; a handler that wants it gone must give it a
    ''' DialogResult other than None, since FormClosing refuses the close otherwise.
    ''' </summary>
    Private Sub _btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles _btnAnnulla.Click
        Dim ex As Exception

        Try
            RaiseEvent nuovaNotifica()
        Catch ex
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

End Class
