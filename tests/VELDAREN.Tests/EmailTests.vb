Imports System.IO
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Email.SendMail against the SMTP server the test command starts on loopback, which drops each
''' message into the Maildir folder named by VELDAREN_MAILDIR, with the envelope in X-MailFrom and
''' X-RcptTo.
''' </summary>
Public Class EmailTests

    ''' <summary>The unfolded headers of the message with the given subject.</summary>
    Private Shared Function Cabecalhos(ByVal assunto As String) As String
        ' Every delivered file is scanned, including those left by earlier runs. The random part
        ' of the subject picks this run's message, and Nothing comes back when no file matches.
        For Each arquivo As String In Directory.GetFiles(Path.Combine(Environment.GetEnvironmentVariable("VELDAREN_MAILDIR"), "new"))
            Dim texto As String = File.ReadAllText(arquivo).Replace(vbCrLf, vbLf)
            ' The headers end at the first blank line. Folded continuation lines are joined so
            ' that each header sits on one line, where Cabecalho's per-line pattern can match it.
            Dim cabecalho As String = Regex.Replace(texto.Substring(0, texto.IndexOf(vbLf & vbLf)), "\n[ \t]+", " ")
            ' The body is appended so that the checks for content type, HTML and attachment name
            ' can match it too.
            If cabecalho.Contains(assunto) Then Return cabecalho & vbLf & texto.Substring(texto.IndexOf(vbLf & vbLf))
        Next
        Return Nothing
    End Function

    Private Shared Function Cabecalho(ByVal mensagem As String, ByVal nome As String) As String
        ' Takes the first line that starts with the name, ignoring case, and gives an empty string
        ' when there is none.
        Return Regex.Match(mensagem, "^" & nome & ": (.*)$", RegexOptions.Multiline Or RegexOptions.IgnoreCase).Groups(1).Value
    End Function

    <Fact>
    Public Sub SendMail_DeliversRecipientsReplyToBodyAttachmentAndHeaders()
        Dim assunto As String = "Boas-vindas " & Guid.NewGuid().ToString("N")
        Dim email As New Email With {.From = Config.EmailFrom, .FromName = Config.NomeFrom, .SMTPServer = Config.SMTPServer,
            .ReplyTo = "atendimento@vallevik.example", .Subject = assunto, .Body = "<p>Bem-vinda</p>", .IsHtml = True}
        email.To.Add("ana@example.com")
        ' The empty entry must be skipped, because the envelope below still counts only four
        ' recipients.
        email.To.Add("")
        email.To.Add("bia@example.com")
        email.CC.Add("caio@example.com")
        email.BCC.Add("oculto@example.com")
        email.Attachments.Add(New Attachment(New MemoryStream(New Byte() {65, 66, 67}), "contrato.txt"))
        email.Headers.Add("X-Vallevik-Pedido", "123")

        Assert.True(email.SendMail())

        Dim mensagem As String = Cabecalhos(assunto)
        Assert.NotNull(mensagem)
        Assert.Contains("ana@example.com", Cabecalho(mensagem, "To"))
        Assert.Contains("bia@example.com", Cabecalho(mensagem, "To"))
        Assert.Contains("caio@example.com", Cabecalho(mensagem, "Cc"))
        Assert.Contains("Vallevik", Cabecalho(mensagem, "From"))
        ' X-MailFrom holds the envelope sender, which must be the address in Config.EmailFrom.
        Assert.Contains("naoresponda@vallevik.example", Cabecalho(mensagem, "X-MailFrom"))
        Assert.Contains("atendimento@vallevik.example", Cabecalho(mensagem, "Reply-To"))
        Assert.Equal("123", Cabecalho(mensagem, "X-Vallevik-Pedido"))
        Dim envelope As String = Cabecalho(mensagem, "X-RcptTo")
        ' There are four envelope recipients: ana and bia from To, caio from Cc and oculto from
        ' Bcc.
        Assert.Equal(4, envelope.Split(","c).Length)
        Assert.Contains("oculto@example.com", envelope)
        ' The Bcc address appears only once in the whole file, in X-RcptTo, so it is in no visible
        ' header.
        Assert.Equal(1, Regex.Matches(mensagem, "oculto@example\.com").Count)
        Assert.Contains("text/html", mensagem)
        Assert.Contains("<p>Bem-vinda</p>", mensagem)
        Assert.Contains("contrato.txt", mensagem)
    End Sub

    <Fact>
    Public Sub SendMail_BadAddress_GivesFalseAndLogsTheError()
        ' log4net must be configured first so that the file LerLog reads gets written.
        LogTestes.Configurar()
        Dim email As New Email With {.From = Config.EmailFrom, .SMTPServer = Config.SMTPServer, .Subject = "Falha", .Body = "x"}
        ' An address that can't be parsed makes SendMail return False and log an entry naming
        ' Email (SendMail).
        email.To.Add("não é endereço")
        Assert.False(email.SendMail())
        Assert.Contains("Email (SendMail)", LogTestes.LerLog())
    End Sub

End Class
