' Handles holidays that are moved onto a later day. Move_Holiday looks at the current day's
' TypeOT. For "N" days, Loadshift_oldDay_Case_MoveHoliday walks backwards through earlier dates,
' finding each date's shift and whether it is a company holiday. When it finds a date that is
' both, it turns the current day into "H". These lookups share the cached month tables and the
' CkM/CkY markers kept on the class. MakeTimeforFake copies the punches, approved "E" overtime and
' shift-1 leave rows of a recent "H" day onto a given date, and getCompanyNum reads a configured
' number into companyMakeTime.
Option Compare Text
Partial Public Class C_ProcessTimeDayNew
    'Chuyên xứ lý dữ liệu trước khi tính toán công
    'Cập nhật ngày 11/05/2010



    '26/7/2013 Thực hiện di chuyển ngày nghĩ cộng vào ngày tiếp theo
    Public Sub Move_Holiday()
        Dim bl As Boolean
        If Process_in_Day.TypeOT = "HD" Then
            ' bl is True only when both PersonID_Time holiday flags are set. Otherwise the notes
            ' are left unchanged.
            bl = PersonID_Time.Ck_Holiday_in_Day And PersonID_Time.Ck_CompanyHoliday_Day
            If bl Then
                Process_in_Day.M_Note = "[H=HD]"
                Process_in_Day.M_Note2 = "[H=HD]"
            End If
        End If
        ' The backward search starts on the calendar day before WorkDay, not on WorkDay itself.
        If Process_in_Day.TypeOT = "N" Then
            'Ngày nghi phep
            Loadshift_oldDay_Case_MoveHoliday(Process_in_Day.WorkDay.AddDays(-1))
        End If
    End Sub

    ''' <summary>
    ''' Recursive walk backwards from TDate. A date with both a shift flag and a CompanyHoliday row
    ''' ends the walk and marks the day "H". A holiday-only date steps back one more day, with no
    ''' date bound in this method. A flag-only date steps back only while TDate is later than
    ''' WorkDay minus 3. For example, with WorkDay on the 10th it checks the 9th, 8th and 7th, then
    ''' stops. If nothing matches, TypeOT stays "N".
    ''' </summary>
    Public Sub Loadshift_oldDay_Case_MoveHoliday(ByVal TDate As Date)
        Dim cka As Boolean
        '10/06/2013

        Dim PersonID_Time_old As New Person_ShiftTime
        Dim ck_WorkLate As Boolean = False
        Dim ShiftIn As String = ""
        Dim NoteH As String = ""


        ' ID_Shifttemplate on Process_in_Day is overwritten for every date the walk visits.
        Process_in_Day.ID_Shifttemplate = Shifttemplate(TDate)
        If Process_in_Day.ID_Shifttemplate > 0 Then
            ' The cached month tables are reloaded only when CkM is 0 or the month or year differs
            ' from the cached one. Clear is wrapped in Try because the table may not exist yet.
            ' FileSystem.Reset closes any files opened through the VB FileSystem functions.
            If CkM = 0 Or CkM <> TDate.Month Or CkY <> TDate.Year Then
                Try
                    ds_Table.Tables("Shifttemplate").Clear()
                    FileSystem.Reset()
                Catch ex As Exception
                End Try
                Me.sqlStr = "SELECT  TAM_ShifttemplateDetail.* " & _
                "FROM TAM_ShifttemplateDetail " & _
                "Where " & _
                " ID_Shifttemplate= " & Process_in_Day.ID_Shifttemplate & " and " & _
                " Work_Year = " & TDate.Year & " and " & _
                "work_Month= " & TDate.Month
                da_Table.GetDataset(ds_Table, sqlStr, "Shifttemplate", False)
            End If
            If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then
                ' Only row 0 is used. Columns are picked by day number, so day 7 reads CKH7 and
                ' DS7.
                ck_WorkLate = CType(ds_Table.Tables("Shifttemplate").Rows(0).Item("CKH" & TDate.Day), Boolean)
                'Lấy giờ vào ra của ShiftTemplate để so sánh với qua khai báo làm trễ
                ShiftIn = Trim(ds_Table.Tables("Shifttemplate").Rows(0).Item("DS" & TDate.Day) & "")
            End If
        End If
        ' CkM and CkY are updated here, after the template check above, so both blocks use the
        ' same reload decision.
        If CkM = 0 Or CkM <> TDate.Month Or CkY <> TDate.Year Then
            Try
                ds_Table.Tables("Shift_PersonID").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            CkM = TDate.Month
            CkY = TDate.Month
            Me.sqlStr = "SELECT  TAM_Work.* " & _
            "FROM TAM_Work " & _
            " Where " & _
            " PersonID= " & Me.TmpPersonID & " and " & _
            " Work_Year = " & TDate.Year & " and " & _
            "work_Month= " & TDate.Month
            da_Table.GetDataset(ds_Table, sqlStr, "Shift_PersonID", False)
        End If
        ' When a row exists for the person, their own shift and flag replace the template values.
        If ds_Table.Tables("Shift_PersonID").Rows.Count > 0 Then
            ShiftIn = Trim(ds_Table.Tables("Shift_PersonID").Rows(0).Item("DS" & TDate.Day) & "") & ""
            ck_WorkLate = CType(ds_Table.Tables("Shift_PersonID").Rows(0).Item("CKH" & TDate.Day), Boolean)
        End If
        ' Fallback used when neither table gave a shift. With cl True, the shift comes from drEmp;
        ' otherwise it comes from CalShift_Auto.
        If ShiftIn = "" Then
            If ShiftIn = "" Then
                If cl = True Then
                    '10/6/2013 Lấy giờ vào ra của Shifttime để so sánh với 
                    ShiftIn = Trim(drEmp("Shift_D" & TDate.DayOfWeek - 1 + 2) & "")
                    Try
                        ' CType to Boolean throws on DBNull or text. The Catch keeps ck_WorkLate
                        ' at its earlier value.
                        If ShiftIn <> "" Then ck_WorkLate = CType(drEmp("Shift_HD" & TDate.DayOfWeek - 1 + 2), Boolean)
                    Catch ex As Exception
                    End Try
                Else
                    ShiftIn = CalShift_Auto(TDate, "1")
                    Try
                        If ShiftIn <> "" Then ck_WorkLate = CType(drEmp("Shift_HD" & TDate.DayOfWeek - 1 + 2), Boolean)
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
        ' The holiday table is filtered on the formatted date. Only the first match's Holiday_Note
        ' is used.
        dra = ds_ck.Tables("CompanyHoliday").Select("Holiday_Date='" & M_Num.ConvertDateF(TDate) & "'")
        'Xet xem co hat/sw
        If dra.Length > 0 Then
            cka = True
            NoteH = dra(0).Item("Holiday_Note") & ""
        End If
        'Kiểm tra làm trễ
        If ck_WorkLate And cka Then
            Me.Process_in_Day.TypeOT = "H"

            ' The Thai note goes into M_Note and the English "Compensate" note into M_Note2, each
            ' followed by the holiday note.
            Process_in_Day.M_Note = "[ชดเชย" & NoteH & "]"
            Process_in_Day.M_Note2 = "[Compensate" & NoteH & "]"
        Else
            If cka Then
                Loadshift_oldDay_Case_MoveHoliday(TDate.AddDays(-1))
            End If
            If ck_WorkLate And TDate.Date > Process_in_Day.WorkDay.Date.AddDays(-3) Then
                Loadshift_oldDay_Case_MoveHoliday(TDate.AddDays(-1))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads transferCompany and keeps its second comma-separated element as an integer. For
    ''' example, "5,12" gives 12. CDec accepts "12.0", and Convert.ToInt32 on a Decimal rounds half
    ''' to even, so "3,2.5" gives 2. With no comma or a non-number, the error is swallowed and
    ''' companyMakeTime keeps its old value.
    ''' </summary>
    Public Sub getCompanyNum()
        Dim cData As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        Try
            cData.Tables("TAM_ConfigProgramTime").Clear()
        Catch ex As Exception
        End Try
        Me.sqlStr = "SELECT transferCompany " & _
                     " FROM TAM_ConfigProgramTime "
        da.GetDataset(cData, sqlStr, "TAM_ConfigProgramTime", False)

        If cData.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
            If (cData.Tables("TAM_ConfigProgramTime").Rows(0).Item("transferCompany") & "") <> "" Then
                Try
                    Dim ltrAgr() As String = Split(cData.Tables("TAM_ConfigProgramTime").Rows(0).Item("transferCompany") & "", ",")

                    Me.companyMakeTime = Convert.ToInt32(CDec(ltrAgr(1) & ""))
                Catch ex As Exception
                End Try

            End If
        End If
    End Sub


    Public Sub MakeTimeforFake(ByVal TDate As Date)


        Dim drpp As DataRow
        Dim codt As Date
        Dim dra() As DataRow
        Dim i As Integer
        ' BETWEEN includes both ends, so the window is TDate-6 through TDate. For TDate on the
        ' 15th that is the 9th to the 15th. If "H" days fall on the 11th and 13th, the ascending
        ' order makes the 11th the source day in codt. With no "H" day the method does nothing.
        codt = TDate.AddDays(-6)
        Try
            ds_ck.Tables("Num").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  WorkDay  " & _
                   "From TAM_TimeDay  Where  PersonID=" & TmpPersonID & " and WorkDay  between '" & M_Num.ConvertDateTime(codt.Date) & _
                   "' and '" & M_Num.ConvertDateTime(TDate.Date) & "'  and  TypeOT ='H' order by  WorkDay Asc "

        da_ck.GetDataset(ds_ck, sqlStr, "Num", False)
        If ds_ck.Tables("Num").Rows.Count > 0 Then
            codt = ds_ck.Tables("Num").Rows(0).Item("WorkDay")
            Try
                ds_ck.Tables("NumTAP_TimeInOut").Clear()
            Catch ex As Exception
            End Try
            ' Loads the non-deleted punches for the employee's card on the source day. Single
            ' quotes in the card ID are doubled before being placed in the SQL.
            Me.sqlStr = "SELECT  TAP_TimeInOut.* ,0 as SpareCard ,TAM_StatusInout.ckPayShift ,TAM_StatusInout.DetailT AS TDetail,TAM_StatusInout.CkpayDiligent " & _
                        "FROM   TAP_TimeInOut INNER JOIN   TAM_StatusInout ON TAP_TimeInOut.ID_SInOut =  TAM_StatusInout.ID_SInout Where TAP_TimeInOut.ID_Card ='" & _
                        Replace(Me.drEmp("PersonCardID") & "", "'", "''") & "' and  (TAP_TimeInOut.DateI = '" & M_Num.ConvertDateTime(codt) & "')   and TAP_TimeInOut.StatusDel=0 "

            da_ck.GetDataset(ds_ck, sqlStr, "NumTAP_TimeInOut", False)
            For Each drp As DataRow In ds_ck.Tables("NumTAP_TimeInOut").Rows

                drpp = ds_ck.Tables("TAP_TimeInOut").NewRow
                ' Each punch keeps its hour and minute but moves to TDate with seconds set to
                ' zero. For example, 07:58:41 on the 11th becomes 07:58:00 on the 15th.
                Dim newTime As Date = New DateTime(TDate.Year, TDate.Month, TDate.Day, drp.Item("DateInOut").Hour, drp.Item("DateInOut").Minute, 0)
                drpp("DateInOut") = newTime
                ' The minute is checked against the in-memory table with a # date literal in
                ' month/day order through CIEn. If a punch already exists at that minute, the new
                ' row is never added.
                If ds_ck.Tables("TAP_TimeInOut").Select("dateinout=#" & newTime.ToString("MM/dd/yyyy HH:mm:00", M_Declared.CIEn) & "#").Length > 0 Then
                Else


                    drpp("ID_Card") = drp.Item("ID_Card")
                    drpp("DateI") = TDate
                    drpp("ID_SInOut") = drp.Item("ID_SInOut")
                    drpp("UserChange") = drp.Item("UserChange")
                    drpp("MachineNo") = drp.Item("MachineNo")
                    drpp("AddMemo") = drp.Item("AddMemo")
                    drpp("StatusDel") = drp.Item("StatusDel")
                    drpp("ID_TimeInOut_Approve") = drp.Item("ID_TimeInOut_Approve")
                    drpp("SyncStatus") = drp.Item("SyncStatus")
                    drpp("Memo_") = drp.Item("Memo_")

                    ' The copy is added to the in-memory table and also inserted into the database
                    ' in its own transaction. The database row uses fixed values 1 for ID_SInOut
                    ' and 0 for StatusDel. If the insert fails, it is rolled back but the
                    ' in-memory row stays.
                    ds_ck.Tables("TAP_TimeInOut").Rows.Add(drpp)

                    cExecute = New connExecute("")

                    Try
                        cExecute.BeginTransaction()


                        cmdsqlStr = " INSERT INTO TAP_TimeInOut" & _
                                    "(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI)" & _
                                    " VALUES(?,?,?,?,?,?,?)"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        ' Seven type codes, one for each ? placeholder, in the order @p1 to @p7.
                        cExecute.sqlParameter("NV;D;I;NV;NV;B;D")
                        cExecute.parameter("@p1", drp.Item("ID_Card"))
                        cExecute.parameter("@p2", newTime)
                        cExecute.parameter("@p3", 1)
                        cExecute.parameter("@p4", drp.Item("MachineNo"))
                        cExecute.parameter("@p5", drp.Item("AddMemo"))
                        cExecute.parameter("@p6", 0)
                        cExecute.parameter("@p7", TDate.Date)

                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try

                End If
            Next
            ' Existing in-memory OT rows for TDate are removed first. Delete followed by
            ' AcceptChanges detaches each row, so the removal never reaches the database.
            dra = ds_Table.Tables("TAP_OTNormal").Select("OT_Date=#" & TDate.ToString("MM/dd/yyyy", M_Declared.CIEn) & "#")
            For i = 0 To dra.Length - 1
                drpp = dra(i)
                drpp.Delete()
                drpp.AcceptChanges()
            Next
            Try
                ds_ck.Tables("numTAP_OTNormal").Clear()
            Catch ex As Exception
            End Try

            ' Only approved, non-deleted "E" overtime of the person on the source day is copied,
            ' with OT_Date set to TDate.
            sqlStr = "select TAP_OTNormal.*  FROM TAP_OTNormal Where  TypeOT ='E' and TAP_OTNormal.OT_Date = '" & M_Num.ConvertDate(codt) & _
                     "' and TAP_OTNormal.StatusDel=0  and  Approve='A' and  PersonID=" & TmpPersonID
            da_Table.GetDataset(ds_ck, sqlStr, "numTAP_OTNormal", False)
            For Each drp As DataRow In ds_ck.Tables("numTAP_OTNormal").Rows
                drpp = ds_Table.Tables("TAP_OTNormal").NewRow
                drpp("PersonID") = drp.Item("PersonID")
                drpp("TypeOT") = drp.Item("TypeOT")
                drpp("OT_Date") = TDate.Date
                drpp("OT_TimeS") = drp.Item("OT_TimeS")
                drpp("OT_TimeE") = drp.Item("OT_TimeE")
                drpp("OT_TotalTime") = drp.Item("OT_TotalTime")

                drpp("TypeOTBreak") = drp.Item("TypeOTBreak")
                drpp("OT_Money") = drp.Item("OT_Money")

                drpp("Approve") = drp.Item("Approve")
                drpp("User_Approve") = drp.Item("User_Approve")
                drpp("StatusDel") = drp.Item("StatusDel")
                drpp("ID_JobOT") = drp.Item("ID_JobOT")
                drpp("Type_OT") = drp.Item("Type_OT")
                drpp("CK_ShiftOrder2") = drp.Item("CK_ShiftOrder2")

                ds_Table.Tables("TAP_OTNormal").Rows.Add(drpp)
            Next
            '01/02/2012
            LeaveOrder2 = " and  Leave_type=1  and   Shift_Order =1  "
            Me.sqlStr = "  PersonID=" & TmpPersonID & Me.LeaveOrder2 & _
                                   "    and  (Leave_DateS <= '" & M_Num.ConvertDateF(codt.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(codt.Date) & "')"

            draLeave = ds_ck.Tables("LeaveOtherTime").Select(Me.sqlStr)
            '22/02/2010
            If draLeave.Length > 0 Then
                drpp = ds_ck.Tables("LeaveOtherTime").NewRow()
                ' Every column is copied from the match before the date columns are overwritten,
                ' so the new row otherwise matches the source row.
                For Each dcColumn As DataColumn In ds_ck.Tables("LeaveOtherTime").Columns
                    drpp(dcColumn.ColumnName) = draLeave(0)(dcColumn.ColumnName)
                Next
                drpp("Leave_DateS") = TDate.Date
                drpp("Leave_DateE") = TDate.Date
                ds_ck.Tables("LeaveOtherTime").Rows.Add(drpp)
                NumTypeLeaveFull = True
            End If
            Me.LeaveOrder2 = " and  Leave_type=3  and   Shift_Order =1  "
            Me.sqlStr = "  PersonID=" & TmpPersonID & Me.LeaveOrder2 & _
                       "    and  Leave_DateS = '" & M_Num.ConvertDateF(codt.Date) & "' "
            draLeave = ds_ck.Tables("LeaveOtherTime").Select(Me.sqlStr)
            '22/02/2010
            If draLeave.Length > 0 Then
                drpp = ds_ck.Tables("LeaveOtherTime").NewRow()
                For Each dcColumn As DataColumn In ds_ck.Tables("LeaveOtherTime").Columns
                    drpp(dcColumn.ColumnName) = draLeave(0)(dcColumn.ColumnName)
                Next
                drpp("Leave_DateS") = TDate.Date
                drpp("Leave_DateE") = TDate.Date
                ds_ck.Tables("LeaveOtherTime").Rows.Add(drpp)
                NumTypeLeaveA = True
            End If

            Me.LeaveOrder2 = " and  Leave_type=4  and   Shift_Order =1  "
            Me.sqlStr = "  PersonID=" & TmpPersonID & Me.LeaveOrder2 & _
                                   "    and  Leave_DateS = '" & M_Num.ConvertDateF(codt.Date) & "' "
            draLeave = ds_ck.Tables("LeaveOtherTime").Select(Me.sqlStr)
            '22/02/2010
            If draLeave.Length > 0 Then
                drpp = ds_ck.Tables("LeaveOtherTime").NewRow()
                For Each dcColumn As DataColumn In ds_ck.Tables("LeaveOtherTime").Columns
                    drpp(dcColumn.ColumnName) = draLeave(0)(dcColumn.ColumnName)
                Next
                drpp("Leave_DateS") = TDate.Date
                drpp("Leave_DateE") = TDate.Date
                ds_ck.Tables("LeaveOtherTime").Rows.Add(drpp)
                NumTypeLeaveB = True
            End If


            '1/2/2012
            LeaveOrder2 = " and  Leave_type=2  and   Shift_Order =1  "
            Me.sqlStr = "  PersonID=" & TmpPersonID & Me.LeaveOrder2 & _
                                   "    and  (Leave_DateS >= '" & M_Num.ConvertDateF(codt.Date) & "') AND (Leave_DateE < '" & M_Num.ConvertDateF(codt.AddDays(1).Date) & "')"

            draLeave = ds_ck.Tables("LeaveOtherTime").Select(Me.sqlStr)
            '22/02/2010
            If draLeave.Length > 0 Then
                drpp = ds_ck.Tables("LeaveOtherTime").NewRow()
                For Each dcColumn As DataColumn In ds_ck.Tables("LeaveOtherTime").Columns
                    drpp(dcColumn.ColumnName) = draLeave(0)(dcColumn.ColumnName)
                Next
                drpp("Leave_DateS") = TDate.Date
                drpp("Leave_DateE") = TDate.Date
                ds_ck.Tables("LeaveOtherTime").Rows.Add(drpp)
            End If
        End If
    End Sub
End Class
