' Loads user preferences and activation status from application settings into the dialog's
' controls, and writes them back when the Save bar item is clicked. Save may encrypt a new
' schedule password, applies the time scale to the main form's day view, persists settings and
' reinitializes notifications before closing. Activation runs in a background worker: the click
' handler parses the key into a field, DoWork passes it to the activation routine and stores the
' returned message, and RunWorkerCompleted shows that message and updates the button.
Imports XScheduler.Pro.Encryption

Public Class frmOptions

    ' Fields
    Private IsPasswordUpdated As Boolean
    Private WithEvents ActivationWorker As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Written on the UI thread before RunWorkerAsync so that DoWork reads the parsed key.
    ''' </summary>
    Private ActivationKey As Guid = Guid.Empty
    ''' <summary>
    ''' Written by DoWork and read by RunWorkerCompleted; if ActivateProduct throws, it keeps its
    ''' previous value, which is empty on the first attempt.
    ''' </summary>
    Private ActivationResult As String = String.Empty

    ''' <summary>
    ''' Any exception is swallowed, so controls after the failing line keep their designer values.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            txtTrialKey.Text = My.Settings.TrialKey
            txtEmailAddress.Text = My.Settings.EmailAddress
            txtMobileNumber.Text = My.Settings.MobileNumber
            spTimeScale.EditValue = My.Settings.TimeScale
            ckEnableSMS.CheckState = IIf(My.Settings.IsSMSEnabled, CheckState.Checked, CheckState.Unchecked)
            cboViewType.Text = My.Settings.DefaultViewType
            ckPasswordProtection.CheckState = IIf(My.Settings.IsPasswordProtected, CheckState.Checked, CheckState.Unchecked)

            ' When the product is already activated, the stored key is shown and the activate
            ' button is disabled.
            If (ApplicationSettings.TrialEnforce.IsActivated = True) Then
                txtActivationKey.Text = ApplicationSettings.TrialEnforce.ActivationKey.ToString
                ckIsRegistered.CheckState = CheckState.Checked
                cmdActivate.Enabled = False
            Else
                ckIsRegistered.CheckState = CheckState.Unchecked
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub bbSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbSave.ItemClick
        Try
            Const InitialVector As String = "OFRna73m*aze01xY"

            ' Protection on with a newly typed non-empty password encrypts and stores it;
            ' protection on with no new password and no stored password stops the save with a
            ' prompt; in every other case the stored password is left unchanged.
            If (ckPasswordProtection.CheckState = CheckState.Checked AndAlso IsPasswordUpdated = True) Then
                If txtPassword.Text <> String.Empty Then
                    ' Encryption:
                    My.Settings.SchedulePassword = AESEncryption.Encrypt(txtPassword.Text, Globals.SecurityKey, "Kosher", "SHA1", 2, InitialVector, 256)
                End If
            ElseIf (ckPasswordProtection.CheckState = CheckState.Checked AndAlso IsPasswordUpdated = False AndAlso My.Settings.SchedulePassword = String.Empty) Then
                ApplicationSettings.DisplayDialog("Please Enter A Password And Save Again.", Windows.Forms.MessageBoxIcon.Information)
                Exit Sub
            End If

            My.Settings.DefaultViewType = Me.cboViewType.Text
            My.Settings.EmailAddress = Me.txtEmailAddress.Text.Trim
            My.Settings.MobileNumber = Me.txtMobileNumber.Text
            My.Settings.TimeScale = CInt(Me.spTimeScale.EditValue)

            ' Takes effect at once on the open main form, for example a stored value of 15 gives
            ' 15-minute day view slots.
            frmMain.SchedulerControl1.Views.DayView.TimeScale = TimeSpan.FromMinutes(My.Settings.TimeScale)

            ' Activation Indicators:
            My.Settings.IsSMSEnabled = Me.ckEnableSMS.CheckState = CheckState.Checked
            My.Settings.IsPasswordProtected = Me.ckPasswordProtection.CheckState = CheckState.Checked


            My.Settings.Save()
            Notifications.InitNotifications()
            ApplicationSettings.DisplayDialog("All Settings Have Been Saved.", Windows.Forms.MessageBoxIcon.Information)
            Me.Close()

        Catch EX As Exception
        End Try
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        If txtPassword.Text <> String.Empty Then
            IsPasswordUpdated = True
        End If
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        Try

            Me.ppLoading.Visible = True


            ' Guid.Parse throws on malformed text, which the Catch reports as an activation error
            ' while hiding the loading panel.
            If Me.txtActivationKey.Text <> String.Empty Then
                Me.ActivationKey = Guid.Parse(Me.txtActivationKey.Text)
                Me.ActivationWorker.RunWorkerAsync()
            Else
                ApplicationSettings.DisplayDialog("Please Enter A Valid Activation Key And Try Again.", Windows.Forms.MessageBoxIcon.Asterisk)
                Me.ppLoading.Visible = False
            End If
        Catch ex As Exception
            ApplicationSettings.DisplayDialog("There was an error with your activation. Please contact us for more information.", Windows.Forms.MessageBoxIcon.Error)
            Me.ppLoading.Visible = False
        End Try


    End Sub

    Private Sub ActivationWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ActivationWorker.DoWork
        Try

            ' The 1.5 second pause runs on the worker thread, so the UI stays responsive while the
            ' loading panel is shown.
            System.Threading.Thread.Sleep(1500)

            Me.ActivationResult = ApplicationSettings.TrialEnforce.ActivateProduct(Me.ActivationKey)

        Catch ex As Exception
            ApplicationSettings.DisplayDialog("There was an error while activating your product. Please try again later.", Windows.Forms.MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ActivationWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ActivationWorker.RunWorkerCompleted
        Try
            ' Display result message:
            ApplicationSettings.DisplayDialog(Me.ActivationResult, Windows.Forms.MessageBoxIcon.Information)

            ' The button is disabled only after a successful activation, so a rejected key can be
            ' retried.
            If ApplicationSettings.TrialEnforce.IsActivated = True Then
                Me.cmdActivate.Enabled = False
            End If

            Me.ppLoading.Visible = False
        Catch ex As Exception

        End Try
    End Sub

End Class
