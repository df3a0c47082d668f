''' <summary>
''' Counts, for one person, the days from T1 to T2 inclusive whose TypeOT 'N' rows in TAM_TimeDay
''' have leave and absence columns adding to zero. The DataSet and adapter live at module level and
''' are reused by every call, so ckDay is cleared first; the Try absorbs the first call, before the
''' table exists.
''' </summary>
Module M_ck22day
    Dim Wh As String
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Function Ck22Day(ByVal PersonID As Double, ByVal T1 As Date, ByVal T2 As Date) As Double
        Dim s As Double = 0
        Try
            ds_Table.Tables("ckDay").Clear()
        Catch ex As Exception

        End Try

        Wh = " and  " & _
          " TypeOT='N' and  " & _
          "(TAM_TimeDay.WorkDay between '" & ConvertDate(T1) & "' and '" & ConvertDate(T2) & "') "

        sqlStr = "SELECT (LeaveI3 + LeaveI4 + LeaveI5 + LeaveI6 + LeaveI8 + LeaveI10 + LeaveI11 + LeaveI12 + LeaveI13 + LeaveI14 + LeaveI15 + LeaveI16 + LeaveI17 + LeaveI18 + LeaveI19 + LeaveI20 + LeaveD3 + LeaveD4 + LeaveD5 + LeaveD6 + LeaveD8 + LeaveD10 + LeaveD11 + LeaveD12 + LeaveD13 + LeaveD14  + LeaveD15 + LeaveD16 + LeaveD17 + LeaveD18 + LeaveD19 + LeaveD20 +   C_DayAbs_D) as Total  From TAM_TimeDay Where Personid=" & PersonID & "" & Wh & ""

        da_Table.GetDataset(ds_Table, sqlStr, "ckDay", False)
        If ds_Table.Tables("ckDay").Rows.Count > 0 Then
            For Each da_row As DataRow In ds_Table.Tables("ckDay").Rows
                ' A NULL in any summed column makes Total NULL; DBNull & "" gives "", and Val of
                ' that is 0, so such a row counts. For example, totals 0, 0.5 and 0 give 2.
                If Val(da_row("Total") & "") = 0 Then s += 1
            Next
        End If
        Return s
    End Function
End Module
