Imports System.IO
Imports System.Net

''' <summary>
''' InitNotifications copies the reminder settings into shared properties. SendSMS posts a form to
''' the gateway URL held in settings.
''' </summary>
Public Class Notifications
    Public Shared Property IsSMSReminder() As Boolean
    Public Shared Property MobileNumber() As String
    Public Shared Property EmailAddress() As String
    Public Shared Property IsEmailEnabled As Boolean
    Private Shared Property IsInitialized As Boolean

    Public Shared Sub InitNotifications()
		IsSMSReminder = My.Settings.IsSMSEnabled
		MobileNumber = My.Settings.MobileNumber
		EmailAddress = My.Settings.EmailAddress
		IsEmailEnabled = My.Settings.IsEmailEnabled
		IsInitialized = True
	End Sub

	''' <summary>
	''' Returns True once the gateway answers. Returns False, with no request sent, when the number
	''' or message is empty. Errors from GetRequestStream or GetResponse propagate as exceptions,
	''' and the response body is read but not checked.
	''' </summary>
	Public Shared Function SendSMS(ByVal number As String, ByVal message As String)

        If number <> String.Empty AndAlso message <> String.Empty Then
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(My.Settings.SMSGatewayUrl), HttpWebRequest)
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"

            ' Escaping keeps characters such as & or spaces in the number or text from splitting
            ' the form fields.
            Dim postData As String = "email=notifications@reminders.example" + "&phone=" + Uri.EscapeDataString(number) & "&text=" & Uri.EscapeDataString(message)
            ' The character count equals the byte count because the escaped form data is ASCII.
            req.ContentLength = postData.Length

            Dim dataStream As Stream = req.GetRequestStream()
            Dim byteArray As Byte() = System.Text.Encoding.ASCII.GetBytes(postData)

            dataStream.Write(byteArray, 0, byteArray.Length)

            dataStream.Close()
            Dim resp As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)

            Dim sr As New StreamReader(resp.GetResponseStream())
            Dim result As String = sr.ReadToEnd()
            resp.Close()

            Return True
        End If
        Return False
    End Function
End Class
