' Works out attendance for one shift slot of one person's working day. It classifies the day as
' normal ("N"), holiday ("H") or company holiday ("HD"), resolves this slot's shift and the next
' one through FindShift, and sets the punch range through SelectTime. It then fills Process_in_Day
' with leave, late, early-leave and overtime results. Nothing is returned: everything passes
' through class fields such as drEmp, PersonID_Time, Process_in_Day, Shift_in_Day1/2, and the
' earlier slot's tmpProcess_in_Day and tmpShift_1_old, which are read when OrderinDay is "2".
' Option Compare Text makes every string test here, such as the "True" checks, ignore case.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew


    Public Sub ProcessWorkDay(ByVal OrderinDay As String, ByVal Tdate As Date, ByVal Shift_Day As String, _
                              ByVal NDate As Date, ByVal Next_Shift As String)

        ' Per-call flags are reset first so values left from the previous slot or person do not
        ' carry over.
        ckotFmet = ""
        CkpayShift_Soltavel = False  'false ไม่ ให้คิด
        Process_in_Day.OrderShift_in_day = OrderinDay
        Process_in_Day.ShiftDay = Shift_Day
        Process_in_Day.PersonID = TmpPersonID
        ' Appending "" turns a DBNull column into an empty string, which Val reads as 0; a person
        ' with no holiday plate therefore gets 0, which the branch for TypeProcess 223 tests
        ' later.
        Process_in_Day.ID_PlateHoliday = Val(drEmp("ID_PlateHoliday") & "")
        ' The person's settings (TAP_DataTime): whether they punch in and out, and whether late
        ' arrival and early leave count; a NULL setting is off.
        Process_in_Day.CkTimeIn = drEmp("CkTimeIn") & "" = "True"
        Process_in_Day.CkTimeOut = drEmp("CkTimeOut") & "" = "True"
        Process_in_Day.CkLate = drEmp("CkLate") & "" = "True"
        Process_in_Day.CkBeforce = drEmp("CkBeforce") & "" = "True"
        LeavestrP = ""
        ' Only for this process type, both slots of TmpTimeCytatraFood are cleared at the start of
        ' each slot so earlier values are not reused.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
            TmpTimeCytatraFood(1) = Nothing
            TmpTimeCytatraFood(2) = Nothing
        End If

        ' The two fields become SQL fragments that begin with " and". Slot "1" keeps rows whose
        ' CK_ShiftOrder2 is not '2' or is NULL; any other slot keeps only rows marked '2'. Outside
        ' these program modes the fields keep whatever value they already had.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P33_Pigeon _
                                 Or Ck_TypeProgram_Telrovik_Hotel = 1 Then
            If OrderinDay = "1" Then
                CkOTNormal_Hospital = " and ( CK_ShiftOrder2 <> '2' or   CK_ShiftOrder2 is null )"
                CkOTOTSpecial_Hospital = " and ( CK_ShiftOrder2 <> '2' or   CK_ShiftOrder2 is null )"
            Else
                CkOTNormal_Hospital = "  and  CK_ShiftOrder2 ='2'  "
                CkOTOTSpecial_Hospital = "  and  CK_ShiftOrder2 ='2'  "
                'เวรเหมา โรงบาล
            End If

        End If
        ' Fresh shift objects are made for each call, so a shift that FindShift does not fill
        ' stays at default values instead of keeping the previous slot's times.
        Shift_in_Day1 = New Shift_in_Day
        Shift_in_Day2 = New Shift_in_Day
        ' Company holiday outranks holiday, which outranks normal: if both flags are set, TypeOT
        ' ends as "HD".
        Process_in_Day.TypeOT = "N"
        If PersonID_Time.Ck_Holiday_in_Day Then Process_in_Day.TypeOT = "H"
        If PersonID_Time.Ck_CompanyHoliday_Day Then
            Process_in_Day.TypeOT = "HD"
            Process_in_Day.ckTDKHDS = PersonID_Time.ckTDKHDS
        End If
        ' For this process type, the shift codes "EO"/"DO" and the leave code Leav_B force
        ' "HD"/"H" and also set the shared PersonID_Time flags, so later code that reads those
        ' flags sees a holiday. Only "EO" in Leav_B is cleared after use; "DO" is left in place.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            If Process_in_Day.ShiftDay = "EO" Then 'daily
                Process_in_Day.TypeOT = "HD"
                PersonID_Time.Ck_CompanyHoliday_Day = True
            End If
            If Process_in_Day.ShiftDay = "DO" Then 'daily
                Process_in_Day.TypeOT = "H"
                PersonID_Time.Ck_Holiday_in_Day = True
            End If
            If Leav_B = "EO" Then 'daily
                Leav_B = ""
                Process_in_Day.TypeOT = "HD"
                PersonID_Time.Ck_CompanyHoliday_Day = True
            End If
            If Leav_B = "DO" Then 'daily
                Process_in_Day.TypeOT = "H"
                PersonID_Time.Ck_Holiday_in_Day = True
            End If
        End If

        ' In Type_CaseProgram 1, a slot whose hospital marker is "+" is processed as a normal day,
        ' and the real day type is saved first. Example: holiday with Shift1_Hospital "+" gives
        ' TmpTypeOTHospital "H" and TypeOT "N".
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            If Process_in_Day.OrderShift_in_day = "1" Then
                If Shift1_Hospital = "+" Then
                    Process_in_Day.TmpTypeOTHospital = Process_in_Day.TypeOT
                    Process_in_Day.TypeOT = "N"
                End If
            Else
                If Shift2_Hospital = "+" Then
                    Process_in_Day.TmpTypeOTHospital = Process_in_Day.TypeOT
                    Process_in_Day.TypeOT = "N"
                End If
            End If
        End If

        Select Case M_Declared.LoginTime.TypeProcess
            Case 20
                ' For TypeProcess 20, the birthday rule applies only from PassDate onward and
                ' compares day and month only, so the year of birth is ignored.
                If Process_in_Day.WorkDay >= drEmp("PassDate") Then
                    If drEmp("BirthDate").day = Process_in_Day.WorkDay.Day And _
                       drEmp("BirthDate").Month = Process_in_Day.WorkDay.Month Then
                        ' A birthday on a normal day becomes a company holiday for this person,
                        ' and their TAP_BirthDate rows are deleted in a committed transaction. If
                        ' the birthday already falls on a holiday, Move_BirthDate is called with
                        ' the work day instead.
                        If Process_in_Day.TypeOT = "N" Then
                            PersonID_Time.Ck_CompanyHoliday_Day = True
                            PersonID_Time.CompanyHoliday_Name = " วันเกิด"
                            PersonID_Time.ckTDKHDS = False
                            Process_in_Day.TypeOT = "HD"
                            cExecute = New connExecute(adoConn)
                            cExecute.BeginTransaction()
                            cmdsqlStr = "Delete From TAP_BirthDate " & "  Where  PersonID=" & TmpPersonID & "  "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                            cExecute = Nothing
                        Else
                            Move_BirthDate(Process_in_Day.WorkDay)
                        End If
                    End If
                End If
            Case 213
                Move_Holiday()
            Case 223
                ' For TypeProcess 223 and a person without a holiday plate, a day shift that
                ' matches a typeHoliday row in N1_14 gets the placeholder next shift "!!". This
                ' makes both codes non-empty, so the test below runs the main body instead of
                ' skipping it. Example: Shift_Day set, Next_Shift "" and a match gives Next_Shift
                ' "!!".
                If Val(drEmp("ID_PlateHoliday") & "") = 0 Then
                    If Shift_Day <> "" And Next_Shift = "" Then
                        If ds_Table.Tables("N1_14").Rows.Count > 0 Then
                            Dim dv As New DataView(ds_Table.Tables("N1_14"))  'CuntryID N1
                            dv.RowFilter = "typeHoliday  ='" & Shift_Day & "'"
                            If dv.Count > 0 Then
                                Next_Shift = "!!"
                            End If
                        End If
                    End If
                End If
            Case 240
                ' Hyphens are removed from both shift codes before lookup, and a next-day shift of
                ' "H" is treated as having no next-day shift.
                Shift_Day = Shift_Day.Replace("-", "")
                Next_Shift = Next_Shift.Replace("-", "")
                If PersonID_Time.Shift_Next_Day = "H" Then PersonID_Time.Shift_Next_Day = ""
            Case 353
                Process_in_Day.Unfinish_Work = ""
                ' For TypeProcess 353, an employee type coded "PT" working on a holiday is
                ' processed as a normal day, and Unfinish_Work "H" records that change.
                Dim dv As New DataView(ds_Table.Tables("PNM_EmpType"))
                dv.Sort = "EmpTypeID"
                dv.RowFilter = "EmpTypeID = " & drEmp("EmpTypeID")
                If dv.Count > 0 Then
                    If dv(0)("EmpTypeCode") & "" = "PT" And Process_in_Day.TypeOT = "H" Then
                        Process_in_Day.TypeOT = "N"
                        Process_in_Day.Unfinish_Work = "H"
                    End If
                End If
            Case Else
        End Select
        ' Reset before the FindShift calls, which may set it; it is read right after, for
        ' TypeProcess 70.
        ckLeaveAnnualNotkey = False
        ' When either shift code is empty, none of the processing below runs and Process_in_Day
        ' keeps only the values set above.
        If Shift_Day <> "" And Next_Shift <> "" Then
            FindShift("1", Shift_Day, Tdate, Shift_in_Day1, False) 'ckLeaveAnnual, false อันนี้คือ find วันหยุดสุดสัปดาห์
            FindShift("2", Next_Shift, NDate, Shift_in_Day2, False)
            ' For TypeProcess 70, slot "1" stops here and is marked as full leave when
            ' ckLeaveAnnualNotkey ends up True. The reset of CkTypeLeave_Full further down is
            ' skipped in that case.
            If M_Declared.LoginTime.TypeProcess = 70 And ckLeaveAnnualNotkey And Process_in_Day.OrderShift_in_day = "1" Then
                Process_in_Day.CkTypeLeave_Full = True
                Exit Sub
            End If

            If M_Declared.LoginTime.Type_CaseProgram = 1 Then
                ' Moves an overnight second shift to the next day. Example: shift 1 TimeIn 20:00
                ' and shift 2 TimeIn 08:00 on the same date give shift 2 TimeIn at 08:00 the next
                ' day. SinceIn is not moved in this case.
                If Process_in_Day.OrderShift_in_day = "1" And Shift_in_Day1.TimeIn > Shift_in_Day2.TimeIn Then
                    Shift_in_Day2.TimeIn = Shift_in_Day2.TimeIn.AddDays(1)
                    Shift_in_Day2.Sine_Late = Shift_in_Day2.Sine_Late.AddDays(1)
                    Shift_in_Day2.TimebreakS = Shift_in_Day2.TimebreakS.AddDays(1)
                    Shift_in_Day2.TimebreakE = Shift_in_Day2.TimebreakE.AddDays(1)
                    Shift_in_Day2.TimeOut = Shift_in_Day2.TimeOut.AddDays(1)
                End If
                ' In slot "2", when both shifts resolved to the same SinceIn and TimeIn, shift 2
                ' is moved by one day, including SinceIn, so the two slots do not cover the same
                ' period.
                If Process_in_Day.OrderShift_in_day = "2" And Shift_in_Day1.SinceIn = Shift_in_Day2.SinceIn _
                    And Shift_in_Day1.TimeIn = Shift_in_Day2.TimeIn Then
                    Shift_in_Day2.SinceIn = Shift_in_Day2.SinceIn.AddDays(1)
                    Shift_in_Day2.TimeIn = Shift_in_Day2.TimeIn.AddDays(1)
                    Shift_in_Day2.Sine_Late = Shift_in_Day2.Sine_Late.AddDays(1)
                    Shift_in_Day2.TimebreakS = Shift_in_Day2.TimebreakS.AddDays(1)
                    Shift_in_Day2.TimebreakE = Shift_in_Day2.TimebreakE.AddDays(1)
                    Shift_in_Day2.TimeOut = Shift_in_Day2.TimeOut.AddDays(1)

                End If
            End If
            ' In hospital mode, slot "1" already flagged as full leave stops here when a second
            ' shift exists for the day.
            If M_Declared.LoginTime.Type_CaseProgram = 1 And Process_in_Day.OrderShift_in_day = "1" And Process_in_Day.CkTypeLeave_Full _
                         And Trim(PersonID_Time.Shift_in_Day_2 & "") <> "" Then  'ไม่หักวันหยด
                Exit Sub
            End If
            ' The next day's shift is resolved into Shift_NEXT_Day1 only for slot "1" when both
            ' dates are the same day. A leading character equal to any of CodeFood(1) to
            ' CodeFood(6) is removed first. Example: "F1" with CodeFood(2) = "F" becomes "1".
            If Process_in_Day.OrderShift_in_day = "1" And Tdate.Date = NDate.Date _
                 And PersonID_Time.Shift_Next_Day <> "" Then
                Shift_NEXT_Day1 = New Shift_in_Day
                If M_Declared.LoginTime.CodeFood(1) & "" = PersonID_Time.Shift_Next_Day(0) Or _
                    M_Declared.LoginTime.CodeFood(2) & "" = PersonID_Time.Shift_Next_Day(0) Or _
                    M_Declared.LoginTime.CodeFood(3) & "" = PersonID_Time.Shift_Next_Day(0) Or _
                    M_Declared.LoginTime.CodeFood(4) & "" = PersonID_Time.Shift_Next_Day(0) Or _
                    M_Declared.LoginTime.CodeFood(5) & "" = PersonID_Time.Shift_Next_Day(0) Or _
                    M_Declared.LoginTime.CodeFood(6) & "" = PersonID_Time.Shift_Next_Day(0) Then
                    PersonID_Time.Shift_Next_Day = PersonID_Time.Shift_Next_Day.Substring(1)
                End If
                ' If a plus appears anywhere in the code, the first character is removed. Example:
                ' "+D1" becomes "D1".
                If InStr(PersonID_Time.Shift_Next_Day & "", "+") > 0 Then
                    PersonID_Time.Shift_Next_Day = PersonID_Time.Shift_Next_Day.Substring(1)
                End If
                ' For TypeProcess 223 with no holiday plate and a non-empty N1_14, tomorrow is
                ' resolved only when its code matches a typeHoliday row, using this day's second
                ' shift code or, if there is none, the first. With no match, Shift_NEXT_Day1 stays
                ' blank.
                If M_Declared.LoginTime.TypeProcess = 223 And Val(drEmp("ID_PlateHoliday") & "") = 0 Then
                    If ds_Table.Tables("N1_14").Rows.Count > 0 Then
                        Dim dv As New DataView(ds_Table.Tables("N1_14"))  'CuntryID N1
                        dv.RowFilter = "typeHoliday  ='" & PersonID_Time.Shift_Next_Day & "'"
                        If dv.Count > 0 Then
                            If PersonID_Time.Shift_in_Day_2 = "" Then
                                FindShift("1", PersonID_Time.Shift_in_Day_1, Tdate.AddDays(1), Shift_NEXT_Day1, False)
                            Else
                                FindShift("1", PersonID_Time.Shift_in_Day_2, Tdate.AddDays(1), Shift_NEXT_Day1, False)
                            End If
                        End If
                    Else
                        FindShift("1", PersonID_Time.Shift_Next_Day, Tdate.AddDays(1), Shift_NEXT_Day1, False)
                    End If
                Else
                    FindShift("1", PersonID_Time.Shift_Next_Day, Tdate.AddDays(1), Shift_NEXT_Day1, False)
                End If
            ElseIf M_Declared.LoginTime.Type_CaseProgram = 1 And PersonID_Time.Shift_Next_Day = "" Then
                If Process_in_Day.OrderShift_in_day = "1" And Tdate.Date = NDate.Date Then
                    Shift_NEXT_Day1 = New Shift_in_Day
                    If Process_in_Day.OrderShift_in_day = "1" Then
                        If Next_Shift <> "" Then
                            Shift_Day = Next_Shift
                        End If
                    End If
                    FindShift("1", Shift_Day, Tdate.AddDays(1), Shift_NEXT_Day1, False)
                End If
            End If
            If M_Declared.LoginTime.Type_ckOTNew = 1 Then
                Ck_oldDayOTE_nowDayOtS_Normal(Tdate)
            End If
            ' When both slots are placeholder "!!" shifts starting on the same date, the range
            ' passed to SelectTime ends at shift 2 TimeIn rather than SinceIn. Shift 2 SinceIn is
            ' then moved to TimeIn so the two slots meet at that point.
            If (M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Or M_Declared.LoginTime.TypeProcess = EmName_VB.P204_Soltazo _
                        Or M_Declared.LoginTime.EWH Or M_Declared.LoginTime.CK_Count_Hour = 1) _
                        And Shift_in_Day1.Shift_Code = "!!" And Shift_in_Day2.Shift_Code = "!!" And Shift_in_Day1.SinceIn.Date = Shift_in_Day2.SinceIn.Date Then
                'หลัง4ทุ่ม และ ก่อน3ทุ่ม ถ้าเกินหลัง3ทุ่ม ไม่ถือเป็น ot
                SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.TimeIn)
                Shift_in_Day2.SinceIn = Shift_in_Day2.TimeIn
            ElseIf M_Declared.LoginTime.Ck_OT_plus = 1 Then
                ' With Ck_OT_plus, a "+" second shift changes where the range starts or ends. Slot
                ' "2" starts one minute after the earlier slot's out punch when one was recorded.
                If Process_in_Day.OrderShift_in_day = "1" And PersonID_Time.Shift_in_Day_2 <> "" _
                                                                                And Shift2_Hospital = "+" Then
                    SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.TimeIn)
                ElseIf Process_in_Day.OrderShift_in_day = "2" And Shift2_Hospital = "+" Then
                    ' If tmpProcess_in_Day is not set, the comparison throws, and the Catch falls
                    ' back to the same call as the Else branch.
                    Try
                        If tmpProcess_in_Day.Time_Out <> Nothing Then
                            SelectTime(tmpProcess_in_Day.Time_Out.AddMinutes(1), Shift_in_Day2.SinceIn)
                        Else
                            SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.SinceIn)
                        End If
                    Catch ex As Exception
                        SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.SinceIn)

                    End Try
                Else
                    SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.SinceIn)
                End If
            Else
                SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.SinceIn)

                If M_Declared.LoginTime.TypeProcess = 223 Or M_Declared.LoginTime.TypeProcess = 240 Then
                    If Process_in_Day.OrderShift_in_day = "1" Then
                        ' For TypeProcess 223 and 240, slot "1" is selected again up to shift 2
                        ' TimeIn when the gap between shifts is within Time_to_Shift. Example: out
                        ' 17:00, next in 17:30, Time_to_Shift 60 gives a gap of 30, which is at
                        ' most 60, so it is selected again.
                        If DateDiff(DateInterval.Minute, Shift_in_Day1.TimeOut, Shift_in_Day2.TimeIn) _
                            <= Shift_in_Day1.Time_to_Shift Then
                            SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.TimeIn)
                        End If
                    End If
                    If Process_in_Day.OrderShift_in_day = "2" Then
                        ' For slot "2", the gap is measured from the previous slot's T_TimeOut.
                        ' When it is within that slot's Time_to_Shift, the range starts at the
                        ' earlier out punch, if one exists.
                        If DateDiff(DateInterval.Minute, tmpShift_1_old.T_TimeOut, Shift_in_Day1.TimeIn) _
                           <= tmpShift_1_old.Time_to_Shift Then
                            If tmpProcess_in_Day.Time_Out <> Nothing Then
                                SelectTime(tmpProcess_in_Day.Time_Out, Shift_in_Day2.TimeIn)
                            End If
                        End If
                    End If
                End If
                ' Any error in the TypeProcess 70 check is ignored, such as when draTime is not
                ' set. The slot then keeps the range selected above.
                Try
                    If M_Declared.LoginTime.TypeProcess = 70 Then
                        If Process_in_Day.OrderShift_in_day = "1" And PersonID_Time.Shift_in_Day_2 <> "" Then
                            If draTime.Length = 0 Then
                                ' For TypeProcess 70 and slot "1" with a second shift, no punches
                                ' at all plus shifts that meet exactly cause the range to be
                                ' selected again up to shift 2 TimeIn.
                                If Shift_in_Day1.TimeOut = Shift_in_Day2.TimeIn Then 'ไม่ ลงเวลาออกเที่ยง
                                    SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.TimeIn)
                                End If
                            End If
                        End If
                    End If

                Catch ex As Exception

                End Try
                If M_Declared.LoginTime.TypeProcess = 192 Then
                    ' For TypeProcess 192, slot "2" starts one minute after the earlier slot's out
                    ' punch, so that punch is not counted again.
                    If Process_in_Day.OrderShift_in_day = "2" And tmpProcess_in_Day.Time_Out <> Nothing Then
                        SelectTime(tmpProcess_in_Day.Time_Out.AddMinutes(1), Shift_in_Day2.SinceIn)
                    End If
                End If

            End If
            Select Case M_Declared.LoginTime.TypeProcess
                Case EmName_VB.P176_dranobex
                    ' For this company on a holiday, both shifts are blanked, the day is saved as
                    ' "Off" with no day deduction, and an exception with TMsg.ไม่พบการตั้งกะงาน is
                    ' thrown. The caller receives that exception and nothing after this point
                    ' runs.
                    If M_Declared.LoginTime.ID_Company = companyMakeTime Then
                        If Process_in_Day.TypeOT = "H" Then  ' กะหยุดไม่ลงเวลา
                            Shift_in_Day1 = New Shift_in_Day
                            Shift_in_Day2 = New Shift_in_Day
                            Call Nostart_Out(Process_in_Day.WorkDay, "Off", "Off")
                            Process_in_Day.Ck_Day_Dec = 0
                            Call SaveData_inDataBase()

                            Throw New Exception(TMsg.ไม่พบการตั้งกะงาน)

                        End If
                        ' Each leave flag removes punches from the in-memory TAP_TimeInOut inside
                        ' its leave period, then selects the range again. Calling AcceptChanges
                        ' right after Delete detaches the row instead of leaving it marked as
                        ' deleted. Dates are written in MM/dd/yyyy form with seconds zeroed and #
                        ' delimiters for DataTable.Select. Full leave covers shift 1 SinceIn up
                        ' to, but not including, shift 2 SinceIn.
                        If NumTypeLeaveFull Then

                            Dim dra() As DataRow
                            dra = ds_ck.Tables("TAP_TimeInOut").Select("dateinout >=#" & Shift_in_Day1.SinceIn.ToString("MM/dd/yyyy HH:mm:00", M_Declared.CIEn) _
                                                   & "# and dateinout < #" & Shift_in_Day2.SinceIn.ToString("MM/dd/yyyy HH:mm:00", M_Declared.CIEn) & "#")
                            For Each dr1 As DataRow In dra
                                dr1.Delete()
                                dr1.AcceptChanges()
                            Next
                            SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.TimeIn)

                        End If
                        ' Half-leave A removes punches from shift 1 SinceIn through one hour
                        ' before break start, inclusive. Example: break at 12:00 gives a cut-off
                        ' of 11:00.
                        If NumTypeLeaveA Then
                            Dim dra() As DataRow
                            dra = ds_ck.Tables("TAP_TimeInOut").Select("dateinout >=#" & Shift_in_Day1.SinceIn.ToString("MM/dd/yyyy HH:mm:00", M_Declared.CIEn) _
                                                    & "# and dateinout <= #" & Shift_in_Day1.TimebreakS.AddHours(-1).ToString("MM/dd/yyyy HH:mm:00", M_Declared.CIEn) & "#")
                            For Each dr1 As DataRow In dra
                                dr1.Delete()
                                dr1.AcceptChanges()
                            Next
                            SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.TimeIn)
                        End If
                        ' Half-leave B removes punches from break end up to, but not including,
                        ' shift 2 SinceIn. More than one flag can apply in the same call.
                        If NumTypeLeaveB Then
                            Dim dra() As DataRow
                            dra = ds_ck.Tables("TAP_TimeInOut").Select("dateinout >=#" & Shift_in_Day1.TimebreakE.ToString("MM/dd/yyyy HH:mm:00", M_Declared.CIEn) _
                                                   & "# and dateinout < #" & Shift_in_Day2.SinceIn.ToString("MM/dd/yyyy HH:mm:00", M_Declared.CIEn) & "#")
                            For Each dr1 As DataRow In dra
                                dr1.Delete()
                                dr1.AcceptChanges()
                            Next
                            SelectTime(Shift_in_Day1.SinceIn, Shift_in_Day2.TimeIn)

                        End If
                    End If
                Case Else

            End Select
            Dim dv12 As DataView
            ' CallLeaveP and CalTime_Case1 run before any test of Process_in_Day.Time_in and
            ' Time_Out below.
            Call CallLeaveP()
            Call CalTime_Case1()
            ' When security_Ck24 is on and the employee's ck3G2S is True, a missing out punch in
            ' slot "1" is filled with shift 2 TimeIn if the shifts meet or overlap. CkBeforce is
            ' cleared so that filled time is not counted as early leave. Example: out 16:00 and
            ' next in 16:00 give Time_Out 16:00.
            If M_Declared.LoginTime.security_Ck24 And drEmp("ck3G2S") = True Then
                If Process_in_Day.OrderShift_in_day = "1" Then
                    If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out = Nothing Then
                        If Shift_in_Day1.TimeOut >= Shift_in_Day2.TimeIn And Shift_in_Day2.TimeIn <= Shift_in_Day1.TimeOut.AddMinutes(Shift_in_Day1.Time_to_Shift) Then
                            Process_in_Day.Time_Out = Shift_in_Day2.TimeIn
                            Process_in_Day.CkBeforce = False
                        End If
                    End If
                End If
                If Process_in_Day.OrderShift_in_day = "2" Then
                    ' Slot "2" with no in punch borrows the earlier slot's out punch when the
                    ' earlier shift ends at or after this shift's start.
                    If Process_in_Day.Time_in = Nothing Then
                        If tmpShift_1_old.T_TimeOut >= Shift_in_Day1.TimeIn And Shift_in_Day1.TimeIn <= tmpShift_1_old.T_TimeOut.AddMinutes(tmpShift_1_old.Time_to_Shift) Then
                            If tmpProcess_in_Day.Time_Out <> Nothing Then
                                Process_in_Day.Time_in = tmpProcess_in_Day.Time_Out
                            End If
                        End If
                    End If
                    ' Slot "2" with no out punch uses shift 2 TimeIn only when a raw punch lies
                    ' between shift 2 SinceIn and 30 minutes after its TimeIn. Any filter error is
                    ' ignored.
                    If Process_in_Day.Time_Out = Nothing Then
                        If Shift_in_Day1.TimeOut >= Shift_in_Day2.TimeIn And Shift_in_Day2.TimeIn <= Shift_in_Day1.TimeOut.AddMinutes(Shift_in_Day1.Time_to_Shift) Then
                            Try
                                dv12 = New DataView(ds_ck.Tables("TAP_TimeInOut"))
                                dv12.RowFilter = " DateInOuT>= " & ConvertDateTimeRowFilter(Shift_in_Day2.SinceIn) & _
                                                  "   and  DateInOuT<= " & ConvertDateTimeRowFilter(Shift_in_Day2.TimeIn.AddMinutes(30)) & " "
                                If dv12.Count > 0 Then
                                    Process_in_Day.Time_Out = Shift_in_Day2.TimeIn
                                    Process_in_Day.CkBeforce = False
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If
            End If

            If M_Declared.LoginTime.TypeProcess = 157 Then
                Call Cal_DORVORIA()
            End If

            ' For TypeProcess 31 and 61 on normal days, a person not required to punch gets the
            ' shift's own in and out times. The Try blocks absorb the cast error when the setting
            ' is DBNull.
            If Process_in_Day.TypeOT = "N" And (M_Declared.LoginTime.TypeProcess = 31 Or M_Declared.LoginTime.TypeProcess = 61) Then
                Try
                    If drEmp("CkTimeIn") = False Then
                        Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                    End If
                Catch ex As Exception
                End Try
                Try
                    If drEmp("CkTimeOut") = False Then
                        Process_in_Day.Time_Out = Shift_in_Day1.TimeOut
                    End If
                Catch ex As Exception
                End Try
            End If
            ' Reset before the full-leave check. The Else branch sets it back to True when
            ' Cal_LeaveFullTime reports full leave.
            Process_in_Day.CkTypeLeave_Full = False
            If Not Cal_LeaveFullTime(Tdate) Then
                ' ลา 1 หรือ ลา 2  Cal_LeaveTime_... HA หลังาน
                Process_in_Day.CkNO_TimeIn = False : Process_in_Day.CkTypeLeave_HA = False
                ' The first half is checked for leave through Cal_LeaveTime_2. When there is none,
                ' lateness is calculated on normal days only; other days just flag a missing in
                ' punch. If there is leave, only CkTypeLeave_HA is set.
                If Not Cal_LeaveTime_2(Tdate) Then 'ลา 2
                    If Process_in_Day.TypeOT = "N" Then
                        If Shift_in_Day1.Shift_Type Then
                            If M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
                                ' For this process type, Sine_Late is moved earlier by ckMoveLate
                                ' only while CalLate_Case1 runs and is restored right after.
                                ' Example: 08:05 with a move of 5 minutes becomes 08:00, then
                                ' 08:05 again. Later steps therefore see the shift unchanged.
                                Shift_in_Day1.Sine_Late = Shift_in_Day1.Sine_Late.AddMinutes(-Shift_in_Day1.ckMoveLate)
                            End If
                            Call CalLate_Case1()
                            If M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
                                Shift_in_Day1.Sine_Late = Shift_in_Day1.Sine_Late.AddMinutes(Shift_in_Day1.ckMoveLate)
                            End If
                            Call CalBeforceBreak_Case1()
                        Else
                            Call CalLate_Case2()
                        End If        'คำนวณสายตามกะ
                    Else
                        If Process_in_Day.Time_in = Nothing Then Process_in_Day.CkNO_TimeIn = True
                    End If 'สาย
                Else
                    Process_in_Day.CkTypeLeave_HA = True
                End If
                ' ต้องดูก่อนว่าผิดเวรหรือไม่
                Process_in_Day.CkNO_TimeOut = False : Process_in_Day.CkTypeLeave_HB = False
                ' The second half follows the same pattern through Cal_LeaveTime_3, setting
                ' CkTypeLeave_HB when there is leave. Shift_Type chooses the Case1 or Case2
                ' routines here as it does for the first half.
                If Not Cal_LeaveTime_3(Tdate) Then 'ลา 3
                    If Process_in_Day.TypeOT = "N" Then
                        If Shift_in_Day1.Shift_Type Then
                            Call CalLateBreak_Case1()
                            ' Shift 1 TimeOut is moved later by ckMoveBeforce only during
                            ' CalBeforce_Case1, then moved back by the same amount.
                            If M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
                                Shift_in_Day1.TimeOut = Shift_in_Day1.TimeOut.AddMinutes(Shift_in_Day1.ckMoveBeforce)
                            End If
                            Call CalBeforce_Case1()
                            If M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
                                Shift_in_Day1.TimeOut = Shift_in_Day1.TimeOut.AddMinutes(-Shift_in_Day1.ckMoveBeforce)
                            End If
                        Else
                            Call CalBeforce_Case2(Tdate)
                        End If
                    Else
                        If Process_in_Day.Time_Out = Nothing Then Process_in_Day.CkNO_TimeOut = True
                    End If
                Else
                    Process_in_Day.CkTypeLeave_HB = True
                End If
                'คำนวณก่อนออก
                If Process_in_Day.CkTimeOut Then
                    If M_Declared.LoginTime.TypeProcess = 69 Then

                    Else
                        ' An out punch the next day, as judged by Ck_TimeOutOTNextDay, clears the
                        ' missing-out flag. TypeProcess 69 skips this check.
                        If Ck_TimeOutOTNextDay(Tdate) Then
                            Process_in_Day.CkNO_TimeOut = False
                        End If
                    End If
                End If
                ' Overtime is always calculated when the slot is not full leave, after lateness,
                ' early leave and the out-punch flags are settled.
                Call CalOT(Tdate, OrderinDay)

            Else
                ' On full-leave slots, CalOT runs only for these process types: 69 on normal days
                ' with both punches, 114 on normal days, and 107 on holidays with both punches.
                If M_Declared.LoginTime.TypeProcess = 69 Then
                    If Process_in_Day.TypeOT = "N" Then
                        If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                            Call CalOT(Tdate, OrderinDay)
                        End If
                    End If
                End If
                If M_Declared.LoginTime.TypeProcess = 114 Then
                    If Process_in_Day.TypeOT = "N" Then
                        Call CalOT(Tdate, OrderinDay)
                    End If
                End If
                If M_Declared.LoginTime.TypeProcess = 107 Then
                    If Process_in_Day.TypeOT = "H" Then
                        If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                            Call CalOT(Tdate, OrderinDay)
                        End If
                    End If
                End If
                Process_in_Day.CkTypeLeave_Full = True

                ' For this process type, the day's second shift is cleared when the next day is a
                ' company holiday and CKDeliNewHD is set, or when the next day is a holiday and
                ' CKDeliNewH is set. Any error, such as DBNull in those columns, is ignored.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
                    Try
                        dra = ds_ck.Tables("CompanyHoliday").Select("Holiday_Date='" & ConvertDateF(Tdate.AddDays(1)) & "'")
                        If dra.Length > 0 Then
                            If drEmp("CKDeliNewHD") = True Then
                                PersonID_Time.Shift_in_Day_2 = ""
                            End If
                        End If
                        If PersonID_Time.Ck_Holiday_Next_Day And drEmp("CKDeliNewH") = True Then
                            PersonID_Time.Shift_in_Day_2 = ""
                        End If

                    Catch ex As Exception

                    End Try
                End If
            End If
        Else

        End If

    End Sub

End Class
