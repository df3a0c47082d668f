' Option Compare Text makes =, <> and InStr in this file case-insensitive, so "h" matches "H" and
' "vd" matches "VD". TimeIn_Out works out one employee's attendance for one date and saves it. It
' resets the per-day state, loads the shift codes and normalises them, and strips prefix and
' suffix markers into fields such as Shift1_Hospital, Leav_A and Leav_B. It then picks the shift
' and date that follow shift 1 and runs ProcessWorkDay, Cal_BeforceSave and SaveData_inDataBase
' for shift 1. If there is a second shift, it repeats that sequence with a fresh Process_in_Day.
' Days before the start date, after resignation, or with no start date are saved through
' Nostart_Out as non-work days. Several paths save and then throw an exception ("NoCal" or a TMsg
' text), so callers must treat those exceptions as normal ends of the day.
Option Compare Text
Imports TimeAtt.Model
Imports AttendenceProcess.Class_TimeAtt
Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' The function has no As clause and no Return, so it returns Nothing as Object. Callers depend
    ''' only on its side effects on shared fields and the database.
    ''' </summary>
    Public Function TimeIn_Out(ByVal TDate As Date)
        ' Per-day flags and work objects are rebuilt on every call so that values from the
        ' previous date cannot leak into this one.
        Ck_Add_TimeToNextShift = False

        tmpShift_1_old = New Shift_1_old
        Process_in_Day = New Process_Shift
        tmpProcess_in_Day = New Process_Shift
        LeavestrP = ""
        With Me

            ' For process type 46, the shift-transfer note fields start empty. After shift 1 they
            ' are read back from tmpProcess_in_Day to carry a note into shift 2.
            If M_Declared.LoginTime.TypeProcess = 46 Then
                Process_in_Day.Ck_JuratTranShift = 0
                Process_in_Day.Note_JuratTranShift = ""

            ElseIf M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then

                ' This applies only when the logged-in company equals companyMakeTime. The leave
                ' flags are cleared, and on a Sunday MakeTimeforFake is given the date part only.
                If M_Declared.LoginTime.ID_Company = companyMakeTime Then
                    NumTypeLeaveFull = False

                    NumTypeLeaveA = False
                    NumTypeLeaveB = False
                    If TDate.DayOfWeek = DayOfWeek.Sunday Then
                        MakeTimeforFake(TDate.Date)

                    End If
                End If

            End If
            ' RLA_ADM_Use is zeroed here and again at Exit_Cal1, so each shift starts from zero.
            RLA_ADM_Use = 0

            Process_in_Day.WorkDay = TDate
            ' Concatenating with "" turns a DBNull column into an empty string instead of raising
            ' an error.
            Process_in_Day.Type_Emp = drEmp("TypeProcessSalary") & ""


            ' ln_T is reused as a scratch row count for the shift-table lookups further down.
            Dim ln_T As Long
            Shift_1_ckot = False
            Shift_2_ckot = False
            Shift1_Hospital = ""
            Shift2_Hospital = ""
            Shift1_LeaveDe = ""
            Shift2_LeaveDe = ""
            ' Both shift request values come from the same "Cmb…id" column, named by
            ' Shift_TAM_Work_requestCMID. Val yields 0 when the column is empty or not numeric.
            If M_Declared.LoginTime.Ck_TransferCMID = 1 Then
                Work_request_CMS1 = Val(drEmp("Cmb" & M_Declared.LoginTime.Shift_TAM_Work_requestCMID & "id") & "")
                Work_request_CMS2 = Val(drEmp("Cmb" & M_Declared.LoginTime.Shift_TAM_Work_requestCMID & "id") & "")
            End If


            ' Every check below reads the shift codes that Loadshift leaves in PersonID_Time:
            ' Shift_in_Day_1, Shift_in_Day_2 and Shift_Next_Day.
            Loadshift(TDate)
            ' When Type_CaseProgram is 1, a second-shift code containing "O+" is moved to
            ' Shift_in_Day_2_OTPaln and cleared. The day is then handled as single-shift, so "O+A"
            ' ends with Shift_in_Day_2 = "".
            If M_Declared.LoginTime.Type_CaseProgram = 1 And PersonID_Time.Shift_in_Day_2 <> "" Then
                If InStr(PersonID_Time.Shift_in_Day_2.ToUpper, "O+") > 0 Then
                    PersonID_Time.Shift_in_Day_2_OTPaln = PersonID_Time.Shift_in_Day_2
                    PersonID_Time.Shift_in_Day_2 = ""
                End If
            End If

            If M_Declared.LoginTime.Type_CaseProgram = 1 Then
                Dim strHc As String = ""
                ' For process type 240, a first-shift code of "H" is cleared but remembered in
                ' strHc. The no-shift branches can then still stamp ShiftDay "H".
                If M_Declared.LoginTime.TypeProcess = 240 Then
                    If PersonID_Time.Shift_in_Day_1 = "H" Then
                        PersonID_Time.Shift_in_Day_1 = ""
                        strHc = "H"
                    End If
                End If
                If M_Declared.LoginTime.Ck_TransferCMID = 1 Then
                    Shift_Cal(TDate)
                    ' When both shift codes are empty, blank shift objects are created and the day
                    ' is saved as "Off". The throw then ends the call, so nothing after this point
                    ' runs for a day with no shifts.
                    If PersonID_Time.Shift_in_Day_1 = "" And PersonID_Time.Shift_in_Day_2 = "" Then
                        Shift_in_Day1 = New Shift_in_Day
                        Shift_in_Day2 = New Shift_in_Day
                        Nostart_Out(TDate, "Off", "Off")
                        Process_in_Day.Ck_Day_Dec = 0
                        If M_Declared.LoginTime.TypeProcess = 240 Then
                            If strHc = "H" Then Process_in_Day.ShiftDay = "H"
                        End If

                        ' For process type 70, a second Nostart_Out call with the TMsg/TMsgE
                        ' message pair runs after the "Off" call when CK_Resign is true. The
                        ' values it sets are then the ones saved.
                        If M_Declared.LoginTime.TypeProcess = 70 Then
                            If CK_Resign(TDate) Then
                                Nostart_Out(TDate, TMsg.ลาออกระหว่างงวด, TMsgE.ลาออกระหว่างงวด)
                            End If
                        End If
                        SaveData_inDataBase()
                        Throw New Exception(TMsg.ไม่พบการตั้งกะงาน)

                    End If


                    ' For process type 240, a day whose shift 1 was "H" and whose shift 2 code
                    ' appears in TAM_Shift_CK_ViCountShift is saved as an "H" off-day before shift
                    ' 2 is handled.
                    If M_Declared.LoginTime.TypeProcess = 240 And strHc = "H" Then
                        If PersonID_Time.Shift_in_Day_1 = "" And PersonID_Time.Shift_in_Day_2 <> "" Then
                            Dim dv As New DataView(ds_Table.Tables("TAM_Shift_CK_ViCountShift"))
                            dv.RowFilter = "Shift_Code  ='" & PersonID_Time.Shift_in_Day_2 & "'"

                            If dv.Count > 0 Then
                                Nostart_Out(TDate, "Off", "Off")
                                Process_in_Day.Ck_Day_Dec = 0
                                Process_in_Day.ShiftDay = "H"
                                SaveData_inDataBase()

                                ' FindShift saves shift 2 as "VI" and throws; with no shift
                                ' tomorrow it is ordered against itself, as in the shift 2 path.
                                ProcessWorkDay("2", TDate, PersonID_Time.Shift_in_Day_2, TDate.AddDays(1), If(PersonID_Time.Shift_Next_Day = "", PersonID_Time.Shift_in_Day_2, PersonID_Time.Shift_Next_Day))
                                Throw New Exception(TMsg.ไม่พบการตั้งกะงาน)
                            End If
                        End If
                    End If
                End If
            End If

            ' For process type 79, a first-shift code of three or more characters containing "+"
            ' loses its first character, so "+D1" becomes "D1" and Shift1_Hospital records "+".
            If M_Declared.LoginTime.TypeProcess = 79 Then
                If PersonID_Time.Shift_in_Day_1.Length >= 3 Then
                    If InStr(PersonID_Time.Shift_in_Day_1, "+") > 0 Then
                        Shift1_Hospital = "+"
                        PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Substring(1)
                    End If
                End If
            End If
            ' When Ck_OT_plus is 1, a "+" prefix also sets the CK_OT1 or CK_OT2 flag. Shift 1
            ' needs at least three characters and the trimmed shift 2 exactly three. For example,
            ' "+N2" in shift 2 gives CK_OT2 = True and code "N2".
            If M_Declared.LoginTime.Ck_OT_plus = 1 Then
                If PersonID_Time.Shift_in_Day_1.Length >= 3 Then
                    If InStr(PersonID_Time.Shift_in_Day_1, "+") > 0 Then
                        Shift1_Hospital = "+"
                        PersonID_Time.CK_OT1 = True
                        PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Substring(1)
                    End If
                End If
                If Trim(PersonID_Time.Shift_in_Day_2 & "").Length = 3 Then
                    If InStr(PersonID_Time.Shift_in_Day_2, "+") > 0 Then
                        PersonID_Time.CK_OT2 = True
                        Shift2_Hospital = "+"
                        PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Substring(1)
                    End If
                End If
            End If

            ' Leave prefixes on shift 1 are split off only when the code is longer than three
            ' characters. This covers Type_CaseProgram 1 and two EmName_VB process types. Leav_A,
            ' Leav_B and Leav_FullDay are cleared first so each day starts without leave.
            If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Or M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                Leav_A = ""
                Leav_B = ""
                Leav_FullDay = ""
                If PersonID_Time.Shift_in_Day_1.Length > 3 Then
                    ' The text before "\" becomes Leav_A and the text after it becomes the shift.
                    ' The raw code is appended in brackets to both notes first. For example,
                    ' "A\B/C1" gives Leav_A "A" and shift "B/C1", and the "/" step then gives
                    ' Leav_B "B" and shift "C1".
                    If InStr(PersonID_Time.Shift_in_Day_1, "\") > 0 Then
                        Process_in_Day.M_Note += "[" & PersonID_Time.Shift_in_Day_1 & "]"
                        Process_in_Day.M_Note2 += "[" & PersonID_Time.Shift_in_Day_1 & "]"
                        Dim t1() As String = PersonID_Time.Shift_in_Day_1.Split("\")
                        PersonID_Time.Shift_in_Day_1 = t1(1)
                        Leav_A = t1(0)
                    End If


                    ' This runs on whatever the "\" split left. It is not re-gated by length
                    ' because it sits inside the length check, so each split part adds its own
                    ' bracketed note.
                    If InStr(PersonID_Time.Shift_in_Day_1, "/") > 0 Then
                        Process_in_Day.M_Note += "[" & PersonID_Time.Shift_in_Day_1 & "]"
                        Process_in_Day.M_Note2 += "[" & PersonID_Time.Shift_in_Day_1 & "]"
                        Dim t1() As String = PersonID_Time.Shift_in_Day_1.Split("/")
                        PersonID_Time.Shift_in_Day_1 = t1(1)
                        Leav_B = t1(0)
                    End If

                    ' For one EmName_VB process type, the code after "|" becomes the shift. The
                    ' prefix is kept as Leav_B only when it is "EO" or "DO".
                    If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                        If InStr(PersonID_Time.Shift_in_Day_1, "|") > 0 Then
                            Process_in_Day.M_Note += "[" & PersonID_Time.Shift_in_Day_1 & "]"
                            Process_in_Day.M_Note2 += "[" & PersonID_Time.Shift_in_Day_1 & "]"
                            Dim t1() As String = PersonID_Time.Shift_in_Day_1.Split("|")
                            PersonID_Time.Shift_in_Day_1 = t1(1)
                            If t1(0) = "EO" Or t1(0) = "DO" Then
                                Leav_B = t1(0)
                            End If

                        End If
                    End If
                End If


            End If

            ' For process type 87, any first-shift code containing "V" records a leave day and
            ' sets LeaveI(1) from Companysetup.HP_PersonID. It then calculates, saves and jumps to
            ' Exit_Day, so no shift processing happens.
            If M_Declared.LoginTime.TypeProcess = 87 Then
                If InStr(PersonID_Time.Shift_in_Day_1, "V") > 0 Then
                    Nostart_Out(TDate, TMsg.ลาพักร้อน_ตารางเวร, TMsgE.ลาพักร้อน_ตารางเวร)
                    Process_in_Day.LeaveI(1) = Companysetup.HP_PersonID
                    Process_in_Day.ShiftDay = PersonID_Time.Shift_in_Day_1
                    Process_in_Day.TypeOT = "N"
                    Cal_BeforceSave()

                    SaveData_inDataBase()
                    GoTo Exit_Day
                End If
            End If
            ' Shift 1 is normalised here. A trailing "-" removes every hyphen and sets
            ' Shift1_LeaveDe. A three-character code has a "+" or ck_SPChar first character moved
            ' into Shift1_Hospital. Other lengths use "+" or a first character found in
            ' NamecodeFood1_6.
            If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.TypeProcess = 114 Then
                If PersonID_Time.Shift_in_Day_1.EndsWith("-") Then
                    PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Replace("-", "").Trim
                    Shift1_LeaveDe = "True"
                ElseIf PersonID_Time.Shift_in_Day_1.Length = 3 Then
                    If InStr(PersonID_Time.Shift_in_Day_1, "+") > 0 Then
                        Shift_1_ckot = True
                        Shift1_Hospital = "+"
                        PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Substring(1)
                    ElseIf M_Declared.LoginTime.TypeProcess = 223 And Val(drEmp("ID_PlateHoliday") & "") = 0 Then
                        If ds_Table.Tables("N1_14").Rows.Count > 0 Then


                            Dim dv As New DataView(ds_Table.Tables("N1_14"))
                            dv.RowFilter = "typeHoliday  ='" & PersonID_Time.Shift_in_Day_1 & "'"
                            If dv.Count > 0 Then


                            ElseIf ck_SPChar(PersonID_Time.Shift_in_Day_1.Substring(0, 1)) Then
                                Shift1_Hospital = PersonID_Time.Shift_in_Day_1.Substring(0, 1)
                                PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Substring(1)
                            End If

                        End If
                    Else
                        ' Substring(0, 1) is safe here because this branch only sees
                        ' three-character codes.
                        If ck_SPChar(PersonID_Time.Shift_in_Day_1.Substring(0, 1)) Then
                            Shift1_Hospital = PersonID_Time.Shift_in_Day_1.Substring(0, 1)
                            PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Substring(1)
                        End If

                    End If
                Else
                    If InStr(PersonID_Time.Shift_in_Day_1, "+") > 0 Then
                        Shift_1_ckot = True
                        Shift1_Hospital = "+"
                        PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Substring(1)
                    Else
                        ' For process type 223, a holiday-listed code of another length jumps
                        ' straight to shift 2 processing and is left untouched.
                        If M_Declared.LoginTime.TypeProcess = 223 And Val(drEmp("ID_PlateHoliday") & "") = 0 Then
                            If ds_Table.Tables("N1_14").Rows.Count > 0 Then
                                Dim dv As New DataView(ds_Table.Tables("N1_14"))
                                dv.RowFilter = "typeHoliday  ='" & PersonID_Time.Shift_in_Day_1 & "'"
                                If dv.Count > 0 Then
                                    GoTo Loop_Shift2
                                End If
                            End If
                        End If
                        ' The empty check guards Substring(0, 1), which would throw on an empty
                        ' code.
                        If PersonID_Time.Shift_in_Day_1 <> "" Then
                            If InStr(NamecodeFood1_6, PersonID_Time.Shift_in_Day_1.Substring(0, 1)) > 0 Then
                                Shift1_Hospital = PersonID_Time.Shift_in_Day_1.Substring(0, 1)
                                PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Substring(1)
                            End If

                        End If
                    End If

                End If
Loop_Shift2:
                ' The Try makes any failure while normalising shift 2 stop silently, leaving the
                ' code as far as it was stripped. Exit Try ends normalisation early after the
                ' hyphen rule or a holiday match.
                Try
                    If PersonID_Time.Shift_in_Day_2.EndsWith("-") Then
                        PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Replace("-", "").Trim
                        Shift2_LeaveDe = "True"
                        Exit Try
                    ElseIf Trim(PersonID_Time.Shift_in_Day_2 & "").Length = 3 Then
                        If InStr(PersonID_Time.Shift_in_Day_2, "+") > 0 Then
                            Shift_2_ckot = True
                            Shift2_Hospital = "+"
                            PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Substring(1)
                        ElseIf M_Declared.LoginTime.TypeProcess = 223 And Val(drEmp("ID_PlateHoliday") & "") = 0 Then
                            If ds_Table.Tables("N1_14").Rows.Count > 0 Then
                                Dim dv As New DataView(ds_Table.Tables("N1_14"))
                                dv.RowFilter = "typeHoliday  ='" & PersonID_Time.Shift_in_Day_2 & "'"
                                If dv.Count > 0 Then


                                ElseIf ck_SPChar(PersonID_Time.Shift_in_Day_2.Substring(0, 1)) Then
                                    Shift2_Hospital = PersonID_Time.Shift_in_Day_2.Substring(0, 1)
                                    PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Substring(1)
                                End If
                            End If
                        Else
                            If InStr(NamecodeFood1_6, PersonID_Time.Shift_in_Day_2.Substring(0, 1)) > 0 Then
                                Shift2_Hospital = PersonID_Time.Shift_in_Day_2.Substring(0, 1)
                                PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Substring(1)
                            End If

                        End If
                    Else
                        ' An empty shift 2 reaches this branch. InStr returns 0, and the later
                        ' empty check avoids the Substring call.
                        If InStr(PersonID_Time.Shift_in_Day_2, "+") > 0 Then
                            Shift_2_ckot = True
                            Shift2_Hospital = "+"
                            PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Substring(1)
                        Else
                            If M_Declared.LoginTime.TypeProcess = 223 And Val(drEmp("ID_PlateHoliday") & "") = 0 Then

                                If ds_Table.Tables("N1_14").Rows.Count > 0 Then
                                    Dim dv As New DataView(ds_Table.Tables("N1_14"))
                                    dv.RowFilter = "typeHoliday  ='" & PersonID_Time.Shift_in_Day_2 & "'"
                                    If dv.Count > 0 Then

                                        Exit Try
                                    End If

                                End If

                            End If
                            If PersonID_Time.Shift_in_Day_2 <> "" Then
                                If InStr(NamecodeFood1_6, PersonID_Time.Shift_in_Day_2.Substring(0, 1)) > 0 Then
                                    Shift2_Hospital = PersonID_Time.Shift_in_Day_2.Substring(0, 1)
                                    PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Substring(1)
                                End If

                            End If
                        End If

                    End If

                Catch ex As Exception

                End Try

            End If
            ' Holidays are loaded and checked for today. If the check for tomorrow returns a code,
            ' that code replaces Shift_Next_Day. sqlStr is only a scratch variable here.
            loadHoliday(TDate)
            Ck_Chankholiday(TDate)
            sqlStr = Ck_Chankholiday_Next(TDate.AddDays(1))
            If sqlStr <> "" Then PersonID_Time.Shift_Next_Day = sqlStr
            Dim strWorkDayOrderNext As String
            Dim dtWorkDayOrderNext As Date


            ' An empty StartDate sends the day to the "no start date" record. A date before
            ' StartDate or a resigned employee gets its own non-work record further down.
            If Trim(drEmp("StartDate") & "") <> "" Then
                If TDate.Date >= drEmp("StartDate").date Then
                    If Not CK_Resign(TDate) Then
                        ' This chooses which shift follows shift 1. With no second shift, it is
                        ' tomorrow's shift, falling back to shift 1's code. Otherwise it is shift
                        ' 2 on the same date. For example, shift 1 "D1" with nothing else gives
                        ' "D1" on TDate + 1.
                        If PersonID_Time.Shift_in_Day_2 = "" Then
                            If Trim(PersonID_Time.Shift_Next_Day & "") = "" Then
                                strWorkDayOrderNext = PersonID_Time.Shift_in_Day_1
                            Else
                                strWorkDayOrderNext = PersonID_Time.Shift_Next_Day
                            End If
                            dtWorkDayOrderNext = TDate.AddDays(1)


                        Else
                            strWorkDayOrderNext = PersonID_Time.Shift_in_Day_2
                            dtWorkDayOrderNext = TDate

                        End If

                        ' The following shift code is normalised with the same marker rules as
                        ' shift 1, but the markers are discarded rather than recorded.
                        If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.TypeProcess = 114 Then
                            If strWorkDayOrderNext.EndsWith("-") Then
                                strWorkDayOrderNext = strWorkDayOrderNext.Replace("-", "").Trim
                            Else
                                If M_Declared.LoginTime.TypeProcess = 223 And Val(drEmp("ID_PlateHoliday") & "") = 0 Then
                                    If ds_Table.Tables("N1_14").Rows.Count > 0 Then
                                        Dim dv1 As New DataView(ds_Table.Tables("N1_14"))
                                        dv1.RowFilter = "typeHoliday  ='" & strWorkDayOrderNext & "'"
                                        ' When the following code is a holiday type, it is
                                        ' replaced by tomorrow's shift, or shift 1 if that is
                                        ' blank. The date moves to TDate + 1 even if shift 2 had
                                        ' set it to TDate. A leading "+" is dropped, and the jump
                                        ' skips the remaining normalisation.
                                        If dv1.Count > 0 Then
                                            strWorkDayOrderNext = PersonID_Time.Shift_Next_Day
                                            dtWorkDayOrderNext = TDate.AddDays(1)
                                            If strWorkDayOrderNext = "" Then strWorkDayOrderNext = PersonID_Time.Shift_in_Day_1
                                            If InStr(strWorkDayOrderNext, "+") > 0 Then strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                            GoTo Loop_Next2
                                        End If

                                    End If
                                End If

                                If strWorkDayOrderNext.Length = 3 Then
                                    If ck_SPChar(strWorkDayOrderNext.Substring(0, 1)) Then
                                        strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)

                                    End If
                                Else
                                    If InStr(strWorkDayOrderNext, "+") > 0 Then
                                        strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                    ElseIf strWorkDayOrderNext <> "" Then
                                        If InStr(NamecodeFood1_6, strWorkDayOrderNext.Substring(0, 1)) > 0 Then
                                            strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                        End If

                                    End If

                                End If
                            End If

                        End If


                        '======================
Loop_Next2:
                        ' The markers stripped from both shift codes are copied into
                        ' Process_in_Day before shift 1 is calculated.
                        Process_in_Day.Shift1_Hospital = Shift1_Hospital
                        Process_in_Day.Shift2_Hospital = Shift2_Hospital

                        ' For process type 46, a shift-1 transfer found by Ck_TranFreShiftoEmp
                        ' skips shift 1's calculation and save. It also sets ck_Transfer_Evvelio,
                        ' which later decides how shift 2 is handled.
                        If M_Declared.LoginTime.TypeProcess = 46 Then
                            ck_Transfer_Evvelio = False
                            If Ck_TranFreShiftoEmp(TDate, "1") = True Then
                                ck_Transfer_Evvelio = True
                                GoTo Exit_Cal1
                            Else
                                ' With neither a second shift nor a next-day shift,
                                ' Ck_TranFreShift_NExT may supply a different following code,
                                ' which is then stripped again. The comparison is redundant,
                                ' because assigning unconditionally would give the same result.
                                If PersonID_Time.Shift_Next_Day = "" And PersonID_Time.Shift_in_Day_2 = "" Then
                                    sqlStr = Ck_TranFreShift_NExT(TDate, strWorkDayOrderNext)
                                    If strWorkDayOrderNext <> sqlStr Then
                                        strWorkDayOrderNext = sqlStr
                                    End If
                                    If strWorkDayOrderNext.Length = 3 Then
                                        If ck_SPChar(strWorkDayOrderNext.Substring(0, 1)) Then
                                            strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)

                                        End If
                                    Else
                                        If InStr(strWorkDayOrderNext, "+") > 0 Then
                                            strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                        ElseIf strWorkDayOrderNext <> "" Then
                                            If InStr(NamecodeFood1_6, strWorkDayOrderNext.Substring(0, 1)) > 0 Then
                                                strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                            End If

                                        End If

                                    End If
                                End If


                            End If
                        End If
                        ' Process type 79 drops a "+" prefix from the following code as well,
                        ' matching what was done to shift 1.
                        If M_Declared.LoginTime.TypeProcess = 79 Then
                            If strWorkDayOrderNext.Length >= 3 Then
                                If InStr(strWorkDayOrderNext, "+") > 0 Then
                                    strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                End If

                            End If
                        End If


                        ' The Try keeps a malformed "|" code from aborting the day. The code is
                        ' simply left as it was.
                        If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                            Try
                                If InStr(strWorkDayOrderNext, "|") > 0 Then

                                    Dim t1() As String = strWorkDayOrderNext.Split("|")
                                    strWorkDayOrderNext = t1(1)
                                End If
                            Catch ex As Exception
                            End Try

                        End If
                        ' For process type 240, leave codes embedded in shift 1 are removed and
                        ' recorded. VL goes to Leav_FullDay unless the whole code is "VL", VD/PD
                        ' go to Leav_A, and VE/PE go to Leav_B. The later code wins, so "D1VDPD"
                        ' leaves Leav_A "PD" and shift "D1".
                        If M_Declared.LoginTime.TypeProcess = 240 Then
                            Try

                                If PersonID_Time.Shift_in_Day_1.Trim <> "VL" Then

                                    If InStr(PersonID_Time.Shift_in_Day_1, "VL") > 0 Then
                                        PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Replace("VL", "")
                                        Leav_FullDay = "VL"
                                    End If
                                End If

                                If InStr(PersonID_Time.Shift_in_Day_1, "VD") > 0 Then
                                    PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Replace("VD", "")
                                    Leav_A = "VD"
                                End If
                                If InStr(PersonID_Time.Shift_in_Day_1, "VE") > 0 Then
                                    PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Replace("VE", "")
                                    Leav_B = "VE"
                                End If
                                If InStr(PersonID_Time.Shift_in_Day_1, "PD") > 0 Then
                                    PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Replace("PD", "")
                                    Leav_A = "PD"
                                End If
                                If InStr(PersonID_Time.Shift_in_Day_1, "PE") > 0 Then
                                    PersonID_Time.Shift_in_Day_1 = PersonID_Time.Shift_in_Day_1.Replace("PE", "")
                                    Leav_B = "PE"
                                End If

                            Catch ex As Exception

                            End Try

                            ' The same leave codes are removed from the following shift code so
                            ' that only the shift remains for ordering. They are not recorded.
                            Try
                                If InStr(strWorkDayOrderNext, "VD") > 0 Then
                                    strWorkDayOrderNext = strWorkDayOrderNext.Replace("VD", "")
                                End If
                                If InStr(strWorkDayOrderNext, "VE") > 0 Then
                                    strWorkDayOrderNext = strWorkDayOrderNext.Replace("VE", "")
                                End If
                                If InStr(strWorkDayOrderNext, "PD") > 0 Then
                                    strWorkDayOrderNext = strWorkDayOrderNext.Replace("PD", "")
                                End If
                                If InStr(strWorkDayOrderNext, "PE") > 0 Then
                                    strWorkDayOrderNext = strWorkDayOrderNext.Replace("PE", "")
                                End If
                            Catch ex As Exception

                            End Try

                        End If
                        ' If the following code is listed in TAM_Shift_CK_ViCountShift, the code
                        ' checks whether Shift_Next_Day is listed too. If so, ordering uses shift
                        ' 1 one day later. If not, it uses Shift_Next_Day, and when that is "H"
                        ' the date also moves one day. With TDate the 1st and no shift 2,
                        ' both-listed gives shift 1 on the 3rd.
                        If M_Declared.LoginTime.TypeProcess = 240 Then
                            Dim dv As New DataView(ds_Table.Tables("TAM_Shift_CK_ViCountShift"))
                            dv.RowFilter = "Shift_Code  ='" & strWorkDayOrderNext & "'"

                            ln_T = dv.Count
                            If ln_T > 0 Then
                                dv.RowFilter = "Shift_Code  ='" & PersonID_Time.Shift_Next_Day & "'"
                                ln_T = dv.Count
                                If ln_T > 0 Then
                                    strWorkDayOrderNext = PersonID_Time.Shift_in_Day_1
                                    PersonID_Time.Shift_Next_Day = PersonID_Time.Shift_in_Day_1
                                    dtWorkDayOrderNext = dtWorkDayOrderNext.AddDays(1)
                                Else
                                    strWorkDayOrderNext = PersonID_Time.Shift_Next_Day
                                    If strWorkDayOrderNext = "H" Then
                                        PersonID_Time.Shift_Next_Day = PersonID_Time.Shift_in_Day_1
                                        dtWorkDayOrderNext = dtWorkDayOrderNext.AddDays(1)
                                    End If
                                End If

                            End If

                        End If

                        ' Shift 1 is calculated against the chosen following shift and its date.
                        ' The call fills Process_in_Day and the shift objects that the save steps
                        ' read.
                        ProcessWorkDay("1", TDate, PersonID_Time.Shift_in_Day_1, dtWorkDayOrderNext, strWorkDayOrderNext)


                        ' When Type_CaseProgram is 1, a full-day leave coded on shift 1 of a
                        ' two-shift day skips shift 1's calculation and save.
                        If M_Declared.LoginTime.Type_CaseProgram = 1 And Process_in_Day.OrderShift_in_day = "1" And Process_in_Day.CkTypeLeave_Full = True And Trim(PersonID_Time.Shift_in_Day_2 & "") <> "" Then
                            If Process_in_Day.CkLeaveCod_Shift1 = True Then
                                GoTo Exit_Cal1
                            End If
                        End If
                        ' The calculation must run before the save, because SaveData_inDataBase
                        ' writes what Cal_BeforceSave leaves in Process_in_Day.
                        Cal_BeforceSave()

                        SaveData_inDataBase()
