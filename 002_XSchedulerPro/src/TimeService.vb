Imports System.IO
Imports System.Net.Sockets
Imports System.Globalization

''' <summary>
''' Reads the current UTC date and time from a NIST daytime server (RFC 867). The server, "host" or
''' "host:port" (port 13 when none is given), comes from the TimeServer setting.
''' </summary>
Public Class TimeService

    ''' <summary>
    ''' Returns the server's time, converted to local time when toLocalTime is True, or Nothing on
    ''' any failure. NIST's line reads "JJJJJ YR-MO-DA HH:MM:SS TT L H msADV UTC(NIST) OTM".
    ''' </summary>
    Public Function GetNISTDate(ByVal toLocalTime As Boolean) As Date
        Try
            Dim server() As String = My.Settings.TimeServer.Split(":"c)
            Dim port As Integer = If(server.Length > 1, CInt(server(1)), 13)

            Using client As New TcpClient()
                If Not client.ConnectAsync(server(0), port).Wait(5000) Then Return Nothing
                client.ReceiveTimeout = 5000

                Using reader As New StreamReader(client.GetStream())
                    Dim fields() As String = reader.ReadToEnd().Trim().Split(" "c)
                    Dim utc As Date = Date.ParseExact(fields(1) & " " & fields(2), "yy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture,
                                                      DateTimeStyles.AssumeUniversal Or DateTimeStyles.AdjustToUniversal)
                    Return If(toLocalTime, utc.ToLocalTime(), utc)
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
