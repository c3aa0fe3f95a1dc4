' Stand-in for the ComponentGo calendar/scheduler control (ComponentGo.Calendars): holds resources, appointments and view settings; turns the user's mouse presses into DateTimeClick and AppointmentClick from its planner layout and draws, plainly, each resource's name on its row and each appointment as an outlined box with its text; its other events are raised through the On... methods.
Imports System.Collections.ObjectModel

Namespace ComponentGo.Calendars

    Public Enum CalendarView
        Daily = 0
        Weekly = 1
        Monthly = 2
        WorkingWeek = 3
        Scheduler = 4
    End Enum

    Public Enum AppTerminator
        None = 0
        Diagonal = 1
    End Enum

    Public Enum AppointmentBoxStyle
        Normal = 0
    End Enum

    Public Enum ResourceSchedulerHeaderStyle
        Mixed = 0
    End Enum

    ''' <summary>A set of resolutions (the code casts plain numbers to it).</summary>
    <Flags()> Public Enum HoursResolutions
        _30Minutes = 2
    End Enum

    <Flags()> Public Enum VisibleButtons
        None = 0
    End Enum

    <Flags()> Public Enum BehaviorOptions
        AppointmentResizing = 1
        UserCanDeleteAppointments = 2
        UserCanDeleteResources = 4
    End Enum

    Public Enum AppointmentChangeReason
        Move
        Drag
        Span
        CategoryChange
        PrivacyChange
    End Enum

    Public Class ResourceItem
        Public Property Text As String

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class ResourceItemCollection
        Inherits Collection(Of ResourceItem)
    End Class

    ''' <summary>A calendar row; its Text is the text of its first sub-item.</summary>
    Public Class Resource
        Private ReadOnly items As New ResourceItemCollection
        Friend Owner As ResourceCollection

        Public Sub New()
        End Sub

        ''' <summary>Position in the collection that holds it, -1 when in none.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If Owner Is Nothing Then Return -1
                Return Owner.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property SubItems As ResourceItemCollection
            Get
                Return items
            End Get
        End Property

        Public Property Text As String
            Get
                If items.Count = 0 Then Return ""
                Return items(0).Text
            End Get
            Set(ByVal value As String)
                If items.Count = 0 Then
                    items.Add(New ResourceItem(value))
                Else
                    items(0).Text = value
                End If
            End Set
        End Property

        Public Property BackColor As System.Drawing.Color
    End Class

    Public Class ResourceCollection
        Inherits Collection(Of Resource)

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Resource)
            MyBase.InsertItem(index, item)
            If item IsNot Nothing Then item.Owner = Me
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Resource)
            If Me(index) IsNot Nothing Then Me(index).Owner = Nothing
            MyBase.SetItem(index, item)
            If item IsNot Nothing Then item.Owner = Me
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            If Me(index) IsNot Nothing Then Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each r As Resource In Me
                If r IsNot Nothing Then r.Owner = Nothing
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    Public Class Appointment
        Friend Calendar As ComboCalendar

        Public Sub New()
        End Sub

        Public Property BackColor As System.Drawing.Color
        Public Property ForeColor As System.Drawing.Color
        Public Property BusyColor As System.Drawing.Color
        Public Property ProgressColor As System.Drawing.Color
        Public Property ResourceIndex As Integer
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Text As String
        Public Property ToolTip As String
        Public Property Progress As Integer
        Public Property [Private] As Boolean
        Public Property LinkWithNext As Boolean
        Public Property Selected As Boolean
        Public Property BeginTerminator As AppTerminator
        Public Property EndTerminator As AppTerminator
        Public Property ImageIndex As Integer = -1

        ''' <summary>The calendar's resource at ResourceIndex; Nothing when not in a calendar or the row does not exist.</summary>
        Public ReadOnly Property Resource As Global.ComponentGo.Calendars.Resource
            Get
                If Calendar Is Nothing Then Return Nothing
                If ResourceIndex < 0 OrElse ResourceIndex >= Calendar.Resources.Count Then Return Nothing
                Return Calendar.Resources(ResourceIndex)
            End Get
        End Property

        Public Property Duration As TimeSpan
            Get
                Return [End] - Start
            End Get
            Set(ByVal value As TimeSpan)
                [End] = Start + value
            End Set
        End Property
    End Class

    Public Class AppointmentCollection
        Inherits Collection(Of Appointment)
        Private ReadOnly cal As ComboCalendar

        Public Sub New(ByVal calendar As ComboCalendar)
            cal = calendar
        End Sub

        Public Sub UnselectAll()
            For Each a As Appointment In Me
                If a IsNot Nothing Then a.Selected = False
            Next
        End Sub

        Public ReadOnly Property FirstSelected As Appointment
            Get
                For Each a As Appointment In Me
                    If a IsNot Nothing AndAlso a.Selected Then Return a
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Appointment)
            MyBase.InsertItem(index, item)
            If item IsNot Nothing Then item.Calendar = cal
            cal.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As Appointment)
            If Me(index) IsNot Nothing Then Me(index).Calendar = Nothing
            MyBase.SetItem(index, item)
            If item IsNot Nothing Then item.Calendar = cal
            cal.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            If Me(index) IsNot Nothing Then Me(index).Calendar = Nothing
            MyBase.RemoveItem(index)
            cal.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each a As Appointment In Me
                If a IsNot Nothing Then a.Calendar = Nothing
            Next
            MyBase.ClearItems()
            cal.Invalidate()
        End Sub
    End Class

    ''' <summary>Settings of the resource (planner) view.</summary>
    Public Class ResourceSchedulerView
        Public Property AppointmentBoxStyle As Global.ComponentGo.Calendars.AppointmentBoxStyle
        Public Property HeaderStyle As ResourceSchedulerHeaderStyle
        Public Property HoursResolution As HoursResolutions
        Public Property CellWidth As Integer
        Public Property LeftResourceWidth As Integer
        Public Property RowHeight As Integer
        Public Property WorkHourBegin As TimeSpan
        Public Property WorkHourEnd As TimeSpan
        Public Property ResourcesLabelColor As System.Drawing.Color
        Public Property ResourcesLabelColorSecond As System.Drawing.Color
        Public Property DatesLabelColor As System.Drawing.Color
        Public Property DatesLabelColorSecond As System.Drawing.Color
        Public Property WorkHourColor As System.Drawing.Color
        Public Property WorkHourColorSecond As System.Drawing.Color
        Public Property FreeHourColor As System.Drawing.Color
        Public Property LineColor As System.Drawing.Color
        Public Property SelectedColor As System.Drawing.Color
        Public Property SelectedResourceColor As System.Drawing.Color
    End Class

    ''' <summary>Settings of the daily, weekly and monthly views.</summary>
    Public Class CalendarViewSettings
        Public Property WorkHourBegin As TimeSpan
        Public Property WorkHourEnd As TimeSpan
        Public Property ResourcesLabelColor As System.Drawing.Color
        Public Property ResourcesLabelColorSecond As System.Drawing.Color
        Public Property DaysLabelColor As System.Drawing.Color
        Public Property DaysLabelColorSecond As System.Drawing.Color
        Public Property WorkHourColor As System.Drawing.Color
        Public Property WorkHourColorSecond As System.Drawing.Color
        Public Property FreeHourColor As System.Drawing.Color
        Public Property LineColor As System.Drawing.Color
        Public Property SelectedColor As System.Drawing.Color
    End Class

    Public Class AppointmentEventArgs
        Inherits EventArgs
        Private ReadOnly app As Global.ComponentGo.Calendars.Appointment
        Private ReadOnly why As AppointmentChangeReason

        Public Sub New(ByVal appointment As Global.ComponentGo.Calendars.Appointment, ByVal reason As AppointmentChangeReason)
            app = appointment
            why = reason
        End Sub

        Public ReadOnly Property Appointment As Global.ComponentGo.Calendars.Appointment
            Get
                Return app
            End Get
        End Property

        Public ReadOnly Property Reason As AppointmentChangeReason
            Get
                Return why
            End Get
        End Property
    End Class

    Public Class AppointmentClickEventArgs
        Inherits EventArgs
        Private ReadOnly app As Global.ComponentGo.Calendars.Appointment
        Private ReadOnly btn As MouseButtons
        Private ReadOnly n As Integer

        Public Sub New(ByVal appointment As Global.ComponentGo.Calendars.Appointment, ByVal button As MouseButtons, ByVal clicks As Integer)
            app = appointment
            btn = button
            n = clicks
        End Sub

        Public ReadOnly Property Appointment As Global.ComponentGo.Calendars.Appointment
            Get
                Return app
            End Get
        End Property

        Public ReadOnly Property Button As MouseButtons
            Get
                Return btn
            End Get
        End Property

        Public ReadOnly Property Clicks As Integer
            Get
                Return n
            End Get
        End Property
    End Class

    Public Class DateTimeClickEventArgs
        Inherits EventArgs
        Private ReadOnly btn As MouseButtons
        Private ReadOnly n As Integer
        Private ReadOnly idx As Integer
        Private ReadOnly dt As Date

        Public Sub New(ByVal button As MouseButtons, ByVal clicks As Integer, ByVal resourceIndex As Integer, ByVal dateTime As Date)
            btn = button
            n = clicks
            idx = resourceIndex
            dt = dateTime
        End Sub

        Public ReadOnly Property Button As MouseButtons
            Get
                Return btn
            End Get
        End Property

        Public ReadOnly Property Clicks As Integer
            Get
                Return n
            End Get
        End Property

        Public ReadOnly Property ResourceIndex As Integer
            Get
                Return idx
            End Get
        End Property

        Public ReadOnly Property DateTime As Date
            Get
                Return dt
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The calendar control. It holds its resources, appointments, selection and view settings.
    ''' Laid out as the planner: one row of RowHeight per resource, its name in the LeftResourceWidth
    ''' column, then one cell of CellWidth per HoursResolution step from FirstDateTime. A mouse press
    ''' raises AppointmentClick or DateTimeClick; edits are raised through the On... methods.
    ''' </summary>
    Public Class ComboCalendar
        Inherits Control

        Private ReadOnly res As ResourceCollection
        Private ReadOnly apps As AppointmentCollection
        Private ReadOnly sched As New ResourceSchedulerView
        Private ReadOnly daily As New CalendarViewSettings
        Private ReadOnly weekly As New CalendarViewSettings
        Private ReadOnly monthly As New CalendarViewSettings
        Private view As CalendarView = CalendarView.Daily

        Public Event CurrentViewChanged As EventHandler
        Public Event DateTimeClick As EventHandler(Of DateTimeClickEventArgs)
        Public Event AppointmentChanged As EventHandler(Of AppointmentEventArgs)
        Public Event AppointmentClick As EventHandler(Of AppointmentClickEventArgs)

        Public Sub New()
            MyBase.New()
            res = New ResourceCollection
            apps = New AppointmentCollection(Me)
        End Sub

        Public ReadOnly Property Resources As ResourceCollection
            Get
                Return res
            End Get
        End Property

        Public ReadOnly Property Appointments As AppointmentCollection
            Get
                Return apps
            End Get
        End Property

        Public ReadOnly Property ResourceScheduler As ResourceSchedulerView
            Get
                Return sched
            End Get
        End Property

        Public ReadOnly Property DailyCalendar As CalendarViewSettings
            Get
                Return daily
            End Get
        End Property

        Public ReadOnly Property WeeklyCalendar As CalendarViewSettings
            Get
                Return weekly
            End Get
        End Property

        Public ReadOnly Property MonthlyCalendar As CalendarViewSettings
            Get
                Return monthly
            End Get
        End Property

        ''' <summary>Index of the selected row, -1 for none.</summary>
        Public Property SelectedResource As Integer = -1

        ''' <summary>Setting a different view raises CurrentViewChanged.</summary>
        Public Property CurrentView As CalendarView
            Get
                Return view
            End Get
            Set(ByVal value As CalendarView)
                If value = view Then Return
                view = value
                OnCurrentViewChanged(EventArgs.Empty)
            End Set
        End Property

        Public Property FirstDateTime As Date
        Public Property SelectedDateBegin As Date
        Public Property SelectedDateEnd As Date
        Public Property ShowShadows As Boolean
        Public Property AvailableResolutions As HoursResolutions
        Public Property VisibleButtons As Global.ComponentGo.Calendars.VisibleButtons
        Public Property BehaviorsOptions As BehaviorOptions
        Public Property ImageList As System.Windows.Forms.ImageList

        ''' <summary>Time of one planner cell: the HoursResolution set (the control sets 30 minutes).</summary>
        Private ReadOnly Property Cell As TimeSpan
            Get
                If sched.HoursResolution = HoursResolutions._30Minutes Then Return TimeSpan.FromMinutes(30)
                Throw New NotSupportedException("HoursResolution " & sched.HoursResolution.ToString)
            End Get
        End Property

        ''' <summary>
        ''' A mouse press right of the resource names, with its button and click count: AppointmentClick
        ''' when an appointment of the row under it covers the time under it, else DateTimeClick on the
        ''' cell, which becomes the selection (row -1 below the last resource).
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            ' Hit-testing here always uses the planner layout (rows of RowHeight, cells of
            ' CellWidth from FirstDateTime), whatever CurrentView is. The real control lays out
            ' its daily, weekly and monthly views in other ways. In this stub, a click in those
            ' views still maps to a planner row and cell.
            If e.X < sched.LeftResourceWidth Then Return
            Dim row As Integer = e.Y \ sched.RowHeight
            Dim cells As Double = (e.X - sched.LeftResourceWidth) / sched.CellWidth
            Dim at As Date = FirstDateTime.AddTicks(CLng(cells * Cell.Ticks))
            For Each a As Appointment In apps
                If a IsNot Nothing AndAlso a.ResourceIndex = row AndAlso a.Start <= at AndAlso at < a.End Then
                    OnAppointmentClick(New AppointmentClickEventArgs(a, e.Button, e.Clicks))
                    Return
                End If
            Next
            If row >= res.Count Then row = -1
            SelectedDateBegin = FirstDateTime.AddTicks(CLng(Math.Floor(cells)) * Cell.Ticks)
            SelectedDateEnd = SelectedDateBegin + Cell
            SelectedResource = row
            OnDateTimeClick(New DateTimeClickEventArgs(e.Button, e.Clicks, row, SelectedDateBegin))
        End Sub

        ''' <summary>Each resource's name on its row and each appointment as an outlined box with its text.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Only resource names and outlined appointment boxes are drawn. The appointments'
            ' colors, Progress, ImageIndex and the view color settings are kept but never painted
            ' here, while the real control paints them.
            MyBase.OnPaint(e)
            For i As Integer = 0 To res.Count - 1
                If res(i) IsNot Nothing Then e.Graphics.DrawString(res(i).Text, Font, Brushes.Black, New RectangleF(0, i * sched.RowHeight, sched.LeftResourceWidth, sched.RowHeight))
            Next
            For Each a As Appointment In apps
                If a Is Nothing Then Continue For
                Dim box As New Rectangle(sched.LeftResourceWidth + CInt((a.Start - FirstDateTime).Ticks / Cell.Ticks * sched.CellWidth), a.ResourceIndex * sched.RowHeight, _
                                         CInt((a.End - a.Start).Ticks / Cell.Ticks * sched.CellWidth), sched.RowHeight - 1)
                e.Graphics.DrawRectangle(Pens.Black, box)
                e.Graphics.DrawString(a.Text, Font, Brushes.Black, box)
            Next
        End Sub

        Public Sub OnCurrentViewChanged(ByVal e As EventArgs)
            RaiseEvent CurrentViewChanged(Me, e)
        End Sub

        Public Sub OnDateTimeClick(ByVal e As DateTimeClickEventArgs)
            RaiseEvent DateTimeClick(Me, e)
        End Sub

        ''' <summary>
        ''' This stub does no dragging, resizing or deleting, so BehaviorsOptions is never read.
        ''' AppointmentChanged is raised only when code calls this method, whereas the real control
        ''' raises it from the user's edits.
        ''' </summary>
        Public Sub OnAppointmentChanged(ByVal e As AppointmentEventArgs)
            RaiseEvent AppointmentChanged(Me, e)
        End Sub

        Public Sub OnAppointmentClick(ByVal e As AppointmentClickEventArgs)
            RaiseEvent AppointmentClick(Me, e)
        End Sub
    End Class

End Namespace
