Imports System
Imports System.Net.Mail
Imports System.Collections


'para usar nesta classe tem que adicionar as referências:
'log4net
'System.Configuration
Public Class Email
    ''' <summary>
    ''' Created on first read by the getter, so callers and SendMail always get a list, even after a
    ''' setter stored Nothing.
    ''' </summary>
    Private _ArrTo As Generic.List(Of String)
    Private _ArrCC As Generic.List(Of String)
    Private _ArrBCC As Generic.List(Of String)
    Private _StrFrom As String
    Private _StrReplyTo As String
    Private _StrFromName As String
    Private _StrBody As String
    Private _StrSubject As String
    Private _StrSMTPServer As String
    ''' <summary>
    ''' Defaults to True, so bodies go out as HTML unless a caller sets IsHtml to False.
    ''' </summary>
    Private _IsHtml As Boolean = True
    Private _attachments As Generic.List(Of Attachment)
    Private _Headers As Generic.Dictionary(Of String, String)
    REM Log
    Protected objLog As log4net.ILog = log4net.LogManager.GetLogger("LogInFile")


    Public Property From() As String
        Get
            Return _StrFrom
        End Get
        Set(ByVal Value As String)
            _StrFrom = Value
        End Set
    End Property

    Public Property FromName() As String
        Get
            Return _StrFromName
        End Get
        Set(ByVal Value As String)
            _StrFromName = Value
        End Set
    End Property

    Public Property ReplyTo() As String
        Get
            Return _StrReplyTo
        End Get
        Set(ByVal Value As String)
            _StrReplyTo = Value
        End Set
    End Property

    Public Property [To]() As List(Of String)
        Get
            If _ArrTo Is Nothing Then _ArrTo = New Generic.List(Of String)
            Return _ArrTo
        End Get

        Set(ByVal Value As Generic.List(Of String))
            _ArrTo = Value
        End Set
    End Property

    Public Property CC() As List(Of String)
        Get
            If _ArrCC Is Nothing Then _ArrCC = New Generic.List(Of String)
            Return _ArrCC
        End Get

        Set(ByVal Value As Generic.List(Of String))
            _ArrCC = Value
        End Set
    End Property

    Public Property BCC() As List(Of String)
        Get
            If _ArrBCC Is Nothing Then _ArrBCC = New Generic.List(Of String)
            Return _ArrBCC
        End Get

        Set(ByVal Value As Generic.List(Of String))
            _ArrBCC = Value
        End Set
    End Property

    Public Property Body() As String
        Get
            Return _StrBody
        End Get

        Set(ByVal Value As String)
            _StrBody = Value
        End Set
    End Property

    Public Property Subject() As String
        Get
            Return _StrSubject
        End Get

        Set(ByVal Value As String)
            _StrSubject = Value
        End Set
    End Property

    Public Property SMTPServer() As String
        Get
            Return _StrSMTPServer
        End Get

        Set(ByVal Value As String)
            _StrSMTPServer = Value
        End Set
    End Property


    ''' <summary>
    ''' Declared without a type, so it is Object. The setter converts whatever it receives into the
    ''' Boolean field, and a value that cannot become a Boolean throws at that point.
    ''' </summary>
    Public Property IsHtml()
        Get
            Return _IsHtml
        End Get
        Set(ByVal value)
            _IsHtml = value
        End Set
    End Property

    Public Property Attachments() As Generic.List(Of Attachment)
        Get
            If _attachments Is Nothing Then _attachments = New Generic.List(Of Attachment)
            Return _attachments
        End Get
        Set(ByVal value As Generic.List(Of Attachment))
            _attachments = value
        End Set
    End Property

    ''' <summary>
    ''' SendMail copies each key/value pair into the message headers as-is.
    ''' </summary>
    Public Property Headers() As Generic.Dictionary(Of String, String)
        Get
            If _Headers Is Nothing Then _Headers = New Generic.Dictionary(Of String, String)
            Return _Headers
        End Get
        Set(ByVal value As Generic.Dictionary(Of String, String))
            _Headers = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a MailMessage from the current property values and sends it synchronously through
    ''' SMTPServer. Returns True once Send completes. If any step throws (a malformed address, a
    ''' connection failure), it logs the message and stack trace and returns False.
    ''' </summary>
    Public Function SendMail() As Boolean
        Dim objMail As New MailMessage
        Dim objSMTP As New SmtpClient
        Try

            For Each s As String In Me.To
                ' VB's = treats Nothing as equal to "", so both empty and Nothing entries are
                ' skipped and never reach the MailAddress constructor, which would throw on them.
                If Not (s = "") Then
                    objMail.To.Add(New System.Net.Mail.MailAddress(s))
                End If
            Next

            For Each s As String In Me.CC
                If Not (s = "") Then
                    objMail.CC.Add(New System.Net.Mail.MailAddress(s))
                End If
            Next

            For Each s As String In Me.BCC
                If Not (s = "") Then
                    objMail.Bcc.Add(New System.Net.Mail.MailAddress(s))
                End If
            Next

            ' Reply-To is set only when one was given; otherwise replies go to From.
            If Not (Me.ReplyTo = "") Then
                objMail.ReplyTo = New System.Net.Mail.MailAddress(Me.ReplyTo)
            End If

            ' When FromName is empty or Nothing, the address itself becomes the display name. An
            ' empty or Nothing From makes MailAddress throw, which ends in the Catch and a False
            ' result.
            objMail.From = New System.Net.Mail.MailAddress(Me.From, If(Me.FromName = "", Me.From, Me.FromName))
            objMail.Subject = Me.Subject
            objMail.Body = Me.Body
            objMail.IsBodyHtml = Me.IsHtml
            objMail.Priority = MailPriority.Normal

            ' The caller's Attachment objects are added by reference. Disposing the message in
            ' Finally disposes them too, so they cannot be sent again.
            For Each s As Attachment In Attachments
                objMail.Attachments.Add(s)
            Next

            For Each s As KeyValuePair(Of String, String) In Me.Headers
                objMail.Headers.Add(s.Key, s.Value)
            Next

            objSMTP.Host = SMTPServer
            ' Timeout is in milliseconds: 100000000 ms is about 27.8 hours, so a stalled server
            ' keeps the caller waiting for that long.
            objSMTP.Timeout = 100000000
            objSMTP.Send(objMail)
            Return True
        Catch ex As Exception
            objLog.Error("Email (SendMail): " & ex.Message & ex.StackTrace)
            Return False
        Finally
            ' Runs on success and on failure alike, releasing the message together with its
            ' attachment streams.
            objMail.Dispose()
        End Try
    End Function

End Class
