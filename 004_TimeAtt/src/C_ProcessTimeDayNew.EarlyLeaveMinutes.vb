' Computes, for one person's work day held in Process_in_Day, three sets of minutes against the
' shift in Shift_in_Day1: leaving early (Beforce_Total), starting the midday break early
' (BeforceBreak_Total) and coming back from it late (LateBreak_Total). Each routine resets its own
' total first, so it stays zero when a guard fails. Each reads punches from Process_in_Day and
' treats a time equal to CDate("00:00") as no punch, which sets a CkNO_... flag instead of a
' total. LoginTime.TypeProcess selects per-setup variants of each rule. CalBeforce_Case2 with
' TypeProcess 352 or 250 reads Process_in_Day.Late_Total, so late minutes must already be computed
' before it runs; it also adds leave minutes from ds_ck's LeaveOtherTime table into LeaveI or
' LeaveD.
Option Compare Text

Imports TimeAtt.clsDataAccess
Imports System.Data.OleDb
Imports TimeAtt.FuncLib
Imports System.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class C_ProcessTimeDayNew
    ''' <summary>
    ''' Early-leave minutes for a shift that requires a fixed hour count. The time from the counted
    ''' start to Time_Out, less the break, is compared with Time_countHour, and any shortfall
    ''' becomes Beforce_Total. TT is the day whose type-2 leave rows are added afterwards.
    ''' </summary>
    Sub CalBeforce_Case2(ByVal TT As Date)
        Dim TimeA(2) As Date, TimeH(3) As Integer
        Dim aryH() As String
        Dim kq As Integer

        ' Reset first so that a missing out punch, CkBeforce off or CkTimeOut off all leave a
        ' total of zero.
        Process_in_Day.Beforce_Total = 0

        ' Captured before any total changes. TypeProcess 250 later clears early leave when the out
        ' punch is at or after 18:00 on WorkDay, which includes any punch on a later date.
        Dim Out250After18 As Boolean = LoginTime.TypeProcess = 250 AndAlso Process_in_Day.Time_Out >= New Date(Process_in_Day.WorkDay.Year, Process_in_Day.WorkDay.Month, Process_in_Day.WorkDay.Day, 18, 0, 0)
        If LoginTime.TypeProcess = 262 Then 'Them 3h OT
            If Process_in_Day.CkTimeOut = True Then
                If Process_in_Day.Time_Out <> CDate("00:00") Then
                    If Process_in_Day.CkBeforce = True Then
                        If Shift_in_Day1.ckFTimeOut = True Then
                            ' Counting starts at the later of the shift start and the in punch. An
                            ' in punch at least one minute past Sine_Late moves the start back to
                            ' Sine_Late.
                            If Shift_in_Day1.TimeIn >= Process_in_Day.Time_in Then
                                TimeA(1) = Shift_in_Day1.TimeIn
                            Else
                                TimeA(1) = Process_in_Day.Time_in
                            End If
                            If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late.AddMinutes(1) Then
                                TimeA(1) = Shift_in_Day1.Sine_Late
                            End If
                        End If
                        ' Minutes actually present, from the counted start to the out punch.
                        TimeH(1) = DateDiff(DateInterval.Minute, TimeA(1), Process_in_Day.Time_Out)
                        ' Time_countHour and Total_Break are "H:mm" strings turned into minutes. A
                        ' value without a colon makes Aryh(1) out of range.
                        Aryh = Split(Shift_in_Day1.Time_countHour, ":")
                        TimeH(2) = Val(Aryh(0)) * 60 + Val(Aryh(1))
                        Aryh = Split(Shift_in_Day1.Total_Break, ":")
                        TimeH(3) = Val(Aryh(0)) * 60 + Val(Aryh(1))
                        ' Worked time above half the required minutes has the break removed, but
                        ' is never cut below that half. With 480 required and 60 break, 480 worked
                        ' becomes 420 and 270 worked becomes 240, while 200 worked is kept. Half
                        ' of an odd count is rounded when assigned to Integer.
                        If TimeH(1) > TimeH(2) / 2 Then
                            If TimeH(1) > TimeH(2) / 2 + TimeH(3) Then
                                TimeH(1) = TimeH(1) - TimeH(3)
                            Else
                                TimeH(1) = TimeH(2) / 2
                            End If
                        End If
                        ' Only a shortfall counts; working the required minutes or more leaves
                        ' zero. From 420 worked of 480, Beforce_Total is 60.
                        If TimeH(1) < TimeH(2) Then Process_in_Day.Beforce_Total = TimeH(2) - TimeH(1)
                    Else 'ko cham vao
                    End If
                Else
                    ' An empty out punch is flagged rather than counted as early leave.
                    Process_in_Day.CkNO_TimeOut = True
                End If
            End If
        Else
            ' Same calculation as the 262 branch, but TypeProcess 333 and 352 decide the start
            ' adjustment in place of the one-minute margin.
            If Process_in_Day.CkTimeOut = True Then
                If Process_in_Day.Time_Out <> CDate("00:00") Then
                    If Process_in_Day.CkBeforce = True Then  'tinh om
                        If Shift_in_Day1.ckFTimeOut = True Then
                            If Shift_in_Day1.TimeIn >= Process_in_Day.Time_in Then
                                TimeA(1) = Shift_in_Day1.TimeIn
                            Else
                                TimeA(1) = Process_in_Day.Time_in
                            End If
                            ' 20130605 neu Hoat dong theo ngay thì ko lay muon
                            If LoginTime.TypeProcess = 333 Then
                                ' With 333, an in punch at or after Sine_Late, with no one-minute
                                ' margin, starts counting at Sine_Late.
                                If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late Then
                                    TimeA(1) = Shift_in_Day1.Sine_Late
                                End If
                            End If
                            '20120805, do muon theo tu tinh den van tinh OT
                            '20120821, do muon oler co tre ko tinh den OT
                            If LoginTime.TypeProcess = 352 Then
                                ' With 352 and a set Sine_Late, a late in punch starts counting at
                                ' the shift start when Late_Total is positive, otherwise at
                                ' Sine_Late.
                                If Shift_in_Day1.Sine_Late <> CDate("00:00") Then
                                    If Process_in_Day.Time_in >= Shift_in_Day1.Sine_Late Then
                                        If Process_in_Day.Late_Total > 0 Then
                                            TimeA(1) = Shift_in_Day1.TimeIn
                                        Else
                                            TimeA(1) = Shift_in_Day1.Sine_Late
                                        End If
                                    End If
                                End If
                            End If

                        End If

                        TimeH(1) = DateDiff(DateInterval.Minute, TimeA(1), Process_in_Day.Time_Out)
                        Aryh = Split(Shift_in_Day1.Time_countHour, ":")
                        TimeH(2) = Val(Aryh(0)) * 60 + Val(Aryh(1))
                        Aryh = Split(Shift_in_Day1.Total_Break, ":")
                        TimeH(3) = Val(Aryh(0)) * 60 + Val(Aryh(1))
                        If TimeH(1) > TimeH(2) / 2 Then
                            If TimeH(1) > TimeH(2) / 2 + TimeH(3) Then
                                TimeH(1) = TimeH(1) - TimeH(3)
                            Else
                                TimeH(1) = TimeH(2) / 2
                            End If
                        End If
                        If TimeH(1) < TimeH(2) Then Process_in_Day.Beforce_Total = TimeH(2) - TimeH(1)
                    Else 'ko cham vao
                    End If
                Else
                    Process_in_Day.CkNO_TimeOut = True
                End If
            End If
            ' TypeProcess 250 offsets late minutes against early ones. With 30 late and 50 early,
            ' early becomes 20; when early does not exceed late it is left unchanged. The 18:00
            ' rule then overrides both.
            If LoginTime.TypeProcess = 250 Then 'neu ve som va co muon thi truwf cho muon
                If Process_in_Day.Late_Total > 0 And Process_in_Day.Beforce_Total > Process_in_Day.Late_Total Then Process_in_Day.Beforce_Total = Process_in_Day.Beforce_Total - Process_in_Day.Late_Total
                If Out250After18 Then Process_in_Day.Beforce_Total = 0
            End If
            ' Runs whether or not any early leave was found. It selects LeaveOtherTime rows for
            ' TmpPersonID with Leave_type 2 whose Leave_DateS falls in the half-open day from TT
            ' to TT plus one day. The filter uses Shift_Order 1, or 0 when the day's shift order
            ' is "2".
            If Shift_in_Day1.Shift_Type = True Then
                '20120611 truy trong the nhanh truong hop lam 1/2 va truy nhoc
                LeaveOrder2 = "  and   Shift_Order =1   "
                If Process_in_Day.OrderShift_in_day = "2" Then LeaveOrder2 = " and   Shift_Order = 0 "


                sqlStr = "  PersonID=" & TmpPersonID & LeaveOrder2 & "  and Leave_type=2   and  (Leave_DateS >= '" & ConvertDateF(TT) & "') AND (Leave_DateS < '" & ConvertDateF(TT.AddDays(1)) & "')"
                draLeave = ds_ck.Tables("LeaveOtherTime").Select(sqlStr)
                If draLeave.Length > 0 Then
                    For Each dr In draLeave
                        ' Leave_TimeTotal is "H:mm", so "1:30" gives 90 minutes.
                        Aryh = Split(dr("Leave_TimeTotal"), ":")
                        kq = Val(Aryh(0)) * 60 + Val(Aryh(1))
                        If LoginTime.TypeProcess = 20 Then
                            ' Scaled only when Hreal_Evtelor is no larger than HP_PersonID, then
                            ' truncated: 90 minutes with HP_PersonID 8 and Hreal_Evtelor 6 gives
                            ' 120.
                            If Companysetup.Hreal_Evtelor <= Companysetup.HP_PersonID Then kq = Int(kq * (Companysetup.HP_PersonID / Companysetup.Hreal_Evtelor))
                        End If
                        'Số giờ xác định nghỉ
                        If dr("Type_Money") = True Then
                            ' Type_Money picks the bucket: true adds to LeaveI and its memo, false
                            ' to LeaveD. Both are keyed by ID_Leave and accumulate across rows, so
                            ' two rows of 60 for the same ID add up to 120.
                            Process_in_Day.Memo_LeaveI(dr("ID_Leave")) = Process_in_Day.Memo_LeaveI(dr("ID_Leave")) & " " & dr("Leave_Memo")
                            Process_in_Day.LeaveI(dr("ID_Leave")) = Process_in_Day.LeaveI(dr("ID_Leave")) + kq
                        Else
                            Process_in_Day.Memo_LeaveD(dr("ID_Leave")) = Process_in_Day.Memo_LeaveD(dr("ID_Leave")) & " " & dr("Leave_Memo")
                            Process_in_Day.LeaveD(dr("ID_Leave")) = Process_in_Day.LeaveD(dr("ID_Leave")) + kq
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Minutes by which the break-start punch comes before the shift's break start. It counts only
    ''' when both Shift_in_Day1.Ck_BeforceTimebreak and CkBeforce are set, and the shift flag is
    ''' copied onto the day.
    ''' </summary>
    Sub CalBeforceBreak_Case1()
        Dim TimeA(2) As Date
        Process_in_Day.BeforceBreak_Total = 0
        Process_in_Day.Ck_BeforceTimebreak = Shift_in_Day1.Ck_BeforceTimebreak
        Process_in_Day.Ck_NoTimeBreakS = False
        If Shift_in_Day1.Ck_BeforceTimebreak = True And Process_in_Day.CkBeforce = True Then
            ' A zero break-start punch sets Ck_NoTimeBreakS instead. If the punch's HH:mm appears
            ' in LeavestrP, the time is covered by leave and the routine returns with zero,
            ' skipping the final clamp.
            If Process_in_Day.TimebreakS <> CDate("00:00") Then
                'neu co nghi phep
                If InStr(LeavestrP, Format(Process_in_Day.TimebreakS, "HH:mm")) > 0 Then Exit Sub
                'neu Time bat dau bereak trong khoang Giờ vào và giờ nghỉ trưa
                If Process_in_Day.TimebreakS >= Shift_in_Day1.TimeIn And Process_in_Day.TimebreakS <= Shift_in_Day1.TimebreakE Then
                    ' Only punches from shift start to shift break end are counted. The span ends
                    ' at the shift break start and starts at the earlier of the punch and that
                    ' break start, so a punch inside the break yields zero. A punch at 11:40
                    ' against a 12:00 break gives 20.
                    If Process_in_Day.TimebreakS >= Shift_in_Day1.TimebreakS Then TimeA(2) = Shift_in_Day1.TimebreakS Else TimeA(2) = Process_in_Day.TimebreakS
                    TimeA(1) = Shift_in_Day1.TimebreakS
                    ' With TypeProcess 222, when LeavestrP contains the in punch's HH:mm, the
                    ' latest TAP_TimeInOut punch strictly between Time_in and the day's break-end
                    ' punch replaces the start. A punch found inside the shift break snaps to the
                    ' break start. Any error in the filter keeps the earlier start.
                    If LoginTime.TypeProcess = 222 Then 'them thu cong
                        'trừ đi thời gian đi muộn
                        If LeavestrP <> "" And Process_in_Day.Time_in <> CDate("00:00") And Process_in_Day.TimebreakS <> CDate("00:00") Then
                            If InStr(LeavestrP, Format(Process_in_Day.Time_in, "HH:mm")) > 0 Then
                                '20121119 neu nghi som thi bo qua ko tru
                                If Process_in_Day.TimebreakS > Shift_in_Day1.TimeIn And Process_in_Day.TimebreakS < Shift_in_Day1.TimebreakE Then
                                    Dim dvCK As New DataView(ds_ck.Tables("TAP_TimeInOut"))
                                    Try
                                        dvCK.RowFilter = " DateInOuT> " & ConvertDateTimeRowFilter(Process_in_Day.Time_in) & "   and  DateInOuT < " & ConvertDateTimeRowFilter(Process_in_Day.TimebreakE) & " "
                                        dvCK.Sort = "DateInOuT desc"
                                        If dvCK.Count > 0 Then
                                            TimeA(2) = dvCK(0)("DateInOuT")
                                            If TimeA(2) >= Shift_in_Day1.TimebreakS And TimeA(2) <= Shift_in_Day1.TimebreakE Then TimeA(2) = Shift_in_Day1.TimebreakS
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If

                            End If
                        End If
                    End If
                    'Trừ đi thời gian nghỉ trưa
                    Process_in_Day.BeforceBreak_Total = DateDiff(DateInterval.Minute, TimeA(2), TimeA(1))
                End If
            Else
                Process_in_Day.Ck_NoTimeBreakS = True
            End If
        End If
        ' A looked-up punch later than the shift break start gives a negative count, which
        ' TypeProcess 222 clamps to zero.
        If Process_in_Day.BeforceBreak_Total < 0 And LoginTime.TypeProcess = 222 Then Process_in_Day.BeforceBreak_Total = 0
    End Sub
    'Tinh time breaktime sau
    Sub CalLateBreak_Case1()
        ' Minutes by which the break-end punch follows the shift break end, the mirror of
        ' CalBeforceBreak_Case1. It requires ckb_LateTimeBreak and CkLate, copies the shift flag
        ' onto the day, and sets CK_NoTimeBreakE on a zero punch.
        Dim TimeA(2) As Date
        Process_in_Day.LateBreak_Total = 0
        Process_in_Day.ckb_LateTimeBreak = Shift_in_Day1.ckb_LateTimeBreak
        Process_in_Day.CK_NoTimeBreakE = False
        If Shift_in_Day1.ckb_LateTimeBreak = True And Process_in_Day.CkLate = True Then
            If Process_in_Day.TimebreakE <> CDate("00:00") Then
                ' A break-end time covered by leave returns with zero and skips the final clamp.
                If InStr(LeavestrP, Format(Process_in_Day.TimebreakE, "HH:mm")) > 0 Then Exit Sub
                If Process_in_Day.TimebreakE >= Shift_in_Day1.TimebreakS And Process_in_Day.TimebreakE <= Shift_in_Day1.TimeOut Then
                    ' Only punches from shift break start to shift end count. The result is the
                    ' later of the punch and the shift break end, minus the shift break end. So
                    ' 13:15 against 13:00 gives 15, and a punch before 13:00 gives zero.
                    If Process_in_Day.TimebreakE <= Shift_in_Day1.TimebreakE Then TimeA(2) = Shift_in_Day1.TimebreakE Else TimeA(2) = Process_in_Day.TimebreakE
                    TimeA(1) = Shift_in_Day1.TimebreakE '20130324
                    ' When both the in punch and the break-start punch appear in LeavestrP, the in
                    ' punch equals the shift start, and the break-start punch is after the shift
                    ' break end, lateness is measured from that break-start punch instead.
                    If (InStr(LeavestrP, Format(Process_in_Day.Time_in, "HH:mm")) > 0 And InStr(LeavestrP, Format(Process_in_Day.TimebreakS, "HH:mm")) > 0) Then
                        If Process_in_Day.Time_in = Shift_in_Day1.TimeIn And Process_in_Day.TimebreakS > Shift_in_Day1.TimebreakE Then
                            If TimeA(1) < Process_in_Day.TimebreakS And InStr(LeavestrP, Format(Process_in_Day.TimebreakS, "HH:mm")) > 0 Then
                                TimeA(1) = Process_in_Day.TimebreakS
                            End If
                        End If
                    End If
                    ' TypeProcess 222 applies when the out punch appears in LeavestrP and the
                    ' break-end punch lies from the shift break end up to, but not including,
                    ' shift end. The earliest stored punch strictly between the day's two break
                    ' punches then replaces the end, snapping to the shift break end when it falls
                    ' inside the shift break.
                    If LoginTime.TypeProcess = 222 Then 'them thu cong
                        'trừ đi thời gian đi muộn
                        If LeavestrP <> "" And Process_in_Day.TimebreakS <> CDate("00:00") And Process_in_Day.TimebreakE <> CDate("00:00") Then
                            If InStr(LeavestrP, Format(Process_in_Day.Time_Out, "HH:mm")) > 0 Then
                                '20121119 neu nghi som thi bo qua ko tru
                                If Process_in_Day.TimebreakE >= Shift_in_Day1.TimebreakE And Process_in_Day.TimebreakE < Shift_in_Day1.TimeOut Then
                                    Dim dvCK As New DataView(ds_ck.Tables("TAP_TimeInOut"))
                                    Try
                                        dvCK.RowFilter = " DateInOuT> " & ConvertDateTimeRowFilter(Process_in_Day.TimebreakS) & "   and  DateInOuT < " & ConvertDateTimeRowFilter(Process_in_Day.TimebreakE) & " "
                                        dvCK.Sort = "DateInOuT asc"
                                        If dvCK.Count > 0 Then
                                            TimeA(2) = dvCK(0)("DateInOuT")
                                            If TimeA(2) > Shift_in_Day1.TimebreakS And TimeA(2) <= Shift_in_Day1.TimebreakE Then TimeA(2) = Shift_in_Day1.TimebreakE
                                        End If
                                    Catch ex As Exception
                                    End Try
                                End If

                            End If
                        End If
                    End If
                    'het
                    Process_in_Day.LateBreak_Total = DateDiff(DateInterval.Minute, TimeA(1), TimeA(2))
                End If
            Else
                Process_in_Day.CK_NoTimeBreakE = True
            End If
        End If
        ' A looked-up punch before the counted start gives a negative count, which TypeProcess 222
        ' clamps to zero.
        If Process_in_Day.LateBreak_Total < 0 And LoginTime.TypeProcess = 222 Then Process_in_Day.LateBreak_Total = 0
    End Sub


