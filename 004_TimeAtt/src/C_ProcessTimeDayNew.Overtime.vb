' Computes one day's overtime buckets for one shift slot of an employee, leaving the results in
' the shared Process_in_Day record rather than returning them. CalOT zeroes every bucket and
' applies process-type early exits. It then decides whether the person is eligible for OT and
' builds a C_OT helper. Next it either runs the OT_1 to OT_5 routines for a typed shift or hands
' off to CalOTH. Several branches temporarily replace Time_in or Time_Out and restore them later,
' so substitution and restore must stay paired. CkOT_GalveVex_Clinic and CutTimeValvinia adjust
' OTB values and the out time around that flow.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' OrderinDay "1" uses CK_OT1 plus the automatic-by-employee override, and any other value uses
    ''' CK_OT2.
    ''' </summary>
    Sub CalOT(ByVal Tdate As Date, ByVal OrderinDay As String)
        Dim ckOTPerson As Boolean
        ' Every bucket is reset first so values from a previous day or slot cannot carry into an
        ' early exit below.
        ckOTS_Prirovex = 0
        ckOTE_Prirovex = 0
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

        If LoginTime.TypeProcess = EmName_VB.P133_TorroNex And drEmp("CkTimeIn") = False And drEmp("CkTimeOut") = False Then
            Call Ck_OTNormal_TorroNex(1)
        End If
        ' For these process types, a missing punch ends the calculation with every bucket left at
        ' zero.
        If (LoginTime.TypeProcess = EmName_VB.P150_DorviTra Or LoginTime.TypeProcess = 181 Or LoginTime.TypeProcess = 91 Or LoginTime.TypeProcess = 245) Then
            If Process_in_Day.Time_in = (Nothing) Or Process_in_Day.Time_Out = (Nothing) Then Exit Sub
        End If

        ' If reading ck_notCalOTH_HD fails, the error is swallowed and the check is skipped
        ' instead of stopping the calculation. When the flag is set, a non-normal day with both
        ' punches gets no OT.
        Try
            If drCutTime("ck_notCalOTH_HD") = True Then
                If Process_in_Day.TypeOT <> "N" And (Process_in_Day.Time_in <> (Nothing) And Process_in_Day.Time_Out <> (Nothing)) Then Exit Sub
            End If
        Catch ex As Exception
        End Try

        If LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Then
            If Process_in_Day.CkNO_TimeIn = True Then Exit Sub
            If Process_in_Day.CkNO_TimeOut = True Then Exit Sub

        End If

        If LoginTime.TypeProcess = 46 And PersonID_Time.Ck_Holiday_in_Day = True Then Exit Sub

        If OrderinDay = "1" Then
            ckOTPerson = PersonID_Time.CK_OT1

            If ckotAutobyEmp(2) = True And Process_in_Day.TypeOT <> "N" Then ckOTPerson = True
        Else
            ckOTPerson = PersonID_Time.CK_OT2
        End If
        ' Under Option Strict Off, assigning 0 to this Boolean makes it False.
        If LoginTime.TypeProcess = EmName_VB.P38_TORRONEX And Process_in_Day.TypeOT = "H" Then ckOTPerson = 0
        ' A fresh C_OT is built on each call, and New_OTNormal runs on Shift_in_Day1 before any
        ' OT_ routine uses it.
        Cal_OT_person = New C_OT(Companysetup)

        If LoginTime.TypeProcess = 4 And Process_in_Day.TypeOT <> "N" Then
            Call Cal_OT_person.CKL3_F3(Process_in_Day)
        End If


        ckOTperShift_byHospital = False
        'Shift_in_Day1("Shift_Type")=True=> la dang tinh theo ca => neu lam them tiep theo cac ngay nghi islamic
        Cal_OT_person.New_OTNormal(Shift_in_Day1, Tdate)
        ' For type 51 on non-normal days, the punches are rounded by ObmevikTime_MinuteS and the
        ' originals are kept in TmpTime_In and TmpTime_Out. The block near the end of CalOT
        ' restores them. The early exit for normal days happens before any substitution, so
        ' nothing is left to restore.
        If LoginTime.TypeProcess = 51 Then
            If Process_in_Day.TypeOT <> "N" Then
                If Process_in_Day.Time_in <> Nothing Then
                    Process_in_Day.TmpTime_In = Process_in_Day.Time_in
                    Process_in_Day.Time_in = ObmevikTime_MinuteS(Process_in_Day.Time_in, 0)
                End If
                If Process_in_Day.Time_Out <> Nothing Then
                    Process_in_Day.TmpTime_Out = Process_in_Day.Time_Out
                    Process_in_Day.Time_Out = ObmevikTime_MinuteS(Process_in_Day.Time_Out, 1)
                End If
            End If
            If Process_in_Day.TypeOT = "N" Then
                If CkTimeRealVelnoRio(0) = True Then Exit Sub
            End If

        End If
        If Shift_in_Day1.Shift_Type = True Then
            'OT_1=>  OT B1-->B6
            'OT_2=>  field OTA
            ' OT_4=>field OTH
            OT_1(Tdate)
            ' When the current slot's shift is marked "+", OT_2, OT_5 and OT_3 run with
            ' eligibility forced to True whatever ckOTPerson says.
            If LoginTime.Type_CaseProgram = 1 And LoginTime.TypeProcess <> 12 And _
            ((Shift1_Hospital = "+" And Process_in_Day.OrderShift_in_day = "1") Or (Shift2_Hospital = "+" And Process_in_Day.OrderShift_in_day = "2")) Then
                If LoginTime.TypeProcess = 46 Then
                    If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                        OT_2(Tdate, True)
                        OT_5(Tdate)
                        OT_3(Tdate, True)
                    End If
                ElseIf LoginTime.TypeProcess = 167 Then
                    ' Type 167 computes OT from the scheduled shift times instead of the punches,
                    ' restores the punches, and exits before OT_4 and the later steps.
                    If Process_in_Day.Time_in <> Nothing Or Process_in_Day.Time_Out <> Nothing Then
                        Dim TmpTimeEE(2) As Date
                        TmpTimeEE(1) = Process_in_Day.Time_in : TmpTimeEE(2) = Process_in_Day.Time_Out
                        Process_in_Day.Time_in = Shift_in_Day1.TimeIn
                        Process_in_Day.Time_Out = Shift_in_Day1.TimeOut
                        OT_2(Tdate, True)
                        OT_5(Tdate)
                        OT_3(Tdate, True)
                        Process_in_Day.Time_in = TmpTimeEE(1)
                        Process_in_Day.Time_Out = TmpTimeEE(2)
                        Exit Sub
                    End If
                Else
                    OT_2(Tdate, True)
                    OT_5(Tdate)
                    OT_3(Tdate, True)
                End If

            Else
                OT_2(Tdate, ckOTPerson) 'OTA
                OT_5(Tdate)
                OT_3(Tdate, ckOTPerson) 'OTHH
                ' The punches are recorded as RequiemOTS_In and RequiemOTS_Out only when the
                ' person is eligible on a non-normal day.
                If ckOTPerson = True And Process_in_Day.TypeOT <> "N" Then
                    If Process_in_Day.Time_in <> Nothing Then Process_in_Day.RequiemOTS_In = Process_in_Day.Time_in
                    If Process_in_Day.Time_Out <> Nothing Then Process_in_Day.RequiemOTS_Out = Process_in_Day.Time_Out
                End If
            End If


            ' For type 192 in the second slot with both punches, OT_2 and OT_3 run again with
            ' eligibility forced to True, and the exit skips OT_4.
            If LoginTime.TypeProcess = 192 And Process_in_Day.OrderShift_in_day = "2" Then
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                    Dim TmpTimeEE(2) As Date
                    OT_2(Tdate, True)
                    OT_3(Tdate, True)
                    Exit Sub
                End If
            End If

            If LoginTime.TypeProcess = 83 Then
                '   19h -19h30 kg tinh OT
                TmpTimeValvinia = Process_in_Day.Time_Out
                TmpTimeValviniaAdd = 0
                CutTimeValvinia()
                OT_4(Tdate, ckOTPerson)
                Process_in_Day.Time_Out = TmpTimeValvinia
            Else
                OT_4(Tdate, ckOTPerson)
            End If
            Select Case LoginTime.TypeProcess

                Case EmName_VB.P275_LANLENEX_OTON
                    Call OT_Other(Tdate)
                Case 375
                    Call OT_Other(Tdate)
                Case Else

            End Select
        Else 'Tinh theo OTH

            ' A shift without Shift_Type set skips the OT_ routines entirely and is handled by
            ' CalOTH.
            Call CalOTH(Tdate)

        End If

        If LoginTime.TypeProcess = EmName_VB.P209_FenviVik Then
            Call CkOT_GalveVex_Clinic()
        End If

        If LoginTime.TypeProcess = 51 Then
            If Process_in_Day.TypeOT <> "N" Then
                If Process_in_Day.Time_in <> Nothing Then
                    Process_in_Day.Time_in = Process_in_Day.TmpTime_In
                    Process_in_Day.TmpTime_In = Nothing
                End If
                If Process_in_Day.Time_Out <> Nothing Then
                    Process_in_Day.Time_Out = Process_in_Day.TmpTime_Out
                    Process_in_Day.TmpTime_Out = Nothing
                End If
            End If
        End If
    End Sub

    Sub CkOT_GalveVex_Clinic()
        ' InStr returns 0 when the shift code is not in GalveVexShift, and 0 equals Nothing
        ' here, so unlisted shifts keep their computed OTB values.
        If InStr("" & GalveVexShift, Process_in_Day.ShiftDay) = Nothing Then Exit Sub

        ' All six OTB buckets are summed so they can be replaced by a single banded value.
        Dim SumOT As Integer = Process_in_Day.OTB1 + Process_in_Day.OTB2 + _
                        Process_in_Day.OTB3 + Process_in_Day.OTB4 + Process_in_Day.OTB5 + _
                        Process_in_Day.OTB6
        ' A zero start for the first band turns the banding off.
        If GalveVexS(1) = 0 Then Exit Sub
        ' Once the sum reaches the first band start, every OTB bucket is cleared. OTB1 then takes
        ' GalveVexH of the first band i (1 to 8) where GalveVexS(i) <= sum < GalveVexE(i).
        ' Example: with a sum of 150 and band 1 running from 120 to 180 with H of 120, OTB1
        ' becomes 120. If no band matches, all OTB buckets stay zero.
        If SumOT >= GalveVexS(1) Then
            Process_in_Day.OTB1 = 0
            Process_in_Day.OTB2 = 0
            Process_in_Day.OTB3 = 0
            Process_in_Day.OTB4 = 0
            Process_in_Day.OTB5 = 0
            Process_in_Day.OTB6 = 0
            For i As Integer = 1 To 8
                If SumOT >= GalveVexS(i) And SumOT < GalveVexE(i) Then
                    Process_in_Day.OTB1 = GalveVexH(i)
                    Exit For
                End If
            Next

        End If
    End Sub


    Sub CutTimeValvinia()
        ' Sorting on Shift_Code lets Find look up the current shift row. Find returns -1 when the
        ' code is absent, which leaves Time_Out unchanged.
        Dim dv As New DataView(ds_Table.Tables("TAM_Shift"))
        dv.Sort = "Shift_Code"
        Dim Vitri As Double, sArray() As String
        Vitri = dv.Find(Process_in_Day.ShiftDay)
        If Vitri >= 0 Then
            If Trim(dv(Vitri)("ValviNiaShift") & "") <> "" Then
                ' ValviNiaShift is expected as "HH:mm;minutes". The zero-padded HH:mm text compares
                ' correctly as a string. Example: "19:00;30" with an out time of 19:10 gives
                ' 19:40.
                sArray = Split(dv(Vitri)("ValviNiaShift"), ";")
                If Format(Process_in_Day.Time_Out, "HH:mm") >= sArray(0) Then
                    ' TmpTimeValviniaAdd records the minutes added, and the caller sets it to 0
                    ' beforehand. Val turns non-numeric text into 0, which adds nothing.
                    TmpTimeValviniaAdd = Val(sArray(1))
                    Process_in_Day.Time_Out = Process_in_Day.Time_Out.AddMinutes(TmpTimeValviniaAdd)
                End If
            End If
        End If
    End Sub

End Class
