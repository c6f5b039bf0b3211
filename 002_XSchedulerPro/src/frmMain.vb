' Main scheduler window. On load it sets the skin and options, binds resources and appointments to
' the scheduler storage, sets up spell checking and notifications, can lock itself behind a login,
' and then starts a monitor timer. Appointments live in a public list that is read from the data
' store at start-up and written back whole by SaveAll, which both the Save button and form closing
' call. Ribbon buttons open other forms or call the storage's own import and export methods, and
' StartExport renders the scheduler to PDF using the range set by SetPrintStyle. The tray icon and
' its password box show a hidden window again, and the timer closes an unactivated copy when a
' close is requested or the trial check reports expiry.
Imports System.IO
Imports System.Globalization
Imports System.Text
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.iCalendar.Components
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraScheduler.Printing
Imports System.Diagnostics
Imports DevExpress.XtraScheduler.Outlook
Imports XScheduler.Pro.Data


''' <summary>
''' Holds both public data lists, so other forms reach the live schedule through this form.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' initResources replaces this instance with a new collection before binding it, so code must
    ''' read this field again after load rather than keep the first instance.
    ''' </summary>
    Public ResourceCollection As New XScheduler.Pro.Data.ResourceCollection
    ''' <summary>
    ''' InitAppointments replaces this instance too; SaveAll serialises whichever list is assigned
    ''' here, so the field must stay the object bound to the storage.
    ''' </summary>
    Public AppointmentCollection As New XScheduler.Pro.Data.AppointmentList


#Region "Normal Operations"

