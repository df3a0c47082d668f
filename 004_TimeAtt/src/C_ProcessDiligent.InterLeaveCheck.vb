' For each leave type from 1 to ck_countLeave whose ck_L flag is set in drDiligent, this totals
' the LeaveI and LeaveD amounts from TAM_TimeDay between TDate(1) and TDate(2). It stores the
' total in C_Diligent.C_Leave, converted by the employee's salary type, and appends a label to
' TmpStr.
Option Compare Text
Partial Public Class C_ProcessDiligent

    Public Sub ck_Leave_Inter()
        For i As Integer = 1 To ck_countLeave
            ' Cleared first so leave types that are unchecked or have no rows stay False.
            C_Diligent.ck_Leave(i) = False
            Dim ck_L As Boolean
            Try
                ck_L = drDiligent("ck_L" & i)
            Catch ex As Exception
                ' A missing or unconvertible ck_L column counts as unchecked.
                ck_L = False
            End Try
            If ck_L = True Then
                Try
                    ' Empties rows from the previous index; the error when the table doesn't exist
                    ' yet is ignored.
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                Dim ttDate As String = " and (LeaveI" & i & " > 0 or LeaveD" & i & " > 0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
                sqlStr = "SELECT  WorkDay  ,LeaveI" & i & ",LeaveD" & i & "  From TAM_TimeDay Where Personid=" & TmpPersonID & ttDate
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    C_Diligent.ck_Leave(i) = True
                    Dim dr As DataRow
                    Dim ck_First As Double = 0
                    For Each dr In ds_Table.Tables("ckLeave").Rows
                        ' Appending "" makes a DBNull value read as 0.
                        ck_First = ck_First + Val(dr("LeaveI" & i) & "") + Val(dr("LeaveD" & i) & "")
                    Next
                    ' Example: leave totals of 4 and 4 with HP_D 8 give C_Leave 1.
                    If drEmp("TypeProcessSalary") = "M" Then
                        C_Diligent.C_Leave(i) = ck_First / LoginTime.HP_M
                        TmpStr += "[" & LoginTime.Leave(i) & " " & ck_First / LoginTime.HP_M & "]"
                    Else
                        C_Diligent.C_Leave(i) = ck_First / LoginTime.HP_D
                        TmpStr += "[" & LoginTime.Leave(i) & " " & ck_First / LoginTime.HP_D & "]"
                    End If

                End If
            End If
        Next
    End Sub
End Class
