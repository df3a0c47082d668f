' Turns leave codes into leave-slot numbers and records them on the shared Process_in_Day totals,
' filters punch records by time window, and caps, rounds and prices overtime buckets. Option
' Compare Text makes every Select Case match against CLeave ignore letter case. Ck_CodeLeave
' writes whole-day leave and depends on Shift1_LeaveDe and Shift2_LeaveDe, which stay set between
' calls. Ck_CodeLeaveAB adds half-day amounts. The overtime routines all change the OTA, OTB and
' OTH fields in place, so the order in which callers run them changes the result.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew

#Region "Ca?c hA?m ve? ThA?i gian"

    ''' <summary>
    ''' Function nay kiem tra xem PB xu li SH khac SH la  1,2,3 thi tra ve MS1,2,...
    ''' </summary>
    ''' <param name="Shift_no"></param>
    ''' <param name="Ck_NextDay"></param>
    ''' <returns></returns>
    Public Function Ck_CodeLeave(ByVal Shift_no As String, ByVal Ck_NextDay As Boolean) As Integer
        Dim t As Integer = 0
        ' Select Case takes the first matching case, so if two CLeave entries hold the same code,
        ' the lower index wins; a code that matches none leaves t at 0.
        Select Case Shift_no
            Case M_Declared.LoginTime.CLeave(1) : t = 1
            Case M_Declared.LoginTime.CLeave(2) : t = 2
            Case M_Declared.LoginTime.CLeave(3) : t = 3
            Case M_Declared.LoginTime.CLeave(4) : t = 4
            Case M_Declared.LoginTime.CLeave(5) : t = 5
            Case M_Declared.LoginTime.CLeave(6) : t = 6
            Case M_Declared.LoginTime.CLeave(7) : t = 7
            Case M_Declared.LoginTime.CLeave(8) : t = 8
            Case M_Declared.LoginTime.CLeave(9) : t = 9
            Case M_Declared.LoginTime.CLeave(10) : t = 10
            Case M_Declared.LoginTime.CLeave(11) : t = 11
            Case M_Declared.LoginTime.CLeave(12) : t = 12
            Case M_Declared.LoginTime.CLeave(13) : t = 13
            Case M_Declared.LoginTime.CLeave(14) : t = 14
            Case M_Declared.LoginTime.CLeave(15) : t = 15
            Case M_Declared.LoginTime.CLeave(16) : t = 16
            Case M_Declared.LoginTime.CLeave(17) : t = 17
            Case M_Declared.LoginTime.CLeave(18) : t = 18
            Case M_Declared.LoginTime.CLeave(19) : t = 19
            Case M_Declared.LoginTime.CLeave(20) : t = 20
        End Select
        ' The return value is set here, before any Exit Function below, so the early exits still
        ' return the matched slot.
        Ck_CodeLeave = t

        ' Only for these two TypeProcess values is Shift1_LeaveDe reset from the TAM_Leave row;
        ' for other values it keeps whatever an earlier call or caller left there.
        If M_Declared.LoginTime.TypeProcess = 257 Or M_Declared.LoginTime.TypeProcess = 308 Then
            drackLeaveCode = ds_Table.Tables("TAM_Leave").Select("ID_Leave= " & Ck_CodeLeave)
            If drackLeaveCode.Length > 0 Then
                Shift1_LeaveDe = ""
                Try
                    ' A missing or non-boolean CkLeaveNopay throws, and the empty Catch keeps
                    ' Shift1_LeaveDe at "" so the leave counts as the LeaveI kind.
                    If drackLeaveCode(0)("CkLeaveNopay") = True Then
                        Shift1_LeaveDe = "True"
                    End If
                Catch ex As Exception
                End Try
            End If
        End If


        ' All recording below happens only when Ck_NextDay is False; otherwise the caller gets
        ' just the slot number.
        If Ck_NextDay = False Then 'Trong phan ngay chi dung
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
                If t > 0 Then
                    ' For this company type, the per-slot CkNopayLeave setting picks the LeaveD or
                    ' LeaveI array, and the shift order and Shift1/2_LeaveDe are ignored.
                    If M_Declared.LoginTime.CkNopayLeave(t) Then
                        Process_in_Day.LeaveD(t) = Companysetup.HP_PersonID
                    Else
                        Process_in_Day.LeaveI(t) = Companysetup.HP_PersonID
                    End If
                    Process_in_Day.CkTypeLeave_Full = True
                    Exit Function
                End If
            End If

            ' The arrays are assigned, not added to, so a second code on the same slot overwrites
            ' the first rather than doubling it.
            If t > 0 Then
                ' Shift order "1" reads Shift1_LeaveDe and also sets CkLeaveCod_Shift1; order "2"
                ' reads Shift2_LeaveDe, which this method never sets.
                If Process_in_Day.OrderShift_in_day = "1" Then
                    If Shift1_LeaveDe = "True" Then 'day
                        Process_in_Day.LeaveD(t) = Companysetup.HP_PersonID
                    Else
                        Process_in_Day.LeaveI(t) = Companysetup.HP_PersonID
                    End If

                    Process_in_Day.CkLeaveCod_Shift1 = True
                End If

                If Process_in_Day.OrderShift_in_day = "2" Then
                    If Shift2_LeaveDe = "True" Then 'day
                        Process_in_Day.LeaveD(t) = Companysetup.HP_PersonID
                    Else
                        Process_in_Day.LeaveI(t) = Companysetup.HP_PersonID
                    End If
                End If

                ' These flags are set for any matched code, even when the shift order is neither
                ' "1" nor "2" and no leave amount was written.
                Process_in_Day.CkTypeLeave_Full = True
                Process_in_Day.Ck_Day_Dec = 0
            End If

        End If

    End Function

    ''' <summary>
    ''' Hàm kiem tra xem Êm tra nI , gáp nTa vo Ban
    ''' </summary>
    ''' <param name="Shift_no"></param>
    ''' <returns></returns>
    Public Function Ck_CodeLeaveAB(ByVal Shift_no As String) As Integer
        ' Appending "" turns Nothing into an empty string, so the Trim on the next line cannot
        ' fail on a null code.
        Shift_no = Shift_no & ""
        Dim t As Integer
        t = 0
        ' A blank code returns 0 at once and adds nothing to the leave totals.
        If Shift_no.Trim = "" Then Ck_CodeLeaveAB = 0 : Exit Function
        Select Case Shift_no
            Case M_Declared.LoginTime.CLeave(1) : t = 1
            Case M_Declared.LoginTime.CLeave(2) : t = 2
            Case M_Declared.LoginTime.CLeave(3) : t = 3
            Case M_Declared.LoginTime.CLeave(4) : t = 4
            Case M_Declared.LoginTime.CLeave(5) : t = 5
            Case M_Declared.LoginTime.CLeave(6) : t = 6
            Case M_Declared.LoginTime.CLeave(7) : t = 7
            Case M_Declared.LoginTime.CLeave(8) : t = 8
            Case M_Declared.LoginTime.CLeave(9) : t = 9
            Case M_Declared.LoginTime.CLeave(10) : t = 10
            Case M_Declared.LoginTime.CLeave(11) : t = 11
            Case M_Declared.LoginTime.CLeave(12) : t = 12
            Case M_Declared.LoginTime.CLeave(13) : t = 13
            Case M_Declared.LoginTime.CLeave(14) : t = 14
            Case M_Declared.LoginTime.CLeave(15) : t = 15
            Case M_Declared.LoginTime.CLeave(16) : t = 16
            Case M_Declared.LoginTime.CLeave(17) : t = 17
            Case M_Declared.LoginTime.CLeave(18) : t = 18
            Case M_Declared.LoginTime.CLeave(19) : t = 19
            Case M_Declared.LoginTime.CLeave(20) : t = 20
        End Select

        ' Unlike Ck_CodeLeave, this method sets no CkTypeLeave_Full or Ck_Day_Dec flags. It only
        ' adds amounts.
        Ck_CodeLeaveAB = t

        If M_Declared.LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then '' Truong hop rieng
            If t > 0 Then
                If M_Declared.LoginTime.CkNopayLeave(t) Then
                    ' Half of HP_PersonID is added with +=, so two half-day codes on one slot add
                    ' up to one full amount; with HP_PersonID = 8, each call adds 4.
                    Process_in_Day.LeaveD(t) += (Companysetup.HP_PersonID / 2)
                Else
                    Process_in_Day.LeaveI(t) += (Companysetup.HP_PersonID / 2)
                End If
                Exit Function
            End If

        End If
        ' Outside the special company type, a half-day code always goes to LeaveI, whatever its
        ' no-pay setting.
        If t > 0 Then
            Process_in_Day.LeaveI(t) += (Companysetup.HP_PersonID / 2)
        End If
    End Function
#End Region

    Public Sub SelectTime(ByVal TDate1 As DateTime, ByVal TDate2 As DateTime)
        ' One minute is taken off the end, so a window from 08:00 to 17:00 keeps punches from
        ' 08:00 through 16:59 inclusive.
        TDate2 = TDate2.AddMinutes(-1)
        sqlStr = "  (DateInOut >= '" & M_Num.ConvertDateTimeF(TDate1) & "' AND  " _
        & " DateInOut <= '" & M_Num.ConvertDateTimeF(TDate2) & "') and  StatusDel=0 "
        ' The filtered rows are kept in the shared draTime field for later steps; punches marked
        ' StatusDel other than 0 are left out.
        draTime = ds_ck.Tables("TAP_TimeInOut").Select(sqlStr)
    End Sub



    '*************************************************************
    Public Sub PRIROVEXCutOT()
        Dim t As Double
        ' When ckOTS_Prirovex is 0 or less, there is no cap. The cap test counts OTA6, but only
        ' OTA1 to OTA5 are ever trimmed, so an excess that lies wholly in OTA6 changes nothing.
        If ckOTS_Prirovex > 0 And (Process_in_Day.OTA1 + Process_in_Day.OTA2 + Process_in_Day.OTA3 + Process_in_Day.OTA4 + Process_in_Day.OTA5 + Process_in_Day.OTA6) > ckOTS_Prirovex Then

            t = Process_in_Day.OTA1
            ' The running total t finds the first bucket that crosses the cap. That bucket keeps
            ' only the remainder, and later buckets up to OTA5 are zeroed.
            If t > ckOTS_Prirovex Then
                Process_in_Day.OTA1 = ckOTS_Prirovex : Process_in_Day.OTA2 = 0 : Process_in_Day.OTA3 = 0 : Process_in_Day.OTA4 = 0 : Process_in_Day.OTA5 = 0
                GoTo B
            End If

            t += Process_in_Day.OTA2
            If t > ckOTS_Prirovex Then
                ' Example: with a cap of 120, OTA1 = 90, OTA2 = 60 and OTA3 = 30, t reaches 150
                ' here, so OTA2 becomes 30 and OTA3 becomes 0, for a total of 120.
                Process_in_Day.OTA2 = ckOTS_Prirovex - Process_in_Day.OTA1 : Process_in_Day.OTA3 = 0 : Process_in_Day.OTA4 = 0 : Process_in_Day.OTA5 = 0
                GoTo B
            End If

            t += Process_in_Day.OTA3
            If t > ckOTS_Prirovex Then
                Process_in_Day.OTA3 = ckOTS_Prirovex - Process_in_Day.OTA1 - Process_in_Day.OTA2 : Process_in_Day.OTA4 = 0 : Process_in_Day.OTA5 = 0
                GoTo B
            End If

            t += Process_in_Day.OTA4
            If t > ckOTS_Prirovex Then
                Process_in_Day.OTA4 = ckOTS_Prirovex - Process_in_Day.OTA1 - Process_in_Day.OTA2 - Process_in_Day.OTA3 : Process_in_Day.OTA5 = 0
                GoTo B
            End If

            t += Process_in_Day.OTA5
            If t > ckOTS_Prirovex Then
                Process_in_Day.OTA5 = ckOTS_Prirovex - Process_in_Day.OTA1 - Process_in_Day.OTA2 - Process_in_Day.OTA3 - Process_in_Day.OTA4
                GoTo B
            End If

        End If
' Every path through the A block reaches this label, so the OTB buckets are always capped against
' ckOTE_Prirovex with the same walk.
B:
        If ckOTE_Prirovex > 0 And (Process_in_Day.OTB1 + Process_in_Day.OTB2 + Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + Process_in_Day.OTB6) > ckOTE_Prirovex Then
            t = Process_in_Day.OTB1
            If t > ckOTE_Prirovex Then
                Process_in_Day.OTB1 = ckOTE_Prirovex : Process_in_Day.OTB2 = 0 : Process_in_Day.OTB3 = 0 : Process_in_Day.OTB4 = 0 : Process_in_Day.OTB5 = 0
                Exit Sub
            End If

            t += Process_in_Day.OTB2
            If t > ckOTE_Prirovex Then
                Process_in_Day.OTB2 = ckOTE_Prirovex - Process_in_Day.OTB1 : Process_in_Day.OTB3 = 0 : Process_in_Day.OTB4 = 0 : Process_in_Day.OTB5 = 0
                Exit Sub
            End If

            t += Process_in_Day.OTB3
            If t > ckOTE_Prirovex Then
                Process_in_Day.OTB3 = ckOTE_Prirovex - Process_in_Day.OTB1 - Process_in_Day.OTB2 : Process_in_Day.OTB4 = 0 : Process_in_Day.OTB5 = 0
                Exit Sub
            End If

            t += Process_in_Day.OTB4
            If t > ckOTE_Prirovex Then
                Process_in_Day.OTB4 = ckOTE_Prirovex - Process_in_Day.OTB1 - Process_in_Day.OTB2 - Process_in_Day.OTB3 : Process_in_Day.OTB5 = 0
                Exit Sub
            End If

            t += Process_in_Day.OTB5
            If t > ckOTE_Prirovex Then
                Process_in_Day.OTB5 = ckOTE_Prirovex - Process_in_Day.OTB1 - Process_in_Day.OTB2 - Process_in_Day.OTB3 - Process_in_Day.OTB4
                Exit Sub
            End If

        End If
    End Sub


    Public Sub Cal_OTonMonth()
        Process_in_Day.OTH6B = 0
        For Each dr In ds_ck.Tables("TAM_ConfigBonusBrilanix").Rows
            ' OT hours are each OTH value divided by 60, tested against [BFrom, BTo). Every bucket
            ' and every matching row adds its BRate, so overlapping ranges add up. For example,
            ' OTH1 = 150 gives 2.5, which matches a 2-to-3 row.
            If (Process_in_Day.OTH1 / 60 >= dr("BFrom")) And (Process_in_Day.OTH1 / 60 < dr("BTo")) Then Process_in_Day.OTH6B += dr("BRate")
            If (Process_in_Day.OTH2 / 60 >= dr("BFrom")) And (Process_in_Day.OTH2 / 60 < dr("BTo")) Then Process_in_Day.OTH6B += dr("BRate")
            If (Process_in_Day.OTH3 / 60 >= dr("BFrom")) And (Process_in_Day.OTH3 / 60 < dr("BTo")) Then Process_in_Day.OTH6B += dr("BRate")
            If (Process_in_Day.OTH4 / 60 >= dr("BFrom")) And (Process_in_Day.OTH4 / 60 < dr("BTo")) Then Process_in_Day.OTH6B += dr("BRate")
            If (Process_in_Day.OTH5 / 60 >= dr("BFrom")) And (Process_in_Day.OTH5 / 60 < dr("BTo")) Then Process_in_Day.OTH6B += dr("BRate")
            If (Process_in_Day.OTH6 / 60 >= dr("BFrom")) And (Process_in_Day.OTH6 / 60 < dr("BTo")) Then Process_in_Day.OTH6B += dr("BRate")
        Next
    End Sub

    Public Sub Cal_OTBang()
        ' The current OTH6 is included, so OTH1 to OTH5 are folded into it, and they are zeroed
        ' below; running this twice leaves the totals unchanged.
        Process_in_Day.OTH6 = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5 + Process_in_Day.OTH6
        Process_in_Day.OTH1 = 0
        Process_in_Day.OTH2 = 0
        Process_in_Day.OTH3 = 0
        Process_in_Day.OTH4 = 0
        Process_in_Day.OTH5 = 0
        Process_in_Day.OTH6B = 0
        For Each dr In ds_ck.Tables("TAM_ConfigBonusBrilanix").Rows
            ' This is an assignment, not an addition, so if ranges overlap the last matching row
            ' wins; with no match, OTH6B stays 0.
            If (Process_in_Day.OTH6 / 60 >= dr("BFrom")) And (Process_in_Day.OTH6 / 60 < dr("BTo")) Then Process_in_Day.OTH6B = dr("BRate")
        Next
    End Sub

    Sub CutOTAB()
        ' Whole multiples of 60 are kept, and the remainder is replaced by whatever Cut_OTAB
        ' returns for it and group "A". For example, 135 becomes 120 plus Cut_OTAB(15, "A"); OTA6
        ' is not touched.
        Process_in_Day.OTA1 = Process_in_Day.OTA1 - (Process_in_Day.OTA1 Mod 60) + Cut_OTAB(Process_in_Day.OTA1 Mod 60, "A")
        Process_in_Day.OTA2 = Process_in_Day.OTA2 - (Process_in_Day.OTA2 Mod 60) + Cut_OTAB(Process_in_Day.OTA2 Mod 60, "A")
        Process_in_Day.OTA3 = Process_in_Day.OTA3 - (Process_in_Day.OTA3 Mod 60) + Cut_OTAB(Process_in_Day.OTA3 Mod 60, "A")
        Process_in_Day.OTA4 = Process_in_Day.OTA4 - (Process_in_Day.OTA4 Mod 60) + Cut_OTAB(Process_in_Day.OTA4 Mod 60, "A")
        Process_in_Day.OTA5 = Process_in_Day.OTA5 - (Process_in_Day.OTA5 Mod 60) + Cut_OTAB(Process_in_Day.OTA5 Mod 60, "A")

        ' The OTB buckets are rounded the same way under group "B"; OTB6 is not touched.
        Process_in_Day.OTB1 = Process_in_Day.OTB1 - (Process_in_Day.OTB1 Mod 60) + Cut_OTAB(Process_in_Day.OTB1 Mod 60, "B")
        Process_in_Day.OTB2 = Process_in_Day.OTB2 - (Process_in_Day.OTB2 Mod 60) + Cut_OTAB(Process_in_Day.OTB2 Mod 60, "B")
        Process_in_Day.OTB3 = Process_in_Day.OTB3 - (Process_in_Day.OTB3 Mod 60) + Cut_OTAB(Process_in_Day.OTB3 Mod 60, "B")
        Process_in_Day.OTB4 = Process_in_Day.OTB4 - (Process_in_Day.OTB4 Mod 60) + Cut_OTAB(Process_in_Day.OTB4 Mod 60, "B")
        Process_in_Day.OTB5 = Process_in_Day.OTB5 - (Process_in_Day.OTB5 Mod 60) + Cut_OTAB(Process_in_Day.OTB5 Mod 60, "B")

    End Sub

End Class
