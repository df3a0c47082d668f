' Applies per-person diligence-allowance rules over the date range TDate(1) to TDate(2). Each
' method builds a SQL query for TmpPersonID against TAM_TimeDay or PNT_Behave, fills a named table
' in ds_Table through da_Table.GetDataset, reads a count or sum from its first row, appends a Thai
' note to TmpStr, and then zeroes, caps or returns an allowance amount. Rule parameters come from
' drDiligent's CaseZalneTor field split on "/", and each method gives its fields its own meaning.
' TmpPersonID, TDate, drDiligent and drEmp must be set before any call, and C_Diligent.B_Diligent
' carries results from one call to the next, so later rules act on what earlier ones left.
Option Compare Text
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.DateAndTime
Partial Public Class C_ProcessDiligent

    ''' <summary>
    ''' Counts the person's day rows flagged tmp_1 = 1 in the range. Any such row wipes both
    ''' B_Diligent and B_Level, while CalLateBeforceCheckIn runs the same count but zeroes only
    ''' B_Diligent.
    ''' </summary>
    Public Sub CkLateBeforceStartWork()
        Dim StrDate_Day As String = ""
        Try
            ' Clearing first keeps rows from an earlier query out of this table; the empty Catch
            ' absorbs the NullReferenceException raised on the first call, when ds_Table has no
            ' such table yet.
            ds_Table.Tables("ckLate").Clear()
        Catch ex As Exception

        End Try

        StrDate_Day = " and (tmp_1 =1 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "
        sqlStr = "SELECT  Count(*) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day

        da_Table.GetDataset(ds_Table, sqlStr, "ckLate", False)

        If ds_Table.Tables("ckLate").Rows.Count > 0 Then
            ' Appending "" turns a DBNull into an empty string, so Val yields 0 instead of
            ' throwing.
            If Val(ds_Table.Tables("ckLate").Rows(0).Item("L") & "") > 0 Then
                TmpStr &= " สายก่อนเริ่มงาน = " & Val(ds_Table.Tables("ckLate").Rows(0).Item("L") & "") & ")"
                C_Diligent.B_Diligent = 0
                C_Diligent.B_Level = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sums LeaveI{i} plus LeaveD{i} over the range, so i picks the column pair (i = 3 reads
    ''' LeaveI3 and LeaveD3), and grades the total: 120 or less returns 0, 121 to 150 returns 1 and
    ''' over 150 returns 2. For example, a total of 135 returns 1 and notes it, while 151 returns 2.
    ''' </summary>
    Public Function Sum_Leave_Royal(ByVal i As Integer) As Integer
        Dim drr As DataRow
        Dim NumLeave As String
        Sum_Leave_Royal = 0
        Dim Xret As Integer = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try

        Dim StrDate_Day As String = " and   (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "') "
        ' In SQL a row where either column is NULL drops out of the SUM, and no rows at all give
        ' NULL, which the Val below turns into 0.
        sqlStr = "SELECT   sum(LeaveI" & i & "+LeaveD" & i & ") as C     From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            drr = ds_Table.Tables("ckLeave").Rows(0)

            ' Val returns a Double, and assigning it to the Integer rounds any fraction before the
            ' thresholds are tested.
            Xret = Val(drr.Item("C") & "")

        End If

        Sum_Leave_Royal = 0
        If Xret > 120 Then
            If Xret >= 120 Then
                If Xret > 150 Then
                    TmpStr &= " ลา(" & i & ")รวม เกิน 2.30 ชม "
                    Sum_Leave_Royal = 2
                Else
                    TmpStr &= " มีลา(" & i & ")รวม ไม่เกินกำหนด 2.30 "
                    Sum_Leave_Royal = 1
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns how many behaviour records the person has with a BehaveSaveDate in the range,
    ''' counted from the rows returned. It leaves TmpStr and the allowance untouched.
    ''' </summary>
    Public Function CountBehave() As Integer
        CountBehave = 0
        Try
            ds_Table.Tables("PNT_Behave").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "  SELECT PersonID  FROM  PNT_Behave     WHERE    BehaveSaveDate  BETWEEN  '" & M_Num.ConvertDate(TDate(1)) & "' AND '" & M_Num.ConvertDate(TDate(2)) & "'  AND  PersonID = " & TmpPersonID
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Behave", False)
        CountBehave = ds_Table.Tables("PNT_Behave").Rows.Count
    End Function
    ''' <summary>
    ''' Reads CaseZalneTor as flag/flag/minimum/limit. With "1/1/20/3", fewer than 20 days with
    ''' tmp_1 &gt; 0 zeroes B_Diligent, and so do 3 or more behaviour records of any type. A flag
    ''' that is not "True", "False" or a number, or fewer than four fields, throws into the outer
    ''' Catch, which skips every check after the failing one.
    ''' </summary>
    Sub CalLanNA()
        Dim pcLAte_BeforeIn, pcLAte_AfterOut As Double
        pcLAte_BeforeIn = 0
        pcLAte_AfterOut = 0
        Dim tmp() As String
        Dim CountLate As Integer = 0
        Try
            tmp = Split(drDiligent.Item("CaseZalneTor"), "/")
            ' The string field is converted to Boolean, so "True" or any nonzero number enables
            ' the day-count check.
            If tmp(0) Then
                Try
                    ds_Table.Tables("ck").Clear()
                Catch ex As Exception

                End Try
                Dim StrDate_Day As String = " and  tmp_1 >0 and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')     "
                sqlStr = "SELECT  count(WorkDay) as C   From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day & " "
                da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
                If ds_Table.Tables("ck").Rows.Count > 0 Then CountLate = Val(ds_Table.Tables("ck").Rows(0).Item("C") & "")
                If CountLate < Val(tmp(2) & "") Then
                    TmpStr &= "( วันทำงาน + วันหยุดโอที = " & CountLate & " น้อยกว่าที่กำหนด)"
                    C_Diligent.B_Diligent = 0
                Else
                    TmpStr &= "( วันทำงาน + วันหยุดโอที = " & CountLate & ")"
                End If

            End If

            ' Reset so the behaviour count below is not mixed with the day count.
            CountLate = 0
            ' Comparison binds tighter than And, so this reads tmp(1) as a Boolean flag and
            ' requires a positive limit in tmp(3).
            If tmp(1) And Val(tmp(3) & "") > 0 Then
                Try
                    ds_Table.Tables("PNM_BehaveType").Clear()
                Catch ex As Exception

                End Try
                Dim StrDate_Day As String = "  and  (PNT_Behave.BehaveSaveDate between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "
                sqlStr = "SELECT    count(*) as C  FROM   PNT_Behave INNER JOIN    PNM_BehaveType ON PNT_Behave.BehaveTypeID = PNM_BehaveType.BehaveTypeID  Where PNT_Behave.Personid=" & TmpPersonID & StrDate_Day
                da_Table.GetDataset(ds_Table, sqlStr, "PNM_BehaveType", False)
                If ds_Table.Tables("PNM_BehaveType").Rows.Count > 0 Then
                    CountLate = Val(ds_Table.Tables("PNM_BehaveType").Rows(0).Item("C") & "")
                    If CountLate >= Val(tmp(3) & "") Then
                        TmpStr &= "(ใบเตือนทางวินัย= " & CountLate & ")"
                        C_Diligent.B_Diligent = 0
                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs only when the rule row's CK_reduceLevel is True; any day flagged tmp_1 = 1 in the range
    ''' zeroes B_Diligent and leaves B_Level as it is.
    ''' </summary>
    Sub CalLateBeforceCheckIn()
        Dim pcLAte_BeforeIn As Double = 0
        Dim StrDate_Day As String = ""
        If drDiligent.Item("CK_reduceLevel") = True Then
            Try
                ds_Table.Tables("ckLate").Clear()
            Catch ex As Exception

            End Try
            StrDate_Day = " and (tmp_1 =1 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "
            sqlStr = "SELECT  Count(*) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day

            da_Table.GetDataset(ds_Table, sqlStr, "ckLate", False)
            If ds_Table.Tables("ckLate").Rows.Count > 0 Then
                pcLAte_BeforeIn = Val(ds_Table.Tables("ckLate").Rows(0).Item("L") & "")
                If pcLAte_BeforeIn > 0 Then
                    TmpStr &= "(สายก่อนเริ่มงานในกะที่กำหนด = " & pcLAte_BeforeIn & ")"
                    C_Diligent.B_Diligent = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads CaseZalneTor as two limits: field 0 for behaviour records of type Code_ '01' and field
    ''' 1 for type '02'. A count reaching either limit zeroes B_Diligent, and a limit of 0 skips
    ''' that check. With "2/3", two '01' records in the range are enough.
    ''' </summary>
    Sub CheckPNM_BehaveType()
        Dim StrDate_Day As String = ""
        Dim ForgetCap As Double = 0
        Dim pcLAte_BeforeIn, pcLAte_AfterOut As Double
        pcLAte_BeforeIn = 0
        pcLAte_AfterOut = 0

        Try
            Dim tmp() As String
            tmp = Split(drDiligent.Item("CaseZalneTor"), "/")
            pcLAte_BeforeIn = Val(tmp(0))
            ' A value without "/" throws here after field 0 is already read, so only the '01'
            ' check runs.
            pcLAte_AfterOut = Val(tmp(1))
        Catch ex As Exception
        End Try
        If pcLAte_BeforeIn > 0 Then
            Try
                ds_Table.Tables("PNM_BehaveType").Clear()
            Catch ex As Exception

            End Try

            StrDate_Day = " and (PNM_BehaveType.Code_ = '01' )  and  (PNT_Behave.BehaveSaveDate between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "

            sqlStr = "SELECT    count(*) as C  FROM   PNT_Behave INNER JOIN    PNM_BehaveType ON PNT_Behave.BehaveTypeID = PNM_BehaveType.BehaveTypeID  Where PNT_Behave.Personid=" & TmpPersonID & StrDate_Day

            da_Table.GetDataset(ds_Table, sqlStr, "PNM_BehaveType", False)
            If ds_Table.Tables("PNM_BehaveType").Rows.Count > 0 Then
                ForgetCap = Val(ds_Table.Tables("PNM_BehaveType").Rows(0).Item("C") & "")
                If ForgetCap >= pcLAte_BeforeIn Then
                    TmpStr &= "(ลืมหมวก= " & ForgetCap & ")"
                    C_Diligent.B_Diligent = 0
                End If
            End If
        End If

        If pcLAte_AfterOut > 0 Then
            Try
                ds_Table.Tables("PNM_BehaveType").Clear()
            Catch ex As Exception

            End Try
            StrDate_Day = " and (PNM_BehaveType.Code_ = '02' )  and  (PNT_Behave.BehaveSaveDate between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "

            sqlStr = "SELECT    count(*) as C  FROM   PNT_Behave INNER JOIN    PNM_BehaveType ON PNT_Behave.BehaveTypeID = PNM_BehaveType.BehaveTypeID  Where PNT_Behave.Personid=" & TmpPersonID & StrDate_Day
            da_Table.GetDataset(ds_Table, sqlStr, "PNM_BehaveType", False)
            If ds_Table.Tables("PNM_BehaveType").Rows.Count > 0 Then
                ForgetCap = Val(ds_Table.Tables("PNM_BehaveType").Rows(0).Item("C") & "")
                If ForgetCap >= pcLAte_AfterOut Then
                    TmpStr &= "(ลืมบัตร= " & ForgetCap & ")"
                    C_Diligent.B_Diligent = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads CaseZalneTor as leave-day limit/amount granted/late cap/early-out cap. Leave within
    ''' the limit sets B_Diligent to the amount; leave over the limit zeroes it and stops. Each
    ''' later check that finds rows caps B_Diligent, but zeroes it instead when leave was also
    ''' found. The function is untyped and never assigns its result, so callers get Nothing and must
    ''' read C_Diligent.B_Diligent.
    ''' </summary>
    Public Function Cal_AutoCop()
        Dim lvLeaveAbsent As Integer
        Dim pcLeaveAbsent, pcLAte_BeforeIn, pcLAte_AfterOut, pcLateBeforStartWork As Double 'ลา, สาย,สายก่อนเริ่มงาน,ออกงานก่อน
        pcLeaveAbsent = 0
        pcLAte_BeforeIn = 0
        pcLAte_AfterOut = 0
        pcLateBeforStartWork = 0
        Dim tmp() As String
        Dim Nterm As Double = 0 ' จำนวน ลา ,สาย,ออกก่อน,สายก่อนเริ่มงาน ที่กำหนด
        Dim StrDate_Day As String = ""

        Try
            tmp = Split(drDiligent.Item("CaseZalneTor"), "/")
            pcLeaveAbsent = Val(tmp(0))
            pcLAte_BeforeIn = Val(tmp(1))
            pcLAte_AfterOut = Val(tmp(2))
            pcLateBeforStartWork = Val(tmp(3))
        Catch ex As Exception
        End Try
        lvLeaveAbsent = 0 'check  ลามากว่าที่กำหนด
        ' This check must run first, because lvLeaveAbsent set here decides whether a later late
        ' or early-out hit removes the allowance entirely.
        If pcLeaveAbsent > 0 Then
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            StrDate_Day = " and (LeaveI1 > 0 or LeaveD1 > 0  or LeaveI3 > 0 or LeaveD3 > 0)  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "
            sqlStr = "SELECT  Sum(LeaveI1)+ Sum(LeaveD1) +  Sum(LeaveI3)+ Sum(LeaveD3) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                Nterm = Val(ds_Table.Tables("ckLeave").Rows(0).Item("L") & "")

                ' Converts summed leave into days for "M" employees with HP_M and for the rest
                ' with HP_D. For example, 24 with HP_D = 8 gives 3 days, which within a limit of 5
                ' grants field 1; 6 days would zero the allowance.
                If drEmp.Item("TypeProcessSalary") = "M" Then
                    Nterm = Nterm / LoginTime.HP_M
                Else
                    Nterm = Nterm / LoginTime.HP_D
                End If
                If Nterm > 0 Then
                    TmpStr &= "(พักร้อน + ลากิจ = " & Format(Nterm, CkDigi) & ")"
                    If Nterm <= pcLeaveAbsent Then
                        C_Diligent.B_Diligent = pcLAte_BeforeIn
                        lvLeaveAbsent = 1
                    Else
                        C_Diligent.B_Diligent = 0
                        TmpStr &= " เกินกว่าที่กำหนด ไม่ได้รับเบี้ยขยัน "
                        Exit Function 'กรณีที่มีการลา
                    End If
                End If
            End If

        End If

        If pcLAte_AfterOut > 0 Then
            Try
                ds_Table.Tables("ckLate").Clear()
            Catch ex As Exception

            End Try

            ' Only days with both tmp_1 and tmp_2 set count here.
            StrDate_Day = " and (tmp_1 =1 and  tmp_2 =1)  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "
            sqlStr = "SELECT  Count(*) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day

            da_Table.GetDataset(ds_Table, sqlStr, "ckLate", False)
            If ds_Table.Tables("ckLate").Rows.Count > 0 Then
                Nterm = Val(ds_Table.Tables("ckLate").Rows(0).Item("L") & "")
                If Nterm > 0 Then
                    TmpStr &= "(สายก่อนเริ่มงานในกะที่กำหนด = " & Format(Nterm, CkDigi) & ")"

                    ' The cap only lowers the allowance; a value already below field 2, including
                    ' one left by an earlier rule, is kept.
                    If C_Diligent.B_Diligent > pcLAte_AfterOut Then
                        C_Diligent.B_Diligent = pcLAte_AfterOut
                    End If

                    ' Leave plus lateness in the same range forfeits the allowance even after
                    ' capping, and the early-out check below is skipped.
                    If lvLeaveAbsent = 1 Then
                        C_Diligent.B_Diligent = 0
                        TmpStr &= " [ไม่ได้เบี้ยขยัน ผิดเงือ่นไข2 case] "
                        'ผิดเงื่อนไข 2 case
                        Exit Function
                    End If
                End If
            End If
        End If
        If pcLateBeforStartWork > 0 Then
            Try
                ds_Table.Tables("ckLate").Clear()
            Catch ex As Exception

            End Try


            ' Mirrors the lateness check on days with both tmp_3 and tmp_4 set, capping at field
            ' 3.
            StrDate_Day = " and (tmp_3 =1 and  tmp_4 =1)  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "

            sqlStr = "SELECT  Count(*) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day

            da_Table.GetDataset(ds_Table, sqlStr, "ckLate", False)
            If ds_Table.Tables("ckLate").Rows.Count > 0 Then
                Nterm = Val(ds_Table.Tables("ckLate").Rows(0).Item("L") & "")
                If Nterm > 0 Then
                    TmpStr &= "(ออกงานก่อนเวลาในกะที่กำหนด = " & Format(Nterm, CkDigi) & ")"
                    If C_Diligent.B_Diligent > pcLateBeforStartWork Then
                        C_Diligent.B_Diligent = pcLateBeforStartWork
                    End If
                    If lvLeaveAbsent = 1 Then
                        C_Diligent.B_Diligent = 0
                        TmpStr &= " [ไม่ได้เบี้ยขยัน ผิดเงิ่อนไข 2 เคส] "
                        Exit Function 'ผิดเงื่อนไข 2 case
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns a graded allowance from type-1 leave: 4 days or less gives field 0, up to 7 gives
    ''' field 1 and more gives field 2. For example, 40 leave units with HP_D = 8 is 5 days, so the
    ''' result is field 1. With no such leave, or field 0 equal to 0, it returns the current
    ''' B_Diligent without changing it.
    ''' </summary>
    Public Function ck_Summer() As Double
        ck_Summer = C_Diligent.B_Diligent

        Dim dr_Emp As DataRow
        Dim pcLAte_PST_1, pcLAte_PST_2, pcLAte_PST_3 As Double


        pcLAte_PST_1 = 0 'เบี่ยขยัน
        pcLAte_PST_2 = 0 'พักร้อนน้อยกว่าหรือเท่ากับ 7 วัน
        pcLAte_PST_3 = 0 'พักร้อน>7

        Dim Nterm As Double = 0 ' จำนวน ลา ,สาย,ออกก่อน,สายก่อนเริ่มงาน ที่กำหนด
        Try
            ' tmp is a class-level array shared with other methods, so this overwrites it. Fields
            ' are read from index 2 down, so a value with fewer than three fields leaves all three
            ' at 0 and the method exits unchanged.
            tmp = Split(drDiligent.Item("CaseZalneTor"), "/")
            pcLAte_PST_3 = Val(tmp(2))
            pcLAte_PST_2 = Val(tmp(1))
            pcLAte_PST_1 = Val(tmp(0))
        Catch ex As Exception
        End Try

        If pcLAte_PST_1 = 0 Then Exit Function
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try

        Dim StrDate_Day As String = " and (LeaveI1 > 0 or LeaveD1 > 0 )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')   "
        sqlStr = "SELECT   Sum(LeaveI1)+ Sum(LeaveD1) as L  From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            Nterm = Val(ds_Table.Tables("ckLeave").Rows(0).Item("L") & "")
            If drEmp.Item("TypeProcessSalary") = "M" Then
                Nterm = Nterm / LoginTime.HP_M
            Else
                Nterm = Nterm / LoginTime.HP_D
            End If

            If Nterm > 0 Then
                If Nterm <= 4 Then
                    ck_Summer = pcLAte_PST_1
                    TmpStr &= " (พักร้อนน้อยกว่าหรือเท่ากับ 4 วัน = " & Format(Nterm, CkDigi) & ")"
                ElseIf Nterm <= 7 Then
                    ck_Summer = pcLAte_PST_2
                    TmpStr &= " (พักร้อนน้อยกว่าหรือเท่ากับ  7 วัน = " & Format(Nterm, CkDigi) & ")"
                Else
                    ck_Summer = pcLAte_PST_3
                    TmpStr &= " (พักร้อนมากกว่า 7 วัน = " & Format(Nterm, CkDigi) & ")"
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns True when lateness breaks the limits: more late days (Late_TimeIn &gt; 0) than field
    ''' 0, or, within that count, any single day later than field 1, in which case the earliest such
    ''' day is noted. When the count is within limit, B_Diligent is set to field 2 whether or not a
    ''' single day broke field 1. No late days returns False and leaves B_Diligent alone.
    ''' </summary>
    Public Function ck_LateGALRAVIO() As Boolean
        ck_LateGALRAVIO = False
        Dim drr As DataRow
        Dim pcLAte_BeforeIn As Integer = 0
        Dim Day_Late As Integer = 0
        Try
            ' Field 1 is read before field 0, so a value with no "/" leaves both at 0 and any late
            ' day then exceeds the count limit.
            tmp = Split(drDiligent.Item("CaseZalneTor"), "/")
            Day_Late = Val(tmp(1))
            pcLAte_BeforeIn = Val(tmp(0))
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("ckLate").Clear()
        Catch ex As Exception

        End Try


        Dim StrDate_Day As String = " and (Late_TimeIn >0  )  and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by TAM_TimeDay.WorkDay asc"

        sqlStr = "SELECT  TAM_TimeDay.WorkDay, Late_TimeIn From TAM_TimeDay Where Personid=" & TmpPersonID & StrDate_Day

        da_Table.GetDataset(ds_Table, sqlStr, "ckLate", False)
        If ds_Table.Tables("ckLate").Rows.Count > 0 Then
            ' For example, with "3/15/200", four late days return True at once. With two days of 5
            ' and 20 minutes, the 20-minute day returns True and B_Diligent becomes 200.
            If ds_Table.Tables("ckLate").Rows.Count > pcLAte_BeforeIn Then
                TmpStr &= ",สายเกินที่กำหนด " & ds_Table.Tables("ckLate").Rows.Count & " ครั้ง"
                ck_LateGALRAVIO = True

            Else
                ' Rows come in ascending WorkDay order, so Exit For reports the earliest day over
                ' the per-day limit.
                For Each drr In ds_Table.Tables("ckLate").Rows
                    If drr.Item("Late_TimeIn") > Day_Late Then
                        TmpStr &= ",สายเกิน/ครั้ง " & drr.Item("Late_TimeIn") & " นาที " & "[" & Format(drr.Item("WorkDay"), "yyyy/MMM/dd") & "]"
                        ck_LateGALRAVIO = True
                        Exit For
                    End If

                Next

                C_Diligent.B_Diligent = Val(tmp(2))
            End If
        End If

    End Function

End Class
