''' <summary>
''' Holds state shared across the whole application: a close-request flag, one shared authentication
''' manager and a key string, plus helpers for the startup folder and for exiting.
''' </summary>
Public Module Globals

    Public IsAppCloseRequested As Boolean
    Public AuthManager As New AuthenticationManager
    Public SecurityKey As String = "YOUR_SECURITY_KEY"

#Region " Methods "


    Public Function GetStartUpPath() As String


        Return Application.StartupPath


    End Function

    Public Sub ExitApp()

        Application.Exit()

    End Sub


#End Region



End Module
