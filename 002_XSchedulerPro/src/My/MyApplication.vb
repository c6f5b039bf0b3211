' Connects the application lifecycle to trial enforcement. At startup the trial is set up and
' activation is read, and an unactivated, expired trial raises the global close request. The main
' form is then chosen from the activation state. Losing the network is recorded on the trial
' object, and an unactivated copy also gets a warning and a close request.
Namespace My
    Partial Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' The Startup handler runs before this, so IsActivated already reflects the
            ' GetActivation call made there.
            If ApplicationSettings.TrialEnforce.IsActivated = False Then
                Me.MainForm = My.Forms.frmTrial
            Else
                MainForm = My.Forms.frmMain
            End If
        End Sub

        Private Sub MyApplication_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) _
            Handles Me.NetworkAvailabilityChanged
            ' Offline is stored as the inverse of availability, so it is True exactly when the
            ' network is unavailable.
            ApplicationSettings.TrialEnforce.IsNetworkOffline = CBool(IIf(e.IsNetworkAvailable = False, True, False))

            If e.IsNetworkAvailable = False AndAlso ApplicationSettings.TrialEnforce.IsActivated = False Then
                ApplicationSettings.DisplayDialog("You Must Be Connected To The Internet In Order To Trial This Application", 
                                                  MessageBoxIcon.Exclamation)
                Globals.IsAppCloseRequested = True
            End If
        End Sub

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) _
        Handles Me.Startup
            Try
                ApplicationSettings.TrialEnforce.InitTrial()
                ' IsActivated is read only after both setup calls. Expiry is checked only for
                ' copies that are not activated.
                ApplicationSettings.TrialEnforce.GetActivation()
                If ApplicationSettings.TrialEnforce.IsActivated = False Then
                    If ApplicationSettings.TrialEnforce.IsExpired() = True Then
                        Globals.IsAppCloseRequested = True
                    End If
                End If
            Catch ex As Exception
                ' Any exception during trial setup is handled like an expired trial, by requesting
                ' that the application close.
                Globals.IsAppCloseRequested = True
            End Try
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) _
            Handles Me.UnhandledException
        End Sub
    End Class
End Namespace