#Region "Tính giờ về trước"
    ''' <summary>
    ''' Early-leave minutes measured as shift TimeOut minus the out punch, with the shift break end
    ''' as the earliest point counted. The result stays zero unless an out punch exists.
    ''' </summary>
    Sub CalBeforce_Case1()
        Dim TimeA(2), TimeB(2) As Date
        Dim Aryh() As String
        Process_in_Day.Beforce_Total = 0
        If Process_in_Day.CkTimeOut = True Then
            If Process_in_Day.Time_Out <> CDate("00:00") Then 'neu co Time_Out
                ' TypeProcess 293: an out punch at or after shift end gives zero, and one before
                ' break end is counted from break end. With break end 13:00 and shift end 17:00, a
                ' 16:20 punch gives 40 and an 11:30 punch gives 240.
                If LoginTime.TypeProcess = 293 Then
                    If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then Exit Sub ' trường hợp đã vê đúng giờ thì cũng exit nốt
                    'Nếu giờ Time_Out nằm trong giờ nghỉ trưa thì dùng luôn giờ nghỉ trưa nết.
                    If Process_in_Day.Time_Out <= Shift_in_Day1.TimebreakE Then
                        TimeA(2) = Shift_in_Day1.TimebreakE
                    Else
                        TimeA(2) = Process_in_Day.Time_Out
                    End If
                    TimeA(1) = Shift_in_Day1.TimeOut
                    Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, TimeA(2), TimeA(1))
                Else
                    ' neu ve som va co lam OT thì bo qua ko tinh ve som
                    If Process_in_Day.Time_Out <= Shift_in_Day1.TimebreakE Then
                        Process_in_Day.CkNO_TimeOut = True
                        Exit Sub
                    End If
                    '20110410 them truong hop lam OT 2h
                    'Truong hop da chuyen sang theo cong ca mac dinh la OT +2h
                    If LoginTime.Ck_OT_plus = 1 Then
                        'tam nghi phai tru thêm nghỉ tong h-giờ tu 1 ngay. 
                        If Process_in_Day.Time_Out >= Shift_in_Day1.TimebreakE And Process_in_Day.Time_Out <= Shift_in_Day2.TimeIn Then
                            'ko xu ly gi ca
                        ElseIf Process_in_Day.Time_Out >= Shift_in_Day1.TimebreakS And Process_in_Day.Time_Out <= Shift_in_Day1.TimebreakE Then
                            Process_in_Day.CkNO_TimeOut = True
                            Exit Sub
                        ElseIf Shift_in_Day1.Ck_BeforceTimebreak = False Then
                            'ko xu ly gi ca
                        Else
                            ' Reached when the out punch is past Shift_in_Day2.TimeIn with
                            ' Ck_OT_plus 1 and the shift uses Ck_BeforceTimebreak; the day is
                            ' flagged as no out punch rather than early leave. A punch from break
                            ' end up to that point, or any punch on a shift without
                            ' Ck_BeforceTimebreak, goes on to the calculation.
                            Process_in_Day.CkNO_TimeOut = True
                            Exit Sub
                        End If
                    Else
                        '20101029 tam nghi
                        '20101106/10/30
                        If Process_in_Day.Time_Out >= Shift_in_Day1.TimebreakE And Process_in_Day.Time_Out <= Shift_in_Day2.SinceIn Then
                            'ko xu ly gi ca, tinh luong se bao ti
                        ElseIf Process_in_Day.Time_Out >= Shift_in_Day1.TimebreakS And Process_in_Day.Time_Out <= Shift_in_Day1.TimebreakE Then
                            Process_in_Day.CkNO_TimeOut = True
                            Exit Sub
                        ElseIf Shift_in_Day1.Ck_BeforceTimebreak = False Then
                            'ko xu ly gi ca
                        Else
                            ' Same rule, with Shift_in_Day2.SinceIn as the limit when Ck_OT_plus
                            ' is not 1.
                            Process_in_Day.CkNO_TimeOut = True
                            Exit Sub
                        End If
                        '=================================
                    End If
                    ' With CkBeforce, an out punch from the shift break start to shift end counts
                    ' shift end minus the punch, so 16:45 against 17:00 gives 15. A punch past
                    ' shift end leaves zero.
                    If Process_in_Day.CkBeforce = True Then

                        '' Neu trong khoang tu gio nghi trua den gio ve, ( o duoi H3 Timebreaks < Time_Out <=H3 TimeOut)
                        If Process_in_Day.Time_Out >= Shift_in_Day1.TimebreakS And Process_in_Day.Time_Out <= Shift_in_Day1.TimeOut Then

                            '20120803, do biet trong phep lam phiep mät 1 khoang thi giai quyet ntn?????????????
                            'truong hop nghi 20120803 phan kho tai tp Ninh binh
                            '20120729 neu nghi trua nhu the nay
                            If Process_in_Day.Time_Out <= Shift_in_Day1.TimebreakE Then
                                TimeA(2) = Shift_in_Day1.TimebreakE
                            Else
                                TimeA(2) = Process_in_Day.Time_Out
                            End If
                            TimeA(1) = Shift_in_Day1.TimeOut
                            Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, TimeA(2), TimeA(1))
                        End If
                    Else

                    End If
                    '20110805 neu nguoi ta ve som
                    If LoginTime.TypeProcess = 69 Then
                        ' TypeProcess 69 splits LeavestrP on spaces. When its first two tokens
                        ' equal the break-end and out punches as HH:mm, the total is replaced by
                        ' time away around the break. A break-start punch before shift break start
                        ' counts up to the break start, plus any return past the shift break end,
                        ' so 11:30 out and 13:20 back against 12:00 to 13:00 gives 50. Errors,
                        ' such as fewer than two tokens, keep the earlier total.
                        If LeavestrP <> "" Then
                            Try
                                Aryh = Split(LeavestrP, " ")
                                'Neu phep la tu gio nghi trua đến hết ngay
                                If Format(Process_in_Day.TimebreakE, "HH:mm") = Aryh(0) And Format(Process_in_Day.Time_Out, "HH:mm") = Aryh(1) Then
                                    'trừ giờ nghỉ trưa
                                    If Process_in_Day.TimebreakS > Shift_in_Day1.TimebreakE And Process_in_Day.TimebreakS < Process_in_Day.TimebreakE Then
                                        'trừ giờ nghỉ trưa
                                        Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, Process_in_Day.TimebreakS, Process_in_Day.TimebreakE)
                                    ElseIf Process_in_Day.TimebreakS < Shift_in_Day1.TimebreakS Then '' trong trương hp có nghĩ giữa giờ nghịt trưa(20130924) nếu không trừ thì chỉ tính ko tính thời gian nghỉ đó
                                        Process_in_Day.Beforce_Total = DateDiff(DateInterval.Minute, Process_in_Day.TimebreakS, Shift_in_Day1.TimebreakS)
                                        If Process_in_Day.TimebreakE > Shift_in_Day1.TimebreakE Then Process_in_Day.Beforce_Total += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Process_in_Day.TimebreakE)
                                    End If

                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If

                End If
            Else
                ' An empty out punch is flagged and leaves the total at zero.
                Process_in_Day.CkNO_TimeOut = True
            End If

        End If

    End Sub

#End Region

End Class
