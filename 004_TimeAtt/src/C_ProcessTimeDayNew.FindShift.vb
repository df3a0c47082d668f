' Resolves a shift code for one date into a filled Shift_in_Day and, when the code cannot be
' resolved, records the day's outcome on Process_in_Day instead. The method looks the code up in
' the TAM_Shift view. A code of the form "HHMM-HHMM" may be parsed into the "!!" template row. A
' failed lookup may retry from the NewSearch label with the day's own shift or a later date.
' Leave, holiday and "VI" codes are written to Process_in_Day, saved with SaveData_inDataBase, and
' ended with a thrown exception that stops processing of the day. Besides ShiftF, it reads and
' changes shared state: Process_in_Day, Shift_in_Day1 and Shift_in_Day2, Companysetup.HP_PersonID
' and the ds_Table/ds_ck tables. Option Compare Text makes the many string "<", ">" and "=" tests
' here case-insensitive, and the "HH:mm" tests order correctly only because the times are
' zero-padded.
Option Compare Text

Imports System.Data.SqlClient

Imports System.Runtime.InteropServices


Imports Utility.ModFunction
Imports Utility.Constant
Imports System.Web
Imports Utility.ModDate
Imports Utility.ConfigFormString
Imports Utility.clsExcel
Imports Utility
Imports Newtonsoft.Json.Linq
Imports System.Data.OleDb
Imports ClosedXML.Excel
Imports Newtonsoft.Json
Imports System.Threading
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.Odbc
Imports System.Globalization.CultureInfo
Imports System.Management

Partial Public Class C_ProcessTimeDayNew
    
    ''' <summary>
    ''' OrderinShift is "1" or "2" and selects which shift of the day is being resolved. sFind is
    ''' the code and TDate the date it applies to; both are ByVal, so the substitutions and day
    ''' shifts below stay local to this call. When ckshiftold is True, a failed lookup does nothing
    ''' at all and control goes straight to the NotCal block.
    ''' </summary>
    Public Sub FindShift(ByVal OrderinShift As String, ByVal sFind As String, ByVal TDate As Date, ByVal ShiftF As Shift_in_Day, Optional ByVal ckshiftold As Boolean = False)
        Dim oResult As Double
        Dim sText As String()
        ' Find on this view returns the row index or -1, and oResult holds that index for the rest
        ' of the found path. Later it is reused as a loop counter and as an index into other
        ' views.
        Dim oView As DataView = New DataView(ds_Table.Tables("TAM_Shift"))
        ' ckSearch allows only one substitution of the day's own shift, both in the parse-error
        ' path and in the next-day first-shift path, so those retries cannot loop.
        Dim ckSearch As Boolean = False
        ' CountSearch counts passes through NewSearch, and only the second-shift retry path checks
        ' it. That path throws once a failing pass has a count above 2.
        Dim CountSearch As Integer = 0
        Dim ids() As Integer
        Dim sTime() As String
        Dim sCompart() As String
        Dim dr1() As String
