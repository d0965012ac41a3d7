Imports System.Net
Imports System.Net.Mail

''' <summary>
''' Envía el pedido por correo, con el servidor de Config.ini (Host, Port, EnableSsl).
''' </summary>
Public Class Correo

    ''' <summary>
    ''' receptor es una lista separada por comas. Un fallo llega al llamador como excepción.
    ''' </summary>
    Public Shared Sub enviarCorreo(ByVal emisor As String, ByVal pass As String, ByVal asunto As String, ByVal cuerpo As String, ByVal receptor As String, ByVal adjunto As String)
        Using mensaje As New MailMessage()
            mensaje.From = New MailAddress(emisor)
            mensaje.To.Add(receptor)
            mensaje.Subject = asunto
            mensaje.Body = cuerpo
            mensaje.Attachments.Add(New Attachment(adjunto))
            Using servidor As New SmtpClient(ini_host_email, CInt(ini_port_email))
                servidor.EnableSsl = ini_enable_ssl
                servidor.Credentials = New NetworkCredential(emisor, pass)
                servidor.Send(mensaje)
            End Using
        End Using
    End Sub
End Class