Exit_Cal1:
                        RLA_ADM_Use = 0
                        ' For process type 46, a day without shift 2 always ends here with
                        ' "NoCal". The return value of the shift-2 transfer check is ignored, and
                        ' only the shift-1 flag decides this path.
                        If M_Declared.LoginTime.TypeProcess = 46 Then
                            If PersonID_Time.Shift_in_Day_2 <> "" Then
                                Ck_TranFreShiftoEmp(TDate, "2")
                                If ck_Transfer_Evvelio = True Then

                                    ' After a shift-1 transfer, shift 2 is calculated on a fresh
                                    ' record with the holiday flag cleared. Its following code is
                                    ' passed through Ck_TranFreShift_NExT, and it is saved before
                                    ' "NoCal" ends the call.
                                    Process_in_Day = New Process_Shift
                                    Process_in_Day.WorkDay = TDate

                                    Process_in_Day.Shift1_Hospital = Shift1_Hospital

                                    Process_in_Day.Shift2_Hospital = Shift2_Hospital
                                    Process_in_Day.Type_Emp = drEmp("TypeProcessSalary") & ""
                                    PersonID_Time.Ck_Holiday_in_Day = False

                                    If PersonID_Time.Shift_Next_Day = "" Then
                                        strWorkDayOrderNext = PersonID_Time.Shift_in_Day_2
                                    Else
                                        strWorkDayOrderNext = PersonID_Time.Shift_Next_Day

                                    End If
                                    strWorkDayOrderNext = Ck_TranFreShift_NExT(TDate, strWorkDayOrderNext)
                                    If M_Declared.LoginTime.Type_CaseProgram = 1 Then
                                        If strWorkDayOrderNext.Length = 3 Then
                                            If ck_SPChar(strWorkDayOrderNext.Substring(0, 1)) Then
                                                strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)

                                            End If
                                        Else
                                            If InStr(strWorkDayOrderNext, "+") > 0 Then
                                                strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                            ElseIf strWorkDayOrderNext <> "" Then
                                                If InStr(NamecodeFood1_6, strWorkDayOrderNext.Substring(0, 1)) > 0 Then
                                                    strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                                End If

                                            End If

                                        End If
                                    End If


                                    ProcessWorkDay("2", TDate, PersonID_Time.Shift_in_Day_2, TDate.AddDays(1), strWorkDayOrderNext)
                                    Cal_BeforceSave()
                                    SaveData_inDataBase()
                                    Throw New Exception("NoCal")
                                End If

                            Else
                                Throw New Exception("NoCal")

                            End If
                        End If

                        ' Shift 1's name, time out and Time_to_Shift, together with a clone of its
                        ' result, are kept before Process_in_Day is replaced for shift 2.
                        tmpShift_1_old.ShiftName = Shift_in_Day1.ShiftName
                        tmpShift_1_old.T_TimeOut = Shift_in_Day1.TimeOut
                        tmpShift_1_old.Time_to_Shift = Shift_in_Day1.Time_to_Shift

                        tmpProcess_in_Day = Process_in_Day.Clone


                        ' In test mode with ckTestshift "1", snapshots of shift 1's state and data
                        ' sets are taken and ckTestComplete is set.
                        If ckTestProcess And ckTestshift = "1" Then
                            cktmpProcess_in_Day1 = New Process_Shift
                            cktmpShift_in_Day11 = New Shift_in_Day
                            cktmpShift_in_Day21 = New Shift_in_Day
                            cktmpProcess_in_Day1 = Process_in_Day.Clone()
                            cktmpShift_in_Day11 = Shift_in_Day1.Clone
                            cktmpShift_in_Day21 = Shift_in_Day2.Clone
                            cktmpds_Table1 = ds_Table.Copy
                            ckds_ck1 = ds_ck.Copy
                            ckTestComplete = True
                        End If


                        ' Shift 2 is saved as a separate record. Only the date, the hospital
                        ' markers and Type_Emp are carried over to the new Process_in_Day.
                        Process_in_Day = New Process_Shift
                        Process_in_Day.WorkDay = TDate
                        Process_in_Day.Shift1_Hospital = Shift1_Hospital

                        Process_in_Day.Shift2_Hospital = Shift2_Hospital

                        Process_in_Day.Type_Emp = drEmp("TypeProcessSalary") & ""
                        ' For process type 46, when shift 1's result has Ck_JuratTranShift 2, its
                        ' transfer note becomes shift 2's note.
                        If M_Declared.LoginTime.TypeProcess = 46 Then
                            If tmpProcess_in_Day.Ck_JuratTranShift = 2 Then
                                Process_in_Day.M_Note = tmpProcess_in_Day.Note_JuratTranShift
                                Process_in_Day.M_Note2 = tmpProcess_in_Day.Note_JuratTranShift
                            End If
                        End If

                        If PersonID_Time.Shift_in_Day_2 <> "" Then

                            ' Shift 2 is ordered against tomorrow's shift, or against itself when
                            ' no next-day code exists.
                            If PersonID_Time.Shift_Next_Day = "" Then
                                strWorkDayOrderNext = PersonID_Time.Shift_in_Day_2
                            Else
                                strWorkDayOrderNext = PersonID_Time.Shift_Next_Day

                            End If
                            If M_Declared.LoginTime.TypeProcess = 46 Then
                                strWorkDayOrderNext = Ck_TranFreShift_NExT(TDate, strWorkDayOrderNext)
                            End If

                            If M_Declared.LoginTime.Type_CaseProgram = 1 Then
                                If strWorkDayOrderNext.Length = 3 Then
                                    If ck_SPChar(strWorkDayOrderNext.Substring(0, 1)) Then
                                        strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)

                                    End If
                                Else
                                    If InStr(strWorkDayOrderNext, "+") > 0 Then
                                        strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                    ElseIf strWorkDayOrderNext <> "" Then
                                        If InStr(NamecodeFood1_6, strWorkDayOrderNext.Substring(0, 1)) > 0 Then
                                            strWorkDayOrderNext = strWorkDayOrderNext.Substring(1)
                                        End If

                                    End If

                                End If
                            End If


                            ' For process type 240, the leave fields are reset and refilled from
                            ' shift 2's own embedded codes. Unlike shift 1, no VL full-day check
                            ' is made.
                            If M_Declared.LoginTime.TypeProcess = 240 Then
                                Leav_A = ""
                                Leav_B = ""
                                Try

                                    If InStr(PersonID_Time.Shift_in_Day_2, "VD") > 0 Then
                                        PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Replace("VD", "")
                                        Leav_A = "VD"
                                    End If
                                    If InStr(PersonID_Time.Shift_in_Day_2, "VE") > 0 Then
                                        PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Replace("VE", "")
                                        Leav_B = "VE"
                                    End If
                                    If InStr(PersonID_Time.Shift_in_Day_2, "PD") > 0 Then
                                        PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Replace("PD", "")
                                        Leav_A = "PD"
                                    End If
                                    If InStr(PersonID_Time.Shift_in_Day_2, "PE") > 0 Then
                                        PersonID_Time.Shift_in_Day_2 = PersonID_Time.Shift_in_Day_2.Replace("PE", "")
                                        Leav_B = "PE"
                                    End If

                                Catch ex As Exception

                                End Try

                                Try
                                    If InStr(strWorkDayOrderNext, "VD") > 0 Then
                                        strWorkDayOrderNext = strWorkDayOrderNext.Replace("VD", "")
                                    End If
                                    If InStr(strWorkDayOrderNext, "VE") > 0 Then
                                        strWorkDayOrderNext = strWorkDayOrderNext.Replace("VE", "")
                                    End If
                                    If InStr(strWorkDayOrderNext, "PD") > 0 Then
                                        strWorkDayOrderNext = strWorkDayOrderNext.Replace("PD", "")
                                    End If
                                    If InStr(strWorkDayOrderNext, "PE") > 0 Then
                                        strWorkDayOrderNext = strWorkDayOrderNext.Replace("PE", "")
                                    End If
                                Catch ex As Exception

                                End Try


                            End If
                            ' When ckAddDay_of_Shift2 is set, shift 2 is processed as belonging to
                            ' the next day. The following shift's date is TDate + 1 in both cases.
                            If Shift_in_Day2.ckAddDay_of_Shift2 = True Then
                                ProcessWorkDay("2", TDate.AddDays(1), PersonID_Time.Shift_in_Day_2, TDate.AddDays(1), strWorkDayOrderNext)
                            Else
                                ProcessWorkDay("2", TDate, PersonID_Time.Shift_in_Day_2, TDate.AddDays(1), strWorkDayOrderNext)

                            End If


                            Cal_BeforceSave()

                            SaveData_inDataBase()
                            ' In test mode with ckTestshift "2", the snapshot is taken after shift
                            ' 2 has been saved.
                            If ckTestProcess And ckTestshift = "2" Then

                                cktmpProcess_in_Day1 = New Process_Shift
                                cktmpShift_in_Day11 = New Shift_in_Day
                                cktmpShift_in_Day21 = New Shift_in_Day
                                cktmpProcess_in_Day1 = Process_in_Day.Clone()
                                cktmpShift_in_Day11 = Shift_in_Day1.Clone
                                cktmpShift_in_Day21 = Shift_in_Day2.Clone
                                cktmpds_Table1 = ds_Table.Copy
                                ckds_ck1 = ds_ck.Copy
                                ckTestComplete = True
                            End If

                        End If
                    Else
                        ' For a resigned employee, the shift objects are created if Loadshift left
                        ' them Nothing. Only Shift_in_Day1 is tested, but both are created.
                        If Shift_in_Day1 Is Nothing Then
                            Shift_in_Day1 = New Shift_in_Day
                            Shift_in_Day2 = New Shift_in_Day
                        End If
                        Nostart_Out(TDate, TMsg.ลาออกระหว่างงวด, TMsgE.ลาออกระหว่างงวด)
                        ' Process type 115 and one EmName_VB process type copy Special3 into
                        ' Special4 on non-work records.
                        If M_Declared.LoginTime.TypeProcess = 115 Then
                            Process_in_Day.Special4 = Val(drEmp("Special3") & "")
                        End If
                        If M_Declared.LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then
                            Process_in_Day.Special4 = Val(drEmp("Special3") & "")
                        End If
                        SaveData_inDataBase()
                    End If
                Else

                    ' A date before StartDate is saved as a non-work day. Process type 115 and one
                    ' EmName_VB process type copy Special3 into Special4, as in the branch above.
                    Nostart_Out(TDate, TMsg.ยังไม่เริ่มงาน, TMsgE.ยังไม่เริ่มงาน)
                    If M_Declared.LoginTime.TypeProcess = 115 Then
                        Process_in_Day.Special4 = Val(drEmp("Special3") & "")
                    End If
                    If M_Declared.LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then
                        Process_in_Day.Special4 = Val(drEmp("Special3") & "")
                    End If
                    SaveData_inDataBase()

                End If


            Else


                ' An employee without a StartDate gets a single non-work record for the date.
                Nostart_Out(TDate, TMsg.ไม่มีวันเริ่มงาน, TMsgE.ไม่มีวันเริ่มงาน)
                SaveData_inDataBase()
            End If


' Normal completion reaches Exit_Day by falling through, while the process type 87 leave path
' jumps here directly. Exceptions thrown above bypass it.
Exit_Day:
        End With
    End Function
End Class
