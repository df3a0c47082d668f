' Computes one person's attendance score for the period between ccb1 and ccb2 and stores it, with
' its per-category deductions, in EVP_TIMEPIGEON_CP. CAlautotimeCP drives the work. It replaces
' the person's row and reads the company's day lengths from TAM_SETUPCompany. It then calls the
' query helpers for late counts, absence minutes, salary type and summed leave slots, and finally
' updates the row it inserted. Each helper builds its SQL by concatenation and keeps its result in
' the shared ds_Table under a fixed table name, clearing that table first, so a call overwrites
' the previous result of the same name. A check box handler separately toggles one grid column.
Imports Janus.Windows.GridEX
Imports System.Resources
Partial Public Class frmAddevaPL_FnCP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns one row per TypeProcessSalary, with each of the twenty slots summed as LeaveIn plus
    ''' LeaveDn over the inclusive WorkDay range. Because of the GROUP BY, a person with no
    ''' TAM_TimeDay rows in the range yields an empty table, and CAlautotimeCP uses that to choose
    ''' its branch.
    ''' </summary>
    Public Function GetTimeLeave(ByVal startdate As String, ByVal enddate As String, ByVal PersonID As Double) As Object
        Dim obj As Object
        Dim sSQl As String
        Dim ex As Exception

        ' A day whose LeaveIn or LeaveDn is NULL adds nothing to that slot, since the addition
        ' gives NULL and SUM skips NULLs.
        sSQl = "select sum(LeaveI1 + LeaveD1)as LeaveI1," & _
        "sum(LeaveI2 + LeaveD2)as LeaveI2 ,sum(LeaveI3+ LeaveD3)as LeaveI3," & _
        "sum(LeaveI4+ LeaveD4)as LeaveI4,sum(LeaveI5 + LeaveD5)as LeaveI5," & _
        "sum(LeaveI6 + LeaveD6)as LeaveI6,sum(LeaveI7+ LeaveD7)as LeaveI7," & _
        "sum(LeaveI8+ LeaveD8)as LeaveI8,sum(LeaveI9+ LeaveD9)as LeaveI9," & _
        "sum(LeaveI10+ LeaveD10)as LeaveI10,sum(LeaveI11 + LeaveD11)as LeaveI11," & _
        "sum(LeaveI12+ LeaveD12)as LeaveI12,sum(LeaveI13 + LeaveD13)as LeaveI13," & _
        "sum(LeaveI14 + LeaveD14)as LeaveI14,sum(LeaveI15 + LeaveD15)as LeaveI15," & _
        "sum(LeaveI16 + LeaveD16)as LeaveI16,sum(LeaveI17 + LeaveD17)as LeaveI17," & _
        "sum(LeaveI18 + LeaveD18)as LeaveI18,sum(LeaveI19+ LeaveD19)as LeaveI19," & _
        "sum(LeaveI20 + LeaveD20)as LeaveI20,PNT_Person.TypeProcessSalary" & _
        " from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID   " & _
        " where TAM_TimeDay.WorkDay between '" & startdate & "' and  '" & enddate & "'  " & _
        " and TAM_TimeDay.PersonID=" & PersonID & _
        " Group By PNT_Person.TypeProcessSalary "
        Try
            ' On the first call the table does not exist yet, so Tables returns Nothing and Clear
            ' throws; the empty Catch turns that into a no-op.
            ds_Table.Tables("GetTimeLeave").Clear()
        Catch ex
        End Try
        da.GetDataset(ds_Table, sSQl, "GetTimeLeave", False)
        Return ds_Table.Tables("GetTimeLeave")
    End Function
    ''' <summary>Late count (Late1) and late minutes (late) of one person over the range, as EV reads them.</summary>
    Public Function GetTimeLate(ByVal startdate As String, ByVal enddate As String, ByVal PersonID As Double) As DataTable
        ' Without GROUP BY the aggregate always returns exactly one row, and its sums are NULL
        ' when no day matches; the caller tests IsDBNull for that case.
        Return LoadCpTable("GetTimeLate", "select sum(C_Late)as Late1, sum(late_timein_cut) as late  from TAM_TimeDay where WorkDay between '" & startdate _
                & "' and '" & enddate & "'  and PersonID=" & PersonID & "  ")
    End Function

    ''' <summary>Absence minutes (DayAbs) of one person over the range, one row per TypeProcessSalary.</summary>
    Public Function GetDayAbsSus2012(ByVal startdate As String, ByVal enddate As String, ByVal PersonID As Double) As DataTable
        ' The person filter is on PNT_Person.PersonID, so days without a matching person row drop
        ' out despite the LEFT JOIN, and no matching days give an empty table. The caller divides
        ' DayAbs by a day length in minutes.
        Return LoadCpTable("GetDayAbsSus2012", "select sum(C_DayAbs_D)as DayAbs,PNT_Person.TypeProcessSalary from TAM_TimeDay Left Join PNT_Person ON TAM_TimeDay.PersonID=PNT_Person.PersonID  where TAM_TimeDay.WorkDay between '" & startdate & "' and '" _
                & enddate & "'  and PNT_Person.PersonID=" & PersonID & " Group By PNT_Person.TypeProcessSalary ")
    End Function

    ''' <summary>The salary type (TypeProcessSalary, D for daily) of one person.</summary>
    Public Function Gettypepro(ByVal PersonID As Double) As DataTable
        ' An unknown PersonID gives an empty table, which leaves CAlautotimeCP's full score at 0.
        Return LoadCpTable("Gettypepro", "select PNT_Person.TypeProcessSalary from PNT_Person where PNT_Person.PersonID=" & PersonID & " ")
    End Function

    ''' <summary>
    ''' Shared by the three helpers above, with the same missing-table handling as GetTimeLeave. It
    ''' lets da.GetDataset fill the named table from sSQl and returns the table by that name, so the
    ''' next call with that name clears it again.
    ''' </summary>
    Private Function LoadCpTable(ByVal table As String, ByVal sSQl As String) As DataTable
        Try
            ds_Table.Tables(table).Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds_Table, sSQl, table, False)
        Return ds_Table.Tables(table)
    End Function

    ''' <summary>
    ''' Rebuilds one person's EVP_TIMEPIGEON_CP row: the row is deleted, reinserted with only
    ''' PersonID, and filled by a single UPDATE at the end, so any Exit Sub between the insert and
    ''' the update leaves the bare row. Person is the PersonID; compa selects the TAM_SETUPCompany
    ''' row that holds the day lengths.
    ''' </summary>
    Private Sub CAlautotimeCP(ByVal Person As Integer, ByVal compa As Integer)
        ' Points deducted per category and stored separately by the final UPDATE; they stay 0
        ' unless the full score is 30 and leave rows exist.
        Dim CP_Behave As Double = 0
        Dim CP_Other As Double = 0
        Dim CP_Late As Double = 0
        Dim CP_Absent As Double = 0
        Dim CP_Sick As Double = 0
        'Cong chuan sản phẩm là 30 cho trên  hoặc 15
        Dim TimePigeonPoint As Double = 0
        ' The score written back; TimePigeonPoint holds the full score it is measured against.
        Dim TimePigeonPointResult As Double = 0
        Try
            ' Errors from the delete are ignored, so a missing row or a failed delete still goes
            ' on to the insert. This uses the cExecute field as it stands before the next
            ' connExecute replaces it.
            cmdsqlStr = "delete from EVP_TIMEPIGEON_CP    where   PersonID = " & Person & "  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Dim obj As DataRow
        cmdsqlStr = "INSERT INTO  EVP_TIMEPIGEON_CP (PersonID)Values(?)"
        ' The new connExecute runs the insert in a transaction and is reused, without a
        ' transaction, for the final UPDATE.
        cExecute = New connExecute(adoConn)
        cExecute.BeginTransaction()

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        Try

            cExecute.sqlParameter_Value("@p1", "NM", Person)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception
            ' If the insert fails, nothing is computed or stored for this person.
            cExecute.Rollback()
            Exit Sub
        End Try
        cExecute.Commit()

        '========================lấy giờ quy đin' 1ngạy c. Tính thoe giờ qui đinh
        Dim obj_C As DataRow
        Dim A_Ca() As String
        Dim timelong, timestart As Double
        Dim vTable_C As DataTable
        Try
            sqlStr = "select  HP_D,HP_M from TAM_SETUPCompany  Where ID_Company = " & compa & ""
            Try
                ds_Table.Tables("TAM_SETUPCompany").Clear()
            Catch ex As Exception
            End Try
            da.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
            vTable_C = ds_Table.Tables("TAM_SETUPCompany")
            If vTable_C.Rows.Count > 0 Then
                obj_C = vTable_C.Rows(0)
                ' HP_D and HP_M are H:M strings turned into minutes, for example 8:30 gives
                ' 8*60+30 = 510. timelong divides absence for salary type D, and timestart divides
                ' it for other types. A value without a colon puts A_Ca(1) out of range, and the
                ' Catch exits the sub. With no company row both stay 0.
                A_Ca = Split(obj_C.Item("HP_D"), ":")
                timelong = Val(A_Ca(0)) * 60 + Val(A_Ca(1))
                A_Ca = Split(obj_C.Item("HP_M"), ":")
                timestart = Val(A_Ca(0)) * 60 + Val(A_Ca(1))

            End If

        Catch ex As Exception
            Exit Sub
        End Try
        '=========================================================================


        '=====tim  số ngày nghi làm trong ky

        '========================================================================
        dt_time = GetTimeLate(M_Num.ConvertDate(ccb1.Value), M_Num.ConvertDate(ccb2.Value), Person)
        ' Late is the summed late count; a NULL sum (no days) counts as 0.
        Dim Late As Integer
        If dt_time.Rows.Count = 0 OrElse IsDBNull(dt_time.Rows(0).Item("Late1")) Then
            Late = 0
        Else
            Late = dt_time.Rows(0).Item("Late1")
        End If
        Dim vTable_DayAbs As DataTable
        vTable_DayAbs = GetDayAbsSus2012(M_Num.ConvertDate(ccb1.Value), M_Num.ConvertDate(ccb2.Value), Person)
        Dim DayAbs As Integer
        Dim DayAbs1, DayAbs2 As String
        ' With no absence rows, DayAbs stays 0 and DayAbs1 is its text.
        If vTable_DayAbs.Rows.Count = 0 Then
            DayAbs = 0
            DayAbs1 = DayAbs
        Else
            ' DayAbs arrives in minutes and is split, by the day length of the person's salary
            ' type, into whole days plus HH:MM. With timelong 480 and 1000 minutes: 1000 \ 480 = 2
            ' with remainder 40, so DayAbs1 is 2-00:40 and DayAbs becomes 2.
            DayAbs = vTable_DayAbs.Rows(0).Item("DayAbs")

            If vTable_DayAbs.Rows(0).Item("TypeProcessSalary") = "D" Then
                ' A zero day length would divide by zero, so the sub ends here and the row still
                ' holds only PersonID.
                If timelong = 0 Then Exit Sub
                DayAbs1 = (DayAbs \ timelong) & "-" & Format((DayAbs Mod timelong) \ 60, "00") _
                & ":" & Format((DayAbs Mod timelong) Mod 60, "00")
                DayAbs2 = DayAbs \ timelong
                DayAbs = (DayAbs \ timelong)
            Else
                If timestart = 0 Then Exit Sub
                DayAbs1 = (DayAbs \ timestart) & "-" & Format((DayAbs Mod timestart) \ 60, "00") _
                & ":" & Format((DayAbs Mod timestart) Mod 60, "00")
                DayAbs2 = DayAbs \ timestart
                DayAbs = (DayAbs \ timestart)
            End If
        End If


        '=========================chấm công cả tháng
        Dim vTable As DataTable

        ' The salary type sets the full score; TimePigeonPoint stays 0 when the person has no
        ' PNT_Person row.
        vTable = Gettypepro(Person)

        If vTable.Rows.Count = 0 Then
        Else
            If vTable.Rows(0).Item("TypeProcessSalary") = "D" Then
                TimePigeonPoint = 30
            Else
                TimePigeonPoint = 15
            End If

        End If

        '===================================================================================================
        Try

            Dim dt_time_CP As New DataTable
            Dim dt_time_CP_CT As New DataTable
            Dim TimePigeonPointTemp As Double

            ' An empty result means no TAM_TimeDay rows in the range. That branch starts from the
            ' full score and subtracts only disciplinary rows.
            dt_time_CP = GetTimeLeave(M_Num.ConvertDate(ccb1.Value), M_Num.ConvertDate(ccb2.Value), Person)


            ' When no leave row is found, this branch only sets the score, and the update below
            ' writes it to EVP_TIMEPIGEON_CP.
            If dt_time_CP.Rows.Count = 0 Then

                ' A full score of 15 keeps 15; both 30 and 0 (person not found) start from 30.
                If TimePigeonPoint = 15 Or TimePigeonPoint = 15 Then
                    TimePigeonPointResult = 15
                    TimePigeonPointTemp = 15
                Else
                    TimePigeonPointResult = 30
                    TimePigeonPointTemp = 30

                End If
                '===========tru gi o nghay ct
                sqlStr = "select * from PNT_Behave where   BehaveDate between  '" & M_Num.ConvertDate(ccb1.Value) & "'      and  '" & M_Num.ConvertDate(ccb2.Value) & "'      and personid =  " & Person & " and BehaveNoteID  in (1)and BehaveTypeID = 6"
                Try
                    ds_Table.Tables("PNT_B5t").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds_Table, sqlStr, "PNT_B5t", False)
                ' Each PNT_Behave row with BehaveNoteID 1 and BehaveTypeID 6 in the range costs 4
                ' points, so 2 rows give 30 - 8 = 22.00. The result is set to 0 only when more
                ' than 30 points are deducted, that is from 8 rows. The value passes through a
                ' two-decimal string before it is stored back as a number.
                If ds_Table.Tables("PNT_B5t").Rows.Count > 0 Then
                    Dim HH As Double
                    HH = ds_Table.Tables("PNT_B5t").Rows.Count * 4
                    TimePigeonPointTemp = TimePigeonPointTemp - (HH)
                    If HH > 30 Then
                        TimePigeonPointResult = 0
                    Else
                        TimePigeonPointResult = TimePigeonPointTemp.ToString("#,##0.00")

                    End If

                End If
                If ds_Table.Tables("PNT_B5t").Rows.Count >= 2 Then

                End If
                sqlStr = "select * from PNT_Behave where   BehaveDate between  '" & M_Num.ConvertDate(ccb1.Value) & "'      and  '" & M_Num.ConvertDate(ccb2.Value) & "'      and personid =  " & Person & " and BehaveNoteID  in (3,4)"

                Try
                    ds_Table.Tables("PNT_B5tBreak").Clear()
                Catch ex As Exception
                End Try
                da.GetDataset(ds_Table, sqlStr, "PNT_B5tBreak", False)
                If ds_Table.Tables("PNT_B5tBreak").Rows.Count > 0 Then

                End If

            Else
                ' Leave rows exist, and the slot sums of the first row are read into locals; only
                ' slots 2, 5, 9 and 17 to 20 take part in the score. A NULL slot sum fails the
                ' Double conversion and ends in the outer Catch's message box.
                Dim sString As String = DayAbs1
                Dim LeaveI1, LeaveI2, LeaveI3, LeaveI4, LeaveI5, LeaveI6, LeaveI7, LeaveI8, LeaveI9, LeaveI10, LeaveI11 As Double
                Dim LeaveI12 As Double
                Dim LeaveI13 As Double
                Dim LeaveI14 As Double
                Dim LeaveI15 As Double
                Dim LeaveI16 As Double
                Dim LeaveI17 As Double
                Dim LeaveI18 As Double
                Dim LeaveI19 As Double
                Dim LeaveI20 As Double
                LeaveI1 = dt_time_CP.Rows(0).Item("LeaveI1")
                LeaveI2 = dt_time_CP.Rows(0).Item("LeaveI2")
                LeaveI3 = dt_time_CP.Rows(0).Item("LeaveI3")
                LeaveI4 = dt_time_CP.Rows(0).Item("LeaveI4")
                LeaveI5 = dt_time_CP.Rows(0).Item("LeaveI5")
                LeaveI6 = dt_time_CP.Rows(0).Item("LeaveI6")
                LeaveI7 = dt_time_CP.Rows(0).Item("LeaveI7")
                LeaveI8 = dt_time_CP.Rows(0).Item("LeaveI8")
                LeaveI9 = dt_time_CP.Rows(0).Item("LeaveI9")
                LeaveI10 = dt_time_CP.Rows(0).Item("LeaveI10")
                LeaveI11 = dt_time_CP.Rows(0).Item("LeaveI11")
                LeaveI12 = dt_time_CP.Rows(0).Item("LeaveI12")
                LeaveI13 = dt_time_CP.Rows(0).Item("LeaveI13")
                LeaveI14 = dt_time_CP.Rows(0).Item("LeaveI14")
                LeaveI15 = dt_time_CP.Rows(0).Item("LeaveI15")
                LeaveI16 = dt_time_CP.Rows(0).Item("LeaveI16")
                LeaveI17 = dt_time_CP.Rows(0).Item("LeaveI17")
                LeaveI18 = dt_time_CP.Rows(0).Item("LeaveI18")
                LeaveI19 = dt_time_CP.Rows(0).Item("LeaveI19")
                LeaveI20 = dt_time_CP.Rows(0).Item("LeaveI20")
                Dim LeaveI21 As Double
                Try
                    ' GetTimeLeave selects only LeaveI1 to LeaveI20, so this lookup throws and
                    ' LeaveI21 is always 0.
                    LeaveI21 = dt_time_CP.Rows(0).Item("LeaveI21")
                Catch ex As Exception
                    LeaveI21 = 0
                End Try
                Dim Sum_LeaveI As New Double

                Sum_LeaveI = DayAbs + LeaveI2 + LeaveI5 + LeaveI9 + LeaveI17 + LeaveI18 + LeaveI19 + LeaveI20

                ' With a full score of 30, points for each category are deducted and accumulated
                ' in N_H_Roi, then subtracted from 30.
                If TimePigeonPoint = 30 Or TimePigeonPoint = 30 Or TimePigeonPoint = 30 Then
                    Dim nghitr5phut1, nghitr5phut2, nghitr85phut5, nghitr85phut6 As Double, N_H_Roi1 As Double
                    Dim nghirtr5phut3, nghirtr5phut4, nghirtr85phut7 As Double, nghirtr85phut8 As Double
                    Dim N_H_Roi, N_H_Roi2 As Double
                    Dim N_H_Roi3 As Double
                    ' The sick slot LeaveI2 is split into whole days, leftover hours and leftover
                    ' minutes using timelong. The Format calls yield text that is converted back
                    ' to numbers.
                    nghitr5phut1 = LeaveI2 \ timelong
                    nghitr85phut5 = Format((LeaveI2 Mod timelong) \ 60, "0")
                    nghitr85phut6 = Format(LeaveI2 Mod timelong Mod 60, "0")
                    ' For 6 to 14 days, each day beyond the fifth costs 2 points, and leftover
                    ' hours and minutes are pro-rated over an 8-hour day. With timelong 480 and
                    ' LeaveI2 3480, 7 days and 2 hours give (7-5)*2 + 2*2/8 = 4.5. Below 6 days
                    ' nothing is deducted, remainder included.
                    If nghitr5phut1 >= 6 And nghitr5phut1 < 15 Then
                        N_H_Roi1 = 5 - nghitr5phut1
                        N_H_Roi1 = Math.Abs(N_H_Roi1)
                        N_H_Roi = N_H_Roi1 * 2
                        CP_Sick = CP_Sick + N_H_Roi
                        If nghitr85phut5 <> 0 Then
                            N_H_Roi1 = nghitr85phut5 * 2 / 8
                            CP_Sick = CP_Sick + N_H_Roi1
                            N_H_Roi = N_H_Roi + N_H_Roi1

                        End If
                        If nghitr85phut6 <> 0 Then
                            N_H_Roi1 = nghitr85phut6 / 8 / 60 * 2

                            CP_Sick = CP_Sick + N_H_Roi1
                            N_H_Roi = N_H_Roi + N_H_Roi1

                        End If

                    End If
                    ' From 15 days, each day beyond the fifteenth costs 2.5 plus a flat 20, which
                    ' equals 10 days at 2 each. The scale therefore continues from 14 days (18
                    ' points) to 15 days (20) and 16 days (22.5). Hour and minute remainders cost
                    ' 2.5 per 8 hours.
                    If nghitr5phut1 >= 15 Then
                        N_H_Roi1 = 15 - nghitr5phut1
                        N_H_Roi1 = Math.Abs(N_H_Roi1)
                        N_H_Roi = N_H_Roi + N_H_Roi1 * 2.5 + 20
                        CP_Sick = CP_Sick + N_H_Roi1 * 2.5 + 20
                        If nghitr85phut5 <> 0 Then
                            N_H_Roi1 = nghitr85phut5 * 2.5 / 8

                            N_H_Roi = N_H_Roi + N_H_Roi1
                            CP_Sick = CP_Sick + N_H_Roi1

                        End If

                        If nghitr85phut6 <> 0 Then
                            N_H_Roi1 = nghitr85phut6 / 8 / 60 * 2.5

                            CP_Sick = CP_Sick + N_H_Roi1
                            N_H_Roi = N_H_Roi + N_H_Roi1
                        End If

                    End If
                    '===============nhgi tt
                    nghirtr5phut3 = (Val(LeaveI5) + Val(LeaveI9)) \ timelong
                    ' The hour and minute remainders are taken from the two slots together, so
                    ' they stay below one day.
                    nghirtr5phut4 = Val(Format(((LeaveI5 + LeaveI9) Mod timelong) \ 60, "0"))
                    nghirtr85phut7 = Val(Format((LeaveI5 + LeaveI9) Mod timelong Mod 60, "0"))
                    ' Other leave from slots 5 and 9: from 3 days, each day beyond the third costs
                    ' 2 points, plus pro-rated hours and minutes. At exactly 3 days only the
                    ' remainder counts, and below 3 days nothing is deducted.
                    If nghirtr5phut3 >= 3 Then
                        N_H_Roi1 = 3 - nghirtr5phut3
                        N_H_Roi1 = Math.Abs(N_H_Roi1)
                        N_H_Roi = N_H_Roi + N_H_Roi1 * 2
                        CP_Other = N_H_Roi1 * 2
                        If nghirtr5phut4 <> 0 Then
                            N_H_Roi2 = nghirtr5phut4 * 2 / 8
                            N_H_Roi = N_H_Roi + N_H_Roi2
                            CP_Other = CP_Other + N_H_Roi2
                        End If
                        If nghirtr85phut7 <> 0 Then
                            N_H_Roi2 = nghirtr85phut7 / 8 / 60 * 2

                            CP_Other = CP_Other + N_H_Roi2
                            N_H_Roi = N_H_Roi + N_H_Roi2

                        End If
                    End If
                    '==============Nghi om
                    Dim N_U_Leave As Double
                    Dim N_N_Roi As Double = 0
                    ' DayAbs now holds whole days from the split above, each costing 5 points, so
                    ' 2 days cost 10.
                    N_N_Roi = DayAbs * 5
                    N_H_Roi = N_H_Roi + N_N_Roi
                    CP_Absent = N_N_Roi
                    ' Each late beyond the third costs one point, so 5 lates cost 2.
                    If Late >= 3 Then

                        N_N_Roi = 3 - Late
                        N_N_Roi = Math.Abs(N_N_Roi)

                        N_H_Roi = N_H_Roi + N_N_Roi
                        CP_Late = CP_Late + N_N_Roi
                    End If
                    '=========Check du bu thu 7

                    sqlStr = "select * from PNT_Behave where  BehaveDate between  '" & M_Num.ConvertDate(ccb1.Value) & "'      and  '" & M_Num.ConvertDate(ccb2.Value) & "'      and personid =  " & Person & " and BehaveNoteID  in (1) and BehaveTypeID = 6"
                    Try
                        ds_Table.Tables("PNT_B5t").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds_Table, sqlStr, "PNT_B5t", False)
                    ' Disciplinary rows cost 4 points each here as well, and are added to
                    ' CP_Behave.
                    If ds_Table.Tables("PNT_B5t").Rows.Count > 0 Then
                        N_N_Roi = ds_Table.Tables("PNT_B5t").Rows.Count * 4
                        N_H_Roi = N_H_Roi + N_N_Roi
                        CP_Behave = CP_Behave + N_N_Roi
                    End If
                    If ds_Table.Tables("PNT_B5t").Rows.Count > 2 Then
                    End If

                    '=============Kiểm tra nghỉ giữa ca
                    Try

                    Catch ex As Exception

                    End Try
                    sqlStr = "select * from PNT_Behave where     BehaveDate between  '" & M_Num.ConvertDate(ccb1.Value) & "'      and  '" & M_Num.ConvertDate(ccb2.Value) & "'      and personid =  " & Person & "  and BehaveNoteID  in (3,4)"
                    Try
                        ds_Table.Tables("PNT_B5tBreak").Clear()
                    Catch ex As Exception
                    End Try
                    da.GetDataset(ds_Table, sqlStr, "PNT_B5tBreak", False)
                    If ds_Table.Tables("PNT_B5tBreak").Rows.Count > 0 Then

                    End If
                    '==================kiểm tra chấm công

                    Sum_LeaveI = 30 - N_H_Roi
                    ' The remaining score is clamped at 0 and truncated, not rounded, to two
                    ' decimals. For example, 30 - 14.5 = 15.5, and 12.345 becomes 12.34.
                    If (Sum_LeaveI) < 0 Then
                        TimePigeonPointResult = 0
                    Else
                        TimePigeonPointResult = Math.Floor(Sum_LeaveI * 100) / 100
                    End If

                Else
                    ' With a full score of 15 or 0, DayAbs is reread as minutes because it was
                    ' turned into days above. The counted slots are then summed and cut to whole
                    ' hours.
                    If vTable_DayAbs.Rows.Count > 0 Then DayAbs = vTable_DayAbs.Rows(0).Item("DayAbs")
                    Sum_LeaveI = DayAbs + LeaveI2 + LeaveI5 + LeaveI9 + LeaveI17 + LeaveI18 + LeaveI19 + LeaveI20

                    Sum_LeaveI = Format((Sum_LeaveI \ 60), "")
                    ' 120 hours map linearly onto 16 points: 30 hours give (120-30)/120*16 = 12,
                    ' no leave gives 16, and 120 or more hours give 0 or less. The per-category CP
                    ' fields stay 0 on this path.
                    Sum_LeaveI = ((120 - Sum_LeaveI) / 120) * 16
                End If
                ' Clamp and two-decimal truncation once more, which leaves a value from the
                ' 30-point path unchanged.
                If (Sum_LeaveI) < 0 Then
                    TimePigeonPointResult = 0
                Else
                    TimePigeonPointResult = Math.Floor(Sum_LeaveI * 100) / 100
                End If
                ' Scores above 15 are capped at 15, so 16 becomes 15, unless the salary type is D.
                ' The type is taken from the absence rows, or from a full score of 30 when there
                ' are none. For type D, a score above 30 is mirrored below the full score, so 32
                ' becomes 30 - 2 = 28.
                If TimePigeonPointResult > 15 Then
                    If (vTable_DayAbs.Rows.Count > 0 AndAlso vTable_DayAbs.Rows(0).Item("TypeProcessSalary") = "D") OrElse (vTable_DayAbs.Rows.Count = 0 AndAlso TimePigeonPoint = 30) Then
                        If (TimePigeonPointResult) > 30 Then
                            Dim disTimePigeonPoint2 As Double
                            disTimePigeonPoint2 = Math.Abs((Val(TimePigeonPoint) - Val(TimePigeonPointResult)))
                            TimePigeonPointResult = Math.Abs(Val(TimePigeonPoint) - Val(disTimePigeonPoint2))
                        End If
                    Else
                        TimePigeonPointResult = 15
                    End If

                End If

            End If
            Try
                ' Numbers go through Val and the date goes through M_Num.ConvertDate. A
                ' failed update is reported.
                cmdsqlStr = "update  EVP_TIMEPIGEON_CP  set  CP_Behave = " & Val(CP_Behave) _
                & "      , CP_Other = " & Val(CP_Other) _
                & "  , CP_Late = " & Val(CP_Late) _
                & "  , CP_Absent = " & Val(CP_Absent) _
                & "   , CP_Sick = " & Val(CP_Sick) _
                & "  , TimePigeonPointFull = " & Val(TimePigeonPoint) _
               & " , TimePigeonPoint = " & Val(TimePigeonPointResult) _
               & " , Savae_Date = '" & M_Num.ConvertDate(Now().Date) & "'" _
              & "  where   PersonID = " & Person & "  "
                ' The row inserted earlier is filled in place by PersonID: TimePigeonPointFull
                ' gets the full score and Savae_Date today's date.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Catch ex As Exception
            ' Any other failure during scoring ends here and no UPDATE runs. Examples are a NULL
            ' leave sum, or a zero timelong reached by integer division when there are no absence
            ' rows.
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        ' Column 12 of GridEX4's root table is shown while CheckBox6 is checked and hidden
        ' otherwise.
        If CheckBox6.Checked Then GridEX4.RootTable.Columns(12).Visible = True Else GridEX4.RootTable.Columns(12).Visible = False
    End Sub

End Class
