Imports System.Globalization
Imports System.Threading

''' <summary>
''' The program runs in the Thai culture (Buddhist years), so the texts the SQL and the row filters
''' read must still come out right there.
''' </summary>
Public Class DateHelperTests
    <Fact>
    Public Sub Sql_dates_follow_the_server_pattern_in_Gregorian_years()
        Dim keepCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim keepFormat As String = ModulClass.F_DateTime
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("th-TH")
            ModulClass.F_DateTime = "dd-MM-yyyy"
            Dim d As New Date(2024, 12, 30, 13, 5, 9)
            Assert.Equal("30-12-2024", M_Num.ConvertDate(d))
            Assert.Equal("30-12-2024 13:05:09", M_Num.ConvertDateTime(d))
        Finally
            ModulClass.F_DateTime = keepFormat
            Thread.CurrentThread.CurrentCulture = keepCulture
        End Try
    End Sub

    <Fact>
    Public Sub Filter_dates_find_their_rows_in_the_Thai_culture()
        Dim keepCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("th-TH")
            Dim t As New DataTable
            t.Columns.Add("WorkDay", GetType(Date))
            t.Columns.Add("DateInOut", GetType(Date))
            t.Rows.Add(New Date(2024, 12, 30), New Date(2024, 12, 30, 7, 58, 0))
            t.Rows.Add(New Date(2024, 12, 31), New Date(2024, 12, 31, 8, 1, 30))
            Dim punch As New Date(2024, 12, 31, 8, 1, 30)

            Assert.Single(t.Select("WorkDay = '" & M_Num.ConvertDateF(New Date(2024, 12, 30)) & "'"))
            Assert.Single(t.Select("DateInOut >= '" & M_Num.ConvertDateTimeF(punch) & "' AND DateInOut <= '" & M_Num.ConvertDateTimeF(punch) & "'"))
            Dim v As New DataView(t) With {.RowFilter = "DateInOut = " & M_Num.ConvertDateTimeRowFilter(punch)}
            Assert.Equal(1, v.Count)
        Finally
            Thread.CurrentThread.CurrentCulture = keepCulture
        End Try
    End Sub
End Class
