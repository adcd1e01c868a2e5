' Stands in for DevComponents DotNetBar (a commercial Windows Forms control library): the input
' editors of DevComponents.Editors and DevComponents.Editors.DateTimeAdv. IntegerInput is a
' NumericUpDown over the whole Integer range and DateTimeInput a DateTimePicker; their button and
' calendar settings are kept and not drawn.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevComponents.DotNetBar

Namespace DevComponents.Editors

    Public Class InputButtonSettings
        Public Property Shortcut As eShortcut
        Public Property Visible As Boolean
    End Class

    Public Class IntegerInput
        Inherits NumericUpDown

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
        End Sub

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButtonSettings
        Public Property ShowUpDown As Boolean

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = value
            End Set
        End Property

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(value As Integer)
                Minimum = value
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(value As Integer)
                Maximum = value
            End Set
        End Property

        Public Property IsInputReadOnly As Boolean
            Get
                Return [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = value
            End Set
        End Property

        ' As the real input, typed text is the value (and raises ValueChanged) as soon as it is a
        ' number in range; Mono's NumericUpDown takes it only when Value is read, and loses the
        ' first edit. Other text is left to NumericUpDown's own validation when Value is read or
        ' the input is left: a number out of range becomes the nearest bound, and is shown.
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Dim numero As Integer
            If Integer.TryParse(Text, numero) AndAlso numero >= MinValue AndAlso numero <= MaxValue Then Value = numero Else UserEdit = True
            MyBase.OnTextChanged(e)
        End Sub
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    Public Class MonthCalendarItem
        Public Property AnnuallyMarkedDates As Date()
        Public Property MarkedDates As Date()
        Public Property MonthlyMarkedDates As Date()
        Public Property WeeklyMarkedDays As DayOfWeek()
        Public Property DisplayMonth As Date
        Public Property FirstDayOfWeek As DayOfWeek
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New ElementStyle
    End Class

    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButtonSettings
        Public ReadOnly Property MonthCalendar As New MonthCalendarItem

        ' As the real input: a short date, and no date at all at first and after an empty text (it
        ' then shows blank, its text reads empty and its value is Date.MinValue) until a date is
        ' set or chosen.
        ' Once shown, only its custom format changes (and is drawn again): Mono makes a new window
        ' for a new Format, and the input loses the focus and the keys still being typed.
        Private Property vacio As Boolean
            Get
                Return Format = DateTimePickerFormat.Custom AndAlso CustomFormat = " "
            End Get
            Set(value As Boolean)
                CustomFormat = If(value, " ", Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern)
                If value Then Format = DateTimePickerFormat.Custom
                Invalidate()
            End Set
        End Property

        Public Sub New()
            vacio = True
            ' Opening the calendar is choosing a date: Mono raises no CloseUp, and picking the date
            ' already held raises no ValueChanged.
            AddHandler DropDown, Sub() vacio = False
        End Sub

        Public Overrides Property Text As String
            Get
                Return If(vacio, "", MyBase.Text)
            End Get
            Set(value As String)
                If String.IsNullOrEmpty(value) Then
                    vacio = True
                    OnTextChanged(EventArgs.Empty)
                Else
                    Me.Value = CDate(value)
                End If
            End Set
        End Property

        Public Shadows Property Value As Date
            Get
                Return If(vacio, Date.MinValue, MyBase.Value)
            End Get
            Set(value As Date)
                vacio = False
                MyBase.Value = value
                OnTextChanged(EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            vacio = False
            MyBase.OnValueChanged(e)
        End Sub

        ' As the real input, the keys typed since entering are the value as soon as they read as a
        ' date. They replace the picker's own typing, which in Mono goes into one shown part at a
        ' time, and nowhere while the input is empty.
        Private tecleado As String = ""

        Protected Overrides Sub OnEnter(e As EventArgs)
            tecleado = ""
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            tecleado = If(e.KeyChar = ControlChars.Back, tecleado.Substring(0, Math.Max(tecleado.Length - 1, 0)), tecleado & e.KeyChar)
            Dim fecha As Date
            If Date.TryParse(tecleado, fecha) AndAlso fecha >= MinDate AndAlso fecha <= MaxDate Then Value = fecha
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
