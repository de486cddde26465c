REM Ver.: 01.00.00
Imports System.IO



Partial Public Module GestioneErrori

#Region "Membri"

    Private Const NOMECLASSE As String = "GestioneErrori"

    Private Const FERMARICORSIVO As String = "MRAL2A004exitapplicationaction"
    Private Const RIENTRATOINPROCESSATERMINATO As String = "rientratoinprocessatermination"

#End Region

#Region "Metodi"

    ''' <summary>
    ''' Gestione tracciatura dell'errore su file TXT in aree non transazionali
    ''' </summary>
    Public Sub TraceFile(ByVal eccezione As Exception, Optional ByVal percorsoRoot As String = Nothing)
        Try
            ' The file name is percorsoRoot followed by "ErrorsTraceFile_", the workstation code
            ' and ".txt". With root "Log\" and workstation "P01" this gives
            ' "Log\ErrorsTraceFile_P01.txt". With percorsoRoot left as Nothing, only the name is
            ' used. AppendText creates the file if it does not exist and adds to it otherwise.
            Dim flussoTxt As StreamWriter
            '                                        nomefile                           output         
            flussoTxt = File.AppendText(percorsoRoot + "ErrorsTraceFile_" + AppParameters.Postazione + ".txt")
            ' Creazione output
            flussoTxt.WriteLine("=========================================================================================")
            flussoTxt.WriteLine("Data/Ora: " & Date.Now())
            flussoTxt.WriteLine("Postazione: " & AppParameters.Postazione)
            ' Operatore._nome is the logged-in operator at the time of the error.
            flussoTxt.WriteLine("Errore riferito all'utente: " & Operatore._nome)
            flussoTxt.WriteLine("Testo: " & eccezione.Message)
            flussoTxt.WriteLine("Stack: " & eccezione.StackTrace)
            flussoTxt.WriteLine(" ")
            ' Pulizia risorse
            flussoTxt.Close()
            flussoTxt = Nothing
        Catch ex As Exception
            Dim msgErr As String
            msgErr = "errore in trace file" + vbCrLf + _
                      " - " + ex.Message + vbCrLf + _
                       ex.StackTrace
            ' A failure while writing the log is shown directly with Msg.Err and is not rethrown,
            ' so the caller continues.
            Msg.Err(msgErr, True, True)
        End Try
    End Sub
#End Region

End Module
