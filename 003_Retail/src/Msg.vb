' Wraps a message viewer form to show error, information, confirmation and yes/no prompts, each
' optionally preceded by a beep of matching kind. Every public method picks a heading, a numeric
' kind and one of two private helpers, which build the viewer, show it modally, dispose it and
' return the dialog result as a number. Callers only distinguish OK from any other close.
' Exceptions are rethrown to the caller.
Imports System.Windows.Forms

Public NotInheritable Class Msg
#Disable Warning BC42105
#Disable Warning BC42105
    Public Shared Function Err(ByVal messaggio As String, Optional ByVal suono As Boolean = True, Optional ByVal opzioniAggiuntive As Integer = 0) As Boolean
        Try
            If suono Then F_Media.MessageBeep(F_Media.MessageBeepType.Error)
            ' True when the viewer is closed with OK (1)
            Return MSGOK(messaggio, Libreria_Impostazioni._LG_intestazioneErrore, 3, opzioniAggiuntive) = DialogResult.OK
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Asks for a confirmation: Yes when the viewer is closed with OK, No otherwise. Non-empty
    ''' informazioniAggiuntive are shown under the message after a blank line.
    ''' </summary>
    Public Shared Function Conf(ByVal messaggio As String, ByVal intestazione As String, Optional ByVal informazioniAggiuntive As String = "", Optional ByVal suono As Boolean = True, Optional ByVal opzioniAggiuntive As Integer = 0) As DialogResult
        Try
            If suono Then F_Media.MessageBeep(F_Media.MessageBeepType.Question)
            ' Only a non-empty string is appended, so the default leaves the message unchanged.
            If informazioniAggiuntive <> "" Then messaggio &= vbCrLf & vbCrLf & informazioniAggiuntive
            ' Only OK becomes Yes; closing the viewer any other way, for example with result 2,
            ' returns No.
            If MSGYN(messaggio, intestazione, 2, opzioniAggiuntive) = DialogResult.OK Then Return DialogResult.Yes
            Return DialogResult.No
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Sub Info(ByVal messaggio As String, Optional ByVal suono As Boolean = True, Optional ByVal opzioniAggiuntive As Integer = 0)
        Try
            If suono Then F_Media.MessageBeep(F_Media.MessageBeepType.Information)
            ' The viewer's result is discarded, so how the user closes it makes no difference.
            MSGOK(messaggio, Libreria_Impostazioni._LG_intestazioneAvviso, 1, opzioniAggiuntive)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Shared Function Question(ByVal messaggio As String, Optional ByVal suono As Boolean = True, Optional ByVal opzioniAggiuntive As Integer = 0) As Boolean
        ' Stays False unless the viewer returns OK.
        Dim indietro As Boolean = False
        Try
            If suono Then F_Media.MessageBeep(F_Media.MessageBeepType.Question)
            If MSGYN(messaggio, Libreria_Impostazioni._LG_intestazioneRichiesta, 2, opzioniAggiuntive) = DialogResult.OK Then
                indietro = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return indietro
    End Function
    ''' <summary>
    ''' Shows the viewer with fourth argument 0 and fixed gold and black colours, and disposes the
    ''' form once the modal call returns.
    ''' </summary>
    Private Shared Function MSGOK(ByVal messaggio As String, ByVal intestazione As String, ByVal tipo As Integer, ByVal opzioniAggiuntive As Integer)
        Dim indietro As Integer = 0
        Try
            With New V030_CommonMessageViewer(messaggio, intestazione, tipo, 0, Color.Gold, Color.Black, Color.Black, opzioniAggiuntive)
                indietro = .ShowDialog
                .Dispose()
            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return indietro
    End Function
    ''' <summary>
    ''' Differs from MSGOK only in passing 1 as the fourth viewer argument and starting from 2.
    ''' </summary>
    Private Shared Function MSGYN(ByVal messaggio As String, ByVal intestazione As String, ByVal tipo As Integer, ByVal opzioniAggiuntive As Integer)
        Dim indietro As Integer = 2
        Try
            With New V030_CommonMessageViewer(messaggio, intestazione, tipo, 1, Color.Gold, Color.Black, Color.Black, opzioniAggiuntive)
                indietro = .ShowDialog
                .Dispose()
            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return indietro
    End Function
End Class
