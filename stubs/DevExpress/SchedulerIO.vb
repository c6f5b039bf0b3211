' Stand-in for DevExpress printing (the daily print style, PrintableComponentLink and its PDF
' export, written through PDFsharp 6.2.4 with the DejaVu Sans font of fonts-dejavu-core), the
' iCalendar/vCalendar import and the Outlook exchange. Outlook is a host program that isn't here:
' its calendar stands as the iCalendar file "Outlook Calendar.ics" in the user's documents folder,
' which ExportToOutlook writes and ImportFromOutlook reads.

Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace DevExpress.XtraScheduler
    Partial Public Class SchedulerStorage
        Public Sub ImportFromICalendar(fileName As String)
            iCalendar.Components.CalendarReader.ReadInto(Me, fileName)
        End Sub

        Public Sub ImportFromVCalendar(fileName As String)
            ' A .vcs file goes through the same iCalendar reader in this stub, so only each
            ' VEVENT's start, end, summary, location and description are kept, while recurrence
            ' rules and alarms are dropped, unlike the DevExpress importers, which bring in
            ' recurrence and reminders.
            iCalendar.Components.CalendarReader.ReadInto(Me, fileName)
        End Sub

        Public Sub ExportToOutlook()
            Outlook.OutlookCalendar.Write(Appointments.Items)
        End Sub

        Public Sub ImportFromOutlook()
            iCalendar.Components.CalendarReader.ReadInto(Me, Outlook.OutlookCalendar.FileName)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.iCalendar.Components
    ''' <summary>Reads the VEVENTs of an iCalendar (.ics) or vCalendar (.vcs) file.</summary>
    Public Class CalendarReader
        Public Shared Sub ReadInto(storage As SchedulerStorage, fileName As String)
            For Each apt As Appointment In Read(fileName)
                storage.Appointments.Add(apt)
            Next
        End Sub

        Public Shared Function Read(fileName As String) As List(Of Appointment)
            ' Unfold: a line starting with a space or tab continues the one before.
            Dim lines As New List(Of String)
            For Each line As String In File.ReadAllLines(fileName)
                If lines.Count > 0 AndAlso (line.StartsWith(" ") OrElse line.StartsWith(vbTab)) Then
                    lines(lines.Count - 1) &= line.Substring(1)
                Else
                    lines.Add(line)
                End If
            Next

            Dim result As New List(Of Appointment)
            Dim apt As Appointment = Nothing
            Dim hasEnd As Boolean
            Dim inner As Integer ' depth of components inside the event (VALARM), whose lines are skipped
            For Each line As String In lines
                Dim colon As Integer = line.IndexOf(":"c)
                If colon < 0 Then Continue For
                Dim name As String = line.Substring(0, colon).ToUpperInvariant().Split(";"c)(0)
                Dim value As String = line.Substring(colon + 1)
                If name = "BEGIN" Then
                    If apt IsNot Nothing Then
                        inner += 1
                    ElseIf value.Trim().ToUpperInvariant() = "VEVENT" Then
                        apt = New Appointment : hasEnd = False
                    End If
                ElseIf name = "END" AndAlso apt IsNot Nothing Then
                    If inner > 0 Then
                        inner -= 1
                    Else
                        If Not hasEnd Then apt.End = If(apt.AllDay, apt.Start.AddDays(1), apt.Start)
                        result.Add(apt)
                        apt = Nothing
                    End If
                ElseIf apt IsNot Nothing AndAlso inner = 0 Then
                    Select Case name
                        Case "DTSTART"
                            apt.Start = ParseTime(value, apt.AllDay)
                        Case "DTEND"
                            apt.End = ParseTime(value, False) : hasEnd = True
                        Case "SUMMARY"
                            apt.Subject = Unescape(value)
                        Case "LOCATION"
                            apt.Location = Unescape(value)
                        Case "DESCRIPTION"
                            apt.Description = Unescape(value)
                    End Select
                End If
            Next
            Return result
        End Function

        ''' <summary>yyyyMMdd (date only, sets allDay), yyyyMMddTHHmmss local or ...Z in UTC.</summary>
        Private Shared Function ParseTime(value As String, ByRef allDay As Boolean) As Date
            value = value.Trim()
            If value.Length = 8 Then
                allDay = True
                Return Date.ParseExact(value, "yyyyMMdd", CultureInfo.InvariantCulture)
            End If
            If value.EndsWith("Z") Then
                Return Date.ParseExact(value.TrimEnd("Z"c), "yyyyMMdd\THHmmss", CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal)
            End If
            Return Date.ParseExact(value, "yyyyMMdd\THHmmss", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Unescape(value As String) As String
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            While i < value.Length
                If value(i) = "\"c AndAlso i + 1 < value.Length Then
                    i += 1
                    sb.Append(If(value(i) = "n"c OrElse value(i) = "N"c, vbCrLf, value(i).ToString()))
                Else
                    sb.Append(value(i))
                End If
                i += 1
            End While
            Return sb.ToString()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.Outlook
    ''' <summary>The Outlook calendar: an iCalendar file in the user's documents folder.</summary>
    Public Class OutlookCalendar
        Public Shared ReadOnly Property FileName As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Outlook Calendar.ics")
            End Get
        End Property

        Public Shared Sub Write(appointments As IEnumerable(Of Appointment))
            Dim sb As New StringBuilder
            sb.Append("BEGIN:VCALENDAR" & vbCrLf & "VERSION:2.0" & vbCrLf & "PRODID:-//XScheduler Pro//Outlook stand-in//EN" & vbCrLf)
            For Each apt As Appointment In appointments
                sb.Append("BEGIN:VEVENT" & vbCrLf)
                sb.Append("UID:" & Guid.NewGuid().ToString() & vbCrLf)
                sb.Append("DTSTAMP:" & Date.UtcNow.ToString("yyyyMMdd\THHmmss\Z", CultureInfo.InvariantCulture) & vbCrLf)
                If apt.AllDay Then
                    sb.Append("DTSTART;VALUE=DATE:" & apt.Start.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & vbCrLf)
                    sb.Append("DTEND;VALUE=DATE:" & apt.End.ToString("yyyyMMdd", CultureInfo.InvariantCulture) & vbCrLf)
                Else
                    sb.Append("DTSTART:" & apt.Start.ToUniversalTime().ToString("yyyyMMdd\THHmmss\Z", CultureInfo.InvariantCulture) & vbCrLf)
                    sb.Append("DTEND:" & apt.End.ToUniversalTime().ToString("yyyyMMdd\THHmmss\Z", CultureInfo.InvariantCulture) & vbCrLf)
                End If
                sb.Append("SUMMARY:" & Escape(apt.Subject) & vbCrLf)
                If Not String.IsNullOrEmpty(apt.Location) Then sb.Append("LOCATION:" & Escape(apt.Location) & vbCrLf)
                If Not String.IsNullOrEmpty(apt.Description) Then sb.Append("DESCRIPTION:" & Escape(apt.Description) & vbCrLf)
                sb.Append("END:VEVENT" & vbCrLf)
            Next
            sb.Append("END:VCALENDAR" & vbCrLf)
            File.WriteAllText(FileName, sb.ToString())
        End Sub

        Private Shared Function Escape(value As String) As String
            Return If(value, "").Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.Printing
    Public Class DailyPrintStyle
        Inherits SchedulerPrintStyle
        Public Property AppointmentFont As Font
        Public Property HeadingsFont As Font
        Public Property CalendarHeaderVisible As Boolean = True
        Public Property StartRangeDate As Date
        Public Property EndRangeDate As Date
        Public Property PrintAllAppointments As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraPrinting
    Public Class PrintingSystem
        Inherits System.ComponentModel.Component
    End Class

    ''' <summary>Prints a SchedulerControl through its DailyPrintStyle: a page for each day.</summary>
    Public Class PrintableComponentLink
        Inherits System.ComponentModel.Component
        Public Property Component As Object
        Private _document As PdfDocument

        ''' <summary>
        ''' The PrintingSystem argument is ignored in this stub and no reference to it is kept,
        ''' unlike DevExpress, where the link works through that printing system; CreateDocument
        ''' builds its own PDF document instead.
        ''' </summary>
        Public Sub New(ps As PrintingSystem)
        End Sub

        ''' <summary>
        ''' Each day in the range is drawn as a plain list of the appointments overlapping it,
        ''' unlike the DevExpress daily print style with its time grid, and CalendarHeaderVisible
        ''' and PrintAllAppointments are never read here.
        ''' </summary>
        Public Sub CreateDocument()
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New DejaVuFontResolver
            Dim control As XtraScheduler.SchedulerControl = CType(Component, XtraScheduler.SchedulerControl)
            Dim style As XtraScheduler.Printing.DailyPrintStyle = CType(control.ActivePrintStyle, XtraScheduler.Printing.DailyPrintStyle)
            Dim headFont As XFont = ToXFont(If(style.HeadingsFont, New Font("Arial", 10)))
            Dim aptFont As XFont = ToXFont(If(style.AppointmentFont, New Font("Arial", 8)))
            Dim items As IList(Of XtraScheduler.Appointment) = If(control.Storage Is Nothing, New List(Of XtraScheduler.Appointment), control.Storage.Appointments.Items)

            _document = New PdfDocument
            Dim day As Date = style.StartRangeDate.Date
            Do
                Dim page As PdfPage = _document.AddPage()
                Dim gfx As XGraphics = XGraphics.FromPdfPage(page)
                Dim y As Double = 40 + headFont.GetHeight()
                gfx.DrawString(day.ToString("D"), headFont, XBrushes.Black, 40, y)
                gfx.DrawLine(XPens.Black, 40, y + 4, page.Width.Point - 40, y + 4)
                y += 8
                Dim nextDay As Date = day.AddDays(1)
                For Each apt As XtraScheduler.Appointment In items.Where(Function(a) a.Overlaps(day, nextDay)).OrderBy(Function(a) a.Start)
                    If y + aptFont.GetHeight() > page.Height.Point - 40 Then
                        gfx.Dispose()
                        page = _document.AddPage()
                        gfx = XGraphics.FromPdfPage(page)
                        y = 40
                    End If
                    y += aptFont.GetHeight() * 1.3
                    Dim time As String = If(apt.AllDay, "All day", apt.Start.ToString("t") & " - " & apt.End.ToString("t"))
                    Dim place As String = If(String.IsNullOrEmpty(apt.Location), "", " (" & apt.Location & ")")
                    gfx.DrawString(time & "   " & apt.Subject & place, aptFont, XBrushes.Black, 40, y)
                Next
                gfx.Dispose()
                day = nextDay
            Loop While day <= style.EndRangeDate.Date
        End Sub

        Public Sub ExportToPdf(path As String)
            _document.Save(path)
        End Sub

        Private Shared Function ToXFont(font As Font) As XFont
            Return New XFont(font.Name, font.SizeInPoints, If(font.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular))
        End Function
    End Class

    ''' <summary>Every family requested is drawn with DejaVu Sans (Debian's fonts-dejavu-core).</summary>
    Friend Class DejaVuFontResolver
        Implements IFontResolver

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(If(bold, "DejaVuSans-Bold", "DejaVuSans"), False, italic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes("/usr/share/fonts/truetype/dejavu/" & faceName & ".ttf")
        End Function
    End Class
End Namespace
