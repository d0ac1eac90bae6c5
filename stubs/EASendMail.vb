' Stand-in for EASendMail (the desktop mail library, namespace EASendMail) and EASendMailCF20 (its
' .NET Compact Framework edition, namespace EASendMailCF20): the members the program calls to send
' a message with attachments over SMTP - SmtpMail, MailAddress, AddressCollection, SmtpServer,
' SmtpConnectType, SmtpClient with its progress events, and the two exception types. Sending hands
' on to System.Net.Mail, so the message really goes to the server, port, SSL setting and login given.
Imports System.Text.RegularExpressions

Namespace EASendMail

    ''' <summary>
    ''' One e-mail address with an optional display name. The text may be a bare address or carry a
    ''' name around it, e.g. "Name &lt;name@example.org&gt;" or "Name(name@example.org)".
    ''' </summary>
    Public Class MailAddress

        Private Shared ReadOnly _addressPattern As New Regex("[^\s<>()\[\],;:""]+@[^\s<>()\[\],;:""]+")

        Public Property Name() As String
        Public Property Address() As String

        Public Sub New(ByVal strAddress As String)
            Dim m As Match = _addressPattern.Match(If(strAddress, ""))
            If Not m.Success Then
                Throw New FormatException("No e-mail address in """ & strAddress & """.")
            End If
            Address = m.Value
            ' The display name is what is left around the address, without its delimiters.
            Name = (strAddress.Substring(0, m.Index) & " " & strAddress.Substring(m.Index + m.Length)).Trim(" "c, "<"c, ">"c, "("c, ")"c, """"c)
        End Sub

        Public Overrides Function ToString() As String
            If Name = "" Then Return Address
            Return Name & " <" & Address & ">"
        End Function

        Friend Function ToNetAddress() As System.Net.Mail.MailAddress
            Return New System.Net.Mail.MailAddress(Address, Name)
        End Function

    End Class

    ''' <summary>
    ''' A list of addresses read from one text, separated by commas or semicolons. An empty text gives
    ''' an empty list.
    ''' </summary>
    Public Class AddressCollection
        Inherits List(Of MailAddress)

        Public Sub New()
        End Sub

        Public Sub New(ByVal strAddresses As String)
            For Each strPart As String In If(strAddresses, "").Split(","c, ";"c)
                If strPart.Trim() <> "" Then Add(New MailAddress(strPart.Trim()))
            Next
        End Sub

    End Class

    ''' <summary>
    ''' The message: sender, recipients, subject, plain-text body and attached files. The licence code
    ''' given to the constructor is kept; it unlocks nothing here.
    ''' </summary>
    Public Class SmtpMail

        Private ReadOnly _licenseCode As String
        Private ReadOnly _attachments As New List(Of String)

        Public Property From() As MailAddress
        Public Property [To]() As AddressCollection = New AddressCollection
        Public Property Cc() As AddressCollection = New AddressCollection
        Public Property Subject() As String = ""
        Public Property TextBody() As String = ""

        Public Sub New(ByVal licenseCode As String)
            _licenseCode = licenseCode
        End Sub

        ''' <summary>Empties the message: sender, recipients, subject, body and attachments.</summary>
        Public Sub Reset()
            From = Nothing
            [To] = New AddressCollection
            Cc = New AddressCollection
            Subject = ""
            TextBody = ""
            _attachments.Clear()
        End Sub

        ''' <summary>Attaches the file at the given path; it is read when the message is sent.</summary>
        Public Sub AddAttachment(ByVal fileName As String)
            _attachments.Add(fileName)
        End Sub

        ''' <summary>The files attached so far.</summary>
        Public ReadOnly Property Attachments() As String()
            Get
                Return _attachments.ToArray()
            End Get
        End Property

    End Class

    ''' <summary>How the connection to the SMTP server is made.</summary>
    Public Enum SmtpConnectType
        ''' <summary>Secure the connection (STARTTLS) before logging in and sending.</summary>
        ConnectSSLAuto = 0
        ''' <summary>A plain connection.</summary>
        ConnectNormal = 4
    End Enum

    ''' <summary>The SMTP server to send through: host, port (25 unless set), connection type and login.</summary>
    Public Class SmtpServer

        Public Property Server() As String
        Public Property Port() As Integer = 25
        Public Property ConnectType() As SmtpConnectType = SmtpConnectType.ConnectSSLAuto
        Public Property User() As String = ""
        Public Property Password() As String = ""

        Public Sub New(ByVal strServer As String)
            Server = strServer
        End Sub

    End Class

    ''' <summary>The connection to the server ended before the message was accepted.</summary>
    Public Class SmtpTerminatedException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

    End Class

    ''' <summary>The server refused a command; ErrorMessage holds its reply.</summary>
    Public Class SmtpServerException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub

        Public ReadOnly Property ErrorMessage() As String
            Get
                Return Message
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Sends a message through a server. SendMail blocks until the server has accepted the message or
    ''' the send has failed; meanwhile OnIdle is raised again and again, so a handler can keep the
    ''' screen alive. System.Net.Mail does not report the single steps, so OnConnected, OnSecuring (SSL
    ''' only), OnAuthorized (login only) and OnSendingDataStream (all bytes sent) are raised once the
    ''' server has accepted the message.
    ''' </summary>
    Public Class SmtpClient

        Public Event OnIdle(ByVal sender As Object, ByRef cancel As Boolean)
        Public Event OnConnected(ByVal sender As Object, ByRef cancel As Boolean)
        Public Event OnSecuring(ByVal sender As Object, ByRef cancel As Boolean)
        Public Event OnAuthorized(ByVal sender As Object, ByRef cancel As Boolean)
        Public Event OnSendingDataStream(ByVal sender As Object, ByVal sent As Integer, ByVal total As Integer, ByRef cancel As Boolean)

        Public Sub SendMail(ByVal server As SmtpServer, ByVal mail As SmtpMail)
            Dim cancel As Boolean = False
            Dim sendError As Exception = Nothing
            Dim intTotal As Long = Text.Encoding.UTF8.GetByteCount(If(mail.Subject, "") & If(mail.TextBody, ""))

            Using message As New System.Net.Mail.MailMessage()
                message.From = mail.From.ToNetAddress()
                For Each adr As MailAddress In mail.To
                    message.To.Add(adr.ToNetAddress())
                Next
                For Each adr As MailAddress In mail.Cc
                    message.CC.Add(adr.ToNetAddress())
                Next
                message.Subject = mail.Subject
                message.Body = mail.TextBody
                For Each strFile As String In mail.Attachments
                    message.Attachments.Add(New System.Net.Mail.Attachment(strFile))
                    intTotal += New IO.FileInfo(strFile).Length
                Next

                Using client As New System.Net.Mail.SmtpClient(server.Server, server.Port)
                    client.EnableSsl = (server.ConnectType = SmtpConnectType.ConnectSSLAuto)
                    If server.User <> "" Then
                        client.Credentials = New System.Net.NetworkCredential(server.User, server.Password)
                    End If

                    ' The message goes out on a worker thread; this thread raises OnIdle until it ends.
                    Dim worker As New Threading.Thread(
                        Sub()
                            Try
                                client.Send(message)
                            Catch ex As Exception
                                sendError = ex
                            End Try
                        End Sub)
                    worker.IsBackground = True
                    worker.Start()
                    Do
                        RaiseEvent OnIdle(Me, cancel)
                    Loop Until worker.Join(50)
                End Using
            End Using

            If sendError IsNot Nothing Then Throw TranslateError(sendError)

            RaiseEvent OnConnected(Me, cancel)
            If server.ConnectType = SmtpConnectType.ConnectSSLAuto Then RaiseEvent OnSecuring(Me, cancel)
            If server.User <> "" Then RaiseEvent OnAuthorized(Me, cancel)
            Dim intBytes As Integer = CInt(Math.Min(Math.Max(intTotal, 1), Integer.MaxValue))
            RaiseEvent OnSendingDataStream(Me, intBytes, intBytes, cancel)
        End Sub

        ''' <summary>
        ''' A failed connection is passed on as its SocketException, a refusal by the server (also of
        ''' a recipient) as an SmtpServerException, a connection that broke off as an
        ''' SmtpTerminatedException.
        ''' </summary>
        Private Shared Function TranslateError(ByVal ex As Exception) As Exception
            Dim inner As Exception = ex
            While inner IsNot Nothing
                If TypeOf inner Is System.Net.Sockets.SocketException Then Return inner
                inner = inner.InnerException
            End While
            Dim smtpError As System.Net.Mail.SmtpException = TryCast(ex, System.Net.Mail.SmtpException)
            If smtpError IsNot Nothing Then
                If TypeOf smtpError Is System.Net.Mail.SmtpFailedRecipientException Then
                    Return New SmtpServerException(smtpError.Message, smtpError)
                End If
                If smtpError.StatusCode = System.Net.Mail.SmtpStatusCode.GeneralFailure Then
                    Return New SmtpTerminatedException(smtpError.Message, smtpError)
                End If
                Return New SmtpServerException(smtpError.Message, smtpError)
            End If
            Return ex
        End Function

    End Class

End Namespace

Namespace EASendMailCF20

    ' The Compact Framework edition offers the same classes under its own namespace.

    Public Class MailAddress
        Inherits EASendMail.MailAddress
        Public Sub New(ByVal strAddress As String)
            MyBase.New(strAddress)
        End Sub
    End Class

    Public Class AddressCollection
        Inherits EASendMail.AddressCollection
        Public Sub New(ByVal strAddresses As String)
            MyBase.New(strAddresses)
        End Sub
    End Class

    Public Class SmtpMail
        Inherits EASendMail.SmtpMail
        Public Sub New(ByVal licenseCode As String)
            MyBase.New(licenseCode)
        End Sub
    End Class

    Public Class SmtpServer
        Inherits EASendMail.SmtpServer
        Public Sub New(ByVal strServer As String)
            MyBase.New(strServer)
        End Sub
    End Class

    Public Class SmtpClient
        Inherits EASendMail.SmtpClient
    End Class

End Namespace
