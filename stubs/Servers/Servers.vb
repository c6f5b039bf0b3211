Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Stand-in servers for the hosts that XScheduler Pro reaches and that are not here, all bound to
''' 127.0.0.1 (the program's App.config points at them): the licence/registration SOAP service
''' (port 8731), a NIST daytime service (port 8013) and an SMS gateway (port 8732). Runs until
''' killed. Argument: the file the SMS gateway records messages in (default sms-messages.txt).
''' </summary>
Module Servers

    Private SmsFile As String
    Private ReadOnly SmsLock As New Object

    Sub Main(args() As String)
        SmsFile = Path.GetFullPath(If(args.Length > 0, args(0), "sms-messages.txt"))
        Serve("http://127.0.0.1:8731/SoftwareRegistration.asmx/", AddressOf Licence)
        Serve("http://127.0.0.1:8732/sms/", AddressOf Sms)
        Dim timeListener As New TcpListener(IPAddress.Loopback, 8013)
        timeListener.Start()
        Console.WriteLine("Licence SOAP service on http://127.0.0.1:8731/SoftwareRegistration.asmx (always refuses)")
        Console.WriteLine("NIST daytime service on 127.0.0.1:8013")
        Console.WriteLine("SMS gateway on http://127.0.0.1:8732/sms/send, recording in " & SmsFile)
        Daytime(timeListener)
    End Sub

    Private Sub Serve(prefix As String, handler As Func(Of HttpListenerContext, String))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim t As New Thread(
            Sub()
                While True
                    Dim ctx As HttpListenerContext = listener.GetContext()
                    Try
                        Dim reply As Byte() = Encoding.UTF8.GetBytes(handler(ctx))
                        If ctx.Response.ContentType Is Nothing Then ctx.Response.ContentType = "text/plain; charset=utf-8"
                        ctx.Response.ContentLength64 = reply.Length
                        ctx.Response.OutputStream.Write(reply, 0, reply.Length)
                        ctx.Response.Close()
                    Catch ex As Exception
                        Console.Error.WriteLine(ex.Message)
                    End Try
                End While
            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Function ReadBody(request As HttpListenerRequest) As String
        Using reader As New StreamReader(request.InputStream, request.ContentEncoding)
            Return reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' Stands for the licence/registration SOAP service (SoftwareRegistration.asmx) that
    ''' SoftwareRegistrationSoapClient calls. It always refuses: the registration calls answer a
    ''' SOAP 1.1 fault, IsActivated and IsRegistered answer "False", ActivateSoftware "Invalid".
    ''' Replies carry the element names and namespace of the message contracts in Reference.vb.
    ''' </summary>
    Private Function Licence(ctx As HttpListenerContext) As String
        ReadBody(ctx.Request)
        Dim action As String = If(ctx.Request.Headers("SOAPAction"), "").Trim(""""c)
        action = action.Substring(action.LastIndexOf("/"c) + 1)
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        Dim body As String
        Select Case action
            Case "IsActivated", "IsRegistered"
                body = Result(action, "False")
            Case "ActivateSoftware"
                body = Result(action, "Invalid")
            Case Else
                ctx.Response.StatusCode = 500
                body = "<s:Fault><faultcode>s:Client</faultcode><faultstring>Registration refused.</faultstring></s:Fault>"
        End Select
        Console.WriteLine("Licence service: {0} refused", action)
        Return "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>" & body & "</s:Body></s:Envelope>"
    End Function

    Private Function Result(action As String, value As String) As String
        Return String.Format("<{0}Response xmlns=""http://registration.example/""><{0}Result>{1}</{0}Result></{0}Response>", action, value)
    End Function

    ''' <summary>
    ''' Stands for a NIST daytime server (RFC 867): each connection gets the current UTC time as
    ''' NIST's line "JJJJJ YR-MO-DA HH:MM:SS TT L H msADV UTC(NIST) OTM", then the socket closes.
    ''' </summary>
    Private Sub Daytime(listener As TcpListener)
        While True
            Try
                Using client As TcpClient = listener.AcceptTcpClient()
                    Dim now As Date = Date.UtcNow
                    Dim mjd As Integer = CInt((now.Date - New Date(1858, 11, 17)).TotalDays)
                    Dim line As String = String.Format(Globalization.CultureInfo.InvariantCulture,
                        "{0} {1:yy-MM-dd HH:mm:ss} 00 0 0 123.4 UTC(NIST) *", mjd, now)
                    Dim bytes As Byte() = Encoding.ASCII.GetBytes(vbLf & line & vbLf)
                    client.GetStream().Write(bytes, 0, bytes.Length)
                    Console.WriteLine("NIST daytime: " & line)
                End Using
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Stands for the SMS gateway that Notifications.SendSMS posts to: takes the form post
    ''' (email, phone, text), appends phone and text to the messages file, prints them, answers OK.
    ''' </summary>
    Private Function Sms(ctx As HttpListenerContext) As String
        Dim form As New Dictionary(Of String, String)
        For Each pair As String In ReadBody(ctx.Request).Split("&"c)
            Dim kv() As String = pair.Split(New Char() {"="c}, 2)
            If kv.Length = 2 Then form(kv(0)) = Uri.UnescapeDataString(kv(1).Replace("+", " "))
        Next
        Dim phone As String = Nothing, text As String = Nothing
        form.TryGetValue("phone", phone)
        form.TryGetValue("text", text)
        Dim record As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} to {1}: {2}", Date.Now, phone, text)
        SyncLock SmsLock
            File.AppendAllText(SmsFile, record & Environment.NewLine)
        End SyncLock
        Console.WriteLine("SMS gateway: " & record)
        Return "OK"
    End Function

End Module
