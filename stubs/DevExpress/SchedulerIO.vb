' Stand-in for DevExpress printing (PDF export through PDFsharp), iCalendar/vCalendar import and
' the Outlook exchange. SKELETON: signatures only, behaviour to follow.

Namespace DevExpress.XtraScheduler
    Partial Public Class SchedulerStorage
        Public Sub ImportFromICalendar(fileName As String)
        End Sub

        Public Sub ImportFromVCalendar(fileName As String)
        End Sub

        Public Sub ExportToOutlook()
        End Sub

        Public Sub ImportFromOutlook()
        End Sub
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
    End Class

    Public Class PrintableComponentLink
        Public Property Component As Object

        Public Sub New(ps As PrintingSystem)
        End Sub

        Public Sub CreateDocument()
        End Sub

        Public Sub ExportToPdf(path As String)
        End Sub
    End Class
End Namespace

