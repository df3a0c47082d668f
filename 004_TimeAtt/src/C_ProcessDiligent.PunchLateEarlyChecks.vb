' Each check turns the timecard rows of one person over one pay period into attendance results for
' the diligence calculation. A check builds a filter on the person `TmpPersonID` and the date
' range `TDate(1)` to `TDate(2)`, then runs it through `da_Table` into the shared `ckLeave` table
' of `ds_Table`. From that result it sets flags, counts and minute totals on `C_Diligent`, and
' appends a comma-prefixed fragment to `TmpStr`. Every check reuses `ckLeave`, `sqlStr` and
' `TmpStr`, so the checks must run one at a time, and the caller sets the person and dates first.
' `Option Compare Text` makes string comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data.OleDb

Imports excel = Microsoft.Office.Interop.Excel


Partial Public Class C_ProcessDiligent

#Region "ck_TimeinBreak"
    ''' <summary>
    ''' Counts the days with a break-in flag set. The count goes into `c_NoInBreak`, and
    ''' `ck_NoInBreak` is raised. With two matching days, `c_NoInBreak` is 2 and `TmpStr` gains the
    ''' message text followed by " 2".
    ''' </summary>
    Public Sub ck_TimeinBreak()
        Dim tmpsql As String
        '-------clear datset
        Try
            ' Empties the table before the new query so rows from the previous check are not
            ' counted. On the first call `ckLeave` does not exist yet, `Tables` returns Nothing,
            ' and the exception is swallowed.
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' When `TypeProcess` is 9, only days flagged at break end and not at break start count.
        ' Otherwise a day flagged at both break points also counts, but only while its time-out
        ' flag is 0. Both branches keep `typeot` at 'N'.
        If LoginTime.TypeProcess = 9 Then
            tmpsql = " and (ckNo_TimeBreakE=1  and ckNo_TimeBreakS=0 and typeot='N')  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
        Else
            tmpsql = " and (((ckNo_TimeBreakE=1  and ckNo_TimeBreakS=0 ) or (ckNo_TimeBreakE=1  and ckNo_TimeBreakS=1 and   ckNo_TimeOut=0   ))   and typeot='N')  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
        End If

        ' `tmpsql` starts with " and", so it must follow the person filter. It ends with its own
        ' ORDER BY, so nothing can be appended after it.
        sqlStr = "SELECT WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        ' Each returned row is one day, so `Rows.Count` is the number of days.
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            C_Diligent.ck_NoInBreak = True
            TmpStr += "," + TMsg.ไม่รูดเข้า + TMsg.พัก + " " + ds_Table.Tables("ckLeave").Rows.Count.ToString()
            C_Diligent.c_NoInBreak = ds_Table.Tables("ckLeave").Rows.Count
        End If
    End Sub
#End Region
#Region "ck_TimeOut"
    ''' <summary>
    ''' Counts the days flagged with no time-out while time-in is present, plus every day with
    ''' `NoPayDiligentO`=1.
    ''' </summary>
    Public Sub ck_TimeOut()
        Dim tmpsql As String
        '-------clear datset
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' The OR sits inside parentheses, so `NoPayDiligentO`=1 counts even when `typeot` is not
        ' 'N'. The date range still applies to every row.
        tmpsql = " and ((ckNo_TimeIn=0 and  ckNo_TimeOut =1 and typeot='N' ) or NoPayDiligentO=1)  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
        sqlStr = "SELECT WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            C_Diligent.ck_NoOut = True
            TmpStr += "," + TMsg.ไม่รูดออก + " " + ds_Table.Tables("ckLeave").Rows.Count.ToString()
            C_Diligent.C_NoOut = ds_Table.Tables("ckLeave").Rows.Count
        End If
    End Sub
#End Region
#Region "ck_TimeOutBreak"
    ''' <summary>
    ''' Counts the days with a break-start flag and no break-end flag. When `TypeProcess` is not 9,
    ''' it also counts days with both break flags whose time-in flag is 0. The result goes to
    ''' `ck_NoOutBreak` and `c_NoOutBreak`.
    ''' </summary>
    Public Sub ck_TimeOutBreak()
        Dim tmpsql As String
        '-------clear datset
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try

        If LoginTime.TypeProcess = 9 Then
            tmpsql = " and (  ckNo_TimeBreakS=1 and ckNo_TimeBreakE=0  and typeot='N' )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
        Else
            tmpsql = " and ( (( ckNo_TimeBreakS=1 and ckNo_TimeBreakE=0 ) or  (  ckNo_TimeBreakS=1 and ckNo_TimeBreakE=1 and  ckNo_TimeIn=0    ) )     and typeot='N' )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  order by WorkDay"
        End If

        sqlStr = "SELECT WorkDay From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            C_Diligent.ck_NoOutBreak = True
            TmpStr += "," + TMsg.ไม่รูดออก + TMsg.พัก + " " + ds_Table.Tables("ckLeave").Rows.Count.ToString()
            C_Diligent.c_NoOutBreak = ds_Table.Tables("ckLeave").Rows.Count
        End If
    End Sub
