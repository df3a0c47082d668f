Partial Public Class frmCalService
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every input from the form's controls. It returns without the closing message when the
    ''' group filter has no group chosen or when the company has no config row.
    ''' </summary>
    Sub CalServiceHotel()
        ' Databases of the Pat case are handled wholly by CalServiceHotel_quavolix, and nothing
        ' below runs for them.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = enTypeCase.Pat Then
            CalServiceHotel_quavolix()
            Exit Sub
        End If

        ' Lop(0) holds the number of person rows and Lop(1) the rows done so far; together they
        ' drive the progress-bar percentage.
        Dim Lop() As Long = New Long(2) {}
        Dim AddNumber, AddNumber1, AddNumber2, y, sumA As Double
        Dim k As Integer
        Dim DS_Name As String
        Dim ckRecidency As Integer
        Dim Value_Service(3) As String
        ' These arrays are filled from index 1, so index 0 keeps its default. CkLeave(x) marks
        ' which of the 20 leave types are charged, and Day_Leave(x) is the free allowance in days
        ' for that type.
        Dim CkLeave(20) As Boolean
        Dim Day_Leave(20) As Double
        ' Five late bands: start minutes (S), end minutes (E) and a deduction percent (D).
        Dim XLateS(5) As Integer
        Dim XLateE(5) As Integer
        Dim XLateD(5) As Integer

        Dim x, nDay, DayIn, DayOut As Integer
        Dim rowService As DataRow
        Dim CK_L, CK_B As Double
        Dim D_W As Double
        Dim DecMoney As Double
        Dim ckLate, ckLateTime, ckBefor As String

        ' Reset first so that a config without the DecServiceProrate column, or with no row,
        ' leaves prorating off.
        DecServiceProrate = False
        Try
            ' Clear sits in a Try because the named table does not exist on the first run;
            ' GetDataset then refills the table under the same name.
            ds_Table.Tables("TAP_Config_servicLeave").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "Select * from TAP_Config_servicLeave Where id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Config_servicLeave", False)
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then
            ' Only the first config row is read. Appending "" before Val turns a null column into
            ' 0.
            For x = 1 To 20
                CkLeave(x) = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("L" & x)
                Day_Leave(x) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("DayL" & x) & "")
            Next
        End If

        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count > 0 Then

            For x = 1 To 5
                XLateS(x) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & x & "S") & "")
                XLateE(x) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & x & "E") & "")
                XLateD(x) = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Late" & x & "D") & "")
            Next
        End If

        Try
            ' The Try also covers an empty table, since Rows(0) throws when there is no row.
            DecServiceProrate = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("DecServiceProrate")
        Catch ex As Exception
            DecServiceProrate = False
        End Try

        Try
            ds_Table.Tables("TAM_SETService").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Three filter modes: all persons, a range on the PNT_Person.Cmb<n>ID column picked by
        ' mcc_SelectGroup, or a range of person codes in which single quotes are doubled. Group
        ' mode with nothing selected exits before any work is done.
        If rdb_All.Checked = True Then
            DS_Name = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                Exit Sub
            End If
            ' A group value of 0 or less adds no range, so DS_Name stays unassigned and
            ' contributes nothing when it is concatenated below.
            If mcc_SelectGroup.Value > 0 Then
                DS_Name = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If

        End If
        If rdb_IDEmp.Checked = True Then
            DS_Name = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ' The base condition is always placed in front of the chosen range: resign status 1,
        ' delete flag 1, and the login company only.
        DS_Name = "  Where    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & DS_Name

        ' The inner join keeps only persons who have a TAM_SETService row. Ordering by person code
        ' fixes both the processing order and the order of the progress text.
        sqlStr = LoginTime.sqlPersonName & " ,PNT_Person.Salary,PNT_Person.TypeProcessSalary,PNT_Person.StartDate" _
        & " ,TAM_SETService.*  ,1 as ck1 " _
   & LoginTime.sqlForm _
  & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " _
    & DS_Name _
     & "  Order by PNT_Person.PersonCode "


        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)

        ' With RadioButton1, TextBox1 is a pool to be split; otherwise TextBox1 is the amount for
        ' each person. Under Tiger_8 the pool is split only among persons whose StartDate plus 30
        ' days is on or before the period end. Example: a pool of 10000 and 4 such persons gives
        ' 2500.00. Format with "##.00" rounds the quotient to two decimals before it is stored
        ' back as a Double.
        If RadioButton1.Checked = True Then

            D_W = 0
            If LoginTime.TypeProcess = enTypeProcess.Tiger_8 Then

                For Each rowService In ds_Table.Tables("TAM_SETService").Rows
                    ' The empty Then branch means only persons who have reached 30 days by the end
                    ' date are counted.
                    If rowService("StartDate").AddDays(30) > CalendarCombo2.Value.Date Then
                    Else

                        D_W = D_W + 1
                    End If

                Next

                If D_W > 0 Then
                    AddNumber = Format((Val(TextBox1.Text) / D_W), "##.00")
                Else
                    AddNumber = 0
                End If
            Else
                ' With no person rows AddNumber keeps its default of 0.
                If ds_Table.Tables("TAM_SETService").Rows.Count > 0 Then AddNumber = Format(Val(TextBox1.Text) / ds_Table.Tables("TAM_SETService").Rows.Count, "##.00")
            End If

        Else

            AddNumber = Val(TextBox1.Text)
        End If
        ' Persons are already loaded at this point, but without a config row nothing is calculated
        ' or saved, and no message is shown.
        If ds_Table.Tables("TAP_Config_servicLeave").Rows.Count = 0 Then
            Exit Sub
        End If
        ' Value_Service(2) keeps the base so that each saved gross text can show it in brackets.
        Value_Service(2) = AddNumber & ""
        Save_M(ds_Table.Tables("TAM_SETService").Rows.Count, AddNumber)
        Lop(0) = 0 'จากเรคคอร์ด
        Lop(1) = 0 'นับในแต่ล่ะบุคลากร
        Lop(2) = 0 '%Progressbar
        XtraProgressBar1.BarValue = 0
        Lop(0) = ds_Table.Tables("TAM_SETService").Rows.Count
        ' y holds the base for the whole loop, because AddNumber is reset from y and then changed
        ' on every row.
        y = AddNumber
        Del_Data()

        Dim ConfigBehave As String
        ' BHConfig is pasted directly into an IN(...) list of behaviour types; when it is empty
        ' the warning step is skipped.
        ConfigBehave = ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig") & ""
        ' Each BHConfig1..4 holds "min,max,percent". The ",,," suffix ensures at least three
        ' elements, so an empty setting reads as 0,0,0. Example: "2,3,10" adds 10% for 2 or 3
        ' warnings.
        Dim BH = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig1") & ",,,", ",")
        Dim BH1 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig2") & ",,,", ",")
        Dim BH2 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig3") & ",,,", ",")
        Dim BH3 = Split(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("BHConfig4") & ",,,", ",")

        ' Split gives String arrays, so each element is stored back as the text of its Val. The
        ' later comparisons with k then convert that text to a number.
        For x = 0 To BH.Length - 1
            BH(x) = Val(BH(x) & "")
        Next
        For x = 0 To BH1.Length - 1
            BH1(x) = Val(BH1(x) & "")
        Next
        For x = 0 To BH2.Length - 1
            BH2(x) = Val(BH2(x) & "")
        Next
        For x = 0 To BH3.Length - 1
            BH3(x) = Val(BH3(x) & "")
        Next

        For Each rowService In ds_Table.Tables("TAM_SETService").Rows
            ' The per-person gross, deduction and bracketed note start from zero on each row.
            Value_Service(3) = 0
            Value_Service(1) = 0
            Value_Service(0) = 0

            AddNumber = y
            AddNumber1 = 0
            ckLate = ""
            ckRecidency = 0
            sumA = 0
            ' D_PM is the day count for the rate whenever DecServiceProrate is off.
            nDay = LoginTime.D_PM

            ' A positive Money_Service on the person acts as a floor above the base. Example: base
            ' 1500 and Money_Service 2000 gives 2000. Without one, a non-zero LowBath above the
            ' base lifts the amount to LowBath. The trailing space is ignored by Val.
            If Val(rowService("Money_Service") & " ") > 0 Then
                If AddNumber < Val(rowService("Money_Service") & " ") Then
                    AddNumber = Val(rowService("Money_Service") & " ")
                End If
            Else
                If Not Val(LowBath.Text & "") = 0 Then
                    If Val(LowBath.Text & "") > y Then
                        AddNumber = Val(LowBath.Text & "")
                    End If
                End If
            End If
            ' Under Tiger_8 a person who reaches 30 days only after the period end gets 0. If the
            ' 30th day falls inside the period, the amount is prorated by the inclusive days from
            ' that date to the end over D_PM and capped at y, and sumA keeps the cut so it can be
            ' added to the deductions later. Example: D_PM 30, base 3000 and 10 days left gives
            ' 1000, so sumA is 2000.
            If LoginTime.TypeProcess = enTypeProcess.Tiger_8 Then
                If rowService("StartDate").AddDays(30) > CalendarCombo2.Value.Date Then
                    AddNumber = 0
                    ckLate = ckLate & "ไม่ครบวันทำงาน[30]"
                Else
                    If rowService("StartDate").AddDays(30) >= CalendarCombo1.Value.Date And rowService("StartDate").AddDays(30) <= CalendarCombo2.Value.Date Then
                        AddNumber = (AddNumber / LoginTime.D_PM) * (DateDiff(DateInterval.Day, rowService("StartDate").AddDays(30), CalendarCombo2.Value) + 1)
                        If AddNumber > y Then
                            AddNumber = y
                        End If
                        sumA = y - AddNumber
                        ckLate = ckLate & "วันทำงาน[" & DateDiff(DateInterval.Day, rowService("StartDate").AddDays(30), CalendarCombo2.Value) + 1 & "][" & sumA & "]"
                    End If
                End If
            End If

            AddNumber2 = 0
            DayIn = 0
            ' A start after the period saves a zero record through Save_Data, and the row is done.
            If ckprorate = True Then
                If Trim(rowService("StartDate") & "") <> "" AndAlso rowService("StartDate").date > CalendarCombo2.Value.Date Then
                    Call Save_Data(rowService("PersonID"), 0, "", "", "", "")
                    Continue For
                Else

                    ' A start after the first day of the period prorates by inclusive days.
                    ' Example: a 30-day period with a start on the 21st gives DayIn 10, so
                    ' 3000/30*10 = 1000, and AddNumber2 = y - 1000.
                    If Trim(rowService("StartDate") & "") <> "" Then
                        'ถ้าวันเริ่มงานมากกว่าวันที่เลือก จะไม่คำนวณเงิน ข้อมูลจะ 0

                        If rowService("StartDate").date > CalendarCombo1.Value.Date And rowService("StartDate").date <= CalendarCombo2.Value.Date Then
                            DayIn = DateDiff(DateInterval.Day, rowService("StartDate").date, CalendarCombo2.Value.Date) + 1
                            AddNumber = (AddNumber / (DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date) + 1)) * DayIn
                            AddNumber2 = y - AddNumber
                            ckLate = ckLate & "เริ่มงานในรอบ " & Format(rowService("StartDate"), "dd/MM/yy") & " = " & DayIn & " วัน"
                        End If
                    End If

                    Try
                        ds_Table.Tables("Resign").Clear()
                        Reset()
                    Catch ex As Exception

                    End Try
                    ' Only resignations with ResignStatus 0 whose date falls inside the period are
                    ' found.
                    sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & rowService("PersonID") & "" _
                         & " and  ( Resigndate >= '" & M_Num.ConvertDate(CalendarCombo1.Value.Date) & "' " _
                        & "    and Resigndate <= '" & M_Num.ConvertDate(CalendarCombo2.Value.Date) & "'   )  "

                    da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                    If ds_Table.Tables("Resign").Rows.Count > 0 Then
                        ' DayOut counts from the period start (or the start date inside it) to the
                        ' resign date, not inclusive, so resigning on the first day gives 0.
                        ' Example: a 31-day period with resignation on the 11th gives DayOut 10, so
                        ' the share becomes AddNumber/31*10. Only the first returned row is used.
                        If DayIn > 0 Then
                            DayOut = DateDiff(DateInterval.Day, rowService("StartDate").date, ds_Table.Tables("Resign").Rows(0)("Resigndate"))
                            AddNumber = AddNumber / DayIn * DayOut
                        Else
                            DayOut = DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, ds_Table.Tables("Resign").Rows(0)("Resigndate"))
                            AddNumber = (AddNumber / (DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date) + 1)) * DayOut
                        End If
                        AddNumber2 = y - AddNumber
                        ckLate = ckLate & "ออกงานในรอบ " & Format(ds_Table.Tables("Resign").Rows(0)("Resigndate"), "dd/MM/yy") & " = " & DayOut & " วัน"
                    End If
                End If
                AddNumber2 = Format(AddNumber2, CkDigi)
            End If
            ' CkDigi is a format string, so this rounds the share to the configured digits before
            ' any deductions are taken.
            AddNumber = Format(AddNumber, CkDigi)

            Lop(1) = Lop(1) + 1
            ' The bar is moved only while it is below BarMax. Example: row 25 of 50 sets it to 50.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Lop(1) / Lop(0) * 100)
                XtraProgressBar1.TextBegin = rowService("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            'ขาดงาน ขาด สาย  ออกก่อน ลา

            sqlStr = " , sum(LeaveI1+LeaveD1) as L1 " _
                & ", sum(LeaveI2+LeaveD2) as L2 " _
                & ", sum(LeaveI3+LeaveD3) as L3 " _
                & ", sum(LeaveI4+LeaveD4) as L4 " _
                & ", sum(LeaveI5+LeaveD5) as L5 " _
                & ", sum(LeaveI6+LeaveD6) as L6 " _
                & ", sum(LeaveI7+LeaveD7) as L7 " _
                & ", sum(LeaveI8+LeaveD8) as L8 " _
                & ", sum(LeaveI9+LeaveD9) as L9 " _
                & ", sum(LeaveI10+LeaveD10) as L10 " _
                & ", sum(LeaveI11+LeaveD11) as L11 " _
                & ", sum(LeaveI12+LeaveD12) as L12 " _
                & ", sum(LeaveI13+LeaveD13) as L13 " _
                & ", sum(LeaveI14+LeaveD14) as L14 " _
                & ", sum(LeaveI15+LeaveD15) as L15 " _
                & ", sum(LeaveI16+LeaveD16) as L16 " _
                & ", sum(LeaveI17+LeaveD17) as L17 " _
                & ", sum(LeaveI18+LeaveD18) as L18 " _
                & ", sum(LeaveI19+LeaveD19) as L19 " _
                & ", sum(LeaveI20+LeaveD20) as L20 "

            Try
                ds_Table.Tables("T").Clear()
                Reset()
            Catch ex As Exception

            End Try

            ' Limits the time rows to this person and to the selected period, with both ends
            ' inclusive.
            DS_Name = "  Where   PNT_Person.PersonID =" & rowService("PersonID") & " " _
                & " and   TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(CalendarCombo1.Value) & "' AND '" & M_Num.ConvertDate(CalendarCombo2.Value) & "' "

            ' Sums per person over TAM_TimeDay: each leave type as LeaveI+LeaveD, late and early
            ' cut minutes, absence, and total leave. Because of the inner join, a person with no
            ' day rows returns no row, and every figure then stays 0.
            sqlStr = "Select PNT_Person.PersonID " _
              & sqlStr _
               & ", sum(Late_TimeIn_Cut) as CL,sum(Beforce_TimeOut_Cut) as CB  , SUM(TAM_TimeDay.C_DayAbs_D) as Abs ,SUM(TAM_TimeDay.TLeaveD) as LD " _
              & LoginTime.sqlForm _
              & "  INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID " _
              & "  INNER Join TAM_TimeDay ON  PNT_Person.PersonID =  TAM_TimeDay.PersonID " _
              & DS_Name _
              & "  group by PNT_Person.PersonID,PNT_Person.TypeProcessSalary "
            da_Table.GetDataset(ds_Table, sqlStr, "T", False)
            ' These accumulators are reset for each person; D_W is reused here to hold excess
            ' leave days, where earlier it was a person count.
            CK_L = 0
            CK_B = 0
            D_W = 0

            L(1) = 0 '' ขาด
            L(2) = 0
            L(3) = 0
            L(4) = 0

            ' Slots 1 to 4 take absence, total leave, late minutes and early minutes.
            If ds_Table.Tables("T").Rows.Count > 0 Then
                L(1) = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
                L(2) = Val(ds_Table.Tables("T").Rows(0)("LD") & "")
                L(3) = Val(ds_Table.Tables("T").Rows(0)("CL") & "")
                L(4) = Val(ds_Table.Tables("T").Rows(0)("CB") & "")

                ' Absence is turned into days by dividing by HP_M for TypeProcessSalary "M" and by
                ' HP_D otherwise, then rounded to two decimals. Example: 960 with HP_D 480 gives
                ' 2.00.
                CK_L = Val(ds_Table.Tables("T").Rows(0)("Abs") & "")
                If rowService("TypeProcessSalary") = "M" Then
                    If CK_L > 0 Then CK_L = CK_L / LoginTime.HP_M
                Else
                    If CK_L > 0 Then CK_L = CK_L / LoginTime.HP_D
                End If
                CK_L = Val(Format(CK_L, "0.00") & "")

                ' Only leave types flagged in CkLeave count, and only the part above the free
                ' allowance is added. Example: an allowance of 1 and 2.5 days used adds 1.5. Use
                ' exactly equal to the allowance adds 0.
                For x = 1 To 20
                    If CkLeave(x) = True Then
                        CK_B = Val(ds_Table.Tables("T").Rows(0)("L" & x) & "")
                        If CK_B > 0 Then
                            If rowService("TypeProcessSalary") = "M" Then
                                If CK_B / LoginTime.HP_M >= Day_Leave(x) Then D_W = D_W + ((CK_B / LoginTime.HP_M) - Day_Leave(x))
                            Else
                                If (CK_B / LoginTime.HP_D) >= Day_Leave(x) Then D_W = D_W + ((CK_B / LoginTime.HP_D) - Day_Leave(x))
                            End If
                        End If
                    End If
                Next
            End If
            ' Minutes become hh:mm by integer division and Mod. Example: 135 gives "02:15".
            If L(3) > 0 Then
                ckLateTime = Format(L(3) \ 60, "00") & ":" & Format(L(3) Mod 60, "00")
            Else
                ckLateTime = ""
            End If
            If L(4) > 0 Then
                ckBefor = Format(L(4) \ 60, "00") & ":" & Format(L(4) Mod 60, "00")
            Else
                ckBefor = ""
            End If
            'สาย 
            If XLateS(1) > 0 And (L(3) >= XLateS(1) And L(3) <= XLateE(1)) Then
                AddNumber1 = XLateD(1)
                ckLate = ckLate & ",สาย[" & L(3) & "][" & XLateD(1) & "%]"
            End If

            If XLateS(2) > 0 And (L(3) >= XLateS(2) And L(3) <= XLateE(2)) Then
                AddNumber1 = XLateD(2)
                ckLate = ckLate & ",สาย[" & L(3) & "][" & XLateD(2) & "%]"
            End If

            If XLateS(3) > 0 And (L(3) >= XLateS(3) And L(3) <= XLateE(3)) Then
                AddNumber1 = XLateD(3)
                ckLate = ckLate & ",สาย[" & L(3) & "][" & XLateD(3) & "%]"
            End If

            If XLateS(4) > 0 And (L(3) >= XLateS(4) And L(3) <= XLateE(4)) Then
                AddNumber1 = XLateD(4)
                ckLate = ckLate & ",สาย[" & L(3) & "][" & XLateD(4) & "%]"
            End If

            If XLateS(5) > 0 And L(3) >= XLateS(5) Then
                AddNumber1 = XLateD(5)
                ckLate = ckLate & ",สาย[" & L(3) & "][" & XLateD(5) & "%]"
            End If

            ' The warning count k is the number of PNT_Behave rows of the listed types in the
            ' period. Unlike the late bands, each of the four ranges that holds k adds its
            ' percent, so overlapping ranges stack.
            If Not ConfigBehave = "" Then
                k = 0
                Try
                    ds_Table.Tables("CHoliday").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                sqlStr = "  SELECT PersonID, BehaveDate, BehaveTypeID " _
                            & " FROM  PNT_Behave    " _
                        & " WHERE  ( BehaveTypeID in(" & ConfigBehave & ")  )  and  BehaveDate  BETWEEN  '" & M_Num.ConvertDate(CalendarCombo1.Value) & "'" _
                    & " AND '" & M_Num.ConvertDate(CalendarCombo2.Value) & "'  AND  PersonID = " & rowService("PersonID")
                da_Table.GetDataset(ds_Table, sqlStr, "CHoliday", False)
                k = ds_Table.Tables("CHoliday").Rows.Count

                ' A range read as 0,0 matches k = 0 but adds 0%.
                If k >= BH(0) And k <= BH(1) Then
                    AddNumber1 = AddNumber1 + Val((BH(2) & ""))
                    ckLate = ckLate & ",ใบเตือน[" & k & "][" & Val((BH(2) & "")) & "%]"
                End If
                If k >= BH1(0) And k <= BH1(1) Then
                    AddNumber1 = AddNumber1 + Val(BH1(2) & "")
                    ckLate = ckLate & ",ใบเตือน[" & k & "][" & Val(BH1(2) & "") & "%]"
                End If
                If k >= BH2(0) And k <= BH2(1) Then
                    AddNumber1 = AddNumber1 + Val(BH2(2) & "")
                    ckLate = ckLate & ",ใบเตือน[" & k & "][" & Val(BH2(2) & "") & "%]"
                End If
                If k >= BH3(0) And k <= BH3(1) Then
                    AddNumber1 = AddNumber1 + Val(BH3(2) & "")
                    ckLate = ckLate & ",ใบเตือน[" & k & "][" & Val(BH3(2) & "") & "%]"
                End If
            End If

            Dim MaAbs As Double
            '////ขาด 
            Dim LeavMoney As Double
            Dim MoneyL As Double 'ลา
            Dim EarlyMoney As Double ' ออกก่อน 
            Dim LateMoney As Double ' มาสาย 

            LeavMoney = 0
            MoneyL = 0
            LateMoney = 0
            EarlyMoney = 0
            MaAbs = 0

            ' The rate base is the share itself under Tiger_คนเงินเดือน and the person's Salary
            ' otherwise, unless prorating below replaces it.
            If LoginTime.TypeProcess = enTypeProcess.Tiger_คนเงินเดือน Then
                MaAbs = AddNumber
            Else
                MaAbs = Val(rowService("Salary") & "")
            End If
            ' nDay becomes the period length, or Fix_Day when it is positive. It is replaced by
            ' the days from the start date, or by the days up to resignation (from the start date
            ' when that is inside the period), when those fall inside the period. Monthly persons
            ' use the whole share as the rate base; others use the share per day.
            If DecServiceProrate = True Then 'คำนวณเงินเดือนตาม sp
                nDay = DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date) + 1
                Try
                    If Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Fix_Day") & "") > 0 Then
                        nDay = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("Fix_Day") & "")
                    End If
                Catch ex As Exception

                End Try
                If Trim(rowService("StartDate") & "") <> "" AndAlso (rowService("StartDate").date > CalendarCombo1.Value.Date And rowService("StartDate").date <= CalendarCombo2.Value.Date) Then
                    nDay = DateDiff(DateInterval.Day, rowService("StartDate").date, CalendarCombo2.Value.Date) + 1
                End If
                'ตัดเงิน Resign
                Try
                    ds_Table.Tables("Resign").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & rowService("PersonID") & "" _
                     & " and  ( Resigndate >= '" & M_Num.ConvertDate(CalendarCombo1.Value.Date) & "' " _
                    & "    and Resigndate <= '" & M_Num.ConvertDate(CalendarCombo2.Value.Date) & "'   )  "

                da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                If ds_Table.Tables("Resign").Rows.Count > 0 Then
                    If Trim(rowService("StartDate") & "") <> "" AndAlso (rowService("StartDate").date > CalendarCombo1.Value.Date And rowService("StartDate").date <= CalendarCombo2.Value.Date) Then
                        nDay = DateDiff(DateInterval.Day, rowService("StartDate").date, ds_Table.Tables("Resign").Rows(0)("Resigndate"))
                    Else
                        nDay = DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, ds_Table.Tables("Resign").Rows(0)("Resigndate"))
                    End If

                End If


                If rowService("TypeProcessSalary") & "" = "M" Then
                    MaAbs = AddNumber
                Else
                    MaAbs = AddNumber / nDay
                End If

            End If
            ' The day count used for the rate is always added to the note; without prorating it is
            ' D_PM.
            ckLate = ckLate & "(รอบวันทำงาน " & nDay & ")"

            Dim ck_Round As Integer
            ck_Round = 0

            ' cklateover1 is both the threshold and the grace that is subtracted. Example: a
            ' threshold of 15 with 40 late minutes charges 25, while 10 late minutes charges
            ' nothing.
            ck_Round = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("cklateover1") & "")

            ' Deductions are computed only when the share is above 0.
            If AddNumber > 0 Then   'เก็บเงิน 
                'เช็คสาย อ่อน   ก่อน 
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("cklateover") = True Then ''ถ้าให้ปัดเศษ
                    If L(3) >= ck_Round Then
                        L(3) = L(3) - (Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("cklateover1") & ""))
                        If L(3) < 0 Then L(3) = 0

                        If rowService("TypeProcessSalary") & "" = "M" Then
                            ' Late money is minutes times a per-minute rate: MaAbs/nDay/HP_M for
                            ' monthly persons and MaAbs/HP_D otherwise. Example: MaAbs 3000, nDay
                            ' 30, HP_M 480 and 25 minutes gives 5.21.
                            LateMoney = L(3) * (MaAbs / nDay / LoginTime.HP_M)
                        Else
                            LateMoney = L(3) * (MaAbs / LoginTime.HP_D)
                        End If
                        LateMoney = Format(LateMoney, CkDigi)
                        ckLate = ckLate & ",สาย[" & L(3) & "][" & LateMoney & "]"
                    End If
                End If

                ''''ออกก่อน
                If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = enTypeCase.FrtSocket Then
                    'ไม่คิด
                Else
                    ' Unlike late minutes, any early minutes above 0 are charged once the
                    ' ckBeforceover1 grace has been taken off, with the same per-minute rates.
                    If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover") = True Then ''ถ้าให้ปัดเศษ
                        If L(4) > 0 Then
                            L(4) = L(4) - (Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover1") & ""))
                            If L(4) < 0 Then L(4) = 0

                            If rowService("TypeProcessSalary") & "" = "M" Then
                                EarlyMoney = L(4) * (MaAbs / nDay / LoginTime.HP_M)
                            Else
                                EarlyMoney = EarlyMoney + (L(4) * (MaAbs / LoginTime.HP_D))
                            End If
                            EarlyMoney = Format(EarlyMoney, CkDigi)
                            ckLate = ckLate & ",ออกก่อน[" & L(4) & "][" & EarlyMoney & "]"
                        End If
                    End If
                End If

                'ขาด
                If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckAbsLeaveLORBETORSalary") = True Then
                    ' Absence days and excess leave days are charged at a daily rate: MaAbs/nDay
                    ' for monthly persons and MaAbs otherwise. Example: 2 days at 3000/30 gives
                    ' 200.
                    If CK_L > 0 Then
                        If rowService("TypeProcessSalary") & "" = "M" Then
                            LeavMoney = CK_L * (MaAbs / nDay)
                        Else
                            LeavMoney = CK_L * (MaAbs)
                        End If
                        LeavMoney = Format(LeavMoney, CkDigi)
                        ckLate = ckLate & ",ขาดงาน[" & CK_L & "][" & LeavMoney & "]"
                    End If



                    If D_W > 0 Then
                        If rowService("TypeProcessSalary") & "" = "M" Then
                            MoneyL = D_W * (MaAbs / nDay)
                        Else
                            MoneyL = D_W * (MaAbs)
                        End If

                        MoneyL = Format(MoneyL, CkDigi)
                        ckLate = ckLate & ",ลา[" & D_W & "][" & MoneyL & "]"
                    End If

                Else
                    ' When deductions are not charged as money, any absence (if ckabs1 is set) or
                    ' any excess leave zeroes the share before the totals are worked out.
                    If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckabs1") = True Then
                        If CK_L > 0 Then AddNumber = 0  ''''ถ้าขาด ให้เงิน  0 บาท
                    End If
                    If D_W > 0 Then AddNumber = 0  ''''ถ้าลา ให้เงิน  0 บาท'

                End If

                ' Value_Service(0) is the gross. Value_Service(1) is the money deductions plus
                ' AddNumber1 percent of the gross, capped at the gross; sumA is added only after
                ' the cap. Example: gross 3000, 5.21 late money and 10% gives 305.21, so the net
                ' is 2694.79.
                Value_Service(0) = AddNumber
                Value_Service(1) = LeavMoney + MoneyL + LateMoney + EarlyMoney
                Value_Service(1) = Val(Value_Service(1)) + (Val(Value_Service(0)) * (AddNumber1 / 100))

                If k > 0 Then
                    ckLate = ckLate & "ใบเตือน " & k & " ใบ[" & Val(Value_Service(0)) * (AddNumber1 / 100) & "]"
                End If
                If Val(Value_Service(1) & "") >= Val(Value_Service(0)) Then
                    Value_Service(1) = Val(Value_Service(0) & "")
                End If
                Value_Service(1) = Val(Value_Service(1)) + sumA
                AddNumber = Format(Value_Service(0) - Val(Value_Service(1)), CkDigi)
            End If

            ' The flag is 1 only when the net equals the gross and is positive, meaning nothing
            ' was deducted. The gross is passed as text with the base in brackets, followed by the
            ' note built up for this row.
            If AddNumber = Value_Service(0) And AddNumber > 0 Then ckRecidency = 1 Else ckRecidency = 0
            Call Save_Data2(rowService("PersonID"), AddNumber, CK_L, D_W, ckLateTime, ckBefor, AddNumber1 & "", Value_Service(1), Value_Service(0) & "  (" & Value_Service(2) & ")", ckLate, ckRecidency)

        Next

        ' Any error in the redistribution block is swallowed, and the method goes on to the later
        ' steps.
        Try
            AddNumber = 0

            Try
                ds_Table.Tables("D").Clear()
                Reset()
            Catch ex As Exception

            End Try

            ' Sums DedecPer1 over the rows not paid in full for the year and month in ccmYear and
            ' mccMonth. These controls are separate from the date range, so they must match the
            ' period for the sums to correspond. A SUM over no rows returns null, which Val reads
            ' as 0.
            DS_Name = "  Where   (     ckpaymoneyFull = 0 and  TMP_Service.Y_Service='" _
                    & ccmYear.Value.Year _
            & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"

            sqlStr = "Select Sum(cast(TMP_Service.DedecPer1 as float)) as D " _
                     & LoginTime.sqlForm _
                     & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                     & DS_Name _
                     & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "D", False)
            AddNumber = Val(ds_Table.Tables("D").Rows(0)("D") & "")
            TextBox5.Text = AddNumber

            ' ckLORBETOR splits the deducted total equally among full-paid persons and adds it to
            ' Money_Service, e.g. 900 over 3 persons gives +300 each. Note_ records "old+add
            ' =new".
            If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckLORBETOR") = True Then
                'ตัดเงินครบเดือน
                Try
                    ds_Table.Tables("D").Clear()
                    Reset()
                Catch ex As Exception

                End Try

                DS_Name = "  Where   (     ckpaymoneyFull = 1 and  TMP_Service.Y_Service='" _
                        & ccmYear.Value.Year _
                & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"


                ' Counts the full-paid rows for the same month, and this count divides the total.
                sqlStr = "Select Count (TMP_Service.Personid )  as D " _
                      & LoginTime.sqlForm _
                      & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                      & DS_Name _
                      & "  "
                da_Table.GetDataset(ds_Table, sqlStr, "D", False)
                AddNumber = Format(AddNumber / Val(ds_Table.Tables("D").Rows(0)("D") & ""), CkDigi)

                ' Each update below follows the same call order: BeginTransaction, set sqlStr,
                ' cmdConnection, Transaction, ExecuteNonQuery, Commit, with Rollback in the Catch.
                cExecute = New connExecute("")
                Try
                    DS_Name = "  Where   (     ckpaymoneyFull =1 and  TMP_Service.Y_Service='" _
                             & ccmYear.Value.Year _
                     & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"

                    ' Note_ is overwritten rather than appended, so only the latest redistribution
                    ' is recorded. The UPDATE uses a FROM clause supplied by sqlForm together with
                    ' the join.
                    cmdsqlStr = "update  TMP_Service set    TMP_Service.Note_= convert(nvarchar ,  TMP_Service.Money_Service)  + '+" & AddNumber & " =' + convert(nvarchar ,  TMP_Service.Money_Service + " & AddNumber & " )  , TMP_Service.Money_Service = TMP_Service.Money_Service + " & AddNumber & ""

                    cmdsqlStr = cmdsqlStr _
                       & LoginTime.sqlForm _
                       & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                       & DS_Name _
                       & "  "

                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()

                End Try
            End If

        Catch ex As Exception

        End Try

        ' At this point AddNumber holds whatever the block above left: the per-person addition
        ' when ckLORBETOR is set, otherwise the summed deduction.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = enTypeCase.FrtSocket Then

            Try
                ds_Table.Tables("LoopCk").Clear()
            Catch ex As Exception
            End Try

            DS_Name = "  Where   (     ckpaymoneyFull = 1 and  TMP_Service.Y_Service='" _
                 & ccmYear.Value.Year _
         & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"


            sqlStr = "Select  TMP_Service.PersonID,PNT_Person.StartDate   " _
                      & LoginTime.sqlForm _
                      & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                      & DS_Name _
                      & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "LoopCk", False)
            If ds_Table.Tables("LoopCk").Rows.Count > 0 Then
                Dim rowEmp As DataRow

                For Each rowEmp In ds_Table.Tables("LoopCk").Rows
                    nDay = 0
                    ' A start inside the period removes the days not worked from a 30-day month.
                    ' Example: AddNumber 300 with 10 inclusive days left gives 300/30*20 = 200
                    ' subtracted. A negative result becomes 0.
                    If rowEmp("StartDate") >= CalendarCombo1.Value.Date And rowEmp("StartDate") <= CalendarCombo2.Value.Date Then
                        nDay = DateDiff(DateInterval.Day, rowEmp("StartDate"), CalendarCombo2.Value.Date) + 1
                        DecMoney = (AddNumber / 30) * (30 - nDay)

                        If DecMoney < 0 Then
                            DecMoney = 0
                        End If
                        DecMoney = Format(DecMoney, CkDigi)
                        cExecute = New connExecute("")
                        Try
                            DS_Name = "  Where   (   ckpaymoneyFull =1 and  TMP_Service.Y_Service='" _
                                        & ccmYear.Value.Year _
                                & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and ( TMP_Service.PersonID=" & rowEmp("PersonID") & ")"
                            ' Note_ and Note2 are appended here, and the new Money_Service is
                            ' rounded to numeric(18,2).
                            cmdsqlStr = "update  TMP_Service set Note_=Note_ + '-' + '" & Format(DecMoney, CkDigi) & "=' +  CONVERT(nvarchar , CONVERT (numeric(18,2), TMP_Service.Money_Service - " & Format(DecMoney, CkDigi) & ") )  ,  Note2 = Note2 + '[เริ่มงาน - " & nDay & "]',  TMP_Service.Money_Service =  CONVERT (numeric(18,2), TMP_Service.Money_Service - " & Format(DecMoney, CkDigi) & ")  "
                            cmdsqlStr = cmdsqlStr _
                               & DS_Name _
                               & "  "

                            cExecute.BeginTransaction()
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Catch ex As Exception
                            cExecute.Rollback()
                        End Try

                    End If

                    Try
                        ds_Table.Tables("Resign").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & rowEmp("PersonID") & "" _
                         & " and  ( Resigndate >= '" & M_Num.ConvertDate(CalendarCombo1.Value.Date) & "' " _
                        & "  and Resigndate <= '" & M_Num.ConvertDate(CalendarCombo2.Value.Date) & "'   )  "

                    da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
                    If ds_Table.Tables("Resign").Rows.Count > 0 Then
                        ' Resign days are counted from the period start, not inclusive, and use
                        ' the same 30-day formula. A person who both starts and resigns in the
                        ' period gets both subtractions.
                        nDay = DateDiff(DateInterval.Day, CalendarCombo1.Value.Date, ds_Table.Tables("Resign").Rows(0)("Resigndate"))
                        DecMoney = (AddNumber / 30) * (30 - nDay)
                        If DecMoney < 0 Then
                            DecMoney = 0
                        End If
                        DecMoney = Format(DecMoney, CkDigi)

                        Try
                            DS_Name = "  Where   (   ckpaymoneyFull =1 and  TMP_Service.Y_Service='" _
                                        & ccmYear.Value.Year _
                                & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and ( TMP_Service.PersonID=" & rowEmp("PersonID") & ")"
                            cmdsqlStr = "update  TMP_Service set Note_=Note_ + '-' + '" & Format(DecMoney, CkDigi) & "=' +  CONVERT(nvarchar , CONVERT (numeric(18,2), TMP_Service.Money_Service - " & Format(DecMoney, CkDigi) & ") )    ,  Note2 =Note2 + '[ลาออก  - " & nDay & "]', TMP_Service.Money_Service =  CONVERT (numeric(18,2), TMP_Service.Money_Service - " & Format(DecMoney, CkDigi) & ")  "
                            cmdsqlStr = cmdsqlStr _
                                   & DS_Name _
                                   & "  "

                            cExecute.BeginTransaction()
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                        End Try

                    End If
                Next
            End If

            ' Rows at or below the ckBeforceover1 amount move their whole Money_Service into
            ' MoneySos and drop to 0. Rows above it move just that amount. Example: with 50, a row
            ' of 30 ends at 0 with 30, and a row of 500 ends at 450 with 50. These updates are not
            ' limited by ckpaymoneyFull.
            If ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover") = True Then
                AddNumber = Val(ds_Table.Tables("TAP_Config_servicLeave").Rows(0)("ckBeforceover1") & "")
                cExecute = New connExecute("")
                Try
                    DS_Name = "  Where   (   Money_Service <= " & Val(AddNumber) & " and  TMP_Service.Y_Service='" _
                           & ccmYear.Value.Year _
             & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"

                    cmdsqlStr = "update  TMP_Service set TMP_Service.MoneySos = TMP_Service.Money_Service , TMP_Service.Money_Service = 0   " _
                         & LoginTime.sqlForm _
                        & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                        & DS_Name _
                        & "  "
                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    ' This runs after the first update, so rows already set to 0 do not match ">
                    ' amount" and are never reduced twice.
                    DS_Name = "  Where   (   Money_Service > " & Val(AddNumber) & " and  TMP_Service.Y_Service='" _
                              & ccmYear.Value.Year _
             & "' and TMP_Service.M_Service='" & mccMonth.Value & "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"
                    cmdsqlStr = "update  TMP_Service set TMP_Service.MoneySos = " & Val(AddNumber) & " , TMP_Service.Money_Service =   CONVERT (numeric(18,2), TMP_Service.Money_Service  - " & Val(AddNumber) & ")  "
                    cmdsqlStr = cmdsqlStr _
                            & LoginTime.sqlForm _
                            & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                            & DS_Name _
                            & "  "
                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If

        End If

        ' Shown only when the method reaches its end; the early Exit Sub paths skip it.
        MessageBox.Show(TMsg.เสร็จเรียบร้อย)
    End Sub

End Class
