Imports MailKit
Imports MailKit.Net.Smtp
Imports MailKit.Net.Imap
Imports MailKit.Security
Imports MimeKit

Module modEmail
    ''' <summary>
    ''' Sends mensaje with the file at rutaAdjunto from the company address de to para over SMTP,
    ''' then keeps a copy in the sender's Sent folder over IMAP. Both servers log in with de and
    ''' clave. A server is written "host" or "host:puerto"; without a port MailKit's default is
    ''' used (SMTP 465 with ssl, 25 without; IMAP 993 with ssl, 143 without). It returns True once
    ''' the SMTP server accepted the message, and False if it could not be sent (the caller tells it).
    ''' </summary>
    Friend Function enviar(de As String, asunto As String, para As String, mensaje As String, rutaAdjunto As String, servidorSmtp As String, servidorImap As String, clave As String, ssl As Boolean) As Boolean
        ' Without ssl the connection is upgraded only if the server offers STARTTLS.
        Dim opciones As SecureSocketOptions = If(ssl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.StartTlsWhenAvailable)
        Dim correo As New MimeMessage()
        Try
            correo.From.Add(MailboxAddress.Parse(de))
            correo.To.Add(MailboxAddress.Parse(para))
            correo.Subject = asunto
            Dim cuerpo As New BodyBuilder()
            cuerpo.TextBody = mensaje
            ' The attachment takes the file's own name: MimeKit would cut the path at "/" only, and the
            ' program builds it with "\".
            cuerpo.Attachments.Add(System.IO.Path.GetFileName(rutaAdjunto), System.IO.File.ReadAllBytes(rutaAdjunto))
            correo.Body = cuerpo.ToMessageBody()

            Dim partes() As String = servidorSmtp.Split(":"c)
            Using smtp As New SmtpClient()
                smtp.Connect(partes(0), If(partes.Length > 1, CInt(partes(1)), 0), opciones)
                smtp.Authenticate(de, clave)
                smtp.Send(correo)
                smtp.Disconnect(True)
            End Using
        Catch ex As Exception
            Return False
        End Try

        'guardamos una copia en la carpeta de enviados
        ' The message has already gone out, so a failure here is only told and the result stays
        ' True; returning False would make the user send it again.
        Try
            Dim partes() As String = servidorImap.Split(":"c)
            Using imap As New ImapClient()
                imap.Connect(partes(0), If(partes.Length > 1, CInt(partes(1)), 0), opciones)
                imap.Authenticate(de, clave)
                ' The folder flagged as Sent is used when the server says which it is; otherwise
                ' the first folder of the personal namespace named "Sent" or "Enviados".
                Dim enviados As IMailFolder = Nothing
                If imap.Capabilities.HasFlag(ImapCapabilities.SpecialUse) Then enviados = imap.GetFolder(SpecialFolder.Sent)
                If enviados Is Nothing Then
                    enviados = imap.GetFolder(imap.PersonalNamespaces(0)).GetSubfolders().First(Function(f) f.Name = "Sent" OrElse f.Name = "Enviados")
                End If
                enviados.Append(correo, MessageFlags.Seen)
                imap.Disconnect(True)
            End Using
        Catch ex As Exception
            MsgBox("El email se ha enviado pero no se ha podido guardar en enviados: " & ex.Message, MsgBoxStyle.Information, "Aviso")
        End Try

        Return True
    End Function

End Module
