' Computes split-shift worked minutes for one day. Punches between the day's time-in and time-out
' are paired from both ends and their gaps summed as minutes. The total is capped at the shift's
' countable hours, and any shortfall is stored as the deduction. Option Compare Text makes string
' comparisons case-insensitive.
Option Compare Text

Partial Public Class C_ProcessTimeDayNew
    Private Sub CountSplitShift()
        Dim M_Inincrease, M_DecPerson As Integer, M_Cal As Double
        Dim dvTime As DataView
        Dim M_Tableinout As DataTable
        ' A midnight value counts as a missing punch; if either end is missing, the shift is
        ' flagged as incomplete.
        If (Process_in_Day.Time_in <> #12:00:00 AM#) And (Process_in_Day.Time_Out <> #12:00:00 AM#) Then
            dvTime = New DataView(draTime.CopyToDataTable)
            dvTime.RowFilter = " DateInOuT>= " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.Time_in) & "  and  DateInOuT<= " & M_Num.ConvertDateTimeRowFilter(Process_in_Day.Time_Out) & " "
            dvTime.Sort = "DateInOuT asc"
            M_Tableinout = dvTime.ToTable
            ' Each pass pairs the earliest two punches and then the latest two; an odd leftover
            ' punch is never counted. For example, 08:00, 12:00, 13:00 and 17:00 give 240 + 240 =
            ' 480 minutes.
            While M_Tableinout.Rows.Count >= 2
                Dim I As Integer
                Dim DT1, DT2 As Date
                Dim M_MinTime As Integer
                I = 0 : M_MinTime = 0
                DT1 = CDate(M_Tableinout.Rows(I)("DateInOuT"))
                DT2 = CDate(M_Tableinout.Rows(I + 1)("DateInOuT"))
                M_MinTime = DT2.Subtract(DT1).TotalMinutes
                M_Tableinout.Rows(I + 1).Delete()
                M_Tableinout.Rows(I).Delete()
                M_Inincrease += M_MinTime
                ' Committing the deletions makes the row count and indexes reflect only the
                ' remaining punches.
                M_Tableinout.AcceptChanges()
                If M_Tableinout.Rows.Count < 2 Then Exit While
                I = M_Tableinout.Rows.Count - 1
                DT1 = CDate(M_Tableinout.Rows(I - 1)("DateInOuT"))
                DT2 = CDate(M_Tableinout.Rows(I)("DateInOuT"))

                M_MinTime = DT2.Subtract(DT1).TotalMinutes
                M_Inincrease += M_MinTime
                M_Tableinout.Rows(I).Delete()
                M_Tableinout.Rows(I - 1).Delete()
                M_Tableinout.AcceptChanges()
            End While
            Dim MVB() As String
            ' The countable hours are read as "H:MM", so "8:30" becomes 510 minutes.
            MVB = Split(Shift_in_Day1.Time_countHour & "", ":")
            M_Cal = Val(MVB(0)) * 60 + Val(MVB(1))
            ' If worked minutes reach the target, the increase is capped at the target and no
            ' deduction applies.
            If M_Cal > M_Inincrease Then
                M_DecPerson = M_Cal - M_Inincrease
            Else
                M_DecPerson = 0
                M_Inincrease = M_Cal
            End If
        Else
            M_Inincrease = 0
            M_DecPerson = Companysetup.HP_PersonID
            Process_in_Day.M_Note = "Split Shift is Not Completed"
            Process_in_Day.M_Note2 = "Split Shift is Not Completed"
        End If
        Process_in_Day.C_Dec = M_DecPerson
        Process_in_Day.C_inc = M_Inincrease
    End Sub
End Class
