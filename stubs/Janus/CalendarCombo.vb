' Stand-in for the Janus calendar combo (namespace Janus.Windows.CalendarCombo): a DateTimePicker that can also
' hold no date (IsNullDate, BindableValue as DBNull), with the date formats the forms set.
Namespace Janus.Windows.CalendarCombo

    Public Enum DateFormat : Custom : CustomFormat : UserCustomFormat : Custom_Date_Format : Year : Yearly : Year_Format : End Enum

    Public Class CalendarCombo
        Inherits DateTimePicker

        Private _null As Boolean
        Private _dateFormat As DateFormat
        Private _custom As String

        Public Event BindableValueChanged As EventHandler

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub

        ''' <summary>Settings of the drop-down month view (place, name); kept only.</summary>
        Public ReadOnly Property DropDownCalendar As New Control
        Public Property ShowDropDown As Boolean = True
        Public Property ShowNullButton As Boolean
        Public Property Nullable As Boolean

        Public Shadows Property CustomFormat As String
            Get
                Return _custom
            End Get
            Set(v As String)
                _custom = v : ShowFormat()
            End Set
        End Property
        Public Property DateFormat As DateFormat
            Get
                Return _dateFormat
            End Get
            Set(v As DateFormat)
                _dateFormat = v : ShowFormat()
            End Set
        End Property
        Private Sub ShowFormat()
            Format = DateTimePickerFormat.Custom
            MyBase.CustomFormat = If(_null, " ", If(Not String.IsNullOrEmpty(_custom), _custom, If(_dateFormat >= DateFormat.Year, "yyyy", Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern)))
        End Sub

        ''' <summary>True while the box holds no date; it shows empty then.</summary>
        Public Property IsNullDate As Boolean
            Get
                Return _null
            End Get
            Set(v As Boolean)
                If _null = v Then Return
                _null = v : ShowFormat()
                RaiseEvent BindableValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shadows Property Value As DateTime
            Get
                Return MyBase.Value
            End Get
            Set(v As DateTime)
                If v < MinDate Then v = MinDate
                If v > MaxDate Then v = MaxDate
                MyBase.Value = v
                IsNullDate = False
            End Set
        End Property

        ''' <summary>The date for data binding: DBNull while no date is held.</summary>
        Public Property BindableValue As Object
            Get
                Return If(_null, CObj(DBNull.Value), MyBase.Value)
            End Get
            Set(v As Object)
                If v Is Nothing OrElse IsDBNull(v) Then IsNullDate = True Else Value = CDate(v)
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            IsNullDate = False
            MyBase.OnValueChanged(e)
            RaiseEvent BindableValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
