''' <summary>
''' Grades one person's attendance over an inclusive date range. GetGrade_AGCA first zeroes the
''' public counters. It then runs four queries against TAM_TimeDay into named tables of a shared
''' DataSet: one for leave sums and three for day counts (absent, late and early leave). It divides
''' the sick and business leave totals by intHP, rounds up, and checks a series of tiers from E down
''' to A. The first tier that matches sets grade, appends its reason to tmp and returns, so callers
''' read grade, tmp and the counters from the fields after the call.
''' </summary>
Public Class M_CalGrad
    ''' <summary>
    ''' Kept across calls, and each query fills its own named table. Each table is cleared and
    ''' refilled on every call.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' These seven counters are outputs of GetGrade_AGCA, which zeroes them at its start, so they
    ''' only ever hold the most recent call's figures.
    ''' </summary>
    Public vocation As Integer
    Public sick As Integer
    Public business3 As Integer
    Public business4 As Integer
    Public absent As Integer
    Public late As Integer
    Public beforeTimeout As Integer

    Public grade As String = ""
    Public tmp As String = ""

    Public Sub GetGrade_AGCA(ByVal xPersonid As Integer, ByVal xDateStart As Date, ByVal xDateEnd As Date, ByVal intHP As Integer)

        grade = ""
        tmp = ""
        vocation = 0
        sick = 0
        business3 = 0
        business4 = 0
        absent = 0
        late = 0
        beforeTimeout = 0
        Dim dTmp As Double = 0
        Dim _dtTmp As DataTable = Nothing
        Dim intTmpBusiness As Double = 0
        Dim intTmpTime As Integer = 0
        Dim strSql As String = ""
        ' Sums the four LeaveI/LeaveD column pairs over the person's days, with both date bounds
        ' inclusive. An aggregate without GROUP BY still returns one row when no day matches, with
        ' NULL sums.
        strSql = "SELECT sum(LeaveI1) as L1,sum(LeaveD1) as D1," _
                            & "sum(LeaveI2) as L2,sum(LeaveD2) as D2," _
                            & "sum(LeaveI3) as L3,sum(LeaveD3) as D3," _
                            & "sum(LeaveI4) as L4,sum(LeaveD4) as D4 " _
                            & "FROM TAM_TimeDay " _
                            & "Where WorkDay>='" & xDateStart.ToString("yyyy-MM-dd", CIEn) _
                            & "' and WorkDay <= '" & xDateEnd.ToString("yyyy-MM-dd", CIEn) _
                            & "' and  PersonID = " & xPersonid
        Try
            ' On the first call this table does not exist yet, so the indexer returns Nothing and
            ' Clear throws. The empty Catch lets the fill below create the table.
            ds_Table.Tables("sumLeave").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, strSql, "sumLeave", False)
        _dtTmp = ds_Table.Tables("sumLeave")
        If _dtTmp.Rows.Count > 0 Then
            With _dtTmp.Rows(0)
                ' A NULL sum joined with "" becomes "", which Val turns into 0. The Double result
                ' goes into an Integer field, so a fractional total is rounded to nearest with
                ' ties to even (2.5 becomes 2).
                vocation = Val(.Item("l1") & "") + Val(.Item("D1") & "")
                sick = Val(.Item("l2") & "") + Val(.Item("D2") & "")
                business3 = Val(.Item("l3") & "") + Val(.Item("D3") & "")
                business4 = Val(.Item("l4") & "") + Val(.Item("D4") & "")
            End With
        End If

        '---------------------------------ขาดงาน--------------------------------------
        strSql = "select COUNT(*) as qua from TAM_TimeDay  "
        ' Counts days instead of summing, so any day with an absence value above zero counts once,
        ' whatever its size.
        strSql &= " where TAM_TimeDay.PersonID= " & xPersonid & " and WorkDay >= '" & xDateStart.ToString("yyyy-MM-dd", CIEn) & "' and WorkDay <= '" & xDateEnd.ToString("yyyy-MM-dd", CIEn) & "'"
        strSql &= " and  C_DayAbs_D>0  "
        Try
            ds_Table.Tables("sumAbsent").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, strSql, "sumAbsent", False)
        _dtTmp = ds_Table.Tables("sumAbsent")
        If _dtTmp.Rows.Count > 0 Then
            With _dtTmp.Rows(0)
                absent = Val(.Item("qua") & "")
            End With
        End If

        ''---------------------------------------มาสาย -------------------------------------
        strSql = "select COUNT(*) as qua from TAM_TimeDay  "
        strSql &= " where TAM_TimeDay.PersonID= " & xPersonid & " and WorkDay >= '" & xDateStart.ToString("yyyy-MM-dd", CIEn) & "' and WorkDay <= '" & xDateEnd.ToString("yyyy-MM-dd", CIEn) & "'"
        ' Counts days with a late arrival, which are added to the early-leave days below to form
        ' the time score.
        strSql &= " and  late_timein>0  "
        Try
            ds_Table.Tables("sumLate").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, strSql, "sumLate", False)
        _dtTmp = ds_Table.Tables("sumLate")
        If _dtTmp.Rows.Count > 0 Then
            With _dtTmp.Rows(0)
                late = Val(.Item("qua") & "")
            End With
        End If


        '-----------------------------------กลับก้อน-------------------------
        strSql = "select COUNT(*) as qua from TAM_TimeDay  "
        strSql &= " where TAM_TimeDay.PersonID= " & xPersonid & " and WorkDay >= '" & xDateStart.ToString("yyyy-MM-dd", CIEn) & "' and WorkDay <= '" & xDateEnd.ToString("yyyy-MM-dd", CIEn) & "'"
        ' Counts days with an early leave, which are added to the late days to form the time
        ' score.
        strSql &= " and  Beforce_TimeOut>0"
        Try
            ds_Table.Tables("sumBeforce").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, strSql, "sumBeforce", False)
        _dtTmp = ds_Table.Tables("sumBeforce")
        If _dtTmp.Rows.Count > 0 Then
            With _dtTmp.Rows(0)
                beforeTimeout = Val(.Item("qua") & "")
            End With
        End If


        ' Example: sick 20, business3 10 and business4 6 with intHP 8 give 36/8 = 4.5, rounded up
        ' to 5, while business alone gives 16/8 = 2. If intHP is 0, a positive total becomes
        ' infinity and grades E, and a zero total gives NaN, which fails every comparison on that
        ' ratio.
        dTmp = CDbl(sick + business3 + business4) / CDbl(intHP)
        intTmpBusiness = CDbl(business3 + business4) / CDbl(intHP)

        intTmpTime = late + beforeTimeout
        dTmp = Math.Ceiling(dTmp)
        intTmpBusiness = Math.Ceiling(intTmpBusiness)
        intTmpTime = Math.Ceiling(intTmpTime)
        absent = Math.Ceiling(absent)

        ' Tiers run from worst to best and each one returns once grade is set, so meeting both an
        ' E and a B condition yields E. Within a tier only the first matching condition adds its
        ' reason to tmp. Any exception is swallowed, and grade keeps whatever was set so far.
        Try
            If intTmpBusiness > 10 Then
                grade = "E"
                tmp &= "กิจ>10" & ","
            ElseIf dTmp > 35 Then
                grade = "E"
                tmp &= "ป่วย+กิจ>35" & ","
            ElseIf absent > 3 Then
                grade = "E"
                tmp &= "ขาดงาน>3" & ","
            ElseIf intTmpTime > 9 Then
                grade = "E"
                tmp &= "สายกลับก่อน>9" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If

            ' Continuing the example, business 2, ratio 5, absent 0 and time 3 pass D and the C-1
            ' through C+3 tiers, then land at C+4 because 5 lies in (3,6].
            If intTmpBusiness > 7 Then
                grade = "D"
                tmp &= "กิจ>7-10" & ","
            ElseIf dTmp > 18 Then
                grade = "D"
                tmp &= "ป่วย+กิจ>18-35" & ","
            ElseIf absent > 1 Then
                grade = "D"
                tmp &= "ขาดงาน>1-3" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If

            ' Both ratios are whole numbers after rounding up, so the ratio bands from here down
            ' (13 to 18, 13, 11 to 12, 9 to 10, 7 to 8, 4 to 6, 1 to 3) leave no gap. The time
            ' score steps from 9 down to 4, then 1 to 3.
            If dTmp > 13 And dTmp <= 18 Then
                grade = "C-1"
                tmp &= "กิจ <7,ป่วย+กิจ>13-18" & ","
            ElseIf intTmpTime = 9 Then
                grade = "C-1"
                tmp &= "สายกลับก่อน=9" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If

            If dTmp = 13 Then
                grade = "C"
                tmp &= "กิจ <7,ป่วย+กิจ=13" & ","
            ElseIf absent = 1 Then
                grade = "C"
                tmp &= "ขาดงาน=1" & ","
            ElseIf intTmpTime = 8 Then
                grade = "C"
                tmp &= "สายกลับก่อน=8" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If

            If dTmp > 10 And dTmp <= 12 Then
                grade = "C+1"
                tmp &= "กิจ <7,ป่วย+กิจ>10-12" & ","
            ElseIf intTmpTime = 7 Then
                grade = "C+1"
                tmp &= "สายกลับก่อน=7" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If

            If dTmp > 8 And dTmp <= 10 Then
                grade = "C+2"
                tmp &= "กิจ <7,ป่วย+กิจ>8-10" & ","
            ElseIf intTmpTime = 6 Then
                grade = "C+2"
                tmp &= "สายกลับก่อน=6" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If

            If dTmp > 6 And dTmp <= 8 Then
                grade = "C+3"
                tmp &= "ป่วย+กิจ>6-8" & ","
            ElseIf intTmpTime = 5 Then
                grade = "C+3"
                tmp &= "สายกลับก่อน=5" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If
            If dTmp > 3 And dTmp <= 6 Then
                grade = "C+4"
                tmp &= "ป่วย+กิจ>3-6" & ","
            ElseIf intTmpTime = 4 Then
                grade = "C+4"
                tmp &= "สายกลับก่อน=4" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If
            If dTmp > 0 And dTmp <= 3 Then
                grade = "B"
                tmp &= "ป่วย+กิจ>0-3" & ","
            ElseIf intTmpTime > 0 And intTmpTime <= 3 Then
                grade = "B"
                tmp &= "สายกลับก่อน=0-3" & ","
            End If
            If grade <> "" Then
                Exit Sub
            End If
            ' With non-negative whole values every case is matched by this point. grade stays
            ' empty only when a value is negative or NaN.
            If dTmp = 0 And intTmpTime = 0 And absent = 0 Then
                grade = "A"
                tmp &= "ไม่มี ป่วยกิจขาดงานสายกลับก่อน" & ","
            End If
            If grade <> "" Then
                grade = "A"
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