#Region "Form Load/Closing Operations"

    ''' <summary>
    ''' Saves before closing the other forms. A failed save is reported; a close by the user can then
    ''' be cancelled to keep the schedule open, a close by the program goes on.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            'Save All Items
            Call SaveAll()

            'Force A System Close
            Dim frmToClose As Form
            ' ToList takes a snapshot first, because each Close removes a form from
            ' Application.OpenForms and enumerating the live collection would fail once it
            ' changes.
            For Each frmToClose In Application.OpenForms.Cast(Of Form).ToList()
                ' Forms are matched by Name, so the main window is skipped and only the others are
                ' closed.
                If Not frmToClose.Name = "frmMain" Then
                    frmToClose.Close()
                End If

            Next

        Catch ex As Exception
            ' This branch runs only when SaveAll throws, and then the other forms are not closed.
            ' Only a user close may be cancelled; for any other close reason the message is shown
            ' and the close goes ahead.
            If e.CloseReason = CloseReason.UserClosing Then
                e.Cancel = ApplicationSettings.DisplayDialog("There was an error saving appointments. Click Cancel to keep the schedule open.", MessageBoxIcon.Warning, True) = DialogResult.Cancel
            Else
                ApplicationSettings.DisplayDialog("There was an error saving appointments.", MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try


            'Check If App Requested Shutdown
            If IsAppCloseRequested = True Then
                ApplicationSettings.DisplayDialog("There was an issue with you license information please contact us.", MessageBoxIcon.Warning)
                Me.Close()
                Application.Exit()
            End If

            'Set The Look And Feel Skin
            DevExpress.UserSkins.BonusSkins.Register()

            'Init The Application With Defaults
            ApplicationSettings.InitApplication()
            ApplicationOptions.InitAppOptions()

            'Load Application Properties
            Call initResources()
            Call InitAppointments()
            Call initSpellCheck()
            Call Notifications.InitNotifications()

            'Force Scheduler To Refresh On Load
            SchedulerControl1.Start = Date.Now

            ' The lock applies only when protection is on and a password is actually set. The form
            ' is disabled before the modal login so the schedule cannot be used behind it.
            If My.Settings.IsPasswordProtected = True AndAlso My.Settings.SchedulePassword <> String.Empty Then
                Me.Enabled = False
                frmLogin.ShowDialog()
            End If

            ' The timer starts only after every setup step has succeeded; a failure in the Try
            ' jumps to the Catch before this point.
            tmMonitor.Enabled = True
            tmMonitor.Start()

        Catch ex As Exception
            ' The window does not run with a list that failed to load.
            ApplicationSettings.DisplayDialog("There was an error loading your appointments. Please try again later.", MessageBoxIcon.Error)
            Me.Close()
        End Try


    End Sub


#End Region

#Region "Resources"

    ''' <summary>
    ''' The two dictionaries go into the shared storage, which the form's spell-checked editors can
    ''' then use.
    ''' </summary>
    Public Sub initSpellCheck()
        Dim SharedDictionaryPath As String = Application.StartupPath & "\Data\SpellCheck\"
        Dim Culture As CultureInfo = New CultureInfo("en-US")
        ' The storage is cleared first so that calling this again does not add a second copy of
        ' each dictionary.
        SharedDictionaryStorage1.Dictionaries.Clear()

        'System Dictionary
        Dim openOfficeDictionary As SpellCheckerOpenOfficeDictionary
        ' The system dictionary is a .dic word list paired with its .aff affix rules, both read
        ' from Data\SpellCheck under the start-up folder.
        openOfficeDictionary = New SpellCheckerOpenOfficeDictionary(SharedDictionaryPath & "en_US.dic", SharedDictionaryPath & "en_US.aff", Culture)
        Me.SharedDictionaryStorage1.Dictionaries.Add(openOfficeDictionary)

        'Custom User Dictionary
        Dim userDictionary As New SpellCheckerCustomDictionary("CustomEnglish.dic", Culture)
        Me.SharedDictionaryStorage1.Dictionaries.Add(userDictionary)
    End Sub

    ''' <summary>
    ''' Must run before InitAppointments in Load, so that resources are bound before any
    ''' appointments are loaded.
    ''' </summary>
    Public Sub initResources()

        Dim resourceMapping As ResourceMappingInfo = SchedulerStorage1.Resources.Mappings

        ' Mapping values are property names on the items of ResourceCollection: ResID gives the
        ' id, ResColor the colour and Name the caption.
        resourceMapping.Id = "ResID"
        resourceMapping.Color = "ResColor"
        resourceMapping.Caption = "Name"

        ResourceCollection = New XScheduler.Pro.Data.ResourceCollection
        SchedulerStorage1.Resources.DataSource = ResourceCollection
    End Sub

#End Region

#Region "Appointments"

#Region "Start Up Events"

    Private Sub InitAppointments()

        ' View type and time scale come from ApplicationOptions, so InitAppOptions must run first.
        ' ViewTimeScale is in minutes, so a value of 15 divides the day view into 15-minute rows.
        SchedulerControl1.ActiveViewType = ApplicationOptions.DefaultViewType
        SchedulerControl1.Views.DayView.TimeScale = TimeSpan.FromMinutes(ApplicationOptions.ViewTimeScale)

        Dim appointmentMapping As AppointmentMappingInfo = SchedulerStorage1.Appointments.Mappings

        ' Each value is a property name on the items of AppointmentList. The storage's
        ' Description, ResourceId and Type fields read from Body, Resource and EventType.
        appointmentMapping.Start = "Start"
        appointmentMapping.End = "End"
        appointmentMapping.Subject = "Subject"
        appointmentMapping.AllDay = "AllDay"
        appointmentMapping.Description = "Body"
        appointmentMapping.Label = "Label"
        appointmentMapping.Location = "Location"
        appointmentMapping.RecurrenceInfo = "RecurrenceInfo"
        appointmentMapping.ReminderInfo = "ReminderInfo"
        appointmentMapping.ResourceId = "Resource"
        appointmentMapping.Status = "Status"
        appointmentMapping.Type = "EventType"

        ' The list starts empty and is filled only when the store file exists, so a first run with
        ' no file starts with an empty schedule.
        AppointmentCollection = New XScheduler.Pro.Data.AppointmentList
        If My.Computer.FileSystem.FileExists(ApplicationSettings.AppointmentDataStore) Then
            AppointmentCollection.Load(SchedulerManager.ReadData(SchedulerTypes.Appointment))
        End If
        ' Binding comes last, so the storage reads the list once it is complete.
        SchedulerStorage1.Appointments.DataSource = AppointmentCollection

    End Sub

#End Region

#Region "Ribbon Buttons"

    Private Sub bbSaveAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbSaveAll.ItemClick

        Try

            ' The success message below appears only when SaveAll returns without throwing.
            Call SaveAll()

            ApplicationSettings.DisplayDialog("All appointments have been saved.", MessageBoxIcon.Information)

        Catch ex As Exception

            ApplicationSettings.DisplayDialog("There was an error saving appointments. Please try again later.", MessageBoxIcon.Warning)

        End Try
    End Sub

    Private Sub SaveAll()

        'Save All Resources & Appointments
        ' The whole appointment list is serialised and written back in one call, replacing what
        ' was stored.
        SchedulerManager.WriteData(AppointmentCollection.Save(), SchedulerTypes.Appointment)

    End Sub

#End Region
#End Region

#Region "Export Options"

    ''' <summary>
    ''' The function has no declared return type, so it returns Object. Success always returns True,
    ''' and any export error goes to the caller.
    ''' </summary>
    Public Function StartExport(ByVal begindate As Date, ByVal enddate As Date, ByVal fileloc As String)
        'Prepare The Print Out Style
        SetPrintStyle(begindate, enddate)

        Dim printingSystem As New PrintingSystem
        Dim printableComponentLink As New PrintableComponentLink(printingSystem)

        ' The link prints the scheduler control itself, so the document follows the print style
        ' and range that SetPrintStyle set just before.
        printableComponentLink.Component = SchedulerControl1
        printableComponentLink.CreateDocument()
        printableComponentLink.ExportToPdf(fileloc)
        printableComponentLink.Dispose()
        printingSystem.Dispose()

        ' Opens the written PDF with whatever program the system has for that file type. Without
        ' one (Mono with no xdg-open answers "Access denied") the PDF stays written and the export
        ' still completes.
        If File.Exists(fileloc) Then
            Dim newProcess As New Process
            newProcess.StartInfo.FileName = fileloc
            Try
                ' Start uses the file's association to open it. Any failure is ignored because the
                ' PDF has already been written.
                newProcess.Start()
            Catch ex As Exception

            End Try
            newProcess.Dispose()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Precondition: the active print style must be a daily style; otherwise TryCast returns
    ''' Nothing and the first assignment throws.
    ''' </summary>
    Public Sub SetPrintStyle(ByVal begindate As Date, ByVal enddate As Date)
        Dim ps As DailyPrintStyle = TryCast(SchedulerControl1.ActivePrintStyle, DailyPrintStyle)
        ps.AppointmentFont = New Font("Arial", 8, FontStyle.Regular)
        ps.HeadingsFont = New Font("Arial", 10, FontStyle.Regular)

        ps.CalendarHeaderVisible = False
        ' Begin and end dates set the printed range, and PrintAllAppointments keeps appointments
        ' in that range that would not fit the page layout.
        ps.StartRangeDate = begindate
        ps.EndRangeDate = enddate
        ps.PrintAllAppointments = True

    End Sub

#End Region

#Region "Outlook Options"

#End Region

#Region "Control Events"

    ''' <summary>
    ''' Replaces the built-in appointment editor with the ribbon-style form for both new and
    ''' existing appointments.
    ''' </summary>
    Private Sub SchedulerControl1_EditAppointmentFormShowing(ByVal sender As Object, ByVal e As AppointmentFormEventArgs) Handles SchedulerControl1.EditAppointmentFormShowing

        'Display The New Form In Ribbon Style
        Dim form As New AppointmentFormRibbonStyle(SchedulerControl1, e.Appointment, e.OpenRecurrenceForm)
        form.ReadOnly = e.ReadOnly
        form.LookAndFeel.ParentLookAndFeel = SchedulerControl1.LookAndFeel

        'Set The Form Icon
        Dim AppControl As DevExpress.XtraBars.Ribbon.RibbonControl = CType(form.Controls("RibbonControl"), DevExpress.XtraBars.Ribbon.RibbonControl)
        AppControl.ApplicationIcon = My.Resources.Clock

        'Display The Edit Form
        e.DialogResult = form.ShowDialog(e.Parent)
        e.Handled = True
        form.Dispose()

    End Sub

#End Region

#End Region

#Region "Dynamic Ribbon Buttons"

#Region "Main Menu Buttons"

#Region "Ribbon Buttons"

    Private Sub bbSettings_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbSettings.ItemClick
        Try
            frmOptions.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bbRefresh_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbRefresh.ItemClick
        Try
            ' An empty expression removes any filter on the appointment storage, so every
            ' appointment shows again.
            SchedulerStorage1.Appointments.Filter = ""
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SchedulerStorage1_ReminderAlert(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.ReminderEventArgs) Handles SchedulerStorage1.ReminderAlert
        ' Fires only when at least one alert is pending and SMS reminders are on. All alerts in
        ' one event are joined into a single message.
        If e.AlertNotifications.Count >= 1 AndAlso Notifications.IsSMSReminder Then
            ' Check if notifications should be sent.
            Dim sb As StringBuilder = New StringBuilder()

            ' Each alert adds two lines, so two due reminders make one four-line SMS. The start
            ' date is turned into text in the current culture's default format.
            For Each alert As DevExpress.XtraScheduler.ReminderAlertNotification In e.AlertNotifications
                'Setup Message
                sb.AppendLine("Subject: " & alert.Reminder.Subject)
                sb.AppendLine("Date: " & alert.Reminder.Appointment.Start)
            Next alert
            Notifications.SendSMS(Notifications.MobileNumber, sb.ToString())
        End If
    End Sub

    Private Sub bbSearch_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbSearch.ItemClick
        Try
            frmSearch.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bbExportPDF_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbExportPDF.ItemClick
        Try
            frmExport.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bbExportOutlook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbExportOutlook.ItemClick
        Try
            SchedulerStorage1.ExportToOutlook()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bbHideMe_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbHideMe.ItemClick
        Try
            ' The tray icon is made visible before hiding, so tsShowSchedule can still bring the
            ' window back.
            If NotifyIcon1.Visible = False Then NotifyIcon1.Visible = True
            Me.Hide()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bbImportOutlook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbImportOutlook.ItemClick
        Try
            SchedulerStorage1.ImportFromOutlook()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub bbImportVCalander_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbImportVCalander.ItemClick
        Try
            ApplicationSettings.DisplayDialog("When you click OK please select the VCalender formatted file location.", MessageBoxIcon.Information)
            OpenFileDialog1.Filter = "VCalender (*.VCS)|*.VCS"
            OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            ' A cancelled dialog gives no file, not the one chosen the last time.
            Dim FileName As String = If(OpenFileDialog1.ShowDialog() = DialogResult.OK, OpenFileDialog1.FileName, String.Empty)
            If Not FileName = String.Empty Then
                SchedulerStorage1.ImportFromVCalendar(FileName)
                ApplicationSettings.DisplayDialog("VCalender Import Is Now Completed. Be Sure to save your work.", MessageBoxIcon.Information)
            Else
                ApplicationSettings.DisplayDialog("The location you have selected is invalid.", MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ApplicationSettings.DisplayDialog("There was an error while importing vcalender file. Please try again later.", MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub bbImportICalender_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbImportICalender.ItemClick
        Try
            ApplicationSettings.DisplayDialog("When you click OK please select the ICalender formatted file location", MessageBoxIcon.Information)
            OpenFileDialog1.Filter = "ICalender (*.ICS)|*.ICS"
            OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            ' A cancelled dialog gives no file, not the one chosen the last time.
            Dim FileName As String = If(OpenFileDialog1.ShowDialog() = DialogResult.OK, OpenFileDialog1.FileName, String.Empty)
            If Not FileName = String.Empty Then
                SchedulerStorage1.ImportFromICalendar(FileName)
                ApplicationSettings.DisplayDialog("ICalender Import Is Now Completed. Be Sure to save your work.", MessageBoxIcon.Information)
            Else
                ApplicationSettings.DisplayDialog("The location you have selected is invalid.", MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ApplicationSettings.DisplayDialog("There was an error while importing ICalender file. Please try again later.", MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub tsShowSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsShowSchedule.Click
        ' The window opens straight away when protection is off or no password is set. Otherwise
        ' the user must type the password into tsPassword.
        If My.Settings.IsPasswordProtected = False Or My.Settings.SchedulePassword = String.Empty Then
            Me.Show()
        Else
            'Program Is Protected
            ApplicationSettings.DisplayDialog("Please Enter A Password In The Box And Hit Enter.", MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub tsPassword_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tsPassword.KeyUp

        Try

            ' Only the Enter key triggers a login attempt; other keys just type into the box.
            If e.KeyCode = Keys.Enter Then

                ' The window is shown only if Login returns True and AuthManager also reports a
                ' logged-in state.
                If AuthManager.Login(tsPassword.Text) AndAlso AuthManager.IsLoggedIn Then

                    Me.Show()

                    ' The box is cleared on both success and failure, so the typed password does
                    ' not stay in the tray menu.
                    tsPassword.Text = ""
                Else

                    tsPassword.Text = ""
                    ApplicationSettings.DisplayDialog("Please Enter A Valid Password And Try Again.", MessageBoxIcon.Error)

                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on each tick once Load has started the timer.
    ''' </summary>
    Private Sub tmMonitor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmMonitor.Tick
        Try
            'Check If The Trial Has Expired
            If Not ApplicationSettings.TrialEnforce.IsActivated Then

                'Check If App Requested Shutdown
                If IsAppCloseRequested = True Then
                    Me.Close()
                    Application.Exit()
                End If

                ' Expiry is checked again on every tick, so a trial that runs out while the
                ' program is open still closes it.
                If ApplicationSettings.TrialEnforce.IsExpired() Then
                    ApplicationSettings.DisplayDialog("Sorry To Notify You That Your Trial Has Expired.", MessageBoxIcon.Information)
                    Me.Close()
                    Application.Exit()
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
#End Region


#End Region

End Class
