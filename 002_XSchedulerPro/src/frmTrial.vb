' Runs the trial and activation window that comes before the main form. On load it reads the trial
' state and the saved email address to choose which tab page is usable: with no email saved, only
' the start-trial page works and Close is disabled; otherwise the activation page is selected.
' Activation parses the typed key into a Guid and hands it to a BackgroundWorker. DoWork stores
' the returned message in a field, and RunWorkerCompleted shows it and opens the main form once
' the product is activated. Closing goes on to the main form unless the trial has expired without
' activation.
Imports System.ComponentModel

Public Class frmTrial

    ''' <summary>
    ''' Set once during load; both the Close handler and the days-left display text read this cached
    ''' value instead of asking TrialEnforce again.
    ''' </summary>
    Private Property IsExpired As Boolean

    Private CloseWarningDisplayed As Boolean
    Private Property IsCloseBtn As Boolean
    Private WithEvents ActivationWorker As New BackgroundWorker
    ''' <summary>
    ''' These two fields carry data between threads: the Activate click sets the key before
    ''' RunWorkerAsync, DoWork writes the result, and the completion handler reads it.
    ''' </summary>
    Private ActivationKey As Guid = Guid.Empty
    Private ActivationResult As String = String.Empty
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim baseParams As CreateParams = MyBase.CreateParams
            ' Replaces the base class style with a fixed value instead of combining it with the
            ' inherited bits.
            baseParams.ClassStyle = &H208
            Return baseParams
        End Get
    End Property

#Region "Events"

    Private Sub frmTrial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            IsExpired = ApplicationSettings.TrialEnforce.IsExpired()

            txtTrialKey.Text = My.Settings.TrialKey

            ' The progress control is updated only when at least one day remains; otherwise it
            ' keeps its designer value and the display-text handler decides what is shown.
            If ApplicationSettings.TrialEnforce.DaysRemaining >= 1 Then
                pgDaysLeft.EditValue = ApplicationSettings.TrialEnforce.DaysRemaining
            End If


            ' An empty saved email marks a first launch; cmdGetStarted_Click is the only place
            ' here that stores one.
            If My.Settings.EmailAddress = String.Empty Then
                '' First Time Launch
                cmdClose.Enabled = False
                xtbActivation.PageEnabled = False

                ApplicationSettings.DisplayDialog("To get started please enter your email address and click start trial.", MessageBoxIcon.Question)
            Else
                '' Trial Has Been Started
                cmdClose.Enabled = True
                xtbActivation.PageEnabled = True
                xtbStartTrial.PageEnabled = False
                XtraTabControl1.SelectedTabPage = xtbActivation

            End If

        Catch ex As Exception
            ApplicationSettings.DisplayDialog("There was an error with your license. Please contact us asap.", MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        IsCloseBtn = True
        ' An activated product always continues to the main form, as does an unexpired trial; only
        ' an expired, unactivated trial asks to exit, and cancelling leaves this form open.
        If ApplicationSettings.TrialEnforce.IsActivated Then
            frmMain.Show()
            Me.Close()
        Else
            If Me.IsExpired Then
                Dim result As DialogResult = ApplicationSettings.DisplayDialog("Are you sure you want to exit this application?", MessageBoxIcon.Information, True)
                If result = Windows.Forms.DialogResult.OK Then
                    Me.Close()
                    Application.Exit()
                End If
            Else
                frmMain.Show()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub cmdPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPurchase.Click
        Try
            System.Diagnostics.Process.Start("http://software-vendor.example/Software.aspx")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub pgDaysLeft_CustomDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs) Handles pgDaysLeft.CustomDisplayText
        Try
            ' The text is built from the control's current value, so a value of 12 shows "12 Days
            ' Remaining".
            If IsExpired = False Then
                e.DisplayText = String.Format("{0} Days Remaining", e.Value)
            Else
                pgDaysLeft.ForeColor = System.Drawing.Color.Red
                e.DisplayText = "Trial Has Expired"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        Try
            ppLoading.Visible = True
            ' Only emptiness is checked here; a malformed key makes Guid.Parse throw, and a second
            ' click while the worker is still busy makes RunWorkerAsync throw, and both land in
            ' the Catch, which hides the loading panel.
            If txtActivation.Text <> String.Empty Then
                Me.ActivationKey = Guid.Parse(txtActivation.Text)
                ActivationWorker.RunWorkerAsync()
            Else
                ApplicationSettings.DisplayDialog("Please Enter A Valid Activation Key And Try Again.", MessageBoxIcon.Information)
                ppLoading.Visible = False
            End If
        Catch ex As Exception
            ApplicationSettings.DisplayDialog("There was an error with your activation. Please contact us for more information.", MessageBoxIcon.Error)
            Me.ppLoading.Visible = False
        End Try
    End Sub

#End Region

    Public Sub New()
        '' This call is required by the designer.
        InitializeComponent()

        '' Add any initialization after the InitializeComponent() call.
        DevExpress.UserSkins.BonusSkins.Register()
    End Sub

    Private Sub cmdGetStarted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetStarted.Click
        Try
            ' Input made only of whitespace counts as empty after trimming. Saving the trimmed
            ' value makes the next load take the trial-started branch.
            If txtEmailAddress.Text.Trim() <> String.Empty Then
                My.Settings.EmailAddress = txtEmailAddress.Text.Trim()
                My.Settings.Save()
                cmdClose.Enabled = True
                xtbActivation.PageEnabled = True
                xtbStartTrial.PageEnabled = False
                XtraTabControl1.SelectedTabPage = xtbActivation
                ApplicationSettings.DisplayDialog("Your Trial Has Started Thank You. Click Close To Start XScheduler Pro", MessageBoxIcon.Information)

            Else
                ApplicationSettings.DisplayDialog("Please Enter A Valid Email To Get Started.", MessageBoxIcon.Information)

            End If
        Catch ex As Exception

        End Try


    End Sub


    Private Sub ActivationWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles ActivationWorker.DoWork
        Try
            ' Keeps the loading panel visible for at least 1.5 seconds before the activation call.
            System.Threading.Thread.Sleep(1500)
            ' If ActivateProduct throws, ActivationResult keeps its previous value, which is empty
            ' on the first attempt, and the completion handler still displays it.
            ActivationResult = ApplicationSettings.TrialEnforce.ActivateProduct(ActivationKey)

        Catch ex As Exception
            ApplicationSettings.DisplayDialog("There was an error while activating your product. Please try again later.", MessageBoxIcon.Warning)

        End Try
    End Sub

    Private Sub ActivationWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ActivationWorker.RunWorkerCompleted
        Try
            ' The loading panel is hidden only after this dialog is dismissed, and only when
            ' activation did not succeed, since success closes the form first.
            ApplicationSettings.DisplayDialog(ActivationResult, MessageBoxIcon.Information)
            If ApplicationSettings.TrialEnforce.IsActivated Then
                frmMain.Show()
                Me.Close()
            End If
            ppLoading.Visible = False
        Catch ex As Exception

        End Try
    End Sub


End Class
