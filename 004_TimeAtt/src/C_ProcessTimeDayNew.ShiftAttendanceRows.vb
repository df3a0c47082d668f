' Writes one row into TAM_TimeDay_tmp for the current person, work day and shift number. Each of
' the three Subs first deletes any row with the same PersonID, WorkDay and No_ofShift, then
' inserts a fresh one, so running them again replaces the row rather than adding another.
' CkMission computes minute totals from the shared class state: unfinished-duty time, whole-shift
' hours, extra and on-call time clipped to the shift window, a sick-document flag, and meeting and
' training time paired from mission punches. Ck_seacon and CkLanlenex store a few values taken
' straight from Process_in_Day. All three need Process_in_Day, TmpPersonID and adoConn set
' beforehand, and CkMission also needs Shift_in_Day1, drEmp, RLA_ADM_Use and the ds_ck tables.
' Option Compare Text makes the string tests below, such as the shift-flag checks,
' case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Also writes back into Process_in_Day: the notes, the Beforce counters, Ck_Day_Dec and OTH6B,
    ''' depending on the branch taken.
    ''' </summary>
    Sub CkMission()
        ' Unfinished-duty minutes. It stays 0 when no TAP_Unfinish_Work row matches, and it is
        ' stored in the RLA_ADM column.
        Dim TimeOverDay_Shift As Integer = 0
        Dim dra_Detail() As DataRow
        Dim str_ShiftDay_Work As String

        Dim iRowDetail As Integer
        Dim iRowCountDetail2 As Integer
        'clear Calculate
        Try
            ' Clears rows left from the previous person or day before reloading. Any error here,
            ' for example the table not being loaded yet, is ignored.
            ds_Table.Tables("TAP_Unfinish_Work").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' sqlStr briefly holds the shift code: "1" stays "1", and any other value is queried as
        ' "2".
        If Process_in_Day.OrderShift_in_day = "1" Then
            sqlStr = "1"
        Else
            sqlStr = "2"
        End If
        sqlStr = " SELECT   TAP_Unfinish_Work.* FROM TAP_Unfinish_Work  WHERE TAP_Unfinish_Work.Shift_='" & sqlStr & "'  and PersonID = " & Process_in_Day.PersonID & "  AND  TAP_Unfinish_Work.Date_  ='" & M_Num.ConvertDate(Process_in_Day.WorkDay.Date) & "'   "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Unfinish_Work", False)
        If ds_Table.Tables("TAP_Unfinish_Work").Rows.Count > 0 Then
            ' Type_ True means the whole shift length counts as unfinished duty. OrderShift_in_day
            ' and ShiftDay are saved first and written back after Nostart_Out, so the delete and
            ' insert below use the values in force on entry.
            If ds_Table.Tables("TAP_Unfinish_Work").Rows(0)("Type_") = True Then
                str_ShiftDay_Work = Process_in_Day.ShiftDay
                sqlStr = Process_in_Day.OrderShift_in_day
                TimeOverDay_Shift = Shift_in_Day1.Total_TimeShift
                ' Minutes are shown as h:m without zero padding. For example, Total_TimeShift 485
                ' gives "8:5". The Thai note comes first and the English note second.
                Nostart_Out(Process_in_Day.WorkDay, "ค้างเวร = " & TimeOverDay_Shift \ 60 & ":" & TimeOverDay_Shift Mod 60 & " " & ds_Table.Tables("TAP_Unfinish_Work").Rows(0)("Note_"), "Overnight = " & TimeOverDay_Shift \ 60 & ":" & TimeOverDay_Shift Mod 60 & " " & ds_Table.Tables("TAP_Unfinish_Work").Rows(0)("Note_"))
                Process_in_Day.Ck_Day_Dec = 0
                Process_in_Day.OrderShift_in_day = sqlStr
                Process_in_Day.ShiftDay = str_ShiftDay_Work
            Else
                ' Here the stored Time_ text is copied into the notes as-is, replacing any earlier
                ' note. The minutes are then parsed from the same text by CTimeToInteger.
                Process_in_Day.M_Note = "ค้างเวร = " & ds_Table.Tables("TAP_Unfinish_Work").Rows(0)("Time_") & " " & ds_Table.Tables("TAP_Unfinish_Work").Rows(0)("Note_")
                Process_in_Day.M_Note2 = "Overnight = " & ds_Table.Tables("TAP_Unfinish_Work").Rows(0)("Time_") & " " & ds_Table.Tables("TAP_Unfinish_Work").Rows(0)("Note_")
                Process_in_Day.Beforce_TimeOut_Cut = 0
                Process_in_Day.Beforce_Total = 0
                Process_in_Day.C_Beforce = 0
                TimeOverDay_Shift = M_Num.CTimeToInteger(ds_Table.Tables("TAP_Unfinish_Work").Rows(0)("Time_") & "")
            End If
        End If

        ' Removes the previous row for this key. The ? markers are positional, so the parameters
        ' must be added in the same order as they appear in the SQL.
        ModulClass.cExecute = New connExecute(adoConn)
        ModulClass.cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TAM_TimeDay_tmp Where PersonID=?" & _
                             "  and   WorkDay = ? and  No_ofShift= ?  "

        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        ModulClass.cExecute.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)
        ModulClass.cExecute.sqlParameter_Value("@p3", "NV", Process_in_Day.OrderShift_in_day)
        ModulClass.cExecute.Transaction()
        ModulClass.cExecute.ExecuteNonQuery()
        ' The delete is committed in its own transaction before the insert opens another one, so
        ' if the insert fails the key is left with no row.
        ModulClass.cExecute.Commit()
        ModulClass.cExecute = Nothing

        ' Both branches read Shift_in_Day1.Total_TimeShift. The Try leaves WorkHrs at 0 if that
        ' read throws, for example when Shift_in_Day1 is Nothing. Shifts flagged "+" get their
        ' time in Extra instead.
        Dim WorkHrs As Integer = 0
        If Process_in_Day.OrderShift_in_day = "1" And Shift1_Hospital <> "+" Then
            Try
                WorkHrs = Shift_in_Day1.Total_TimeShift
            Catch ex As Exception

            End Try

        End If
        If Process_in_Day.OrderShift_in_day = "2" And Shift2_Hospital <> "+" Then
            Try
                WorkHrs = Shift_in_Day1.Total_TimeShift
            Catch ex As Exception
            End Try

        End If
        Dim Extra As Integer = 0
        'Hos2 Get ชั่วโมงล่วงเวลา

        If ((Process_in_Day.OrderShift_in_day = "1") And Shift1_Hospital = "+") _
                            Or ((Process_in_Day.OrderShift_in_day = "2") And Shift2_Hospital = "+") Then
            ' Comparing a Date with Nothing tests against the default Date value, so both punches
            ' must be recorded. Otherwise Extra stays 0. Element 0 of the array is unused.
            If Process_in_Day.Time_Out <> Nothing And Process_in_Day.Time_in <> Nothing Then
                Dim SumdateExtra(2) As Date
                SumdateExtra(1) = Process_in_Day.Time_in
                SumdateExtra(2) = Process_in_Day.Time_Out
                If SumdateExtra(1) < Shift_in_Day1.TimeIn Then
                    SumdateExtra(1) = Shift_in_Day1.TimeIn
                End If
                If SumdateExtra(2) > Shift_in_Day1.TimeOut Then
                    SumdateExtra(2) = Shift_in_Day1.TimeOut
                End If
                ' Minutes between the punches after clipping them to the shift window. Example:
                ' shift 08:00–17:00 with punches 07:50 and 16:30 is clipped to 08:00–16:30, giving
                ' 510.
                Extra = DateDiff(DateInterval.Minute, SumdateExtra(1), SumdateExtra(2))
                'Get Time เบรค
                If Process_in_Day.Time_Out > Shift_in_Day1.TimebreakS AndAlso SumdateExtra(1) < Shift_in_Day1.TimebreakE Then
                    Dim BreakStart As Date = Shift_in_Day1.TimebreakS
                    If SumdateExtra(1) > BreakStart Then
                        BreakStart = SumdateExtra(1)
                    End If
                    If Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE Then
                        Extra -= DateDiff(DateInterval.Minute, BreakStart, Shift_in_Day1.TimebreakE)
                    Else
                        Extra -= DateDiff(DateInterval.Minute, BreakStart, Process_in_Day.Time_Out)
                    End If
                End If
            End If
        End If
        Dim OnCall As Integer = 0

        ' The flags ^, $, @ and % mark on-call shifts. Their time is the same clipped punch span
        ' as Extra, but without the break deduction.
        If ((Process_in_Day.OrderShift_in_day = "1") And ((Shift1_Hospital = "^") Or (Shift1_Hospital = "$") Or (Shift1_Hospital = "@") Or (Shift1_Hospital = "%"))) Or ((Process_in_Day.OrderShift_in_day = "2") And ((Shift2_Hospital = "^") Or (Shift2_Hospital = "$") Or (Shift2_Hospital = "@") Or (Shift2_Hospital = "%"))) Then
            If Process_in_Day.Time_Out <> Nothing And Process_in_Day.Time_in <> Nothing Then
                Dim SumdateOfCall(2) As Date
                SumdateOfCall(1) = Process_in_Day.Time_in
                SumdateOfCall(2) = Process_in_Day.Time_Out
                If SumdateOfCall(1) < Shift_in_Day1.TimeIn Then
                    SumdateOfCall(1) = Shift_in_Day1.TimeIn
                End If
                If SumdateOfCall(2) > Shift_in_Day1.TimeOut Then
                    SumdateOfCall(2) = Shift_in_Day1.TimeOut
                End If
                OnCall = DateDiff(DateInterval.Minute, SumdateOfCall(1), SumdateOfCall(2))
            Else

            End If
        End If
        If RLA_ADM_Use > 0 Then
            ' Appends to the notes rather than replacing them, with minutes zero-padded. For
            ' example, 125 becomes "2:05".
            Process_in_Day.M_Note &= TMsg.ใช้ชั่วโมงค้างเวร & " = " & RLA_ADM_Use \ 60 & ":" & Format(RLA_ADM_Use Mod 60, "00")
            Process_in_Day.M_Note2 &= TMsgE.ใช้ชั่วโมงค้างเวร & " = " & RLA_ADM_Use \ 60 & ":" & Format(RLA_ADM_Use Mod 60, "00")
        End If

        Dim DocSick As Boolean = False

        ' This is a DataTable.Select filter on rows already loaded in ds_ck, not a database query.
        ' It matches leave type 2 whose date range covers WorkDay.
        sqlStr = " ID_Leave=2 and PersonID=" & TmpPersonID & " and  (Leave_DateE >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay) & "') AND (Leave_DateS <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay) & "')"

        draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)
        If draLeave.Length > 0 Then
            ' Only the first matching leave row sets the flag. With no match it stays False.
            DocSick = draLeave(0).Item("Doc_Sick")
        End If
        '---------ประชุม--------------
        Dim Meetting As Integer = 0
        If Not Shift_in_Day1 Is Nothing Then

            ' Mission punches for this card that fall inside the shift window. AddMemo '3' selects
            ' the meeting records.
            sqlStr = " ID_Card ='" & drEmp("PersonCardID") & "' and  (DateInOut >= '" & M_Num.ConvertDateTimeF(Shift_in_Day1.TimeIn) & "' AND  DateInOut <= '" & M_Num.ConvertDateTimeF(Shift_in_Day1.TimeOut) & "') and  AddMemo='3' "

            dra_Detail = ds_ck.Tables("TAM_Mission_TimeINOUT").Select(sqlStr)
            ' Punches are used as consecutive pairs (0,1), (2,3) and so on, in the order Select
            ' returns them. Integer division drops an odd trailing punch: 5 rows give 2 pairs.
            iRowCountDetail2 = dra_Detail.Count \ 2
            '-------------------

            For iRowDetail = 1 To iRowCountDetail2
                ' Each pair adds the minutes from its first punch to its second. This assumes the
                ' rows alternate start and end.
                Meetting += DateDiff(DateInterval.Minute, CDate(dra_Detail((iRowDetail * 2) - 2)("DateInOut")), CDate(dra_Detail((iRowDetail * 2) - 1)("DateInOut")))
            Next

        End If
        '------------------------------
        '-------จำนวนชั่วโมงอบรม
        Dim TrainingCompany As Integer = 0
        If Not Shift_in_Day1 Is Nothing Then


            ' Same pairing as for meetings, using the AddMemo '4' records.
            sqlStr = " ID_Card ='" & drEmp("PersonCardID") & "' and  (DateInOut >= '" & M_Num.ConvertDateTimeF(Shift_in_Day1.TimeIn) & "' AND  DateInOut <= '" & M_Num.ConvertDateTimeF(Shift_in_Day1.TimeOut) & "') and  AddMemo='4' "

            dra_Detail = ds_ck.Tables("TAM_Mission_TimeINOUT").Select(sqlStr)
            iRowCountDetail2 = dra_Detail.Count \ 2
            '-------------------

            For iRowDetail = 1 To iRowCountDetail2
                TrainingCompany += DateDiff(DateInterval.Minute, CDate(dra_Detail((iRowDetail * 2) - 2)("DateInOut")), CDate(dra_Detail((iRowDetail * 2) - 1)("DateInOut")))
            Next

        End If

        '----------------------
        Dim TrainingDepartment As Integer = 0
        If Not Shift_in_Day1 Is Nothing Then


            ' Same pairing again, using the AddMemo '5' records.
            sqlStr = " ID_Card ='" & drEmp("PersonCardID") & "' and  (DateInOut >= '" & M_Num.ConvertDateTimeF(Shift_in_Day1.TimeIn) & "' AND  DateInOut <= '" & M_Num.ConvertDateTimeF(Shift_in_Day1.TimeOut) & "') and  AddMemo='5' "

            dra_Detail = ds_ck.Tables("TAM_Mission_TimeINOUT").Select(sqlStr)
            iRowCountDetail2 = dra_Detail.Count \ 2
            '-------------------

            For iRowDetail = 1 To iRowCountDetail2
                TrainingDepartment += DateDiff(DateInterval.Minute, CDate(dra_Detail((iRowDetail * 2) - 2)("DateInOut")), CDate(dra_Detail((iRowDetail * 2) - 1)("DateInOut")))
            Next

        End If


        '--------------------
        '--------------------
        ModulClass.cExecute = New connExecute(adoConn)
        ModulClass.cExecute.BeginTransaction()
        ' Twelve positional values in column order. TimeOverDay_Shift is written to RLA_ADM and
        ' RLA_ADM_Use to its own column.
        cmdsqlStr = "insert into  TAM_TimeDay_tmp(PersonID,WorkDay,No_ofShift,WorkHrs,RLA_ADM,Extra,OnCall,RLA_ADM_Use,Doc_Sick,Meetting,TrainingCompany,TrainingDepartment)  Values(?,?,?,?,?,?,?,?,?,?,?,?)   "

        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        ModulClass.cExecute.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)
        ModulClass.cExecute.sqlParameter_Value("@p3", "NV", Process_in_Day.OrderShift_in_day)
        ModulClass.cExecute.sqlParameter_Value("@p4", "I", WorkHrs)
        ModulClass.cExecute.sqlParameter_Value("@p5", "I", TimeOverDay_Shift)
        ModulClass.cExecute.sqlParameter_Value("@p6", "I", Extra)
        ModulClass.cExecute.sqlParameter_Value("@p7", "I", OnCall)
        ModulClass.cExecute.sqlParameter_Value("@p8", "I", RLA_ADM_Use)
        ModulClass.cExecute.sqlParameter_Value("@p9", "B", DocSick)
        ModulClass.cExecute.sqlParameter_Value("@p10", "I", Meetting)
        ModulClass.cExecute.sqlParameter_Value("@p11", "I", TrainingCompany)
        ModulClass.cExecute.sqlParameter_Value("@p12", "I", TrainingDepartment)
        ModulClass.cExecute.Transaction()
        ModulClass.cExecute.ExecuteNonQuery()
        ModulClass.cExecute.Commit()
        ModulClass.cExecute = Nothing
        ' Runs after the insert, so it changes only the in-memory state and not the row just
        ' written.
        If Process_in_Day.Type_OT = True Then
            Process_in_Day.OTH6B = 0
        End If
    End Sub
    ''' <summary>
    ''' Replaces the row for the current key with one that sets only CM2_User, TimeOT and MemoTimeOT
    ''' from Process_in_Day. Columns not listed are not set by this insert.
    ''' </summary>
    Sub Ck_seacon()

        ModulClass.cExecute = New connExecute(adoConn)
        ModulClass.cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TAM_TimeDay_tmp Where PersonID=?" & _
                             "  and   WorkDay = ? and  No_ofShift= ?  "

        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        ModulClass.cExecute.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)
        ModulClass.cExecute.sqlParameter_Value("@p3", "NV", Process_in_Day.OrderShift_in_day)
        ModulClass.cExecute.Transaction()
        ModulClass.cExecute.ExecuteNonQuery()
        ModulClass.cExecute.Commit()
        ModulClass.cExecute = Nothing

        ModulClass.cExecute = New connExecute(adoConn)
        ModulClass.cExecute.BeginTransaction()
        ' TimeOT and MemoTimeOT are passed with the same "NV" type code as the shift number.
        cmdsqlStr = "insert into  TAM_TimeDay_tmp(PersonID,WorkDay,No_ofShift,CM2_User,TimeOT,MemoTimeOT)  Values(?,?,?,?,?,?)   "

        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        ModulClass.cExecute.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)
        ModulClass.cExecute.sqlParameter_Value("@p3", "NV", Process_in_Day.OrderShift_in_day)
        ModulClass.cExecute.sqlParameter_Value("@p4", "NM", Process_in_Day.CM2_User)
        ModulClass.cExecute.sqlParameter_Value("@p5", "NV", Process_in_Day.TimeOT)
        ModulClass.cExecute.sqlParameter_Value("@p6", "NV", Process_in_Day.MemoTimeOT)

        ModulClass.cExecute.Transaction()
        ModulClass.cExecute.ExecuteNonQuery()
        ModulClass.cExecute.Commit()
        ModulClass.cExecute = Nothing
    End Sub

    ''' <summary>
    ''' Same delete-then-insert pattern as Ck_seacon. The new row carries CM2_User and the integer
    ''' Doc_Cm2_Dep_Manager.
    ''' </summary>
    Sub CkLanlenex()

        ModulClass.cExecute = New connExecute(adoConn)
        ModulClass.cExecute.BeginTransaction()
        cmdsqlStr = "Delete From TAM_TimeDay_tmp Where PersonID=?" & _
                             "  and   WorkDay = ? and  No_ofShift= ?  "

        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        ModulClass.cExecute.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)
        ModulClass.cExecute.sqlParameter_Value("@p3", "NV", Process_in_Day.OrderShift_in_day)
        ModulClass.cExecute.Transaction()
        ModulClass.cExecute.ExecuteNonQuery()
        ModulClass.cExecute.Commit()
        ' As in the other Subs, the delete is committed before the insert begins, so a failed
        ' insert leaves no row for this PersonID, WorkDay and shift.
        ModulClass.cExecute = Nothing

        ModulClass.cExecute = New connExecute(adoConn)
        ModulClass.cExecute.BeginTransaction()
        cmdsqlStr = "insert into  TAM_TimeDay_tmp(PersonID,WorkDay,No_ofShift,CM2_User,Doc_Cm2_Dep_Manager)  Values(?,?,?,?,?)   "

        ModulClass.cExecute.sqlStr = cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        ModulClass.cExecute.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)
        ModulClass.cExecute.sqlParameter_Value("@p3", "NV", Process_in_Day.OrderShift_in_day)
        ModulClass.cExecute.sqlParameter_Value("@p4", "NM", Process_in_Day.CM2_User)
        ModulClass.cExecute.sqlParameter_Value("@p5", "I", Process_in_Day.Doc_Cm2_Dep_Manager)


        ModulClass.cExecute.Transaction()
        ModulClass.cExecute.ExecuteNonQuery()
        ModulClass.cExecute.Commit()
        ModulClass.cExecute = Nothing

    End Sub
End Class
