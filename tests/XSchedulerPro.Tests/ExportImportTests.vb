Imports System.Reflection
Imports XScheduler.Pro.Data

''' <summary>
''' Export to PDF (frmExport), iCalendar/vCalendar import and the Outlook exchange, through
''' frmMain's ribbon handlers. Appointments added here are taken out again, and the data store path
''' and the Outlook calendar file are restored, in TearDown.
''' </summary>
<TestFixture>
Public Class ExportImportTests
    ''' <summary>
    ''' The shared main form; the tests drive it through its ribbon items, so SetUp and TearDown
    ''' must undo whatever each test adds to it.
    ''' </summary>
    Private main As XScheduler.Pro.frmMain
    ''' <summary>
    ''' Snapshot of the appointments present before the test, so TearDown removes only the ones the
    ''' test added.
    ''' </summary>
    Private before As List(Of Appointment)
    ''' <summary>
    ''' Bytes of the Outlook calendar file as found in SetUp, or Nothing when there was none;
    ''' TearDown restores or deletes the file from this.
    ''' </summary>
    Private outlookFile As Byte()
    Private store As String
    Private temp As String

    <SetUp>
    Public Sub SetUp()
        main = XScheduler.Pro.My.MyProject.Forms.frmMain
        ' The form is shown only when it is not yet visible, and the test waits until Visible
        ' turns True before reading its collection.
        If Not main.Visible Then
            Using d As New Dialogs
                main.Show()
                Dialogs.WaitFor(Function() main.Visible)
            End Using
        End If
        before = main.AppointmentCollection.Cast(Of Appointment)().ToList()
        If File.Exists(DevExpress.XtraScheduler.Outlook.OutlookCalendar.FileName) Then outlookFile = File.ReadAllBytes(DevExpress.XtraScheduler.Outlook.OutlookCalendar.FileName)
        ' A new GUID-named folder per test keeps the files written here apart, and TearDown
        ' deletes it with everything in it.
        temp = Path.Combine(Path.GetTempPath(), "xsp-io-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(temp)
        ' Save All writes here rather than beside the test host.
        store = XScheduler.Pro.ApplicationSettings.AppointmentDataStore
        XScheduler.Pro.ApplicationSettings.AppointmentDataStore = Path.Combine(temp, "Appointments.xml")
    End Sub

    <TearDown>
    Public Sub TearDown()
        ' ToList copies the extra items first, since removing from the collection while it is
        ' enumerated would fail; IndexOf gives each item's current position for RemoveAt.
        For Each a As Appointment In main.AppointmentCollection.Cast(Of Appointment)().Except(before).ToList()
            main.AppointmentCollection.RemoveAt(main.AppointmentCollection.IndexOf(a))
        Next
        ' The Outlook file is put back as it was: deleted when none existed before, otherwise
        ' rewritten with the saved bytes.
        If outlookFile Is Nothing Then File.Delete(DevExpress.XtraScheduler.Outlook.OutlookCalendar.FileName) Else File.WriteAllBytes(DevExpress.XtraScheduler.Outlook.OutlookCalendar.FileName, outlookFile)
        outlookFile = Nothing
        XScheduler.Pro.ApplicationSettings.AppointmentDataStore = store
        Directory.Delete(temp, True)
    End Sub

    Private Function AddAppointment(subject As String, start As Date, Optional location As String = Nothing) As Appointment
        ' AddNew puts the item into the main form's collection at once; End is always one hour
        ' after Start.
        Dim a As Appointment = CType(main.AppointmentCollection.AddNew(), Appointment)
        a.Subject = subject
        a.Start = start
        a.End = start.AddHours(1)
        a.Location = location
        Return a
    End Function

    ''' <summary>Types the path into the program's open-file dialog and presses its Open button, or
    ''' presses Cancel when fileName is Nothing.</summary>
    Private Shared Function FileDialogAnswering(dialog As FileDialog, fileName As String) As Timer
        ' The click that opens the open-file dialog does not return until the modal dialog closes,
        ' but this UI-thread timer keeps ticking inside the dialog's message loop and polls every
        ' 100 ms.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' Reads a non-public instance field of FileDialog by name; until
                               ' the dialog is on screen the box or its form is missing or hidden,
                               ' and the tick simply waits for the next one.
                               Dim box = CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Control)
                               If box Is Nothing OrElse box.FindForm() Is Nothing OrElse Not box.FindForm().Visible Then Return
                               ' Stopped before answering so the dialog is handled once; when
                               ' fileName is Nothing the Cancel button is pressed instead of Open.
                               t.Stop()
                               box.Text = fileName
                               CType(GetType(FileDialog).GetField(If(fileName Is Nothing, "cancelButton", "openSaveButton"), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button).PerformClick()
                           End Sub
        t.Start()
        Return t
    End Function

    Private Sub Import(item As DevExpress.XtraBars.BarItem, fileName As String, d As Dialogs)
        ' The Using disposes the timer as soon as the click, and with it the dialog, returns.
        Using t As Timer = FileDialogAnswering(main.OpenFileDialog1, fileName)
            item.PerformClick()
        End Using
        ' Only the last message shown is checked: the invalid-location text after a cancel, the
        ' completion text after a file is chosen.
        Assert.That(d.Messages.Last(), Does.Contain(If(fileName Is Nothing, "location you have selected is invalid", "Import Is Now Completed")))
    End Sub

    Private Shared Function PdfText(fileName As String) As String
        ' Runs the pdftotext tool with "-" so the text goes to standard output, which is read to
        ' the end before WaitForExit so a full pipe cannot stall the child process.
        Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & fileName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    <Test>
    Public Sub ExportRefusesAnOldStartAndNoLocationThenPrintsTheWeekToPdf()
        ' Steps back to this week's Monday: (DayOfWeek + 6) Mod 7 gives 0 on Monday, 2 on
        ' Wednesday and 6 on Sunday, the number of days to subtract.
        Dim monday As Date = Date.Today.AddDays(-((CInt(Date.Today.DayOfWeek) + 6) Mod 7))
        ' The first two appointments fall between Monday and Sunday of this week; the third, on
        ' next Tuesday, must stay out of the export.
        AddAppointment("Quarterly review", monday.AddHours(9), "Room 4")
        AddAppointment("Dentist visit", monday.AddDays(4).AddHours(14))
        AddAppointment("Next week party", monday.AddDays(8).AddHours(18))
        Dim pdf As String = Path.Combine(temp, "week.pdf")
        Dim export As XScheduler.Pro.frmExport = XScheduler.Pro.My.MyProject.Forms.frmExport

        Using d As New Dialogs
            export.Show()
            ' A start 326 days back must be refused before anything else is checked.
            export.dtStartDate.EditValue = Date.Today.AddDays(-326)
            export.dtEndDate.EditValue = monday.AddDays(6)
            export.btSaveLocation.EditValue = pdf
            export.cmdExport.PerformClick()
            Assert.That(d.Messages.Last(), Does.Contain("correct your start date"))

            ' A start 325 days back is still taken; the location is checked next.
            export.dtStartDate.EditValue = Date.Today.AddDays(-325)
            ' An empty save location must be refused, and no PDF may be written.
            export.btSaveLocation.EditValue = ""
            export.cmdExport.PerformClick()
            Assert.That(d.Messages.Last(), Does.Contain("enter a save location"))
            Assert.That(File.Exists(pdf), [Is].False)

            ' With a valid start and location the export runs and reports success.
            export.dtStartDate.EditValue = monday
            export.btSaveLocation.EditValue = pdf
            export.cmdExport.PerformClick()
            Assert.That(d.Messages.Last(), [Is].EqualTo("Appointments Have Been Exported."))
            export.Close()
        End Using

        Dim text As String = PdfText(pdf)
        Assert.That(text, Does.Contain("Quarterly review").And.Contain("Room 4").And.Contain("Dentist visit"))
        ' The PDF must show the range's last day, the Sunday, in the current culture's long date
        ' pattern.
        Assert.That(text, Does.Contain(monday.AddDays(6).ToString("D")))
        Assert.That(text, Does.Not.Contain("Next week party"))
    End Sub

    <Test>
    Public Sub ICalendarAndVCalendarFilesAreImportedAndSaveAllKeepsThem()
        Dim ics As String = Path.Combine(temp, "team.ics")
        ' The iCalendar text has escaped comma, semicolon and newline, a folded line (the leading
        ' space joins " tes" to "no", giving "notes"), a nested alarm and an all-day event given
        ' with VALUE=DATE.
        File.WriteAllText(ics, String.Join(vbCrLf, {
            "BEGIN:VCALENDAR", "VERSION:2.0", "PRODID:-//Test//EN",
            "BEGIN:VEVENT", "UID:1", "DTSTART:20270310T080000Z", "DTEND:20270310T093000Z",
            "SUMMARY:Design review\, phase 2", "LOCATION:Room 7",
            "DESCRIPTION:Bring the plans\nand the budget \; no", " tes",
            "BEGIN:VALARM", "ACTION:DISPLAY", "DESCRIPTION:Reminder", "TRIGGER:-PT15M", "END:VALARM", "END:VEVENT",
            "BEGIN:VEVENT", "UID:2", "DTSTART;VALUE=DATE:20270312", "DTEND;VALUE=DATE:20270313",
            "SUMMARY:Company holiday", "END:VEVENT", "END:VCALENDAR", ""}))
        Dim vcs As String = Path.Combine(temp, "one.vcs")
        ' The vCalendar event's times carry no Z and its SUMMARY has a CHARSET parameter; the
        ' times are checked below as local times.
        File.WriteAllText(vcs, String.Join(vbCrLf, {
            "BEGIN:VCALENDAR", "VERSION:1.0", "BEGIN:VEVENT",
            "DTSTART:20270315T133000", "DTEND:20270315T140000", "SUMMARY;CHARSET=UTF-8:Call the bank",
            "END:VEVENT", "END:VCALENDAR", ""}))

        Using d As New Dialogs
            Import(main.bbImportICalender, ics, d)
            Import(main.bbImportVCalander, vcs, d)
            ' A cancelled dialog imports nothing, not the file chosen the last time.
            Dim count As Integer = main.AppointmentCollection.Count
            Import(main.bbImportICalender, Nothing, d)
            Assert.That(main.AppointmentCollection.Count, [Is].EqualTo(count))
            ' Save All writes to the temporary store path set in SetUp, and that file is read back
            ' at the end.
            main.bbSaveAll.PerformClick()
            Assert.That(d.Messages.Last(), Does.Contain("have been saved"))
        End Using

        Dim design As Appointment = main.AppointmentCollection.Cast(Of Appointment)().Single(Function(a) a.Subject = "Design review, phase 2")
        ' A DTSTART ending in Z is UTC, so 08:00 UTC is compared in local time; 08:00 to 09:30
        ' gives 90 minutes.
        Assert.That(design.Start, [Is].EqualTo(New Date(2027, 3, 10, 8, 0, 0, DateTimeKind.Utc).ToLocalTime()))
        Assert.That(design.End - design.Start, [Is].EqualTo(TimeSpan.FromMinutes(90)))
        Assert.That(design.Location, [Is].EqualTo("Room 7"))
        ' The escaped \n becomes CRLF, \; a plain semicolon, and the folded line joins without its
        ' leading space.
        Assert.That(design.Body, [Is].EqualTo("Bring the plans" & vbCrLf & "and the budget ; notes"))
        Dim holiday As Appointment = main.AppointmentCollection.Cast(Of Appointment)().Single(Function(a) a.Subject = "Company holiday")
        ' The date-only values give midnight start and end, 12 March to 13 March.
        Assert.That({holiday.Start, holiday.End}, [Is].EqualTo({New Date(2027, 3, 12), New Date(2027, 3, 13)}))
        Dim bank As Appointment = main.AppointmentCollection.Cast(Of Appointment)().Single(Function(a) a.Subject = "Call the bank")
        Assert.That(bank.Start, [Is].EqualTo(New Date(2027, 3, 15, 13, 30, 0)))

        Dim saved As New AppointmentList
        ' Loading the saved store into a new list shows that the imported subjects reached the
        ' file.
        saved.Load(File.ReadAllText(XScheduler.Pro.ApplicationSettings.AppointmentDataStore))
        Assert.That(saved.Cast(Of Appointment)().Select(Function(a) a.Subject), Has.Member("Design review, phase 2").And.Member("Company holiday").And.Member("Call the bank"))
    End Sub

    <Test>
    Public Sub ExportToOutlookIsReadBackByImportFromOutlook()
        Dim start As New Date(2027, 5, 20, 10, 15, 0)
        ' The semicolon and comma in the subject and the backslash in the location check that
        ' these characters survive the Outlook round trip.
        AddAppointment("Supplier call; pricing, terms", start, "Office \ 2")
        main.bbExportOutlook.PerformClick()
        Assert.That(File.Exists(DevExpress.XtraScheduler.Outlook.OutlookCalendar.FileName), [Is].True)

        ' The appointment just added is the last item, so after removing it the import is the only
        ' way it can come back.
        main.AppointmentCollection.RemoveAt(main.AppointmentCollection.Count - 1)
        main.bbImportOutlook.PerformClick()

        Dim back As Appointment = main.AppointmentCollection.Cast(Of Appointment)().Single(Function(a) a.Subject = "Supplier call; pricing, terms")
        Assert.That({back.Start, back.End}, [Is].EqualTo({start, start.AddHours(1)}))
        Assert.That(back.Location, [Is].EqualTo("Office \ 2"))
    End Sub

End Class
