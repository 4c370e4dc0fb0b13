' Stand-in for the DotNetBar editors: the combo box entry and the date/time input.
Namespace Editors
    Public Class ComboItem
        Public Property Text As String
        Public Property Value As Object

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Namespace

Namespace Editors.DateTimeAdv
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private _format As eDateTimePickerFormat

        Public Sub New()
            MyBase.Format = DateTimePickerFormat.Short
        End Sub

        Public ReadOnly Property BackgroundStyle As New DotNetBar.ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        Public ReadOnly Property MonthCalendar As New MonthCalendarSettings
        Public Property InputHorizontalAlignment As eHorizontalAlignment
        Public Property InputMouseWheelEnabled As Boolean
        Public Property IsPopupCalendarOpen As Boolean
        Public Property Style As DotNetBar.eDotNetBarStyle
        Public Property TimeSelectorTimeFormat As eTimeSelectorFormat
        Public Property TimeSelectorType As eTimeSelectorType

        ' Time shows hours and minutes with up/down buttons instead of the calendar.
        Public Shadows Property Format As eDateTimePickerFormat
            Get
                Return _format
            End Get
            Set(value As eDateTimePickerFormat)
                _format = value
                ' Only Time changes what is shown. Any other value is stored, but the picker keeps
                ' its current format, so it stays HH:mm after Time. DotNetBar instead shows
                ' whichever format is chosen.
                If value = eDateTimePickerFormat.Time Then
                    MyBase.Format = DateTimePickerFormat.Custom
                    CustomFormat = "HH:mm"
                    ShowUpDown = True
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class InputButtonSettings
        Public Property Shortcut As DotNetBar.eShortcut
        Public Property Visible As Boolean
    End Class

    Public Class MonthCalendarSettings
        Public ReadOnly Property BackgroundStyle As New DotNetBar.ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New DotNetBar.ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New DotNetBar.ElementStyle
        Public Property CalendarDimensions As Size
        Public Property ClearButtonVisible As Boolean
        Public Property DisplayMonth As Date
        Public Property FirstDayOfWeek As DayOfWeek
        Public Property TodayButtonVisible As Boolean
        Public Property Visible As Boolean
    End Class
End Namespace
