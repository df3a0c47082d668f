''' <summary>
''' Builds one DayCell per calendar day of a year, or of only month mo when it is nonzero, and
''' stores each cell twice: in the inherited list in date order for GetCell(index), and in a
''' 12-by-31 grid for GetCell(date). Grid slots past a month's end, or in months not built, stay
''' Nothing.
''' </summary>
Public Class YearTable
	Inherits ArrayList

	Private month_arr(,) As DayCell

	Public Sub New(ByVal yr As Integer)
		month_arr = New DayCell(11, 30) {}
		SetYear(yr)
	End Sub

	Public Sub SetYear(ByVal yr As Integer, Optional ByVal mo As Integer = 0)
		Dim i As Integer = 0
		Dim ii As Integer = 0
		Clear()
		' Both stores are emptied so cells from a previous SetYear call don't remain.
		Array.Clear(month_arr, 0, month_arr.Length)

		Dim rec As DayCell = Nothing
		Dim [date] As DateTime
		[date] = New DateTime(yr, 1, 1)
		If mo <> 0 Then
			[date] = New DateTime([date].Year, mo, 1)

			While [date].Month = mo
				rec = New DayCell([date])
				Me.month_arr(mo - 1, ii) = rec
				Add(rec)

				ii += 1
				[date] = [date].AddDays(1)
			End While
		Else
			For i = 0 To 11
				ii = 0
				[date] = New DateTime([date].Year, i + 1, 1)

				While [date].Month = i + 1
					rec = New DayCell([date])
					Me.month_arr(i, ii) = rec
					Add(rec)

					ii += 1
					[date] = [date].AddDays(1)
				End While
			Next
		End If
	End Sub

	Public Function GetCell(ByVal dt As DateTime) As DayCell
		Return Me.month_arr(dt.Month - 1, dt.Day - 1)
	End Function

	Public Function GetCell(ByVal i As Integer) As DayCell
		' In a full year, index 31 is 1 February.
		Return CType(Me(i), DayCell)
	End Function

	Public Function DayCount() As Integer
		Return Count
	End Function
End Class

Public Class YearChangedEventArgs
	Inherits System.EventArgs

	Private Year As Integer
	Public Sub New(ByVal yr As Integer)
		Year = yr
	End Sub
End Class
