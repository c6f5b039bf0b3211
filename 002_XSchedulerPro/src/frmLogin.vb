''' <summary>
''' Asks for the schedule password at start when protection is on. frmMain stays disabled until the
''' right password is given; closing the window without it ends the program.
''' </summary>
Public Class frmLogin

    Private IsLoginSuccessful As Boolean

    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
        If Globals.AuthManager.Login(txtPassword.Text) Then
            IsLoginSuccessful = True
            frmMain.Enabled = True
            Me.Close()
        Else
            ApplicationSettings.DisplayDialog("Please Enter A Valid Password And Try Again.", MessageBoxIcon.Error)
            txtPassword.Text = ""
        End If
    End Sub

    Private Sub frmLogin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not IsLoginSuccessful Then
            ' frmMain_Load is still running (it shows this window as a dialog); an exit from inside
            ' it leaves the main message loop running under Mono, so the program ends once frmMain
            ' is shown.
            AddHandler frmMain.Shown, Sub() Globals.ExitApp()
        End If
    End Sub

End Class
