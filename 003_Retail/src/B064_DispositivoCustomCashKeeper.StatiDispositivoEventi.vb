' Keeps the device-state enum, thread-marshalled logging to the on-screen list and a trace file, a
' sequence-number generator, and keypad event handlers for this cash device form. AgglsbEventi and
' TraceApp may be called from any thread: when InvokeRequired is true they re-invoke themselves on
' the UI thread through a delegate, so list and file writes always run there. The keypad handlers
' only store what they receive in the form's buffer fields.
Partial Public Class B064_DispositivoCustomCashKeeper
    Inherits System.Windows.Forms.Form

    Private Enum STATIDISPOSITIVO
        SPENTO
        IN_ATTESA
        RICEZIONE_CONTANTI
        PAGAMENTO_IN_CORSO
        TRASFERIMENTO_AL_CASSETTO
        SVUOTAMENTO_DEL_CASSETTO
        ERRORE
        CONVALIDA_IN_CORSO
    End Enum

    Public Delegate Sub AgglsbEventiCallback(ByVal [mess] As String)
    Public Sub AgglsbEventi(ByVal [mess] As String)
        Try
            If Me.InvokeRequired Then
                Dim d As New AgglsbEventiCallback(AddressOf AgglsbEventi)
                ' Invoke blocks the calling thread until the UI thread has run the re-entered
                ' call.
                Me.Invoke(d, New Object() {[mess]})
            Else
                _lsbTEST.Items.Add(Format([mess], ""))
                ' Selecting the last item scrolls the list to the newest message.
                _lsbTEST.SelectedIndex = _lsbTEST.Items.Count - 1
            End If

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function GetSequenceNumber() As String
        ' Static keeps the counter between calls on this form instance; it is not reset when the
        ' date changes.
        Static last As Integer = 0
        Try
            Dim x As String = Format(Now, "ddMMyyyy") + Format(last, "0000")
            last = last + 1
            ' The counter wraps after 9999, so the 10001st call again ends in "0000".
            If last = 10000 Then last = 0
            Return x
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Delegate Sub TraceAppCallback(ByVal eventType As TraceEventType, ByVal id As Integer, ByVal message As String)
    Public Sub TraceApp(ByVal eventType As TraceEventType, ByVal id As Integer, ByVal message As String)
        Try
            If Me.InvokeRequired Then
                Dim d As New TraceAppCallback(AddressOf TraceApp)
                Me.Invoke(d, New Object() {eventType, id, message})
            Else
                ' Each entry is a timestamp header and a 100-dash rule, followed by the message
                ' line.
                Dim dataevento As String = Format(Now, "dd/MM/yyyy HH:mm:ss") + "  " + New String("-"c, 100) + vbNewLine
                Dim datamess As String = message + vbNewLine
                ' An empty trace path turns file tracing off, and any write error is swallowed so
                ' tracing never interrupts the caller.
                If _VG_CashKeeper_TracePath <> "" Then
                    System.IO.File.AppendAllText(_VG_CashKeeper_TracePath, dataevento + datamess, System.Text.Encoding.ASCII)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub RicezioneDaTastierino(ByVal [valore] As Decimal, ByVal [inPercentuale] As Boolean, ByVal [suSingolo] As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = [valore]
            _bufferInPercentuale = [inPercentuale]

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal [valore] As Decimal, ByVal [inPercentuale] As Boolean, ByVal [suSingolo] As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Cancellation is only recorded as a flag.
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            Call Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
