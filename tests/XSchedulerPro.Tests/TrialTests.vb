Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports XScheduler.Pro

''' <summary>
''' The licence and trial jobs against the refusing licence stand-in and the NIST stand-in: the
''' start-up check, TrialEnforcement, the trial window, activation from Options and the monitor.
''' Each test starts and ends with no trial traces (documents folder, Mono registry).
''' </summary>
<TestFixture>
Public Class TrialTests

    ''' <summary>
    ''' The documents folder holds both trial traces, ExpTrial.dat and the System32 folder with
    ''' CoreSystem.dat, and ClearTrialTraces removes both before and after each test.
    ''' </summary>
    Private Shared ReadOnly Docs As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Private Shared ReadOnly HideDir As String = Path.Combine(Docs, "System32")
    ''' <summary>
    ''' Holds the stored email from SetUp to TearDown, so a test may clear or set it and the
    ''' settings end as they began.
    ''' </summary>
    Private SavedEmail As String

    Private Shared ReadOnly Property Settings As XScheduler.Pro.My.MySettings
        Get
            Return XScheduler.Pro.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Each test gets a fresh shared TrialEnforcement and a cleared close flag, because the startup
    ''' code and earlier tests change both.
    ''' </summary>
    <SetUp>
    Public Sub SetUp()
        ClearTrialTraces()
        SavedEmail = Settings.EmailAddress
        Settings.EmailAddress = ""
        ApplicationSettings.TrialEnforce = New TrialEnforcement
        Globals.IsAppCloseRequested = False
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' Open forms are closed first, with their message boxes answered, so no window outlives
        ' the test; the default frmMain and frmTrial instances are then reset so the next test
        ' builds new ones.
        Dialogs.CloseAllForms()
        XScheduler.Pro.My.MyProject.Forms.frmMain = Nothing
        XScheduler.Pro.My.MyProject.Forms.frmTrial = Nothing
        Settings.EmailAddress = SavedEmail
        ' Save writes the restored address back, so an address set by a test is not kept in the
        ' stored settings.
        Settings.Save()
        ApplicationSettings.TrialEnforce = New TrialEnforcement
        Globals.IsAppCloseRequested = False
        ClearTrialTraces()
    End Sub

    Private Shared Sub ClearTrialTraces()
        If Directory.Exists(HideDir) Then Directory.Delete(HideDir, True)
        File.Delete(Path.Combine(Docs, "ExpTrial.dat"))
        ' With False, DeleteSubKeyTree does not throw when the key is absent, so clearing also
        ' works when nothing is there.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\TalneMex", False)
    End Sub

    ''' <summary>
    ''' Application.Exit leaves a quit message in Mono's queue that would end the next modal box at
    ''' once: pump it away.
    ''' </summary>
    Private Shared Sub EatQuitMessage()
        ' The condition is always false, so WaitFor just pumps window messages for one second; its
        ' result is ignored.
        Dialogs.WaitFor(Function() False, 1)
    End Sub

    <Test>
    Public Sub StartupWithTheRefusingServiceOpensTheTrialWindowAndRequestsClose()
        ' The startup handlers are non-public, so they are reached by reflection: Startup runs
        ' first, then OnCreateMainForm creates the main form checked below.
        Dim app As Object = XScheduler.Pro.My.MyProject.Application
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        ' An empty command line is passed, so no arguments affect the start-up check.
        Dim args As New StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New List(Of String)))
        app.GetType().GetMethod("MyApplication_Startup", flags).Invoke(app, {app, args})
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)

        ' RegisterProductWithoutEmail is refused with a fault: nothing is activated, close is asked.
        Assert.That(Globals.IsAppCloseRequested, [Is].True)
        Assert.That(ApplicationSettings.TrialEnforce.IsActivated, [Is].False)
        ' MainForm is a protected member of WindowsFormsApplicationBase and is read by reflection
        ' to show the trial window became the main form.
        Assert.That(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", flags).GetValue(app),
                    [Is].SameAs(XScheduler.Pro.My.MyProject.Forms.frmTrial))

        ' Losing the network on an unactivated copy warns and asks to close.
        Globals.IsAppCloseRequested = False
        ' Dialogs answers the warning with OK and records its text, so the handler runs to its end
        ' unattended.
        Using d As New Dialogs()
            app.GetType().GetMethod("MyApplication_NetworkAvailabilityChanged", flags).Invoke(app, {app, New Devices.NetworkAvailableEventArgs(False)})
            Assert.That(d.Messages, [Is].EqualTo({"You Must Be Connected To The Internet In Order To Trial This Application"}))
        End Using
        ' Both must hold: the handler marks the network offline and also requests close.
        Assert.That(ApplicationSettings.TrialEnforce.IsNetworkOffline AndAlso Globals.IsAppCloseRequested, [Is].True)
    End Sub

    <Test>
    Public Sub ActivateProductIsRefusedByTheServiceAndNeedsTheNetwork()
        ' A new TrialEnforcement keeps the shared one in ApplicationSettings untouched.
        Dim trial As New TrialEnforcement
        Assert.That(trial.ActivateProduct(Guid.NewGuid()), [Is].EqualTo("Inavlid Activation Key."))
        Assert.That(trial.IsActivated, [Is].False)
        ' After the refusal, the IsActivated registry value reads as the string Error.
        Assert.That(trial.ReadRegistryValue("IsActivated"), [Is].EqualTo("Error"))

        ' Setting IsNetworkOffline by hand makes ActivateProduct return the connection message
        ' rather than the server's answer.
        trial.IsNetworkOffline = True
        Assert.That(trial.ActivateProduct(Guid.NewGuid()), [Is].EqualTo("You Must Be Connected To The Internet To Activate Your Product."))
        Assert.That(trial.IsActivated, [Is].False)
    End Sub

    <Test>
    Public Sub WithoutInstallDataTheTrialIsExpiredAndMarkedSo()
        Dim trial As New TrialEnforcement
        ' SetUp removed CoreSystem.dat and ExpTrial.dat, so with no install data IsExpired returns
        ' true.
        Assert.That(trial.IsExpired(), [Is].True)
        ' Today's date came from the NIST stand-in (the fallback, Date.Now, has a time of day).
        Assert.That(trial.TodaysDate, [Is].EqualTo(Date.Today))
        ' Expiry writes ExpTrial.dat, and a second instance's CheckPreviousInstall(True) then
        ' reports a previous install.
        Assert.That(File.Exists(Path.Combine(Docs, "ExpTrial.dat")), [Is].True)
        Assert.That(New TrialEnforcement().CheckPreviousInstall(True), [Is].True)
    End Sub

    <Test>
    Public Sub TimeServiceReadsTheDaytimeStandIn()
        ' The first call asks for UTC, the second for local time; each must lie within five
        ' seconds of the clock.
        Assert.That(New TimeService().GetNISTDate(False), [Is].EqualTo(Date.UtcNow).Within(TimeSpan.FromSeconds(5)))
        Assert.That(New TimeService().GetNISTDate(True), [Is].EqualTo(Date.Now).Within(TimeSpan.FromSeconds(5)))
    End Sub

    <Test>
    Public Sub InstallDataGivesTheDaysLeftOnTheTrialWindowsBar()
        Directory.CreateDirectory(HideDir)
        ' Three fields joined by '*': a date three days back, a date seven days ahead and a GUID,
        ' stored as base64 of the UTF-8 bytes; today plus seven minus today gives the 7 shown in
        ' "7 Days Remaining".
        Dim data As String = String.Format("{0}*{1}*{2}", Date.Today.AddDays(-3).ToShortDateString(), Date.Today.AddDays(7).ToShortDateString(), Guid.NewGuid())
        File.WriteAllText(Path.Combine(HideDir, "CoreSystem.dat"), Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(data)))
        ' InitTrial loads this data into the shared TrialEnforcement before the window is shown.
        ApplicationSettings.TrialEnforce.InitTrial()
        ' With an address set, the window opens on the activation tab with Close enabled and no
        ' prompt.
        Settings.EmailAddress = "me@example.com"

        Using d As New Dialogs()
            Dim f As New frmTrial
            f.Show()
            Assert.That(f.pgDaysLeft.GetDisplayText(), [Is].EqualTo("7 Days Remaining"))
            Assert.That(f.XtraTabControl1.SelectedTabPage, [Is].SameAs(f.xtbActivation))
            Assert.That(f.cmdClose.Enabled, [Is].True)
            Assert.That(d.Messages, [Is].Empty)
        End Using
    End Sub

    <Test>
    Public Sub FirstLaunchShowsTheExpiredBarAndStartTrialNeedsAnEmail()
        Using d As New Dialogs()
            Dim f As New frmTrial
            f.Show()
            Assert.That(d.Messages, [Is].EqualTo({"To get started please enter your email address and click start trial."}))
            Assert.That(f.pgDaysLeft.GetDisplayText(), [Is].EqualTo("Trial Has Expired"))
            Assert.That(f.pgDaysLeft.ForeColor, [Is].EqualTo(Drawing.Color.Red))
            ' Until a trial has started, neither Close nor the activation page can be used.
            Assert.That(f.cmdClose.Enabled OrElse f.xtbActivation.PageEnabled, [Is].False)

            ' The email box is still empty here, so the click is refused and Close stays disabled.
            f.cmdGetStarted.PerformClick()
            Assert.That(d.Messages.Last(), [Is].EqualTo("Please Enter A Valid Email To Get Started."))
            Assert.That(f.cmdClose.Enabled, [Is].False)

            f.txtEmailAddress.Text = "me@example.com"
            f.cmdGetStarted.PerformClick()
            ' A valid address starts the trial, is kept in the settings, and unlocks Close and the
            ' activation page.
            Assert.That(d.Messages.Last(), [Is].EqualTo("Your Trial Has Started Thank You. Click Close To Start XScheduler Pro"))
            Assert.That(Settings.EmailAddress, [Is].EqualTo("me@example.com"))
            Assert.That(f.cmdClose.Enabled AndAlso f.xtbActivation.PageEnabled, [Is].True)
            Assert.That(f.XtraTabControl1.SelectedTabPage, [Is].SameAs(f.xtbActivation))
        End Using
    End Sub

    <Test>
    Public Sub ActivateRefusesEmptyAndMalformedKeysAndShowsTheServiceAnswer()
        Settings.EmailAddress = "me@example.com"
        Using d As New Dialogs()
            Dim f As New frmTrial
            f.Show()
            ' An empty key, then text that is not a GUID, are both refused before any request, so
            ' the loading panel never appears.
            f.cmdActivate.PerformClick()
            f.txtActivation.Text = "not-a-key"
            f.cmdActivate.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"Please Enter A Valid Activation Key And Try Again.",
                                                  "There was an error with your activation. Please contact us for more information."}))
            Assert.That(f.ppLoading.Visible, [Is].False)

            f.txtActivation.Text = Guid.NewGuid().ToString()
            f.cmdActivate.PerformClick()
            ' A well-formed GUID starts the request in the background: the panel shows at once,
            ' and WaitFor pumps messages until it hides and the server's refusal is boxed.
            Assert.That(f.ppLoading.Visible, [Is].True)
            Assert.That(Dialogs.WaitFor(Function() Not f.ppLoading.Visible), [Is].True)
            Assert.That(d.Messages.Last(), [Is].EqualTo("Inavlid Activation Key."))
            Assert.That(f.Visible, [Is].True)

            ' Close on the expired trial asks first: Cancel keeps the window, OK exits.
            d.Answer = DialogResult.Cancel
            ' On an expired trial Close asks first: Cancel keeps the window, OK then closes and
            ' disposes it.
            f.cmdClose.PerformClick()
            Assert.That(d.Messages.Last(), [Is].EqualTo("Are you sure you want to exit this application?"))
            Assert.That(f.Visible, [Is].True)
            d.Answer = DialogResult.OK
            f.cmdClose.PerformClick()
            Assert.That(f.IsDisposed, [Is].True)
            ' Closing this window exits the application, so its quit message is pumped away before
            ' the next box.
            EatQuitMessage()
        End Using
    End Sub

    <Test>
    Public Sub OptionsActivationShowsTheServiceAnswer()
        Using d As New Dialogs()
            Dim f As New frmOptions
            f.Show()
            f.txtActivationKey.Text = Guid.NewGuid().ToString()
            f.cmdActivate.PerformClick()
            ' As in the trial window, the answer arrives once the loading panel hides, and
            ' Activate is enabled again afterwards.
            Assert.That(Dialogs.WaitFor(Function() Not f.ppLoading.Visible), [Is].True)
            Assert.That(d.Messages, [Is].EqualTo({"Inavlid Activation Key."}))
            Assert.That(f.cmdActivate.Enabled, [Is].True)
        End Using
    End Sub

    <Test>
    Public Sub MonitorClosesTheMainWindowWhenCloseIsRequestedOrTheTrialExpired()
        Using d As New Dialogs()
            Dim f As frmMain = XScheduler.Pro.My.MyProject.Forms.frmMain
            f.Show()
            ' A 100 ms monitor interval lets its checks run well within WaitFor's fifteen seconds.
            f.tmMonitor.Interval = 100
            ' First case: a close request alone makes the monitor hide the main window.
            Globals.IsAppCloseRequested = True
            Assert.That(Dialogs.WaitFor(Function() Not f.Visible), [Is].True)

            Globals.IsAppCloseRequested = False
            d.Messages.Clear()
            ' The default instance is read again after the first window closed; with no request
            ' and no install data, the expiry path closes it and shows the expiry message.
            f = XScheduler.Pro.My.MyProject.Forms.frmMain
            f.Show()
            f.tmMonitor.Interval = 100
            Assert.That(Dialogs.WaitFor(Function() Not f.Visible), [Is].True)
            Assert.That(d.Messages, [Is].EqualTo({"Sorry To Notify You That Your Trial Has Expired."}))
            EatQuitMessage()
        End Using
        ' Appointments.xml in the startup folder's Data directory is deleted after the main window
        ' has run, so later tests start without it.
        File.Delete(Path.Combine(Application.StartupPath, "Data", "Appointments.xml"))
    End Sub

End Class