#End Region
#Region "ck_Late"
    ''' <summary>
    ''' Sums the late days and late minutes. For example, three days with `C_Late`=1 and
    ''' `Late_TimeIn` values 5, 10 and 15 give C1=3 and L1=30. So `S_Late` is 3, `C_Late` is 30, and
    ''' `TmpStr` ends with the late text and " 3".
    ''' </summary>
    Public Sub ck_Late()
        Dim tmpsql As String
        '-------clear datset
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        tmpsql = " and (C_Late=1 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "

        ' Only when `TypeProcess` is 83 are the late days restricted to `TypeOT` 'N'.
        If LoginTime.TypeProcess = 83 Then
            tmpsql += " and   TAM_TimeDay.TypeOT='N'   "
        End If

        ' An aggregate query with no GROUP BY always returns one row. So `Rows.Count` > 0 is
        ' always true, and the real test is C1.
        sqlStr = "SELECT sum(Late_TimeIn) as L1 ,sum(C_Late) as C1 From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            ' With no matching days, SUM yields NULL. The expression DBNull & "" gives an empty
            ' string, and `Val` of that is 0, so nothing is set.
            If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                C_Diligent.ck_Late = True
                C_Diligent.S_Late = Val("" & ds_Table.Tables("ckLeave").Rows(0)("C1"))
                TmpStr = TmpStr & "," & TMsg.สาย & " " & ds_Table.Tables("ckLeave").Rows(0)("C1")

                C_Diligent.C_Late = ds_Table.Tables("ckLeave").Rows(0)("L1")
            End If
        End If

        ' For `TypeProcess` 245 or 256, a second query adds days with `tmp_1` > 0 on top of the
        ' first result. C1 here is a row count and L1 is the sum of `tmp_1`. The `+=` adds to
        ' whatever `S_Late` and `C_Late` already hold.
        If LoginTime.TypeProcess = 245 Or LoginTime.TypeProcess = 256 Then
            '-------clear datset
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            tmpsql = " and (tmp_1 >0  )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT sum(tmp_1) as L1 ,Count(tmp_1) as C1 From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                    C_Diligent.ck_Late = True
                    C_Diligent.S_Late += Val("" & ds_Table.Tables("ckLeave").Rows(0)("C1"))
                    TmpStr = TmpStr & ",สายลดหย่อนตามกะงาน  " & ds_Table.Tables("ckLeave").Rows(0)("C1")
                    C_Diligent.C_Late += ds_Table.Tables("ckLeave").Rows(0)("L1")
                End If
            End If
        End If

    End Sub
#End Region
#Region "ck_LateSelmeDor"
    Public Function ck_LateSelmeDor() As Boolean
        Dim tmpsql As String
        ' Returns True only when at least one day in the period is later than the LatespSELMEDOR
        ' threshold. It leaves TmpStr and C_Diligent unchanged.
        ck_LateSelmeDor = False
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' A threshold of zero, empty or non-numeric skips the query, and the function stays False.
        ' The threshold value is written into the SQL as it stands, with a strict greater-than.
        ' With a threshold of 10, a day at 10 does not count and a day at 15 does.
        If Val(drDiligent("LatespSELMEDOR") & "") > 0 Then
            tmpsql = " and (C_Late=1 )      and Late_TimeIn>" & drDiligent("LatespSELMEDOR") & "    " & " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
            sqlStr = "SELECT Late_TimeIn From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                ck_LateSelmeDor = True
            End If
        End If

    End Function
#End Region
#Region "ck_LateBreak"
    ''' <summary>
    ''' Counts and sums `Late_TimeIn_Break` over the days where it is positive. COUNT returns 0
    ''' rather than NULL when no day matches, so the C1 guard still holds. When `TypeProcess` is 83,
    ''' only 'N' days count.
    ''' </summary>
    Public Sub ck_LateBreak()
        Dim tmpsql As String
        '-------clear datset
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        tmpsql = " and (Late_TimeIn_Break>0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  "

        If LoginTime.TypeProcess = 83 Then
            tmpsql += " and   TAM_TimeDay.TypeOT='N'   "
        End If

        sqlStr = "SELECT sum(Late_TimeIn_Break) as L1 ,Count(WorkDay) as C1 From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                C_Diligent.ck_LateBreak = True
                C_Diligent.S_LateBreak = Val("" & ds_Table.Tables("ckLeave").Rows(0)("C1"))
                TmpStr = TmpStr & "," & TMsg.สาย & TMsg.พัก & " " & ds_Table.Tables("ckLeave").Rows(0)("C1")
                C_Diligent.C_LateBreak = ds_Table.Tables("ckLeave").Rows(0)("L1")
            End If
        End If
    End Sub
    '==============OT
    Public Sub ck_LateBreakOT()
        ' Same pattern as the break-late check, but over `LateOT`, with no `TypeProcess`
        ' restriction. The results go into the `...BreakOT` members of `C_Diligent`.
        Dim tmpsql As String
        '-------clear datset
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        tmpsql = " and (LateOT>0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  "
        sqlStr = "SELECT sum(LateOT) as L1 ,Count(WorkDay) as C1 From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                C_Diligent.ck_LateBreakOT = True
                C_Diligent.S_LateBreakOT = Val("" & ds_Table.Tables("ckLeave").Rows(0)("C1"))
                TmpStr = TmpStr & "," & TMsg.สาย & "OT " & ds_Table.Tables("ckLeave").Rows(0)("C1")
                C_Diligent.C_LateBreakOT = ds_Table.Tables("ckLeave").Rows(0)("L1")
            End If
        End If
    End Sub
