' Computes the diligence bonus for the employee in drEmp over the period TDate(1) to TDate(2) and
' stores the result through C_Diligent and SaveData_inDataBase. It first rejects the employee: a
' start date inside the period, too few counted working days, a marked shift with a bad tmp_8
' value, or too many shift and holiday changes. Each rejection jumps to Next_Name2, which saves a
' zero record. Otherwise the base amount comes from drDiligent's Diligent_Type, and each enabled
' rule in drDiligent can then cut it to zero. The ck_ procedures must run before those rules read
' the C_Diligent counters they fill, and all queries share ds_Table and TmpStr.
Option Compare Text

Partial Public Class C_ProcessDiligent
    ''' <summary>
    ''' Text comparison here makes string tests case-insensitive: the Select Case on Diligent_Type,
    ''' the "M" salary checks and InStr. So "fp" matches Case "FP".
    ''' </summary>
    Sub C_Cal_ล้ำยุค()
        'ปรับปรุง 19/09/2018 
        'ล้ำยุค 
        '150%    -20 นาที่19  / -31 - ขาด / -21- เข้าสาย / -33   ผิดปกติ   /- ลา
        '120% -39 -ขาดก่อนวันหยุด/ -32 - ขาดหลังวันหยุด
        Dim I, K, M, N As Integer
        Dim B1 As Double
        Dim drSourceTime_1st As DataRow
        Dim CountDayP As Double
        Dim SqlStr2 As String
        Dim L_Year, L_Year1 As Integer
        Dim Workage As Double
        '--------Check กรณี พึ่งผ่านการทดลองงาน จะไม่ คิดเงิน งาน เพราะ ยังไม่เป็น พนักงาน
        tmpSpElnozo = 0
        ' A fresh instance per call, so counters, flags and B_Level from the previous employee
        ' cannot leak into this record.
        C_Diligent = New Tmp_diligernt
        DeleteData_inDataBase()
        TmpStr = ""
        sp_str = ""
        Dim Cons_N1 As String
        Dim N1, N2, N3, N4 As Integer

        Cons_N1 = ""
        ' These defaults stay in force when the config table has no row for the company. With N3 =
        ' 0 the working-day test never fails, and with N4 = 0 any single shift or holiday change
        ' zeroes the bonus.
        N2 = 0 ' จำนวนวันทำงาน ถ้าขาด  ให้ขยายเวลา ต ม.   
        N3 = 0
        N4 = 0
        Try


            ' The lower bound is strict. For a period of 1 to 31, a start on day 1 is still
            ' processed, while a start on day 2 through day 31 jumps to the zero record.
            If drEmp("StartDate").date > TDate(1).Date And drEmp("StartDate").date <= TDate(2).Date Then
                'กรณี ไม่คำนวณเบี้ยขยัน จะ NEXT ไปคำนวณเงิน EXCEL
                TmpStr = TmpStr & "เริ่มงานในรอบเดือนนั้น"
                ' This jump skips the assignments after FindShift, which is why Next_Name2 sets
                ' ID_Diligent and the month, period and year again.
                GoTo Next_Name2
            End If

        Catch ex As Exception
            ' Any error reading StartDate, such as a null value, leaves the method here without
            ' saving a record.
            Exit Sub
        End Try


        '-----Check ว่า มีการคิดขยันในระบบ
        If drEmp("ID_Diligent") & "" = "" Then
            Exit Sub
        End If
        Try
            ' Tables("name") returns Nothing when the table is not in the DataSet yet. On the
            ' first call the Clear throws, and the empty Catch ignores that error.
            ds_Table.Tables("TAM_SETConFig_Elnozo").Clear()
            Reset()
        Catch ex As Exception
        End Try


        sqlStr = " Select * From TAM_SETConFig_Elnozo Where ID_Company=" & LoginTime.ID_Company

        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETConFig_Elnozo", False)


        ' Only the first row is read, even if the company has several config rows.
        If ds_Table.Tables("TAM_SETConFig_Elnozo").Rows.Count > 0 Then
            ' Cons_N1 is a list of shift codes, matched later by substring with InStr, not split
            ' into items.
            Cons_N1 = ds_Table.Tables("TAM_SETConFig_Elnozo").Rows(0)("N1") & "" 'รหัสะงาน  ที่ไม่ ไม่ต้องเข้าออกก่อน - หลัง  
            ' Val turns a blank or non-numeric value into 0.
            N2 = Val(ds_Table.Tables("TAM_SETConFig_Elnozo").Rows(0)("N2") & "") 'จำนวนวันทำงาน ถ้าขาด  ให้ขยายเวลา ต ม.   
            N3 = Val(ds_Table.Tables("TAM_SETConFig_Elnozo").Rows(0)("N3") & "") 'วันปกติ  ถ้าทำงานไม่ครบ(N3) = เบี้ยขยัน 0บาท
            N4 = Val(ds_Table.Tables("TAM_SETConFig_Elnozo").Rows(0)("N4") & "") ' จำนวนวันหยุด ต้องดูว่า เข้าวันหยุด และวันหยุดสม่ำเสมอ  หรือไม่
        End If

        ' FindShift is given the diligence ID before any drDiligent field is read below.
        FindShift(drEmp("ID_Diligent"))
        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)


        '----  เงื่อนไขลา จะแยกญีปุ่น หรือ ไม่ เป็นอีกเอกสารนึง
        '---- ยกเว้น OT ก่อน และ หลัง 
        ck_Leave()
        If drDiligent("ck_Absent") = True Then
            ck_Abs()
        End If
        If drDiligent("cK_NoIN") = True Then
            ck_TimeIn()
        End If
        If drDiligent("cK_NoInBreak") = True Then
            ck_TimeinBreak()
        End If
        If drDiligent("cK_NoOut") = True Then
            ck_TimeOut()
        End If
        If drDiligent("cK_NoOutBreak") = True Then
            ck_TimeOutBreak()
        End If

        '''''''''''''' ------------กำหนดจำนวนวัน ที่ต้องทำงาน 
        Try
            ds_Table.Tables("CKCountDay").Clear()
        Catch ex As Exception
        End Try
        CountDayP = 0

        ' BETWEEN includes both ends, so TDate(1) and TDate(2) both count as days in the period.
        SqlStr2 = " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
        ' Only rows with TypeOT = 'N' are counted. The same rows feed both loops below.
        sqlStr = "SELECT  TimeIN,TimeOut,ShiftCode ,tmp_8   , LeaveI1     From TAM_TimeDay Where  TypeOT='N' and Personid=" & TmpPersonID & SqlStr2
        da_Table.GetDataset(ds_Table, sqlStr, "CKCountDay", False)

        If ds_Table.Tables("CKCountDay").Rows.Count > 0 Then
            For Each drSourceTime_1st In ds_Table.Tables("CKCountDay").Rows
                '-----------Check วันลา
                If Val(drSourceTime_1st("LeaveI1")) <= 0 Then
                    CountDayP += 1
                Else
                    If drEmp("TypeProcessSalary") = "M" Then
                        If drSourceTime_1st("LeaveI1") > (LoginTime.HP_M / 2) Then
                            CountDayP += 0
                        Else
                            CountDayP += 0.5
                        End If

                    Else
                        If drSourceTime_1st("LeaveI1") > (LoginTime.HP_D / 2) Then
                            CountDayP += 0
                        Else
                            CountDayP += 0.5
                        End If
                    End If
                End If
            Next
            '-----Check จำนวน - จำนวนวันลา 
            If CountDayP < N3 Then
                TmpStr = TmpStr & "วันทำงานปกติ ไม่ครบตามที่กำหนด" & CountDayP

                GoTo Next_Name2

            End If

            ' ------------------------------------------------------------------------------------------------------------------------  CK_ Early /  Late

            For Each drSourceTime_1st In ds_Table.Tables("CKCountDay").Rows
                ' InStr does a substring match, so a code like "1" also matches inside "A1". An
                ' empty Cons_N1 matches nothing, so an empty config skips this check.
                If InStr(Cons_N1, drSourceTime_1st("ShiftCode"), CompareMethod.Text) > 0 Then


                    If (drSourceTime_1st("TimeIN") & "") <> "" Then

                        ' ถ้าเข้างาน ก่อน  - -กะงาน   แสดงว่า ขาด งาน 
                        If (N2 - 1) >= drSourceTime_1st("tmp_8") Then
                            Try
                                ' Format sits in a Try so that a TimeIN that cannot be formatted
                                ' still lets the jump happen.
                                TmpStr = TmpStr & "ไม่เข้างานก่อนเวลาเริ่มงานที่กำหนด  " & Format(drSourceTime_1st("TimeIN"), "dd/MM/yy  HH:mm")
                            Catch ex As Exception

                            End Try

                            GoTo Next_Name2
                        End If
                    End If

                End If
            Next

            ' Reached only when rows exist, enough days were counted and no marked shift was
            ' rejected.
            GoTo Next_Name


        Else
            ' With no working rows the code falls straight into Next_Name2, so an empty period
            ' also saves a zero record.
            TmpStr = TmpStr & "วันทำงานปกติ ไม่มีในช่วงรอบวันที่"
        End If
