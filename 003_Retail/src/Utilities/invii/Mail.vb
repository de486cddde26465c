Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO


Imports System.Net
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.Security.Cryptography.X509Certificates


Namespace Utilities.invii
Public Class Mail
    Implements IDisposable

#Region " Dispose"
    Private disposedValue As Boolean = False        ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' No resources are held, so Dispose only sets the flag, and repeated calls change nothing.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region

#Region "File"
    ''' <summary>
    ''' Invia un messaggio di posta elettronica opportunamente formattato all'indirizzo email specificato con oppure senza allegato
    ''' </summary>
    ''' <param name="mittente">Indirizzo e-mail completo del mittente. Es. nomemittente@nomedominio.estensione</param>
    ''' <param name="displayMittente">Nome da visualizzare come mittente</param>
    ''' <param name="destinatario">Indirizzo e-mail completo del destinatario. Es. nomedestinatario@nomedominio.estensione</param>
    ''' <param name="displayDestinatario">Nome da visualizzare come destinatario</param>
    ''' <param name="oggetto">Oggetto del messaggio da inviare</param>
    ''' <param name="body">Corpo del messaggio da inviare</param>
    ''' <param name="File">Percorso effettivo del file da allegare al messaggio</param>
    Public Function send(ByVal smtp As String, ByVal mittente As String, ByVal displayMittente As String, ByVal usr As String, ByVal pwd As String, ByVal destinatario As String, ByVal displayDestinatario As String, ByVal oggetto As String, ByVal body As String, ByVal File As String, ByVal BCc As String) As Boolean
        Dim _myresult As Boolean = False

        Try
            Using messaggio As New MailMessage

            With messaggio
                ' Costruzione del mittente
                .From = New MailAddress(mittente, displayMittente)

                ' Costruzione del destinatario
                .To.Add(New MailAddress(destinatario, displayDestinatario))

                ' Costruzione dell'oggetto e del corpo del messaggio
                .Subject = oggetto
                ' body goes into the HTML unencoded, so markup in it is rendered and callers must
                ' supply HTML-ready text.
                .Body = "<html><head></head><body><FONT face=""Arial"">" + body + "</FONT></body></html>"

                .IsBodyHtml = True

                ' Settaggio della priorità dell'invio
                .Priority = MailPriority.High

                ' A Nothing BCc throws here. It is caught below and the result is False. One
                ' string may carry several comma-separated addresses.
                If BCc.Trim <> String.Empty Then
                    .Bcc.Add(BCc)
                End If

                ' Costruzione e settaggio del tipo dell'allegato da inoltrare
                Dim fileAttachType As New ContentType("text/plain")

                ' No Trim here: Nothing equals String.Empty in VB and skips the attachment, but a
                ' blank path tries to open a file and fails.
                If File <> String.Empty Then
                    .Attachments.Add(New Attachment(File))
                End If

                Using SmtpMail As New SmtpClient(smtp)
                SmtpMail.Credentials = New NetworkCredential(usr, pwd)

                ' Milliseconds: 30000 is 30 seconds.
                SmtpMail.Timeout = 30000

                .DeliveryNotificationOptions = DeliveryNotificationOptions.OnFailure

                SmtpMail.Send(messaggio)
                End Using
            End With
            End Using
            _myresult = True
        Catch ex As Exception
            ' Every failure is logged and reported only as False. No exception reaches the caller.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        End Try
        Return _myresult
    End Function

    ''' <summary>
    ''' Legacy System.Web.Mail path, configured through CDO fields. The port is passed as text.
    ''' </summary>
    Public Function send(ByVal smtp As String, ByVal Musr As String, ByVal Mpwd As String, ByVal destinatario As String, ByVal oggetto As String, ByVal body As String, ByVal File As String, ByVal BCc As String, ByVal port As String) As Boolean
        Dim _myresult As Boolean = False

        Try
            Dim messaggio As New System.Web.Mail.MailMessage


            With messaggio
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserver", smtp)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", port)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", "2")   'cdoSendUsingPort
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1") 'cdoBasic
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", Musr)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", Mpwd)
                ' SSL and basic authentication are always on in this overload.
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", "true")

                ' The login name is also the sender, so Musr must be a full e-mail address.
                .From = Musr
                .To = destinatario
                .Subject = oggetto
                .BodyFormat = System.Web.Mail.MailFormat.Html
                .Body = body

                If BCc.Trim <> String.Empty Then
                    .Bcc = BCc
                End If

                .Priority = System.Web.Mail.MailPriority.High

                ' Trimmed here, so a blank path skips the attachment. A Nothing File throws and
                ' returns False.
                If File.Trim <> String.Empty Then
                    Dim attachment As New System.Web.Mail.MailAttachment(File)
                    .Attachments.Add(attachment)
                End If

                ' SmtpServer is shared by the whole process, so the last value written is used by
                ' any concurrent send.
                System.Web.Mail.SmtpMail.SmtpServer = smtp & ":" & port
                System.Web.Mail.SmtpMail.Send(messaggio)
            End With
            _myresult = True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        End Try

        Return _myresult
    End Function
#End Region

End Class
End Namespace
