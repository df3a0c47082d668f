' Builds one employee's before-shift summary text and early-minute totals. It sums
' TAM_TimeDay.Beforce_TimeOut_Break over the salary period chosen by TypeProcessSalary. When
' ck3G2S is true, that sum alone replaces EarlyH/EarlyM. Otherwise the existing early minutes are
' first netted against OT2N overtime, and the sum is added to what remains. It relies on drEmp,
' TmpPersonID, DateM/DateD and _PeriodID being set before the call.
Option Compare Text
Imports VBReport
Imports System.Data.SqlClient
Partial Public Class C_Process_Month


#Region "Cac ham cho nhom truoc ca lam viec-ngay truoc ca __Ma_Byte = 6  "
    Sub Cal_Beforce_Ris()
        Dim a, b As DateTime
        Dim breakEarlyMinutes As Integer = 0, EarlyM As Integer = 0, OT2N As Integer = 0
        OT2N = 0
        If drEmp("ck3G2S") = True Then
            _PeriodID.SummerLeave = "OTC:"
            _PeriodID.EarlyH = 0
            _PeriodID.EarlyM = 0
            Try
                ' Clearing drops rows left by a previous employee; the empty Catch covers the
                ' table not existing yet on the first call.
                ds_Table.Tables("Beforce_TimeOut_Break").Clear()
            Catch ex As Exception
            End Try
            ' Monthly-paid staff use the DateM range and all others use DateD; Between includes
            ' both ends.
            If drEmp("TypeProcessSalary") = "M" Then a = DateM(1) : b = DateM(2) Else a = DateD(1) : b = DateD(2)
            sqlStr = "  SELECT  sum( TAM_TimeDay.Beforce_TimeOut_Break) as Beforce_ " & _
            "  FROM TAM_TimeDay Where  ( TAM_TimeDay.Beforce_TimeOut_Break >0 )  and  TAM_TimeDay.PersonID=" & TmpPersonID & "   and " & _
            " TAM_TimeDay.WorkDay Between '" & ConvertDate(a) & "' AND '" & ConvertDate(b) & "' "

            da_Table.GetDataset(ds_Table, sqlStr, "Beforce_TimeOut_Break", False)
            ' SUM over no matching rows gives NULL, so appending "" and applying Val turns it into
            ' 0.
            breakEarlyMinutes = CInt(Val(ds_Table.Tables("Beforce_TimeOut_Break").Rows(0)("Beforce_") & ""))
            ' For example, 135 minutes gives EarlyH 2 and EarlyM 15.
            _PeriodID.EarlyH = breakEarlyMinutes \ 60
            _PeriodID.EarlyM = breakEarlyMinutes Mod 60
        Else
            _PeriodID.SummerLeave = "OTP:"
            If _PeriodID.EarlyH > 0 Or _PeriodID.EarlyM > 0 Then
                _PeriodID.SummerLeave += " EARLY " & _PeriodID.EarlyH & ":" & Format(_PeriodID.EarlyM, "00")
            End If
            ' Early time is captured in minutes before being reset, so it can be netted against
            ' overtime below.
            EarlyM = _PeriodID.EarlyH * 60 + _PeriodID.EarlyM
            _PeriodID.EarlyH = 0
            _PeriodID.EarlyM = 0
            Try
                ds_Table.Tables("Beforce_TimeOut_Break").Clear()
            Catch ex As Exception
            End Try
            If drEmp("TypeProcessSalary") = "M" Then a = DateM(1) : b = DateM(2) Else a = DateD(1) : b = DateD(2)
            sqlStr = "  SELECT  sum( TAM_TimeDay.Beforce_TimeOut_Break) as Beforce_ " & _
            "  FROM TAM_TimeDay Where  ( TAM_TimeDay.Beforce_TimeOut_Break >0 )  and  TAM_TimeDay.PersonID=" & TmpPersonID & "   and " & _
            " TAM_TimeDay.WorkDay Between '" & ConvertDate(a) & "' AND '" & ConvertDate(b) & "' "

            da_Table.GetDataset(ds_Table, sqlStr, "Beforce_TimeOut_Break", False)
            breakEarlyMinutes = CInt(Val(ds_Table.Tables("Beforce_TimeOut_Break").Rows(0)("Beforce_") & ""))
            If breakEarlyMinutes > 0 Then _PeriodID.SummerLeave += " NP " & (breakEarlyMinutes \ 60) & ":" & Format(breakEarlyMinutes Mod 60, "00")
            If _PeriodID.OT2N_H > 0 Or _PeriodID.OT2N_M > 0 Then
                If EarlyM > 0 Then
                    OT2N = (_PeriodID.OT2N_H * 60 + _PeriodID.OT2N_M)
                    _PeriodID.SummerLeave += " OT  " & (OT2N \ 60) & ":" & Format(OT2N Mod 60, "00") & " "
                    _PeriodID.OT2N_H = 0
                    _PeriodID.OT2N_M = 0
                    ' For example, OT2N 90 with EarlyM 30 leaves 60 overtime and no early time,
                    ' while OT2N 20 with EarlyM 30 leaves 10 early minutes and no overtime.
                    If OT2N >= EarlyM Then OT2N -= EarlyM : EarlyM = 0 Else EarlyM -= OT2N : OT2N = 0
                    _PeriodID.OT2N_H = OT2N \ 60
                    _PeriodID.OT2N_M = OT2N Mod 60
                End If
            End If
            ' Early minutes not absorbed by overtime, plus the break sum, become the new early
            ' total.
            _PeriodID.EarlyH = (EarlyM + breakEarlyMinutes) \ 60 : _PeriodID.EarlyM = (EarlyM + breakEarlyMinutes) Mod 60
        End If
    End Sub
#End Region
End Class
