' Computes one day's credited work minutes (C_inc), deduction minutes (C_Dec), their "H:MM" text
' forms, overtime buckets and late counters for the current employee. All methods read and write
' shared state: Process_in_Day holds the punches and results, Shift_in_Day1 holds the shift and
' break times, and drEmp, drCompanySetup and Companysetup supply rates. A missing punch is a
' DateTime equal to Nothing, which is the default 01/01/0001. Option Compare Text makes the TypeOT
' tests such as "N", "H" and "HD" case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports TimeAtt.Utility
Imports System.Math
Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Credits whole shift halves rather than actual punch spans. Any punch-in before break start
    ''' earns shift TimeIn to TimebreakS, and any punch-out after break end earns TimebreakE to
    ''' shift TimeOut. For a shift of 08:00–17:00 with a break of 12:00–13:00, a punch-in at 08:30
    ''' and a punch-out at 16:00 still give 240 + 180 = 420.
    ''' </summary>
    Sub Cal_WorkDay_Hour()
        Dim timeTmp As DateTime
        Dim CheckImsi As Integer = 0
        If Not Process_in_Day.Time_in = Nothing And Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
            timeTmp = Shift_in_Day1.TimeIn
            CheckImsi = DateDiff(DateInterval.Minute, timeTmp, Shift_in_Day1.TimebreakS)
        End If
        If Not Process_in_Day.Time_Out = Nothing And Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE Then
            timeTmp = Shift_in_Day1.TimeOut
            CheckImsi = CheckImsi + DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, timeTmp)
        End If

        Process_in_Day.C_inc = CheckImsi
        ' Integer division and Mod 60 build the text, so 485 minutes becomes "8:05".
        Process_in_Day.C_incS = "" & CheckImsi \ 60 & ":" & Format(CheckImsi Mod 60, "00")
        Process_in_Day.C_Dec = 0
    End Sub
