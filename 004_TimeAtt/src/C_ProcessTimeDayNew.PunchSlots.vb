' Fills in and rearranges one day's punch slots from the punch rows in draTime: time in, time out,
' break start and break end, whose punch IDs sit in STimeinout indexes 1 to 4. Each search copies
' draTime into a DataView and keeps rows with a positive ID_SInOut inside a date window. It then
' takes the first or last row by DateInOut. Gaps are closed by moving a punch from one slot into
' an empty one, so later steps rely on what earlier steps have already filled. LoginTime settings
' decide whether the overtime-break rules and the CalBeforceBreak_Case1 path run.
Option Compare Text
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

Partial Public Class C_ProcessTimeDayNew

    Public Sub MoveTime()

        Dim Dv_Check As DataView
        If Process_in_Day.TimebreakS = Nothing And Process_in_Day.TimebreakE <> Nothing And Process_in_Day.Time_in = Nothing Then

            ' CopyToDataTable throws on an empty row set, so an empty clone of TAP_TimeInOut is
            ' used instead. The clone has the same columns, so the row filter still parses and
            ' Count is simply 0.
            If draTime.Length <= 0 Then
                Dv_Check = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone)
            Else
                Dv_Check = New DataView(draTime.CopyToDataTable())
            End If
            ' The window runs from the shift's SinceIn up to, but not including, the break-end
            ' punch. The earliest positive punch in it becomes the time in, with its ID in slot 1.
            If Shift_in_Day1.Shift_Type = True Then
                Dv_Check.Sort = "DateInOuT ASC"
                Dv_Check.RowFilter = " ID_SInOut >0 and " & " DateInOuT>= " & _
                ConvertDateTimeRowFilter(Shift_in_Day1.SinceIn) & _
                "   and " & " DateInOuT< " & ConvertDateTimeRowFilter(Process_in_Day.TimebreakE) & _
                " "
            End If

            If Dv_Check.Count > 0 Then
                Process_in_Day.Time_in = Dv_Check(0)("DateInOut")
                Process_in_Day.STimeinout(1) = Dv_Check(0)("ID_SInOut")
            End If
        End If
        ' Runs after the block above so that a time in found there can bound this search. The
        ' first punch strictly between time in and break end becomes the break start, with its ID
        ' in slot 3.
        If Process_in_Day.TimebreakS = Nothing And Process_in_Day.TimebreakE <> Nothing And Process_in_Day.Time_in <> Nothing Then

            If draTime.Length <= 0 Then
                Dv_Check = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone)
            Else
                Dv_Check = New DataView(draTime.CopyToDataTable())
            End If
            Dv_Check.Sort = "DateInOuT ASC"
            Dv_Check.RowFilter = " ID_SInOut >0 and " & " DateInOuT> " & _
            ConvertDateTimeRowFilter(Process_in_Day.Time_in) & _
            "   and " & " DateInOuT< " & ConvertDateTimeRowFilter(Process_in_Day.TimebreakE) & _
            " "

            If Dv_Check.Count > 0 Then
                Process_in_Day.TimebreakS = Dv_Check(0)("DateInOut")
                Process_in_Day.STimeinout(3) = Dv_Check(0)("ID_SInOut")
            End If
        End If
        ' An empty time in takes the break-start punch and its ID, which leaves slot 3 empty. The
        ' next block does the same for time out and break end, using slots 2 and 4.
        If Process_in_Day.Time_in = Nothing Then
            If Process_in_Day.TimebreakS <> Nothing Then
                Process_in_Day.Time_in = Process_in_Day.TimebreakS
                Process_in_Day.TimebreakS = Nothing
                Process_in_Day.STimeinout(1) = Process_in_Day.STimeinout(3)
                Process_in_Day.STimeinout(3) = Nothing
            End If
        End If
        If Process_in_Day.Time_Out = Nothing Then
            If Process_in_Day.TimebreakE <> Nothing Then
                Process_in_Day.Time_Out = Process_in_Day.TimebreakE
                Process_in_Day.TimebreakE = Nothing
                Process_in_Day.STimeinout(2) = Process_in_Day.STimeinout(4)
                Process_in_Day.STimeinout(4) = Nothing
            End If
        End If
        ' Applies only when the day has no time in and no break punches at all. A carried-over
        ' TimeIn_NextBreak is then used as time in, but only if its ID is positive.
        If Process_in_Day.TimebreakE = Nothing And Process_in_Day.TimebreakS = Nothing And Process_in_Day.Time_in = Nothing And TimeIn_NextBreak <> Nothing Then
            If TimeIn_NextBreakSID > 0 Then
                Process_in_Day.Time_in = TimeIn_NextBreak
                Process_in_Day.STimeinout(1) = TimeIn_NextBreakSID
            End If

        End If
        ' After the moves above, a break end still present here means time out was already filled,
        ' so the break end becomes the time in instead. In the same way, a break start still
        ' present at the next block means time in was already filled, so it becomes the time out.
        If Process_in_Day.Time_in = Nothing Then
            If Process_in_Day.TimebreakE <> Nothing Then
                Process_in_Day.Time_in = Process_in_Day.TimebreakE
                Process_in_Day.TimebreakE = Nothing
                Process_in_Day.STimeinout(1) = Process_in_Day.STimeinout(4)
                Process_in_Day.STimeinout(4) = Nothing
            End If
        End If
        If Process_in_Day.Time_Out = Nothing Then
            If Process_in_Day.TimebreakS <> Nothing Then
                Process_in_Day.Time_Out = Process_in_Day.TimebreakS
                Process_in_Day.TimebreakS = Nothing
                Process_in_Day.STimeinout(2) = Process_in_Day.STimeinout(3)
                Process_in_Day.STimeinout(3) = Nothing
            End If
        End If
        ' Keeps IDs in step with times: a break slot with no time also loses its ID.
        If Process_in_Day.TimebreakS = Nothing Then
            Process_in_Day.STimeinout(3) = Nothing
        End If
        If Process_in_Day.TimebreakE = Nothing Then
            Process_in_Day.STimeinout(4) = Nothing
        End If

        If LoginTime.CkTimeinout_OT = 1 Then
            Try
                ' With overtime breaks enabled, a lone overtime-break-out punch becomes the time
                ' out when there is no time out and no overtime-break-in. Its ID moves from
                ' STimeinout_BreakOT(1) to slot 2. Any exception here is caught and discarded, and
                ' processing continues.
                If Shift_in_Day1.BreakOT > 0 Then
                    If Process_in_Day.Time_Out = Nothing And Process_in_Day.TimeIn_BreakOT = Nothing And Process_in_Day.TimeOut_BreakOT <> Nothing Then
                        Process_in_Day.Time_Out = Process_in_Day.TimeOut_BreakOT
                        Process_in_Day.STimeinout(2) = Process_in_Day.STimeinout_BreakOT(1)
                        Process_in_Day.TimeOut_BreakOT = Nothing
                        Process_in_Day.STimeinout_BreakOT(1) = Nothing
                    End If
                End If
            Catch ex As Exception

            End Try
        End If

        ' For this process type, a missing break start is searched between time in and break end,
        ' and CalBeforceBreak_Case1 runs only when one is found. When both break slots are empty
        ' but time in and time out are set, CalBeforceBreak_Case1 runs without a search.
        If LoginTime.TypeProcess = EmName_VB.P120_DRABEMEX Then

            ' This filter takes only positive punch IDs, and the break-start ID is set with its time.
            If Process_in_Day.Time_in <> Nothing And Process_in_Day.TimebreakS = Nothing And Process_in_Day.TimebreakE <> Nothing Then
                Dv_Check = New DataView(draTime.CopyToDataTable())
                Dv_Check.RowFilter = " ID_SInOut >0 and " & " DateInOuT> " & ConvertDateTimeRowFilter(Process_in_Day.Time_in) & _
                "  and " & " DateInOuT< " & ConvertDateTimeRowFilter(Process_in_Day.TimebreakE) & _
                    " "

                Dv_Check.Sort = "DateInOuT asc"
                If Dv_Check.Count > 0 Then

                    Process_in_Day.TimebreakS = Dv_Check(0)("DateInOuT")
                    Process_in_Day.STimeinout(3) = Dv_Check(0)("ID_SInOut")
                    Call CalBeforceBreak_Case1()

                End If

            ElseIf Process_in_Day.Time_in <> Nothing And Process_in_Day.TimebreakS = Nothing And Process_in_Day.TimebreakE = Nothing And Process_in_Day.Time_Out <> Nothing Then
                Call CalBeforceBreak_Case1()


            End If
        End If


        If LoginTime.CkTimeinout_OT = 1 Then
            Try
                ' Fills missing break slots from punches that fall between time in and an upper
                ' bound dTimeX. dTimeX is time out by default, replaced by TimeIn_BreakOT and then
                ' by TimeOut_BreakOT when these are set. So when both exist, the
                ' overtime-break-out punch sets the bound.
                If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out <> Nothing And (Process_in_Day.TimebreakS = Nothing Or Process_in_Day.TimebreakE = Nothing) Then
                    Dim dTimeX As DateTime = Process_in_Day.Time_Out
                    If Process_in_Day.TimeIn_BreakOT <> Nothing Then
                        dTimeX = Process_in_Day.TimeIn_BreakOT
                    End If
                    If Process_in_Day.TimeOut_BreakOT <> Nothing Then
                        dTimeX = Process_in_Day.TimeOut_BreakOT
                    End If

                    If draTime.Length <= 0 Then
                        Dv_Check = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone)
                    Else
                        Dv_Check = New DataView(draTime.CopyToDataTable())
                    End If
                    ' With both breaks empty, the first punch in the window becomes the break
                    ' start, and the last becomes the break end when there are at least two. For
                    ' example, punches at 12:00, 12:30 and 12:55 give a start of 12:00 and an end
                    ' of 12:55, and 12:30 is ignored.
                    If Process_in_Day.TimebreakS = Nothing And Process_in_Day.TimebreakE = Nothing Then

                        Dv_Check.Sort = "DateInOuT ASC"
                        Dv_Check.RowFilter = " ID_SInOut > 0 and " & " DateInOuT> " & _
                        ConvertDateTimeRowFilter(Process_in_Day.Time_in) & _
                        "   and " & " DateInOuT< " & ConvertDateTimeRowFilter(dTimeX) & _
                        " "

                        If Dv_Check.Count > 0 Then

                            Process_in_Day.TimebreakS = Dv_Check(0)("DateInOut")
                            Process_in_Day.STimeinout(3) = Dv_Check(0)("ID_SInOut")


                        End If
                        If Dv_Check.Count > 1 Then

                            Process_in_Day.TimebreakE = Dv_Check(Dv_Check.Count - 1)("DateInOut")
                            Process_in_Day.STimeinout(4) = Dv_Check(Dv_Check.Count - 1)("ID_SInOut")


                        End If

                    ElseIf Process_in_Day.TimebreakS = Nothing Then
                        ' Only the break start is missing, so the search is bounded by the
                        ' existing break end rather than by dTimeX.
                        Dv_Check.Sort = "DateInOuT ASC"
                        Dv_Check.RowFilter = " ID_SInOut > 0 and " & " DateInOuT> " & _
                        ConvertDateTimeRowFilter(Process_in_Day.Time_in) & _
                        "   and " & " DateInOuT< " & ConvertDateTimeRowFilter(Process_in_Day.TimebreakE) & _
                        " "

                        If Dv_Check.Count > 0 Then

                            Process_in_Day.TimebreakS = Dv_Check(0)("DateInOut")
                            Process_in_Day.STimeinout(3) = Dv_Check(0)("ID_SInOut")


                        End If

                    Else
                        ' Only the break end is missing: the first punch after the break start and
                        ' before dTimeX becomes the break end, with its ID in slot 4.
                        Dv_Check.Sort = "DateInOuT ASC"
                        Dv_Check.RowFilter = " ID_SInOut > 0 and " & " DateInOuT> " & _
                        ConvertDateTimeRowFilter(Process_in_Day.TimebreakS) & _
                        "   and " & " DateInOuT< " & ConvertDateTimeRowFilter(dTimeX) & _
                        " "

                        If Dv_Check.Count > 0 Then

                            Process_in_Day.TimebreakE = Dv_Check(0)("DateInOut")
                            Process_in_Day.STimeinout(4) = Dv_Check(0)("ID_SInOut")


                        End If
                    End If

                End If
            Catch ex As Exception

            End Try

            'tồn tại tt: c1, tăng ca. ko tồn tại: BreakS, BreakE.
            If Process_in_Day.Time_in <> Nothing And Process_in_Day.Time_Out = Nothing And (Process_in_Day.TimebreakS = Nothing And Process_in_Day.TimebreakE = Nothing) And (Process_in_Day.TimeIn_BreakOT = Nothing And Process_in_Day.TimeOut_BreakOT = Nothing) Then
                Try
                    If draTime.Length <= 0 Then
                        Dv_Check = New DataView(ds_ck.Tables("TAP_TimeInOut").Clone)
                    Else
                        Dv_Check = New DataView(draTime.CopyToDataTable())
                    End If

                    ' The descending sort picks the latest punch after time in and before one hour
                    ' past the shift's TimeOut. For example, a TimeOut of 17:00 limits the window
                    ' to before 18:00, so punches at 17:05 and 17:40 give a time out of 17:40.
                    Dv_Check.Sort = "DateInOuT Desc"
                    Dv_Check.RowFilter = " ID_SInOut >0 and " & " DateInOuT > " & _
                    ConvertDateTimeRowFilter(Process_in_Day.Time_in) & _
                    "   and " & " DateInOuT< " & ConvertDateTimeRowFilter(Shift_in_Day1.TimeOut.AddMinutes(60)) & _
                    " "
                    If Dv_Check.Count > 0 Then
                        Process_in_Day.Time_Out = Dv_Check(0)("DateInOut")
                        Process_in_Day.STimeinout(2) = Dv_Check(0)("ID_SInOut")
                    End If
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub

End Class
