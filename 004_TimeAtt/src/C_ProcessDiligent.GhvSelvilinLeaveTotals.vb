' Totals an employee's leave for each leave type that is ticked in drDiligent, over the period
' TDate(1) to TDate(2). Each pass reads TAM_TimeDay for TmpPersonID and appends a bracketed
' per-type summary to the shared TmpStr. ck_Leave_GHV adds up leave hours and converts them to
' months or days. ck_Leave_SELVILIN counts approved leave forms for each day that has leave. Both
' refill the shared ds_Table tables "ckLeave" and "LeaveOtherTime", clearing them before each
' fill. Option Compare Text makes the salary-type test match "m" as well as "M".
Option Compare Text
Partial Public Class C_ProcessDiligent
    Public Function ck_Leave_GHV() As Double
        Dim rUse As DataRow
        Dim I As Integer
        Dim leaveFilter As String
        Dim leaveTotal As Double = 0
        For I = 1 To ck_countLeave
            ' Reset first, so a type that is not ticked is left False in C_Diligent.ck_Leave after
            ' this run.
            C_Diligent.ck_Leave(I) = False
            Dim leaveTicked As Boolean
            Try
                ' A missing column or a value that can't convert to Boolean lands in the Catch, so
                ' the type is treated as not ticked.
                leaveTicked = drDiligent("ck_L" & I)
            Catch ex As Exception
                leaveTicked = False
            End Try
            If leaveTicked = True Then
                Try
                    ' Clearing can fail before "ckLeave" has ever been filled, so the error is
                    ' ignored.
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                leaveFilter = " and (LeaveI" & I & " > 0 or LeaveD" & I & " > 0 ) " & _
                       " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  "
                ModulClass.sqlStr = "SELECT  sum(LeaveI" & I & ") as L1 , sum(LeaveD" & I & ") as L2  " & _
                                    "From TAM_TimeDay Where Personid=" & TmpPersonID & leaveFilter

                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)
                ' A SUM without GROUP BY returns one row even when no day matches, so a ticked
                ' type normally gets its flag set. Null sums become 0 through Val(x & "").
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    C_Diligent.ck_Leave(I) = True
                    leaveTotal = leaveTotal + Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") + Val((ds_Table.Tables("ckLeave").Rows(0)("L2")) & "")
                    ' Types with zero total add no text. For example, L1=4 and L2=4 with HP_D=8
                    ' append "[<leave name> " plus 1 formatted with CkDigi, then "]".
                    If Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") + Val((ds_Table.Tables("ckLeave").Rows(0)("L2")) & "") > 0 Then
                        If drEmp("TypeProcessSalary") = "M" Then

                            TmpStr = TmpStr & "[" & M_Declared.LoginTime.Leave(I) & " " & Format((Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") + Val((ds_Table.Tables("ckLeave").Rows(0)("L2")) & "")) / M_Declared.LoginTime.HP_M, ModulClass.CkDigi) & "]"
                        Else
                            TmpStr = TmpStr & "[" & M_Declared.LoginTime.Leave(I) & " " & Format((Val(ds_Table.Tables("ckLeave").Rows(0)("L1") & "") + Val((ds_Table.Tables("ckLeave").Rows(0)("L2")) & "")) / M_Declared.LoginTime.HP_D, ModulClass.CkDigi) & "]"
                        End If
                    End If
                End If
            End If

        Next I
        ' The sum in hours is divided by HP_M for monthly salary and by HP_D otherwise. The
        ' formatted string is converted back to Double on return.
        If drEmp("TypeProcessSalary") = "M" Then
            Return Format(leaveTotal / M_Declared.LoginTime.HP_M, ModulClass.CkDigi)
        Else
            Return Format(leaveTotal / M_Declared.LoginTime.HP_D, ModulClass.CkDigi)

        End If
    End Function
    Public Function ck_Leave_SELVILIN() As Integer
        Dim rUse As DataRow
        Dim I As Integer
        Dim d1 As Date
        Dim leaveFilter As String
        Dim dv1 As Integer = 0
        ' Unlike ck_Leave_GHV, this function does not touch C_Diligent.ck_Leave.
        For I = 1 To ck_countLeave
            Dim leaveTicked As Boolean
            Try
                leaveTicked = drDiligent("ck_L" & I)
            Catch ex As Exception
                leaveTicked = False
            End Try
            If leaveTicked = True Then
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                leaveFilter = " and (LeaveI" & I & " > 0 or LeaveD" & I & " > 0 ) " & _
                       " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(TDate(1)) & "' and '" & M_Num.ConvertDate(TDate(2)) & "')  order by WorkDay"
                ModulClass.sqlStr = "SELECT  WorkDay    ,LeaveI" & I & ",LeaveD" & I & "  " & _
                                    "From TAM_TimeDay Where Personid=" & TmpPersonID & leaveFilter

                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)
                ' I4 counts matching leave forms across all leave days of this type.
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    Dim I4 As Integer = 0
                    For Each rUse In ds_Table.Tables("ckLeave").Rows
                        Try
                            ds_Table.Tables("LeaveOtherTime").Clear()
                        Catch ex As Exception
                        End Try
                        ' Counts approved, non-deleted forms of this type, excluding Leave_Type 2,
                        ' whose start-to-end range covers the work day.
                        ModulClass.sqlStr = "SELECT  Count(*) as C  " & _
                        "FROM TAP_LeaveForm   Where   Leave_Type <>2 and  ID_Leave=" & I & " and  PersonID=" & TmpPersonID & " and  StatusDel=0 and  Approve='A' and  (TAP_LeaveForm.Leave_DateS <= '" & M_Num.ConvertDate(rUse("WorkDay")) & "' AND  Leave_DateE >= '" & M_Num.ConvertDate(rUse("WorkDay")) & "')   "


                        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "LeaveOtherTime", False)
                        ' Count(*) always returns one row, so Rows(0) exists when the query
                        ' succeeds.
                        I4 = I4 + Val(ds_Table.Tables("LeaveOtherTime").Rows(0)("C") & "")

                        Try
                            ds_Table.Tables("LeaveOtherTime").Clear()
                        Catch ex As Exception
                        End Try
                        d1 = rUse("WorkDay")
                        ' Drops the time of day so that the next query's window runs from midnight
                        ' to the next midnight.
                        d1 = New Date(d1.Year, d1.Month, d1.Day, 0, 0, 0)
                        ' Counts Leave_Type 2 forms that start on that calendar day. A day can add
                        ' to I4 from both queries.
                        ModulClass.sqlStr = "SELECT  Count(*) as C  " & _
                        "FROM TAP_LeaveForm   Where   Leave_Type = 2 and  ID_Leave=" & I & " and  PersonID=" & TmpPersonID & " and  StatusDel=0 and  Approve='A' and  (TAP_LeaveForm.Leave_DateS >= '" & M_Num.ConvertDate(d1) & "' AND  Leave_DateS < '" & M_Num.ConvertDate(d1.AddDays(1)) & "')   "

                        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "LeaveOtherTime", False)
                        I4 = I4 + Val(ds_Table.Tables("LeaveOtherTime").Rows(0)("C") & "")
                    Next
                    ' For example, two leave days each covered by one form give I4=2, which
                    ' appends ",<leave name>[2]" and adds 2 to the returned count.
                    If I4 > 0 Then
                        dv1 = dv1 + I4
                        TmpStr = TmpStr & "," & M_Declared.LoginTime.Leave(I) & "[" & I4 & "]"
                    End If
                End If
            End If

        Next I
        Return dv1
    End Function
End Class
