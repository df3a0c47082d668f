' These routines adjust one employee's working day, held in the shared Process_in_Day and
' Shift_in_Day1 fields. They regroup holiday overtime across the bands OTH1–OTH5, price those
' bands into OTP amounts, snap values to configured range tables (SB1–SB4 and CutOTD), and adjust
' the daily food value. Most members write their results straight back into Process_in_Day;
' Cal_LateDORVALOR, Cut_SB and Cut_OTP are lookups that only return a value. Cal_DalveZaGroup
' prices whatever OTH values are present, so band regrouping has to run before it for the change
' to be paid. Option Compare Text makes comparisons such as TypeOT = "N" and TypeProcessSalary =
' "M" case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Imports System.Threading
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic

Partial Public Class C_ProcessTimeDayNew

    ''' <summary>
    ''' Merges the five holiday bands into one band, capped at the shift's net working minutes, and
    ''' moves any excess into OTH5.
    ''' </summary>
    Sub OT_Holiday_Ark()
        Dim tgian As Integer = 0
        Dim OT_FF As Double = 0
        Dim OT_HK As Double = 0

        OT_HK = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5
        ' The total equals a single band when all the other bands sum to zero, so a day already
        ' held in one band is left unchanged.
        If OT_HK = Process_in_Day.OTH1 Then Exit Sub
        If OT_HK = Process_in_Day.OTH2 Then Exit Sub
        If OT_HK = Process_in_Day.OTH3 Then Exit Sub
        If OT_HK = Process_in_Day.OTH4 Then Exit Sub
        If OT_HK = Process_in_Day.OTH5 Then Exit Sub
        If OT_HK <= 0 Then Exit Sub


        tgian = 0
        ' The shift's net working minutes: start to break start, plus break end to end. The band
        ' total is compared directly against this minute count.
        tgian = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS)
        tgian += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut)

        If OT_HK <= tgian Then
            ' The whole total fits within the shift, so it is placed in the first band that has a
            ' positive value.
            MovOT_VelnoRio(OT_HK)
        Else
            ' In each single-line If, every statement after Then is conditional. The first
            ' positive band among OTH1–OTH4 takes tgian and zeroes the others, so the later checks
            ' see zeros and do nothing.
            If Process_in_Day.OTH1 > 0 Then Process_in_Day.OTH1 = tgian : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0
            If Process_in_Day.OTH2 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = tgian : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0
            If Process_in_Day.OTH3 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = tgian : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0
            If Process_in_Day.OTH4 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = tgian : Process_in_Day.OTH5 = 0
            ' Example: OTH1=300 and OTH3=240 give a total of 540, and tgian=480. The result is
            ' OTH1=480, OTH3=0 and OTH5=60.
            Process_in_Day.OTH5 = OT_HK - tgian
        End If

    End Sub
    ''' <summary>
    ''' Does the same merge as OT_Holiday_Ark, but it skips TypeOT "N", also runs when only one band
    ''' is set, and adds the excess to OTH4 instead of OTH5.
    ''' </summary>
    Sub OT_HolidayF_N()
        Dim tgian As Integer = 0
        Dim OT_FF As Double = 0
        Dim OT_HK As Double = 0

        If Process_in_Day.TypeOT = "N" Then Exit Sub
        OT_HK = Process_in_Day.OTH1 + Process_in_Day.OTH2 + Process_in_Day.OTH3 + Process_in_Day.OTH4 + Process_in_Day.OTH5
        If OT_HK <= 0 Then Exit Sub


        tgian = 0
        tgian = DateDiff(DateInterval.Minute, Shift_in_Day1.TimeIn, Shift_in_Day1.TimebreakS)
        tgian += DateDiff(DateInterval.Minute, Shift_in_Day1.TimebreakE, Shift_in_Day1.TimeOut)

        If OT_HK <= tgian Then
            MovOT_VelnoRio(OT_HK)
        Else
            If Process_in_Day.OTH1 > 0 Then Process_in_Day.OTH1 = tgian : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0
            If Process_in_Day.OTH2 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = tgian : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0
            If Process_in_Day.OTH3 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = tgian : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0
            If Process_in_Day.OTH4 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = tgian : Process_in_Day.OTH5 = 0
            ' This only fires when OTH1–OTH4 were all zero, because an earlier match would have
            ' zeroed OTH5.
            If Process_in_Day.OTH5 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = tgian
            ' Example: with only OTH5=600 and tgian=480, OTH5 becomes 480 and OTH4 becomes 120.
            ' With only OTH1=500, OTH1 becomes 480 and OTH4 becomes 20.
            Process_in_Day.OTH4 += OT_HK - tgian
        End If

    End Sub

    ''' <summary>
    ''' Puts OT into the first band, in order 1 to 5, that is currently positive, and zeroes the
    ''' rest. If no band is positive, nothing changes.
    ''' </summary>
    Sub MovOT_VelnoRio(ByVal OT As Double)
        If Process_in_Day.OTH1 > 0 Then Process_in_Day.OTH1 = OT : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0 : Exit Sub
        If Process_in_Day.OTH2 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = OT : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0 : Exit Sub
        If Process_in_Day.OTH3 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = OT : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = 0 : Exit Sub
        If Process_in_Day.OTH4 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = OT : Process_in_Day.OTH5 = 0 : Exit Sub
        If Process_in_Day.OTH5 > 0 Then Process_in_Day.OTH1 = 0 : Process_in_Day.OTH2 = 0 : Process_in_Day.OTH3 = 0 : Process_in_Day.OTH4 = 0 : Process_in_Day.OTH5 = OT : Exit Sub
    End Sub
    ''' <summary>
    ''' Clears the STimeinout entry that matches an unset break time: index 4 for the break end and
    ''' index 3 for the break start.
    ''' </summary>
    Sub Shift_to_Shift()
        If Process_in_Day.TimebreakE = Nothing Then
            Process_in_Day.STimeinout(4) = 0
        End If
        If Process_in_Day.TimebreakS = Nothing Then
            Process_in_Day.STimeinout(3) = 0
        End If
    End Sub
    ''' <summary>
    ''' SB1 is read as five triples of (low, high, replacement). The first inclusive range that
    ''' contains caseB returns its replacement; otherwise caseB is returned unchanged.
    ''' </summary>
    Function Cal_LateDORVALOR(ByVal caseB As Double) As Double
        Select Case caseB
            ' Appending "" before Val makes a missing or empty entry read as 0. An unused triple
            ' therefore becomes the range 0 To 0, which maps an input of 0 to that triple's
            ' replacement.
            Case Val(SB1(0) & "") To Val(SB1(1) & "")
                Cal_LateDORVALOR = Val(SB1(2) & "")
            Case Val(SB1(3) & "") To Val(SB1(4) & "")
                Cal_LateDORVALOR = Val(SB1(5) & "")
            Case Val(SB1(6) & "") To Val(SB1(7) & "")
                Cal_LateDORVALOR = Val(SB1(8) & "")
            Case Val(SB1(9) & "") To Val(SB1(10) & "")
                Cal_LateDORVALOR = Val(SB1(11) & "")
            Case Val(SB1(12) & "") To Val(SB1(13) & "")
                Cal_LateDORVALOR = Val(SB1(14) & "")
            Case Else
                Cal_LateDORVALOR = caseB

        End Select
    End Function
    ''' <summary>
    ''' Treats caseB as hours.minutes (for example 7.25 is 7 hours 25 minutes) and remaps only the
    ''' minute part through table SB1–SB4, chosen by SB, using the same triple layout as
    ''' Cal_LateDORVALOR.
    ''' </summary>
    Function Cut_SB(ByVal caseB As Double, ByVal SB As Integer) As Double
        Dim HH, MM, Result As Double
        Try
            ' Example: for 7.25, caseB*100 is 725, so HH=7. Mod binds after *, so MM = 725 Mod 100
            ' = 25.
            HH = CLng(caseB * 100) \ 100
            MM = caseB * 100 Mod 100

            ' A table is used only when its first lower bound is positive. An SB value outside 1–4
            ' leaves MM as it is.
            If SB = 1 And Val(SB1(0) & "") > 0 Then
                Select Case MM
                    Case Val(SB1(0) & "") To Val(SB1(1) & "")
                        MM = Val(SB1(2) & "")
                    Case Val(SB1(3) & "") To Val(SB1(4) & "")
                        MM = Val(SB1(5) & "")
                    Case Val(SB1(6) & "") To Val(SB1(7) & "")
                        MM = Val(SB1(8) & "")
                    Case Val(SB1(9) & "") To Val(SB1(10) & "")
                        MM = Val(SB1(11) & "")
                    Case Val(SB1(12) & "") To Val(SB1(13) & "")
                        MM = Val(SB1(14) & "")
                End Select
            End If
            If SB = 2 And Val(SB2(0) & "") > 0 Then
                Select Case MM
                    Case Val(SB2(0) & "") To Val(SB2(1) & "")
                        MM = Val(SB2(2) & "")
                    Case Val(SB2(3) & "") To Val(SB2(4) & "")
                        MM = Val(SB2(5) & "")
                    Case Val(SB2(6) & "") To Val(SB2(7) & "")
                        MM = Val(SB2(8) & "")
                    Case Val(SB2(9) & "") To Val(SB2(10) & "")
                        MM = Val(SB2(11) & "")
                    Case Val(SB2(12) & "") To Val(SB2(13) & "")
                        MM = Val(SB2(14) & "")
                End Select
            End If
            If SB = 3 And Val(SB3(0) & "") > 0 Then
                Select Case MM
                    Case Val(SB3(0) & "") To Val(SB3(1) & "")
                        MM = Val(SB3(2) & "")
                    Case Val(SB3(3) & "") To Val(SB3(4) & "")
                        MM = Val(SB3(5) & "")
                    Case Val(SB3(6) & "") To Val(SB3(7) & "")
                        MM = Val(SB3(8) & "")
                    Case Val(SB3(9) & "") To Val(SB3(10) & "")
                        MM = Val(SB3(11) & "")
                    Case Val(SB3(12) & "") To Val(SB3(13) & "")
                        MM = Val(SB3(14) & "")
                End Select
            End If
            If SB = 4 And Val(SB4(0) & "") > 0 Then
                Select Case MM
                    Case Val(SB4(0) & "") To Val(SB4(1) & "")
                        MM = Val(SB4(2) & "")
                    Case Val(SB4(3) & "") To Val(SB4(4) & "")
                        MM = Val(SB4(5) & "")
                    Case Val(SB4(6) & "") To Val(SB4(7) & "")
                        MM = Val(SB4(8) & "")
                    Case Val(SB4(9) & "") To Val(SB4(10) & "")
                        MM = Val(SB4(11) & "")
                    Case Val(SB4(12) & "") To Val(SB4(13) & "")
                        MM = Val(SB4(14) & "")
                End Select
            End If

            ' Example: if SB1 holds 16,30,30 as its first triple, 7.25 becomes 7 + 30/100 = 7.30.
            Result = HH + MM / 100
        Catch ex As Exception
            ' Any exception while reading the tables or converting returns the input unchanged.
            Result = caseB
        End Try
        Return Result
    End Function
    Sub Cal_DalveZaGroup()
        Dim OT_Rate As Double
        ' Employees with salary type "M" have the base rate divided by Companysetup.Dayper_Month.
        ' Every other type uses the base rate as it is.
        If drEmp("TypeProcessSalary") = "M" Then
            OT_Rate = BaseOTperHour_Minute() / Companysetup.Dayper_Month
        Else
            OT_Rate = BaseOTperHour_Minute()
        End If
        ' Special2 is added before the division by HP_PersonID, so it is scaled together with the
        ' base rate.
        OT_Rate = (OT_Rate + Process_in_Day.Special2) / Companysetup.HP_PersonID

        ' Each band is multiplied by the rate and by its own multiplier from LoginTime. Val turns
        ' an empty multiplier into 0, so that band pays nothing.
        Process_in_Day.OTP1 = Process_in_Day.OTH1 * OT_Rate * Val(M_Declared.LoginTime.OT1)
        Process_in_Day.OTP2 = Process_in_Day.OTH2 * OT_Rate * Val(M_Declared.LoginTime.OT2)
        Process_in_Day.OTP3 = Process_in_Day.OTH3 * OT_Rate * Val(M_Declared.LoginTime.OT3)
        Process_in_Day.OTP4 = Process_in_Day.OTH4 * OT_Rate * Val(M_Declared.LoginTime.OT4)
        Process_in_Day.OTP5 = Process_in_Day.OTH5 * OT_Rate * Val(M_Declared.LoginTime.OT5)

        ' Each amount is rounded to the ModulClass.CkDigi format before summing, so OT_HB equals
        ' the sum of the rounded band amounts.
        Process_in_Day.OTP1 = CDbl(Format(Process_in_Day.OTP1, ModulClass.CkDigi))
        Process_in_Day.OTP2 = CDbl(Format(Process_in_Day.OTP2, ModulClass.CkDigi))
        Process_in_Day.OTP3 = CDbl(Format(Process_in_Day.OTP3, ModulClass.CkDigi))
        Process_in_Day.OTP4 = CDbl(Format(Process_in_Day.OTP4, ModulClass.CkDigi))
        Process_in_Day.OTP5 = CDbl(Format(Process_in_Day.OTP5, ModulClass.CkDigi))

        Process_in_Day.OT_HB = Process_in_Day.OTP1 + Process_in_Day.OTP2 + Process_in_Day.OTP3 + Process_in_Day.OTP4 + Process_in_Day.OTP5
    End Sub
    Sub CalTime_VELVOVO()
        ' The C_OT instance is created and set up with the current shift and work day only once.
        ' Later calls reuse it without calling New_OTNormal again.
        If Cal_OT_person Is Nothing Then
            Cal_OT_person = New C_OT(Companysetup)
            Cal_OT_person.New_OTNormal(Shift_in_Day1, Process_in_Day.WorkDay)
        End If

        ' For type "N", overtime is planned from the shift's scheduled end to the actual
        ' clock-out, and only when a clock-out exists.
        If Process_in_Day.TypeOT = "N" Then
            If Process_in_Day.Time_Out <> Nothing Then
                Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimeOut, Process_in_Day.Time_Out, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
            End If
        End If

        If Process_in_Day.TypeOT <> "N" Then
            If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing Then
                ' For other types, both punches are required. The start is the later of the actual
                ' clock-in and the shift start, so arriving early does not count.
                If Process_in_Day.Time_in < Shift_in_Day1.TimeIn Then
                    Cal_OT_person.Cal_ROT_Plan(Shift_in_Day1.TimeIn, Process_in_Day.Time_Out, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                Else
                    Cal_OT_person.Cal_ROT_Plan(Process_in_Day.Time_in, Process_in_Day.Time_Out, Process_in_Day, "", Companysetup, Process_in_Day.TypeOT)
                End If
            End If
        End If

        ' CInt rounds each OTP value to an Integer (halves go to the even number) before it is
        ' snapped through the CutOTD ranges.
        Process_in_Day.OTP1 = Cut_OTP(CInt(Process_in_Day.OTP1))
        Process_in_Day.OTP2 = Cut_OTP(CInt(Process_in_Day.OTP2))
        Process_in_Day.OTP3 = Cut_OTP(CInt(Process_in_Day.OTP3))
        Process_in_Day.OTP4 = Cut_OTP(CInt(Process_in_Day.OTP4))
        Process_in_Day.OTP5 = Cut_OTP(CInt(Process_in_Day.OTP5))
        Process_in_Day.OTP6 = Cut_OTP(CInt(Process_in_Day.OTP6))
    End Sub
    ''' <summary>
    ''' CutOTD rows 1 to 12 each hold (low, high, replacement). The first row whose inclusive range
    ''' contains CaseOT gives the result; otherwise CaseOT is returned. Example: rows 1=(1,29,0) and
    ''' 2=(30,59,30) turn 45 into 30.
    ''' </summary>
    Function Cut_OTP(ByVal CaseOT As Integer) As Integer
        Select Case CaseOT
            Case CInt(Val(CutOTD(1)(0))) To CInt(Val(CutOTD(1)(1)))
                Return CInt(Val(CutOTD(1)(2)))
            Case CInt(Val(CutOTD(2)(0))) To CInt(Val(CutOTD(2)(1)))
                Return CInt(Val(CutOTD(2)(2)))
            Case CInt(Val(CutOTD(3)(0))) To CInt(Val(CutOTD(3)(1)))
                Return CInt(Val(CutOTD(3)(2)))
            Case CInt(Val(CutOTD(4)(0))) To CInt(Val(CutOTD(4)(1)))
                Return CInt(Val(CutOTD(4)(2)))
            Case CInt(Val(CutOTD(5)(0))) To CInt(Val(CutOTD(5)(1)))
                Return CInt(Val(CutOTD(5)(2)))
            Case CInt(Val(CutOTD(6)(0))) To CInt(Val(CutOTD(6)(1)))
                Return CInt(Val(CutOTD(6)(2)))
            Case CInt(Val(CutOTD(7)(0))) To CInt(Val(CutOTD(7)(1)))
                Return CInt(Val(CutOTD(7)(2)))
            Case CInt(Val(CutOTD(8)(0))) To CInt(Val(CutOTD(8)(1)))
                Return CInt(Val(CutOTD(8)(2)))
            Case CInt(Val(CutOTD(9)(0))) To CInt(Val(CutOTD(9)(1)))
                Return CInt(Val(CutOTD(9)(2)))
            Case CInt(Val(CutOTD(10)(0))) To CInt(Val(CutOTD(10)(1)))
                Return CInt(Val(CutOTD(10)(2)))
            Case CInt(Val(CutOTD(11)(0))) To CInt(Val(CutOTD(11)(1)))
                Return CInt(Val(CutOTD(11)(2)))
            Case CInt(Val(CutOTD(12)(0))) To CInt(Val(CutOTD(12)(1)))
                Return CInt(Val(CutOTD(12)(2)))
            Case Else
                Return CaseOT
        End Select
    End Function
    Sub CheckFoodNormal()
        If Process_in_Day.Day_Food > 0 Then
            ' This builds a DataTable.Select filter on the preloaded schedule, not a database
            ' query. It matches rows with status 'N' on the work day, with the date formatted by
            ' M_Num.ConvertDateF.
            sqlStr = " LUNCH_SCH_ST='N' and LUNCH_SCH_DT = '" & M_Num.ConvertDateF(Process_in_Day.WorkDay) & "' "
            V_LUNCH_SCHEDULE = ds_ck.Tables("V_LUNCH_SCHEDULE").Select(sqlStr)
            If V_LUNCH_SCHEDULE.Length > 0 Then
                ' A food value is only replaced when it is already positive and a matching
                ' schedule row exists. Daily-paid ("D") employees get FoodMMthD; everyone else
                ' gets FoodMMthM.
                If drEmp("TypeProcessSalary") = "D" Then
                    Process_in_Day.Day_Food = Shift_in_Day1.FoodMMthD
                Else
                    Process_in_Day.Day_Food = Shift_in_Day1.FoodMMthM
                End If
            End If
        End If
    End Sub
End Class