' This is the shared zero-bonus path used by every rejection. It writes amount 0 and level 0 under
' the current period's keys.
Next_Name2:
        C_Diligent.ID_Diligent = drEmp("ID_Diligent")
        C_Diligent.Diligent_Month = _Month(2)
        C_Diligent.Diligent_Period = _Period(2)
        C_Diligent.Diligent_Year = _Year(2)
        C_Diligent.B_Diligent = 0
        C_Diligent.B_Level = 0

        tmpSpElnozo = 0
        SaveData_inDataBase()


        ' This exit keeps the zero path from running into the calculation below.
        Exit Sub

Next_Name:


        ''------- เปลี่ยน กะงาน - เปลี่ยนวันหยุด     
        M = 0
        Try
            ds_Table.Tables("ObmevikShift").Clear()
        Catch ex As Exception
        End Try

        SqlStr2 = " and  (Date_ObmevikShift between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
        sqlStr = "SELECT  Date_ObmevikShift From TAP_ObmevikShift Where  Status_Del=0 and Personid=" & TmpPersonID & SqlStr2
        da_Table.GetDataset(ds_Table, sqlStr, "ObmevikShift", False)

        If ds_Table.Tables("ObmevikShift").Rows.Count > 0 Then
            M = ds_Table.Tables("ObmevikShift").Rows.Count
        End If

        Try
            ds_Table.Tables("TAP_ObmevikHoliday").Clear()
        Catch ex As Exception
        End Try
        SqlStr2 = " and  (DateObmevik between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
        sqlStr = "SELECT  DateObmevik From TAP_ObmevikHoliday Where  Personid=" & TmpPersonID & SqlStr2
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikHoliday", False)

        If ds_Table.Tables("TAP_ObmevikHoliday").Rows.Count > 0 Then
            M = M + ds_Table.Tables("TAP_ObmevikHoliday").Rows.Count
        End If
        ' For example, with N4 = 2, one shift change plus two holiday changes gives M = 3, which
        ' zeroes the bonus. Exactly 2 changes would pass.
        If M > N4 Then
            '-----Check จำนวน - หากเปลี่ยนกะ และวันหยุด  เกินกำหนด  = 0 บาท
            TmpStr = TmpStr & "มีการเปลี่ยนกะงาน และวันหยุด เกินกำหนด  " & N4 & " ครั้ง "
            GoTo Next_Name2

        End If

        ' These fill the late, early and day counters that the threshold rules read. They run only
        ' on the calculation path.
        ck_Late()
        ck_LateBreak()

        ck_Early()
        ck_EarlyBreak()

        ck_DayDEC()

        ck_Day()

        ' Only types C and C1 set a level. Any other type leaves it at 0.
        C_Diligent.B_Level = 0
        ' B1 starts at 0, so a Diligent_Type that matches no case gives a zero bonus.
        Select Case drDiligent("Diligent_Type")
            Case "F"
                B1 = Val(drDiligent("Diligent_B1") & "")
            Case "P" '--ร้อยละ ของ เงินเดือน
                If drEmp("TypeProcessSalary") = "M" Then
                    ' For monthly pay, a percentage of the daily rate is used. For example, Salary
                    ' 30000, D_PM 30 and Diligent_B1 5 give 1000 × 0.05 = 50. Other pay takes the
                    ' percentage of Salary directly.
                    B1 = Val(drEmp("Salary") & "") / LoginTime.D_PM * (Val(drDiligent("Diligent_B1") & "") / 100)

                Else
                    If Val(drDiligent("Diligent_B1") & "") > 0 Then
                        B1 = Val(drEmp("Salary") & "") * (Val(drDiligent("Diligent_B1") & "") / 100)
                    Else
                        B1 = 0
                    End If
                End If

            Case "FP"
                If drEmp("TypeProcessSalary") = "M" Then
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        ' For monthly pay, the daily rate is divided by Diligent_B2. For example,
                        ' 30000 / 30 / 7 gives about 142.86. Other pay takes Diligent_B2 percent
                        ' of Salary. Both results then get the fixed Diligent_B1 added.
                        B1 = (drEmp("Salary") / LoginTime.D_PM) * (1 / Val(drDiligent("Diligent_B2") & "")) 'แบ่ง จำนวนวันต่อเดือน /7 วัน
                    Else
                        B1 = 0
                    End If
                Else
                    If Val(drDiligent("Diligent_B2") & "") > 0 Then
                        B1 = drEmp("Salary") * (Val(drDiligent("Diligent_B2") & "") / 100) 'Cal แบบ ร้อยละ
                    Else
                        B1 = 0
                    End If
                End If
                B1 = B1 + Val(drDiligent("Diligent_B1") & "")

            Case "C" '---System ดึงเปอร์เซนต์ ตามอายุงาน  
                ' The level starts at 1 and adds the B_Level stored for the period indexed 1. Zero
                ' paths set B_Level to 0, so a stored level of 0 restarts the count at level 1.
                L_Year = 1
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                ' The keys use index 1 of _Year, _Period and _Month, while this record is saved
                ' under index 2.
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID _
                & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)

                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    L_Year += Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    ' Cal  ตามจำนวน ปี แต่ถ้าลาเกินจำนวน ให้ ดูลาเกิน - ไปก่อน ใน Loop จะเช็ค
                    If Val(drDiligent("Diligent_B21") & "") <= 0 Then
                        If L_Year > 12 Then
                            L_Year = 12 ' กำหนดตามจำนวน สูงสุด
                        End If
                    Else 'ถ้ามีอัตราตาม อายุงาน  
                        If L_Year > 24 Then
                            L_Year = 24 ' กำหนดตามจำนวน สูงสุด อย่าลืม กำหนดัวเลข อัตรา
                        End If
                    End If
                End If
                ' Levels 1 to 12 read Diligent_B1 to Diligent_B12, and levels 13 to 24 read
                ' Diligent_B21 to Diligent_B212. Case Else is reached only when a negative stored
                ' level pushes L_Year below 1.
                Select Case L_Year
                    Case 1
                        B1 = Val(drDiligent("Diligent_B1") & "")
                    Case 2
                        B1 = Val(drDiligent("Diligent_B2") & "")
                    Case 3
                        B1 = Val(drDiligent("Diligent_B3") & "")
                    Case 4
                        B1 = Val(drDiligent("Diligent_B4") & "")
                    Case 5
                        B1 = Val(drDiligent("Diligent_B5") & "")
                    Case 6
                        B1 = Val(drDiligent("Diligent_B6") & "")
                    Case 7
                        B1 = Val(drDiligent("Diligent_B7") & "")
                    Case 8
                        B1 = Val(drDiligent("Diligent_B8") & "")
                    Case 9
                        B1 = Val(drDiligent("Diligent_B9") & "")
                    Case 10
                        B1 = Val(drDiligent("Diligent_B10") & "")
                    Case 11
                        B1 = Val(drDiligent("Diligent_B11") & "")
                    Case 12
                        B1 = Val(drDiligent("Diligent_B12") & "")
                    Case 13
                        B1 = Val(drDiligent("Diligent_B21") & "")
                    Case 14
                        B1 = Val(drDiligent("Diligent_B22") & "")
                    Case 15
                        B1 = Val(drDiligent("Diligent_B23") & "")
                    Case 16
                        B1 = Val(drDiligent("Diligent_B24") & "")
                    Case 17
                        B1 = Val(drDiligent("Diligent_B25") & "")
                    Case 18
                        B1 = Val(drDiligent("Diligent_B26") & "")
                    Case 19
                        B1 = Val(drDiligent("Diligent_B27") & "")
                    Case 20
                        B1 = Val(drDiligent("Diligent_B28") & "")
                    Case 21
                        B1 = Val(drDiligent("Diligent_B29") & "")
                    Case 22
                        B1 = Val(drDiligent("Diligent_B210") & "")
                    Case 23
                        B1 = Val(drDiligent("Diligent_B211") & "")
                    Case 24
                        B1 = Val(drDiligent("Diligent_B212") & "")
                    Case Else
                        B1 = 0
                End Select
                ' The level is kept with the record so that the next period can step up from it.
                C_Diligent.B_Level = L_Year
            Case "C1" '---System ดึงเปอร์เซนต์ ตามอายุ และ ปีงาน  
                ' The level counts up the same way as type C but is always capped at 12.
                L_Year1 = 1
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID _
                & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    L_Year1 += Val(ds_Table.Tables("ckLeave").Rows(0)("B_Level") & "")
                    ' 20/10/2017 เบี้นขยัน ปรับ ให้ เจาะไม่เกิน  12 ขั้น
                    If L_Year1 > 12 Then
                        L_Year1 = 12
                    End If
                End If

                Try
                    ' The Try covers a workage column that is missing or unreadable, which is
                    ' treated as 0.
                    Workage = Val(drEmp("workage") & "")
                Catch ex As Exception
                    Workage = 0
                End Try
                ' 20/10/2017 เบี้ยขยัน ใช้ อายุ สำหรับ ปีแรก
                If Workage <= Val(drDiligent("Diligent_Age") & "") Then
                    ' ใช้ สำหรับ ปีแรก
                    Select Case L_Year1
                        Case 1
                            B1 = Val(drDiligent("Diligent_B1") & "")
                        Case 2
                            B1 = Val(drDiligent("Diligent_B2") & "")
                        Case 3
                            B1 = Val(drDiligent("Diligent_B3") & "")
                        Case 4
                            B1 = Val(drDiligent("Diligent_B4") & "")
                        Case 5
                            B1 = Val(drDiligent("Diligent_B5") & "")
                        Case 6
                            B1 = Val(drDiligent("Diligent_B6") & "")
                        Case 7
                            B1 = Val(drDiligent("Diligent_B7") & "")
                        Case 8
                            B1 = Val(drDiligent("Diligent_B8") & "")
                        Case 9
                            B1 = Val(drDiligent("Diligent_B9") & "")
                        Case 10
                            B1 = Val(drDiligent("Diligent_B10") & "")
                        Case 11
                            B1 = Val(drDiligent("Diligent_B11") & "")
                        Case 12
                            B1 = Val(drDiligent("Diligent_B12") & "")
                        Case Else
                            B1 = 0
                    End Select


                Else
                    ' ดึง โดยกำหนด ที่ วันแก่ เป็น สัดส่วน  ช้อน อีก ที
                    Select Case L_Year1
                        Case 1
                            B1 = Val(drDiligent("Diligent_B21") & "")
                        Case 2
                            B1 = Val(drDiligent("Diligent_B22") & "")
                        Case 3
                            B1 = Val(drDiligent("Diligent_B23") & "")
                        Case 4
                            B1 = Val(drDiligent("Diligent_B24") & "")
                        Case 5
                            B1 = Val(drDiligent("Diligent_B25") & "")
                        Case 6
                            B1 = Val(drDiligent("Diligent_B26") & "")
                        Case 7
                            B1 = Val(drDiligent("Diligent_B27") & "")
                        Case 8
                            B1 = Val(drDiligent("Diligent_B28") & "")
                        Case 9
                            B1 = Val(drDiligent("Diligent_B29") & "")
                        Case 10
                            B1 = Val(drDiligent("Diligent_B210") & "")
                        Case 11
                            B1 = Val(drDiligent("Diligent_B211") & "")
                        Case 12
                            B1 = Val(drDiligent("Diligent_B212") & "")
                        Case Else
                            B1 = 0
                    End Select
                End If
                C_Diligent.B_Level = L_Year1
        End Select

        ' From here on every rule can only set B1 to 0, so their order does not change the result.
        ' A rule applies when its drDiligent flag and the matching C_Diligent flag are both set. A
        ' positive threshold zeroes the bonus once the count reaches it. For example, with L2_B =
        ' 3, a C_Leave(2) of 3 zeroes it and 2 keeps it. A blank or zero threshold zeroes it on
        ' any flagged case.
        For I = 1 To ck_countLeave
            If drDiligent("ck_L" & I) = True And C_Diligent.ck_Leave(I) Then
                If Val(drDiligent("L" & I & "_B") & "") > 0 Then
                    If C_Diligent.C_Leave(I) >= Val(drDiligent("L" & I & "_B") & "") Then
                        B1 = 0
                    End If
                Else
                    B1 = 0
                End If
            End If
        Next


        ' The same threshold pattern applies, here to the absence count.
        If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs Then
            If Val(drDiligent("Absent_B") & "") > 0 Then
                If C_Diligent.C_Abs >= Val(drDiligent("Absent_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If


        ' This rule covers the missing clock-in count.
        If drDiligent("cK_NoIN") = True And C_Diligent.ck_NoIn Then
            If Val(drDiligent("NoIN_B") & "") > 0 Then
                If C_Diligent.c_NoIn >= Val(drDiligent("NoIN_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If

        ' This rule covers the missing clock-out count.
        If drDiligent("cK_NoOut") = True And C_Diligent.ck_NoOut Then
            If Val(drDiligent("NoOut_B") & "") > 0 Then
                If C_Diligent.C_NoOut >= Val(drDiligent("NoOut_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If

        '---------ถ้าระบุ จำนวน เข้าออก ใน ตำแหน่ง งาน จะกำหนด
        Try
            ' N2 is reused here, since the config value is no longer needed. A value of 0 or blank
            ' becomes 1, so a single result of 1 from ck_NoinoutBramefen already cancels the
            ' bonus.
            N2 = Val(drDiligent("CountAddTimeinout") & "")
            If N2 = 0 Then
                N2 = 1
            End If
        Catch ex As Exception
            N2 = 1
        End Try

        ' This limit applies whatever the drDiligent flags are.
        If ck_NoinoutBramefen() >= N2 Then
            B1 = 0
        End If

        ' The next two rules cover missing break clock-ins and break clock-outs.
        If drDiligent("cK_NoInBreak") = True And C_Diligent.ck_NoInBreak Then
            If Val(drDiligent("NoInBreak_B") & "") > 0 Then
                If C_Diligent.c_NoInBreak >= Val(drDiligent("NoInBreak_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If
        If drDiligent("cK_NoOutBreak") = True And C_Diligent.ck_NoOutBreak Then
            If Val(drDiligent("NoOutBreak_B") & "") > 0 Then
                If C_Diligent.c_NoOutBreak >= Val(drDiligent("NoOutBreak_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If

        ' The late and early rules here compare the S_ fields. The minute rules below compare the
        ' C_ fields under the same ck_ flags.
        If drDiligent("cK_Late") = True And C_Diligent.ck_Late Then
            If Val(drDiligent("Late_B") & "") > 0 Then
                If C_Diligent.S_Late >= Val(drDiligent("Late_B") & "") Then
                    B1 = 0
                Else

                End If
            Else
                B1 = 0
            End If
        End If

        If drDiligent("cK_Latebreak") = True And C_Diligent.ck_LateBreak Then
            If Val(drDiligent("Latebreak_B") & "") > 0 Then
                If C_Diligent.S_LateBreak >= Val(drDiligent("Latebreak_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If

        If drDiligent("cK_Earlybreak") = True And C_Diligent.ck_EarlyBreak Then

            If Val(drDiligent("Earlybreak_B") & "") > 0 Then
                If C_Diligent.S_EarlyBreak >= Val(drDiligent("Earlybreak_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If

        If drDiligent("cK_Early") = True And C_Diligent.ck_Early Then
            If Val(drDiligent("Early_B") & "") > 0 Then
                If C_Diligent.S_Early >= Val(drDiligent("Early_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If

        '-------Minute -
        If drDiligent("cK_LatetotalMinute") = True And C_Diligent.ck_Late Then
            If Val(drDiligent("LatetotalMinute_B") & "") > 0 Then
                If C_Diligent.C_Late >= Val(drDiligent("LatetotalMinute_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If

        End If

        If drDiligent("cK_LateBreaktotalMinute") = True And C_Diligent.ck_LateBreak Then
            If Val(drDiligent("LateBreaktotalMinute_B") & "") > 0 Then
                If C_Diligent.C_LateBreak >= Val(drDiligent("LateBreaktotalMinute_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If

        If drDiligent("cK_EarlyBreakTotalMinute") = True And C_Diligent.ck_EarlyBreak Then
            If Val(drDiligent("EarlyBreakTotalMinute_B") & "") > 0 Then
                If C_Diligent.C_EarlyBreak >= Val(drDiligent("EarlyBreakTotalMinute_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If
        End If

        'Earlytotalminute
        'Pre 2020  เขียน Checkbox ใส่ ร้านนี้ ผิด - ไม่ได้ รับ ค่า  - - ใน Grid ให้ check ใส่ ฟิวด์ให้ ครบ 
        If drDiligent("cK_Earlytotalminute") = True And C_Diligent.ck_Early Then
            If Val(drDiligent("Earlytotalminute_B") & "") > 0 Then
                If C_Diligent.C_Early >= Val(drDiligent("Earlytotalminute_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If

        End If
        'EarlytotalminuteBreak
        'Pre 2020  เขียน Checkbox ใส่ ร้านนี้ ผิด - ไม่ได้ รับ ค่า  - - ใน Grid ให้ check ใส่ ฟิวด์ให้ ครบ 
        If drDiligent("cK_Earlytotalminute") = True And C_Diligent.ck_Early Then
            If Val(drDiligent("Earlytotalminute_B") & "") > 0 Then
                If C_Diligent.C_Early >= Val(drDiligent("Earlytotalminute_B") & "") Then
                    B1 = 0
                End If
            Else
                B1 = 0
            End If

        End If


        ' The flag set by ck_DayDEC zeroes the bonus regardless of any amount or threshold.
        If C_Diligent.Ck_DayDec = True Then
            B1 = 0
        End If

        ' A zero amount from any cause, including a blank rate for the current level, also saves
        ' level 0, so the next period of type C or C1 starts again at level 1.
        If B1 = 0 Then
            C_Diligent.B_Level = 0
        End If
        C_Diligent.B_Diligent = B1
        ' The paid path clears ElnoZo_Sp1 and ElnoZo_Sp2. The zero path clears tmpSpElnozo
        ' instead.
        ElnoZo_Sp1 = 0
        ElnoZo_Sp2 = 0
        ' The paid record is saved here with the amount and level set above.
        SaveData_inDataBase()

    End Sub

End Class
