' Appends diagnostic records to a Trace.log file in a given folder and, for TraceErr, also returns
' a message to the caller. TraceErr chooses the returned text according to debugMode, then writes
' the exception inside a box-drawn frame whose width grows to fit the message, stack trace and
' extra information. TraceMsg writes a caller message either on its own or inside a fixed-width
' frame together with the current time. Both use C:\ when no folder is given, create the folder
' and file when they are missing, and swallow any exception raised while writing.
Partial Public Module GestioneErrori

    ''' <summary>
    ''' Formatta la traccia dell'errore.
    ''' </summary>
    ''' <param name="eccezione">Eccezione generata</param>
    ''' <param name="messaggio">Messaggio d'errore</param>
    ''' <param name="addInfo">Ulteriori informazioni</param>
    ''' <param name="pathFileTrace">Percorso dove salvare il file di traccia</param>
    Public Function TraceErr(eccezione As Exception, Optional pathFileTrace As String = "", Optional messaggio As String = "", Optional addInfo As String = "", Optional debugMode As Integer = 0) As String
        Dim dimensioneFrame As Integer = 0
        ' The writer is typed as Object, so WriteLine, Close and dispose are bound late at run
        ' time, which is why their differing letter case still resolves.
        Dim streamWriter As Object, messaggioEccezione, messaggioPosizione, messaggioInformazioni As String()

        Dim tracciaMessaggio As String = ""

        Try

            ' With debugMode 0, or any value other than 144, the result is messaggio, or the
            ' exception's Message when messaggio is empty; 144 gives a multi-line report with
            ' time, type and stack trace.
            If debugMode = 0 Then

                If messaggio = "" Then
                    tracciaMessaggio = eccezione.Message
                Else
                    tracciaMessaggio = messaggio
                End If


            ElseIf debugMode = 144 Then

                tracciaMessaggio = " ECCEZIONE ------------------------------------------------" & vbCrLf _
                            & eccezione.Message & vbCrLf _
                            & " DATA E TIPO ----------------------------------------------" & vbCrLf _
                            & Now & " - " & eccezione.GetType.ToString & vbCrLf _
                            & " POSIZIONE ------------------------------------------------" & vbCrLf _
                            & Trim(eccezione.StackTrace)

                If addInfo <> "" Then

                    tracciaMessaggio &= vbCrLf _
                            & " INFORMAZIONI AGGIUNTIVE ----------------------------------" & vbCrLf _
                            & addInfo

                End If

            Else


                If messaggio = "" Then
                    tracciaMessaggio = eccezione.Message
                Else
                    tracciaMessaggio = messaggio
                End If


            End If


            ' The folder is joined directly with "Trace.log", so a caller path must end with a
            ' separator; "C:\logs" would give C:\logsTrace.log.
            If pathFileTrace = "" Then
                pathFileTrace = "C:\"
            End If

            If Not IO.Directory.Exists(pathFileTrace) Then IO.Directory.CreateDirectory(pathFileTrace)
            ' The empty log is created and its stream closed at once, so no handle stays open when
            ' the StreamWriter below opens the file.
            If Not IO.File.Exists(pathFileTrace & "Trace.log") Then IO.File.Create(pathFileTrace & "Trace.log").Close()

            ' The frame is at least 40 columns wide; it grows to the largest value
            ' MassimaLunghezzaRiga returns for the message, the trimmed stack trace and, when
            ' present, addInfo.
            dimensioneFrame = 40

            If MassimaLunghezzaRiga(eccezione.Message) > dimensioneFrame Then dimensioneFrame = MassimaLunghezzaRiga(eccezione.Message)
            If MassimaLunghezzaRiga(Trim(eccezione.StackTrace)) > dimensioneFrame Then dimensioneFrame = MassimaLunghezzaRiga(Trim(eccezione.StackTrace))
            If addInfo <> "" Then If MassimaLunghezzaRiga(addInfo) > dimensioneFrame Then dimensioneFrame = MassimaLunghezzaRiga(addInfo)

            ' Append mode adds each record after the existing ones.
            streamWriter = New IO.StreamWriter(pathFileTrace & "Trace.log", True)

            With streamWriter

                .WriteLine("╒" & RipetiStringa("═", dimensioneFrame) & "╕")
                .WriteLine("│" & UniformaStringa("  " & Now & "  " & eccezione.GetType.ToString, dimensioneFrame, True) & "│")
                .WriteLine("╞" & RipetiStringa("═", dimensioneFrame) & "╡")

                .WriteLine("│" & UniformaStringa("    ECCEZIONE", dimensioneFrame, True) & "│")
                ' Each vbCrLf-separated line of the message becomes its own framed row; a bare LF
                ' does not start a new row.
                messaggioEccezione = Split(eccezione.Message, vbCrLf)
                For contatore As Integer = 0 To UBound(messaggioEccezione)
                    .WriteLine("│" & UniformaStringa(messaggioEccezione(contatore), dimensioneFrame, True) & "│")
                Next

                .WriteLine("├" & RipetiStringa("─", dimensioneFrame) & "┤")
                .WriteLine("│" & UniformaStringa("    POSIZIONE", dimensioneFrame, True) & "│")
                ' An exception that was never thrown has no stack trace; Trim turns it into an
                ' empty string, which Split returns as a single empty row.
                messaggioPosizione = Split(Trim(eccezione.StackTrace), vbCrLf)
                For contatore As Integer = 0 To UBound(messaggioPosizione)
                    .WriteLine("│" & UniformaStringa(messaggioPosizione(contatore), dimensioneFrame, True) & "│")
                Next

                ' The extra-information section and its separator appear only when addInfo is not
                ' empty, matching the width check above.
                If addInfo <> "" Then

                    .WriteLine("├" & RipetiStringa("─", dimensioneFrame) & "┤")
                    .WriteLine("│" & UniformaStringa("    INFORMAZIONI AGGIUNTIVE", dimensioneFrame, True) & "│")
                    messaggioInformazioni = Split(addInfo, vbCrLf)
                    For contatore As Integer = 0 To UBound(messaggioInformazioni)
                        .WriteLine("│" & UniformaStringa(messaggioInformazioni(contatore), dimensioneFrame, True) & "│")
                    Next

                End If

                .WriteLine("╘" & RipetiStringa("═", dimensioneFrame) & "╛")
                .WriteLine("")

            End With

            streamWriter.Close()
            streamWriter.dispose()

        Catch ex As Exception

        End Try

        ' The message chosen at the start is returned even if writing the log failed, because the
        ' Catch discards the error.
        Return tracciaMessaggio

    End Function

    ''' <summary>
    ''' Stampa una traccia a livello generico. Stampa solamente il messaggio e non l'eccezione generata.
    ''' </summary>
    ''' <param name="messaggio">Messaggio da stampare</param>
    ''' <param name="addInfo">Informazioni aggiuntive</param>
    ''' <param name="pathFileTrace">Percorso dove salvare il file</param>
    Public Sub TraceMsg(pathFileTrace As String, messaggio As String, Optional addInfo As String = "", Optional onlyMsg As Boolean = False)
        Dim streamWriter As Object

        Try

            If pathFileTrace = "" Then
                pathFileTrace = "C:\"
            End If

            If Not IO.Directory.Exists(pathFileTrace) Then IO.Directory.CreateDirectory(pathFileTrace)
            If Not IO.File.Exists(pathFileTrace & "Trace.log") Then IO.File.Create(pathFileTrace & "Trace.log").Close()

            streamWriter = New IO.StreamWriter(pathFileTrace & "Trace.log", True)


            ' With onlyMsg the message is appended as a bare line, with no frame, date or addInfo.
            If onlyMsg = True Then
                streamWriter.writeline(messaggio)

            Else
                With streamWriter

                    ' These border lines have a fixed width and do not adapt to the message
                    ' length.
                    .WriteLine(" ___________________________________________________________________________________________________________________________________________________ ")
                    .WriteLine("/                                                                                                                                                   \")

                    .WriteLine("    MESSAGGIO GENERICO")
                    .writeline(messaggio)

                    .WriteLine("    DATA")
                    ' The current local date and time are converted to text in the current
                    ' culture's format.
                    .WriteLine(Now)

                    If addInfo <> "" Then

                        .WriteLine("    INFORMAZIONI AGGIUNTIVE")
                        .WriteLine(addInfo)
                    End If

                    .WriteLine("\___________________________________________________________________________________________________________________________________________________/")
                    .WriteLine("")

                End With

            End If
            streamWriter.Close()
            streamWriter.dispose()

        Catch ex As Exception

        End Try

    End Sub

End Module
