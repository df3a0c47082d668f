' Splits each day's leave into an in-entitlement part (LeaveI) and an over-entitlement part
' (LeaveD) for the person in Process_in_Day. For each leave group with leave today, it sums the
' person's earlier usage from TAM_TimeDay up to the day before WorkDay and subtracts that from an
' entitlement read from drEmp or TAM_ConfigLeave. It then moves today's amounts between LeaveI and
' LeaveD, and their sum stays the same. Types 2 and 3 share one pool with type 2 served first, and
' types 6 to 20 are each checked alone. All queries reuse table "L" of ds_ck through da_ck, so the
' table is cleared before each fill.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Management


Partial Public Class C_ProcessTimeDayNew
#Region "Khai bao bien"
    



#End Region

    ''' <summary>
    ''' Amounts are in minutes: days are multiplied by Companysetup.HP_PersonID, and hours by 60.
    ''' Curr holds the usage already taken, then the remaining entitlement. It carries over between
    ''' blocks and is overwritten by each block's query.
    ''' </summary>
    Public Sub Cut_Leave_Dec_Auto()
        Dim Curr As Double
        Dim i As Integer

        ' A group is touched only when today has some leave of that kind, so days without leave
        ' make no queries.
        If Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(1) > 0 Then
            Try
                ' Tables("L") is Nothing before the first fill, and the exception that raises is
                ' swallowed. Clearing stops a later Rows(0) from reading rows left by an earlier
                ' query.
                ds_ck.Tables("L").Clear()
            Catch ex As Exception
            End Try
            ' The range ends at WorkDay minus one so today's own row is not counted as already
            ' used.
            sqlStr = "SELECT sum(LeaveI1 + LeaveD1) as LAll " & _
                " FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(Companysetup.Date_Leave1) & "' and WorkDay<='" & ConvertDate(Process_in_Day.WorkDay.AddDays(-1)) & "'  " & _
                " and  PersonID = " & Process_in_Day.PersonID
            da_ck.GetDataset(ds_ck, sqlStr, "L", False)
            If ds_ck.Tables("L").Rows.Count > 0 Then
                ' SUM with no GROUP BY returns one row even when nothing matches. Its NULL becomes
                ' "" through & "", and Val turns that into 0.
                Curr = Val(ds_ck.Tables("L").Rows(0).Item("LAll") & "")
            End If

            ' The type 1 entitlement is the carried-over amount plus the new amount from the
            ' employee row. Subtracting the usage leaves the remaining minutes in Curr.
            Curr = Val(drEmp.Item("Move_Annal_D") & "") * Companysetup.HP_PersonID + _
                    Val(drEmp.Item("Move_Annal_H") & "") * 60 + _
                    Val(drEmp.Item("Move_Annal_M") & "") _
                 + (Val(drEmp.Item("New_Annal_D") & "") * Companysetup.HP_PersonID + _
                    Val(drEmp.Item("New_Annal_H") & "") * 60 + _
                    Val(drEmp.Item("New_Annal_M") & "")) - Curr
            ' Nothing is left, so all of today's type 1 leave moves to LeaveD. Because the total
            ' is above zero, Curr minus it is negative here, and the log line is written every
            ' time.
            If Curr <= 0 Then
                Process_in_Day.LeaveD(1) = Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(1)
                Process_in_Day.LeaveI(1) = 0
                ' The check compares the remaining entitlement with today's total. Any difference
                ' means the day went beyond the entitlement.
                If Curr - (Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(1)) <> 0 Then
                    Ck_WriteTextFile(TmpPersonName & "   " & LoginTime.Leave(1) & "เกิน สิทธิ์  " & Format(Process_in_Day.WorkDay, "dd/MM/yy"))
                End If
            Else
                ' Today's leave exceeds or exactly uses the remainder. For example, with Curr 120
                ' and a total of 180, LeaveD becomes 60 and LeaveI becomes 120, and the line is
                ' logged because 120 - 180 is not zero.
                If Curr - (Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(1)) <= 0 Then
                    Process_in_Day.LeaveD(1) = Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(1) - Curr
                    Process_in_Day.LeaveI(1) = Curr

                    If Curr - (Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(1)) <> 0 Then
                        Ck_WriteTextFile(TmpPersonName & "   " & LoginTime.Leave(1) & "เกิน สิทธิ์  " & Format(Process_in_Day.WorkDay, "dd/MM/yy"))
                    End If
                Else
                    ' Everything fits in the remainder, so the whole total counts as
                    ' in-entitlement.
                    Process_in_Day.LeaveI(1) = Process_in_Day.LeaveD(1) + Process_in_Day.LeaveI(1)
                    Process_in_Day.LeaveD(1) = 0
                End If
            End If
        End If

        ' Types 2 and 3 are checked together against one pool, counted from
        ' Companysetup.Date_Leave2_21.
        If Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(3) + Process_in_Day.LeaveI(3) > 0 Then
            Try
                ds_ck.Tables("L").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT sum(LeaveI2 + LeaveD2 + LeaveI3 + LeaveD3) as LAll " & _
                " FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(Companysetup.Date_Leave2_21) & "' and WorkDay<='" & ConvertDate(Process_in_Day.WorkDay.AddDays(-1)) & "'  " & _
                " and  PersonID = " & Process_in_Day.PersonID
            da_ck.GetDataset(ds_ck, sqlStr, "L", False)
            If ds_ck.Tables("L").Rows.Count > 0 Then
                Curr = Val(ds_ck.Tables("L").Rows(0).Item("LAll") & "")
            End If
            Try
                ds_ck.Tables("L").Clear()
            Catch ex As Exception
            End Try
            ' The pool size comes from the ID_Leave 2 config row for the employee's LeaveLevel and
            ' the login company, and it also covers type 3.
            sqlStr = " SELECT  TAM_ConfigLeave.* FROM TAM_ConfigLeave  where Leave_Level =" & Val(drEmp.Item("LeaveLevel") & "") & _
                " and ID_Company=" & LoginTime.ID_Company & _
                " and ID_Leave =2"
            da_ck.GetDataset(ds_ck, sqlStr, "L", False)
            ' Only a matching config row gives an entitlement. Without one, the entitlement is
            ' zero and Curr becomes the summed amount taken, negated.
            If ds_ck.Tables("L").Rows.Count > 0 Then
                Curr = Val(ds_ck.Tables("L").Rows(0).Item("LeaveD") & "") * Companysetup.HP_PersonID + _
                    Val(ds_ck.Tables("L").Rows(0).Item("LeaveH") & "") * 60 + _
                    Val(ds_ck.Tables("L").Rows(0).Item("LeaveM") & "") - Curr
            Else
                Curr = -Curr
            End If
            If Curr <= 0 Then
                Process_in_Day.LeaveD(2) = Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(2)
                Process_in_Day.LeaveI(2) = 0
                Process_in_Day.LeaveD(3) = Process_in_Day.LeaveD(3) + Process_in_Day.LeaveI(3)
                Process_in_Day.LeaveI(3) = 0

                If Curr - (Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(3) + Process_in_Day.LeaveI(3)) <> 0 Then
                    Ck_WriteTextFile(TmpPersonName & "   " & LoginTime.Leave(2) & "เกิน สิทธิ์  " & Format(Process_in_Day.WorkDay, "dd/MM/yy"))
                End If
            Else
                ' The pool cannot hold all of today's type 2 and type 3 leave. Type 2 takes what
                ' it can first, and type 3 gets what is left.
                If Curr - (Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(3) + Process_in_Day.LeaveI(3)) <= 0 Then
                    If Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(2) > 0 Then
                        Process_in_Day.LeaveD(2) = Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(2)
                        ' Math.Min keeps type 2 within both its own total and the pool.
                        Process_in_Day.LeaveI(2) = Math.Min(Curr, Process_in_Day.LeaveD(2))
                        Process_in_Day.LeaveD(2) = Process_in_Day.LeaveD(2) - Process_in_Day.LeaveI(2)
                    End If

                    If Process_in_Day.LeaveD(3) + Process_in_Day.LeaveI(3) > 0 Then
                        ' Type 3's in-entitlement part is the pool left after type 2. For example,
                        ' with Curr 300, type 2 at 240 and type 3 at 120, type 2 gets I 240 and D
                        ' 0, and type 3 gets I 60 and D 60.
                        Process_in_Day.LeaveD(3) = Process_in_Day.LeaveD(3) + Process_in_Day.LeaveI(3) - (Curr - Process_in_Day.LeaveI(2))
                        Process_in_Day.LeaveI(3) = Curr - Process_in_Day.LeaveI(2)
                    End If

                    ' This is logged whenever the combined total is larger than the pool, which is
                    ' every case in this branch except an exact fit.
                    If Curr - (Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(2) + Process_in_Day.LeaveD(3) + Process_in_Day.LeaveI(3)) <> 0 Then
                        Ck_WriteTextFile(TmpPersonName & "   " & LoginTime.Leave(2) & "เกิน สิทธิ์  " & Format(Process_in_Day.WorkDay, "dd/MM/yy"))
                    End If

                Else
                    ' Both types fit in the pool, so every minute of each moves to LeaveI.
                    Process_in_Day.LeaveI(2) = Process_in_Day.LeaveD(2) + Process_in_Day.LeaveI(2)
                    Process_in_Day.LeaveD(2) = 0
                    Process_in_Day.LeaveI(3) = Process_in_Day.LeaveD(3) + Process_in_Day.LeaveI(3)
                    Process_in_Day.LeaveD(3) = 0
                End If
            End If
        End If

        ' Each type from 6 to 20 has its own config row and its own usage sum. No amount is shared
        ' between them.
        For i = 6 To 20

            If Process_in_Day.LeaveD(i) + Process_in_Day.LeaveI(i) > 0 Then
                ' With TypeProcess 21, leave type 7 counts usage over the 120 days before WorkDay
                ' instead of from Date_Leave2_21.
                If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product And i = 7 Then
                    Try
                        ds_ck.Tables("L").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = "SELECT sum(LeaveI" & i & " + LeaveD" & i & " ) as LAll " & _
                        " FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(Process_in_Day.WorkDay.AddDays(-120)) & "' and WorkDay<='" & ConvertDate(Process_in_Day.WorkDay.AddDays(-1)) & "'  " & _
                        " and  PersonID = " & Process_in_Day.PersonID
                    da_ck.GetDataset(ds_ck, sqlStr, "L", False)
                    If ds_ck.Tables("L").Rows.Count > 0 Then
                        Curr = Val(ds_ck.Tables("L").Rows(0).Item("LAll") & "")
                    End If

                Else
                    Try
                        ds_ck.Tables("L").Clear()
                    Catch ex As Exception
                    End Try
                    ' This is the default window for these types: from Date_Leave2_21 to the day
                    ' before WorkDay.
                    sqlStr = "SELECT sum(LeaveI" & i & " + LeaveD" & i & " ) as LAll " & _
                        " FROM TAM_TimeDay Where WorkDay>='" & ConvertDate(Companysetup.Date_Leave2_21) & "' and WorkDay<='" & ConvertDate(Process_in_Day.WorkDay.AddDays(-1)) & "'  " & _
                        " and  PersonID = " & Process_in_Day.PersonID
                    da_ck.GetDataset(ds_ck, sqlStr, "L", False)
                    If ds_ck.Tables("L").Rows.Count > 0 Then
                        Curr = Val(ds_ck.Tables("L").Rows(0).Item("LAll") & "")
                    End If
                End If
                Try
                    ds_ck.Tables("L").Clear()
                Catch ex As Exception
                End Try
                ' The ID_Leave of the config row is the loop index, so leave type numbers must
                ' match the ID_Leave values in TAM_ConfigLeave.
                sqlStr = " SELECT  TAM_ConfigLeave.* FROM TAM_ConfigLeave  where Leave_Level =" & Val(drEmp.Item("LeaveLevel") & "") & _
                    " and ID_Company=" & LoginTime.ID_Company & _
                    " and ID_Leave =" & i
                da_ck.GetDataset(ds_ck, sqlStr, "L", False)
                ' Without a matching config row the entitlement is zero, so Curr becomes the
                ' negative of the usage, and all of today's leave is moved to LeaveD.
                If ds_ck.Tables("L").Rows.Count > 0 Then
                    Curr = Val(ds_ck.Tables("L").Rows(0).Item("LeaveD") & "") * Companysetup.HP_PersonID + _
                        Val(ds_ck.Tables("L").Rows(0).Item("LeaveH") & "") * 60 + _
                        Val(ds_ck.Tables("L").Rows(0).Item("LeaveM") & "") - Curr
                Else
                    Curr = -Curr
                End If
                ' The split below follows the same rules as type 1: none left, partly left, or
                ' fully covered.
                If Curr <= 0 Then
                    Process_in_Day.LeaveD(i) = Process_in_Day.LeaveD(i) + Process_in_Day.LeaveI(i)
                    Process_in_Day.LeaveI(i) = 0
                    If Curr - (Process_in_Day.LeaveD(i) + Process_in_Day.LeaveI(i)) <> 0 Then
                        Ck_WriteTextFile(TmpPersonName & "   " & LoginTime.Leave(i) & "เกิน สิทธิ์  " & Format(Process_in_Day.WorkDay, "dd/MM/yy"))
                    End If
                Else
                    ' The over-entitlement part is the total minus the remainder, and the
                    ' in-entitlement part is capped at exactly Curr.
                    If Curr - (Process_in_Day.LeaveD(i) + Process_in_Day.LeaveI(i)) <= 0 Then
                        Process_in_Day.LeaveD(i) = Process_in_Day.LeaveD(i) + Process_in_Day.LeaveI(i) - Curr
                        Process_in_Day.LeaveI(i) = Curr
                        If Curr - (Process_in_Day.LeaveD(i) + Process_in_Day.LeaveI(i)) <> 0 Then
                            Ck_WriteTextFile(TmpPersonName & "   " & LoginTime.Leave(i) & "เกิน สิทธิ์  " & Format(Process_in_Day.WorkDay, "dd/MM/yy"))
                        End If
                    Else
                        ' The whole amount fits, so LeaveD is reset to zero after its minutes are
                        ' moved into LeaveI.
                        Process_in_Day.LeaveI(i) = Process_in_Day.LeaveD(i) + Process_in_Day.LeaveI(i)
                        Process_in_Day.LeaveD(i) = 0
                    End If
                End If
            End If
        Next
    End Sub

End Class
