''' <summary>
''' A configurable message dialog that shows one text with an optional info, question or error icon,
''' and either an OK button alone or OK plus Cancel. The constructor does all of the layout work.
''' Button clicks and keys then only set DialogResult, which closes the form when it was opened with
''' ShowDialog. Backspace and Delete route to the Cancel handler, and Enter routes to the OK
''' handler. Focus is kept on the OK button. A global flag decides whether Enter can confirm or only
''' a real mouse click can. If the constructor fails, the error and every argument are traced
''' instead of being rethrown.
''' </summary>
Public Class V030_CommonMessageViewer

    ''' <summary>
    ''' The constructor sets this from pulsanti: 0 gives True, and any other value gives False.
    ''' </summary>
    Private _onlyOk As Boolean = True

    Public Sub New(ByVal messaggio As String, ByVal intestazione As String, ByVal immagine As Integer, ByVal pulsanti As Integer, ByVal offColor As Color, ByVal onColor As Color, ByVal descColor As Color, Optional ByVal opzioniAggiuntive As Integer = 0)

        Try

            InitializeComponent()


            ' Only value 1 changes the designer layout. It grows the form, message label and
            ' display box by 100 px in width and 200 px in height; every other value keeps the
            ' designer sizes.
            Select Case opzioniAggiuntive
                Case 1
                    Dim w As Integer = 100
                    Dim h As Integer = 200

                    With Me
                        .Height += h
                        .Width += w


                        With ._lblMessaggio
                            .Width += w
                            .Height += h
                        End With

                        With ._pcbDisplay
                            .Width += w
                            .Height += h
                        End With

                        ' Cancel only moves down by h. OK also moves right by w, so it stays in
                        ' the bottom-right corner; for example, OK at (300, 150) becomes (400,
                        ' 350).
                        ._btnCancella.Location = New Point(._btnCancella.Location.X, ._btnCancella.Location.Y + h)
                        ._btnInvio.Location = New Point(._btnInvio.Location.X + w, ._btnInvio.Location.Y + h)

                        ' The icons move down by half the growth, 200 / 2 = 100, so they stay
                        ' vertically centred in the taller box.
                        ._picError.Location = New Point(._picError.Location.X, ._picError.Location.Y + h / 2)
                        ._picInfo.Location = New Point(._picInfo.Location.X, ._picInfo.Location.Y + h / 2)
                        ._picQuestion.Location = New Point(._picQuestion.Location.X, ._picQuestion.Location.Y + h / 2)
                    End With
            End Select

            ' With _pcbDisplay as their parent, the label and icons sit inside it, and their
            ' Location values count from its top-left corner.
            Me._lblMessaggio.Parent = Me._pcbDisplay
            Me._picInfo.Parent = Me._pcbDisplay
            Me._picError.Parent = Me._pcbDisplay
            Me._picQuestion.Parent = Me._pcbDisplay

            ' All icons start hidden and the Select below shows at most one. An immagine value
            ' outside 1 to 3 leaves the dialog with no icon.
            Me._picInfo.Visible = False
            Me._picQuestion.Visible = False
            Me._picError.Visible = False

            Select Case immagine

                Case 1
                    Me._picInfo.Visible = True

                Case 2
                    Me._picQuestion.Visible = True


                Case 3
                    Me._picError.Visible = True

            End Select

            ' The caller cannot hide OK; pulsanti only decides whether Cancel is offered next to
            ' it.
            If pulsanti = 0 Then
                Me._onlyOk = True
                Me._btnCancella.Visible = False
            Else
                Me._onlyOk = False
                Me._btnCancella.Visible = True
            End If


            Me._lblMessaggio.Text = messaggio
            Me.Text = intestazione
            Me.TopMost = True

        Catch ex As Exception
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Gestione Errori Visore Messaggi
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            GestioneErrori.TraceErr(ex, _VG_errRoot, "VISUALIZZAZIONE MESSAGGIO NON RIUSCITA", "", _VG_errMode)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'IL TraceMsg è solo per debug
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Try
                ' Each trace call has its own Try. That way a failing ToString, such as on a
                ' Nothing messaggio, does not stop the remaining arguments from being logged.
                GestioneErrori.TraceMsg(_VG_errRoot, messaggio.ToString, "", True)
            Catch exx As Exception
                'Do Nothing
            End Try

            Try
                GestioneErrori.TraceMsg(_VG_errRoot, intestazione.ToString, "", True)
            Catch exx As Exception
                'Do Nothing
            End Try

            Try
                GestioneErrori.TraceMsg(_VG_errRoot, immagine.ToString, "", True)
            Catch exx As Exception
                'Do Nothing
            End Try

            Try
                GestioneErrori.TraceMsg(_VG_errRoot, pulsanti.ToString, "", True)
            Catch exx As Exception
                'Do Nothing
            End Try

            Try
                GestioneErrori.TraceMsg(_VG_errRoot, offColor.ToString, "", True)
            Catch exx As Exception
                'Do Nothing
            End Try

            Try
                GestioneErrori.TraceMsg(_VG_errRoot, onColor.ToString, "", True)
            Catch exx As Exception
                'Do Nothing
            End Try

            Try
                GestioneErrori.TraceMsg(_VG_errRoot, descColor.ToString, "", True)
            Catch exx As Exception
                'Do Nothing
            End Try


        End Try

    End Sub


    ''' <summary>
    ''' Nothing runs in this handler yet; its Try only routes any future error to the shared tracing
    ''' and message box.
    ''' </summary>
    Private Sub VisoreMessaggi_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#Region " Gestione  Pulsanti nella View "

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Gestione bottone INVIO
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub _btnInvio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInvio.Click
        Try

            ' When the keyboard is not inhibited, every call confirms, including Enter, which
            ' passes Nothing as sender. When it is inhibited, only a real button click, with a
            ' non-Nothing sender, sets OK, so Enter is ignored.
            If Not _VG_VISOREMESSAGGI_InibisciTastiera Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Exit Sub
            End If

            If Not IsNothing(sender) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Gestione bottone CANCELLA
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub _btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancella.Click
        Try

            ' The result is set without checking whether Cancel is visible. Backspace and Delete
            ' still return Cancel from an OK-only dialog.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Gestione tastiera della form di conferma "

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'PRESSIONE TASTI (valido con e senza visore)
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub GestionePressioneTasti(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, _btnCancella.KeyDown, _btnInvio.KeyDown
        Try
            ' This handler is wired to KeyDown on the form and on both buttons, so the keys work
            ' whichever of them has focus. Other keys are ignored.
            Select Case e.KeyCode
                'BACKSPACE
                Case Windows.Forms.Keys.Back
                    ' Passing Nothing as sender marks the call as coming from the keyboard, not
                    ' from a click.
                    Me._btnCancella_Click(Nothing, Nothing)


                    'DELETE
                Case Windows.Forms.Keys.Delete
                    Me._btnCancella_Click(Nothing, Nothing)

                    'ENTER
                Case Windows.Forms.Keys.Return
                    Me._btnInvio_Click(Nothing, Nothing)


                    'DEFAULT 
                Case Else

            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'FOCUS SUL CONFERMA SE PRESENTI
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub FocusOnInvio(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCancella.GotFocus, MyBase.GotFocus
        Try

            ' When Cancel or the form itself receives focus, focus is moved on to OK. As a result,
            ' Tab and the initial focus cannot leave Cancel selected.
            Me._btnInvio.Focus()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


End Class
