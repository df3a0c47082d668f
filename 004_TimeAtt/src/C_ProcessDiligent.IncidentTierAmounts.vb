' Works out attendance bonus figures for one employee from the settings row drDiligent and the
' incident counts and minutes held in C_Diligent. Cal_Valleno turns an incident count into a tier
' and reads the matching Diligent_B column. Cal_Ixledor picks a ratio by comparing total minutes
' with the CaseZalneTor limit. CalGarbeno grows B_Diligent by a level stored in TAP_Diligent, and
' GarriVex cuts TmpCountBangMoney by a percentage. The methods share TmpStr and T_ for note text,
' the ckLeave table in ds_Table for queries, and C_Diligent fields that they read and overwrite.
' Option Compare Text makes string comparisons such as the Diligent_Type check ignore case.
Option Compare Text
Partial Public Class C_ProcessDiligent

    ''' <summary>
    ''' Works out the bonus ratio from total minutes of leave, absence, lateness and early leaving,
    ''' using the CaseZalneTor fields. Returns 0 when Ck_DayDec is set, when Ck_CountDay is
    ''' non-zero, or when the minutes go past the limit.
    ''' </summary>
    Public Function Cal_Ixledor() As Double
        Dim Ratio As Double = 0
        Dim TmpHourLeave As Integer
        TmpHourLeave = 0
        Dim count As Integer
        Dim TmpLeave As Double = 0
        Dim TmpLate As Double = 0
        Dim TmpEarly As Double = 0
        Dim TmpAbs As Double = 0
        Dim tmp() As String
        Dim Salary_Money As Double = 0
        ' If CaseZalneTor is missing or has fewer than four parts, the values not yet read stay
        ' 0, so the result falls back to 0.
        Try
            ' The first slash-separated field is a limit in hours, the second is the ratio for
            ' minutes within that limit, and the fourth is the ratio when there are no minutes;
            ' for example "2/0.5/0/1" sets a limit of 120 minutes.
            tmp = Split(drDiligent("CaseZalneTor"), "/")
            TmpLeave = Val(tmp(0))
            TmpLate = Val(tmp(1))
            TmpEarly = Val(tmp(2))
            TmpAbs = Val(tmp(3))
        Catch ex As Exception
        End Try
        ' Leave minutes count only for leave types enabled both in the settings row (ck_L1, ck_L2,
        ' ...) and in C_Diligent.ck_Leave.
        For count = 1 To ck_countLeave    'ชั่วโมงลา
            If drDiligent("ck_L" & count) = True And C_Diligent.ck_Leave(count) Then
                TmpHourLeave = TmpHourLeave + C_Diligent.C_SumLeave(count)
            End If
        Next
        If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs Then
            '=================TimeCar=======================

            Try
                ' The indexer returns Nothing before ckLeave first exists, and the Try absorbs
                ' that error; clearing drops rows left by other queries that share this table
                ' name.
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try

            ' ck_Abs is switched off before the query, so a later call on the same C_Diligent
            ' skips this lookup and does not add the absence days a second time.
            C_Diligent.ck_Abs = False
            Dim strDate As String
            ' Only days with C_DayAbs_D above zero in the inclusive range from TDate(1) to
            ' TDate(2) are summed.
            strDate = " and (C_DayAbs_D >0 )  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TDate(1)) & "' and '" & ConvertDate(TDate(2)) & "')  "

            sqlStr = "SELECT  sum(C_DayAbs_D) as L From TAM_TimeDay Where Personid=" & TmpPersonID & strDate
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            '============================================================

            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                ' SUM gives NULL when no day matches; appending "" turns that into an empty
                ' string, which Val reads as 0.
                TmpHourLeave = TmpHourLeave + Val(ds_Table.Tables("ckLeave").Rows(0).Item("L") & "")
            End If

        End If
        ''============================================
        TmpHourLeave = TmpHourLeave + C_Diligent.C_Late
        TmpHourLeave = TmpHourLeave + C_Diligent.C_LateBreak

        TmpHourLeave = TmpHourLeave + C_Diligent.C_Early
        TmpHourLeave = TmpHourLeave + C_Diligent.C_EarlyBreak

        ' Both flag checks come before the minutes, so either one leaves Ratio at 0 whatever the
        ' total is.
        If C_Diligent.Ck_DayDec Then
        Else
            If C_Diligent.Ck_CountDay <> 0 Then
            Else
                If TmpHourLeave = 0 Then
                    Ratio = TmpAbs
                Else
                    ' TmpStr is appended to and not cleared, so this text follows whatever
                    ' Cal_Valleno or an earlier call left there; 90 minutes shows as 1.50 ชม.
                    TmpStr = TmpStr & " รวมทั้งหมด = " & Format(TmpHourLeave / 60, "#.00") & " ชม"
                    ' Example: a limit field of 2 gives 120 minutes, so 90 minutes earns TmpLate,
                    ' while 150 minutes or a negative total leaves 0.
                    If TmpHourLeave > 0 And TmpHourLeave <= Val(TmpLeave) * 60 Then
                        Ratio = TmpLate
                    Else
                    End If
                End If
            End If
           
        End If

        Return Ratio
    End Function
    ''' <summary>
    ''' Adds up incidents in each category enabled both in drDiligent and in C_Diligent, writes a
    ''' note to TmpStr, and maps the total to a column. Totals 0 to 11 pick Diligent_B1 to
    ''' Diligent_B12, totals 12 to 23 pick Diligent_B21 to Diligent_B212, and anything else gives 0.
    ''' </summary>
    Public Function Cal_Valleno() As Double
        Dim Ratio As Double
        Dim _Tmp As Integer = 0
        Dim count As Integer
        Dim TmpL As Integer
        ' TmpStr restarts here, while Cal_Ixledor only appends to it.
        TmpStr = "" 'clear
        '=========================================================
        '=========================================================
        TmpL = 0
        For count = 1 To ck_countLeave    'ชั่วโมงลา
            If drDiligent("ck_L" & count) = True And C_Diligent.ck_Leave(count) Then
                TmpL = TmpL + C_Diligent.C_Leave(count)
            End If
        Next
        _Tmp = _Tmp + TmpL
        If TmpL > 0 Then
            TmpStr = TmpStr & " ลา " & TmpL
        End If
        ' TmpL is reset before each category, so a category that is disabled adds 0 to the total
        ' and adds no note.
        TmpL = 0
        If drDiligent("cK_Late") = True And C_Diligent.ck_Late Then
            TmpL = C_Diligent.S_Late
        End If
        _Tmp = _Tmp + TmpL
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        If TmpL > 0 Then
            TmpStr = TmpStr & " สาย " & TmpL
        End If
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        TmpL = 0
        If drDiligent("cK_Early") = True And C_Diligent.ck_Early Then
            TmpL = C_Diligent.S_Early
        End If
        _Tmp = _Tmp + TmpL
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        If TmpL > 0 Then
            TmpStr = TmpStr & " ออกก่อน " & TmpL
        End If
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        TmpL = 0
        If drDiligent("ck_Absent") = True And C_Diligent.ck_Abs Then
            TmpL = C_Diligent.C_Abs
        End If
        _Tmp = _Tmp + TmpL
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        If TmpL > 0 Then
            TmpStr = TmpStr & " ขาดงาน " & TmpL        'ขาดงาน
        End If
        'ค่าการมีวินัย
        TmpL = 0
        If drDiligent("cK_Latebreak") = True And C_Diligent.ck_LateBreak Then
            TmpL = C_Diligent.S_LateBreak
        End If
        _Tmp = _Tmp + TmpL
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        If TmpL > 0 Then
            TmpStr = TmpStr & " สายพัก  " & TmpL
        End If
        'ค่าการมีวินัย
        TmpL = 0
        If drDiligent("cK_Earlybreak") = True And C_Diligent.ck_EarlyBreak Then
            TmpL = C_Diligent.S_EarlyBreak
        End If
        _Tmp = _Tmp + TmpL
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        If TmpL > 0 Then
            TmpStr = TmpStr & " ออกก่อนพัก  " & TmpL
        End If
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        TmpL = 0
        If drDiligent("cK_NoIN") = True And C_Diligent.ck_NoIn Then
            TmpL = C_Diligent.c_NoIn
        End If
        _Tmp = _Tmp + TmpL
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        If TmpL > 0 Then
            TmpStr = TmpStr & " ไม่รูดเข้า  " & TmpL
        End If
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        TmpL = 0
        If drDiligent("cK_NoOut") = True And C_Diligent.ck_NoOut Then
            TmpL = C_Diligent.C_NoOut
        End If
        _Tmp = _Tmp + TmpL
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        If TmpL > 0 Then
            TmpStr = TmpStr & " ไม่รูดออก  " & TmpL
        End If
        '================Cal ค่าเครียดต้อง เอามาคิดทั้งหมด
        TmpL = 0
        ' B_Level keeps the raw incident total, before the +1 that lines the total up with the
        ' case numbers.
        C_Diligent.B_Level = _Tmp
        _Tmp = _Tmp + 1
        ' Example: one leave and two lates give 3, which becomes case 4 and reads Diligent_B4;
        ' thirteen incidents become case 14 and read Diligent_B22. A blank cell reads as 0 through
        ' Val.
        Select Case _Tmp
            Case 1
                Ratio = Val(drDiligent("Diligent_B1") & "")
            Case 2
                Ratio = Val(drDiligent("Diligent_B2") & "")
            Case 3
                Ratio = Val(drDiligent("Diligent_B3") & "")
            Case 4
                Ratio = Val(drDiligent("Diligent_B4") & "")
            Case 5
                Ratio = Val(drDiligent("Diligent_B5") & "")
            Case 6
                Ratio = Val(drDiligent("Diligent_B6") & "")
            Case 7
                Ratio = Val(drDiligent("Diligent_B7") & "")
            Case 8
                Ratio = Val(drDiligent("Diligent_B8") & "")
            Case 9
                Ratio = Val(drDiligent("Diligent_B9") & "")
            Case 10
                Ratio = Val(drDiligent("Diligent_B10") & "")
            Case 11
                Ratio = Val(drDiligent("Diligent_B11") & "")
            Case 12
                Ratio = Val(drDiligent("Diligent_B12") & "")
            Case 13
                Ratio = Val(drDiligent("Diligent_B21") & "")
            Case 14
                Ratio = Val(drDiligent("Diligent_B22") & "")
            Case 15
                Ratio = Val(drDiligent("Diligent_B23") & "")
            Case 16
                Ratio = Val(drDiligent("Diligent_B24") & "")
            Case 17
                Ratio = Val(drDiligent("Diligent_B25") & "")
            Case 18
                Ratio = Val(drDiligent("Diligent_B26") & "")
            Case 19
                Ratio = Val(drDiligent("Diligent_B27") & "")
            Case 20
                Ratio = Val(drDiligent("Diligent_B28") & "")
            Case 21
                Ratio = Val(drDiligent("Diligent_B29") & "")
            Case 22
                Ratio = Val(drDiligent("Diligent_B210") & "")
            Case 23
                Ratio = Val(drDiligent("Diligent_B211") & "")
            Case 24
                Ratio = Val(drDiligent("Diligent_B212") & "")
            Case Else
                Ratio = 0
        End Select
        ' A resignation within the period overrides the tier, and both the ratio and B_Level end
        ' at 0.
        If CK_Resign() Then
            TmpStr = TmpStr & " ออกระหว่างงวด   "
            Ratio = 0
            C_Diligent.B_Level = 0
        End If

        Return Ratio
    End Function

    ''' <summary>
    ''' Only for Diligent_Type F, sets B_Level to one more than the level stored in TAP_Diligent and
    ''' recomputes B_Diligent from the Diligent_B12 base. For other types C_Diligent stays as it is
    ''' and only T_ is cleared.
    ''' </summary>
    Public Sub CalGarbeno()
        T_ = ""
        If drDiligent("Diligent_Type") = "F" Then
            C_Diligent.B_Level = 0
            ' If B_Diligent is zero or less, B_Level stays 0 and the amount is left untouched.
            If C_Diligent.B_Diligent > 0 Then
                C_Diligent.B_Level = 1
                '=================TimeCar=======================
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try

                ' The stored row is found by person and by the year, period and month at index 1.
                sqlStr = "SELECT * From TAP_Diligent where PersonID=" & TmpPersonID & " and  TAP_Diligent.Diligent_Year=" & _Year(1) & " and TAP_Diligent.Diligent_Period=" & _Period(1) & " and TAP_Diligent.Diligent_Month=" & _Month(1)
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                '============================================================
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    ' Only the first returned row counts; when there is no row, the level stays at
                    ' 1.
                    C_Diligent.B_Level = C_Diligent.B_Level + Val(ds_Table.Tables("ckLeave").Rows(0).Item("B_Level") & "")

                End If
                ' Salary must be strictly below Diligent_AddMoney; a salary equal to it cancels
                ' the bonus.
                If Val(drEmp("Salary") & "") < Val(drDiligent("Diligent_AddMoney") & "") Then
                    If C_Diligent.B_Level = 1 Then
                        C_Diligent.B_Diligent = Val(drDiligent("Diligent_B12") & "")
                    Else
                        ' The incoming B_Diligent acts as the step for each extra level: with B12
                        ' at 500, B_Diligent at 100 and a stored level of 2, the level becomes 3
                        ' and the amount becomes 500 + 100 * 2 = 700.
                        C_Diligent.B_Diligent = Val(drDiligent("Diligent_B12") & "") + C_Diligent.B_Diligent * (C_Diligent.B_Level - 1)

                    End If

                Else
                    C_Diligent.B_Diligent = 0
                    C_Diligent.B_Level = 0
                    T_ = ",เงินเดือนมากกว่าที่กำหนด"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cuts TmpCountBangMoney by a percentage that depends on the combined incident count. Here the
    ''' first three CaseZalneTor fields are percentages.
    ''' </summary>
    Public Sub GarriVex()
        Dim i As Integer
        ' If CaseZalneTor lacks the field the chosen case reads, the error is caught before that
        ' case assigns anything, leaving B_Diligent at TmpCountBangMoney and T_ empty.
        Try
            TmpCountBang = 0
            T_ = "" 'clear
            tmp = Split(drDiligent("CaseZalneTor"), "/")
            ' Starting from the full TmpCountBangMoney means a count of 0 keeps the whole amount.
            C_Diligent.B_Diligent = TmpCountBangMoney
            TmpCountBang = TmpCountBang + C_Diligent.C_Abs
            TmpCountBang = TmpCountBang + C_Diligent.S_Early
            TmpCountBang = TmpCountBang + C_Diligent.S_Late
            ' All 20 leave slots are added whatever their ck flags are, unlike in Cal_Valleno;
            ' late-break and early-break incidents are not counted here.
            For i = 1 To 20
                TmpCountBang = TmpCountBang + C_Diligent.C_Leave(i)
            Next
            TmpCountBang = TmpCountBang + C_Diligent.c_NoIn
            TmpCountBang = TmpCountBang + C_Diligent.C_NoOut
            ' Example: an amount of 1000, a count of 2 and a second field of 25 leave 750; a count
            ' of four or more, or a negative count, gives 0.
            Select Case TmpCountBang
                Case 0

                Case 1
                    C_Diligent.B_Diligent = C_Diligent.B_Diligent - C_Diligent.B_Diligent * (Val(tmp(0)) / 100)
                    T_ = T_ & "(รวม 1 ครั้ง)=" & tmp(0) & "%"
                Case 2
                    C_Diligent.B_Diligent = C_Diligent.B_Diligent - C_Diligent.B_Diligent * (Val(tmp(1)) / 100)
                    T_ = T_ & "(รวม 2 ครั้ง)=" & tmp(1) & "%"
                Case 3
                    C_Diligent.B_Diligent = C_Diligent.B_Diligent - C_Diligent.B_Diligent * (Val(tmp(2)) / 100)
                    T_ = T_ & "(รวม 3 ครั้ง)=" & tmp(2) & "%"
                Case Else
                    C_Diligent.B_Diligent = 0
                    T_ = T_ & "(รวม " & TmpCountBang & " ครั้ง)=100%"
            End Select
        Catch ex As Exception

        End Try
    End Sub
End Class
