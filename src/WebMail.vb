Imports System.Net
Imports System.Net.Mail
Public Class WebMail

    ''' <summary>
    ''' SMTP connection settings, read by Send on every call; both the three-argument constructor
    ''' and the SmtpClient method write these same three fields.
    ''' </summary>
    Private e_host, e_username, e_password As String
    Private e_mailfrom, e_mailto, e_subject, e_body As String
    ''' <summary>
    ''' SMTP port used by Send unless Port is changed.
    ''' </summary>
    Private e_port As Integer = 25

    ''' <summary>
    ''' Leaves every string field Nothing; Send then fails and returns False unless host, sender and
    ''' recipient are set first.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(ByVal host As String, ByVal username As String, ByVal password As String)
        e_host = host
        e_username = username
        e_password = password
    End Sub

    ''' <summary>
    ''' smtp host
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Host() As String
        Get
            Return e_host
        End Get
        Set(ByVal value As String)
            e_host = value
        End Set
    End Property

    ''' <summary>
    ''' smtp username
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Username() As String
        Get
            Return e_username
        End Get
        Set(ByVal value As String)
            e_username = value
        End Set
    End Property
    ''' <summary>
    ''' smtp password
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Password() As String
        Get
            Return e_password
        End Get
        Set(ByVal value As String)
            e_password = value
        End Set
    End Property
    ''' <summary>
    ''' sender
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailFrom() As String
        Get
            Return e_mailfrom
        End Get
        Set(ByVal value As String)
            e_mailfrom = value
        End Set
    End Property

    ''' <summary>
    ''' recipient
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MailTo() As String
        Get
            Return e_mailto
        End Get
        Set(ByVal value As String)
            e_mailto = value
        End Set
    End Property
    ''' <summary>
    ''' mail subject
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Subject() As String
        Get
            Return e_subject
        End Get
        Set(ByVal value As String)
            e_subject = value
        End Set
    End Property
    ''' <summary>
    ''' mail body
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Body() As String
        Get
            Return e_body
        End Get
        Set(ByVal value As String)
            e_body = value
        End Set
    End Property

    Public Property Port() As Integer
        Get
            Return e_port
        End Get
        Set(ByVal value As Integer)
            e_port = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the three connection values; despite the name it creates no client, which
    ''' happens inside Send.
    ''' </summary>
    Public Sub SmtpClient(ByVal host As String, ByVal username As String, ByVal password As String)
        e_host = host
        e_username = username
        e_password = password
    End Sub
    ''' <summary>
    ''' Likewise only stores the message fields; the framework message is built fresh in each Send
    ''' call.
    ''' </summary>
    Public Sub MailMessage(ByVal mailfrom As String, ByVal mailto As String, ByVal subject As String, ByVal body As String)
        e_mailfrom = mailfrom
        e_mailto = mailto
        e_subject = subject
        e_body = body
    End Sub
    Public Function Send() As Boolean
        Try
            ' The constructor parses the sender and recipient strings, so a malformed address
            ' throws here and becomes False. Both objects are disposed at the end of each call, so
            ' nothing is kept between sends.
            Using msg As New System.Net.Mail.MailMessage(e_mailfrom, e_mailto, e_subject, e_body)
            Using smtp As New System.Net.Mail.SmtpClient

            smtp.Host = e_host
            smtp.Port = e_port
            ' Credentials are always attached, even when username and password are Nothing.
            smtp.Credentials = New NetworkCredential(e_username, e_password)

            ' With SSL off the session runs as plain SMTP with no TLS negotiation, including the
            ' credential exchange.
            smtp.EnableSsl = False

            ' Blocks until the server accepts the message or an error is raised.
            smtp.Send(msg)
            End Using
            End Using

            Return True
        Catch ex As Exception
            ' Every exception is swallowed, so callers get only False with no reason for the
            ' failure.
            Return False
        End Try
    End Function

End Class