#Region "Change OT"
    ''' <summary>
    ''' On normal days only, when the employee's S_OTBPlus value equals the first company OT rate,
    ''' the OTH2 minutes are added into OTH1 and OTH2 is emptied.
    ''' </summary>
    Public Sub ObmevikOT_rennovo()
        If Not Process_in_Day.TypeOT = "N" Then Exit Sub
        ' Any exception, for example from a missing column, is swallowed, and the minutes stay as
        ' they were.
        Try
            If Val(drEmp("S_OTBPlus") & "") = Companysetup.OT(1) Then
                Process_in_Day.OTH1 += Process_in_Day.OTH2
                Process_in_Day.OTH2 = 0
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "Bath Per Hour Holimonth"

    ''' <summary>
    ''' Counts worked minutes inside the shift, excluding the break, for a day with both punches. It
    ''' then sends those minutes to C_inc on normal days, or to an OTH bucket on "H" and "HD" days,
    ''' and records lateness and the Special2 pay.
    ''' </summary>
    Sub Cal_soltazo()
        Dim CheckImsi As Integer = 0
        Dim timeTmp As DateTime
        Dim RatOT6_Sp(2) As Double
        Dim SF_travel() As String
        Dim CheckImsiSF As Double
        ' A day missing either punch counts as absent, and the full shift length becomes the
        ' deduction.
        If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then   ''Absent
            Process_in_Day.C_inc = 0
            Process_in_Day.C_incS = ""
            Process_in_Day.C_Dec = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut)
            ' A shift whose TimeOut is before its TimeIn gives a negative length, which is cut to
            ' 0; C_DecS is then left as it was.
            If Process_in_Day.C_Dec < 0 Then
                Process_in_Day.C_Dec = 0
            Else
                Process_in_Day.C_DecS = Val(Process_in_Day.C_Dec \ 60) & ":" & Format(Process_in_Day.C_Dec Mod 60, "00")
            End If
        Else
            If Process_in_Day.TypeOT = "HD" And Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing Then
                Process_in_Day.C_inc = 0
                Process_in_Day.C_incS = ""
            End If
            ' The morning segment starts at the later of the punch-in and shift TimeIn, so early
            ' arrival earns nothing extra.
            If Not Process_in_Day.Time_in = Nothing And Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
                If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                    timeTmp = Shift_in_Day1.TimeIn
                Else
                    timeTmp = Process_in_Day.Time_in
                End If
                ' For the day's second shift, when the previous shift ended exactly at this
                ' shift's start, a later punch-in is still credited from shift TimeIn. This avoids
                ' losing minutes between back-to-back shifts.
                If Process_in_Day.OrderShift_in_day = "2" Then
                    If tmpShift_1_old.T_TimeOut = Shift_in_Day1.TimeIn And timeTmp > Shift_in_Day1.TimeIn Then
                        timeTmp = Shift_in_Day1.TimeIn
                    End If
                End If
                CheckImsi = DateDiff(DateInterval.Minute, timeTmp, Shift_in_Day1.TimebreakS)
            End If
            ' The afternoon segment ends at the earlier of the punch-out and shift TimeOut, so
            ' staying late adds nothing here.
            If Not Process_in_Day.Time_Out = Nothing And Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE Then
                If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                    timeTmp = Shift_in_Day1.TimeOut
                Else
                    timeTmp = Process_in_Day.Time_Out
                End If
                CheckImsi = CheckImsi + DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, timeTmp)
            End If
            ' A day with both punches keeps no deduction, so C_DecS ends empty.
            Process_in_Day.C_Dec = 0
            If Process_in_Day.C_Dec > 0 Then
                If Process_in_Day.C_Dec >= DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut) Then
                    Process_in_Day.C_Dec = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut)
                End If
                Process_in_Day.C_DecS = Val(Process_in_Day.C_Dec \ 60) & ":" & Format(Process_in_Day.C_Dec Mod 60, "00")
            Else
                Process_in_Day.C_DecS = ""
            End If
            ' Lateness is recorded only on non-normal days and only for arrivals before the break.
            ' The counting is inclusive: with Sine_Late at 08:05 and a punch-in at 08:10,
            ' Late_Total is 5 + 1 = 6.
            If Not Process_in_Day.TypeOT = "N" Then
                If Not Process_in_Day.Time_in = Nothing Then
                    If Process_in_Day.Time_in > Shift_in_Day1.Sine_Late And Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
                        Process_in_Day.Late_Total = DateDiff(DateInterval.Minute, Shift_in_Day1.Sine_Late, Process_in_Day.Time_in) + 1
                        Process_in_Day.Late_TimeIn_Cut = Process_in_Day.Late_Total
                        Process_in_Day.C_Late = 1
                    End If
                End If
            End If
            ' The company SF_travel setting is split on commas. The "H" case reads field index 1
            ' and the "HD" case reads index 3, so the setting needs at least four fields for
            ' holiday days or indexing raises.
            SF_travel = Split(drCompanySetup("SF_travel") & "", ",") 'SF,F ,Trangel,OTOT1, OT2,OT3, OT4, OT5
            ' Lateness after the break is subtracted from the credited minutes before they are
            ' assigned anywhere.
            If Process_in_Day.LateBreak_Total > 0 Then CheckImsi -= Process_in_Day.LateBreak_Total
            Select Case Process_in_Day.TypeOT
                Case "N"
                    Process_in_Day.C_inc = CheckImsi
                    ' When the result is 0 or less, C_incS keeps whatever text it already had.
                    If Process_in_Day.C_inc > 0 Then
                        Process_in_Day.C_incS = "" & CheckImsi \ 60 & ":" & Format(CheckImsi Mod 60, "00")
                    End If
                Case "H"
                    Process_in_Day.C_inc = 0
                    Process_in_Day.C_incS = ""
                    ' The rate in field 1 is matched against company OT rates 1 to 5 in order, and
                    ' the minutes go to the first matching OTH bucket. If SF_travel(1) is "2" and
                    ' only OT(2) equals 2, OTH2 gets the minutes; with no match, no bucket is
                    ' written.
                    If CheckImsi > 0 Then
                        CheckImsiSF = Val(SF_travel(1) & "")
                        If CheckImsiSF = Companysetup.OT(1) Then
                            Process_in_Day.OTH1 = CheckImsi
                        ElseIf CheckImsiSF = Companysetup.OT(2) Then
                            Process_in_Day.OTH2 = CheckImsi
                        ElseIf CheckImsiSF = Companysetup.OT(3) Then
                            Process_in_Day.OTH3 = CheckImsi
                        ElseIf CheckImsiSF = Companysetup.OT(4) Then
                            Process_in_Day.OTH4 = CheckImsi
                        ElseIf CheckImsiSF = Companysetup.OT(5) Then
                            Process_in_Day.OTH5 = CheckImsi
                        End If
                    End If

                Case "HD"
                    Process_in_Day.C_inc = 0
                    Process_in_Day.C_incS = ""
                    ' Unlike "H", there is no positive check here, so zero or negative minutes are
                    ' still written to the matched bucket.
                    CheckImsiSF = Val(SF_travel(3) & "")
                    If CheckImsiSF = Companysetup.OT(1) Then
                        Process_in_Day.OTH1 = CheckImsi
                    ElseIf CheckImsiSF = Companysetup.OT(2) Then
                        Process_in_Day.OTH2 = CheckImsi
                    ElseIf CheckImsiSF = Companysetup.OT(3) Then
                        Process_in_Day.OTH3 = CheckImsi
                    ElseIf CheckImsiSF = Companysetup.OT(4) Then
                        Process_in_Day.OTH4 = CheckImsi
                    ElseIf CheckImsiSF = Companysetup.OT(5) Then
                        Process_in_Day.OTH5 = CheckImsi
                    End If
            End Select
            Process_in_Day.Special2 = 0
            ' Special2 is the employee's Special1 hourly amount times the credited hours. For
            ' example, Special1 = 50 and 450 minutes give 50 × 7.5 = 375, rounded through the
            ' CkDigi format.
            If Val(drEmp("Special1") & "") > 0 Then
                If Not Process_in_Day.Time_in = Nothing And Not Process_in_Day.Time_Out = Nothing Then
                    Process_in_Day.Special2 = Val(drEmp("Special1") & "") * (CheckImsi / 60)
                    Process_in_Day.Special2 = Format(Process_in_Day.Special2, CkDigi)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' For employees flagged CK_RAM_Saturday on normal days, replaces the day's results with the
    ''' raw punch span as work time and zeroes every overtime, deduction, late and early-leave
    ''' field. Anything written to those fields before this call is discarded.
    ''' </summary>
    Sub Cal_zenlavo()
        If (drEmp("CK_RAM_Saturday") = True And Process_in_Day.TypeOT = "N") Then
            If Not Process_in_Day.Time_in = Nothing And Not Process_in_Day.Time_Out = Nothing Then
                ' The whole span from punch-in to punch-out is counted, with no clamping to the
                ' shift and no break removed; 08:10–17:40 gives 570.
                Process_in_Day.C_inc = DateDiff(DateInterval.Minute, Process_in_Day.Time_in, Process_in_Day.Time_Out)
                If Process_in_Day.C_inc > 0 Then
                    Process_in_Day.C_incS = "" & Process_in_Day.C_inc \ 60 & ":" & Format(Process_in_Day.C_inc Mod 60, "00")
                End If
            Else
                Process_in_Day.C_inc = 0
                Process_in_Day.C_incS = ""
            End If

            Process_in_Day.OTA1 = 0
            Process_in_Day.OTA2 = 0
            Process_in_Day.OTA3 = 0
            Process_in_Day.OTA4 = 0
            Process_in_Day.OTA5 = 0
            Process_in_Day.OTA6 = 0
            Process_in_Day.OT_AB = 0
            Process_in_Day.OTB1 = 0
            Process_in_Day.OTB2 = 0
            Process_in_Day.OTB3 = 0
            Process_in_Day.OTB4 = 0
            Process_in_Day.OTB5 = 0
            Process_in_Day.OTB6 = 0
            Process_in_Day.OT_BB = 0
            Process_in_Day.OTH1 = 0
            Process_in_Day.OTH2 = 0
            Process_in_Day.OTH3 = 0
            Process_in_Day.OTH4 = 0
            Process_in_Day.OTH5 = 0
            Process_in_Day.OTH6 = 0
            Process_in_Day.OT_HB = 0
            Process_in_Day.OTHH1 = 0
            Process_in_Day.OTHH2 = 0
            Process_in_Day.OTHH3 = 0
            Process_in_Day.OTHH4 = 0
            Process_in_Day.OTHH5 = 0
            Process_in_Day.OTHH6 = 0
            Process_in_Day.OT_HHB = 0
            Process_in_Day.OTP1 = 0
            Process_in_Day.OTP2 = 0
            Process_in_Day.OTP3 = 0
            Process_in_Day.OTP4 = 0
            Process_in_Day.OTP5 = 0
            Process_in_Day.OTP6 = 0
            Process_in_Day.C_Dec = 0
            Process_in_Day.C_DecS = ""
            Process_in_Day.Beforce_Total = 0
            Process_in_Day.Late_Total = 0
            Process_in_Day.C_Beforce = 0
            Process_in_Day.C_Late = 0
            Process_in_Day.Beforce_TimeOut_Cut = 0
            Process_in_Day.BeforceBreak_Total = 0
            Process_in_Day.Late_TimeIn_Cut = 0
            Process_in_Day.LateBreak_Total = 0
        End If
    End Sub
    ''' <summary>
    ''' Pays by the hour. It forces weekends to the "H" type and credits shift minutes the same way
    ''' as Cal_soltazo, without the second-shift rule or the late-break subtraction. It then
    ''' multiplies those minutes by the employee's per-minute rate for the day type and stores the
    ''' amount in OT_HB.
    ''' </summary>
    Sub Cal_BathPerHourHospital_rennovo()
        Dim timeTmp As DateTime
        Dim CheckImsi As Integer = 0
        Dim RatOT6_Sp(2) As Double
        If Process_in_Day.Time_in = Nothing Or Process_in_Day.Time_Out = Nothing Then   ''Absent
            Process_in_Day.C_inc = 0
            Process_in_Day.C_incS = ""
            ' Unlike Cal_soltazo, a negative shift length is not cut to 0 here.
            Process_in_Day.C_Dec = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut)
            Process_in_Day.C_DecS = Val(Process_in_Day.C_Dec \ 60) & ":" & Format(Process_in_Day.C_Dec Mod 60, "00")
        Else
            ' A Saturday or Sunday overrides any TypeOT set earlier, so the "H" rate and the late
            ' check apply.
            If Process_in_Day.WorkDay.DayOfWeek = DayOfWeek.Saturday Or Process_in_Day.WorkDay.DayOfWeek = DayOfWeek.Sunday Then
                Process_in_Day.TypeOT = "H"
            End If

            If Process_in_Day.TypeOT = "HD" And Process_in_Day.Time_in = Nothing And Process_in_Day.Time_Out = Nothing Then
                Process_in_Day.C_inc = 0
                Process_in_Day.C_incS = ""
            End If

            ' C_Dec here is whatever earlier processing left, capped at the full shift length
            ' before it is formatted.
            If Process_in_Day.C_Dec > 0 Then
                If Process_in_Day.C_Dec >= DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut) Then
                    Process_in_Day.C_Dec = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimeOut)
                End If
                Process_in_Day.C_DecS = Val(Process_in_Day.C_Dec \ 60) & ":" & Format(Process_in_Day.C_Dec Mod 60, "00")
            Else
                Process_in_Day.C_DecS = ""
            End If

            RatOT6_Sp(0) = 0
            ' Each hourly rate is divided by 60 to get a per-minute rate. A missing column or an
            ' unmatched type leaves the rate at 0.
            Try
                If Process_in_Day.TypeOT = "N" Then RatOT6_Sp(0) = Val(drEmp("RatOT6_SP1") & "") / 60
                If Process_in_Day.TypeOT = "H" Then RatOT6_Sp(0) = Val(drEmp("RatOT6_SP2") & "") / 60
                If Process_in_Day.TypeOT = "HD" Then RatOT6_Sp(0) = Val(drEmp("RatOT6_SP3") & "") / 60
            Catch ex As Exception
            End Try
            If Not Process_in_Day.Time_in = Nothing And Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
                If Process_in_Day.Time_in <= Shift_in_Day1.TimeIn Then
                    timeTmp = Shift_in_Day1.TimeIn
                Else
                    timeTmp = Process_in_Day.Time_in
                End If
                CheckImsi = DateDiff(DateInterval.Minute, timeTmp, Shift_in_Day1.TimebreakS)
            End If

            If Not Process_in_Day.Time_Out = Nothing And Process_in_Day.Time_Out > Shift_in_Day1.TimebreakE Then
                If Process_in_Day.Time_Out >= Shift_in_Day1.TimeOut Then
                    timeTmp = Shift_in_Day1.TimeOut
                Else
                    timeTmp = Process_in_Day.Time_Out
                End If
                CheckImsi = CheckImsi + DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, timeTmp)
            End If
            ' For example, RatOT6_SP2 = 120 on an "H" day with 480 credited minutes gives 2 × 480
            ' = 960.
            RatOT6_Sp(0) = RatOT6_Sp(0) * CheckImsi

            Process_in_Day.C_inc = CheckImsi
            If Process_in_Day.C_inc > 0 Then
                Process_in_Day.C_incS = "" & CheckImsi \ 60 & ":" & Format(CheckImsi Mod 60, "00")
            End If
            Process_in_Day.C_Dec = 0
            ' The pay amount, not minutes, is stored in OT_HB, rounded through the CkDigi format.
            Process_in_Day.OT_HB = Format(RatOT6_Sp(0), CkDigi)
            If Not Process_in_Day.TypeOT = "N" Then
                If Not Process_in_Day.Time_in = Nothing Then
                    If Process_in_Day.Time_in > Shift_in_Day1.Sine_Late And Process_in_Day.Time_in < Shift_in_Day1.TimebreakS Then
                        Process_in_Day.Late_Total = DateDiff(DateInterval.Minute, Shift_in_Day1.Sine_Late, Process_in_Day.Time_in) + 1
                        Process_in_Day.Late_TimeIn_Cut = Process_in_Day.Late_Total
                        Process_in_Day.C_Late = 1
                    End If
                End If
            End If
        End If
    End Sub
#End Region

End Class
