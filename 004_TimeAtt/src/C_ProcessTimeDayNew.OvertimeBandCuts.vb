' Snaps overtime clock times to minute bands read from the band row, where each S and E column
' pair gives an inclusive minute range and the matching T column gives the minute to use. The
' first function rounds a time measured from a start time T2: it keeps the whole hours and
' replaces the leftover minutes. The second function adjusts an end time in one of three ways:
' back from the first shift's TimeOut, by the clock minute, or against T2.
' M_Declared.LoginTime.TypeProcess, the shift flags and Process_in_Day.TypeOT decide which bands
' apply. A time whose minutes fall in no band comes back unchanged, and text comparison makes the
' "+" and "N" tests ignore case.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew
    'Class kiểm tra ngày ghi nhận thời gian Vào ca,T2, T1 (Ngày 0,1,2,3,4)
    ''' <summary>
    ''' drBeltanix must be loaded before this is called. Every branch reads its band columns.
    ''' </summary>
    Public Function CkCutOT_BeltanixS(ByVal CaseOT As Date, ByVal T2 As Date) As Date
        '11/01/2017
        Dim mOTIn As Integer
        Dim n As Long
        If M_Declared.LoginTime.TypeProcess = Add_On.Beltanix Then

            ' Only the minutes past whole hours count: with T2 at 08:00 and CaseOT at 10:47 the
            ' gap is 167, so n is 47. If CaseOT is earlier than T2, Mod keeps the negative sign,
            ' so n matches only a band that starts below zero.
            n = (DateDiff(DateInterval.Minute, T2, CaseOT) Mod 60)
            ' Bands are tested in order and the first inclusive match wins, so overlapping ranges
            ' go to the lower-numbered band. Appending "" turns a null cell into an empty string,
            ' which Val reads as 0.
            If n >= CLng(Val(drBeltanix("S1") & "")) AndAlso n <= CLng(Val(drBeltanix("E1") & "")) Then
                mOTIn = Val(drBeltanix("T1") & "")
            ElseIf n >= CLng(Val(drBeltanix("S2") & "")) AndAlso n <= CLng(Val(drBeltanix("E2") & "")) Then
                mOTIn = Val(drBeltanix("T2") & "")
            ElseIf n >= CLng(Val(drBeltanix("S3") & "")) AndAlso n <= CLng(Val(drBeltanix("E3") & "")) Then
                mOTIn = Val(drBeltanix("T3") & "")
            ElseIf n >= CLng(Val(drBeltanix("S4") & "")) AndAlso n <= CLng(Val(drBeltanix("E4") & "")) Then
                mOTIn = Val(drBeltanix("T4") & "")
            Else
                Return CaseOT
            End If
            ' Whole hours are kept and the band minute replaces the remainder: with a 45–59 band
            ' giving 60, the result is 08:00 plus 120 plus 60, which is 11:00.
            Return T2.AddMinutes(DateDiff(DateInterval.Minute, T2, CaseOT) \ 60 * 60 + mOTIn)
        ElseIf (M_Declared.LoginTime.TypeProcess = Add_On.VelleNix Or M_Declared.LoginTime.TypeProcess = Add_On.DALLEVEL1 Or M_Declared.LoginTime.TypeProcess = 27) And Me.Process_in_Day.TypeOT <> "N" Then
            'xử lý thời gian OT
            n = (DateDiff(DateInterval.Minute, T2, CaseOT) Mod 60)
            ' This branch uses bands 5–8 instead of 1–4, and only when TypeOT is not N in either
            ' letter case.
            If n >= CLng(Val(drBeltanix("S5") & "")) AndAlso n <= CLng(Val(drBeltanix("E5") & "")) Then
                mOTIn = Val(drBeltanix("T5") & "")
            ElseIf n >= CLng(Val(drBeltanix("S6") & "")) AndAlso n <= CLng(Val(drBeltanix("E6") & "")) Then
                mOTIn = Val(drBeltanix("T6") & "")
            ElseIf n >= CLng(Val(drBeltanix("S7") & "")) AndAlso n <= CLng(Val(drBeltanix("E7") & "")) Then
                mOTIn = Val(drBeltanix("T7") & "")
            ElseIf n >= CLng(Val(drBeltanix("S8") & "")) AndAlso n <= CLng(Val(drBeltanix("E8") & "")) Then
                mOTIn = Val(drBeltanix("T8") & "")
            Else
                Return CaseOT
            End If
            Return T2.AddMinutes(DateDiff(DateInterval.Minute, T2, CaseOT) \ 60 * 60 + mOTIn)
        Else
            ' Any other process type, or a TypeOT of N, falls back to bands 1–4 exactly as the
            ' first branch does.
            n = (DateDiff(DateInterval.Minute, T2, CaseOT) Mod 60)
            If n >= CLng(Val(drBeltanix("S1") & "")) AndAlso n <= CLng(Val(drBeltanix("E1") & "")) Then
                mOTIn = Val(drBeltanix("T1") & "")
            ElseIf n >= CLng(Val(drBeltanix("S2") & "")) AndAlso n <= CLng(Val(drBeltanix("E2") & "")) Then
                mOTIn = Val(drBeltanix("T2") & "")
            ElseIf n >= CLng(Val(drBeltanix("S3") & "")) AndAlso n <= CLng(Val(drBeltanix("E3") & "")) Then
                mOTIn = Val(drBeltanix("T3") & "")
            ElseIf n >= CLng(Val(drBeltanix("S4") & "")) AndAlso n <= CLng(Val(drBeltanix("E4") & "")) Then
                mOTIn = Val(drBeltanix("T4") & "")
            Else
                Return CaseOT
            End If
            Return T2.AddMinutes(DateDiff(DateInterval.Minute, T2, CaseOT) \ 60 * 60 + mOTIn)
        End If
    End Function
    Public Function CkCutOT_BeltanixO(ByVal CaseOT As Date, ByVal T2 As Date) As Date
        '11/01/2017
        Dim mOTOut As Integer
        Dim n As Long
        'xử lý thời gian cua ngay thuc te tang ca muon tren 1 tieng so voi gio ra ca
        If M_Declared.LoginTime.TypeProcess = Add_On.Beltanix Then
            ' If either shift flag is "+", the end time is rounded backward from the first shift's
            ' TimeOut; otherwise it is rounded by the clock minute of CaseOT.
            If (Shift1_Hospital = "+" Or Shift2_Hospital = "+") Then

                ' A CaseOT at or after TimeOut is returned as is.
                If CaseOT < Shift_in_Day1.TimeOut Then
                    n = (DateDiff(DateInterval.Minute, CaseOT, Shift_in_Day1.TimeOut) Mod 60)
                    If n >= CLng(Val(drBeltanix("S5") & "")) AndAlso n <= CLng(Val(drBeltanix("E5") & "")) Then
                        mOTOut = Val(drBeltanix("T5") & "")
                    ElseIf n >= CLng(Val(drBeltanix("S6") & "")) AndAlso n <= CLng(Val(drBeltanix("E6") & "")) Then
                        mOTOut = Val(drBeltanix("T6") & "")
                    ElseIf n >= CLng(Val(drBeltanix("S7") & "")) AndAlso n <= CLng(Val(drBeltanix("E7") & "")) Then
                        mOTOut = Val(drBeltanix("T7") & "")
                    ElseIf n >= CLng(Val(drBeltanix("S8") & "")) AndAlso n <= CLng(Val(drBeltanix("E8") & "")) Then
                        mOTOut = Val(drBeltanix("T8") & "")
                    Else
                        Return CaseOT
                    End If
                    mOTOut = -1 * mOTOut
                    ' The negated band minute pulls the result back from TimeOut. With TimeOut at
                    ' 17:00 and CaseOT at 15:20, n is 40; with a band giving 30, the -100 minute
                    ' gap truncates to -60, and 17:00 minus 60 minus 30 gives 15:30.
                    Return Shift_in_Day1.TimeOut.AddMinutes(DateDiff(DateInterval.Minute, Shift_in_Day1.TimeOut, CaseOT) \ 60 * 60 + mOTOut)
                Else
                    Return CaseOT
                End If
            Else
                Dim mMin As Integer
                ' Here only the minute within the hour of CaseOT is matched, whatever the shift
                ' times are.
                mMin = CaseOT.Minute

                If mMin >= CInt(Val(drBeltanix("S5") & "")) AndAlso mMin <= CInt(Val(drBeltanix("E5") & "")) Then
                    mOTOut = Val(drBeltanix("T5") & "")
                ElseIf mMin >= CInt(Val(drBeltanix("S6") & "")) AndAlso mMin <= CInt(Val(drBeltanix("E6") & "")) Then
                    mOTOut = Val(drBeltanix("T6") & "")
                ElseIf mMin >= CInt(Val(drBeltanix("S7") & "")) AndAlso mMin <= CInt(Val(drBeltanix("E7") & "")) Then
                    mOTOut = Val(drBeltanix("T7") & "")
                ElseIf mMin >= CInt(Val(drBeltanix("S8") & "")) AndAlso mMin <= CInt(Val(drBeltanix("E8") & "")) Then
                    mOTOut = Val(drBeltanix("T8") & "")
                Else
                    Return CaseOT
                End If
                ' The Date constructor accepts only minutes 0 to 59, so a band value of 60 becomes
                ' the start of the next hour: 18:52 in a 45–59 band giving 60 returns 19:00.
                If mOTOut = 60 Then
                    Return New Date(CaseOT.Year, CaseOT.Month, CaseOT.Day, CaseOT.Hour, 0, 0).AddHours(1)
                End If
                ' Other band values set the minute directly and drop the seconds: 18:52 with a
                ' band giving 30 returns 18:30.
                Return New Date(CaseOT.Year, CaseOT.Month, CaseOT.Day, CaseOT.Hour, mOTOut, 0)
            End If
        Else
            ' Here n is the remainder of the minutes from CaseOT up to T2, but the result is still
            ' built on CaseOT's own hour.
            n = (DateDiff(DateInterval.Minute, CaseOT, T2) Mod 60)
            If n >= CLng(Val(drBeltanix("S5") & "")) AndAlso n <= CLng(Val(drBeltanix("E5") & "")) Then
                mOTOut = Val(drBeltanix("T5") & "")
            ElseIf n >= CLng(Val(drBeltanix("S6") & "")) AndAlso n <= CLng(Val(drBeltanix("E6") & "")) Then
                mOTOut = Val(drBeltanix("T6") & "")
            ElseIf n >= CLng(Val(drBeltanix("S7") & "")) AndAlso n <= CLng(Val(drBeltanix("E7") & "")) Then
                mOTOut = Val(drBeltanix("T7") & "")
            ElseIf n >= CLng(Val(drBeltanix("S8") & "")) AndAlso n <= CLng(Val(drBeltanix("E8") & "")) Then
                mOTOut = Val(drBeltanix("T8") & "")
            Else
                Return CaseOT
            End If

            If mOTOut = 60 Then
                Return New Date(CaseOT.Year, CaseOT.Month, CaseOT.Day, CaseOT.Hour, 0, 0).AddHours(1)
            Else
                Return New Date(CaseOT.Year, CaseOT.Month, CaseOT.Day, CaseOT.Hour, mOTOut, 0)
            End If
        End If
    End Function

End Class
