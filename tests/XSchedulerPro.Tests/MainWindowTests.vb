Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports XScheduler.Pro
Imports XScheduler.Pro.Encryption

''' <summary>
''' The main window's jobs through frmMain (My.Forms.frmMain, started directly: the licence check
''' stays in force): load and save, the edit form, search, views, options, login and the tray.
''' </summary>
<TestFixture>
Public Class MainWindowTests

    ''' <summary>
    ''' Every setting a test may change; SetUp records them and TearDown writes them back and saves,
    ''' so the tests leave the user settings as they found them.
    ''' </summary>
    Private ReadOnly SettingNames As String() = {"DefaultViewType", "TimeScale", "IsSMSEnabled", "MobileNumber", "EmailAddress", "IsPasswordProtected", "SchedulePassword"}
    Private SavedSettings As New Dictionary(Of String, Object)

    Private Shared ReadOnly Property Settings As XScheduler.Pro.My.MySettings
        Get
            Return XScheduler.Pro.My.MySettings.Default
        End Get
    End Property

    ''' <summary>frmMain's data store, Application.StartupPath\Data\Appointments.xml (the test host's folder here).</summary>
    Private Shared ReadOnly Property DataStore As String
        Get
            Return Path.Combine(Application.StartupPath, "Data", "Appointments.xml")
        End Get
    End Property

    <SetUp>
    Public Sub SetUp()
        For Each name As String In SettingNames
            SavedSettings(name) = Settings.Item(name)
        Next
        ' Each test starts in Month view with a 15-minute scale, no SMS and no password, unless it
        ' changes these before OpenMain.
        Settings.DefaultViewType = "Month"
        Settings.TimeScale = 15
        Settings.IsSMSEnabled = False
        Settings.MobileNumber = ""
        Settings.IsPasswordProtected = False
        Settings.SchedulePassword = ""
        Globals.IsAppCloseRequested = False
        ' Creates the Data folder and removes any store, so each new frmMain loads with no
        ' appointments.
        Directory.CreateDirectory(Path.GetDirectoryName(DataStore))
        File.Delete(DataStore)
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' Closes the open forms, then clears the My.Forms default instances so the next access
        ' builds a new frmMain and a new frmLogin.
        Dialogs.CloseAllForms()
        XScheduler.Pro.My.MyProject.Forms.frmMain = Nothing
        XScheduler.Pro.My.MyProject.Forms.frmLogin = Nothing
        For Each name As String In SettingNames
            Settings.Item(name) = SavedSettings(name)
        Next
        Settings.Save()
        ' Notifications are set up again once the restored settings have been saved.
        Notifications.InitNotifications()
        File.Delete(DataStore)
    End Sub

    ''' <summary>Shows the main window (its Load runs) with the trial monitor stopped.</summary>
    Private Shared Function OpenMain() As frmMain
        Dim f As frmMain = XScheduler.Pro.My.MyProject.Forms.frmMain
        ' Show runs Load, which in these tests reads the data store and, when protection is on,
        ' shows the login form before returning.
        f.Show()
        f.tmMonitor.Stop()
        Return f
    End Function

    Private Shared Sub CloseMain()
        XScheduler.Pro.My.MyProject.Forms.frmMain.Close()
        ' Clearing the default instance makes the next OpenMain build a new form, so its Load
        ' reads the store again.
        XScheduler.Pro.My.MyProject.Forms.frmMain = Nothing
    End Sub

    ''' <summary>Once a form of type T is shown (e.g. as a dialog), runs the action on it.</summary>
    Private Shared Sub WhenShown(Of T As Form)(act As Action(Of T))
        ' The target form is usually shown modally by the call that follows, which blocks, but
        ' this UI-thread timer keeps polling every 50 ms inside that modal loop.
        Dim ticker As New Timer With {.Interval = 50}
        AddHandler ticker.Tick, Sub()
                                    Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                    If f Is Nothing Then Return
                                    ' Stopped and disposed before act runs, so an action that
                                    ' blocks or shows dialogs cannot be entered again by a later
                                    ' tick.
                                    ticker.Stop()
                                    ticker.Dispose()
                                    act(f)
                                End Sub
        ticker.Start()
    End Sub

    Private Shared Sub Fill(form As Form, name As String, text As String)
        ' Searches all nested controls and takes the first match by name; a name that is not found
        ' throws.
        form.Controls.Find(name, True)(0).Text = text
    End Sub

    Private Shared Function AddAppointment(f As frmMain, subject As String, start As Date, body As String) As Appointment
        ' Added through the scheduler's storage rather than AppointmentCollection; End is always
        ' one hour after Start and Location always Room 1.
        Dim apt As New Appointment With {.Subject = subject, .Start = start, .End = start.AddHours(1), .Description = body, .Location = "Room 1"}
        f.SchedulerStorage1.Appointments.Add(apt)
        Return apt
    End Function

    <Test>
    Public Sub SaveAllAndCloseWriteTheStoreAndTheNextLoadReadsItBack()
        Dim day As Date = Date.Today.AddHours(9)
        Using d As New Dialogs()
            Dim f As frmMain = OpenMain()
            AddAppointment(f, "Dentist", day, "Bring the form")
            AddAppointment(f, "Team lunch", day.AddHours(3), "At the corner")
            ' Save All must report success and write both subjects to the store.
            f.bbSaveAll.PerformClick()
            Assert.That(d.Messages, Has.Member("All appointments have been saved."))
            Assert.That(File.ReadAllText(DataStore), Does.Contain("Dentist").And.Contain("Team lunch"))

            ' This third appointment is saved only by closing the window, which the reload then
            ' shows.
            AddAppointment(f, "Gym", day.AddHours(8), "Leg day")
            CloseMain()
        End Using

        Dim back As frmMain = OpenMain()
        ' All three come back, and the Month view around today shows all three.
        Assert.That(back.AppointmentCollection.Count, [Is].EqualTo(3))
        Dim apts As IList(Of Appointment) = back.SchedulerStorage1.Appointments.Items
        Dim dentist As Appointment = apts.Single(Function(a) a.Subject = "Dentist")
        Assert.That(dentist.Start, [Is].EqualTo(day))
        Assert.That(dentist.End, [Is].EqualTo(day.AddHours(1)))
        Assert.That(dentist.Description, [Is].EqualTo("Bring the form"))
        Assert.That(dentist.Location, [Is].EqualTo("Room 1"))
        Assert.That(apts.Single(Function(a) a.Subject = "Gym").Start, [Is].EqualTo(day.AddHours(8)))
        Assert.That(back.SchedulerControl1.VisibleAppointments.Count, [Is].EqualTo(3))
    End Sub

    <Test>
    Public Sub AnUnreadableStoreClosesTheWindowAndAFailedSaveAtCloseCanKeepItOpen()
        ' Closes any frmMain left open, so the broken store is read by a new instance's Load.
        CloseMain()
        File.WriteAllText(DataStore, "<AppointmentList><broken")
        Using d As New Dialogs()
            Dim f As frmMain = OpenMain()
            ' Exactly this one message appears, and the window ends up not visible.
            Assert.That(d.Messages, [Is].EqualTo({"There was an error loading your appointments. Please try again later."}))
            Assert.That(f.Visible, [Is].False)
        End Using
        XScheduler.Pro.My.MyProject.Forms.frmMain = Nothing
        ' The broken file must be left as it was, not overwritten.
        Assert.That(File.ReadAllText(DataStore), [Is].EqualTo("<AppointmentList><broken"))

        File.Delete(DataStore)
        Dim main As frmMain = OpenMain()
        AddAppointment(main, "Dentist", Date.Today.AddHours(9), "")
        ' Pointing the store at a folder makes writing it fail when the window closes.
        ApplicationSettings.AppointmentDataStore = Path.GetDirectoryName(DataStore)
        ' Cancel is the answer given to the error message here, and it must keep the window open.
        Using d As New Dialogs(DialogResult.Cancel)
            main.Close()
            Assert.That(d.Messages, [Is].EqualTo({"There was an error saving appointments. Click Cancel to keep the schedule open."}))
            Assert.That(main.Visible, [Is].True)
        End Using
        ' With the store path back, closing saves normally and the appointment reaches the file.
        ApplicationSettings.AppointmentDataStore = DataStore
        CloseMain()
        Assert.That(File.ReadAllText(DataStore), Does.Contain("Dentist"))
    End Sub

    <Test>
    Public Sub AppointmentMadeAndEditedThroughTheEditFormLandsInAppointmentList()
        Dim f As frmMain = OpenMain()
        Dim start As Date = Date.Today.AddHours(10)
        ' Registered before EditAppointment because that call blocks while the edit form is open.
        WhenShown(Of AppointmentFormRibbonStyle)(Sub(form)
                                                     Fill(form, "txtSubject", "Plan sprint")
                                                     ' Times are typed as yyyy-MM-dd HH:mm, 45 minutes
                                                     ' apart.
                                                     Fill(form, "txtStart", start.ToString("yyyy-MM-dd HH:mm"))
                                                     Fill(form, "txtEnd", start.AddMinutes(45).ToString("yyyy-MM-dd HH:mm"))
                                                     Fill(form, "txtDescription", "Backlog first")
                                                     CType(form.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                                 End Sub)
        ' Passing Nothing opens the edit form for a new appointment.
        f.SchedulerControl1.EditAppointment(Nothing)

        Assert.That(f.AppointmentCollection.Count, [Is].EqualTo(1))
        ' The form's description shows up as Body of the Data.Appointment in
        ' AppointmentCollection.
        Dim saved As Data.Appointment = f.AppointmentCollection(0)
        Assert.That(saved.Subject, [Is].EqualTo("Plan sprint"))
        Assert.That(saved.Body, [Is].EqualTo("Backlog first"))
        Assert.That(saved.Start, [Is].EqualTo(start))
        Assert.That(saved.End, [Is].EqualTo(start.AddMinutes(45)))

        ' Editing the listed appointment changes the same item.
        WhenShown(Of AppointmentFormRibbonStyle)(Sub(form)
                                                     Fill(form, "txtSubject", "Plan sprint 12")
                                                     CType(form.Controls.Find("btnOK", True)(0), Button).PerformClick()
                                                 End Sub)
        ' Only the subject is changed, so the count stays 1 and the start stays the same.
        f.SchedulerControl1.EditAppointment(f.SchedulerControl1.VisibleAppointments.Single())
        Assert.That(f.AppointmentCollection.Count, [Is].EqualTo(1))
        Assert.That(f.AppointmentCollection(0).Subject, [Is].EqualTo("Plan sprint 12"))
        Assert.That(f.AppointmentCollection(0).Start, [Is].EqualTo(start))
    End Sub

    <Test>
    Public Sub SearchFiltersBySubjectOrDescriptionRefusesAnEmptyKeywordAndRefreshClears()
        Dim f As frmMain = OpenMain()
        AddAppointment(f, "Dentist", Date.Today.AddHours(9), "Bring the dentist's form")
        AddAppointment(f, "Team lunch", Date.Today.AddHours(12), "At the corner")
        f.bbSearch.PerformClick()
        Dim search As frmSearch = XScheduler.Pro.My.MyProject.Forms.frmSearch

        Using d As New Dialogs()
            ' An empty keyword is refused, and no filter is set.
            search.txtKeywords.Text = ""
            search.cmdSearch.PerformClick()
            Assert.That(d.Messages, Has.Member("Please Enter Keyword To Match The Appointment Subject"))
            Assert.That(f.SchedulerStorage1.Appointments.Filter, [Is].Empty)

            ' Index 1 searches the description: the keyword's apostrophe is doubled in the filter
            ' and wrapped in % for Like, and the uppercase keyword still matches "dentist's", so
            ' only Dentist stays visible.
            search.cboSearchFields.SelectedIndex = 1
            search.txtKeywords.Text = "DENTIST'S"
            search.cmdSearch.PerformClick()
            Assert.That(f.SchedulerStorage1.Appointments.Filter, [Is].EqualTo("Description Like '%DENTIST''S%'"))
            Assert.That(f.SchedulerControl1.VisibleAppointments.Select(Function(a) a.Subject), [Is].EqualTo({"Dentist"}))

            ' Index 0 searches the subject.
            search.cboSearchFields.SelectedIndex = 0
            search.txtKeywords.Text = "lunch"
            search.cmdSearch.PerformClick()
            Assert.That(f.SchedulerControl1.VisibleAppointments.Select(Function(a) a.Subject), [Is].EqualTo({"Team lunch"}))
        End Using

        ' Refresh clears the filter, and both appointments show again.
        f.bbRefresh.PerformClick()
        Assert.That(f.SchedulerStorage1.Appointments.Filter, [Is].Empty)
        Assert.That(f.SchedulerControl1.VisibleAppointments.Count, [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub ViewSelectorAndNavigatorChangeTheViewRangeAndTimeScale()
        Dim f As frmMain = OpenMain()
        ' 11 March 2026 is a Wednesday; the first appointment is at 09:00 on Monday the 9th, the
        ' second a week after Wednesday, on the 18th.
        Dim wednesday As New Date(2026, 3, 11)
        AddAppointment(f, "Monday", wednesday.AddDays(-2).AddHours(9), "")
        AddAppointment(f, "Next week", wednesday.AddDays(7).AddHours(9), "")
        Dim scheduler As SchedulerControl = f.SchedulerControl1
        ' Month comes from the DefaultViewType set in SetUp.
        Assert.That(scheduler.ActiveViewType, [Is].EqualTo(SchedulerViewType.Month))
        scheduler.Start = wednesday

        f.ViewSelectorItem2.PerformClick()
        Assert.That(scheduler.ActiveViewType, [Is].EqualTo(SchedulerViewType.WorkWeek))
        Assert.That(scheduler.VisibleAppointments.Select(Function(a) a.Subject), [Is].EqualTo({"Monday"}))
        ' In work-week view Forward moves Start by seven days, 11 to 18 March, where only the
        ' next-week appointment shows.
        f.ViewNavigatorForwardItem1.PerformClick()
        Assert.That(scheduler.Start, [Is].EqualTo(wednesday.AddDays(7)))
        Assert.That(scheduler.VisibleAppointments.Select(Function(a) a.Subject), [Is].EqualTo({"Next week"}))

        f.ViewSelectorItem1.PerformClick()
        ' In Day view Backward moves one day, 18 to 17 March, a day with no appointments.
        f.ViewNavigatorBackwardItem1.PerformClick()
        Assert.That(scheduler.ActiveViewType, [Is].EqualTo(SchedulerViewType.Day))
        Assert.That(scheduler.Start, [Is].EqualTo(wednesday.AddDays(6)))
        Assert.That(scheduler.VisibleAppointments, [Is].Empty)
        f.ViewNavigatorTodayItem1.PerformClick()
        Assert.That(scheduler.Start, [Is].EqualTo(Date.Today))

        ' The 15 minutes come from SetUp's TimeScale; zooming in gives 10, and zooming out twice
        ' from there goes 10 to 15 to 20.
        Assert.That(scheduler.Views.DayView.TimeScale, [Is].EqualTo(TimeSpan.FromMinutes(15)))
        f.ViewNavigatorZoomInItem1.PerformClick()
        Assert.That(scheduler.Views.DayView.TimeScale, [Is].EqualTo(TimeSpan.FromMinutes(10)))
        f.ViewNavigatorZoomOutItem1.PerformClick()
        f.ViewNavigatorZoomOutItem1.PerformClick()
        Assert.That(scheduler.Views.DayView.TimeScale, [Is].EqualTo(TimeSpan.FromMinutes(20)))
    End Sub

    <Test>
    Public Sub OptionsShowAndSaveTheSettingsAndRefuseProtectionWithoutAPassword()
        ' Set before OpenMain, so the form and the options window both start from Week and 25.
        Settings.DefaultViewType = "Week"
        Settings.TimeScale = 25
        Dim f As frmMain = OpenMain()
        Dim options As frmOptions = XScheduler.Pro.My.MyProject.Forms.frmOptions
        options.Show()
        Assert.That(options.cboViewType.Text, [Is].EqualTo("Week"))
        ' The spin editor holds a Decimal, hence 25D.
        Assert.That(options.spTimeScale.EditValue, [Is].EqualTo(25D))
        Assert.That(f.SchedulerControl1.ActiveViewType, [Is].EqualTo(SchedulerViewType.Week))

        Using d As New Dialogs()
            ' Protection without a password is refused and nothing is saved: the time scale edited
            ' to 30 stays 25 in the settings.
            options.ckPasswordProtection.Checked = True
            options.spTimeScale.EditValue = 30
            options.bbSave.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"Please Enter A Password And Save Again."}))
            Assert.That(Settings.IsPasswordProtected, [Is].False)
            Assert.That(Settings.TimeScale, [Is].EqualTo(25))

            options.txtPassword.Text = "s3cret pass"
            ' Index 0 of the view list is saved as Day, as checked below.
            options.cboViewType.SelectedIndex = 0
            options.ckEnableSMS.Checked = True
            options.txtMobileNumber.Text = "5550100"
            options.bbSave.PerformClick()
            Assert.That(d.Messages.Last(), [Is].EqualTo("All Settings Have Been Saved."))
        End Using

        ' A successful save hides the options window and applies the new time scale to the day
        ' view at once.
        Assert.That(options.Visible, [Is].False)
        Assert.That(Settings.TimeScale, [Is].EqualTo(30))
        Assert.That(f.SchedulerControl1.Views.DayView.TimeScale, [Is].EqualTo(TimeSpan.FromMinutes(30)))
        Assert.That(Settings.DefaultViewType, [Is].EqualTo("Day"))
        Assert.That(Settings.IsPasswordProtected, [Is].True)
        ' The password is stored encrypted rather than as plain text, and Decrypt with the key
        ' gives it back.
        Assert.That(Settings.SchedulePassword, [Is].Not.Empty.And.Not.Contains("s3cret"))
        Assert.That(AESEncryption.Decrypt(Settings.SchedulePassword, Globals.SecurityKey), [Is].EqualTo("s3cret pass"))
        Assert.That(Notifications.MobileNumber, [Is].EqualTo("5550100"))
    End Sub

    <Test>
    Public Sub DueRemindersSendOneSmsNamingEachAppointmentOnce()
        ' Builds a 10-digit number unique to this run: 555 followed by the last seven digits of
        ' the tick count, so ticks ending 4567890 give 5554567890 and messages from other runs in
        ' the same file are not counted.
        Dim number As String = "555" & (Date.Now.Ticks Mod 10000000).ToString("0000000")
        Settings.IsSMSEnabled = True
        Settings.MobileNumber = number
        Dim f As frmMain = OpenMain()
        ' The first two appointments start 10 and 14 minutes from now; the third, a day later,
        ' must not be named.
        Dim soon As Date = Date.Now.AddMinutes(10)
        AddAppointment(f, "Call Ann", soon, "")
        AddAppointment(f, "Standup", soon.AddMinutes(4), "")
        AddAppointment(f, "Tomorrow", soon.AddDays(1), "")

        ' Called twice, because a second check must not send the same reminders again.
        f.SchedulerStorage1.CheckReminders()
        f.SchedulerStorage1.CheckReminders()

        Dim text As String = If(File.Exists(ServersFixture.SmsFile), File.ReadAllText(ServersFixture.SmsFile), "")
        Dim sent As String() = text.Split({" to " & number & ": "}, StringSplitOptions.None).Skip(1).ToArray()
        Assert.That(sent.Length, [Is].EqualTo(1), "messages recorded by the SMS gateway stand-in for " & number)
        ' The one message starts with the first subject, names the second, carries the date as
        ' CStr formats it and leaves out the later appointment.
        Assert.That(sent(0), Does.StartWith("Subject: Call Ann").And.Contain("Date: " & CStr(soon)).And.Contain("Subject: Standup").And.Not.Contain("Tomorrow"))
    End Sub

    Private Shared Sub Protect(password As String)
        ' Encrypts with the key and default arguments only.
        Settings.SchedulePassword = AESEncryption.Encrypt(password, Globals.SecurityKey)
        Settings.IsPasswordProtected = True
    End Sub

    <Test>
    Public Sub LoginAtStartRefusesAWrongPasswordAndAcceptsTheRightOne()
        Protect("s3cret")
        Dim enabledDuringLogin As Boolean = True
        Dim clearedAndOpenAfterWrong As Boolean
        Using d As New Dialogs()
            ' Registered before OpenMain, since the login form appears while the main window loads
            ' and these actions run inside that wait.
            WhenShown(Of frmLogin)(Sub(login)
                                       enabledDuringLogin = XScheduler.Pro.My.MyProject.Forms.frmMain.Enabled
                                       login.txtPassword.Text = "wrong"
                                       login.cmdLogin.PerformClick()
                                       ' After a wrong password the login form must stay open with
                                       ' its box cleared.
                                       clearedAndOpenAfterWrong = login.Visible AndAlso login.txtPassword.Text = ""
                                       login.txtPassword.Text = "s3cret"
                                       login.cmdLogin.PerformClick()
                                   End Sub)
            Dim f As frmMain = OpenMain()
            Assert.That(enabledDuringLogin, [Is].False)
            Assert.That(clearedAndOpenAfterWrong, [Is].True)
            ' Only the wrong password produces a message.
            Assert.That(d.Messages, [Is].EqualTo({"Please Enter A Valid Password And Try Again."}))
            Assert.That(XScheduler.Pro.My.MyProject.Forms.frmLogin.Visible, [Is].False)
            Assert.That(f.Enabled, [Is].True)
        End Using
    End Sub

    <Test>
    Public Sub HiddenToTheTrayTheWindowComesBackOnlyWithThePassword()
        Dim f As frmMain = OpenMain()
        ' Protection is set after the window opens, so no login is asked for at start.
        Protect("s3cret")
        f.bbHideMe.PerformClick()
        Assert.That(f.Visible, [Is].False)
        Assert.That(f.NotifyIcon1.Visible, [Is].True)

        Using d As New Dialogs()
            f.tsShowSchedule.PerformClick()
            Assert.That(d.Messages, [Is].EqualTo({"Please Enter A Password In The Box And Hit Enter."}))
            f.tsPassword.Text = "wrong"
            PressEnter(f.tsPassword)
            Assert.That(d.Messages.Last(), [Is].EqualTo("Please Enter A Valid Password And Try Again."))
            ' Both parts must be false: the window stays hidden and the box has been cleared.
            Assert.That(f.Visible Or f.tsPassword.Text <> "", [Is].False)
        End Using

        f.tsPassword.Text = "s3cret"
        PressEnter(f.tsPassword)
        Assert.That(f.Visible, [Is].True)
    End Sub

    Private Shared Sub PressEnter(box As ToolStripTextBox)
        ' Calls the protected OnKeyUp of ToolStripControlHost by reflection with the Enter key, so
        ' the text box's KeyUp handlers run as they would for a real key press.
        GetType(ToolStripControlHost).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

End Class