#End Region
#Region "ck_Early"
    ''' <summary>
    ''' Mirrors the late check for leaving early. C1 sums the `C_Beforce` flags and L1 sums the
    ''' `Beforce_TimeOut` minutes. Any day that matches sets `ck_Early`, `S_Early` and `C_Early`.
    ''' </summary>
    Public Sub ck_Early()
        Dim tmpsql As String
        '-------clear datset
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        tmpsql = " and (C_Beforce=1 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  "
        sqlStr = "SELECT sum(Beforce_TimeOut) as L1 ,sum(C_Beforce) as C1 From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                C_Diligent.ck_Early = True
                C_Diligent.S_Early = Val("" & ds_Table.Tables("ckLeave").Rows(0)("C1"))
                TmpStr = TmpStr & "," & TMsg.ออกก่อน & " " & ds_Table.Tables("ckLeave").Rows(0)("C1")

                C_Diligent.C_Early = ds_Table.Tables("ckLeave").Rows(0)("L1")
            End If
        End If
    End Sub
#End Region
#Region "ck_EarlyBreak"
    ''' <summary>
    ''' Counts the days with positive `Beforce_TimeOut_Break` and sums those minutes into
    ''' `C_EarlyBreak`. `S_EarlyBreak` gets the day count.
    ''' </summary>
    Public Sub ck_EarlyBreak()
        Dim tmpsql As String
        '-------clear datset
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        tmpsql = " and (Beforce_TimeOut_Break>0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
        sqlStr = "SELECT sum(Beforce_TimeOut_Break) as L1 ,Count(WorkDay) as C1 From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                C_Diligent.ck_EarlyBreak = True
                C_Diligent.S_EarlyBreak = Val("" & ds_Table.Tables("ckLeave").Rows(0)("C1"))
                TmpStr = TmpStr & "," & TMsg.ออกก่อน & TMsg.พัก & " " & ds_Table.Tables("ckLeave").Rows(0)("C1")
                C_Diligent.C_EarlyBreak = ds_Table.Tables("ckLeave").Rows(0)("L1")
            End If
        End If
    End Sub
