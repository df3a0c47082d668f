' Finishes one employee's processed day and writes it to TAM_TimeDay. SaveData_inDataBase first
' runs a long chain of adjustments chosen by M_Declared.LoginTime.TypeProcess and other login
' flags. Each adjustment reads and rewrites the shared Process_in_Day, Shift_in_Day1, drEmp and
' Companysetup state, so the order of the blocks matters: later blocks read fields that earlier
' ones changed. Unless ckTestProcess is set, it then binds Process_in_Day fields to a cached
' conditional INSERT held in cExeSaveDB, lets process-type blocks overwrite some of those
' parameters, and executes inside a transaction, followed by process-type steps that assign cost
' centers or update the saved row. Option Compare Text makes the string tests here ignore case,
' such as Shift1_LeaveDe = "True" and ShiftDay = "!-".
Option Compare Text
Option Explicit On
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Windows
Imports ClosedXML.Excel
Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Every block below reads Process_in_Day and Shift_in_Day1, which must already hold the day's
    ''' computed values. Several blocks write the same fields (Special2, Special3, tmp_8, ShiftDay,
    ''' M_Note), so when more than one applies, the last one to run decides what is saved.
    ''' </summary>
    Public Function SaveData_inDataBase() As Boolean
        ' Default Shift_in_Day objects are put in place when no shift was loaded, so the many
        ' reads of Shift_in_Day1 fields below (TimeIn, Shift_Code, Shift_Type) find an object
        ' instead of throwing NullReferenceException.
        If Shift_in_Day1 Is Nothing Then
            Shift_in_Day1 = New Shift_in_Day
        End If
        If Shift_in_Day2 Is Nothing Then
            Shift_in_Day2 = New Shift_in_Day
        End If
        ' Taken before any adjustment below and saved unchanged as @p122, the ckpayOT column.
        Dim CkCal_Lastdate As Boolean = CkpeyTO_(Process_in_Day.WorkDay.Date)

        ' Process-type hooks: each one runs only for its TypeProcess code and changes
        ' Process_in_Day in place. Codes appear both as literals and as EmName_VB members, and one
        ' code can match several blocks.
        If M_Declared.LoginTime.TypeProcess = 239 Then
            Late_Beforce_Holiday()
        End If

        ' P233 runs Cal_WorkOutside here; its saved row later gets NULL for a zero tmp_1 to tmp_4
        ' and also stores Unfinish_Work.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
            Cal_WorkOutside()
        End If

        If M_Declared.LoginTime.TypeProcess = 136 Then

            Try
                ' Any failure in ckLoadCar_SP1 leaves Special1 as it was.
                Process_in_Day.Special1 = ckLoadCar_SP1()
            Catch ex As Exception

            End Try
        End If

        ' Codes 32 and 69 run CarALNONO and then CalOTPLan_ALNONO for the work date. Code 286 runs
        ' the same pair in the Select Case further down, and 69 also reaches CkLanlenex below.
        If M_Declared.LoginTime.TypeProcess = 32 Or M_Declared.LoginTime.TypeProcess = 69 Then
            CarALNONO()
            CalOTPLan_ALNONO(Process_in_Day.WorkDay.Date)
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
            CutBELMETEC()
        End If
        If M_Declared.LoginTime.TypeProcess = 5 Then
            Ck_TimeinOutEss()
        End If

        ' Leave cutting runs when CkTimeLeave is set or for codes 13 and P15. Inside, the
        ' late-before-break step and the C_inc/C_Dec rebalancing run only for P33 or when the
        ' company setting CK_Late_Leave is True.
        If CkTimeLeave Or M_Declared.LoginTime.TypeProcess = 13 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
            CutLeave()
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P33_Pigeon Or drCompanySetup("CK_Late_Leave") = True Then
                ' CDe keeps C_Dec from before Cal_Late_beforceBreak12, so the block below can tell
                ' whether that call changed the deducted minutes. If it did not, C_inc, C_Dec and
                ' their text forms are left untouched.
                Dim CDe As Integer = Process_in_Day.C_Dec
                If Shift_in_Day1.Shift_Type Then
                    Cal_Late_beforceBreak12()
                End If
                If Process_in_Day.TypeOT = "N" Then

                    If Not Process_in_Day.C_Dec = CDe Then
                        ' When the three parts do not add up to one day (Companysetup.HP_PersonID minutes),
                        ' they are rebalanced so that C_inc + C_Dec + TLeaveD = Companysetup.HP_PersonID. For
                        ' example, with Companysetup.HP_PersonID 480, TLeaveD 240, C_Dec 60 and C_inc 100, the
                        ' else branch sets C_inc = 480 - 240 - 60 = 180, and the sum becomes 480.
                        If Not Process_in_Day.C_inc + Process_in_Day.C_Dec + Process_in_Day.TLeaveD = Companysetup.HP_PersonID Then
                            ' This branch is taken when C_Dec alone fills or exceeds the day and
                            ' some time was counted in C_inc. C_Dec becomes the day minus C_inc,
                            ' and TLeaveD is not subtracted on this branch. For example, with
                            ' Companysetup.HP_PersonID 480, C_Dec 500 and C_inc 60, C_Dec ends at
                            ' 420.
                            If Process_in_Day.C_Dec >= Companysetup.HP_PersonID And Process_in_Day.C_inc > 0 Then
                                Process_in_Day.C_Dec = Companysetup.HP_PersonID
                                Process_in_Day.C_Dec = Process_in_Day.C_Dec - Process_in_Day.C_inc
                            Else

                                Process_in_Day.C_inc = Companysetup.HP_PersonID - Process_in_Day.TLeaveD

                                Process_in_Day.C_inc = Process_in_Day.C_inc - Process_in_Day.C_Dec
                            End If
                            ' Whichever branch ran, C_inc never ends below zero.
                            If Process_in_Day.C_inc < 0 Then Process_in_Day.C_inc = 0
                            ' C_Dec is then cut so that C_Dec + TLeaveD fits in one day: with
                            ' Companysetup.HP_PersonID 480, TLeaveD 240 and C_Dec 300, C_Dec
                            ' becomes 240.
                            If Process_in_Day.C_Dec + Process_in_Day.TLeaveD > Companysetup.HP_PersonID Then
                                Process_in_Day.C_Dec = Companysetup.HP_PersonID - Process_in_Day.TLeaveD
                            End If
                        End If
                        If Process_in_Day.C_inc > 0 Then
                            ' The text form is days-hh:mm, and a "day" here is Companysetup.HP_PersonID
                            ' minutes. With Companysetup.HP_PersonID 480, C_inc 600 gives "1-02:00" and 180
                            ' gives "0-03:00". A zero Companysetup.HP_PersonID makes \ and Mod throw
                            ' DivideByZeroException.
                            Process_in_Day.C_incS = Process_in_Day.C_inc \ Companysetup.HP_PersonID & "-" & Format((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) Mod 60, "00")
                        Else
                            ' Zero or negative minutes are stored as an empty text rather than as
                            ' "0-00:00".
                            Process_in_Day.C_incS = ""
                        End If
                        If Process_in_Day.C_Dec > 0 Then
                            ' Uses the same days-hh:mm form as C_incS, here for C_Dec; with
                            ' Companysetup.HP_PersonID 480, C_Dec 45 gives "0-00:45".
                            Process_in_Day.C_DecS = Process_in_Day.C_Dec \ Companysetup.HP_PersonID & "-" & Format((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) \ 60, "00") & ":" & Format((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) Mod 60, "00")
                        Else
                            Process_in_Day.C_DecS = ""
                        End If
                    End If
                End If

            End If
        End If

        ' For P33 with lateness, Late_TimeIn_Cut counts the minutes from Sine_Late to the late
        ' arrival time, plus one. With shift TimeIn 08:00, Late_Total 20 and Sine_Late 08:15, the
        ' arrival is 08:20, which is at or past 08:15, so the cut is 5 + 1 = 6. Arrivals before
        ' Sine_Late leave Late_TimeIn_Cut unchanged.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P33_Pigeon And Process_in_Day.Late_Total > 0 Then
            If Shift_in_Day1.TimeIn.AddMinutes(Process_in_Day.Late_Total) >= Shift_in_Day1.Sine_Late Then
                Process_in_Day.Late_TimeIn_Cut = DateDiff(DateInterval.Minute, Shift_in_Day1.Sine_Late, Shift_in_Day1.TimeIn.AddMinutes(Process_in_Day.Late_Total)) + 1
            End If
        End If
        ' For code 23, the OT-request flag is looked up for the work day only when no earlier step
        ' has set it, so a True already present is kept. The result is saved as @p115.
        If Process_in_Day.CKRequestOT = False And M_Declared.LoginTime.TypeProcess = 23 Then
            Process_in_Day.CKRequestOT = CKRequestOT(Process_in_Day.WorkDay)
        End If
        ' The hour total is taken at this point, before the later hooks run, and is saved
        ' unchanged as @p125, the H_real column.
        Dim iCkH As Double = CalTimeHour()  'ตรวจสอบ ลา กะ  
        ' For Type_CaseProgram 1, except code 12, the per-hour pay calculation runs only when the
        ' day has a shift code.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            If Not M_Declared.LoginTime.TypeProcess = 12 Then
                If Not Process_in_Day.ShiftDay = "" Then
                    Cal_BathPerHourHospital()
                End If
            End If

        End If
        ' Code 41 runs CalSP4_Met here and ck_WorkShoutdown after the steps for codes 45 and 76,
        ' in that order.
        If M_Declared.LoginTime.TypeProcess = 41 Then
            CalSP4_Met()
        End If
        ' Codes 45 and 76 run MisCostCenter before CkMission; the same codes are later kept out of
        ' CkLanlenex in the default post-save path.
        If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Then
            MisCostCenter()
            CkMission()
        End If
        If M_Declared.LoginTime.TypeProcess = 41 Then
            ck_WorkShoutdown()
        End If
        ' ck_WorkShoutdown75 runs when either the Type_Shutdown75 login flag is 1 or the code is
        ' 14.
        If M_Declared.LoginTime.Type_Shutdown75 = 1 Or M_Declared.LoginTime.TypeProcess = 14 Then
            ck_WorkShoutdown75()
        End If
        ' Code 69 reaches CkLanlenex here, before the save; P290 and the Ck_TransferCMID path call
        ' it again after the save.
        If M_Declared.LoginTime.TypeProcess = 69 Then
            CkLanlenex()
        End If

        ' When the loaded shift's code is "!!", the shift code moves into both notes as a "[code]"
        ' prefix and ShiftDay is cleared before Cal_WorkDay_Hour recomputes. For example, ShiftDay
        ' "A1" with note "x" becomes note "[A1]x" and an empty ShiftDay, which is what @p4 later
        ' stores. Any error is swallowed, and changes made before the error stay in place.
        If Not Process_in_Day.ShiftDay = "" And M_Declared.LoginTime.Type_CaseProgram = 1 Then
            Try
                If Shift_in_Day1.Shift_Code & "" = "!!" Then
                    Process_in_Day.M_Note = "[" & Process_in_Day.ShiftDay & "]" & Process_in_Day.M_Note
                    Process_in_Day.M_Note2 = "[" & Process_in_Day.ShiftDay & "]" & Process_in_Day.M_Note2
                    Process_in_Day.ShiftDay = ""
                    Try
                        Cal_WorkDay_Hour()
                    Catch
                    End Try
                End If
            Catch
            End Try
        End If
        ' Shift_to_Shift runs only when the Type_Shift_To_Shift login flag is 1.
        If M_Declared.LoginTime.Type_Shift_To_Shift = 1 Then
            Shift_to_Shift()
        End If
        ' Both calls run for every process type and configuration, between the hooks above and
        ' those below.
        ck_AddSP1_2_3()
        TAP_TmpSpecial()
        ' For P166, Special3 starts at 0. It takes the employee's Special2 amount only on a normal
        ' day (TypeOT "N") that has a shift code and both a clock-in and a clock-out. An error
        ' while reading these leaves Special3 at 0.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then
            Try
                Process_in_Day.Special3 = 0
                If Val(drEmp("Special2") & "") > 0 And Process_in_Day.TypeOT = "N" And Not Process_in_Day.ShiftDay = "" Then
                    If Not Process_in_Day.Time_in = Nothing And Not Process_in_Day.Time_Out = Nothing Then
                        Process_in_Day.Special3 = Val(drEmp("Special2") & "")
                    End If
                End If

            Catch
            End Try

            ' Monthly-salaried employees (TypeProcessSalary "M") also get Cal_OTonMonth.
            If drEmp("TypeProcessSalary") = "M" Then
                Cal_OTonMonth()
            End If
            ' When the stored clock-out is earlier than the shift's end, the latest scan between
            ' the two replaces it. The view is sorted newest first and filtered to scans after
            ' Time_Out, up to the shift's TimeOut, with ID_SInOut above 0, so item 0 is the
            ' latest. For example, with Time_Out 16:30, shift end 17:00 and scans at 16:45 and
            ' 16:58, Time_Out becomes 16:58, and STimeinout(2), saved as @p136, takes that scan's
            ' ID.
            Try
                If Not Process_in_Day.Time_Out = Nothing Then
                    If Process_in_Day.Time_Out < Shift_in_Day1.TimeOut Then
                        Dim dvT As DataView
                        ' With no scans in draTime, an empty clone of the TAP_TimeInOut schema
                        ' keeps the Sort and RowFilter column names valid and simply yields no
                        ' rows.
                        If draTime.Length <= 0 Then
                            dvT = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone)
                        Else
                            dvT = New DataView(draTime.CopyToDataTable)
                        End If
                        dvT.Sort = "DateInOuT Desc"
                        dvT.RowFilter = " ID_SInOut > 0 and  DateInOuT > " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.Time_Out) & "   and  DateInOuT <= " & M_Num.ConvertDateTimeRowFilter(Shift_in_Day1.TimeOut) & " "
                        If dvT.Count > 0 Then
                            If dvT.Item(0)("DateInOut") > Process_in_Day.Time_Out Then
                                Process_in_Day.Time_Out = dvT.Item(0)("DateInOut")
                                Process_in_Day.STimeinout(2) = dvT.Item(0)("ID_SInOut")
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception

            End Try
        End If
        ' Each Special value goes through Cut_SB with its own index, 1 to 4.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P82_Telnenex Then
            Process_in_Day.Special1 = Cut_SB(Process_in_Day.Special1, 1)
            Process_in_Day.Special2 = Cut_SB(Process_in_Day.Special2, 2)
            Process_in_Day.Special3 = Cut_SB(Process_in_Day.Special3, 3)
            Process_in_Day.Special4 = Cut_SB(Process_in_Day.Special4, 4)
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P86_ALLALIO Then
            Process_in_Day.Special3 = 0
        End If
        ' P102 picks the job calculation by day type: one for normal days and another for "H" or
        ' "HD" days. The checksum step then runs for every TypeOT value, including any other one.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P102_Velranex Then
            If Process_in_Day.TypeOT = "N" Then
                Cal_JobVelranex()
            End If
            If Process_in_Day.TypeOT = "H" Or Process_in_Day.TypeOT = "HD" Then
                Cal_JobVelranexH_HD()
            End If
            Cal_JobVelranexChecksumdata()
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P15_CYTATRA Then
            Try
                If Shift_in_Day1.Shift_Type = False Then
                    ' When Shift_Type is False, the stored clock-in and clock-out are replaced
                    ' with the values from TmpTimeCytatraFood. An error leaves the earlier times.
                    Process_in_Day.Time_in = TmpTimeCytatraFood(1)
                    Process_in_Day.Time_Out = TmpTimeCytatraFood(2)
                End If
            Catch
            End Try
        End If
        ' Codes P109, 124 and 131 share ChkAbNormal.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P109_DORLEBEX Then
            ChkAbNormal()
        End If
        If M_Declared.LoginTime.TypeProcess = 124 Then
            ChkAbNormal()
        End If
        If M_Declared.LoginTime.TypeProcess = 131 Then
            ChkAbNormal()
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P264_RENRAVEL Then
            ChkAbNormal_บริษัท_ว_welrezaออโตพาร์ทจำกัด_264()
        End If
        ' E_TigerTypeCase_ForDatabase 9 calls ChkAbNormal only when the shift has
        ' ckb_LateTimeBreak set and its break-start text is "00:00". Trim(... & "") makes a
        ' Nothing text compare as empty, so it does not match.
        If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 9 Then
            Try
                If Shift_in_Day1.ckb_LateTimeBreak = True And Trim(Shift_in_Day1.TimebreakS_tmpString & "") = "00:00" Then
                    ChkAbNormal()
                End If
            Catch
            End Try

        End If
        If M_Declared.LoginTime.TypeProcess = 115 Then
            Cal_DalveZaGroup()
        End If

        ' For P86 with shutdown pay, Special2 becomes that pay times the employee's Special1, read
        ' as a percentage. For Type_Emp "M" the value Special2 already had is kept and only
        ' formatted. With Pay_Shutdown 1000 and Special1 75, Special2 is 1000 * 0.75 = 750, then
        ' formatted with CkDigi.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P86_ALLALIO And Process_in_Day.Pay_Shutdown > 0 Then
            If Process_in_Day.Type_Emp = "M" Then
            Else
                Process_in_Day.Special2 = Process_in_Day.Pay_Shutdown * (Val(drEmp("Special1") & "") / 100)
            End If

            Process_in_Day.Special2 = Format(Process_in_Day.Special2, CkDigi)
        End If
        ' For P118, days before the employee's StartDate have their TAP_WorkPigeon row zeroed. The
        ' rate, work and OT columns go to 0, @p1 to @p7 set the six cmb ids and positionid to 0,
        ' and @p8 and @p9 select the row by PersonID and Work_Date. Days from the start date on go
        ' to Pigeon_CostCenter instead.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P118_J8 Then
            If Process_in_Day.WorkDay.Date < drEmp("StartDate").date Then
                cExecute = New connExecute(adoConn)
                cmdsqlStr = "update TAP_WorkPigeon set RateMoney=0,WorkB=0,WorkH=0,OT1B=0,OT1H=0,OT2B=0,OT2H=0,OT3B=0,OT3H=0,OT4B=0,OT4H=0,OT5B=0,OT5H=0,cmb1id=?,cmb2id=?,cmb3id=?,cmb4id=?,cmb5id=?,cmb6id=?,positionid=? where PersonID=? and Work_Date=?  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", 0)
                cExecute.sqlParameter_Value("@p2", "NM", 0)
                cExecute.sqlParameter_Value("@p3", "NM", 0)
                cExecute.sqlParameter_Value("@p4", "NM", 0)
                cExecute.sqlParameter_Value("@p5", "NM", 0)
                cExecute.sqlParameter_Value("@p6", "NM", 0)
                cExecute.sqlParameter_Value("@p7", "NM", 0)
                cExecute.sqlParameter_Value("@p8", "NM", TmpPersonID)
                cExecute.sqlParameter_Value("@p9", "D", Process_in_Day.WorkDay.Date)
                cExecute.ExecuteNonQuery()
                cExecute.Close()
                cExecute = Nothing
            Else
                Pigeon_CostCenter()
            End If
        End If

        If M_Declared.LoginTime.TypeProcess = 307 Then
            CalTime_ISI()
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P113_Food_51 Then
            CheckFoodNormal()
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P62_Financial Then
            CutNote()
        End If

        ' For P120, any half-day leave (HA or HB) clears both missing-break flags, so the day is
        ' not saved as lacking break scans (@p14, @p15).
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P120_DRABEMEX Then
            If Process_in_Day.CkTypeLeave_HB Or Process_in_Day.CkTypeLeave_HA Then
                Process_in_Day.Ck_NoTimeBreakS = False
                Process_in_Day.CK_NoTimeBreakE = False
            End If
        End If
        ' Plan-OT hooks are chosen by exact code; all other codes fall through the empty Case
        ' Else.
        Select Case M_Declared.LoginTime.TypeProcess
            Case EmName_VB.P128_Apex
                CalOTPLan_Apex(Process_in_Day.WorkDay.Date)
            Case 286
                CarALNONO()
                CalOTPLan_ALNONO(Process_in_Day.WorkDay.Date)
            Case Else
        End Select
        ' When Type_OT is set, OTH6B is zeroed; it is saved as @p109, the OTH6B column.
        If Process_in_Day.Type_OT Then

            Process_in_Day.OTH6B = 0
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then
            OT_Selnovia()
        End If
        ' P133 runs Ck_torronex and then the normal-OT check with argument 2; P38, and P85 further
        ' down, run only Ck_torronex.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
            Ck_torronex()
            Ck_OTNormal_TorroNex(2)
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Then
            Ck_torronex()
        End If

        ' For P21, shift code "FG" in any case gives Special2 the employee's Special1. A shift
        ' code containing "-" is recalculated per hour, the notes get the shift's times as a
        ' prefix, and ShiftDay becomes "!!". For example, a shift from 08:00 to 17:00 turns note
        ' "x" into "[08:00-17:00]x". Being two characters long, "!!" is what @p4 stores.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then

            If Process_in_Day.ShiftDay.ToUpper = "FG" Then
                Process_in_Day.Special2 = Val(drEmp("Special1") & "")
            End If
            If InStr(Process_in_Day.ShiftDay, "-") > 0 Then
                Cal_BathPerHourHospital_ฟูจิอาหาร()

                Process_in_Day.M_Note = "[" & Format(Shift_in_Day1.TimeIn, "HH:mm") & "-" & Format(Shift_in_Day1.TimeOut, "HH:mm") & "]" & Process_in_Day.M_Note
                Process_in_Day.M_Note2 = "[" & Format(Shift_in_Day1.TimeIn, "HH:mm") & "-" & Format(Shift_in_Day1.TimeOut, "HH:mm") & "]" & Process_in_Day.M_Note2
                Process_in_Day.ShiftDay = "!!"
            End If
            ObmevikOT_ฟูจิอาหาร()
        End If
        ' For P204, or when the EWH login flag is on, only days whose loaded shift code is "!!"
        ' are handled. Daily staff with HourMProcess 1 go to Cal_soltazo. Everyone else gets
        ' Special2 computed here from the worked minutes, and it stays 0 when the employee's
        ' Special1 or C_inc is not positive.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or M_Declared.LoginTime.EWH Then
            If Shift_in_Day1.Shift_Code = "!!" Then
                ChkAbNormal_Soltazo()
                If Val(drEmp("HourMProcess") & "") = 1 And drEmp("TypeProcessSalary") = "D" Then
                    Cal_soltazo()
                Else
                    Process_in_Day.Special2 = 0
                    If Val(drEmp("Special1") & "") > 0 Then
                        If Process_in_Day.C_inc > 0 Then
                            ' iRate is C_inc minus the late, late-after-break and early-leave
                            ' minutes, rounded down to a whole 30-minute step. With C_inc 480 and
                            ' 25 minutes late, 455 becomes 455 - (455 Mod 30) = 455 - 5 = 450.
                            iRate = Process_in_Day.C_inc - (Process_in_Day.LateBreak_Total + Process_in_Day.Late_Total + Process_in_Day.Beforce_Total)
                            iRate = iRate - (iRate Mod 30)
                            ' Special2 is the employee's Special1 turned into an hourly rate,
                            ' times iRate in hours; the divisor comes from HP_D for daily staff
                            ' and from HP_M otherwise. With Special1 400, HP_D 480 and iRate 450,
                            ' the rate is 400 / 8 = 50 and Special2 is 50 * 7.5 = 375.
                            If drEmp("TypeProcessSalary") = "D" Then

                                Process_in_Day.Special2 = Val(drEmp("Special1") & "") / (M_Declared.LoginTime.HP_D / 60) * (iRate / 60)
                            Else

                                Process_in_Day.Special2 =
                                    Val(drEmp("Special1") & "") / (M_Declared.LoginTime.HP_M / 60) * (iRate / 60)
                            End If

                            Process_in_Day.Special2 = Format(Process_in_Day.Special2, CkDigi)
                        End If
                    End If
                End If
            End If
        End If

        ' For P209, tmp_8 is reset to 0. It is set to 1, after the per-hour recalculation, only
        ' when cl is False and the shift code is "!-". tmp_8 is stored as @p157.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P209_FenviVik Then
            Process_in_Day.tmp_8 = 0
            If cl = False Then 'ตรวจสอบ ค่าพกบ่าย หรือ ออกช่วยเหลือ
                If Process_in_Day.ShiftDay = "!-" Then
                    Cal_BathPerHourHospital_SiamHour()
                    Process_in_Day.tmp_8 = 1
                End If
            End If
        End If
        ' Hour counting mode: a shift code containing "-" uses CaseCK_Count_Hour(0). Otherwise the
        ' employee's type is looked up: type code "PT" with Type_Emp "D" uses mode 1, and other
        ' types use mode 1 only when both the Type_ckHreal login flag and the shift's CKHreal are
        ' on. An employee type missing from PNM_EmpType skips the call.
        If M_Declared.LoginTime.CK_Count_Hour = 1 Then 'cal hour 

            If InStr(Process_in_Day.ShiftDay, "-") > 0 Then 'กะล่วงหน้า

                CaseCK_Count_Hour(0)
            Else
                Dim dv As New DataView(ds_Table.Tables("PNM_EmpType"))
                dv.Sort = "EmpTypeID"
                dv.RowFilter = "EmpTypeID = " & drEmp("EmpTypeID")
                If dv.Count > 0 Then
                    If Trim(dv.Item(0)("EmpTypeCode") & "") = "PT" And Process_in_Day.Type_Emp = "D" Then
                        CaseCK_Count_Hour(1)
                    Else
                        If M_Declared.LoginTime.Type_ckHreal = 1 And Shift_in_Day1.CKHreal Then
                            CaseCK_Count_Hour(1)
                        End If
                    End If
                End If
            End If
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P149_GardaDex Then
            CheckRequestOT()
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P150_DorviTra Then
            Cut_NoTimeInandTimeOut()
        End If
        ' ShowTimeinDay_CaseUset_noIn_noOut runs unless the company setting Ck_TimeIn_outNot_Show
        ' is True. Any error, including one from reading that setting, skips it.
        Try
            If drCompanySetup("Ck_TimeIn_outNot_Show") = False Then
                ShowTimeinDay_CaseUset_noIn_noOut()
            End If
        Catch ex As Exception

        End Try
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P137_Wing Then
            ObmevikOTWing()
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P153_SelriZa Then
            CalOT_SpCyretix()
        End If
        ' P164 recalculates the hourly rate for daily staff only, then runs CkReTime for everyone.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            If drEmp("TypeProcessSalary") = "D" Then
                CalRateperHour_Raldavan()
            End If
            CkReTime()
        End If
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P85_Galmeno Then
            Ck_torronex()
        End If
        ' For P166, after EditObmevikTime adjusts the times, M_NoteE is built as a copy of M_Note
        ' with some fixed phrases removed and two leave labels shortened. It is saved as @p123,
        ' the Day_MemoE column. Appending "" first turns a Nothing note into an empty string, so
        ' Replace cannot throw on it.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P166_Welbezo Then 'ปรับเวลาเข้าออกเพื่อคำนวณค่าเดินทาง
            EditObmevikTime(Process_in_Day.Time_in, Process_in_Day.Time_Out)
            Process_in_Day.M_Note = Process_in_Day.M_Note & ""
            Process_in_Day.M_Note2 = Process_in_Day.M_Note2 & ""
            Process_in_Day.M_NoteE = Process_in_Day.M_Note
            Process_in_Day.M_NoteE = Process_in_Day.M_NoteE.Replace("(เพิ่มเอง)", "")
            Process_in_Day.M_NoteE = Process_in_Day.M_NoteE.Replace("เพิ่มเอง", "")
            Process_in_Day.M_NoteE = Process_in_Day.M_NoteE.Replace("ครึ่งหลังไม่ได้รูดบัตร", "")
            Process_in_Day.M_NoteE = Process_in_Day.M_NoteE.Replace("ครึ่งแรกไม่ได้รูดบัตร", "")
            Process_in_Day.M_NoteE = Process_in_Day.M_NoteE.Replace("ลากิจ(ส่วนตัว)", "ลากิจ")
            Process_in_Day.M_NoteE = Process_in_Day.M_NoteE.Replace("ลากิจ(บริษัท)", "ลากิจ")
        End If
        ' For Type_CaseProgram 1, a "-" is added to ShiftDay when the matching shift's LeaveDe
        ' flag is the text "True". A code "A1" becomes "A1-", which changes what @p4 stores.
        If M_Declared.LoginTime.Type_CaseProgram = 1 Then
            If Process_in_Day.OrderShift_in_day = "1" Then
                If Shift1_LeaveDe = "True" Then
                    Process_in_Day.ShiftDay = Process_in_Day.ShiftDay & "-"
                End If
            End If
            If Process_in_Day.OrderShift_in_day = "2" Then
                If Shift2_LeaveDe = "True" Then

                    Process_in_Day.ShiftDay = Process_in_Day.ShiftDay & "-"
                End If
            End If
        End If

        Try
            ' When leave covers more than half the day and there is no break-start scan, the
            ' early-before-break minutes are cleared. For example, with Companysetup.HP_PersonID 480 this means
            ' more than 240 minutes of leave. Errors leave the value unchanged.
            If Not LeavestrP = "" And Process_in_Day.BeforceBreak_Total > 0 And Process_in_Day.TLeaveI + Process_in_Day.TLeaveD > Companysetup.HP_PersonID / 2 Then
                If Process_in_Day.TimebreakS = Nothing Then
                    Process_in_Day.BeforceBreak_Total = 0
                End If

            End If
        Catch
        End Try

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            Check_DecOT()
        End If

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P59_Mission Then
            ck_Obnefen()
        End If

        ' For P194, tmp_8 holds the minutes of arrival before the shift start. Clocking in at
        ' 07:40 for an 08:00 shift sets tmp_8 to 20; on-time or late arrivals leave it as it was.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P194_Sino Then
            If Not Process_in_Day.Time_in = Nothing Then
                If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                    Process_in_Day.tmp_8 = DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Shift_in_Day1.TimeIn)
                End If
            End If

        End If
        ' CalOT_rendavan runs for P176 on every day type; the move into Special4 applies only when
        ' TypeOT is not "N".
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
            CalOT_rendavan()

            If Not Process_in_Day.TypeOT = "N" Then 'หาผลรวม 5ส
                ' On non-normal days, the Special2 set by CalOT_rendavan is moved into Special4
                ' and Special2 is cleared.
                Process_in_Day.Special4 = Process_in_Day.Special2
                Process_in_Day.Special2 = 0


            End If
        End If
        ' For P202 days without a shift code, an empty TypeOT is set to "N" before workProject
        ' runs.
        If M_Declared.LoginTime.TypeProcess = EmName_VB.P202_DRAVIVIO And Process_in_Day.ShiftDay & "" = "" Then
            If Process_in_Day.TypeOT = "" Then
                Process_in_Day.TypeOT = "N"
            End If
            workProject()
        End If
        ' These two run for every process type and are the last adjustments before the values are
        ' bound.
        Case_Modify()
        Case_Modif_C_DorbeLio()
        ' In test mode (ckTestProcess) nothing is written and the post-save steps are skipped, but
        ' the adjustments above have still changed Process_in_Day.
        If Not ckTestProcess Then
            ' The conditional INSERT is built and attached to cExeSaveDB only on the first call;
            ' later calls reuse the command and only rebind values. A change to the SQL must keep
            ' the 169 columns, the 169 placeholders and the @p1 to @p169 bindings below in the
            ' same order.
            If cExeSaveDB Is Nothing Then
                cExeSaveDB = New connExecute(adoConn)
                ' @p1, @p2 and @p3 are PersonID, work day and shift order, so the existence test
                ' matches the row's key. If a row with that key is already there, nothing is
                ' inserted; instead, raiserror with severity 16 fails the statement, and the catch
                ' further down recognises that message. An existing row is never updated by this
                ' statement.
                cmdsqlStr = "if not exists (select * from TAM_TimeDay where personid=@p1 and workday=@p2 and no_ofshift=@p3) "
                cmdsqlStr &= "INSERT INTO TAM_TimeDay( PersonID, WorkDay, No_ofShift, " _
                    & "ShiftCode,TimeIN,TimeOut,TimeOut_Break,TimeIn_Break ,Late_TimeIn, " _
                    & "Late_TimeIn_Break, Beforce_TimeOut, Beforce_TimeOut_Break ,ckNo_TimeIn, " _
                    & "ckNo_TimeBreakS, ckNo_TimeBreakE, ckNo_TimeOut " _
                    & ",TypeOT, OTHA1, OTHA2, OTHA3, OTHA4, OTHA5, OTHA6, OTHAB, OTHB1, OTHB2, OTHB3, OTHB4, " _
                    & "OTHB5, OTHB6, OTHBB,  OTH1, OTH2, OTH3, OTH4, OTH5, OTH6, OTHB  ,LeaveI1, LeaveI2, " _
                    & "LeaveI3, LeaveI4, LeaveI5, LeaveI6, LeaveI7, LeaveI8, LeaveI9, LeaveI10, LeaveI11, " _
                    & "LeaveI12, LeaveI13, LeaveI14, LeaveI15, LeaveI16, LeaveI17, LeaveI18, LeaveI19, LeaveI20, " _
                    & "LeaveD1, LeaveD2, LeaveD3, LeaveD4, LeaveD5, LeaveD6, LeaveD7, LeaveD8, LeaveD9, LeaveD10, " _
                    & "LeaveD11, LeaveD12, LeaveD13, LeaveD14, LeaveD15, LeaveD16, LeaveD17, LeaveD18, LeaveD19, LeaveD20, " _
                    & "TLeaveD, TLeaveI, ETLeaveD, ETLeaveI " _
                    & ",C_DayH_D, C_DayInc_D, C_DayInc_S, C_DayAbs_D, C_DayAbs_S " _
                    & ",Day_Memo,Ck_Day_Dec " _
                    & ",Day_Food, Day_Wages, Day_FoodOT, Day_WagesOT, Day_Food_OverOT, Day_Wages_OverOT, " _
                    & "Day_Special,Late_TimeIn_Cut, Beforce_TimeOut_Cut, C_Late, C_Beforce " _
                    & ",OTHH1, OTHH2, OTHH3, OTHH4, OTHH5, OTHH6, OTHHB,Special1,OTH6B " _
                    & ",Special2,Special3,Special4,ID_JobOT,Type_OT,CKRequestOT  " _
                    & ",ckMoveOTTDK,NoPayDiligentI,NoPayDiligentO,LeaveI21,LeaveD21,UserObmevik,ckpayOT,Day_MemoE,StatusinOut " _
                    & ",H_real,STin,STout,STBin,STBout,Machine_In,Machine_Out,Machine_OutBreak, Machine_inBreak,Ck_EditRecord " _
                    & ",  TimeInsID,TimeoutsID,TimeBoutsID ,TimeBInsID " _
                    & ",TotalTimeOutnoOT,BaseHPD,OTP1,OTP2,OTP3,OTP4,OTP5,OTP6,Pay_Shutdown," _
                    & "Doc_Sick,Leave_Type,tmp_1,tmp_2,tmp_3,tmp_4,tmp_5,tmp_6,tmp_7,tmp_8 " _
                    & ",TimeOut_BreakOT,TimeIn_BreakOT,LateOT,SIDTimeOut_BreakOT " _
                    & ",SIDTimeIN_BreakOT,SLateOT,ShiftInDay_TimeIN,ShiftInDay_TimeOut,Unfinish_Work,Unfinish_Work_US,ShiftCodeType " _
                    & ",Day_Memo2  " _
                    & ") VALUES(" _
                    & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                    & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                    & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                    & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                    & "?,?,?,?,?,?,?,?,?)"
                cmdsqlStr &= " else raiserror ('ลบข้อมูลไม่ได้',16,1);"
                cExeSaveDB.sqlStr = cmdsqlStr
                cExeSaveDB.cmdConnection()
            End If

            ' A transaction is opened on every call before binding starts. It ends in
            ' CommitNoClose or RollbackNoClose below, which go with the command being kept in
            ' cExeSaveDB between calls.
            cExeSaveDB.BeginTransaction()

            cExeSaveDB.sqlParameter_Value("@p1", "NM", TmpPersonID)
            cExeSaveDB.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)

            ' @p3 is the shift order as text; & "" turns Nothing into an empty string.
            cExeSaveDB.sqlParameter_Value("@p3", "NV", Process_in_Day.OrderShift_in_day & "")
            ' ShiftCode (@p4) length rules: codes longer than 3 characters are kept up to 11
            ' characters for P204, P242, Type_CaseProgram 1, CK_Count_Hour 1 or EWH. Otherwise
            ' they are cut to 3 characters unless Max_ShiftCodeLen is above 3. For example,
            ' "ABCDEFGHIJKLM" is saved as "ABCDEFGHIJK" on the first path and as "ABC" on the
            ' second when Max_ShiftCodeLen is 3.
            If Process_in_Day.ShiftDay.Length > 3 Then
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or M_Declared.LoginTime.Type_CaseProgram = 1 Or
                    M_Declared.LoginTime.TypeProcess = EmName_VB.P242_BinBin Or M_Declared.LoginTime.CK_Count_Hour = 1 Or M_Declared.LoginTime.EWH Then
                    If Process_in_Day.ShiftDay.Length >= 11 Then
                        cExeSaveDB.sqlParameter_Value("@p4", "NV", Process_in_Day.ShiftDay.Substring(0, 11))

                    Else

                        cExeSaveDB.sqlParameter_Value("@p4", "NV", Process_in_Day.ShiftDay)
                    End If

                Else
                    If Max_ShiftCodeLen <= 3 Then
                        cExeSaveDB.sqlParameter_Value("@p4", "NV", Process_in_Day.ShiftDay.Substring(0, 3))
                    Else
                        cExeSaveDB.sqlParameter_Value("@p4", "NV", Process_in_Day.ShiftDay)
                    End If
                End If
            Else
                ' Short codes are saved as they are. The exception is P204 and EWH, which save
                ' "!!" when that is the loaded shift's code, even if ShiftDay was cleared earlier.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or M_Declared.LoginTime.EWH Then

                    If Shift_in_Day1.Shift_Code = "!!" Then

                        cExeSaveDB.sqlParameter_Value("@p4", "NV", Shift_in_Day1.Shift_Code)
                    Else
                        cExeSaveDB.sqlParameter_Value("@p4", "NV", Process_in_Day.ShiftDay)
                    End If
                Else
                    cExeSaveDB.sqlParameter_Value("@p4", "NV", Process_in_Day.ShiftDay)
                End If

            End If

            ' A Date left at Nothing (DateTime.MinValue) is stored as NULL; every optional time
            ' below follows the same pattern.
            If Process_in_Day.Time_in = Nothing Then
                cExeSaveDB.sqlParameter_Value("@p5", "D", DBNull.Value)
            Else
                cExeSaveDB.sqlParameter_Value("@p5", "D", Process_in_Day.Time_in)
            End If
            If Process_in_Day.Time_Out = Nothing Then
                cExeSaveDB.sqlParameter_Value("@p6", "D", DBNull.Value)
            Else
                cExeSaveDB.sqlParameter_Value("@p6", "D", Process_in_Day.Time_Out)
            End If
            ' TimebreakS and TimebreakE go to the TimeOut_Break and TimeIn_Break columns, in that
            ' order.
            If Process_in_Day.TimebreakS = Nothing Then
                cExeSaveDB.sqlParameter_Value("@p7", "D", DBNull.Value)
            Else
                cExeSaveDB.sqlParameter_Value("@p7", "D", Process_in_Day.TimebreakS)
            End If
            If Process_in_Day.TimebreakE = Nothing Then
                cExeSaveDB.sqlParameter_Value("@p8", "D", DBNull.Value)
            Else
                cExeSaveDB.sqlParameter_Value("@p8", "D", Process_in_Day.TimebreakE)
            End If

            ' Minutes late, late after break, early leave and early leave before break fill @p9 to
            ' @p12.
            cExeSaveDB.sqlParameter_Value("@p9", "I", Process_in_Day.Late_Total)
            cExeSaveDB.sqlParameter_Value("@p10", "I", Process_in_Day.LateBreak_Total)
            cExeSaveDB.sqlParameter_Value("@p11", "I", Process_in_Day.Beforce_Total)
            cExeSaveDB.sqlParameter_Value("@p12", "I", Process_in_Day.BeforceBreak_Total)

            ' The four missing-scan flags go to ckNo_TimeIn, ckNo_TimeBreakS, ckNo_TimeBreakE and
            ' ckNo_TimeOut; for P120 the two break flags may have been cleared above.
            cExeSaveDB.sqlParameter_Value("@p13", "B", Process_in_Day.CkNO_TimeIn)
            cExeSaveDB.sqlParameter_Value("@p14", "B", Process_in_Day.Ck_NoTimeBreakS)
            cExeSaveDB.sqlParameter_Value("@p15", "B", Process_in_Day.CK_NoTimeBreakE)
            cExeSaveDB.sqlParameter_Value("@p16", "B", Process_in_Day.CkNO_TimeOut)

            ' TypeOT comes first, then the OT minutes in three groups of six (OTA, OTB, OTH), each
            ' group followed by its total (OT_AB, OT_BB, OT_HB).
            cExeSaveDB.sqlParameter_Value("@p17", "NV", Process_in_Day.TypeOT)
            cExeSaveDB.sqlParameter_Value("@p18", "I", Process_in_Day.OTA1)
            cExeSaveDB.sqlParameter_Value("@p19", "I", Process_in_Day.OTA2)
            cExeSaveDB.sqlParameter_Value("@p20", "I", Process_in_Day.OTA3)
            cExeSaveDB.sqlParameter_Value("@p21", "I", Process_in_Day.OTA4)
            cExeSaveDB.sqlParameter_Value("@p22", "I", Process_in_Day.OTA5)
            cExeSaveDB.sqlParameter_Value("@p23", "I", Process_in_Day.OTA6)

            ' Decimal values go through Format with CkDigi before binding, so they are stored at
            ' the precision of that format pattern.
            cExeSaveDB.sqlParameter_Value("@p24", "DO", Format(Process_in_Day.OT_AB, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p25", "I", Process_in_Day.OTB1)
            cExeSaveDB.sqlParameter_Value("@p26", "I", Process_in_Day.OTB2)
            cExeSaveDB.sqlParameter_Value("@p27", "I", Process_in_Day.OTB3)
            cExeSaveDB.sqlParameter_Value("@p28", "I", Process_in_Day.OTB4)
            cExeSaveDB.sqlParameter_Value("@p29", "I", Process_in_Day.OTB5)
            cExeSaveDB.sqlParameter_Value("@p30", "I", Process_in_Day.OTB6)
            cExeSaveDB.sqlParameter_Value("@p31", "DO", Format(Process_in_Day.OT_BB, CkDigi))

            cExeSaveDB.sqlParameter_Value("@p32", "I", Process_in_Day.OTH1)
            cExeSaveDB.sqlParameter_Value("@p33", "I", Process_in_Day.OTH2)
            cExeSaveDB.sqlParameter_Value("@p34", "I", Process_in_Day.OTH3)
            cExeSaveDB.sqlParameter_Value("@p35", "I", Process_in_Day.OTH4)
            cExeSaveDB.sqlParameter_Value("@p36", "I", Process_in_Day.OTH5)
            cExeSaveDB.sqlParameter_Value("@p37", "I", Process_in_Day.OTH6)
            cExeSaveDB.sqlParameter_Value("@p38", "DO", Format(Process_in_Day.OT_HB, CkDigi))

            ' LeaveI(1..20) and LeaveD(1..20) fill LeaveI1..LeaveI20 and LeaveD1..LeaveD20; index
            ' 21 of each goes separately to @p119 and @p120.
            cExeSaveDB.sqlParameter_Value("@p39", "I", Process_in_Day.LeaveI(1))
            cExeSaveDB.sqlParameter_Value("@p40", "I", Process_in_Day.LeaveI(2))
            cExeSaveDB.sqlParameter_Value("@p41", "I", Process_in_Day.LeaveI(3))
            cExeSaveDB.sqlParameter_Value("@p42", "I", Process_in_Day.LeaveI(4))
            cExeSaveDB.sqlParameter_Value("@p43", "I", Process_in_Day.LeaveI(5))
            cExeSaveDB.sqlParameter_Value("@p44", "I", Process_in_Day.LeaveI(6))
            cExeSaveDB.sqlParameter_Value("@p45", "I", Process_in_Day.LeaveI(7))
            cExeSaveDB.sqlParameter_Value("@p46", "I", Process_in_Day.LeaveI(8))
            cExeSaveDB.sqlParameter_Value("@p47", "I", Process_in_Day.LeaveI(9))
            cExeSaveDB.sqlParameter_Value("@p48", "I", Process_in_Day.LeaveI(10))
            cExeSaveDB.sqlParameter_Value("@p49", "I", Process_in_Day.LeaveI(11))
            cExeSaveDB.sqlParameter_Value("@p50", "I", Process_in_Day.LeaveI(12))
            cExeSaveDB.sqlParameter_Value("@p51", "I", Process_in_Day.LeaveI(13))
            cExeSaveDB.sqlParameter_Value("@p52", "I", Process_in_Day.LeaveI(14))
            cExeSaveDB.sqlParameter_Value("@p53", "I", Process_in_Day.LeaveI(15))
            cExeSaveDB.sqlParameter_Value("@p54", "I", Process_in_Day.LeaveI(16))
            cExeSaveDB.sqlParameter_Value("@p55", "I", Process_in_Day.LeaveI(17))
            cExeSaveDB.sqlParameter_Value("@p56", "I", Process_in_Day.LeaveI(18))
            cExeSaveDB.sqlParameter_Value("@p57", "I", Process_in_Day.LeaveI(19))
            cExeSaveDB.sqlParameter_Value("@p58", "I", Process_in_Day.LeaveI(20))
            cExeSaveDB.sqlParameter_Value("@p59", "I", Process_in_Day.LeaveD(1))
            cExeSaveDB.sqlParameter_Value("@p60", "I", Process_in_Day.LeaveD(2))
            cExeSaveDB.sqlParameter_Value("@p61", "I", Process_in_Day.LeaveD(3))
            cExeSaveDB.sqlParameter_Value("@p62", "I", Process_in_Day.LeaveD(4))
            cExeSaveDB.sqlParameter_Value("@p63", "I", Process_in_Day.LeaveD(5))
            cExeSaveDB.sqlParameter_Value("@p64", "I", Process_in_Day.LeaveD(6))
            cExeSaveDB.sqlParameter_Value("@p65", "I", Process_in_Day.LeaveD(7))
            cExeSaveDB.sqlParameter_Value("@p66", "I", Process_in_Day.LeaveD(8))
            cExeSaveDB.sqlParameter_Value("@p67", "I", Process_in_Day.LeaveD(9))
            cExeSaveDB.sqlParameter_Value("@p68", "I", Process_in_Day.LeaveD(10))
            cExeSaveDB.sqlParameter_Value("@p69", "I", Process_in_Day.LeaveD(11))
            cExeSaveDB.sqlParameter_Value("@p70", "I", Process_in_Day.LeaveD(12))
            cExeSaveDB.sqlParameter_Value("@p71", "I", Process_in_Day.LeaveD(13))
            cExeSaveDB.sqlParameter_Value("@p72", "I", Process_in_Day.LeaveD(14))
            cExeSaveDB.sqlParameter_Value("@p73", "I", Process_in_Day.LeaveD(15))
            cExeSaveDB.sqlParameter_Value("@p74", "I", Process_in_Day.LeaveD(16))
            cExeSaveDB.sqlParameter_Value("@p75", "I", Process_in_Day.LeaveD(17))
            cExeSaveDB.sqlParameter_Value("@p76", "I", Process_in_Day.LeaveD(18))
            cExeSaveDB.sqlParameter_Value("@p77", "I", Process_in_Day.LeaveD(19))
            cExeSaveDB.sqlParameter_Value("@p78", "I", Process_in_Day.LeaveD(20))
            cExeSaveDB.sqlParameter_Value("@p79", "I", Process_in_Day.TLeaveD)
            cExeSaveDB.sqlParameter_Value("@p80", "I", Process_in_Day.TLeaveI)
            ' TLeaveS(1) and TLeaveS(2) fill ETLeaveD and ETLeaveI, and PayHoliday fills C_DayH_D.
            ' C_inc, C_incS, C_Dec and C_DecS fill C_DayInc_D, C_DayInc_S, C_DayAbs_D and
            ' C_DayAbs_S.
            cExeSaveDB.sqlParameter_Value("@p81", "NV", Process_in_Day.TLeaveS(1) & "")
            cExeSaveDB.sqlParameter_Value("@p82", "NV", Process_in_Day.TLeaveS(2) & "")
            cExeSaveDB.sqlParameter_Value("@p83", "I", Process_in_Day.PayHoliday)
            cExeSaveDB.sqlParameter_Value("@p84", "I", Process_in_Day.C_inc)
            cExeSaveDB.sqlParameter_Value("@p85", "NV", Process_in_Day.C_incS & "")
            cExeSaveDB.sqlParameter_Value("@p86", "I", Process_in_Day.C_Dec)
            cExeSaveDB.sqlParameter_Value("@p87", "NV", Process_in_Day.C_DecS & "")
            ' M_Note goes to Day_Memo with type "T"; M_Note2 is bound last, as @p169 (Day_Memo2).
            cExeSaveDB.sqlParameter_Value("@p88", "T", Process_in_Day.M_Note & "")
            cExeSaveDB.sqlParameter_Value("@p89", "I", Process_in_Day.Ck_Day_Dec)
            cExeSaveDB.sqlParameter_Value("@p90", "DO", Format(Process_in_Day.Day_Food, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p91", "DO", Format(Process_in_Day.Day_Wages, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p92", "DO", Format(Process_in_Day.Day_FoodOT, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p93", "DO", Format(Process_in_Day.Day_WagesOT, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p94", "DO", Format(Process_in_Day.Day_Food_OverOT, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p95", "DO", Format(Process_in_Day.Day_Wages_OverOT, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p96", "DO", Format(Process_in_Day.Day_Special, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p97", "I", Process_in_Day.Late_TimeIn_Cut)
            cExeSaveDB.sqlParameter_Value("@p98", "I", Process_in_Day.Beforce_TimeOut_Cut)
            cExeSaveDB.sqlParameter_Value("@p99", "I", Process_in_Day.C_Late)
            cExeSaveDB.sqlParameter_Value("@p100", "I", Process_in_Day.C_Beforce)
            cExeSaveDB.sqlParameter_Value("@p101", "I", Process_in_Day.OTHH1)
            cExeSaveDB.sqlParameter_Value("@p102", "I", Process_in_Day.OTHH2)
            cExeSaveDB.sqlParameter_Value("@p103", "I", Process_in_Day.OTHH3)
            cExeSaveDB.sqlParameter_Value("@p104", "I", Process_in_Day.OTHH4)
            cExeSaveDB.sqlParameter_Value("@p105", "I", Process_in_Day.OTHH5)
            cExeSaveDB.sqlParameter_Value("@p106", "I", Process_in_Day.OTHH6)
            cExeSaveDB.sqlParameter_Value("@p107", "DO", Format(Process_in_Day.OT_HHB, CkDigi))
            ' @p108 to @p112 follow the column order Special1, OTH6B, Special2, Special3,
            ' Special4.
            cExeSaveDB.sqlParameter_Value("@p108", "DO", Format(Process_in_Day.Special1, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p109", "DO", Format(Process_in_Day.OTH6B, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p110", "DO", Format(Process_in_Day.Special2, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p111", "DO", Format(Process_in_Day.Special3, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p112", "DO", Format(Process_in_Day.Special4, CkDigi))
            cExeSaveDB.sqlParameter_Value("@p113", "NM", Process_in_Day.ID_JobOT)
            cExeSaveDB.sqlParameter_Value("@p114", "B", Process_in_Day.Type_OT)
            cExeSaveDB.sqlParameter_Value("@p115", "B", Process_in_Day.CKRequestOT)

            ' ckMoveOTTDK is always saved as False.
            cExeSaveDB.sqlParameter_Value("@p116", "B", False)
            cExeSaveDB.sqlParameter_Value("@p117", "B", Process_in_Day.cknopayDiligent(0))
            cExeSaveDB.sqlParameter_Value("@p118", "B", Process_in_Day.cknopayDiligent(1))
            cExeSaveDB.sqlParameter_Value("@p119", "I", Process_in_Day.LeaveI(21))
            cExeSaveDB.sqlParameter_Value("@p120", "I", Process_in_Day.LeaveD(21))
            ' UserObmevik records the login user and the save time as "user dd/MM/yyyy HH:mm". The
            ' M_Declared.CIEn culture is used, so the date text does not follow the machine's
            ' culture.
            cExeSaveDB.sqlParameter_Value("@p121", "NV", M_Declared.LoginTime.L_User & " " & Now.ToString("dd/MM/yyyy HH:mm", M_Declared.CIEn))
            cExeSaveDB.sqlParameter_Value("@p122", "B", CkCal_Lastdate)


            cExeSaveDB.sqlParameter_Value("@p123", "T", Process_in_Day.M_NoteE & "")
            cExeSaveDB.sqlParameter_Value("@p124", "NV", Process_in_Day.StatusinOut & "")
            ' @p125 to @p138 fill H_real, the STin/STout/STBin/STBout texts, the four machine
            ' columns, Ck_EditRecord and the four scan ids.
            cExeSaveDB.sqlParameter_Value("@p125", "I", iCkH)
            cExeSaveDB.sqlParameter_Value("@p126", "NV", Process_in_Day.TmpTimeS(1) & "")
            cExeSaveDB.sqlParameter_Value("@p127", "NV", Process_in_Day.TmpTimeS(2) & "")
            cExeSaveDB.sqlParameter_Value("@p128", "NV", Process_in_Day.TmpTimeS(3) & "")
            cExeSaveDB.sqlParameter_Value("@p129", "NV", Process_in_Day.TmpTimeS(4) & "")

            cExeSaveDB.sqlParameter_Value("@p130", "NV", Process_in_Day.SMachine(1) & "")
            cExeSaveDB.sqlParameter_Value("@p131", "NV", Process_in_Day.SMachine(2) & "")
            cExeSaveDB.sqlParameter_Value("@p132", "NV", Process_in_Day.SMachine(3) & "")
            cExeSaveDB.sqlParameter_Value("@p133", "NV", Process_in_Day.SMachine(4) & "")
            cExeSaveDB.sqlParameter_Value("@p134", "B", Process_in_Day.Ck_EditRecord)
            ' Val turns each scan id into a number; an empty entry gives 0.
            cExeSaveDB.sqlParameter_Value("@p135", "I", Val(Process_in_Day.STimeinout(1)))
            cExeSaveDB.sqlParameter_Value("@p136", "I", Val(Process_in_Day.STimeinout(2)))
            cExeSaveDB.sqlParameter_Value("@p137", "I", Val(Process_in_Day.STimeinout(3)))
            cExeSaveDB.sqlParameter_Value("@p138", "I", Val(Process_in_Day.STimeinout(4)))
            ' TotalTimeOutnoOT (@p139) is the number of minutes the clock-out runs past the
            ' shift's end, or 0 otherwise. With a shift end of 17:00, a clock-out at 18:20 gives
            ' 80, leaving at 16:50 gives 0, and any error also gives 0.
            Try
                If Not Process_in_Day.Time_Out = Nothing And Not Shift_in_Day1.TimeOut = Nothing And Process_in_Day.Time_Out > Shift_in_Day1.TimeOut Then
                    cExeSaveDB.sqlParameter_Value("@p139", "F", DateDiff(DateInterval.Minute, Shift_in_Day1.TimeOut, Process_in_Day.Time_Out))
                Else
                    cExeSaveDB.sqlParameter_Value("@p139", "F", 0)
                End If
            Catch ex As Exception
                cExeSaveDB.sqlParameter_Value("@p139", "F", 0)
            End Try
            ' BaseHPD stores the day length in minutes, the same value used for the C_incS and
            ' C_DecS texts above.
            cExeSaveDB.sqlParameter_Value("@p140", "I", Companysetup.HP_PersonID)

            cExeSaveDB.sqlParameter_Value("@p141", "F", Process_in_Day.OTP1)
            cExeSaveDB.sqlParameter_Value("@p142", "F", Process_in_Day.OTP2)
            cExeSaveDB.sqlParameter_Value("@p143", "F", Process_in_Day.OTP3)
            cExeSaveDB.sqlParameter_Value("@p144", "F", Process_in_Day.OTP4)
            cExeSaveDB.sqlParameter_Value("@p145", "F", Process_in_Day.OTP5)
            cExeSaveDB.sqlParameter_Value("@p146", "F", Process_in_Day.OTP6)
            cExeSaveDB.sqlParameter_Value("@p147", "F", Process_in_Day.Pay_Shutdown)
            cExeSaveDB.sqlParameter_Value("@p148", "B", Process_in_Day.Doc_Sick)
            ' Leave_Type (@p149) is "1" for HA only, "2" for HB only, and empty when both or
            ' neither flag is set.
            If Process_in_Day.CkTypeLeave_HA And Not Process_in_Day.CkTypeLeave_HB Then
                cExeSaveDB.sqlParameter_Value("@p149", "NV", "1")
            Else
                If Not Process_in_Day.CkTypeLeave_HA And Process_in_Day.CkTypeLeave_HB Then
                    cExeSaveDB.sqlParameter_Value("@p149", "NV", "2")
                Else
                    cExeSaveDB.sqlParameter_Value("@p149", "NV", "")
                End If
            End If

            ' tmp_1 to tmp_8 fill @p150 to @p157; for P231, a zero tmp_1 or tmp_2 is stored as
            ' NULL instead of 0.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P231_ForEdit Then
                If Process_in_Day.tmp_1 = 0 Then
                    cExeSaveDB.sqlParameter_Value("@p150", "F", DBNull.Value)
                Else
                    cExeSaveDB.sqlParameter_Value("@p150", "F", Process_in_Day.tmp_1)
                End If
                If Process_in_Day.tmp_2 = 0 Then
                    cExeSaveDB.sqlParameter_Value("@p151", "F", DBNull.Value)
                Else
                    cExeSaveDB.sqlParameter_Value("@p151", "F", Process_in_Day.tmp_2)
                End If
            Else

                cExeSaveDB.sqlParameter_Value("@p150", "F", Process_in_Day.tmp_1)
                cExeSaveDB.sqlParameter_Value("@p151", "F", Process_in_Day.tmp_2)
            End If


            cExeSaveDB.sqlParameter_Value("@p152", "F", Process_in_Day.tmp_3)
            cExeSaveDB.sqlParameter_Value("@p153", "F", Process_in_Day.tmp_4)
            cExeSaveDB.sqlParameter_Value("@p154", "F", Process_in_Day.tmp_5)
            cExeSaveDB.sqlParameter_Value("@p155", "F", Process_in_Day.tmp_6)
            cExeSaveDB.sqlParameter_Value("@p156", "F", Process_in_Day.tmp_7)
            cExeSaveDB.sqlParameter_Value("@p157", "F", Process_in_Day.tmp_8)

            ' TimeOut_BreakOT (@p158) may be replaced below for P176.
            If Process_in_Day.TimeOut_BreakOT = Nothing Then
                cExeSaveDB.sqlParameter_Value("@p158", "D", DBNull.Value)
            Else
                cExeSaveDB.sqlParameter_Value("@p158", "D", Process_in_Day.TimeOut_BreakOT)
            End If
            If Process_in_Day.TimeIn_BreakOT = Nothing Then
                cExeSaveDB.sqlParameter_Value("@p159", "D", DBNull.Value)
            Else
                cExeSaveDB.sqlParameter_Value("@p159", "D", Process_in_Day.TimeIn_BreakOT)
            End If

            ' A LateOT of zero, or text that Val reads as 0, is stored as NULL in LateOT and as an
            ' empty SLateOT. Otherwise SLateOT is hours:minutes with no day part, so 75 gives
            ' "1:15" and 130 gives "2:10".
            If Val(Process_in_Day.LateOT & "") = 0 Then
                cExeSaveDB.sqlParameter_Value("@p160", "I", DBNull.Value)
            Else
                cExeSaveDB.sqlParameter_Value("@p160", "I", Val(Process_in_Day.LateOT & ""))
            End If
            cExeSaveDB.sqlParameter_Value("@p161", "I", Val(Process_in_Day.STimeinout_BreakOT(1)))
            cExeSaveDB.sqlParameter_Value("@p162", "I", Val(Process_in_Day.STimeinout_BreakOT(2)))
            If Val(Process_in_Day.LateOT & "") = 0 Then
                cExeSaveDB.sqlParameter_Value("@p163", "NV", "")
            Else
                cExeSaveDB.sqlParameter_Value("@p163", "NV", Val(Process_in_Day.LateOT & "") \ 60 & ":" &
                                              Format((Val(Process_in_Day.LateOT & "") Mod 60), "00"))

            End If
            ' Only Type_CaseProgram 1 stores the shift's own start and end, the unfinished-work
            ' texts and Day_or_Night (@p164 to @p168); other configurations start with NULL for
            ' all five. If reading the shift values fails, @p164 to @p167 fall back to NULL while
            ' @p168 is still read.
            If M_Declared.LoginTime.Type_CaseProgram = 1 Then
                Try
                    If Shift_in_Day1.TimeIn = Nothing Then
                        cExeSaveDB.sqlParameter_Value("@p164", "D", DBNull.Value)
                    Else
                        cExeSaveDB.sqlParameter_Value("@p164", "D", Shift_in_Day1.TimeIn)
                    End If
                    If Shift_in_Day1.TimeOut = Nothing Then
                        cExeSaveDB.sqlParameter_Value("@p165", "D", DBNull.Value)
                    Else
                        cExeSaveDB.sqlParameter_Value("@p165", "D", Shift_in_Day1.TimeOut)
                    End If
                    cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                    cExeSaveDB.sqlParameter_Value("@p167", "NV", Process_in_Day.Unfinish_Work_US)


                Catch ex As Exception
                    cExeSaveDB.sqlParameter_Value("@p164", "D", DBNull.Value)
                    cExeSaveDB.sqlParameter_Value("@p165", "D", DBNull.Value)
                    cExeSaveDB.sqlParameter_Value("@p166", "NV", DBNull.Value)
                    cExeSaveDB.sqlParameter_Value("@p167", "NV", DBNull.Value)

                End Try
                cExeSaveDB.sqlParameter_Value("@p168", "NV", Shift_in_Day1.Day_or_Night)
            Else
                cExeSaveDB.sqlParameter_Value("@p164", "D", DBNull.Value)
                cExeSaveDB.sqlParameter_Value("@p165", "D", DBNull.Value)
                cExeSaveDB.sqlParameter_Value("@p166", "NV", DBNull.Value)
                cExeSaveDB.sqlParameter_Value("@p167", "NV", DBNull.Value)
                cExeSaveDB.sqlParameter_Value("@p168", "NV", DBNull.Value)

            End If
            ' The override blocks that start here run after @p150 to @p168 were first bound, and
            ' they bind again under names already used, so theirs is the last value given for each
            ' name. For P233, a zero tmp_1 to tmp_4 becomes NULL and Unfinish_Work is stored.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Then
                If Process_in_Day.tmp_1 = 0 Then
                    cExeSaveDB.sqlParameter_Value("@p150", "F", DBNull.Value)

                End If
                If Process_in_Day.tmp_2 = 0 Then
                    cExeSaveDB.sqlParameter_Value("@p151", "F", DBNull.Value)

                End If
                If Process_in_Day.tmp_3 = 0 Then
                    cExeSaveDB.sqlParameter_Value("@p152", "F", DBNull.Value)

                End If
                If Process_in_Day.tmp_4 = 0 Then
                    cExeSaveDB.sqlParameter_Value("@p153", "F", DBNull.Value)

                End If
                cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
            End If
            ' These codes and P230 store Unfinish_Work even outside Type_CaseProgram 1, where
            ' @p166 would otherwise stay NULL.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Or M_Declared.LoginTime.TypeProcess = EmName_VB.P280_Bus Or
                M_Declared.LoginTime.TypeProcess = EmName_VB.P37_Galmeno_Over_Night Or M_Declared.LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
                cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
            End If
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P230_ZALRORO Then
                cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                cExeSaveDB.sqlParameter_Value("@p167", "NV", Process_in_Day.Unfinish_Work_US)
            End If

            ' Per-code NULL-for-zero rules: P311 covers tmp_1 to tmp_3, P313 covers tmp_1 to tmp_8
            ' plus Special1, P316 covers tmp_1, and P321 covers tmp_1 to tmp_4.
            Select Case M_Declared.LoginTime.TypeProcess
                Case EmName_VB.P311_TorneRel
                    If Process_in_Day.tmp_1 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p150", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_2 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p151", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_3 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p152", "F", DBNull.Value)
                    End If

                Case EmName_VB.P313_ALDELIA
                    If Process_in_Day.tmp_1 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p150", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_2 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p151", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_3 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p152", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_4 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p153", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_5 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p154", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_6 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p155", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_7 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p156", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_8 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p157", "F", DBNull.Value)
                    End If
                    If Process_in_Day.Special1 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p108", "DO", DBNull.Value)
                    End If
                Case EmName_VB.P316_ZalmeVo
                    If Process_in_Day.tmp_1 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p150", "F", DBNull.Value)
                    End If
                Case EmName_VB.P321_Nortalor
                    If Process_in_Day.tmp_1 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p150", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_2 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p151", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_3 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p152", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_4 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p153", "F", DBNull.Value)
                    End If
                ' For P176, the three car times reuse other columns. Time_Car1 goes to
                ' ShiftInDay_TimeIN (@p164), Time_Car2 to ShiftInDay_TimeOut (@p165) and Time_Car3
                ' to TimeOut_BreakOT (@p158), replacing the values bound above.
                Case EmName_VB.P176_dranobex
                    If Process_in_Day.Time_Car1 = Nothing Then
                        cExeSaveDB.sqlParameter_Value("@p164", "D", DBNull.Value)
                    Else
                        cExeSaveDB.sqlParameter_Value("@p164", "D", Process_in_Day.Time_Car1)
                    End If
                    If Process_in_Day.Time_Car2 = Nothing Then
                        cExeSaveDB.sqlParameter_Value("@p165", "D", DBNull.Value)
                    Else
                        cExeSaveDB.sqlParameter_Value("@p165", "D", Process_in_Day.Time_Car2)
                    End If
                    If Process_in_Day.Time_Car3 = Nothing Then
                        cExeSaveDB.sqlParameter_Value("@p158", "D", DBNull.Value)
                    Else
                        cExeSaveDB.sqlParameter_Value("@p158", "D", Process_in_Day.Time_Car3)
                    End If
                    If Process_in_Day.tmp_5 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p154", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_6 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p155", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_7 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p156", "F", DBNull.Value)
                    End If
                    If Process_in_Day.tmp_8 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p157", "F", DBNull.Value)
                    End If
                    cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                    cExeSaveDB.sqlParameter_Value("@p167", "NV", Process_in_Day.Unfinish_Work_US)
                    cExeSaveDB.sqlParameter_Value("@p168", "NV", Shift_in_Day1.Day_or_Night)
                ' These codes store the unfinished-work texts directly, whatever Type_CaseProgram
                ' is; P373 stores only Unfinish_Work.
                Case EmName_VB.P126_IXLEDOR

                    cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                    cExeSaveDB.sqlParameter_Value("@p167", "NV", Process_in_Day.Unfinish_Work_US)

                Case EmName_VB.P370_Allerio
                    cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                    cExeSaveDB.sqlParameter_Value("@p167", "NV", Process_in_Day.Unfinish_Work_US)
                Case EmName_VB.P373_CYNENOR
                    cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                ' For P24, Unfinish_Work is cut to its first 100 characters; the cut value stays
                ' in Process_in_Day as well as being saved.
                Case EmName_VB.P24_Brilanix_Zenranix
                    If Process_in_Day.Unfinish_Work.Length > 100 Then
                        Process_in_Day.Unfinish_Work = Process_in_Day.Unfinish_Work.Substring(0, 100)
                    End If

                    cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                Case EmName_VB.P378_Zenmetra
                    cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                    cExeSaveDB.sqlParameter_Value("@p167", "NV", Process_in_Day.Unfinish_Work_US)
                Case EmName_VB.P379_BRARITIX
                    cExeSaveDB.sqlParameter_Value("@p166", "NV", Process_in_Day.Unfinish_Work)
                    cExeSaveDB.sqlParameter_Value("@p167", "NV", Process_in_Day.Unfinish_Work_US)
                Case Else
            End Select
            ' E_TigerTypeCase_ForDatabase 78 applies the NULL-for-zero rule to tmp_1, whatever the
            ' process type.
            Select Case M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase
                Case 78


                    If Process_in_Day.tmp_1 = 0 Then
                        cExeSaveDB.sqlParameter_Value("@p150", "F", DBNull.Value)
                    End If
                Case Else
            End Select

            ' When the security_Ck24 login flag is on and the employee's ck3G2S is True,
            ' Unfinish_Work_US is saved in @p167.
            If M_Declared.LoginTime.security_Ck24 And drEmp("ck3G2S") = True Then
                cExeSaveDB.sqlParameter_Value("@p167", "NV", Process_in_Day.Unfinish_Work_US)
            End If
            cExeSaveDB.sqlParameter_Value("@p169", "NV", Process_in_Day.M_Note2 & "")


            Try

                ' Transaction() follows BeginTransaction once every parameter is bound, the same
                ' order the post-save updates below use.
                cExeSaveDB.Transaction()
                cExeSaveDB.ExecuteNonQuery()
                cExeSaveDB.CommitNoClose()

            Catch ex As Exception
                ' On any failure the transaction is rolled back. The raiserror text from the
                ' existence check marks a row that was already saved and is not treated as an
                ' error. Every other failure reaches the caller as an Exception whose message
                ' starts with "SaveData_inDataBase" followed by the original message.
                cExeSaveDB.RollbackNoClose()
                ' The test matches on message text, so a change to the raiserror text above must
                ' also be made here.
                If ex.Message.Contains("ลบข้อมูลไม่ได้") Then

                Else
                    Throw New Exception("SaveData_inDataBase  " & ex.Message)
                End If

            End Try
            ' Post-save steps by code. They run after the commit or the rollback above, including
            ' when the INSERT was skipped because the row already existed.
            Select Case M_Declared.LoginTime.TypeProcess
                Case EmName_VB.P164_RaldaVan
                    CostCenter_fromMachine_CenterFamily()
                Case EmName_VB.P241_Jobbyproject
                    CostCenter_fromMachine_JobbyProject()
                Case EmName_VB.P244_TELTEZO
                    CostCenter_fromMachine_Teltezo()
                Case EmName_VB.P252_SYRILIN
                    ' Errors from CostCenter_fromMachine are ignored, both here for P252 and in
                    ' Case Else when Ck_Costcenter is 1.
                    Try
                        CostCenter_fromMachine()
                    Catch ex As Exception
                    End Try
                Case EmName_VB.P281_NORLETOR
                    CostCenter_byMachine()
                Case EmName_VB.P275_LANLENEX_OTON
                    CostCenter_STI()

                Case EmName_VB.P290_Food_ZendeZa
                    CkLanlenex()
                Case EmName_VB.P21_Brilanix_Food_Product
                    CostCenter_fromMachineBrilanix()

                ' P311 applies a Saturday rule over the seven days ending on the work day
                ' (WorkDay-6 to WorkDay), reading TAM_TimeDay after the save. If tmp_2 sums to
                ' zero over the normal days in that window, tmp_3 is set to 1. If exactly 7 rows
                ' in the window are non-normal, tmp_3 is set back to 0. The second check runs
                ' after the first, so when both hold, 0 wins.
                Case EmName_VB.P311_TorneRel
                    If Process_in_Day.WorkDay.DayOfWeek = DayOfWeek.Saturday Then


                        Try
                            ' Tables("TmpCk") returns Nothing when the dataset has no such table,
                            ' so Clear would throw there; that error is ignored.
                            ds_Table.Tables("TmpCk").Clear()
                        Catch ex As Exception
                        End Try

                        sqlStr = "SELECT  Sum(tmp_2) as C  FROM   TAM_TimeDay   " _
                                & " Where   PersonID=" & TmpPersonID _
                                & " and  (WorkDay BETWEEN '" & M_Num.ConvertDate(Process_in_Day.WorkDay.AddDays(-6)) _
                             & "' AND '" & M_Num.ConvertDate(Process_in_Day.WorkDay.AddDays(0)) _
                             & "') and  TypeOT='N' "
                        da_Table.GetDataset(ds_Table, sqlStr, "TmpCk", False)
                        ' SUM over no matching rows returns NULL, and Val of NULL & "" is 0, so a
                        ' window with no normal days also counts as zero.
                        If Val(ds_Table.Tables("TmpCk").Rows(0)("C") & "") = 0 Then
                            cExecute = New connExecute(adoConn)
                            cExecute.BeginTransaction()
                            ' The WHERE clause has no shift order, so every row of this person on
                            ' this day gets the new tmp_3.
                            cmdsqlStr = "Update TAM_TimeDay " _
                                         & " Set  tmp_3 = 1 " _
                                         & " Where PersonID=?" _
                                         & " and  WorkDay = ?"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
                            cExecute.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                            cExecute = Nothing
                        End If


                        Try
                            ds_Table.Tables("TmpCkHD").Clear()
                        Catch ex As Exception
                        End Try

                        sqlStr = "SELECT  count(WorkDay) as C  FROM   TAM_TimeDay   " _
                               & " Where   PersonID=" & TmpPersonID _
                               & " and  (WorkDay BETWEEN '" & M_Num.ConvertDate(Process_in_Day.WorkDay.AddDays(-6)) _
                            & "' AND '" & M_Num.ConvertDate(Process_in_Day.WorkDay.AddDays(0)) _
                            & "') and  TypeOT <> 'N' "
                        da_Table.GetDataset(ds_Table, sqlStr, "TmpCkHD", False)
                        ' count returns rows, so with two shifts on some days the count of 7 can
                        ' be reached by fewer than seven days.
                        If Val(ds_Table.Tables("TmpCkHD").Rows(0)("C") & "") = 7 Then
                            cExecute = New connExecute(adoConn)
                            cExecute.BeginTransaction()
                            cmdsqlStr = "Update TAM_TimeDay " _
                                         & " Set  tmp_3 = 0  " _
                                         & " Where PersonID=?" _
                                         & " and  WorkDay = ?"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
                            cExecute.sqlParameter_Value("@p2", "D", Process_in_Day.WorkDay.Date)
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                            cExecute = Nothing
                        End If
                    End If

                Case EmName_VB.P336_LandScap
                    CostCenter_fromMachine_telviro_แลนด์สเคป()
                Case Else
                    ' Default for other codes: Ck_Costcenter 1 runs CostCenter_fromMachine.
                    ' Otherwise, with Ck_TransferCMID 1, CM2_User takes the work request of shift
                    ' 1 or 2 by shift order, and CkLanlenex runs except for codes 45 and 76.
                    If M_Declared.LoginTime.Ck_Costcenter = 1 Then
                        Try
                            CostCenter_fromMachine()
                        Catch ex As Exception
                        End Try
                    Else
                        If M_Declared.LoginTime.Ck_TransferCMID = 1 Then
                            ' A shift order other than 1 or 2 leaves CM2_User unchanged.
                            If Process_in_Day.OrderShift_in_day = 1 Then
                                Process_in_Day.CM2_User = Work_request_CMS1
                            End If
                            If Process_in_Day.OrderShift_in_day = 2 Then
                                Process_in_Day.CM2_User = Work_request_CMS2
                            End If

                            If M_Declared.LoginTime.TypeProcess = 45 Or M_Declared.LoginTime.TypeProcess = 76 Then

                            Else

                                CkLanlenex()
                            End If
                        End If
                    End If


            End Select
        End If

    End Function
End Class