' Every retry jumps back here with sFind replaced and sometimes TDate moved, and all of the steps
' below run again on the new values.
NewSearch:
        CountSearch += 1

        '...............................เช็ค ค้นหาตัว - ในกะงาน...............................................
        If M_Declared.LoginTime.Type_CaseProgram = 1 And M_Declared.LoginTime.TypeProcess = 12 Then
            ' InStr returns 1 only when the dash is the first character. Replace then drops every
            ' dash in the code, so "-D1" becomes "D1".
            If InStr(sFind, "-") = 1 Then
                sFind = sFind.Replace("-", "")
            End If
        End If

        '...............................เช็ค ตัดวันว่าจะใช่วันสันนิษฐานหรือป่าว...............................................
        If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.CK_TypeLeaveCode = 1 Then
            ' Applies when the day's own shift is the first of the day, this lookup is for the
            ' second shift, and Ck_CodeLeave reports the second code (result above zero). If TDate
            ' is still the processed work day, the second shift is taken to be the day's own shift
            ' on the following date. Example: WorkDay 10th, ShiftDay "D", second code "VL" gives
            ' sFind "D" and TDate the 11th.
            If Process_in_Day.OrderShift_in_day = "1" And OrderinShift = "2" Then
                If Ck_CodeLeave(sFind, True) > 0 Then
                    If Process_in_Day.WorkDay = TDate Then
                        sFind = Process_in_Day.ShiftDay
                        TDate = TDate.AddDays(1)
                    End If
                End If
            End If
        End If


        ' WorkDay is stamped before the lookup, so ShiftF carries the date even when the lookup
        ' fails and a path below returns normally.
        ShiftF.WorkDay = TDate
        oView.Sort = "Shift_Code"
        ' An unknown code gives -1 here, and the branch below then decides whether the code can be
        ' read as literal times.
        oResult = oView.Find(sFind)
        ' And binds tighter than Or, so the test reads as (not found And one of the listed modes
        ' or flags) Or EWH. With EWH set, a dash-containing code is parsed into "!!" even when it
        ' matched a real row.
        If oResult < 0 And
                (M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Or M_Declared.LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or M_Declared.LoginTime.TypeProcess = EmName_VB.P209_FenviVik Or M_Declared.LoginTime.CK_Count_Hour = 1) _
                Or M_Declared.LoginTime.EWH Then
            If InStr(sFind, "-") > 0 Then
                ShiftF.WorkDay = TDate
                oView.Sort = "Shift_Code"
                ' The "!!" row is a template that receives the parsed times, and it is then read
                ' like any other TAM_Shift row further down. sText holds the start and end parts,
                ' and a code with no second part fails on sText(1) and lands in the Catch.
                oResult = oView.Find("!!")
                sText = sFind.Split("-")
                Try
                    ' Three-digit parts get a leading zero so they read as HHMM. Example:
                    ' "800-1700" becomes "0800" and "1700".
                    If sText(0).Length = 3 Then
                        sText(0) = "0" & sText(0)
                    End If

                    If sText(1).Length = 3 Then
                        sText(1) = "0" & sText(1)
                    End If

                    ' A four-digit part is split into hours and minutes. A one- or two-digit part
                    ' is taken as whole hours, so "8" becomes "8:00".
                    If sText(0).Length = 4 Then
                        ShiftF.TimeIn = CDateTime(TDate, Mid(sText(0), 1, 2) + ":" + Mid(sText(0), 3, 2))
                    Else
                        ShiftF.TimeIn = CDateTime(TDate, sText(0) + ":00")
                    End If

                    ' A start equal to or later than the end means the shift crosses midnight, so
                    ' the end goes on the day after TimeIn. Example: "2200-0600" compares 2200 >=
                    ' 600 and gives TimeOut of 06:00 the next day. "0800-0800" gives a 24-hour
                    ' shift.
                    If Val(sText(0)) >= Val(sText(1)) Then
                        If sText(1).Length = 4 Then
                            ShiftF.TimeOut = CDateTime(ShiftF.TimeIn.AddDays(1), Mid(sText(1), 1, 2) + ":" + Mid(sText(1), 3, 2))
                        Else
                            ShiftF.TimeOut = CDateTime(ShiftF.TimeIn.AddDays(1), sText(1) + ":00")
                        End If

                    Else
                        If sText(1).Length = 4 Then
                            ' An end of "2400" is written as 00:00 on the following day rather
                            ' than as hour 24 on the same day.
                            If sText(1) = "2400" Then
                                ShiftF.TimeOut = CDateTime(ShiftF.TimeIn.AddDays(1), "00:00")
                            Else
                                ShiftF.TimeOut = CDateTime(ShiftF.TimeIn, Mid(sText(1), 1, 2) + ":" + Mid(sText(1), 3, 2))
                            End If
                        Else
                            ' Hour-only end parts of "24" are handled the same way, as midnight on
                            ' the next day. Any other end falls on the same day as TimeIn.
                            If sText(1) = "24" Or sText(1) = "240" Then
                                ShiftF.TimeOut = CDateTime(ShiftF.TimeIn.AddDays(1), "00:00")
                            Else
                                ShiftF.TimeOut = CDateTime(ShiftF.TimeIn, sText(1) + ":00")
                            End If
                        End If
                    End If

                Catch ex As Exception
                    ' A code that cannot be turned into times is logged with the person and date.
                    ' What happens next depends on whether TDate is the day being processed.
                    Call Ck_WriteTextFile(TmpPersonName & " รูปแบบกะงานผิดผลาด   [" & sFind & "]  วันที่ " & Format(TDate, "dd/MM/yy") & " จำนวนไม่ครบตามรูปแบบ หรือไม่สามารถแปลงเป็นเวลาการทำงานได้")
                    ' On the processed day, the day is closed as "ERR" with Ck_Day_Dec 0, saved,
                    ' and aborted with "ErrorShift".
                    If Process_in_Day.WorkDay.Date = TDate.Date Then
                        Call Nostart_Out(TDate, "รูปแบบกะงานผิดผลาด  [" & sFind & "]", "Invalid shift [" & sFind & "]")
                        Process_in_Day.ShiftDay = "ERR"
                        Process_in_Day.Ck_Day_Dec = 0
                        Call SaveData_inDataBase()
                        Throw New Exception("ErrorShift")
                    Else

                        ' For a neighbouring day, the day's own shift is tried once in place of
                        ' the bad code. A second failure closes the processed day as "ERR" the
                        ' same way.
                        If ckSearch = False Then
                            sFind = Process_in_Day.ShiftDay
                            ckSearch = True
                            GoTo NewSearch
                        Else
                            Call Nostart_Out(TDate, "รูปแบบกะงานผิดผลาด  [" & sFind & "]", "Invalid shift [" & sFind & "]")
                            Process_in_Day.ShiftDay = "ERR"
                            Process_in_Day.Ck_Day_Dec = 0
                            Call SaveData_inDataBase()
                            Throw New Exception("ErrorShift")
                        End If
                    End If

                End Try

                ' In these modes the check-in window opens 120 minutes before TimeIn and lateness
                ' starts one minute after it. Example: TimeIn 08:00 gives SinceIn 06:00 and
                ' SinceLate 08:01.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Or M_Declared.LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or M_Declared.LoginTime.TypeProcess = EmName_VB.P209_FenviVik Or M_Declared.LoginTime.CK_Count_Hour = 1 Or M_Declared.LoginTime.EWH Then
                    oView(oResult)("SinceIn") = Format(ShiftF.TimeIn.AddMinutes(-120), "HH:mm")
                    oView(oResult)("SinceLate") = Format(ShiftF.TimeIn.AddMinutes(1), "HH:mm")
                Else
                    ' Other modes open the window 60 minutes early and count late from TimeIn
                    ' itself.
                    oView(oResult)("SinceIn") = Format(ShiftF.TimeIn.AddMinutes(-60), "HH:mm")
                    oView(oResult)("SinceLate") = Format(ShiftF.TimeIn, "HH:mm")
                End If
                ' These writes change the shared "!!" row in ds_Table, so until the next parse any
                ' later read of "!!" sees the values from this code.
                oView(oResult)("TimeIN") = Format(ShiftF.TimeIn, "HH:mm")
                oView(oResult)("TimeOut") = Format(ShiftF.TimeOut, "HH:mm")
            End If
        End If

        ' From here on the row at oResult, real or "!!", is copied into ShiftF. The Try blocks
        ' around optional columns supply a default when the column is missing or its value does
        ' not convert.
        If oResult >= 0 Then

            ShiftF.Shift_Code = oView(oResult)("Shift_Code")
            ShiftF.ShiftName = oView(oResult)("Shift_Name") & ""
            ShiftF.Shift_Type = oView(oResult)("Shift_Type")

            ShiftF.SH_1 = Val(oView(oResult)("SH_1") & "")
            ShiftF.SH_2 = Val(oView(oResult)("SH_2") & "")

            Try
                ShiftF.ckShiftFood_Leave = oView(oResult)("ckShiftFood_Leave")
            Catch ex As Exception
                ' ckShiftFood_Leave defaults to True, unlike the other flags, which default to
                ' False.
                ShiftF.ckShiftFood_Leave = True
            End Try

            Try
                ShiftF.ckMoveLate = Val(oView(oResult)("CkMoveLate") & "")
                ShiftF.ckMoveBeforce = Val(oView(oResult)("CkMoveBeforce") & "")
            Catch ex As Exception
                ShiftF.ckMoveLate = 0
                ShiftF.ckMoveBeforce = 0
            End Try

            ' In mode 332 the CkMoveLate text is also kept as-is in Compart1, in addition to its
            ' numeric use above.
            If M_Declared.LoginTime.TypeProcess = 332 Then
                If oView(oResult)("CkMoveLate") & "" <> "" Then
                    ShiftF.Compart1 = oView(oResult)("CkMoveLate") & ""
                End If
            End If

            Try
                ShiftF.ckCalOTAutoShift = oView(oResult)("ckCalOTAutoShift")
            Catch ex As Exception
                ShiftF.ckCalOTAutoShift = False
            End Try

            ' When Shift_Type is True, the row's clock texts become date-times around TDate. When
            ' it is False, the Else branch further down builds a different set of times.
            If ShiftF.Shift_Type = True Then
                ' A SinceIn that is later than TimeIn means the check-in window opens the evening
                ' before. Example: SinceIn 22:00 and TimeIn 06:00 on the 10th give SinceIn 22:00
                ' on the 9th.
                If oView(oResult)("SinceIn") > oView(oResult)("TimeIn") Then
                    ShiftF.SinceIn = CDateTime(TDate.AddDays(-1), oView(oResult)("SinceIn"))
                Else
                    ShiftF.SinceIn = CDateTime(TDate, oView(oResult)("SinceIn"))
                End If
                ShiftF.TimeIn = CDateTime(TDate, oView(oResult)("TimeIn"))

                ' A TAP_ObmevikLate row for this date and shift code replaces the late threshold.
                ' Only the first match is used.
                If M_Declared.LoginTime.Type_ObmevikLate = 1 And M_Declared.LoginTime.TypeProcess <> 23 Then
                    dra = ds_Table.Tables("TAP_ObmevikLate").Select("Date_Obmevik= '" & M_Num.ConvertDateF(TDate) & "'  and  shift ='" & ShiftF.Shift_Code & "'")
                    If dra.Length <= 0 Then
                        ' A late threshold earlier than TimeIn falls after midnight, so it goes on
                        ' the next day. Example: TimeIn 23:00 and SinceLate 00:05 give a threshold
                        ' of 00:05 the next day.
                        If oView(oResult)("SinceLate") < oView(oResult)("TimeIn") Then
                            ShiftF.Sine_Late = CDateTime(TDate.AddDays(1), oView(oResult)("SinceLate"))
                        Else
                            ShiftF.Sine_Late = CDateTime(TDate, oView(oResult)("SinceLate"))
                        End If
                    Else
                        Try
                            ' The override time follows the same next-day rule. If it cannot be
                            ' compared or converted, the Catch falls back to the row's own
                            ' SinceLate.
                            If dra(0)("Time_Obmevik") < oView(oResult)("TimeIn") Then
                                ShiftF.Sine_Late = CDateTime(TDate.AddDays(1), dra(0)("Time_Obmevik"))
                            Else
                                ShiftF.Sine_Late = CDateTime(TDate, dra(0)("Time_Obmevik"))
                            End If
                        Catch ex As Exception
                            If oView(oResult)("SinceLate") < oView(oResult)("TimeIn") Then
                                ShiftF.Sine_Late = CDateTime(TDate.AddDays(1), oView(oResult)("SinceLate"))
                            Else
                                ShiftF.Sine_Late = CDateTime(TDate, oView(oResult)("SinceLate"))
                            End If
                        End Try
                    End If
                Else
                    ' When override lookups are off, or in mode 23, only the row's SinceLate is
                    ' used, with the same next-day rule.
                    If oView(oResult)("SinceLate") < oView(oResult)("TimeIn") Then
                        ShiftF.Sine_Late = CDateTime(TDate.AddDays(1), oView(oResult)("SinceLate"))
                    Else
                        ShiftF.Sine_Late = CDateTime(TDate, oView(oResult)("SinceLate"))
                    End If
                End If

                ShiftF.Ck_BeforceTimebreak = oView(oResult)("Ck_BeforceTimebreak")
                ShiftF.ckb_LateTimeBreak = oView(oResult)("Ck_LateTimeBreak")
                ' A TAP_ObmevikTimeOut row for this date and shift replaces the end time. It rolls
                ' to the next day when it is earlier than TimeIn.
                dra = ds_Table.Tables("TAP_ObmevikTimeOut").Select("Date_Obmevik= '" & M_Num.ConvertDateF(TDate) & "'  and  shift ='" & ShiftF.Shift_Code & "'")
                If dra.Length > 0 Then
                    Try
                        If dra(0)("Time_Obmevik") < oView(oResult)("TimeIn") Then
                            ShiftF.TimeOut = CDateTime(TDate.AddDays(1), dra(0)("Time_Obmevik"))
                        Else
                            ShiftF.TimeOut = CDateTime(TDate, dra(0)("Time_Obmevik"))
                        End If
                    Catch ex As Exception
                        ' If the override value fails to compare or convert, the row's TimeOut is
                        ' used instead, with the same next-day rule.
                        If oView(oResult)("TimeOut") < oView(oResult)("TimeIn") Then
                            ShiftF.TimeOut = CDateTime(TDate.AddDays(1), oView(oResult)("TimeOut"))
                        Else
                            ShiftF.TimeOut = CDateTime(TDate, oView(oResult)("TimeOut"))
                        End If
                    End Try
                Else
                    ' Without an override, a TimeOut earlier than TimeIn marks an overnight shift.
                    ' Example: 22:00 to 06:00 on the 10th ends at 06:00 on the 11th.
                    If oView(oResult)("TimeOut") < oView(oResult)("TimeIn") Then
                        ShiftF.TimeOut = CDateTime(TDate.AddDays(1), oView(oResult)("TimeOut"))
                    Else
                        ShiftF.TimeOut = CDateTime(TDate, oView(oResult)("TimeOut"))
                    End If
                End If
                ' Mode 173 adds a second override that is keyed by the day's shift order and
                ' checked only on the processed work day. It appends the old and new end times to
                ' both notes before replacing TimeOut. A failure inside it leaves the earlier
                ' TimeOut in place.
                If M_Declared.LoginTime.TypeProcess = 173 Then
                    If Process_in_Day.WorkDay = TDate Then
                        dra = ds_ck.Tables("TAP_TimeObmevikTimeout").Select("DateObmevik= '" & M_Num.ConvertDateF(TDate) & "'  and  OrderShift ='" & Process_in_Day.OrderShift_in_day & "'")
                        If dra.Length > 0 Then
                            Try
                                Process_in_Day.M_Note &= "[มีการเปลี่ยนแปลงเวลาเลิกงาน" & oView(oResult)("TimeOut") & "เป็น" & dra(0)("TimeObmevik") & "]"
                                Process_in_Day.M_Note2 &= "[Timeout changed from " & oView(oResult)("TimeOut") & " to " & dra(0)("TimeObmevik") & "]"
                                If dra(0)("TimeObmevik") < oView(oResult)("TimeIn") Then
                                    ShiftF.TimeOut = CDateTime(TDate.AddDays(1), dra(0)("TimeObmevik"))
                                Else
                                    ShiftF.TimeOut = CDateTime(TDate, dra(0)("TimeObmevik"))
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                End If

                ' A shift whose start and end are the same clock time counts as 24 hours, so
                ' TimeOut moves one day forward.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                    If ShiftF.TimeOut = ShiftF.TimeIn Then
                        ShiftF.TimeOut = ShiftF.TimeOut.AddDays(1)
                    End If
                End If

                ShiftF.Time_to_Shift = oView(oResult)("Time_to_Shift")
                ShiftF.Total_Break = oView(oResult)("Total_break")
                Try
                    ' Total_break "H:mm" becomes minutes. Example: "01:30" gives 90. A value
                    ' without a colon throws on sText(1) and gives 0.
                    sText = Split(ShiftF.Total_Break & "", ":", , CompareMethod.Text)
                    ShiftF.Total_BreakMinute = Val(sText(0)) * 60 + Val(sText(1))
                Catch ex As Exception
                    ShiftF.Total_BreakMinute = 0
                End Try


                ' The mode-specific fields are set to empty or zero in the other modes, so nothing
                ' from an earlier fill of ShiftF stays behind.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P109_DORLEBEX Or M_Declared.LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
                    ShiftF.LamptanOT = oView(oResult)("LamtanOT") & ""
                Else
                    ShiftF.LamptanOT = ""
                End If

                If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                    ShiftF.Nchow_Break1 = oView(oResult)("Nchow1") & ""
                    ShiftF.Nchow_Break2 = oView(oResult)("Nchow2") & ""
                Else
                    ShiftF.Nchow_Break1 = ""
                    ShiftF.Nchow_Break2 = ""
                End If

                If M_Declared.LoginTime.TypeProcess = EmName_VB.P113_Food_51 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P233_New_work_Out Or M_Declared.LoginTime.TypeProcess = 319 Then
                    ShiftF.FoodMMthD = Val(oView(oResult)("FoodMMthD") & "")
                    ShiftF.FoodMMthM = Val(oView(oResult)("FoodMMthM") & "")
                Else
                    ShiftF.FoodMMthD = 0
                    ShiftF.FoodMMthM = 0
                End If

                ' L and DB are used from index 1. Mode 138 and the following mode both read the
                ' late-step columns, and only mode 138 reads a third L value.
                If M_Declared.LoginTime.TypeProcess = 138 Then
                    ShiftF.L(1) = Val(oView(oResult)("LateDelinew1") & "")
                    ShiftF.L(2) = Val(oView(oResult)("LateDelinew2") & "")
                    ShiftF.L(3) = Val(oView(oResult)("LateDelinew3") & "")

                    ShiftF.DB(1) = Val(oView(oResult)("LateDelinewBD1") & "")
                    ShiftF.DB(2) = Val(oView(oResult)("LateDelinewBD2") & "")
                End If
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P153_SelriZa Then
                    ShiftF.L(1) = Val(oView(oResult)("LateDelinew1") & "")
                    ShiftF.L(2) = Val(oView(oResult)("LateDelinew2") & "")


                    ShiftF.DB(1) = Val(oView(oResult)("LateDelinewBD1") & "")
                    ShiftF.DB(2) = Val(oView(oResult)("LateDelinewBD2") & "")
                End If

                ' The same late-step columns are loaded when the E_Tiger database case is 16,
                ' whatever the TypeProcess.
                If M_Declared.LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 16 Then
                    ShiftF.L(1) = Val(oView(oResult)("LateDelinew1") & "")
                    ShiftF.L(2) = Val(oView(oResult)("LateDelinew2") & "")


                    ShiftF.DB(1) = Val(oView(oResult)("LateDelinewBD1") & "")
                    ShiftF.DB(2) = Val(oView(oResult)("LateDelinewBD2") & "")
                End If


                If M_Declared.LoginTime.TypeProcess = EmName_VB.P313_ALDELIA Then
                    ShiftF.Nchow_Break1 = oView(oResult)("Nchow1") & ""
                End If
                ' With overtime in/out checking on, the OT break fields are reset first, so a row
                ' without BreakOT leaves them cleared. A positive BreakOT sets Time_BreakOT that
                ' many minutes after TimeOut. Example: TimeOut 17:00 and BreakOT 30 give 17:30.
                If M_Declared.LoginTime.CkTimeinout_OT = 1 Then
                    ShiftF.Time_BreakOT = Nothing
                    ShiftF.CkLateOT = False
                    ShiftF.BreakOT = 0
                    ShiftF.CKnotPayOT = False
                    Try
                        ShiftF.BreakOT = Val(oView(oResult)("BreakOT") & "")
                        ' CkLateOT and CKnotPayOT are read only when there is an OT break, and
                        ' each keeps its reset False if its column fails.
                        If ShiftF.BreakOT > 0 Then
                            ShiftF.Time_BreakOT = ShiftF.TimeOut.AddMinutes(ShiftF.BreakOT)
                            Try
                                ShiftF.CkLateOT = oView(oResult)("CkLateOT")
                            Catch ex As Exception
                            End Try

                            Try
                                ShiftF.CKnotPayOT = oView(oResult)("CKnotPayOT")
                            Catch ex As Exception
                            End Try
                        End If
                    Catch ex As Exception
                    End Try

                End If
                ShiftF.Total(oView(oResult)("Total_TimeinShift") & "")
                ShiftF.CK_LimilOTLow = Val(oView(oResult)("CK_LimilOTLow") & "")


                ' TShiftRam is first read as a number through Val. A few modes then overwrite it
                ' with the raw column text instead.
                ShiftF.TShiftRam = Val(oView(oResult)("TShiftRam") & "")
                If M_Declared.LoginTime.TypeProcess = 251 Then ShiftF.TShiftRam = oView(oResult)("TShiftRam") & ""
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P264_RENRAVEL Then ShiftF.TShiftRam = oView(oResult)("TShiftRam") & ""

                If M_Declared.LoginTime.TypeProcess = 304 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P311_TorneRel Then
                    ShiftF.TShiftRam = oView(oResult)("TShiftRam") & ""
                End If

                ' LateCutShift is protected by a Try, but CountShift is not, so a missing
                ' CountShift column raises an error out of this method.
                ShiftF.CountShift = Val(oView(oResult)("CountShift") & "")
                Try
                    ShiftF.LateCutShift = Val(oView(oResult)("LateCutShift") & "")
                Catch ex As Exception
                    ShiftF.LateCutShift = 0
                End Try

                '...........................................ShiftCase
                Try
                    ShiftF.Day_or_Night = Val(oView(oResult)("ShiftCase") & "")
                Catch ex As Exception
                    ShiftF.Day_or_Night = 0
                End Try
                Try
                    ShiftF.ckShiftkiTo = oView(oResult)("ckShiftkiTo")
                Catch ex As Exception
                    ShiftF.ckShiftkiTo = False
                End Try
                If M_Declared.LoginTime.TypeProcess = 167 Then
                    Try
                        ShiftF.splitShift = oView(oResult)("splitShift")
                    Catch ex As Exception
                        ShiftF.splitShift = False
                    End Try
                End If

                ' These modes split CompatrOTBreakToMoney on commas into six parts. A value with
                ' fewer than six parts fails part-way, and the Catch then overwrites any parts
                ' already assigned: Compart1 becomes "" and the rest become "0".
                If M_Declared.LoginTime.TypeProcess = 26 Or M_Declared.LoginTime.TypeProcess = 219 _
                Or M_Declared.LoginTime.TypeProcess = EmName_VB.P231_ForEdit Or M_Declared.LoginTime.TypeProcess = 322 Then
                    Try
                        sCompart = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                        ShiftF.Compart1 = sCompart(0)
                        ShiftF.Compart2 = sCompart(1)
                        ShiftF.Compart3 = sCompart(2)
                        ShiftF.Compart4 = sCompart(3)
                        ShiftF.Compart5 = sCompart(4)
                        ShiftF.Compart6 = sCompart(5)
                    Catch ex As Exception
                        ShiftF.Compart1 = ""
                        ShiftF.Compart2 = "0"
                        ShiftF.Compart3 = "0"
                        ShiftF.Compart4 = "0"
                        ShiftF.Compart5 = "0"
                        ShiftF.Compart6 = "0"
                    End Try
                End If
                ' Mode 245 expects sixteen comma-separated parts. On failure it restores a fixed
                ' mix of "0" and "" defaults per position.
                If M_Declared.LoginTime.TypeProcess = 245 Then
                    Try
                        dr1 = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                        ShiftF.Compart1 = dr1(0)
                        ShiftF.Compart2 = dr1(1)
                        ShiftF.Compart3 = dr1(2)
                        ShiftF.Compart4 = dr1(3)
                        ShiftF.Compart5 = dr1(4)
                        ShiftF.Compart6 = dr1(5)
                        ShiftF.Compart7 = dr1(6)
                        ShiftF.Compart8 = dr1(7)
                        ShiftF.Compart9 = dr1(8)
                        ShiftF.Compart10 = dr1(9)
                        ShiftF.Compart11 = dr1(10)
                        ShiftF.Compart12 = dr1(11)
                        ShiftF.Compart13 = dr1(12)
                        ShiftF.Compart14 = dr1(13)
                        ShiftF.Compart15 = dr1(14)
                        ShiftF.Compart16 = dr1(15)

                    Catch ex As Exception
                        ShiftF.Compart1 = "0"
                        ShiftF.Compart2 = "0"
                        ShiftF.Compart3 = ""
                        ShiftF.Compart4 = ""
                        ShiftF.Compart5 = ""
                        ShiftF.Compart6 = "0"
                        ShiftF.Compart7 = ""
                        ShiftF.Compart8 = ""
                        ShiftF.Compart9 = ""
                        ShiftF.Compart10 = "0"
                        ShiftF.Compart11 = "0"
                        ShiftF.Compart12 = ""
                        ShiftF.Compart13 = ""
                        ShiftF.Compart14 = ""
                        ShiftF.Compart15 = "0"
                        ShiftF.Compart16 = "0"


                    End Try
                End If
                ' Each mode below reads the same CompatrOTBreakToMoney column with its own layout.
                ' Modes not listed leave the Compart fields as they are.
                Select Case M_Declared.LoginTime.TypeProcess
                    Case 295
                        Try

                            dr1 = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                            ShiftF.Compart1 = dr1(0)
                            ShiftF.Compart2 = dr1(1)
                            ShiftF.Compart3 = dr1(2)
                            ShiftF.Compart4 = dr1(3)
                            ShiftF.Compart5 = dr1(4)
                            ShiftF.Compart6 = dr1(5)
                            ShiftF.Compart7 = dr1(6)
                            ShiftF.Compart8 = dr1(7)
                            ShiftF.Compart9 = dr1(8)
                            ShiftF.Compart10 = dr1(9)
                            ShiftF.Compart11 = dr1(10)
                            ShiftF.Compart12 = dr1(11)
                            ShiftF.Compart13 = dr1(12)
                            ShiftF.Compart14 = dr1(13)
                            ShiftF.Compart15 = dr1(14)
                            ShiftF.Compart16 = dr1(15)
                        Catch ex As Exception
                            ShiftF.Compart1 = "0"
                            ShiftF.Compart2 = "0"
                            ShiftF.Compart3 = "0"
                            ShiftF.Compart4 = "0"
                            ShiftF.Compart5 = "0"
                            ShiftF.Compart6 = "0"
                            ShiftF.Compart7 = "0"
                            ShiftF.Compart8 = "0"
                            ShiftF.Compart9 = "0"
                            ShiftF.Compart10 = "0"
                            ShiftF.Compart11 = "0"
                            ShiftF.Compart12 = "0"
                            ShiftF.Compart13 = "0"
                            ShiftF.Compart14 = "0"
                            ShiftF.Compart15 = "0"
                            ShiftF.Compart16 = "0"

                        End Try
                    Case 138
                        Try
                            Dim s() As String

                            s = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                            ShiftF.Compart1 = s(0) & ""
                            ShiftF.Compart2 = s(1) & ""
                        Catch ex As Exception
                            ShiftF.Compart1 = "0"
                            ShiftF.Compart2 = "0"
                        End Try
                    ' A part that is just ":" is treated as empty, so an unset time field becomes
                    ' "".
                    Case EmName_VB.P321_Nortalor
                        Try
                            Dim s() As String

                            s = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                            If s(0) & "" = ":" Then
                                ShiftF.Compart1 = ""
                            Else
                                ShiftF.Compart1 = s(0) & ""
                            End If
                            If s(1) & "" = ":" Then
                                ShiftF.Compart2 = ""
                            Else
                                ShiftF.Compart2 = s(1) & ""
                            End If
                        Catch ex As Exception
                            ShiftF.Compart1 = ""
                            ShiftF.Compart2 = ""
                        End Try
                    Case 325
                        Try

                            ShiftF.Compart1 = oView(oResult)("CompatrOTBreakToMoney") & ""

                        Catch ex As Exception
                            ShiftF.Compart1 = ""

                        End Try
                    Case EmName_VB.P176_dranobex
                        Try
                            Dim s() As String

                            s = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                            ShiftF.Compart1 = s(0)
                            ShiftF.Compart2 = s(1)
                            ShiftF.Compart3 = s(2)
                            ShiftF.Compart4 = s(3)
                            ShiftF.Compart5 = s(4)
                            ShiftF.Compart6 = s(5)
                        Catch ex As Exception
                            ShiftF.Compart1 = ""
                            ShiftF.Compart2 = ""
                            ShiftF.Compart3 = ""
                            ShiftF.Compart4 = ""
                            ShiftF.Compart5 = ""
                            ShiftF.Compart6 = ""
                        End Try
                    ' In mode 338, parts 0, 2, 3, 5, 8 and 9 are "H:mm" times stored as minutes,
                    ' so "1:30" gives 90. Parts 1 and 4 are copied as text, part 6 goes to
                    ' Compart10 and part 7 to Compart7. Each inner Try blanks only its own field.
                    ' A missing part outside those Try blocks blanks all ten fields.
                    Case 338
                        Try
                            Dim s(), b() As String
                            s = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                            Try
                                b = Split(s(0), ":", , CompareMethod.Text)
                                ShiftF.Compart1 = Val(b(0) & "") * 60 + Val(b(1) & "")
                            Catch ex As Exception
                                ShiftF.Compart1 = ""
                            End Try
                            ShiftF.Compart2 = s(1)
                            ' Compart3 first receives the raw text and is then replaced by its
                            ' minutes, or by "" when the text has no colon.
                            ShiftF.Compart3 = s(2)
                            Try
                                b = Split(s(2), ":", , CompareMethod.Text)
                                ShiftF.Compart3 = Val(b(0) & "") * 60 + Val(b(1) & "")
                            Catch ex As Exception
                                ShiftF.Compart3 = ""
                            End Try
                            Try
                                b = Split(s(3), ":", , CompareMethod.Text)

                                ShiftF.Compart4 = Val(b(0) & "") * 60 + Val(b(1) & "")
                            Catch ex As Exception
                                ShiftF.Compart4 = ""
                            End Try
                            ShiftF.Compart5 = s(4)
                            Try
                                b = Split(s(5), ":", , CompareMethod.Text)
                                ShiftF.Compart6 = Val(b(0) & "") * 60 + Val(b(1) & "")
                            Catch ex As Exception
                                ShiftF.Compart6 = ""
                            End Try
                            ShiftF.Compart10 = s(6)
                            ShiftF.Compart7 = s(7)
                            Try
                                b = Split(s(8), ":", , CompareMethod.Text)
                                ShiftF.Compart8 = Val(b(0) & "") * 60 + Val(b(1) & "")
                            Catch ex As Exception
                                ShiftF.Compart8 = ""
                            End Try
                            Try
                                b = Split(s(9), ":", , CompareMethod.Text)
                                ShiftF.Compart9 = Val(b(0) & "") * 60 + Val(b(1) & "")
                            Catch ex As Exception
                                ShiftF.Compart9 = ""
                            End Try
                        Catch ex As Exception
                            ShiftF.Compart1 = ""
                            ShiftF.Compart2 = ""
                            ShiftF.Compart3 = ""
                            ShiftF.Compart4 = ""
                            ShiftF.Compart5 = ""
                            ShiftF.Compart6 = ""
                            ShiftF.Compart7 = ""
                            ShiftF.Compart8 = ""
                            ShiftF.Compart9 = ""
                            ShiftF.Compart10 = ""
                        End Try
                    Case 64
                        Try

                            ShiftF.Compart1 = oView(oResult)("CompatrOTBreakToMoney") & ""

                        Catch ex As Exception
                            ShiftF.Compart1 = ""

                        End Try
                    Case 276
                        Try
                            Dim s() As String

                            s = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                            ShiftF.Compart1 = s(0)
                            ShiftF.Compart2 = s(1)
                            ShiftF.Compart3 = s(2)
                            ShiftF.Compart4 = s(3)
                        Catch ex As Exception
                            ShiftF.Compart1 = ""
                            ShiftF.Compart2 = ""
                            ShiftF.Compart3 = ""
                            ShiftF.Compart4 = ""
                        End Try
                    Case Else
                End Select
                ' Mode 240 reads only the ckHreal flag here and does not change Companysetup.
                If M_Declared.LoginTime.TypeProcess = 240 Then
                    Try
                        ShiftF.CKHreal = oView(oResult)("ckHreal")
                    Catch ex As Exception
                    End Try
                End If
                ' When the shift is flagged ckHreal, its own Total_TimeinShift in minutes becomes
                ' Companysetup.HP_PersonID, the per-day minute figure later used for deductions
                ' and "days-hh:mm" formatting. Example: "08:00" gives 480. This happens only on
                ' the processed work day, for a first-shift lookup, when the day's order is "1" or
                ' "2".
                If M_Declared.LoginTime.Type_ckHreal = 1 Then
                    Try

                        ShiftF.CKHreal = False

                        If oView(oResult)("ckHreal") = True Then
                            If TDate.Date = Process_in_Day.WorkDay.Date Then
                                If (Process_in_Day.OrderShift_in_day = "1" Or Process_in_Day.OrderShift_in_day = "2") And OrderinShift = "1" Then
                                    ReDim ids(2)
                                    sTime = oView(oResult)("Total_TimeinShift").Split(":")
                                    ids(1) = Val(sTime(0) & "") * 60 + Val(sTime(1))
                                    Companysetup.HP_PersonID = ids(1)
                                    ShiftF.CKHreal = True
                                End If
                            End If
                        Else
                            ' For an unflagged shift under the same conditions, HP_PersonID is
                            ' reset to HP_M when the employee's TypeProcessSalary is "M" and to
                            ' HP_D otherwise. This undoes any value that an earlier flagged shift
                            ' put there.
                            If TDate.Date = Process_in_Day.WorkDay.Date Then
                                If (Process_in_Day.OrderShift_in_day = "1" And OrderinShift = "1") Or (Process_in_Day.OrderShift_in_day = "2" And OrderinShift = "1") Then
                                    If drEmp("TypeProcessSalary") = "M" Then
                                        Companysetup.HP_PersonID = Companysetup.HP_M
                                    Else
                                        Companysetup.HP_PersonID = Companysetup.HP_D
                                    End If

                                End If
                            End If

                        End If

                    Catch ex As Exception

                    End Try
                Else
                    ' In mode 20 the shift's own length goes to Hreal_Evtelor. A blank value or
                    ' ":" falls back to HP_PersonID.
                    If M_Declared.LoginTime.TypeProcess = 20 Then
                        ' Only a first-shift lookup on the processed day, when the day's order is
                        ' "1", sets Hreal_Evtelor.
                        If Process_in_Day.WorkDay.Date = TDate.Date And Process_in_Day.OrderShift_in_day = "1" And OrderinShift = "1" Then

                            ' Example: a Total_TimeinShift of "07:30" sets Hreal_Evtelor to 450.
                            If (oView(oResult)("Total_TimeinShift") & "") <> "" And Not (Trim(oView(oResult)("Total_TimeinShift") & "") = ":") Then
                                ReDim ids(2)
                                sTime = oView(oResult)("Total_TimeinShift").Split(":")
                                ids(1) = Val(sTime(0) & "") * 60 + Val(sTime(1))

                                Companysetup.Hreal_Evtelor = ids(1)

                            Else
                                Companysetup.Hreal_Evtelor = Companysetup.HP_PersonID
                            End If
                        End If
                    End If

                End If
                ShiftF.TimebreakS_tmpString = oView(oResult)("TimeBreak_S") & ""
                ' In mode 256 the first three parts of CompatrOTBreakToMoney are read as numbers
                ' into the OT limits. Any failure in the split or reads sets all three to 0.
                If M_Declared.LoginTime.TypeProcess = 256 Then
                    Try
                        ShiftF.ckCalOTAutoShiftA = oView(oResult)("CK_ViCountShift")
                    Catch ex As Exception
                        ShiftF.ckCalOTAutoShiftA = False
                    End Try

                    Try
                        sCompart = Split(oView(oResult)("CompatrOTBreakToMoney"), ",", , CompareMethod.Text)
                        ShiftF.CK_LimilOTLowA = Val(sCompart(0) & "")
                        ShiftF.LimilOTAuto_A = Val(sCompart(1) & "")
                        ShiftF.LimilOTAuto_B = Val(sCompart(2) & "")
                    Catch ex As Exception
                        ShiftF.CK_LimilOTLowA = 0
                        ShiftF.LimilOTAuto_A = 0
                        ShiftF.LimilOTAuto_B = 0
                    End Try
                End If
                ' A break of "00:00" to "00:00" means no fixed break, so a break of Total_Break
                ' length is centred in the shift. Example: 08:00 to 17:00 is 540 minutes, and with
                ' a 60-minute break (540-60)/2 gives 240, so the break runs 12:00 to 13:00. The
                ' half is stored in an Integer, so an odd remainder is rounded to a whole minute.
                If ((oView(oResult)("TimeBreak_S") = "00:00" And oView(oResult)("TimeBreak_E") = "00:00")) Then
                    ReDim ids(2)
                    sTime = ShiftF.Total_Break.Split(":")
                    ids(1) = Val(sTime(0) & "") * 60 + Val(sTime(1))
                    ids(2) = DateDiff(DateInterval.Minute, ShiftF.TimeIn, ShiftF.TimeOut)
                    ids(2) = (ids(2) - ids(1)) / 2
                    ShiftF.TimebreakS = ShiftF.TimeIn.AddMinutes(ids(2))
                    ShiftF.TimebreakE = ShiftF.TimeIn.AddMinutes(ids(2) + ids(1))
                Else

                    ' A fixed break time earlier than TimeIn belongs to the next day, which
                    ' matches the rule used for TimeOut on overnight shifts.
                    If oView(oResult)("TimeBreak_S") < oView(oResult)("TimeIn") Then
                        ShiftF.TimebreakS = CDateTime(TDate.AddDays(1), oView(oResult)("TimeBreak_S"))
                    Else
                        ShiftF.TimebreakS = CDateTime(TDate, oView(oResult)("TimeBreak_S"))
                    End If

                    If oView(oResult)("TimeBreak_E") < oView(oResult)("TimeIn") Then
                        ShiftF.TimebreakE = CDateTime(TDate.AddDays(1), oView(oResult)("TimeBreak_E"))
                    Else
                        ShiftF.TimebreakE = CDateTime(TDate, oView(oResult)("TimeBreak_E"))
                    End If
                End If
            Else
                ' For Shift_Type False, TimeIn is later built from the SinceLate column, and the
                ' TimeIn column only feeds Time_countHour.
                ShiftF.Start_Break = oView(oResult)("TimeBreak_S") & ""
                ' With Ck_BeforceTimebreak off, SinceIn is always on TDate. With it on, a SinceIn
                ' later than SinceLate moves to the previous day and ckFTimeIN records the flag.
                If oView(oResult)("Ck_BeforceTimebreak") = False Then
                    ShiftF.SinceIn = CDateTime(TDate, oView(oResult)("SinceIn"))
                Else
                    If oView(oResult)("SinceIn") > oView(oResult)("SinceLate") Then
                        ShiftF.SinceIn = CDateTime(TDate.AddDays(-1), oView(oResult)("SinceIn"))
                    Else
                        ShiftF.SinceIn = CDateTime(TDate, oView(oResult)("SinceIn"))
                    End If
                    ShiftF.ckFTimeIN = oView(oResult)("Ck_BeforceTimebreak")
                End If
                ' Modes 144, 262 and 250 clear Start_Break and use TimeBreak_S as the late
                ' threshold, on the date taken from SinceIn. Mode 144 also reloads ckMoveBeforce.
                If M_Declared.LoginTime.TypeProcess = 144 Then
                    ShiftF.Start_Break = ""
                    If oView(oResult)("TimeBreak_S") & "" <> "" Then
                        ShiftF.Sine_Late = CDateTime(ShiftF.SinceIn, oView(oResult)("TimeBreak_S"))
                        ShiftF.ckMoveBeforce = Val(oView(oResult)("CkMoveBeforce") & "")
                    End If
                End If
                If M_Declared.LoginTime.TypeProcess = 262 Then
                    ShiftF.Start_Break = ""
                    If oView(oResult)("TimeBreak_S") & "" <> "" Then
                        ShiftF.Sine_Late = CDateTime(ShiftF.SinceIn, oView(oResult)("TimeBreak_S"))
                    End If
                End If

                '.......................ระบบโรงพยาบาล เวลาเบรคที่ใด ตัดเบรคต่ำสุดเอง ไม่ยึดนาฬิกา
                If M_Declared.LoginTime.TypeProcess = 250 Then
                    ShiftF.Start_Break = ""
                    If oView(oResult)("TimeBreak_S") & "" <> "" Then
                        ShiftF.Sine_Late = CDateTime(ShiftF.SinceIn, oView(oResult)("TimeBreak_S"))
                    End If
                End If

                ' In this mode a non-empty CkMoveLate text, not TimeBreak_S, sets the late
                ' threshold.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                    If oView(oResult)("CkMoveLate") & "" <> "" Then
                        ShiftF.Sine_Late = CDateTime(ShiftF.SinceIn, oView(oResult)("CkMoveLate"))
                    End If
                End If
                Try
                    ShiftF.ckFTimeOut = oView(oResult)("Ck_LateTimeBreak")
                Catch ex As Exception
                    ShiftF.ckFTimeOut = False
                End Try
                Try
                    ShiftF.splitShift = oView(oResult)("splitShift")
                Catch ex As Exception
                    ShiftF.splitShift = False
                End Try
                ShiftF.TimeIn = CDateTime(TDate, oView(oResult)("SinceLate"))

                ShiftF.Total_Break = oView(oResult)("Total_break")
                ShiftF.Time_countHour = oView(oResult)("TimeIn")

                ShiftF.Time_to_Shift = oView(oResult)("Time_to_Shift")

                '...........................ระบบใหม่..........
                If M_Declared.LoginTime.TypeProcess = 251 Then
                    ShiftF.TShiftRam = oView(oResult)("TShiftRam") & ""
                End If
                ' Unlike the Shift_Type True branch, this form checks no date. It reads the TimeIn
                ' column as an "H:mm" length, so "08:00" sets HP_PersonID to 480 for a first-shift
                ' lookup when the day's order is "1".
                If M_Declared.LoginTime.Type_ckHreal = 1 Then
                    Try

                        ShiftF.CKHreal = False

                        If oView(oResult)("ckHreal") = True Then
                            If Process_in_Day.OrderShift_in_day = "1" And OrderinShift = "1" Then
                                ReDim ids(2)
                                sTime = oView(oResult)("TimeIn").Split(":")
                                ids(1) = Val(sTime(0) & "") * 60 + Val(sTime(1))
                                Companysetup.HP_PersonID = ids(1)
                                ShiftF.CKHreal = True
                            End If
                        Else
                            If (Process_in_Day.OrderShift_in_day = "1" And OrderinShift = "1") Or (Process_in_Day.OrderShift_in_day = "2" And OrderinShift = "1") Then
                                If drEmp("TypeProcessSalary") = "M" Then
                                    Companysetup.HP_PersonID = Companysetup.HP_M
                                Else
                                    Companysetup.HP_PersonID = Companysetup.HP_D
                                End If
                            End If
                        End If

                    Catch ex As Exception

                    End Try
                End If

                ' Modes 333 and 352 set both TimeOut and the late threshold when CkMoveBeforce is
                ' filled. TimeOut comes from TimeBreak_S and the threshold from CkMoveBeforce,
                ' both on SinceIn's date.
                If M_Declared.LoginTime.TypeProcess = 333 Then
                    ShiftF.Start_Break = ""
                    If oView(oResult)("CkMoveBeforce") & "" <> "" Then
                        ShiftF.TimeOut = CDateTime(ShiftF.SinceIn, oView(oResult)("TimeBreak_S"))
                        ShiftF.Sine_Late = CDateTime(ShiftF.SinceIn, oView(oResult)("CkMoveBeforce"))
                    End If
                End If
                If M_Declared.LoginTime.TypeProcess = 352 Then
                    ShiftF.Start_Break = ""
                    If oView(oResult)("CkMoveBeforce") & "" <> "" Then
                        ShiftF.TimeOut = CDateTime(ShiftF.SinceIn, oView(oResult)("TimeBreak_S"))
                        ShiftF.Sine_Late = CDateTime(ShiftF.SinceIn, oView(oResult)("CkMoveBeforce"))
                    End If
                End If

            End If
            ' For the second shift, a window start earlier than the first shift's means the second
            ' shift belongs to the next day. Only Shift_in_Day2.SinceIn moves forward and
            ' ckAddDay_of_Shift2 is set. Example: shift 1 SinceIn on the 10th at 20:00 and shift 2
            ' SinceIn on the 10th at 06:00 give shift 2 SinceIn on the 11th at 06:00.
            If OrderinShift = "2" Then
                If M_Declared.LoginTime.TypeProcess = 70 Then
                    ' Mode 70 makes no move when the first shift ends exactly when the second
                    ' begins.
                    If Shift_in_Day1.SinceIn > Shift_in_Day2.SinceIn And Shift_in_Day1.TimeOut <> Shift_in_Day2.TimeIn Then
                        Shift_in_Day2.ckAddDay_of_Shift2 = True
                        Shift_in_Day2.SinceIn = Shift_in_Day2.SinceIn.AddDays(1)
                        TDate = TDate.AddDays(1)
                    End If
                Else
                    If Shift_in_Day1.SinceIn > Shift_in_Day2.SinceIn Then
                        Shift_in_Day2.ckAddDay_of_Shift2 = True
                        Shift_in_Day2.SinceIn = Shift_in_Day2.SinceIn.AddDays(1)
                        TDate = TDate.AddDays(1)
                    End If
                End If

            End If
            ' OT rates and allowance settings are copied only when the lookup is not for the
            ' second shift. A second-shift lookup leaves these ShiftF fields as they were.
            If OrderinShift <> "2" Then
                ShiftF.R_OT1 = oView(oResult)("OT_1")
                ShiftF.R_OT2 = oView(oResult)("OT_2")
                ShiftF.R_OT3 = oView(oResult)("OT_3")
                ShiftF.R_OT4 = oView(oResult)("OT_4")
                ShiftF.R_OT5 = oView(oResult)("OT_5")
                ShiftF.R_OT6 = oView(oResult)("OT_6")
                ShiftF.R_OT7 = oView(oResult)("OT_7")
                ShiftF.R_OT8 = oView(oResult)("OT_8")
                ShiftF.CkLate_N = oView(oResult)("CkLate_N")
                ShiftF.CkBeforce_N = oView(oResult)("CkBeforce_N")
                ShiftF.N_FoodD = oView(oResult)("N_FoodD")
                ShiftF.N_FoodM = oView(oResult)("N_FoodM")
                ShiftF.N_ShiftD = oView(oResult)("N_ShiftD")
                ShiftF.N_ShiftM = oView(oResult)("N_ShiftM")
                ShiftF.ckLate_OT = oView(oResult)("ckLate_OT")
                ShiftF.ckBeforce_OT = oView(oResult)("ckBeforce_OT")
                ShiftF.OT_FoodD = oView(oResult)("OT_FoodD")
                ShiftF.OT_FoodM = oView(oResult)("OT_FoodM")
                ShiftF.OT_ShiftD = oView(oResult)("OT_ShiftD")
                ShiftF.OT_ShiftM = oView(oResult)("OT_ShiftM")
                ShiftF.OverOT_Time = oView(oResult)("OverOT_Time")
                ShiftF.OverTime_FoodD = oView(oResult)("OverTime_FoodD")
                ShiftF.OverTime_FoodM = oView(oResult)("OverTime_FoodM")
                ShiftF.OverTime_ShiftD = oView(oResult)("OverTime_ShiftD")
                ShiftF.OverTime_ShiftM = oView(oResult)("OverTime_ShiftM")
                ShiftF.Special_Minute = oView(oResult)("Special_Minute")
                ShiftF.OverTimeSpecialD = oView(oResult)("OverTimeSpecialD")
                ShiftF.OverTimeSpecialM = oView(oResult)("OverTimeSpecialM")

                ' Seven commas are appended, so the stored text always has at least eight
                ' comma-separated parts even when the column is short or empty.
                If M_Declared.LoginTime.TypeProcess = 36 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P38_TORRONEX Or M_Declared.LoginTime.TypeProcess = 51 Or M_Declared.LoginTime.TypeProcess = 326 Then
                    ShiftF.Crotron_Shift = oView(oResult)("Crotron_Shift") & ",,,,,,,"
                End If

                If M_Declared.LoginTime.TypeProcess = 32 Then
                    Try
                        ShiftF.N60_FoodD = Val(oView(oResult)("N60_FoodD") & "")
                        ShiftF.N60_FoodM = Val(oView(oResult)("N60_FoodM") & "")
                        ShiftF.N60_ShiftD = Val(oView(oResult)("N60_ShiftD") & "")
                        ShiftF.N60_ShiftM = Val(oView(oResult)("N60_ShiftM") & "")
                    Catch ex As Exception
                    End Try
                End If
                ' In this mode the late steps load only when the first step is above zero.
                ' Failures in the Try are ignored, which can leave some entries set and others
                ' not.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P33_Pigeon Then
                    If Val(oView(oResult)("LateDelinew1") & "") > 0 Then
                        Try
                            ShiftF.L(1) = Val(oView(oResult)("LateDelinew1") & "")
                            ShiftF.L(2) = Val(oView(oResult)("LateDelinew2") & "")
                            ShiftF.L(3) = Val(oView(oResult)("LateDelinew3") & "")
                            ShiftF.DB(1) = Val(oView(oResult)("LateDelinewBD1") & "")
                            ShiftF.DB(2) = Val(oView(oResult)("LateDelinewBD2") & "")
                            ShiftF.DB(3) = Val(oView(oResult)("LateDelinewBD3") & "")
                            ShiftF.MB(1) = Val(oView(oResult)("LateDelinewBM1") & "")
                            ShiftF.MB(2) = Val(oView(oResult)("LateDelinewBM2") & "")
                            ShiftF.MB(3) = Val(oView(oResult)("LateDelinewBM3") & "")
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If
            ' With hour counting on, a shift whose start and end are equal becomes a 24-hour
            ' shift.
            If M_Declared.LoginTime.CK_Count_Hour = 1 Then
                If ShiftF.TimeIn = ShiftF.TimeOut Then
                    ShiftF.TimeOut = ShiftF.TimeOut.AddDays(1)
                End If
            End If

            ' In mode 240, a planned full-day "VL" needs a leave record of type 1 for the first
            ' shift covering the work day. The Select Case can only match "VL" here, because the
            ' If above already requires it.
            If M_Declared.LoginTime.TypeProcess = 240 Then
                If Leav_FullDay = "VL" Then
                    Dim strLeav_FullDayLeave As String
                    Select Case Leav_FullDay
                        Case "VL"
                            strLeav_FullDayLeave = "ลาพักร้อน"
                        Case "SL"
                            strLeav_FullDayLeave = "ลาป่วย"
                        Case "PL"
                            strLeav_FullDayLeave = "หยุดประจำปี"
                        Case "S"
                            strLeav_FullDayLeave = "สัมมนา"
                        Case "T"
                            strLeav_FullDayLeave = "อบรม"
                        Case "ML"
                            strLeav_FullDayLeave = "ลาคลอด(รับเงินเดือน)"
                        Case "MLWP"
                            strLeav_FullDayLeave = "ลาคลอด(ไม่รับเงินเดือน)"
                        Case "LWP"
                            strLeav_FullDayLeave = "ลาไม่ได้รับค่าจ้าง"
                    End Select

                    LeaveOrder2 = " and  Leave_type=1  and   Shift_Order =1  "

                    sqlStr = "  PersonID=" & TmpPersonID & LeaveOrder2 & "    and  (Leave_DateS <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "')"
                    draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)

                    ' With no record, the day is recorded as an absence: all 21 leave slots are
                    ' cleared, the code plus "VL" is stored as ShiftDay, the full shift minutes
                    ' are deducted, and then the day is saved and aborted.
                    If draLeave.Length <= 0 Then
                        For oResult = 1 To 21
                            Process_in_Day.LeaveI(oResult) = 0
                            Process_in_Day.LeaveD(oResult) = 0
                        Next
                        Process_in_Day.TypeOT = "N"
                        Process_in_Day.ShiftDay = sFind & Leav_FullDay
                        Process_in_Day.CkTypeLeave_Full = False
                        Dim HpRes As Double = 0
                        ' The deduction is the shift's own Total_TimeShift when ckHreal applied,
                        ' and otherwise the standard HP_PersonID minutes.
                        If ShiftF.CKHreal = True Then
                            HpRes = ShiftF.Total_TimeShift
                        Else
                            HpRes = Companysetup.HP_PersonID
                        End If

                        Process_in_Day.C_Dec = HpRes
                        Process_in_Day.C_inc = 0

                        Process_in_Day.M_Note = "กำหนด" & strLeav_FullDayLeave & " แต่ยังไม่ได้บันทึกใบลา " & TMsg.ขาดงาน
                        Process_in_Day.M_Note2 = "Plan " & strLeav_FullDayLeave & " but not requested leave. " & TMsgE.ขาดงาน

                        Process_in_Day.C_incS = ""
                        ' "\" is integer division. Example: 480 minutes gives 480\60 = 8 and 480
                        ' Mod 60 = 0, so C_DecS is "08:00".
                        Process_in_Day.C_DecS = Format((HpRes \ 60), "00") & ":" & Format((HpRes Mod 60), "00")
                        Call SaveData_inDataBase()
                        Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                    End If
                End If
            End If
        Else
            ' Handling of an unknown code happens only when ckshiftold is False.
            If ckshiftold = False Then
                ' In these modes and flags, and only on the processed work day, the day's note,
                ' ShiftDay, TypeOT and order are saved in sText before Nostart_Out runs. The order
                ' is put back right after the call, and ShiftDay and TypeOT are put back after the
                ' leave handling.
                If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Or M_Declared.LoginTime.TypeProcess = 107 Or M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Or M_Declared.LoginTime.TypeProcess = 191 Or M_Declared.LoginTime.CK_TypeLeaveCode = 1 Then
                    If Process_in_Day.WorkDay.Date = TDate.Date Then
                        ReDim sText(4)
                        sText(3) = Process_in_Day.OrderShift_in_day
                        sText(1) = Process_in_Day.ShiftDay
                        sText(2) = Process_in_Day.TypeOT
                        sText(0) = Process_in_Day.M_Note
                        Call Nostart_Out(TDate, "", "")
                        Process_in_Day.OrderShift_in_day = sText(3)
                        ' The branch is chosen by whether Ck_CodeLeave reports sFind as a leave
                        ' code.
                        If Ck_CodeLeave(sFind, False) > 0 Then
                            ' Mode 240 leave codes follow the same rule as the "VL" check above:
                            ' with no type-1 leave record for the first shift on the work day, the
                            ' day becomes a deducted absence and is saved.
                            If M_Declared.LoginTime.TypeProcess = 240 Then
                                Dim strLeav_FullDayLeave As String
                                Select Case sFind
                                    Case "VL"
                                        strLeav_FullDayLeave = "ลาพักร้อน"
                                    Case "SL"
                                        strLeav_FullDayLeave = "ลาป่วย"
                                    Case "PL"
                                        strLeav_FullDayLeave = "หยุดประจำปี"
                                    Case "S"
                                        strLeav_FullDayLeave = "สัมมนา"
                                    Case "T"
                                        strLeav_FullDayLeave = "อบรม"
                                    Case "ML"
                                        strLeav_FullDayLeave = "ลาคลอด(รับเงินเดือน)"
                                    Case "MLWP"
                                        strLeav_FullDayLeave = "ลาคลอด(ไม่รับเงินเดือน)"
                                    Case "LWP"
                                        strLeav_FullDayLeave = "ลาไม่ได้รับค่าจ้าง"
                                End Select

                                LeaveOrder2 = " and  Leave_type=1  and   Shift_Order =1  "

                                sqlStr = "  PersonID=" & TmpPersonID & LeaveOrder2 & "    and  (Leave_DateS <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "')"
                                draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)

                                If draLeave.Length <= 0 Then
                                    For oResult = 1 To 21
                                        Process_in_Day.LeaveI(oResult) = 0
                                        Process_in_Day.LeaveD(oResult) = 0
                                    Next
                                    Process_in_Day.TypeOT = "N"
                                    Process_in_Day.ShiftDay = sFind
                                    Process_in_Day.CkTypeLeave_Full = False
                                    Process_in_Day.C_Dec = Companysetup.HP_PersonID
                                    Process_in_Day.C_inc = 0

                                    Process_in_Day.M_Note = "กำหนด" & strLeav_FullDayLeave & " แต่ยังไม่ได้บันทึกใบลา " & TMsg.ขาดงาน
                                    Process_in_Day.M_Note2 = "Plan " & strLeav_FullDayLeave & " but not requested leave. " & TMsgE.ขาดงาน

                                    Process_in_Day.C_incS = ""
                                    Process_in_Day.C_DecS = Format((Companysetup.HP_PersonID \ 60), "00") & ":" & Format((Companysetup.HP_PersonID Mod 60), "00")
                                    Call SaveData_inDataBase()
                                    ' In mode 70 the exception is thrown only when no second shift
                                    ' is planned and this is the first order. Otherwise the method
                                    ' returns normally with ckLeaveAnnualNotkey set.
                                    If M_Declared.LoginTime.TypeProcess = 70 Then
                                        If PersonID_Time.Shift_in_Day_2 = "" And Process_in_Day.OrderShift_in_day = "1" Then
                                            Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                                        Else
                                            ckLeaveAnnualNotkey = True
                                            Exit Sub
                                        End If
                                    Else
                                        Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                                    End If

                                Else
                                    ' When a record exists, every leave minute in both arrays is
                                    ' summed and moved into that record's ID_Leave slot, in LeaveI
                                    ' when Type_Money is True and in LeaveD when it is False.
                                    ' Example: LeaveD(1)=480 with ID_Leave 3 and Type_Money True
                                    ' gives LeaveI(3)=480 and all other slots 0.
                                    If draLeave(0)("ID_Leave") > 0 Then
                                        Dim tleav(2) As Double
                                        tleav(1) = Process_in_Day.LeaveD(1) + Process_in_Day.LeaveD(2) + Process_in_Day.LeaveD(3) + Process_in_Day.LeaveD(4) + Process_in_Day.LeaveD(5) + Process_in_Day.LeaveD(6) + Process_in_Day.LeaveD(7) + Process_in_Day.LeaveD(8) + Process_in_Day.LeaveD(9) + Process_in_Day.LeaveD(10) + Process_in_Day.LeaveD(11) + Process_in_Day.LeaveD(12) + Process_in_Day.LeaveD(13) + Process_in_Day.LeaveD(14) + Process_in_Day.LeaveD(15) + Process_in_Day.LeaveD(16) + Process_in_Day.LeaveD(17) + Process_in_Day.LeaveD(18) + Process_in_Day.LeaveD(19) + Process_in_Day.LeaveD(20) + Process_in_Day.LeaveD(21)
                                        tleav(2) = Process_in_Day.LeaveI(1) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveI(3) + Process_in_Day.LeaveI(4) + Process_in_Day.LeaveI(5) + Process_in_Day.LeaveI(6) + Process_in_Day.LeaveI(7) + Process_in_Day.LeaveI(8) + Process_in_Day.LeaveI(9) + Process_in_Day.LeaveI(10) + Process_in_Day.LeaveI(11) + Process_in_Day.LeaveI(12) + Process_in_Day.LeaveI(13) + Process_in_Day.LeaveI(14) + Process_in_Day.LeaveI(15) + Process_in_Day.LeaveI(16) + Process_in_Day.LeaveI(17) + Process_in_Day.LeaveI(18) + Process_in_Day.LeaveI(19) + Process_in_Day.LeaveI(20) + Process_in_Day.LeaveI(21)
                                        For oResult = 1 To 21
                                            Process_in_Day.LeaveI(oResult) = 0
                                            Process_in_Day.LeaveD(oResult) = 0
                                        Next

                                        If draLeave(0)("Type_Money") = True Then
                                            Process_in_Day.LeaveI(draLeave(0)("ID_Leave")) = tleav(1) + tleav(2)
                                        Else
                                            Process_in_Day.LeaveD(draLeave(0)("ID_Leave")) = tleav(1) + tleav(2)
                                        End If
                                    End If
                                End If
                            End If


                            ' Modes 111, 70 and 173 treat a leave code with no matching record as
                            ' an absence of one standard day. The "days-hh:mm" text is measured
                            ' against HP_PersonID, so a C_Dec of 480 with HP_PersonID 480 gives
                            ' "1-00:00".
                            If M_Declared.LoginTime.TypeProcess = 111 Or M_Declared.LoginTime.TypeProcess = 70 _
                                Or M_Declared.LoginTime.TypeProcess = 173 Then
                                LeaveOrder2 = " and  Leave_type=1  and   Shift_Order =1  "

                                sqlStr = "  PersonID=" & TmpPersonID & LeaveOrder2 & "    and  (Leave_DateS <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "')"
                                draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)

                                If draLeave.Length <= 0 Then
                                    Process_in_Day.LeaveI(1) = 0
                                    Process_in_Day.TypeOT = "N"
                                    Process_in_Day.ShiftDay = sFind
                                    Process_in_Day.CkTypeLeave_Full = False
                                    Process_in_Day.C_Dec = Companysetup.HP_PersonID
                                    Process_in_Day.C_inc = 0

                                    Process_in_Day.M_Note = "กำหนดลาพักร้อน แต่ยังไม่ได้บันทึกใบลา " & TMsg.ขาดงาน
                                    Process_in_Day.M_Note2 = "Plan vocation but not requested leave. " & TMsgE.ขาดงาน
                                    ' C_inc was just set to 0, so C_incS always ends up empty on
                                    ' this path.
                                    If Process_in_Day.C_inc > 0 Then
                                        Process_in_Day.C_incS = (Process_in_Day.C_inc \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else
                                        Process_in_Day.C_incS = ""
                                    End If

                                    If Process_in_Day.C_Dec > 0 Then
                                        Process_in_Day.C_DecS = (Process_in_Day.C_Dec \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else
                                        Process_in_Day.C_DecS = ""
                                    End If


                                    Call SaveData_inDataBase()
                                    If M_Declared.LoginTime.TypeProcess = 70 Then
                                        If PersonID_Time.Shift_in_Day_2 = "" And Process_in_Day.OrderShift_in_day = "1" Then
                                            Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                                        Else
                                            ckLeaveAnnualNotkey = True
                                            Exit Sub
                                        End If
                                    Else
                                        Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                                    End If

                                End If
                            End If
                            ' Mode 257 only moves existing leave minutes into the record's slot.
                            ' With no record it changes nothing and carries on.
                            If M_Declared.LoginTime.TypeProcess = 257 Then
                                LeaveOrder2 = " and  Leave_type=1  and   Shift_Order =1  "

                                sqlStr = "  PersonID=" & TmpPersonID & LeaveOrder2 & "    and  (Leave_DateS <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "')"
                                draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)

                                If draLeave.Length <= 0 Then
                                Else
                                    If draLeave(0)("ID_Leave") > 0 Then
                                        Dim tleav(2) As Double
                                        tleav(1) = Process_in_Day.LeaveD(1) + Process_in_Day.LeaveD(2) + Process_in_Day.LeaveD(3) + Process_in_Day.LeaveD(4) + Process_in_Day.LeaveD(5) + Process_in_Day.LeaveD(6) + Process_in_Day.LeaveD(7) + Process_in_Day.LeaveD(8) + Process_in_Day.LeaveD(9) + Process_in_Day.LeaveD(10) + Process_in_Day.LeaveD(11) + Process_in_Day.LeaveD(12) + Process_in_Day.LeaveD(13) + Process_in_Day.LeaveD(14) + Process_in_Day.LeaveD(15) + Process_in_Day.LeaveD(16) + Process_in_Day.LeaveD(17) + Process_in_Day.LeaveD(18) + Process_in_Day.LeaveD(19) + Process_in_Day.LeaveD(20) + Process_in_Day.LeaveD(21)
                                        tleav(2) = Process_in_Day.LeaveI(1) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveI(3) + Process_in_Day.LeaveI(4) + Process_in_Day.LeaveI(5) + Process_in_Day.LeaveI(6) + Process_in_Day.LeaveI(7) + Process_in_Day.LeaveI(8) + Process_in_Day.LeaveI(9) + Process_in_Day.LeaveI(10) + Process_in_Day.LeaveI(11) + Process_in_Day.LeaveI(12) + Process_in_Day.LeaveI(13) + Process_in_Day.LeaveI(14) + Process_in_Day.LeaveI(15) + Process_in_Day.LeaveI(16) + Process_in_Day.LeaveI(17) + Process_in_Day.LeaveI(18) + Process_in_Day.LeaveI(19) + Process_in_Day.LeaveI(20) + Process_in_Day.LeaveI(21)
                                        For oResult = 1 To 21
                                            Process_in_Day.LeaveI(oResult) = 0
                                            Process_in_Day.LeaveD(oResult) = 0
                                        Next

                                        If draLeave(0)("Type_Money") = True Then
                                            Process_in_Day.LeaveI(draLeave(0)("ID_Leave")) = tleav(1) + tleav(2)
                                        Else
                                            Process_in_Day.LeaveD(draLeave(0)("ID_Leave")) = tleav(1) + tleav(2)
                                        End If
                                    End If

                                End If
                            End If

                            ' Restores the ShiftDay and TypeOT saved before Nostart_Out, then runs
                            ' Cal_BeforceSave. Control then reaches the final save below, which
                            ' normally throws.
                            Process_in_Day.ShiftDay = sText(1)
                            Process_in_Day.TypeOT = sText(2)

                            Call Cal_BeforceSave()
                        Else
                            ' Mode 107 treats these six codes as planned leave or holiday, and
                            ' every path inside the block saves the day and then throws. "CH"
                            ' needs no record and is stored as a holiday with no deduction.
                            If M_Declared.LoginTime.TypeProcess = 107 And (sFind.ToUpper = "AL" Or sFind.ToUpper = "PH" Or sFind.ToUpper = "CH" Or sFind.ToUpper = "ML" Or sFind.ToUpper = "UL" Or sFind.ToUpper = "BL") Then

                                Process_in_Day.Ck_Day_Dec = 0
                                If sFind.ToUpper = "CH" Then
                                    Process_in_Day.TypeOT = "H"
                                    Process_in_Day.ShiftDay = sFind
                                    Process_in_Day.C_Dec = 0
                                    Process_in_Day.C_inc = 0
                                    Process_in_Day.C_incS = ""
                                    Process_in_Day.C_DecS = ""
                                    Process_in_Day.M_Note = sText(0)
                                    Process_in_Day.M_Note2 = sText(0)
                                    Call SaveData_inDataBase()
                                    Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                                End If
                                ' The remaining codes each select one ID_Leave in the record
                                ' search: AL 1, BL 3, PH 4, ML 5 and UL 6.
                                If sFind.ToUpper = "AL" Then
                                    LeaveOrder2 = " and  ID_Leave=1 and  Leave_type=1  and   Shift_Order =1  "
                                End If
                                If sFind.ToUpper = "PH" Then
                                    LeaveOrder2 = " and  ID_Leave=4 and  Leave_type=1  and   Shift_Order =1  "
                                End If
                                If sFind.ToUpper = "ML" Then
                                    LeaveOrder2 = " and  ID_Leave=5 and  Leave_type=1  and   Shift_Order =1  "
                                End If
                                If sFind.ToUpper = "UL" Then
                                    LeaveOrder2 = " and  ID_Leave=6 and  Leave_type=1  and   Shift_Order =1  "
                                End If
                                If sFind.ToUpper = "BL" Then
                                    LeaveOrder2 = " and  ID_Leave=3 and  Leave_type=1  and   Shift_Order =1  "
                                End If

                                sqlStr = "  PersonID=" & TmpPersonID & LeaveOrder2 & "    and  (Leave_DateS <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "') AND (Leave_DateE >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay.Date) & "')"
                                draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)

                                ' With no matching record the code counts as an absence of one
                                ' standard day, and the note names the code with a no-record
                                ' remark.
                                If draLeave.Length <= 0 Then

                                    Process_in_Day.LeaveI(1) = 0
                                    Process_in_Day.TypeOT = "N"
                                    Process_in_Day.ShiftDay = sFind
                                    Process_in_Day.CkTypeLeave_Full = False
                                    Process_in_Day.C_Dec = Companysetup.HP_PersonID
                                    Process_in_Day.C_inc = 0
                                    If sFind.ToUpper = "AL" Then
                                        Process_in_Day.M_Note = "AL(No leave Record) " & TMsg.ขาดงาน
                                        Process_in_Day.M_Note2 = "AL(No leave Record) " & TMsgE.ขาดงาน
                                    End If
                                    If sFind.ToUpper = "PH" Then
                                        Process_in_Day.M_Note = "PH(No leave Record) " & TMsg.ขาดงาน
                                        Process_in_Day.M_Note2 = "PH(No leave Record) " & TMsgE.ขาดงาน
                                    End If
                                    If sFind.ToUpper = "ML" Then
                                        Process_in_Day.M_Note = "ML(No leave Record) " & TMsg.ขาดงาน
                                        Process_in_Day.M_Note2 = "ML(No leave Record) " & TMsgE.ขาดงาน
                                    End If

                                    If sFind.ToUpper = "UL" Then
                                        Process_in_Day.M_Note = "UL(No leave Record) " & TMsg.ขาดงาน
                                        Process_in_Day.M_Note2 = "UL(No leave Record) " & TMsgE.ขาดงาน
                                    End If
                                    If sFind.ToUpper = "BL" Then
                                        Process_in_Day.M_Note = "BL(No leave Record) " & TMsg.ขาดงาน
                                        Process_in_Day.M_Note2 = "BL(No leave Record) " & TMsgE.ขาดงาน
                                    End If
                                    If Process_in_Day.C_inc > 0 Then
                                        Process_in_Day.C_incS = (Process_in_Day.C_inc \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.C_inc Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else
                                        Process_in_Day.C_incS = ""
                                    End If

                                    If Process_in_Day.C_Dec > 0 Then
                                        Process_in_Day.C_DecS = (Process_in_Day.C_Dec \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.C_Dec Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else
                                        Process_in_Day.C_DecS = ""
                                    End If


                                    Call SaveData_inDataBase()
                                    Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                                End If
                                ' With a record the day is a full leave day of type "H" ("BL"
                                ' switches it back to "N"). A whole HP_PersonID day is credited to
                                ' the code's slot in LeaveI or LeaveD, according to Type_Money.
                                Process_in_Day.TypeOT = "H"
                                Process_in_Day.ShiftDay = sFind
                                Process_in_Day.CkTypeLeave_Full = True

                                Process_in_Day.C_Dec = 0
                                Process_in_Day.C_inc = 0
                                Process_in_Day.C_incS = ""
                                Process_in_Day.C_DecS = ""
                                If sFind.ToUpper = "AL" Then
                                    Process_in_Day.M_Note = "Annual Leave"
                                    Process_in_Day.M_Note2 = "Annual Leave"
                                    If draLeave(0)("Type_Money") Then
                                        Process_in_Day.LeaveI(1) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveI = Process_in_Day.LeaveI(1)
                                        ' TLeaveS is written as "days-hh:mm" against HP_PersonID.
                                        ' Example: 480 with HP_PersonID 480 gives "1-00:00".
                                        Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else
                                        Process_in_Day.LeaveD(1) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveD = Process_in_Day.LeaveD(1)
                                        Process_in_Day.TLeaveS(1) = (Process_in_Day.TLeaveD \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    End If
                                End If
                                If sFind.ToUpper = "PH" Then
                                    Process_in_Day.M_Note = "Public Holiday"
                                    Process_in_Day.M_Note2 = "Public Holiday"
                                    If draLeave(0)("Type_Money") Then
                                        Process_in_Day.LeaveI(4) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveI = Process_in_Day.LeaveI(4)
                                        Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else

                                        Process_in_Day.LeaveD(4) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveD = Process_in_Day.LeaveD(4)
                                        Process_in_Day.TLeaveS(1) = (Process_in_Day.TLeaveD \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    End If
                                End If
                                If sFind.ToUpper = "ML" Then
                                    Process_in_Day.M_Note = "MATERNITY LEAVE"
                                    Process_in_Day.M_Note2 = "MATERNITY LEAVE"
                                    If draLeave(0)("Type_Money") Then
                                        Process_in_Day.LeaveI(5) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveI = Process_in_Day.LeaveI(5)
                                        Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else
                                        Process_in_Day.LeaveD(5) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveD = Process_in_Day.LeaveD(5)
                                        Process_in_Day.TLeaveS(1) = (Process_in_Day.TLeaveD \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    End If
                                End If
                                If sFind.ToUpper = "UL" Then
                                    Process_in_Day.M_Note = "UNPAID LEAVE"
                                    Process_in_Day.M_Note2 = "UNPAID LEAVE"
                                    If draLeave(0)("Type_Money") Then
                                        Process_in_Day.LeaveI(6) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveI = Process_in_Day.LeaveI(6)
                                        Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else
                                        Process_in_Day.LeaveD(6) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveD = Process_in_Day.LeaveD(6)
                                        Process_in_Day.TLeaveS(1) = (Process_in_Day.TLeaveD \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    End If
                                End If
                                If sFind.ToUpper = "BL" Then
                                    Process_in_Day.TypeOT = "N"
                                    Process_in_Day.M_Note = "Bussiness LEAVE"
                                    Process_in_Day.M_Note2 = "Bussiness LEAVE"
                                    If draLeave(0)("Type_Money") Then
                                        Process_in_Day.LeaveI(3) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveI = Process_in_Day.LeaveI(3)
                                        Process_in_Day.TLeaveS(2) = (Process_in_Day.TLeaveI \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveI Mod Companysetup.HP_PersonID) Mod 60), "00")
                                    Else

                                        Process_in_Day.LeaveD(3) = Companysetup.HP_PersonID
                                        Process_in_Day.TLeaveD = Process_in_Day.LeaveD(3)
                                        Process_in_Day.TLeaveS(1) = (Process_in_Day.TLeaveD \ Companysetup.HP_PersonID) & "-" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) \ 60), "00") & ":" & Format(((Process_in_Day.TLeaveD Mod Companysetup.HP_PersonID) Mod 60), "00")

                                    End If
                                End If
                                Call SaveData_inDataBase()
                                Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)

                            ElseIf M_Declared.LoginTime.TypeProcess = 223 And Val(drEmp("ID_PlateHoliday") & "") = 0 Then
                                If ds_Table.Tables("N1_14").Rows.Count > 0 Then
                                    oView = New DataView(ds_Table.Tables("N1_14"))
                                    oView.RowFilter = "typeHoliday  ='" & sFind & "'"
                                    If oView.Count > 0 Then
                                        Process_in_Day.TypeOT = "น"
                                        Process_in_Day.ShiftDay = sFind
                                        Process_in_Day.M_Note = "ใช้สิทธิ์ " & oView(0)("Holiday_Note") & " " & Format(oView(0)("Holiday_Date"), "dd/MMM/yyyy") & ""
                                        Process_in_Day.M_Note2 = "Use " & oView(0)("Holiday_Note") & " " & CDate(oView(0)("Holiday_Date")).ToString("dd/MMM/yyyy", CIEn) & ""
                                        Process_in_Day.C_Dec = 0
                                        Process_in_Day.C_inc = 0
                                        Process_in_Day.C_incS = ""
                                        Process_in_Day.C_DecS = ""
                                        Call SaveData_inDataBase()
                                        Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                                    End If
                                End If
                            End If

                            ' In mode 240, a code found in TAM_Shift_CK_ViCountShift marks the day
                            ' "VI". The row's Total_TimeinShift is credited in minutes to C_inc
                            ' (for example "08:00" gives 480), its CountShift goes to Special1,
                            ' and the day is saved and aborted.
                            If M_Declared.LoginTime.TypeProcess = 240 Then

                                Dim tmpl As DataView = New DataView(ds_Table.Tables("TAM_Shift_CK_ViCountShift"))
                                tmpl.Sort = "Shift_Code"
                                oResult = tmpl.Find(sFind)

                                If oResult >= 0 Then
                                    Process_in_Day.TypeOT = "VI"
                                    Process_in_Day.ShiftDay = sFind
                                    Process_in_Day.CkTypeLeave_Full = False

                                    Process_in_Day.C_Dec = 0
                                    ReDim ids(2)
                                    Try
                                        sTime = tmpl(oResult)("Total_TimeinShift").Split(":")
                                        ids(1) = Val(sTime(0) & "") * 60 + Val(sTime(1))
                                    Catch ex As Exception
                                        ids(1) = 0
                                    End Try
                                    Process_in_Day.C_inc = ids(1)
                                    If Process_in_Day.C_inc > 0 Then
                                        Process_in_Day.C_incS = tmpl(oResult)("Total_TimeinShift") & ""
                                    Else
                                        Process_in_Day.C_incS = ""
                                    End If
                                    Process_in_Day.Special1 = Val(tmpl(oResult)("CountShift") & "")

                                    Call SaveData_inDataBase()
                                    Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                                End If
                            End If

                            ' Any other unknown code gets a "no such shift" note and a log line.
                            ' It then falls through to the final save, which throws.
                            Process_in_Day.M_Note = TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน & "  " & sFind
                            Process_in_Day.M_Note2 = TMsgE.ไม่มีกะงานนี้ในการตั้งค่ากะงาน & "  " & sFind
                            Call Ck_WriteTextFile(TmpPersonName & "   " & TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน & "  " & sFind & "  " & Format(TDate, "dd/MM/yy"))
                        End If
                    Else
                        ' For a date other than the processed day, a second-shift lookup retries
                        ' with the day's own shift. Tracing CountSearch: failing passes 1 and 2
                        ' both jump back, and a failing pass 3 has a count of 3, above 2, so it
                        ' throws.
                        If OrderinShift = "2" Then
                            sFind = Process_in_Day.ShiftDay
                            If CountSearch > 2 Then
                                Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                            End If
                            GoTo NewSearch
                        Else
                            ' For a first-shift lookup on the next day, a leave code there is
                            ' replaced by the day's own shift and searched again, once.
                            If M_Declared.LoginTime.Type_CaseProgram = 1 Or M_Declared.LoginTime.CK_TypeLeaveCode = 1 Then
                                ' A first-shift lookup on the day after the work day swaps a leave
                                ' code for the day's own shift, once. Any other code on that date
                                ' falls through to the final save and throw.
                                If Process_in_Day.WorkDay.AddDays(1).Date = TDate.Date Then
                                    If Ck_CodeLeave(sFind, True) > 0 And ckSearch = False Then
                                        sFind = Process_in_Day.ShiftDay
                                        ckSearch = True
                                        GoTo NewSearch
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' In other modes the missing code is logged. Nostart_Out is applied to the
                    ' processed work day when a second-shift lookup targets another date, and to
                    ' TDate otherwise.
                    Call Ck_WriteTextFile(TmpPersonName & "   " & TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน & "  " & sFind & "  " & Format(TDate, "dd/MM/yy"))
                    If OrderinShift = "2" Then
                        If Process_in_Day.WorkDay.Date <> TDate Then
                            Call Nostart_Out(Process_in_Day.WorkDay.Date, TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน, TMsgE.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                        Else
                            Call Nostart_Out(TDate, TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน, TMsgE.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                        End If
                    Else
                        Call Nostart_Out(TDate, TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน, TMsgE.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                    End If
                End If

#Region "ต้องเข้าเงื่อนไขนี้เพราะปัญหาวันที่ออกรถ จะเซ็ทให้คำนวณตามให้ หลังจาก 1 day"
                ' In mode 240, a first-order lookup for a date other than the work day skips
                ' straight to NotCal. Nothing is saved and nothing is thrown, and ShiftF keeps
                ' only its WorkDay.
                If M_Declared.LoginTime.TypeProcess = 240 Then
                    If Process_in_Day.WorkDay.Date <> TDate.Date And Process_in_Day.OrderShift_in_day = "1" Then
                        GoTo NotCal
                    End If
                    Dim tmpl As DataView = New DataView(ds_Table.Tables("TAM_Shift_CK_ViCountShift"))
                    tmpl.Sort = "Shift_Code"
                    oResult = tmpl.Find(sFind)

                    If oResult >= 0 Then
                        Process_in_Day.TypeOT = "VI"
                        Process_in_Day.ShiftDay = sFind
                        Process_in_Day.CkTypeLeave_Full = False

                        Process_in_Day.C_Dec = 0
                        ReDim ids(2)
                        Try
                            sTime = tmpl(oResult)("Total_TimeinShift").Split(":")
                            ids(1) = Val(sTime(0) & "") * 60 + Val(sTime(1))
                        Catch ex As Exception
                            ids(1) = 0
                        End Try
                        Process_in_Day.C_inc = ids(1)
                        If Process_in_Day.C_inc > 0 Then
                            Process_in_Day.C_incS = tmpl(oResult)("Total_TimeinShift") & ""
                        Else
                            Process_in_Day.C_incS = ""
                        End If
                        Process_in_Day.Special1 = Val(tmpl(oResult)("CountShift") & "")

                        Call SaveData_inDataBase()
                        Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                    End If
                End If
#End Region

                ' The usual end of a failed lookup is to clear the day deduction flag, save the
                ' day, and throw. This path returns normally only with program case 1, order "1",
                ' a full-day leave and a planned second shift, and control then reaches NotCal.
                Process_in_Day.Ck_Day_Dec = 0
                Call SaveData_inDataBase()
                If M_Declared.LoginTime.Type_CaseProgram = 1 And Process_in_Day.OrderShift_in_day = "1" And Process_in_Day.CkTypeLeave_Full = True And Trim(PersonID_Time.Shift_in_Day_2 & "") <> "" Then
                Else
                    Throw New Exception(TMsg.ไม่มีกะงานนี้ในการตั้งค่ากะงาน)
                End If
            End If
        End If

NotCal:
#Region "เอาข้อมูลที่ไม่มีกะ มาเปลี่ยนเวลาเพื่อคำนวณ ซึ่งทางโรงพยาบาลต้องเอาไป เข้างาน ออกงาน ก่อน และ หลัง งานจริง"
        ' Runs after any lookup that did not throw. It applies only with program case 1, to a
        ' second-shift lookup when no second shift is planned, the day has a ShiftDay, TypeOT is
        ' "N" and the order is "1".
        If M_Declared.LoginTime.Type_CaseProgram = 1 And OrderinShift = "2" And Trim(PersonID_Time.Shift_in_Day_2 & "") = "" And Process_in_Day.ShiftDay <> "" Then
            If Process_in_Day.TypeOT = "N" Then
                If Process_in_Day.OrderShift_in_day = "1" Then
                    Try
                        ' Selects the day's "E" overtime records for the work day, narrowed by
                        ' CkOTNormal_Hospital. Any error in the whole block is swallowed, which
                        ' leaves the shifts as they are.
                        draOTNormal = ds_Table.Tables("TAP_OTNormal").Select("TypeOT='E' and (OT_Date  >= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay) & "' AND OT_Date  <= '" & M_Num.ConvertDateF(Process_in_Day.WorkDay) & "') " & CkOTNormal_Hospital)
                        If draOTNormal.Length > 0 Then
                            If PersonID_Time.Shift_Next_Day & "" = "" Then
                                ' With recorded overtime, no next-day shift and the same code on
                                ' both shifts, the second window opens at its TimeIn once the
                                ' first shift's end plus OT_ToTalTime reaches it. Example: a
                                ' TimeOut of 16:00 plus "08:00" ends at 00:00, which is past a
                                ' 23:00 SinceIn, so SinceIn becomes TimeIn.
                                If Shift_in_Day1.Shift_Code = Shift_in_Day2.Shift_Code Then
                                    Try
                                        dr = draOTNormal(0)
                                        sTime = Split(draOTNormal(0)("OT_ToTalTime"), ":", , CompareMethod.Text)
                                        If Shift_in_Day1.TimeOut.AddMinutes((sTime(0) * 60) + sTime(1)) >= Shift_in_Day2.SinceIn Then
                                            Shift_in_Day2.SinceIn = Shift_in_Day2.TimeIn
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If
                            Else
                            End If
                        Else
                            If PersonID_Time.Shift_in_Day_2_OTPaln <> "" Then


                                Dim otN As String = ""
                                ' Planned overtime such as "O+4" becomes 4 hours, because Val
                                ' reads the number left after "O+" is removed. A plan that yields
                                ' 0 changes nothing.
                                otN = Val(PersonID_Time.Shift_in_Day_2_OTPaln.ToUpper.Replace("O+", "") & "")
                                If otN > 0 Then
                                    If Shift_in_Day1.TimeOut.AddMinutes(otN * 60) >= Shift_in_Day2.SinceIn Then
                                        ' When the first shift's end plus the planned hours falls
                                        ' between the second shift's SinceIn and TimeIn, the first
                                        ' clock record in that gap, plus one minute, becomes the
                                        ' new SinceIn. With no record in the gap, SinceIn becomes
                                        ' TimeIn. Example: 16:00 plus 4 hours with a punch at
                                        ' 20:10 gives 20:11.
                                        If Shift_in_Day1.TimeOut.AddMinutes(otN * 60) >= Shift_in_Day2.SinceIn And Shift_in_Day1.TimeOut.AddMinutes(otN * 60) <= Shift_in_Day2.TimeIn Then
                                            draTime = ds_ck.Tables("TAP_TimeInOut").Select("")

                                            If draTime.Length <= 0 Then
                                                ' CopyToDataTable throws on an empty row set, so an
                                                ' empty clone of the table, with the same columns,
                                                ' stands in when there are no clock records.
                                                oView = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone)
                                            Else
                                                oView = New DataView(draTime.AsEnumerable().CopyToDataTable())
                                            End If
                                            oView.Sort = "DateInOuT ASC"
                                            oView.RowFilter = " ID_SInOut >0 and  DateInOuT>= " & M_Num.ConvertDateTimeRowFilter(Shift_in_Day1.TimeOut.AddMinutes(otN * 60)) & "   and  DateInOuT< " & M_Num.ConvertDateTimeRowFilter(Shift_in_Day2.TimeIn) & " "
                                            If oView.Count > 0 Then
                                                Shift_in_Day2.SinceIn = oView(0)("DateInOut")
                                                Shift_in_Day2.SinceIn = Shift_in_Day2.SinceIn.AddMinutes(1)
                                            Else
                                                Shift_in_Day2.SinceIn = Shift_in_Day2.TimeIn
                                            End If
                                        Else
                                            ' If the planned overtime runs past the second shift's
                                            ' TimeIn, the window simply opens at TimeIn.
                                            Shift_in_Day2.SinceIn = Shift_in_Day2.TimeIn
                                        End If
                                    End If
                                End If

                            End If
                        End If

                    Catch ex As Exception

                    End Try
                End If
            End If

        End If

#End Region
    End Sub
End Class
