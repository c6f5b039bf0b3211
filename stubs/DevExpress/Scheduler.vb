' Stand-in for DevExpress XtraScheduler: the storage (appointments and resources read from bound
' lists through the mappings, a Like filter, reminders 15 minutes before each start), the schedule
' control as a plain list of the visible range, the ribbon view selector and navigator, and the
' appointment edit form.

Imports System.Collections
Imports System.Linq
Imports System.Reflection
Imports System.Text.RegularExpressions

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
        ''' <summary>The data source item this appointment was read from; Nothing while not stored.</summary>
        Friend Property Source As Object

        ''' <summary>True when the appointment falls in the days from first up to (not including) after.</summary>
        Friend Function Overlaps(first As Date, after As Date) As Boolean
            Return Start < after AndAlso ([End] > first OrElse Start >= first)
        End Function
    End Class

    Friend Module ViewNames
        Function Caption(view As SchedulerViewType) As String
            Return If(view = SchedulerViewType.WorkWeek, "Work Week", view.ToString())
        End Function
    End Module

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

    ''' <summary>Reads and writes a data source item's property by its mapped name; a name the item lacks is skipped.</summary>
    Friend Module Mapped
        Function GetValue(item As Object, name As String) As Object
            Dim p As PropertyInfo = If(String.IsNullOrEmpty(name), Nothing, item.GetType().GetProperty(name))
            Return If(p Is Nothing OrElse Not p.CanRead, Nothing, p.GetValue(item, Nothing))
        End Function

        Sub SetValue(item As Object, name As String, value As Object)
            Dim p As PropertyInfo = If(String.IsNullOrEmpty(name), Nothing, item.GetType().GetProperty(name))
            If p Is Nothing OrElse Not p.CanWrite OrElse value Is Nothing Then Return
            p.SetValue(item, Convert.ChangeType(value, p.PropertyType), Nothing)
        End Sub

        Function Items(dataSource As Object) As IEnumerable(Of Object)
            Dim list As IList = TryCast(dataSource, IList)
            Return If(list Is Nothing, New List(Of Object), list.Cast(Of Object)().ToList())
        End Function
    End Module

    Public Class AppointmentStorage
        ''' <summary>Raised when the data source's list, an appointment or the filter changes.</summary>
        Friend Event Changed As EventHandler
        Public ReadOnly Property Mappings As New AppointmentMappingInfo
        Private _dataSource As Object
        Private _filter As String = ""
        Private _filterField As PropertyInfo
        Private _filterPattern As Regex

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If TypeOf _dataSource Is IBindingList Then RemoveHandler CType(_dataSource, IBindingList).ListChanged, AddressOf OnListChanged
                _dataSource = value
                If TypeOf _dataSource Is IBindingList Then AddHandler CType(_dataSource, IBindingList).ListChanged, AddressOf OnListChanged
                OnListChanged(Me, Nothing)
            End Set
        End Property

        ''' <summary>"" shows all; otherwise "Field Like 'pattern'" over an appointment field, % any text, _ one character, '' a quote.</summary>
        Public Property Filter As String
            Get
                Return _filter
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then
                    _filterField = Nothing
                Else
                    Dim m As Match = Regex.Match(value, "^\s*\[?(\w+)\]?\s+Like\s+'((?:[^']|'')*)'\s*$", RegexOptions.IgnoreCase)
                    ' Any other criteria syntax throws here, while DevExpress accepts its full
                    ' filter-criteria language (comparisons, And, Or and so on).
                    If Not m.Success Then Throw New ArgumentException("Filter not understood: " & value)
                    _filterField = GetType(Appointment).GetProperty(m.Groups(1).Value, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
                    If _filterField Is Nothing Then Throw New ArgumentException("No appointment field " & m.Groups(1).Value)
                    Dim pattern As String = Regex.Escape(m.Groups(2).Value.Replace("''", "'")).Replace("%", ".*").Replace("_", ".")
                    _filterPattern = New Regex("^" & pattern & "$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                End If
                _filter = If(value, "")
                OnListChanged(Me, Nothing)
            End Set
        End Property

        ''' <summary>Every appointment read from DataSource through the mappings, filter ignored.</summary>
        Public ReadOnly Property Items As IList(Of Appointment)
            Get
                Dim result As New List(Of Appointment)
                ' Only the Start, End, Subject, Location, Description, AllDay and ResourceId
                ' mappings are read; Label, Status, RecurrenceInfo, ReminderInfo and Type are
                ' ignored. So a recurring appointment is not expanded into its occurrences, as it
                ' is in DevExpress.
                For Each item As Object In Mapped.Items(_dataSource)
                    ' Each read builds new Appointment objects, so two reads give different
                    ' instances for the same data source item, unlike DevExpress, whose storage
                    ' keeps one Appointment per stored item.
                    Dim apt As New Appointment With {.Source = item}
                    Dim v As Object = Mapped.GetValue(item, Mappings.Start)
                    If v IsNot Nothing Then apt.Start = CDate(v)
                    v = Mapped.GetValue(item, Mappings.End)
                    If v IsNot Nothing Then apt.End = CDate(v)
                    apt.Subject = CStr(Mapped.GetValue(item, Mappings.Subject))
                    apt.Location = CStr(Mapped.GetValue(item, Mappings.Location))
                    apt.Description = CStr(Mapped.GetValue(item, Mappings.Description))
                    apt.AllDay = CBool(If(Mapped.GetValue(item, Mappings.AllDay), False))
                    apt.ResourceId = Mapped.GetValue(item, Mappings.ResourceId)
                    result.Add(apt)
                Next
                Return result
            End Get
        End Property

        Friend Function Matches(apt As Appointment) As Boolean
            If _filterField Is Nothing Then Return True
            Return _filterPattern.IsMatch(If(CStr(_filterField.GetValue(apt, Nothing)), ""))
        End Function

        ''' <summary>Adds the appointment to DataSource (IBindingList.AddNew and the mapped properties).</summary>
        Public Sub Add(apt As Appointment)
            apt.Source = CType(_dataSource, IBindingList).AddNew()
            Update(apt)
        End Sub

        ''' <summary>Writes the appointment's fields back into its data source item.</summary>
        Friend Sub Update(apt As Appointment)
            Dim item As Object = apt.Source
            Mapped.SetValue(item, Mappings.Start, apt.Start)
            Mapped.SetValue(item, Mappings.End, apt.End)
            Mapped.SetValue(item, Mappings.Subject, apt.Subject)
            Mapped.SetValue(item, Mappings.Location, apt.Location)
            Mapped.SetValue(item, Mappings.Description, apt.Description)
            Mapped.SetValue(item, Mappings.AllDay, apt.AllDay)
            Mapped.SetValue(item, Mappings.ResourceId, apt.ResourceId)
            ' The items raise nothing when their properties change.
            OnListChanged(Me, Nothing)
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ResourceStorage
        Public ReadOnly Property Mappings As New ResourceMappingInfo
        Public Property DataSource As Object

        ''' <summary>The mapped caption of the resource with this id, or Nothing.</summary>
        Friend Function Caption(id As Object) As String
            If id Is Nothing Then Return Nothing
            For Each item As Object In Mapped.Items(DataSource)
                If Object.Equals(Mapped.GetValue(item, Mappings.Id), id) Then Return CStr(Mapped.GetValue(item, Mappings.Caption))
            Next
            Return Nothing
        End Function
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

    ''' <summary>
    ''' Holds the appointments and resources. Each appointment has a reminder 15 minutes before its
    ''' start; a timer raises ReminderAlert with those that fell due (and whose appointment has not
    ''' ended), once each.
    ''' </summary>
    Partial Public Class SchedulerStorage
        Inherits Component
        Implements ISupportInitialize
        Public Event ReminderAlert As ReminderEventHandler
        Public ReadOnly Property Appointments As New AppointmentStorage
        Public ReadOnly Property Resources As New ResourceStorage
        ''' <summary>
        ''' Every appointment gets a reminder here whether or not ReminderInfo asks for one, unlike
        ''' DevExpress, which alerts only for appointments that have a reminder set.
        ''' </summary>
        Private Shared ReadOnly ReminderTime As TimeSpan = TimeSpan.FromMinutes(15)
        Private ReadOnly _alerted As New HashSet(Of Tuple(Of Object, Date))
        Private WithEvents ReminderTimer As New Timer With {.Interval = 10000, .Enabled = True}

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Raises ReminderAlert for the reminders due now that have not been raised yet; the timer calls it.</summary>
        Public Sub CheckReminders()
            Dim e As New ReminderEventArgs
            For Each apt As Appointment In Appointments.Items
                Dim key As Tuple(Of Object, Date) = Tuple.Create(apt.Source, apt.Start)
                If Date.Now >= apt.Start - ReminderTime AndAlso Date.Now < If(apt.End > apt.Start, apt.End, apt.Start) AndAlso _alerted.Add(key) Then
                    e.AlertNotifications.Add(New ReminderAlertNotification With {.Reminder = New Reminder With {.Subject = apt.Subject, .Appointment = apt}})
                End If
            Next
            If e.AlertNotifications.Count > 0 Then RaiseEvent ReminderAlert(Me, e)
        End Sub

        Private Sub ReminderTimer_Tick(sender As Object, e As EventArgs) Handles ReminderTimer.Tick
            CheckReminders()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then ReminderTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class TimeRuler
    End Class

    Public Class DayView
        Friend Event Changed As EventHandler
        Private _timeScale As TimeSpan = TimeSpan.FromMinutes(30)
        Public ReadOnly Property TimeRulers As New List(Of TimeRuler)

        Public Property TimeScale As TimeSpan
            Get
                Return _timeScale
            End Get
            Set(value As TimeSpan)
                _timeScale = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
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

    ''' <summary>
    ''' The schedule as a plain list: a heading line naming the view, its range and the day view's
    ''' time scale, then the appointments of the visible range that pass the storage's filter.
    ''' Double-clicking a line edits that appointment; double-clicking elsewhere makes a new one.
    ''' </summary>
    Public Class SchedulerControl
        Inherits Control
        Implements ISupportInitialize
        Public Event EditAppointmentFormShowing As AppointmentFormEventHandler
        Public Property MenuManager As Object
        Public ReadOnly Property Views As New SchedulerViewRepository
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel
        Public ReadOnly Property ActivePrintStyle As SchedulerPrintStyle = New Printing.DailyPrintStyle
        Private _start As Date = Date.Today
        Private _viewType As SchedulerViewType
        Private _storage As SchedulerStorage
        Private _shown As New List(Of Appointment)
        Private ReadOnly _heading As New Label With {.Dock = DockStyle.Top, .Height = 26, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ControlDark, .ForeColor = Color.White}
        Private ReadOnly _list As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False, .BorderStyle = BorderStyle.None}

        Public Sub New()
            _heading.Font = New Font(_heading.Font, FontStyle.Bold)
            Controls.Add(_list)
            Controls.Add(_heading)
            AddHandler _list.DoubleClick, Sub(s, e) EditAppointment(SelectedAppointment)
            AddHandler Views.DayView.Changed, Sub(s, e) RefreshView()
            RefreshView()
        End Sub

        Public Property Start As Date
            Get
                Return _start
            End Get
            Set(value As Date)
                _start = value
                RefreshView()
            End Set
        End Property

        Public Property ActiveViewType As SchedulerViewType
            Get
                Return _viewType
            End Get
            Set(value As SchedulerViewType)
                _viewType = value
                RefreshView()
            End Set
        End Property

        Public Property Storage As SchedulerStorage
            Get
                Return _storage
            End Get
            Set(value As SchedulerStorage)
                If _storage IsNot Nothing Then RemoveHandler _storage.Appointments.Changed, AddressOf OnStorageChanged
                _storage = value
                If _storage IsNot Nothing Then AddHandler _storage.Appointments.Changed, AddressOf OnStorageChanged
                RefreshView()
            End Set
        End Property

        ''' <summary>The appointments listed now: the visible range, filter applied, by start.</summary>
        Public ReadOnly Property VisibleAppointments As IList(Of Appointment)
            Get
                Return _shown.AsReadOnly()
            End Get
        End Property

        ''' <summary>The appointment on the selected line, or Nothing.</summary>
        Public ReadOnly Property SelectedAppointment As Appointment
            Get
                Return If(_list.SelectedIndex >= 0 AndAlso _list.SelectedIndex < _shown.Count, _shown(_list.SelectedIndex), Nothing)
            End Get
        End Property

        ''' <summary>What a double-click does: raises EditAppointmentFormShowing for the appointment, or for a new one when Nothing.</summary>
        Public Sub EditAppointment(apt As Appointment)
            If apt Is Nothing Then
                Dim range As Tuple(Of Date, Date) = VisibleRange()
                Dim begin As Date = If(Date.Today >= range.Item1 AndAlso Date.Today < range.Item2, Date.Today.AddHours(Date.Now.Hour + 1), range.Item1.AddHours(9))
                apt = New Appointment With {.Start = begin, .End = begin.AddMinutes(30)}
            End If
            Dim e As New AppointmentFormEventArgs(apt) With {.Parent = FindForm()}
            RaiseEvent EditAppointmentFormShowing(Me, e)
            If Not e.Handled Then
                Using form As New UI.AppointmentFormRibbonStyle(Me, apt, False)
                    form.ShowDialog(e.Parent)
                End Using
            End If
        End Sub

        ''' <summary>First day and the day after the last of the active view.</summary>
        Friend Function VisibleRange() As Tuple(Of Date, Date)
            Dim d As Date = _start.Date
            ' Weeks always start on Monday here, while DevExpress takes the first day of the week
            ' from its options, by default from the culture. For a Sunday, DayOfWeek is 0, so (0 +
            ' 6) Mod 7 = 6 days back gives the Monday before it.
            Dim monday As Date = d.AddDays(-((CInt(d.DayOfWeek) + 6) Mod 7))
            Select Case _viewType
                Case SchedulerViewType.Day
                    Return Tuple.Create(d, d.AddDays(1))
                Case SchedulerViewType.WorkWeek
                    Return Tuple.Create(monday, monday.AddDays(5))
                Case SchedulerViewType.Week
                    Return Tuple.Create(monday, monday.AddDays(7))
                Case SchedulerViewType.Month
                    Dim first As New Date(d.Year, d.Month, 1)
                    Return Tuple.Create(first, first.AddMonths(1))
                Case Else ' Timeline and Gantt: two weeks from the start day.
                    Return Tuple.Create(d, d.AddDays(14))
            End Select
        End Function

        Private Sub OnStorageChanged(sender As Object, e As EventArgs)
            RefreshView()
        End Sub

        Private Sub RefreshView()
            Dim range As Tuple(Of Date, Date) = VisibleRange()
            Dim viewName As String = ViewNames.Caption(_viewType)
            Dim days As String = range.Item1.ToString("ddd d MMM yyyy")
            If range.Item2 > range.Item1.AddDays(1) Then days &= " - " & range.Item2.AddDays(-1).ToString("ddd d MMM yyyy")
            _heading.Text = String.Format("  {0} view  |  {1}  |  Day view time scale: {2} min", viewName, days, Views.DayView.TimeScale.TotalMinutes)

            _shown = New List(Of Appointment)
            If _storage IsNot Nothing Then
                _shown = _storage.Appointments.Items.Where(Function(a) a.Overlaps(range.Item1, range.Item2) AndAlso _storage.Appointments.Matches(a)).OrderBy(Function(a) a.Start).ToList()
            End If
            _list.BeginUpdate()
            _list.Items.Clear()
            For Each a As Appointment In _shown
                Dim line As String = String.Format("{0:ddd d MMM  HH:mm} - {1:HH:mm}   {2}", a.Start, a.End, a.Subject)
                If Not String.IsNullOrEmpty(a.Location) Then line &= "  @ " & a.Location
                Dim resource As String = _storage.Resources.Caption(a.ResourceId)
                If Not String.IsNullOrEmpty(resource) Then line &= "  [" & resource & "]"
                If Not String.IsNullOrEmpty(a.Description) Then line &= "  - " & a.Description.Replace(vbCrLf, " ").Replace(vbLf, " ")
                _list.Items.Add(line)
            Next
            If _shown.Count = 0 Then _list.Items.Add("(No appointments in this range. Double-click to add one.)")
            _list.EndUpdate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.UI
    ''' <summary>A plain edit form: subject, location, start, end and description; OK writes back to the storage.</summary>
    Public Class AppointmentFormRibbonStyle
        Inherits XtraEditors.XtraForm
        Private ReadOnly _control As SchedulerControl
        Private ReadOnly _apt As Appointment
        Private _readOnly As Boolean
        Private ReadOnly _subject As New TextBox With {.Name = "txtSubject"}
        Private ReadOnly _location As New TextBox With {.Name = "txtLocation"}
        Private ReadOnly _start As New TextBox With {.Name = "txtStart"}
        Private ReadOnly _end As New TextBox With {.Name = "txtEnd"}
        Private ReadOnly _description As New TextBox With {.Name = "txtDescription", .Multiline = True, .ScrollBars = ScrollBars.Vertical}
        Private ReadOnly _ok As New Button With {.Name = "btnOK", .Text = "OK"}
        Private ReadOnly _cancel As New Button With {.Name = "btnCancel", .Text = "Cancel", .DialogResult = DialogResult.Cancel}
        Private Const TimeFormat As String = "yyyy-MM-dd HH:mm"

        Public Sub New(control As SchedulerControl, apt As Appointment, openRecurrenceForm As Boolean)
            _control = control
            _apt = apt
            Text = If(String.IsNullOrEmpty(apt.Subject), "Appointment", apt.Subject & " - Appointment")
            ClientSize = New Size(440, 330)
            StartPosition = FormStartPosition.CenterParent
            Dim fields As New Panel With {.Dock = DockStyle.Fill}
            Dim y As Integer = 12
            For Each pair As Tuple(Of String, TextBox) In {Tuple.Create("Subject:", _subject), Tuple.Create("Location:", _location), Tuple.Create("Start:", _start), Tuple.Create("End:", _end), Tuple.Create("Description:", _description)}
                fields.Controls.Add(New Label With {.Text = pair.Item1, .Location = New Point(10, y + 3), .AutoSize = True})
                pair.Item2.SetBounds(95, y, 330, If(pair.Item2.Multiline, 100, 20))
                fields.Controls.Add(pair.Item2)
                y += 30
            Next
            _ok.SetBounds(270, 240, 75, 25)
            _cancel.SetBounds(350, 240, 75, 25)
            fields.Controls.AddRange({_ok, _cancel})
            AcceptButton = _ok
            CancelButton = _cancel
            AddHandler _ok.Click, AddressOf OK_Click

            _subject.Text = apt.Subject
            _location.Text = apt.Location
            _start.Text = apt.Start.ToString(TimeFormat)
            _end.Text = apt.End.ToString(TimeFormat)
            _description.Text = apt.Description

            Dim ribbon As New XtraBars.Ribbon.RibbonControl With {.Name = "RibbonControl"}
            Dim save As New XtraBars.BarButtonItem With {.Caption = "Save And Close", .Name = "bbSaveAndClose"}
            AddHandler save.ItemClick, Sub(s, e) _ok.PerformClick()
            Dim group As New XtraBars.Ribbon.RibbonPageGroup
            group.ItemLinks.Add(save)
            Dim page As New XtraBars.Ribbon.RibbonPage With {.Text = "Appointment"}
            page.Groups.Add(group)
            ribbon.Pages.Add(page)
            ribbon.EndInit()
            Controls.Add(fields)
            Controls.Add(ribbon)
        End Sub

        ''' <summary>True shows the appointment without letting it be changed.</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                For Each box As TextBox In {_subject, _location, _start, _end, _description}
                    box.ReadOnly = value
                Next
                _ok.Enabled = Not value
            End Set
        End Property

        Private Sub OK_Click(sender As Object, e As EventArgs)
            If _readOnly Then Return
            Dim begin, finish As Date
            If Not Date.TryParse(_start.Text, begin) OrElse Not Date.TryParse(_end.Text, finish) OrElse finish < begin Then
                MessageBox.Show("Please enter a start and an end (" & TimeFormat & ") with the end not before the start.", Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            _apt.Subject = _subject.Text
            _apt.Location = _location.Text
            _apt.Start = begin
            _apt.End = finish
            _apt.Description = _description.Text
            If _control.Storage IsNot Nothing Then
                If _apt.Source Is Nothing Then _control.Storage.Appointments.Add(_apt) Else _control.Storage.Appointments.Update(_apt)
            End If
            DialogResult = DialogResult.OK
        End Sub
    End Class

    ''' <summary>Shows the view type it selects as its caption when the designer gives none.</summary>
    Public Class ViewSelectorItem
        Inherits XtraBars.BarButtonItem
        Public Property SchedulerViewType As SchedulerViewType

        Public Overrides Property Caption As String
            Get
                If MyBase.Caption <> "" Then Return MyBase.Caption
                Return ViewNames.Caption(SchedulerViewType)
            End Get
            Set(value As String)
                MyBase.Caption = value
            End Set
        End Property
    End Class

    Public Class ViewNavigatorBackwardItem
        Inherits XtraBars.BarButtonItem

        Public Sub New()
            Caption = "Backward"
        End Sub
    End Class

    Public Class ViewNavigatorForwardItem
        Inherits XtraBars.BarButtonItem

        Public Sub New()
            Caption = "Forward"
        End Sub
    End Class

    Public Class ViewNavigatorTodayItem
        Inherits XtraBars.BarButtonItem

        Public Sub New()
            Caption = "Today"
        End Sub
    End Class

    Public Class ViewNavigatorZoomInItem
        Inherits XtraBars.BarButtonItem

        Public Sub New()
            Caption = "Zoom In"
        End Sub
    End Class

    Public Class ViewNavigatorZoomOutItem
        Inherits XtraBars.BarButtonItem

        Public Sub New()
            Caption = "Zoom Out"
        End Sub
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

    ''' <summary>At EndInit joins the ribbon's navigator items to the scheduler control: backward, forward, today, zoom.</summary>
    Public Class RibbonViewNavigator
        Inherits Component
        Implements ISupportInitialize
        Public Property RibbonControl As XtraBars.Ribbon.RibbonControl
        Public Property SchedulerControl As SchedulerControl
        Public Property TargetRibbonPageName As String
        Private Shared ReadOnly Scales As Integer() = {5, 6, 10, 15, 20, 30, 60}

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If RibbonControl Is Nothing Then Return
            For Each item As XtraBars.BarItem In RibbonControl.Items
                Join(item)
            Next
        End Sub

        Protected Overridable Sub Join(item As XtraBars.BarItem)
            If TypeOf item Is ViewNavigatorBackwardItem Then AddHandler item.ItemClick, Sub(s, e) Move(-1)
            If TypeOf item Is ViewNavigatorForwardItem Then AddHandler item.ItemClick, Sub(s, e) Move(1)
            If TypeOf item Is ViewNavigatorTodayItem Then AddHandler item.ItemClick, Sub(s, e) SchedulerControl.Start = Date.Today
            If TypeOf item Is ViewNavigatorZoomInItem Then AddHandler item.ItemClick, Sub(s, e) Zoom(Scales.LastOrDefault(Function(m) m < Minutes()))
            If TypeOf item Is ViewNavigatorZoomOutItem Then AddHandler item.ItemClick, Sub(s, e) Zoom(Scales.FirstOrDefault(Function(m) m > Minutes()))
        End Sub

        Private Sub Move(direction As Integer)
            Select Case SchedulerControl.ActiveViewType
                Case SchedulerViewType.Day
                    SchedulerControl.Start = SchedulerControl.Start.AddDays(direction)
                Case SchedulerViewType.Month
                    SchedulerControl.Start = SchedulerControl.Start.AddMonths(direction)
                Case Else
                    SchedulerControl.Start = SchedulerControl.Start.AddDays(7 * direction)
            End Select
        End Sub

        Private Function Minutes() As Double
            Return SchedulerControl.Views.DayView.TimeScale.TotalMinutes
        End Function

        ''' <summary>0 means there is no finer (or coarser) scale: the scale stays.</summary>
        Private Sub Zoom(minutes As Integer)
            If minutes > 0 Then SchedulerControl.Views.DayView.TimeScale = TimeSpan.FromMinutes(minutes)
        End Sub
    End Class

    ''' <summary>At EndInit joins the ribbon's view selector items to the scheduler control's ActiveViewType.</summary>
    Public Class RibbonViewSelector
        Inherits RibbonViewNavigator

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Protected Overrides Sub Join(item As XtraBars.BarItem)
            Dim selector As ViewSelectorItem = TryCast(item, ViewSelectorItem)
            If selector IsNot Nothing Then AddHandler item.ItemClick, Sub(s, e) SchedulerControl.ActiveViewType = selector.SchedulerViewType
        End Sub
    End Class
End Namespace
