' Stand-in for the Janus schedule calendar (namespace Janus.Windows.Schedule): a MonthCalendar.
Namespace Janus.Windows.Schedule

    Public Class Calendar
        Inherits MonthCalendar
        Implements ISupportInitialize
        Public Property CurrentDate As DateTime
            Get
                Return SelectionStart
            End Get
            Set(v As DateTime)
                SetDate(v)
            End Set
        End Property
        Public Property FirstMonth As DateTime
            Get
                Return GetDisplayRange(True).Start
            End Get
            Set(v As DateTime)
                SetDate(v)
            End Set
        End Property
        Public Property SelectedDates As DateTime()
            Get
                Dim l As New List(Of DateTime)
                Dim d As DateTime = SelectionStart.Date
                While d <= SelectionEnd.Date
                    l.Add(d) : d = d.AddDays(1)
                End While
                Return l.ToArray()
            End Get
            Set(v As DateTime())
                If v IsNot Nothing AndAlso v.Length > 0 Then SelectionRange = New SelectionRange(v.Min(), v.Max())
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
