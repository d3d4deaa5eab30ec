' Sends a plain-text mail over SMTP with MailKit and MimeKit, from the system address held in
' mod00MAIN, which also serves as the login user name.
Imports MimeKit
Imports MailKit
Imports MailKit.Security

Imports MailKit.Net.Smtp
Imports MailKit.Net.Pop3


Module mod30SENDMAIL

    Sub SEND_MAIL(ADDR As String, SUBJCT As String, BODY As String)

        Dim HOSTNAME As String
        Dim PORTMAIL As Integer = 465
        Dim PASSWD As String
        Dim SENDER As String

        HOSTNAME = "smtp.lolipop.jp"
        PORTMAIL = 465
        PASSWD = "YOUR_SMTP_PASSWORD"

        SENDER = mod00MAIN.SYS_MAILADDR

        Dim message As New MimeMessage()
        message.From.Add(New MailboxAddress("ZALVITIA", SENDER))
        ' The recipient's display name is the address itself.
        message.To.Add(New MailboxAddress(ADDR, ADDR))
        message.Subject = SUBJCT
        ' body部に平文をセットする
        Dim textPart As New TextPart(MimeKit.Text.TextFormat.Plain)
        textPart.Text = BODY

        message.Body = textPart

        Dim client = New MailKit.Net.Smtp.SmtpClient()
        Try
            Console.WriteLine("メール送信 start")
            ' With SecureSocketOptions.Auto, MailKit picks the security from the port; on 465 that
            ' means TLS from the start.
            client.Connect(HOSTNAME, PORTMAIL, SecureSocketOptions.Auto)
            client.Authenticate(SENDER, PASSWD)
            client.Send(message)
            client.Disconnect(True)
            Console.WriteLine("メール送信 end")
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
        Finally
            client.Dispose()
        End Try

        Exit Sub
    End Sub

End Module
