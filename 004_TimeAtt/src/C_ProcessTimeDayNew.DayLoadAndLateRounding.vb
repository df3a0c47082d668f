Option Compare Text
Imports System.Data.SqlClient
Partial Public Class C_ProcessTimeDayNew

    Dim LoadTS As Date, LoadTE As Date

    ''' <summary>
    ''' Takes TmpPersonID's row from the DataTime table Load_Company_Shift filled into drEmp, then
    ''' loads that person's data for the range Load_Company_Shift was given. A person with no row
    ''' throws TMsg.ไม่มีการตั้งค่าใน_DataTime.
    ''' </summary>
    Public Sub LoadDataTime()
        Dim drP() As DataRow = ds_Table.Tables("DataTime").Select("PersonID = " & TmpPersonID)
        If drP.Length = 0 Then Throw New System.Exception(TMsg.ไม่มีการตั้งค่าใน_DataTime)
        drEmp = drP(0)
        ' The person's working minutes a day, which the day's credited and deducted minutes add up
        ' to: the company's for monthly staff (HP_M) or for daily staff (HP_D).
        Companysetup.HP_PersonID = If(drEmp("TypeProcessSalary") & "" = "M", Companysetup.HP_M, Companysetup.HP_D)
        ' The person's automatic OT settings (TAP_OTAuto): OT before work once the clock-in is
        ' OTAutoBeforecMinute or more minutes early, and OT on rest days and holidays. NULL reads
        ' as off.
        Dim drA() As DataRow = ds_Table.Tables("TAP_OTAUTO").Select("PersonID = " & TmpPersonID)
        ckotAutobyEmp(1) = False : ckotAutobyEmp(2) = False : OTAUTOBeforcebyEMP = 0
        If drA.Length > 0 Then
            ckotAutobyEmp(1) = (drA(0)("CK_OTAutoBeforec") & "") = "True"
            ckotAutobyEmp(2) = (drA(0)("CK_OTAutoHorHD") & "") = "True"
            OTAUTOBeforcebyEMP = Val(drA(0)("OTAutoBeforecMinute") & "")
        End If
        LoadDataView_OnAll(LoadTS, LoadTE)
    End Sub

    ''' <summary>
    ''' Removes the person's stored days from D1 to D2 (both included), so SaveData_inDataBase
    ''' writes them afresh.
    ''' </summary>
    Public Sub DeleteData_inDataBase(ByVal D1 As Date, ByVal D2 As Date)
        If ckTestProcess Then Exit Sub
        cExeDeleteDB = New connExecute(adoConn)
        cExeDeleteDB.sqlStr = "DELETE FROM TAM_TimeDay WHERE PersonID=@p1 and WorkDay BETWEEN @p2 AND @p3"
        cExeDeleteDB.cmdConnection()
        cExeDeleteDB.sqlParameter_Value("@p1", "I", TmpPersonID)
        cExeDeleteDB.sqlParameter_Value("@p2", "D", D1.Date)
        cExeDeleteDB.sqlParameter_Value("@p3", "D", D2.Date)
        cExeDeleteDB.ExecuteNonQuery()
        cExeDeleteDB.Close()
    End Sub

    ''' <summary>
    ''' Starts TDate over as a day with neither clock-in nor clock-out: a fresh record that keeps
    ''' only the person, the day, the salary type and the note (English under LoginTime.Lang "E"),
    ''' marked as a day deducted (Ck_Day_Dec 1: before the start date, after resignation, no valid
    ''' shift), which the month run and the diligence count. Callers whose day is not deducted (Off,
    ''' shutdown, an invalid shift code) set Ck_Day_Dec back to 0; they put back what they keep and save it.
    ''' </summary>
    Public Sub Nostart_Out(ByVal TDate As Date, ByVal NoteT As String, ByVal NoteE As String)
        Process_in_Day = New Process_Shift
        Process_in_Day.PersonID = TmpPersonID
        Process_in_Day.WorkDay = TDate
        Process_in_Day.Type_Emp = drEmp("TypeProcessSalary") & ""
        Process_in_Day.ID_PlateHoliday = Val(drEmp("ID_PlateHoliday") & "")
        Process_in_Day.CkNO_TimeIn = True
        Process_in_Day.CkNO_TimeOut = True
        Process_in_Day.M_Note = If(LoginTime.Lang = "E", NoteE, NoteT)
        Process_in_Day.Ck_Day_Dec = 1
    End Sub

    ''' <summary>
    ''' Rounds late minutes by rows 1 to 8 of CutLateD as Cut_Beforce does with CutBeforceD: the
    ''' first inclusive range holding the value gives column 2; no match returns the value.
    ''' </summary>
    Public Function Cut_Late(ByVal CaseOT As Integer) As Integer
        For i As Integer = 1 To 8
            If CaseOT >= CInt(Val(CutLateD(i)(0))) AndAlso CaseOT <= CInt(Val(CutLateD(i)(1))) Then
                Return CInt(Val(CutLateD(i)(2)))
            End If
        Next
        Return CaseOT
    End Function

    ''' <summary>
    ''' Late_TimeIn_Cut from Late_Total, rounded by Cut_Late (only the part past whole hours under
    ''' ck_CutLateD), with the late count; no late clears both.
    ''' </summary>
    Sub CutLate_()
        If Process_in_Day.Late_Total > 0 Then
            If drCutTime("ck_CutLateD") Then
                Process_in_Day.Late_TimeIn_Cut = Process_in_Day.Late_Total - Process_in_Day.Late_Total Mod 60 + Cut_Late(Process_in_Day.Late_Total Mod 60)
            Else
                Process_in_Day.Late_TimeIn_Cut = Cut_Late(Process_in_Day.Late_Total)
            End If
            Process_in_Day.C_Late = 1
        Else
            Process_in_Day.Late_TimeIn_Cut = 0
            Process_in_Day.C_Late = 0
        End If
    End Sub

    ''' <summary>
    ''' Beforce_TimeOut_Cut from Beforce_Total the same way, by Cut_Beforce and ck_CutBeforceD.
    ''' </summary>
    Sub CutBeforce_()
        If Process_in_Day.Beforce_Total > 0 Then
            If drCutTime("ck_CutBeforceD") Then
                Process_in_Day.Beforce_TimeOut_Cut = Process_in_Day.Beforce_Total - Process_in_Day.Beforce_Total Mod 60 + Cut_Beforce(Process_in_Day.Beforce_Total Mod 60)
            Else
                Process_in_Day.Beforce_TimeOut_Cut = Cut_Beforce(Process_in_Day.Beforce_Total)
            End If
            Process_in_Day.C_Beforce = 1
        Else
            Process_in_Day.Beforce_TimeOut_Cut = 0
            Process_in_Day.C_Beforce = 0
        End If
    End Sub

    ''' <summary>
    ''' True for a marker character in front of a shift code ("+", "!", "*" ...): anything that is
    ''' not a letter or digit.
    ''' </summary>
    Function ck_SPChar(ByVal C As String) As Boolean
        Return C <> "" AndAlso Not Char.IsLetterOrDigit(C, 0)
    End Function

    ''' <summary>
    ''' True when an open resignation (loaded into ds_ck "Resign") falls on or before TDate.
    ''' </summary>
    Function CK_Resign(ByVal TDate As Date) As Boolean
        If ds_ck.Tables("Resign") Is Nothing Then Return False
        For Each drR As DataRow In ds_ck.Tables("Resign").Rows
            If IsDate(drR("Resigndate")) AndAlso CDate(drR("Resigndate")).Date <= TDate.Date Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Puts the planned shifts of TDate and of the next day (roster first, template second, as
    ''' Loadshift_oldDay reads them) into PersonID_Time.
    ''' </summary>
    Sub Loadshift(ByVal TDate As Date)
        If PersonID_Time Is Nothing Then PersonID_Time = New Person_ShiftTime
        Dim S1 As String = ""
        Dim S2 As String = Loadshift_oldDay(TDate, S1)
        If S1 = "" Then
            PersonID_Time.Shift_in_Day_1 = S2
            PersonID_Time.Shift_in_Day_2 = ""
        Else
            PersonID_Time.Shift_in_Day_1 = S1
            PersonID_Time.Shift_in_Day_2 = S2
        End If
        S1 = ""
        S2 = Loadshift_oldDay(TDate.AddDays(1), S1)
        PersonID_Time.Shift_Next_Day = If(S1 = "", S2, S1)
        ' Loadshift_oldDay also sets the template of the day it read; TDate's is the one wanted.
        Process_in_Day.ID_Shifttemplate = Shifttemplate(TDate)
    End Sub

    ''' <summary>
    ''' Company holidays of the person's plate (ds_ck "CompanyHoliday") on TDate and the next day.
    ''' </summary>
    Sub loadHoliday(ByVal TDate As Date)
        Dim drH() As DataRow = ds_ck.Tables("CompanyHoliday").Select("Holiday_Date = '" & M_Num.ConvertDateF(TDate) & "'")
        PersonID_Time.Ck_CompanyHoliday_Day = drH.Length > 0
        PersonID_Time.CompanyHoliday_Name = If(drH.Length > 0, drH(0)("Holiday_Note") & "", "")
        PersonID_Time.Ck_CompanyHoliday_NextDay = ds_ck.Tables("CompanyHoliday").Select("Holiday_Date = '" & M_Num.ConvertDateF(TDate.AddDays(1)) & "'").Length > 0
    End Sub

    ''' <summary>
    ''' A holiday swap of the person (TAP_ObmevikHoliday): a company holiday moved away from TDate
    ''' makes it a working day, one moved onto TDate makes it a company holiday.
    ''' </summary>
    Sub Ck_Chankholiday(ByVal TDate As Date)
        Dim dt As DataTable = ds_Table.Tables("TAP_ObmevikHoliday")
        If dt Is Nothing Then Exit Sub
        If dt.Select("DateObmevik = '" & M_Num.ConvertDateF(TDate) & "'").Length > 0 Then PersonID_Time.Ck_CompanyHoliday_Day = False
        If dt.Select("DateToObmevik = '" & M_Num.ConvertDateF(TDate) & "'").Length > 0 Then PersonID_Time.Ck_CompanyHoliday_Day = True
    End Sub

    ''' <summary>
    ''' The same swap for the next day, on its holiday flag. Returns a replacement for the next
    ''' day's shift code; a swap moves no shift, so the result is empty.
    ''' </summary>
    Function Ck_Chankholiday_Next(ByVal TDate As Date) As String
        Dim dt As DataTable = ds_Table.Tables("TAP_ObmevikHoliday")
        If dt Is Nothing Then Return ""
        If dt.Select("DateObmevik = '" & M_Num.ConvertDateF(TDate) & "'").Length > 0 Then PersonID_Time.Ck_CompanyHoliday_NextDay = False
        If dt.Select("DateToObmevik = '" & M_Num.ConvertDateF(TDate) & "'").Length > 0 Then PersonID_Time.Ck_CompanyHoliday_NextDay = True
        Return ""
    End Function

    ''' <summary>
    ''' Splits t1..t2 into result1, the minutes between 06:00 and 22:00, and result2, the night
    ''' minutes outside that window.
    ''' </summary>
    Sub GetDate(ByVal t1 As DateTime, ByVal t2 As DateTime)
        result1 = 0 : result2 = 0
        Dim t As DateTime = t1
        While t < t2
            If t.Hour >= 6 And t.Hour < 22 Then result1 += 1 Else result2 += 1
            t = t.AddMinutes(1)
        End While
    End Sub

    ''' <summary>
    ''' save_STI's line for the ELLEDOR report: one Tmp_ReportELLEDOR row per year, month, cost
    ''' center, person and Type_, the day of WorkDay picking the D and M columns.
    ''' </summary>
    Public Sub save_ELLEDOR(ByVal CMID As Double, ByVal type_ As String, ByVal val_ As Double, ByVal Name_ As String, ByVal ProjectCode As String, ByVal CkMachint As Integer)
        ModulClass.cExecute.BeginTransaction()
        cmdsqlStr = "IF EXISTS(SELECT * FROM Tmp_ReportELLEDOR Where TYear=@TYear and TMonth=@TMonth and CMID=@CMID and PersonID=@PersonID and Type_=@Type_  )" & vbCrLf
        cmdsqlStr &= " update Tmp_ReportELLEDOR  set D" & Process_in_Day.WorkDay.Day & "=@D_  ,M" & Process_in_Day.WorkDay.Day & "=@M_ ,NameProject=@NameProject   ,ProjectCode=@ProjectCode " & vbCrLf
        cmdsqlStr &= " Where TYear=@TYear and TMonth=@TMonth and CMID=@CMID and PersonID=@PersonID and Type_=@Type_ " & vbCrLf
        cmdsqlStr &= " else" & vbCrLf
        cmdsqlStr &= " INSERT INTO [Tmp_ReportELLEDOR]([TYear],[TMonth],[CMID],[PersonID],[Type_],[D" & Process_in_Day.WorkDay.Day & "],[NameProject],[M" & Process_in_Day.WorkDay.Day & "],ProjectCode )"
        cmdsqlStr &= " VALUES(@TYear,@TMonth,@CMID,@PersonID,@Type_,@D_,@NameProject,@M_,@ProjectCode )"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@TYear", "I", Process_in_Day.WorkDay.Year)
        cExecute.sqlParameter_Value("@TMonth", "I", Process_in_Day.WorkDay.Month)
        cExecute.sqlParameter_Value("@CMID", "I", CMID)
        cExecute.sqlParameter_Value("@PersonID", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@Type_", "NV", type_)
        If CkMachint = 0 Then
            cExecute.sqlParameter_Value("@D_", "F", CLng(Fix(val_)) \ 60 + (val_ Mod 60) / 100)
        Else
            cExecute.sqlParameter_Value("@D_", "F", val_ / 100)
        End If
        cExecute.sqlParameter_Value("@NameProject", "NV", Name_)
        cExecute.sqlParameter_Value("@M_", "F", val_)
        cExecute.sqlParameter_Value("@ProjectCode", "NV", ProjectCode)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.CommitNoClose()
    End Sub

    ''' <summary>
    ''' Work carried over into this day (TAP_Unfinish_Work): its rows for the person and day, noted
    ''' in Process_in_Day.Unfinish_Work.
    ''' </summary>
    Sub Ck_TAP_Unfinish_Work()
        Dim dt As DataTable = LoadPersonDay("TAP_Unfinish_Work", "SELECT * FROM TAP_Unfinish_Work WHERE PersonID=@PersonID AND Date_=@Date_")
        If dt.Rows.Count > 0 Then Process_in_Day.Unfinish_Work = dt.Rows(0)("Note_") & ""
    End Sub

    ''' <summary>
    ''' Carried-over work used on this day (TAP_Unfinish_Work_Use), read by the OT steps, noted in
    ''' Process_in_Day.Unfinish_Work_US.
    ''' </summary>
    Sub Ck_TAP_Unfinish_Work_Us()
        Dim dt As DataTable = LoadPersonDay("TAP_Unfinish_Work_Use", "SELECT * FROM TAP_Unfinish_Work_Use WHERE PersonID=@PersonID AND Date_=@Date_")
        If dt.Rows.Count > 0 Then Process_in_Day.Unfinish_Work_US = dt.Rows(0)("Note_") & ""
    End Sub

    Private Function LoadPersonDay(ByVal Table As String, ByVal Sql As String) As DataTable
        Dim dt As DataTable = da_Table.GetDataTable(Sql, Table, New SqlParameter() {New SqlParameter("@PersonID", TmpPersonID), New SqlParameter("@Date_", Process_in_Day.WorkDay.Date)})
        If ds_Table.Tables.Contains(Table) Then ds_Table.Tables.Remove(Table)
        ds_Table.Tables.Add(dt)
        Return dt
    End Function

    ''' <summary>
    ''' Full-day leave (Leave_type 1) approved for Tdate on this shift: the shift's minutes go to
    ''' the leave kind, into LeaveI when it is paid (Type_Money) and LeaveD otherwise. True when
    ''' the day is taken as leave.
    ''' </summary>
    Function Cal_LeaveFullTime(ByVal Tdate As Date) As Boolean
        Dim dra() As DataRow = LeaveRows(1, "(Leave_DateS <= '" & M_Num.ConvertDateF(Tdate.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(Tdate.Date) & "')")
        If dra.Length = 0 Then Return False
        AddLeave(dra(0), If(Shift_in_Day1.Total_TimeShift > 0, Shift_in_Day1.Total_TimeShift, Companysetup.HP_PersonID))
        Process_in_Day.CkTypeLeave_Full = True
        Return True
    End Function

    ''' <summary>
    ''' Leave of the first half of the shift (Leave_type 3) on Tdate: TimeIn to the break.
    ''' </summary>
    Function Cal_LeaveTime_2(ByVal Tdate As Date) As Boolean
        Dim dra() As DataRow = LeaveRows(3, "(Leave_DateS >= '" & M_Num.ConvertDateF(Tdate.Date) & "') AND (Leave_DateS < '" & M_Num.ConvertDateF(Tdate.Date.AddDays(1)) & "')")
        If dra.Length = 0 Then Return False
        AddLeave(dra(0), DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS))
        Process_in_Day.CkTypeLeave_HA_Money = dra(0)("Type_Money") = True
        Return True
    End Function

    ''' <summary>
    ''' Leave of the second half of the shift (Leave_type 4) on Tdate: the break's end to TimeOut.
    ''' </summary>
    Function Cal_LeaveTime_3(ByVal Tdate As Date) As Boolean
        Dim dra() As DataRow = LeaveRows(4, "(Leave_DateS >= '" & M_Num.ConvertDateF(Tdate.Date) & "') AND (Leave_DateS < '" & M_Num.ConvertDateF(Tdate.Date.AddDays(1)) & "')")
        If dra.Length = 0 Then Return False
        AddLeave(dra(0), DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut))
        Process_in_Day.CkTypeLeave_HB_Money = dra(0)("Type_Money") = True
        Return True
    End Function

    ''' <summary>
    ''' The person's approved leave of one type for this shift (Shift_Order 1 for the first, 0 for
    ''' the second, as CallLeaveP reads them) matching the date condition.
    ''' </summary>
    Private Function LeaveRows(ByVal LeaveType As Integer, ByVal DateCond As String) As DataRow()
        Dim Order As String = If(Process_in_Day.OrderShift_in_day = "2", "0", "1")
        Return ds_ck.Tables("LeaveOtherTime").Select("PersonID=" & TmpPersonID & " and Leave_type=" & LeaveType & " and Shift_Order=" & Order & " and " & DateCond)
    End Function

    Private Sub AddLeave(ByVal dr As DataRow, ByVal MM As Integer)
        If MM < 0 Then MM = 0
        If dr("Type_Money") = True Then
            Process_in_Day.Memo_LeaveI(dr("ID_Leave")) = Process_in_Day.Memo_LeaveI(dr("ID_Leave")) & " " & dr("Leave_Memo")
            Process_in_Day.LeaveI(dr("ID_Leave")) += MM
        Else
            Process_in_Day.Memo_LeaveD(dr("ID_Leave")) = Process_in_Day.Memo_LeaveD(dr("ID_Leave")) & " " & dr("Leave_Memo")
            Process_in_Day.LeaveD(dr("ID_Leave")) += MM
        End If
    End Sub

    ''' <summary>
    ''' Clock-in and clock-out of the shift from the punches SelectTime left in draTime: the
    ''' earliest is the clock-in and the latest the clock-out; a single punch is the clock-in when
    ''' nearer the shift's start, otherwise the clock-out. Their statuses and machines go to
    ''' STimeinout(1..2) and SMachine(1..2).
    ''' </summary>
    Sub CalTime_Case1()
        Process_in_Day.Time_in = Nothing
        Process_in_Day.Time_Out = Nothing
        Dim P As New List(Of DataRow)
        If draTime IsNot Nothing Then P.AddRange(draTime)
        P.Sort(Function(a, b) CDate(a("DateInOut")).CompareTo(CDate(b("DateInOut"))))
        Dim drIn As DataRow = Nothing, drOut As DataRow = Nothing
        If P.Count >= 2 Then
            drIn = P(0) : drOut = P(P.Count - 1)
        ElseIf P.Count = 1 Then
            Dim T As Date = P(0)("DateInOut")
            If Math.Abs(DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, T)) <= Math.Abs(DateDiff(DateInterval.Minute, T, Shift_in_Day1.TimeOut)) Then
                drIn = P(0)
            Else
                drOut = P(0)
            End If
        End If
        If drIn IsNot Nothing Then
            Process_in_Day.Time_in = drIn("DateInOut")
            Process_in_Day.STimeinout(1) = drIn("ID_SInOut") & ""
            Process_in_Day.SMachine(1) = drIn("MachineNo") & ""
        End If
        If drOut IsNot Nothing Then
            Process_in_Day.Time_Out = drOut("DateInOut")
            Process_in_Day.STimeinout(2) = drOut("ID_SInOut") & ""
            Process_in_Day.SMachine(2) = drOut("MachineNo") & ""
        End If
        Process_in_Day.CkNO_TimeIn = drIn Is Nothing
        Process_in_Day.CkNO_TimeOut = drOut Is Nothing
    End Sub

    ''' <summary>
    ''' The day's credited (C_inc) and deducted (C_Dec) minutes before the cuts: on a working day
    ''' with neither clock-in nor clock-out the part of the day not on leave is deducted, otherwise
    ''' it is credited; days off count neither. The steps after it balance the two with the leave.
    ''' </summary>
    Sub Count_Day()
        Process_in_Day.C_inc = 0
        Process_in_Day.C_Dec = 0
        If Process_in_Day.TypeOT <> "N" Then Exit Sub
        Dim Rest As Integer = Companysetup.HP_PersonID - Process_in_Day.TLeaveD - Process_in_Day.TLeaveI
        If Rest < 0 Then Rest = 0
        If Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing And Not Process_in_Day.CkTypeLeave_Full Then
            Process_in_Day.C_Dec = Rest
        Else
            Process_in_Day.C_inc = Rest
        End If
    End Sub

    ''' <summary>
    ''' Late for a clock-in past the first half of the shift (or, with none, the first swipe after
    ''' the break): counted as CalLate_Case1 counts it, from the start of lateness to that time,
    ''' less the part of the break it covers.
    ''' </summary>
    Sub CalLate_AllDay()
        Dim T As Date = If(Process_in_Day.Time_in <> Nothing, Process_in_Day.Time_in, TimeIn_NextBreak)
        If T = Nothing Then Exit Sub
        Dim StartLate As Date = Shift_in_Day1.Sine_Late
        If ds_Table.Tables("TAM_CutTime").Rows(0)("Ck_FirstLate") = True Then StartLate = Shift_in_Day1.TimeIn.AddMinutes(1)
        If T < StartLate Then Exit Sub
        Dim Late As Integer = CInt(DateDiff(DateInterval.Minute, StartLate, T) + 1)
        If T >= Shift_in_Day1.TimebreakE Then
            Late -= Shift_in_Day1.Total_BreakMinute
        ElseIf T > Shift_in_Day1.TimebreakS Then
            Late -= CInt(DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakS, T))
        End If
        Process_in_Day.Late_Total = Math.Max(Late, 0)
    End Sub
End Class
