Imports System.Reflection

''' <summary>
''' Overtime of the day process on a shift of 08:00-17:00 with a clock-out at 19:00 and an
''' approved after-shift ("E") request of 17:00-20:00.
''' </summary>
<Collection("db")>
Public Class ProcessTimeDayTests
    Implements IDisposable

    Public Sub New(ByVal db As SqlServerFixture)
        SqlServerFixture.Run("insert into TAP_OTNormal (PersonID, OT_Date, OT_TimeS, OT_TimeE, TypeOT, Approve, StatusDel, ID_JobOT, Type_OT) values (901, '2026-03-02', '17:00', '20:00', 'E', 'A', 0, 0, 1)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SqlServerFixture.Run("delete from TAP_OTNormal where PersonID = 901")
    End Sub

    <Fact>
    Public Sub Overtime_after_the_shift_runs_from_shift_end_to_the_clock_out()
        Dim day As Date = #3/2/2026#
        Dim p As New C_ProcessTimeDayNew(True)
        Dim shift As New Shift_in_Day With {.Shift_Type = True, .SinceIn = day.AddHours(6), .TimeIn = day.AddHours(8),
            .TimebreakS = day.AddHours(12), .TimebreakE = day.AddHours(13), .TimeOut = day.AddHours(17)}
        ' Band 1 is 17:00-23:59 at rate class 1; the other bands are off.
        shift.R_OT1 = "17:00,23:59,1,1,1,1,1,1"
        shift.R_OT2 = "00:00,00:00,0,0,0,0,0,0" : shift.R_OT3 = shift.R_OT2 : shift.R_OT4 = shift.R_OT2
        shift.R_OT5 = shift.R_OT2 : shift.R_OT6 = shift.R_OT2 : shift.R_OT7 = shift.R_OT2 : shift.R_OT8 = shift.R_OT2
        GetType(C_ProcessTimeDayNew).GetField("Shift_in_Day1", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(p, shift)
        Dim ds As DataSet = GetType(C_ProcessTimeDayNew).GetField("ds_Table", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(p)
        Call New Mydata(1).GetDataset(ds, "select * from TAP_OTNormal where PersonID = 901 and Approve = 'A' and StatusDel = 0", "TAP_OTNormal", False)

        p.Companysetup = New Company_setup
        p.Companysetup.OT(1) = 1
        p.PersonID_Time = New Person_ShiftTime
        Dim emp As New DataTable
        emp.Columns.Add("CkTimeIn", GetType(Boolean)) : emp.Columns.Add("CkTimeOut", GetType(Boolean))
        p.drEmp = emp.Rows.Add(True, True)
        p.Process_in_Day = New Process_Shift With {.WorkDay = day, .TypeOT = "N", .Type_Emp = "M",
            .CkTimeIn = True, .CkTimeOut = True, .Time_in = day.AddHours(7).AddMinutes(55), .Time_Out = day.AddHours(19)}

        p.CalOT(day, "1")

        Assert.Equal(120, p.Process_in_Day.OTB1)
        Assert.Equal(day.AddHours(20), p.Process_in_Day.RequiemOTE_Out)
    End Sub

    Private Shared Function OnShift(ByVal day As Date, ByVal work As Process_Shift) As C_ProcessTimeDayNew
        Dim p As New C_ProcessTimeDayNew(True)
        Dim shift As New Shift_in_Day With {.TimeIn = day.AddHours(8), .TimebreakS = day.AddHours(12),
            .TimebreakE = day.AddHours(13), .TimeOut = day.AddHours(17), .Total_BreakMinute = 60}
        GetType(C_ProcessTimeDayNew).GetField("Shift_in_Day1", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(p, shift)
        p.Process_in_Day = work
        Return p
    End Function

    <Fact>
    Public Sub Holiday_overtime_regrouped_past_the_shift_keeps_the_day_total()
        ' 300 + 300 minutes in bands 4 and 5 on a 480-minute shift: band 4 takes 480, band 5 the other 120.
        Dim p As C_ProcessTimeDayNew = OnShift(#3/2/2026#, New Process_Shift With {.TypeOT = "H", .OTH4 = 300, .OTH5 = 300})
        p.OT_Holiday_Ark()
        Assert.Equal({0, 480, 120}, {p.Process_in_Day.OTH1, p.Process_in_Day.OTH4, p.Process_in_Day.OTH5})
    End Sub

    <Fact>
    Public Sub Leaving_before_the_break_counts_the_minutes_worked()
        Dim day As Date = #3/2/2026#
        Dim p As C_ProcessTimeDayNew = OnShift(day, New Process_Shift With {.Time_in = day.AddHours(8), .Time_Out = day.AddHours(11)})
        p.Cal_Chicken()
        Assert.Equal(180, p.Process_in_Day.C_inc)
    End Sub

    <Fact>
    Public Sub A_day_with_only_the_break_end_punched_takes_the_punch_after_the_clock_in_as_break_start()
        ' A shift without fixed times (Shift_Type False); punches 08:00, 12:00, 13:00 (break end) and 17:00 (clock-out).
        Dim day As Date = #3/2/2026#
        Dim work As New Process_Shift With {.TimebreakE = day.AddHours(13), .Time_Out = day.AddHours(17)}
        work.STimeinout(4) = "3" : work.STimeinout(2) = "4"
        Dim p As C_ProcessTimeDayNew = OnShift(day, work)
        Dim punches As New DataTable("TAP_TimeInOut")
        punches.Columns.Add("ID_SInOut", GetType(Integer)) : punches.Columns.Add("DateInOut", GetType(Date))
        For Each h As Integer In {8, 12, 13, 17}
            punches.Rows.Add(punches.Rows.Count + 1, day.AddHours(h))
        Next
        GetType(C_ProcessTimeDayNew).GetField("draTime", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(p, punches.Select("", "DateInOut"))
        p.MoveTime()
        Assert.Equal({day.AddHours(8), day.AddHours(12)}, {p.Process_in_Day.Time_in, p.Process_in_Day.TimebreakS})
        Assert.Equal({"1", "2"}, {p.Process_in_Day.STimeinout(1) & "", p.Process_in_Day.STimeinout(3) & ""})
    End Sub

    <Fact>
    Public Sub A_segment_on_a_numeric_machine_of_no_work_center_is_charged_to_that_machine_number()
        ' Punches 08:00 and 12:00 on machine 7, which no work center lists.
        Dim day As Date = #3/2/2026#
        Dim p As C_ProcessTimeDayNew = OnShift(day, New Process_Shift With {.PersonID = 901, .WorkDay = day, .Time_in = day.AddHours(8), .Time_Out = day.AddHours(12)})
        Dim f = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim punches As DataTable = CType(GetType(C_ProcessTimeDayNew).GetField("ds_ck", f).GetValue(p), DataSet).Tables.Add("TAP_TimeInOut")
        punches.Columns.Add("DateI", GetType(Date)) : punches.Columns.Add("DateInOut", GetType(Date)) : punches.Columns.Add("MachineNo")
        punches.Rows.Add(day, day.AddHours(8), "7") : punches.Rows.Add(day, day.AddHours(12), "7")
        Dim ds As DataSet = GetType(C_ProcessTimeDayNew).GetField("ds_Table", f).GetValue(p)
        Dim centers As DataTable = ds.Tables.Add("ManchineNoforWorkCenter")
        centers.Columns.Add("ID", GetType(Integer)) : centers.Columns.Add("ManchineNoforWorkCenter") : centers.Columns.Add("StartDate_ELLEDOR", GetType(Date))
        Dim segments As DataTable = ds.Tables.Add("TAP_WorkPigeon")
        For Each c As String In {"PersonID", "work_Date", "Work_TimeS", "Work_TimeE", "TimeReal_In", "TimeReal_Out", "TAM_GroupProduct1ID", "TAM_GroupProduct2ID"}
            segments.Columns.Add(c)
        Next
        p.CostByMachineELLEDOR()
        Assert.Equal("7", Assert.Single(segments.Rows)("TAM_GroupProduct1ID") & "")
    End Sub
End Class
