Imports System.Diagnostics
Imports System.Net.Sockets

''' <summary>
''' Starts the stand-in servers (stubs/Servers: licence service, NIST daytime, SMS gateway) once for
''' the whole run unless they are already listening, and stops them at the end.
''' </summary>
<SetUpFixture>
Public Class ServersFixture

    ''' <summary>The file the SMS gateway records messages in, when this run started the servers.</summary>
    Public Shared ReadOnly Property SmsFile As String = Path.Combine(Path.GetTempPath(), "xscheduler-sms-messages.txt")

    Private Servers As Process

    <OneTimeSetUp>
    Public Sub StartServers()
        ' Mono reads application-scoped settings from the host exe's config, not this assembly's:
        ' give the program's settings the values of App.config (the stand-ins' addresses).
        Dim section As Configuration.ClientSettingsSection = Configuration.ConfigurationManager.GetSection("applicationSettings/XScheduler.Pro.My.MySettings")
        For Each s As Configuration.SettingElement In section.Settings
            XScheduler.Pro.My.MySettings.Default.Item(s.Name) = s.Value.ValueXml.InnerText
        Next

        If Listening() Then Return
        Dim dir As New DirectoryInfo(TestContext.CurrentContext.TestDirectory)
        While dir IsNot Nothing AndAlso Not File.Exists(ServersExe(dir.FullName))
            dir = dir.Parent
        End While
        If dir Is Nothing Then Throw New FileNotFoundException("stubs/Servers/bin/Debug/net48/Servers.exe not built")

        File.Delete(SmsFile)
        Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}""", ServersExe(dir.FullName), SmsFile)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Servers = Process.Start(info)
        Servers.BeginOutputReadLine()
        Servers.BeginErrorReadLine()
        Dim deadline As Date = Date.Now.AddSeconds(20)
        While Not Listening() AndAlso Date.Now < deadline
            Threading.Thread.Sleep(100)
        End While
    End Sub

    <OneTimeTearDown>
    Public Sub StopServers()
        If Servers Is Nothing Then Return
        If Not Servers.HasExited Then Servers.Kill()
        Servers.WaitForExit(5000)
        Servers.Dispose()
        File.Delete(SmsFile)
    End Sub

    Private Shared Function ServersExe(root As String) As String
        Return Path.Combine(root, "stubs", "Servers", "bin", "Debug", "net48", "Servers.exe")
    End Function

    Private Shared Function Listening() As Boolean
        Try
            Using c As New TcpClient()
                Return c.ConnectAsync("127.0.0.1", 8013).Wait(1000) AndAlso c.Connected
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
