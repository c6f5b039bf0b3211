Imports XScheduler.Pro.Encryption
Public Class AuthenticationManager
	Public Property IsLoggedIn As Boolean
	Public Property Level As AuthLevel = AuthLevel.User

	''' <summary>
	''' Decrypts the stored password with Globals.SecurityKey and compares it to the input. An empty
	''' input or a mismatch sets IsLoggedIn to False. Level is not touched here.
	''' </summary>
	Public Function Login(password As String) As Boolean
		If password <> String.Empty Then
			Dim sPassword As String = AESEncryption.Decrypt(My.Settings.SchedulePassword, Globals.SecurityKey)
			If sPassword = password Then
				IsLoggedIn = True
				Return True
			Else
				IsLoggedIn = False
				Return False
			End If
		End If
		IsLoggedIn = False
		Return False
	End Function

	''' <summary>
	''' Turns protection off and saves the settings at once. IsLoggedIn is left unchanged.
	''' </summary>
	Public Sub Reset()
		My.Settings.IsPasswordProtected = False
		My.Settings.SchedulePassword = ""
		My.Settings.Save()
	End Sub
End Class