#End Region
#Region "ck_NoinoutBramefen"
    ''' <summary>
    ''' Counts raw punch records, not days, from `TAP_TimeInOut`. The records are matched to the
    ''' person through `PNT_Person.PersonCardID`, must not be deleted, and must carry a status whose
    ''' `CkpayDiligent` is 1. The count is returned and noted in `TmpStr`; `C_Diligent` is not
    ''' touched.
    ''' </summary>
    Public Function ck_NoinoutBramefen() As Integer
        Dim tmpsql As String
        ck_NoinoutBramefen = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' The range is on the punch date `DateI`, not on `WorkDay`, so these punches are filtered
        ' by their own date.
        tmpsql = "   and   TAP_TimeInOut.StatusDel=0   and TAM_StatusInout.CkpayDiligent=1 and (TAP_TimeInOut.DateI between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "

        sqlStr = " SELECT  TAM_StatusInout.CkpayDiligent FROM   TAM_StatusInout INNER JOIN TAP_TimeInOut ON  TAM_StatusInout.ID_SInout =  TAP_TimeInOut.ID_SInOut   INNER JOIN   PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID   Where PNT_Person.Personid=" & TmpPersonID & tmpsql

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            TmpStr += ",  มีสถานะที่เพิ่มมาจากการลืมบัตร  " + ds_Table.Tables("ckLeave").Rows.Count.ToString()
            ck_NoinoutBramefen = ds_Table.Tables("ckLeave").Rows.Count
        End If
    End Function
#End Region
#Region "ck_NoinoutGarvator"
    ''' <summary>
    ''' Counts the person's undeleted punches in the period that were made on machine `M`. It
    ''' returns that count and appends `M` with the count in brackets to `TmpStr`.
    ''' </summary>
    Public Function ck_NoinoutGarvator(ByVal M As String) As Integer
        Dim tmpsql As String
        ck_NoinoutGarvator = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' Doubling each apostrophe keeps a quote inside `M` within the SQL string literal.
        tmpsql = "  and TAP_TimeInOut.MachineNo='" & Replace(M, "'", "''") & "'"
        tmpsql += "   and   TAP_TimeInOut.StatusDel=0   and  (TAP_TimeInOut.DateI between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "

        sqlStr = "  SELECT  TAP_TimeInOut.ID_Card  FROM   TAP_TimeInOut    INNER JOIN   PNT_Person ON TAP_TimeInOut.ID_Card = PNT_Person.PersonCardID   Where PNT_Person.Personid=" & TmpPersonID & tmpsql

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            TmpStr += ",รูดบัตรที่เครื่อง " + M + " [" + ds_Table.Tables("ckLeave").Rows.Count.ToString + "]"
            ck_NoinoutGarvator = ds_Table.Tables("ckLeave").Rows.Count
        End If
    End Function
#End Region
#Region "ck_Day"
    ''' <summary>
    ''' Returns True unless the period has no day with `C_DayInc_D` &gt; 0. In that case it adds the
    ''' no-workday text to `TmpStr` and returns False.
    ''' </summary>
    Public Function ck_Day() As Boolean
        Dim tmpsql As String
        ck_Day = True
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' Reset before the query so that `Ck_CountDay` reads 0 if the query returns no row.
        C_Diligent.Ck_CountDay = 0
        tmpsql = " and (C_DayInc_D >0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "

        sqlStr = "SELECT  Count(WorkDay) as C1 From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            C_Diligent.Ck_CountDay = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "")
            ' COUNT always yields one row, so a period with no counted days reaches this branch
            ' with C1 = 0.
            If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") <= 0 Then
                TmpStr += "," + TMsg.ไม่มีวันทำงาน
                ck_Day = False
            End If
        End If

    End Function
#End Region

#Region "ck_Day DEC"
    ''' <summary>
    ''' Sets `Ck_DayDec` when any day in the period has `Ck_Day_Dec`=1. It notes two message texts
    ''' and the number of such days in `TmpStr`.
    ''' </summary>
    Public Sub ck_DayDEC()
        Dim tmpsql As String
        '-------clear datset
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try
        ' Cleared first so a `True` left by an earlier person or period does not carry over when
        ' no day matches.
        C_Diligent.Ck_DayDec = False
        tmpsql = " and (Ck_Day_Dec=1 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "') "
        sqlStr = "SELECT  Count(WorkDay) as C1 From TAM_TimeDay Where Personid=" & TmpPersonID & tmpsql
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                C_Diligent.Ck_DayDec = True
                TmpStr = TmpStr & "," & TMsg.เข้างาน & " " & TMsg.ลาออกระหว่างงวด & " " & Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "")
            End If
        End If

    End Sub

#End Region

End Class

#Region "OT view"



#End Region
