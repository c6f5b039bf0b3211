' Stand-in for DevExpress XtraScheduler: storage, control, mappings, reminders, view selector and
' navigator, and the appointment edit form. SKELETON: signatures only, behaviour to follow.

Namespace DevExpress.XtraScheduler
    Public Enum SchedulerViewType
        Day
        WorkWeek
        Week
        Month
        Timeline
        Gantt
    End Enum

    Public Class Appointment
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Subject As String
        Public Property Location As String
        Public Property Description As String
        Public Property AllDay As Boolean
        Public Property ResourceId As Object
    End Class

    Public Class AppointmentMappingInfo
        Public Property Start As String
        Public Property [End] As String
        Public Property Subject As String
        Public Property AllDay As String
        Public Property Description As String
        Public Property Label As String
        Public Property Location As String
        Public Property RecurrenceInfo As String
        Public Property ReminderInfo As String
        Public Property ResourceId As String
        Public Property Status As String
        Public Property Type As String
    End Class

    Public Class ResourceMappingInfo
        Public Property Id As String
        Public Property Color As String
        Public Property Caption As String
    End Class

    Public Class AppointmentStorage
        Public ReadOnly Property Mappings As New AppointmentMappingInfo
        Public Property DataSource As Object
        Public Property Filter As String = ""

        ''' <summary>Every appointment read from DataSource through the mappings, filter ignored.</summary>
        Public ReadOnly Property Items As IList(Of Appointment)
            Get
                Return New List(Of Appointment)
            End Get
        End Property

        ''' <summary>Adds the appointment to DataSource (IBindingList.AddNew and the mapped properties).</summary>
        Public Sub Add(apt As Appointment)
        End Sub
    End Class

    Public Class ResourceStorage
        Public ReadOnly Property Mappings As New ResourceMappingInfo
        Public Property DataSource As Object
    End Class

    Public Class Reminder
        Public Property Subject As String
        Public Property Appointment As Appointment
    End Class

    Public Class ReminderAlertNotification
        Public Property Reminder As Reminder
    End Class

    Public Class ReminderEventArgs
        Inherits EventArgs
        Public ReadOnly Property AlertNotifications As New List(Of ReminderAlertNotification)
    End Class

    Public Delegate Sub ReminderEventHandler(sender As Object, e As ReminderEventArgs)

    Partial Public Class SchedulerStorage
        Inherits Component
        Implements ISupportInitialize
        Public Event ReminderAlert As ReminderEventHandler
        Public ReadOnly Property Appointments As New AppointmentStorage
        Public ReadOnly Property Resources As New ResourceStorage

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TimeRuler
    End Class

    Public Class DayView
        Public Property TimeScale As TimeSpan = TimeSpan.FromMinutes(30)
        Public ReadOnly Property TimeRulers As New List(Of TimeRuler)
    End Class

    Public Class WorkWeekView
        Inherits DayView
    End Class

    Public Class SchedulerViewRepository
        Public ReadOnly Property DayView As New DayView
        Public ReadOnly Property WorkWeekView As New WorkWeekView
    End Class

    Public Class SchedulerPrintStyle
    End Class

    Public Class AppointmentFormEventArgs
        Inherits EventArgs
        Public ReadOnly Property Appointment As Appointment
        Public Property OpenRecurrenceForm As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property DialogResult As DialogResult
        Public Property Parent As IWin32Window
        Public Property Handled As Boolean

        Public Sub New(appointment As Appointment)
            Me.Appointment = appointment
        End Sub
    End Class

    Public Delegate Sub AppointmentFormEventHandler(sender As Object, e As AppointmentFormEventArgs)

    Public Class SchedulerControl
        Inherits Control
        Implements ISupportInitialize
        Public Event EditAppointmentFormShowing As AppointmentFormEventHandler
        Public Property MenuManager As Object
        Public Property Start As Date
        Public Property Storage As SchedulerStorage
        Public Property ActiveViewType As SchedulerViewType
        Public ReadOnly Property Views As New SchedulerViewRepository
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public ReadOnly Property ActivePrintStyle As SchedulerPrintStyle = New Printing.DailyPrintStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.UI
    Public Class AppointmentFormRibbonStyle
        Inherits XtraEditors.XtraForm
        Public Property [ReadOnly] As Boolean

        Public Sub New(control As SchedulerControl, apt As Appointment, openRecurrenceForm As Boolean)
            Dim ribbon As New XtraBars.Ribbon.RibbonControl With {.Name = "RibbonControl"}
            Controls.Add(ribbon)
        End Sub
    End Class

    Public Class ViewSelectorItem
        Inherits XtraBars.BarButtonItem
        Public Property SchedulerViewType As SchedulerViewType
    End Class

    Public Class ViewNavigatorBackwardItem
        Inherits XtraBars.BarButtonItem
    End Class

    Public Class ViewNavigatorForwardItem
        Inherits XtraBars.BarButtonItem
    End Class

    Public Class ViewNavigatorTodayItem
        Inherits XtraBars.BarButtonItem
    End Class

    Public Class ViewNavigatorZoomInItem
        Inherits XtraBars.BarButtonItem
    End Class

    Public Class ViewNavigatorZoomOutItem
        Inherits XtraBars.BarButtonItem
    End Class

    Public Class ViewSelectorRibbonPageGroup
        Inherits XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class ViewNavigatorRibbonPage
        Inherits XtraBars.Ribbon.RibbonPage
    End Class

    Public Class ViewNavigatorRibbonPageGroup
        Inherits XtraBars.Ribbon.RibbonPageGroup
    End Class

    Public Class RibbonViewNavigator
        Inherits Component
        Implements ISupportInitialize
        Public Property RibbonControl As XtraBars.Ribbon.RibbonControl
        Public Property SchedulerControl As SchedulerControl
        Public Property TargetRibbonPageName As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RibbonViewSelector
        Inherits RibbonViewNavigator

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace
