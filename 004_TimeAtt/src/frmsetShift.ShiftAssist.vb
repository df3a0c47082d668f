' Fills a year's shift calendar from a helper dialog. Button1 passes the form's ds_DataWork and
' the year in mccYear to the shared ShiftAssist function. ShiftAssist shows frmshiftAssist modally
' and reads the date range and pattern entered there. For each day in the range it writes a shift
' code, a second code and a holiday flag into the single row of the table named Month plus the
' month number, under columns DS, DB and CKH plus the day number. The dialog's CKCaseSetShift
' picks one of four pattern modes, and the Boolean result lets the caller mark its data as edited.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Color
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.GridEX
Imports ClassAll

Imports Utility.clsOperate

Partial Public Class frmsetShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets ckEdit only when ShiftAssist reports at least one written day. A rejected range, an
    ''' unknown mode or an empty pattern leaves ckEdit as it was.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ShiftAssist(ds_DataWork, mccYear.Text) Then ckEdit = True
    End Sub

    ''' <summary>
    ''' Runs frmshiftAssist and writes its pattern into the Month1 to Month12 tables of ds_DataWork
    ''' for Year. True when at least one day was written. Shared with frmsetShifttemplate.
    ''' </summary>
    Friend Shared Function ShiftAssist(ByVal ds_DataWork As DataSet, ByVal Year As String) As Boolean
        Dim frm As New frmshiftAssist
        Dim TCount, Cnt As Integer
        ' Only indexes 1 and 2 are used, as start and end of the range. The array is later
        ' replaced by the dialog's TSdate, so both names refer to one array and advancing Tdate(1)
        ' also moves the dialog's start date.
        Dim Tdate(2) As Date

        ' Blocks until the dialog closes; everything below reads the values left in its fields and
        ' arrays.
        frm.ShowDialog()

        ' The calendar tables are keyed by month alone, so a range crossing into another year
        ' would write onto the same months of the selected year. Year is converted to
        ' a number for this comparison.
        If (frm.TSdate(1).Year <> frm.TSdate(2).Year) Or (frm.TSdate(1).Year <> Year) Then
            ' Nothing is written on this path, so the function returns False.
            MessageBox.Show("ปี ของช่วงวันที่ ไม่ตรงกัน กรุณาเลือกช่วงข้อมูลการตั้งให้อยู่ภายในปีเดียวกัน", "คำเตือน", MessageBoxButtons.OK)
        Else
            ' Mode 1 repeats a weekly template. TShift, TShiftB and TCKH hold one entry per
            ' weekday at indexes 1 to 7, because DayOfWeek + 1 maps Sunday to 1 and Saturday to 7;
            ' a Wednesday has DayOfWeek 3 and reads index 4.
            If frm.CKCaseSetShift = 1 Then
                Tdate = frm.TSdate
                Do While Tdate(1).Date <= Tdate(2).Date
                    ' Set on each pass, so the function returns True only when the start date is
                    ' not after the end date and the loop body runs at least once.
                    ShiftAssist = True
                    ' A blank weekday entry leaves that day's existing DS value in place, while
                    ' CKH below is overwritten every day.
                    If frm.TShift(Tdate(1).DayOfWeek + 1).Trim <> "" Then
                        ' Each Month table is used through its first row, with columns named by
                        ' prefix plus day number; 14 July writes DS14 of Month7.
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DS" & Tdate(1).Day) = frm.TShift(Tdate(1).DayOfWeek + 1)

                    End If
                    If frm.TShiftB(Tdate(1).DayOfWeek + 1).Trim <> "" Then
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DB" & Tdate(1).Day) = frm.TShiftB(Tdate(1).DayOfWeek + 1)

                    End If
                    ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("CKH" & Tdate(1).Day) = frm.TCKH(Tdate(1).DayOfWeek + 1)
                    Tdate(1) = Tdate(1).AddDays(1)
                Loop

            ElseIf frm.CKCaseSetShift = 2 Then

                Dim S, H, SB, HB As String
                Dim k As Byte
                Dim Tcal As Integer
                Tdate = frm.TSdate
                ' Mode 2 repeats blocks of Tcal days. The first txt_2ObmevikShift days take the
                ' work codes S and SB with CKH False, and the rest take the holiday codes H and HB
                ' with CKH True. Val turns blank or non-numeric text into 0.
                Tcal = Val(frm.txt_2ObmevikShift.Text) + Val(frm.txt_2SetHoliday.Text)

                ' A zero-length block, or a blank first shift code below, ends the function before
                ' any write, returning False.
                If Tcal = 0 Then Exit Function

                ' Cnt is the 1-based day within the current block, and k is the number of the code
                ' set in use, from 1 to 4.
                Cnt = 1
                k = 1
                S = frm.txt_2Shift1.Text.Trim
                H = frm.txt_2Holiday1.Text.Trim
                SB = frm.txt_2Shift1B.Text.Trim
                HB = frm.txt_2Holiday1B.Text.Trim


                If S = "" Then Exit Function

                Do While Tdate(1).Date <= Tdate(2).Date
                    ShiftAssist = True
                    ' With 5 work days and 2 holiday days, Cnt 1 to 5 write S and SB, and Cnt 6
                    ' and 7 write H and HB. Then Cnt returns to 1 and the next set is loaded.
                    If Cnt <= Val(frm.txt_2ObmevikShift.Text) Then
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DS" & Tdate(1).Day) = S
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DB" & Tdate(1).Day) = SB
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("CKH" & Tdate(1).Day) = False
                    Else
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DS" & Tdate(1).Day) = H
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DB" & Tdate(1).Day) = HB
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("CKH" & Tdate(1).Day) = True
                    End If
                    Cnt = Cnt + 1
                    If Cnt > Tcal Then
                        Cnt = 1
                        k = k + 1
                        ' After each full block the next set is taken, and k past 4 wraps back to
                        ' set 1.
                        If k > 4 Then
                            k = 1
                        End If

                        Select Case k
                            Case 1
                                S = frm.txt_2Shift1.Text.Trim
                                H = frm.txt_2Holiday1.Text.Trim
                                SB = frm.txt_2Shift1B.Text.Trim
                                HB = frm.txt_2Holiday1B.Text.Trim
                            Case 2
                                ' A blank shift code in sets 2 to 4 falls back to set 1 and resets
                                ' k. So a blank set 2 makes set 1 repeat every block, and a blank
                                ' set 3 means set 4 is never reached even when filled.
                                If frm.txt_2Shift2.Text.Trim <> "" Then
                                    S = frm.txt_2Shift2.Text.Trim
                                    H = frm.txt_2Holiday2.Text.Trim
                                    SB = frm.txt_2Shift2B.Text.Trim
                                    HB = frm.txt_2Holiday2B.Text.Trim
                                Else
                                    S = frm.txt_2Shift1.Text.Trim
                                    H = frm.txt_2Holiday1.Text.Trim
                                    SB = frm.txt_2Shift1B.Text.Trim
                                    HB = frm.txt_2Holiday1B.Text.Trim
                                    k = 1
                                End If
                            Case 3
                                If frm.txt_2Shift3.Text.Trim <> "" Then
                                    S = frm.txt_2Shift3.Text.Trim
                                    H = frm.txt_2Holiday3.Text.Trim
                                    SB = frm.txt_2Shift3B.Text.Trim
                                    HB = frm.txt_2Holiday3B.Text.Trim
                                Else
                                    S = frm.txt_2Shift1.Text.Trim
                                    H = frm.txt_2Holiday1.Text.Trim
                                    SB = frm.txt_2Shift1B.Text.Trim
                                    HB = frm.txt_2Holiday1B.Text.Trim
                                    k = 1
                                End If
                            Case 4
                                If frm.txt_2Shift4.Text.Trim <> "" Then
                                    S = frm.txt_2Shift4.Text.Trim
                                    H = frm.txt_2Holiday4.Text.Trim
                                    SB = frm.txt_2Shift4B.Text.Trim
                                    HB = frm.txt_2Holiday4B.Text.Trim
                                Else
                                    S = frm.txt_2Shift1.Text.Trim
                                    H = frm.txt_2Holiday1.Text.Trim
                                    SB = frm.txt_2Shift1B.Text.Trim
                                    HB = frm.txt_2Holiday1B.Text.Trim
                                    k = 1
                                End If

                        End Select

                    End If

                    Tdate(1) = Tdate(1).AddDays(1)

                Loop
            ElseIf frm.CKCaseSetShift = 3 Then

                ' Mode 3 works like mode 2, but each of the four sets carries its own work count
                ' (T_s21 to T_s24) and holiday count (H_21 to H_24). Tcal and KstopShift are
                ' therefore reloaded whenever the set changes. Only DS and CKH are written; DB
                ' keeps its existing values.
                Dim Sloop, H As String
                Dim k As Byte
                Dim Tcal, KstopShift As Integer
                Tdate = frm.TSdate
                ' The first block's length comes from set 1's counts. It must be non-zero for any
                ' day to be written.
                Tcal = Val(frm.T_s21.Text) + Val(frm.H_21.Text)

                If Tcal = 0 Then Exit Function

                Cnt = 1
                k = 1
                Sloop = frm.T_s1.Text.Trim
                H = frm.H_1.Text.Trim

                If Sloop = "" Then Exit Function
                KstopShift = Val(frm.T_s21.Text)

                Do While Tdate(1).Date <= Tdate(2).Date
                    ShiftAssist = True
                    ' With set 1 at 4 work and 2 holiday days and set 2 at 3 and 1, days 1 to 4
                    ' get T_s1 and days 5 and 6 get H_1. Days 7 to 9 then get T_s2, day 10 gets
                    ' H_2, and the next block uses set 3.
                    If Cnt <= KstopShift Then
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DS" & Tdate(1).Day) = Sloop
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("CKH" & Tdate(1).Day) = False
                    Else
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DS" & Tdate(1).Day) = H
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("CKH" & Tdate(1).Day) = True
                    End If
                    Cnt = Cnt + 1
                    If Cnt > Tcal Then
                        Cnt = 1
                        k = k + 1
                        If k > 4 Then
                            k = 1
                        End If
                        Select Case k
                            Case 1
                                Sloop = frm.T_s1.Text.Trim
                                H = frm.H_1.Text.Trim
                                Tcal = Val(frm.T_s21.Text) + Val(frm.H_21.Text)
                                KstopShift = Val(frm.T_s21.Text)
                            Case 2
                                If frm.T_s2.Text.Trim <> "" Then
                                    Sloop = frm.T_s2.Text.Trim
                                    H = frm.H_2.Text.Trim
                                    KstopShift = Val(frm.T_s22.Text)
                                    Tcal = Val(frm.T_s22.Text) + Val(frm.H_22.Text)
                                Else
                                    Sloop = frm.T_s1.Text.Trim
                                    H = frm.H_1.Text.Trim
                                    k = 1

                                    KstopShift = Val(frm.T_s21.Text)
                                    Tcal = Val(frm.T_s21.Text) + Val(frm.H_21.Text)
                                End If
                            Case 3
                                If frm.T_s3.Text.Trim <> "" Then
                                    Sloop = frm.T_s3.Text.Trim
                                    H = frm.H_3.Text.Trim
                                    KstopShift = Val(frm.T_s23.Text)
                                    Tcal = Val(frm.T_s23.Text) + Val(frm.H_23.Text)
                                Else
                                    Sloop = frm.T_s1.Text.Trim
                                    H = frm.H_1.Text.Trim
                                    k = 1

                                    KstopShift = Val(frm.T_s21.Text)
                                    Tcal = Val(frm.T_s21.Text) + Val(frm.H_21.Text)
                                End If
                            Case 4
                                If frm.T_s4.Text.Trim <> "" Then
                                    Sloop = frm.T_s4.Text.Trim
                                    H = frm.H_4.Text.Trim
                                    KstopShift = Val(frm.T_s24.Text)
                                    Tcal = Val(frm.T_s24.Text) + Val(frm.H_24.Text)
                                Else
                                    Sloop = frm.T_s1.Text.Trim
                                    H = frm.H_1.Text.Trim
                                    k = 1

                                    KstopShift = Val(frm.T_s21.Text)
                                    Tcal = Val(frm.T_s21.Text) + Val(frm.H_21.Text)
                                End If
                        End Select
                    End If
                    Tdate(1) = Tdate(1).AddDays(1)
                Loop
            ElseIf frm.CKCaseSetShift = 4 Then
                ' Mode 4 writes one shift code for loopCount consecutive days before rotating
                ' through loopSH1 to loopSH4, with the same fallback to set 1 for blank codes. The
                ' holiday flag comes from weekday checkboxes instead of from the rotation.
                Dim Sloop As String
                Dim ck As String
                Dim k As Byte
                Dim loopCount As Integer
                Tdate = frm.TSdate
                loopCount = Val(frm.LoopCount.Text)
                ' A zero or non-numeric day count, or a blank first code below, returns False
                ' before anything is written.
                If loopCount = 0 Then Exit Function
                Cnt = 1

                k = 1
                Sloop = frm.loopSH1.Text.Trim
                If Sloop = "" Then Exit Function
                Do While Tdate(1) <= Tdate(2)
                    ShiftAssist = True
                    ' Cleared each day so a holiday match never carries over to the next date.
                    ck = ""
                    ' ckholiday1 to ckholiday7 are matched against DayOfWeek + 1, so ckholiday1
                    ' stands for Sunday and ckholiday7 for Saturday. More than one box may be
                    ' ticked.
                    If frm.ckholiday1.Checked = True And Tdate(1).DayOfWeek + 1 = 1 Then
                        ck = "1"
                    End If
                    If frm.ckholiday2.Checked = True And Tdate(1).DayOfWeek + 1 = 2 Then
                        ck = "1"
                    End If
                    If frm.ckholiday3.Checked = True And Tdate(1).DayOfWeek + 1 = 3 Then
                        ck = "1"
                    End If
                    If frm.ckholiday4.Checked = True And Tdate(1).DayOfWeek + 1 = 4 Then
                        ck = "1"
                    End If
                    If frm.ckholiday5.Checked = True And Tdate(1).DayOfWeek + 1 = 5 Then
                        ck = "1"
                    End If
                    If frm.ckholiday6.Checked = True And Tdate(1).DayOfWeek + 1 = 6 Then
                        ck = "1"
                    End If
                    If frm.ckholiday7.Checked = True And Tdate(1).DayOfWeek + 1 = 7 Then
                        ck = "1"
                    End If
                    If ck = "1" Then
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("CKH" & Tdate(1).Day) = True


                    Else
                        ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("CKH" & Tdate(1).Day) = False

                    End If
                    ' DS takes the rotating code even on a flagged holiday, and DB is left
                    ' untouched in this mode.
                    ds_DataWork.Tables("Month" & Tdate(1).Month).Rows(0)("DS" & Tdate(1).Day) = Sloop
                    Cnt = Cnt + 1
                    ' With loopCount 7 and only loopSH1 and loopSH2 filled, the pattern is a week
                    ' of the first code, a week of the second, and then the first again. The blank
                    ' loopSH3 sends k back to 1.
                    If Cnt > loopCount Then
                        Cnt = 1
                        k = k + 1
                        If k > 4 Then
                            k = 1
                        End If
                        Select Case k
                            Case 1
                                Sloop = frm.loopSH1.Text.Trim
                            Case 2
                                If frm.loopSH2.Text.Trim <> "" Then
                                    Sloop = frm.loopSH2.Text.Trim
                                Else
                                    Sloop = frm.loopSH1.Text.Trim
                                    k = 1
                                End If
                            Case 3
                                If frm.loopSH3.Text.Trim <> "" Then
                                    Sloop = frm.loopSH3.Text.Trim
                                Else
                                    Sloop = frm.loopSH1.Text.Trim
                                    k = 1
                                End If
                            Case 4
                                If frm.loopSH4.Text.Trim <> "" Then
                                    Sloop = frm.loopSH4.Text.Trim
                                Else
                                    Sloop = frm.loopSH1.Text.Trim
                                    k = 1
                                End If
                        End Select
                    End If
                    Tdate(1) = Tdate(1).AddDays(1)
                Loop

            End If
            ' Releases the dialog after the chosen mode has finished writing.
            frm.Dispose()
        End If

    End Function
End Class
