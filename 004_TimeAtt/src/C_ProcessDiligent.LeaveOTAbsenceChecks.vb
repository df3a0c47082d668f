' Option Compare Text makes string comparisons here case-insensitive, including the late-bound
' check of TypeProcessSalary against "M". The code queries TAM_TimeDay for the employee in
' TmpPersonID over the period TDate(1) to TDate(2), and checks for leave, absence, missing swipes,
' overtime requests and overtime totals. Every method overwrites sqlStr and reloads a named table
' in the shared ds_Table, and the "ckLeave" table is reused by several of them. The checks record
' counts and flags in C_Diligent and build explanation text in TmpStr or sp_str. CalSPElnozo only
' reads the leave and absence counters, so ck_Leave and ck_Abs must run before it.
Option Compare Text
Partial Public Class C_ProcessDiligent

    ''' <summary>
    ''' Starts from the employee's SpDiligent_Elnozo amount, where a blank value gives 0, and drops
    ''' it to 0 if any disqualifying condition is present. For example, with a base of 500,
    ''' C_Leave(2)=1 and C_Late=2, it returns 0 and sp_str becomes "(เงินพิเศษ =    ลา" plus the
    ''' leave-2 name plus "  สาย)".
    ''' </summary>
    Public Function CalSPElnozo() As Double
        sp_str = ""
        Dim C_SpecialPrize As Double = Val(drEmp("SpDiligent_Elnozo") & "")
        ' Each leave type with a nonzero count adds its own name, so several leave types give
        ' several reasons in sp_str.
        For i As Integer = 1 To ck_countLeave
            If C_Diligent.C_Leave(i) > 0 Then
                sp_str = sp_str & "  ลา" & LoginTime.Leave(i)
                C_SpecialPrize = 0
            End If
        Next
        If C_Diligent.C_Abs > 0 Then
            sp_str &= "  ขาดการเข้าออก"
            C_SpecialPrize = 0
        End If
        If C_Diligent.C_Late > 0 Then
            sp_str &= "  สาย"
            C_SpecialPrize = 0
        End If
        If C_Diligent.C_Early > 0 Then
            sp_str &= "  ออกก่อน"
            C_SpecialPrize = 0
        End If
        ' ckSummer runs its own query and clears and refills the shared "ckLeave" table, so any
        ' earlier contents of that table are lost here.
        If ckSummer() = True Then
            sp_str &= " พักร้อน"
            C_SpecialPrize = 0
        End If
        ' An empty sp_str means no condition was hit and the base amount is returned unchanged.
        If sp_str <> "" Then
            sp_str = "(เงินพิเศษ =  " & sp_str & ")"
        End If

        Return C_SpecialPrize

    End Function
    ''' <summary>
    ''' ตรวจสอบการมาสาย / ก่อน วัน ก่อน หรือ หลัง วันหยุด  
    ''' </summary>
    Public Function ckLate_BeforceHoliday_Timeinout() As Boolean
        ' sp_str is reused here as a comma list of day numbers, so whatever CalSPElnozo built
        ' before is discarded.
        sp_str = ""
        Dim rc As Boolean = False
        ' Looking up a missing table by name gives Nothing, so Clear throws on the first call; the
        ' empty Catch lets GetDataset create the table instead.
        Try
            ds_Table.Tables("ckLateHoliday").Clear()
        Catch ex As Exception

        End Try
        ' The filter keeps days in the period that have any hours in OTH1 to OTH6 and a TypeOT
        ' other than 'N', ordered by date.
        Dim whereStr As String = " and  " & _
        "(OTH1+OTH2+OTH3+OTH4+OTH5+OTH6)  > 0 and  " & _
        " (  TAM_TimeDay.TypeOT <> 'N' and  " & _
        " TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
        sqlStr = "SELECT  WorkDay  ,TimeIN,TimeOut    From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLateHoliday", False)
        If ds_Table.Tables("ckLateHoliday").Rows.Count > 0 Then
            For Each dr As DataRow In ds_Table.Tables("ckLateHoliday").Rows
                ' A day with both swipes blank is skipped. A day with exactly one blank is
                ' flagged: a row for the 5th with TimeIN 08:00 and an empty TimeOut sets rc to
                ' True and adds "05".
                If (dr("TimeIN") & "" = "" And dr("TimeOut") & "" = "") Then
                Else
                    If (dr("TimeIN") & "" = "" Or dr("TimeOut") & "" = "") Then
                        rc = True
                        If sp_str = "" Then

                            ' Format with "dd" gives the two-digit day of the month, so a result
                            ' covering the 3rd and the 17th reads "03,17".
                            sp_str &= "" & Format(dr("WorkDay"), "dd")
                        Else
                            sp_str &= "," & Format(dr("WorkDay"), "dd")
                        End If

                    End If
                End If
            Next
        End If
        Return rc

    End Function
    ''' <summary>
    ''' ตรวจสอบการมาสาย / ก่อน วัน ก่อน หรือ หลัง วันหยุด 
    ''' </summary>
    Public Function ckLate_BeforceHoliday() As Boolean
        sp_str = ""
        Dim rc As Boolean = False
        Try
            ds_Table.Tables("ckLateHoliday").Clear()
        Catch ex As Exception

        End Try
        ' This selects days in the period with a TypeOT other than 'N' where tmp_1 or tmp_2 is
        ' positive. Unlike the method above, every returned row counts and no swipe check is made.
        Dim whereStr As String = " and (tmp_1 > 0 or tmp_2 > 0 )  and  " & _
         "(  TAM_TimeDay.TypeOT <> 'N' and  " & _
         " TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
        sqlStr = "SELECT  WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLateHoliday", False)
        If ds_Table.Tables("ckLateHoliday").Rows.Count > 0 Then
            ' Any matching row makes the result True. sp_str still lists every matched day in date
            ' order.
            rc = True

            For Each dr As DataRow In ds_Table.Tables("ckLateHoliday").Rows

                If sp_str = "" Then

                    sp_str &= "" & Format(dr("WorkDay"), "dd")
                Else
                    sp_str &= "," & Format(dr("WorkDay"), "dd")
                End If

            Next
        End If
        Return rc

    End Function
    ''' <summary>
    ''' Returns True if any day in the period has leave of type 1 or 4, in either the LeaveI or the
    ''' LeaveD column. It does not touch sp_str.
    ''' </summary>
    Public Function ckSummer() As Boolean
        Dim rc As Boolean = False
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        Dim whereStr As String = " and (LeaveI1 > 0 or LeaveD1 > 0 or LeaveI4 > 0 or LeaveD4 > 0 )  and  " & _
         "(TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
        sqlStr = "SELECT  WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            rc = True

        End If
        Return rc

    End Function
    ''' <summary>
    ''' For each leave type 1 to ck_countLeave, counting happens only when the diligence rule row
    ''' enables it through column ck_L plus the number. ck_Leave and C_SumLeave are reset for every
    ''' type. C_Leave is written only when matching days are found.
    ''' </summary>
    Public Sub ck_Leave()
        For ic As Integer = 1 To ck_countLeave
            C_Diligent.ck_Leave(ic) = False
            C_Diligent.C_SumLeave(ic) = 0
            Dim ckLeave As Boolean
            Try
                ' A missing ck_L column, or a value that cannot convert to Boolean, lands in the
                ' Catch and is treated as not enabled.
                ckLeave = drDiligent("ck_L" & ic)
            Catch ex As Exception
                ckLeave = False
            End Try

            If ckLeave = True Then

                ' For leave type 1 under TypeProcess 46, the window starts at SumLeave_Date
                ' instead of TDate(1), and only the day count is recorded.
                If ic = 1 And LoginTime.TypeProcess = 46 Then
                    Try
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception

                    End Try
                    Dim whereStr As String = " and (LeaveI" & ic & " > 0 or LeaveD" & ic & " > 0 )  and  " & _
                                            "(TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(SumLeave_Date) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"

                    sqlStr = "SELECT  WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                    If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                        C_Diligent.ck_Leave(ic) = True
                        Dim tmpCLeave As String = ""
                        ' C_Leave first holds the number of days with that leave, not the amount
                        ' of leave; some TypeProcess cases below replace it.
                        C_Diligent.C_Leave(ic) = ds_Table.Tables("ckLeave").Rows.Count
                        TmpStr = TmpStr & LoginTime.Leave(ic) & "(" & ds_Table.Tables("ckLeave").Rows.Count & ")"
                    End If
                Else
                    Try
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception

                    End Try
                    Dim whereStr As String = " and (LeaveI" & ic & " > 0 or LeaveD" & ic & " > 0 )  and  " & _
                                            "(TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
                    If ic = 3 And LoginTime.TypeProcess = 213 Then ' ลาป่วย ที่ มีใบรับรองแพทย์ จะไม่ถือว่า เป็นการขาดงาน ถ้าหยุดด้วยเหตุเจ็บป่วยก็ให้ดูตามปกติ
                        ' Prefixing works because whereStr already begins with " and", which gives
                        ' " and  Doc_Sick = 0  and (...)".
                        whereStr = " and  Doc_Sick = 0 " & whereStr
                    End If
                    sqlStr = "SELECT  WorkDay  ,LeaveI" & ic & ",LeaveD" & ic & "  From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                    If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                        C_Diligent.ck_Leave(ic) = True
                        Dim tmpCLeave As String = ""
                        C_Diligent.C_Leave(ic) = ds_Table.Tables("ckLeave").Rows.Count
                        TmpStr = TmpStr & LoginTime.Leave(ic) & "(" & ds_Table.Tables("ckLeave").Rows.Count & ")"
                        Select Case LoginTime.TypeProcess
                            Case 256
                                If ic = 1 Then
                                    Dim tmpSUm As Double
                                    For Each dr As DataRow In ds_Table.Tables("ckLeave").Rows
                                        ' The LeaveI and LeaveD values of every matched day are
                                        ' summed, and dividing by HP_M or HP_D replaces the day
                                        ' count. For example, 240+240 over two days with HP_D 480
                                        ' gives C_Leave 1 and appends "[1]".
                                        tmpSUm += Val(dr("LeaveI" & ic) & "") + Val(dr("LeaveD" & ic) & "")

                                    Next
                                    If drEmp("TypeProcessSalary") = "M" Then
                                        C_Diligent.C_Leave(ic) = tmpSUm / LoginTime.HP_M
                                        TmpStr = TmpStr & "[" & tmpSUm / LoginTime.HP_M & "]"
                                    Else
                                        C_Diligent.C_Leave(ic) = tmpSUm / LoginTime.HP_D
                                        TmpStr = TmpStr & "[" & tmpSUm / LoginTime.HP_D & "]"
                                    End If

                                End If
                            Case 301
                                If ic = 2 Then
                                    Dim tmpSUm As Double
                                    For Each dr As DataRow In ds_Table.Tables("ckLeave").Rows
                                        tmpSUm += Val(dr("LeaveI" & ic) & "") + Val(dr("LeaveD" & ic) & "")

                                    Next
                                    ' Here the day count in C_Leave is kept, and C_SumLeave(2)
                                    ' receives the summed amount divided by 60; for example, 90
                                    ' plus 30 gives 2.
                                    C_Diligent.C_SumLeave(ic) = tmpSUm / 60
                                End If
                            ' This case computes the same as 256: the summed amount divided by
                            ' HP_M or HP_D replaces the type-1 day count.
                            Case 319
                                If ic = 1 Then
                                    Dim tmpSUm As Double
                                    For Each dr As DataRow In ds_Table.Tables("ckLeave").Rows
                                        tmpSUm += Val(dr("LeaveI" & ic) & "") + Val(dr("LeaveD" & ic) & "")

                                    Next
                                    If drEmp("TypeProcessSalary") = "M" Then
                                        C_Diligent.C_Leave(ic) = tmpSUm / LoginTime.HP_M
                                        TmpStr = TmpStr & "[" & tmpSUm / LoginTime.HP_M & "]"
                                    Else
                                        C_Diligent.C_Leave(ic) = tmpSUm / LoginTime.HP_D
                                        TmpStr = TmpStr & "[" & tmpSUm / LoginTime.HP_D & "]"
                                    End If


                                End If
                            Case 372 ' เพิ่มการลาของญี่ปุ่น รับเป็น ชม.
                                Dim sumLeave As Double = 0
                                For Each dr As DataRow In ds_Table.Tables("ckLeave").Rows
                                    sumLeave += Val(dr("LeaveI" & ic) & "") + Val(dr("LeaveD" & ic) & "")

                                Next
                                ' The raw sum is stored without division, and unlike the other
                                ' cases it applies to every leave type, not just one.
                                C_Diligent.C_SumLeave(ic) = sumLeave
                            Case Else

                        End Select

                    End If

                    ' This second query runs whether or not the first found rows. It only appends
                    ' a note to TmpStr and changes neither C_Leave nor ck_Leave for type 3.
                    If ic = 3 And LoginTime.TypeProcess = 213 Then ' ลาป่วย ที่ มีใบรับรองแพทย์ จะไม่ถือว่า เป็นการขาดงาน แต่ จะได้เบี้ยขยัน 
                        Try
                            ds_Table.Tables("ckLeave").Clear()
                        Catch ex As Exception

                        End Try
                        whereStr = " and  Doc_Sick = 1 and (LeaveI" & ic & " > 0 or LeaveD" & ic & " > 0 )  and  " & _
                                   "(TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"

                        sqlStr = "SELECT  WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
                        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then

                            TmpStr = TmpStr & "(ลากิจได้เบี้ยขยัน=" & ds_Table.Tables("ckLeave").Rows.Count & ")"

                        End If
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Counts days in the period with CKRequestOT=1 and returns True only when the count exceeds
    ''' NoOT_B. For example, a count of 3 against a NoOT_B of 2 returns True and appends ",ขาดโอที
    ''' 3". A count equal to NoOT_B returns False.
    ''' </summary>
    Public Function ck_RequestOT() As Boolean
        Dim rc As Boolean = False
        Try
            ds_Table.Tables("CkOT").Clear()
        Catch ex As Exception

        End Try


        Dim whereStr As String = " and CKRequestOT=1 and (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  "
        sqlStr = "SELECT  Count(TAM_TimeDay.WorkDay) as C   From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
        da_Table.GetDataset(ds_Table, sqlStr, "CkOT", False)
        If ds_Table.Tables("CkOT").Rows.Count > 0 Then
            ' A COUNT query returns one row even when nothing matches, so a zero count is rejected
            ' by this inner test.
            If ds_Table.Tables("CkOT").Rows(0)("C") & "" > 0 Then
                If ds_Table.Tables("CkOT").Rows(0)("C") & "" > drDiligent("NoOT_B") Then
                    TmpStr &= ",ขาดโอที " & ds_Table.Tables("CkOT").Rows(0)("C")
                    rc = True
                End If
            End If

        End If
        Return rc
    End Function
    ''' <summary>
    ''' Totals OTH1 to OTH5 over the period into LimitOT1 to LimitOT5. OTH6 is not included.
    ''' </summary>
    Public Sub ck_OT()
        Try
            ds_Table.Tables("OT").Clear()
        Catch ex As Exception

        End Try


        Dim whereStr As String = " and     (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  "
        sqlStr = "SELECT  SUM(OTH1) AS OT1, SUM(OTH2) AS OT2, SUM(OTH3) AS OT3, SUM(OTH4) AS OT4, SUM(OTH5) AS  OT5  From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
        da_Table.GetDataset(ds_Table, sqlStr, "OT", False)
        If ds_Table.Tables("OT").Rows.Count > 0 Then
            ' SUM over no matching rows yields a database null, which becomes "" and then 0
            ' through Val.
            C_Diligent.LimitOT1 = Val(ds_Table.Tables("OT").Rows(0)("OT1") & "")
            C_Diligent.LimitOT2 = Val(ds_Table.Tables("OT").Rows(0)("OT2") & "")
            C_Diligent.LimitOT3 = Val(ds_Table.Tables("OT").Rows(0)("OT3") & "")
            C_Diligent.LimitOT4 = Val(ds_Table.Tables("OT").Rows(0)("OT4") & "")
            C_Diligent.LimitOT5 = Val(ds_Table.Tables("OT").Rows(0)("OT5") & "")
        End If

    End Sub
    ''' <summary>
    ''' Counts days in the period with C_DayAbs_D above 0. The flag is reset first, but C_Abs is
    ''' assigned only when at least one day is found.
    ''' </summary>
    Public Sub ck_Abs()
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        C_Diligent.ck_Abs = False

        Dim whereStr As String = " and (C_DayAbs_D >0 )  and  " & _
         "(TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
        sqlStr = "SELECT WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            C_Diligent.ck_Abs = True
            ' The count of absent days is appended after the TMsg label, for example ",<label> 2".
            TmpStr &= "," & TMsg.ขาดงาน & " " & ds_Table.Tables("ckLeave").Rows.Count
            C_Diligent.C_Abs = ds_Table.Tables("ckLeave").Rows.Count
        End If
    End Sub
    ''' <summary>
    ''' Counts days with a missing in-swipe but a present out-swipe on TypeOT 'N' days. Neither
    ''' ck_NoIn nor c_NoIn is reset here, so both keep earlier values when nothing is found.
    ''' </summary>
    Public Sub ck_TimeIn()
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        Dim whereStr As String
        ' Under TypeProcess 14 only the swipe condition counts. Otherwise, days with
        ' NoPayDiligentI=1 are also counted, whatever their swipes are.
        If LoginTime.TypeProcess = 14 Then
            whereStr = " and ((ckNo_TimeIn=1 and  ckNo_TimeOut =0  and typeot='N' ))  and  " & _
                       "(TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
        Else
            whereStr = " and ((ckNo_TimeIn=1 and  ckNo_TimeOut =0  and typeot='N' ) or NoPayDiligentI=1 )  and  " & _
                     "(TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
        End If
        sqlStr = "SELECT WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & whereStr
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            C_Diligent.ck_NoIn = True
            TmpStr &= "," & TMsg.ไม่รูดเข้า & " " & ds_Table.Tables("ckLeave").Rows.Count
            C_Diligent.c_NoIn = ds_Table.Tables("ckLeave").Rows.Count
        End If
    End Sub
End Class
