' Saves edits made in the gexTime grid of the post-processing day form back to the database,
' branching on which column changed. A time cell becomes a full date-time on the row's WorkDay and
' goes to Data_SaveTime. Shift-code and OT-flag edits write into the person's monthly TAM_Work
' row, creating that row first if the month has none. Holiday-pay edits add or remove a
' TAP_Person_NotPayHoliday row. Most branches also call UpdateLogfile, and all of them rely on the
' form's shared tmpID, tmpIDCard, lblName, cExecute, sqlStr and cmdsqlStr being set for the person
' shown.
Imports System.Data
Imports System.Data.SQLClient
Imports Microsoft.VisualBasic

Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after a grid cell is committed and reads the other columns of the same current row
    ''' through gexTime.GetValue. Any exception from any branch falls through to the single catch at
    ''' the end.
    ''' </summary>
    Private Sub gexTime_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.CellUpdated
        Try
            Select Case e.Column.Key
                Case "TimeIN", "TimeOut", "TimeOut_Break", "TimeIn_Break"
                    ' An emptied time cell is skipped entirely: nothing is saved or logged.
                    If Trim(gexTime.GetValue(e.Column.Index)) <> "" Then
                        Dim wkDay As Date = gexTime.GetValue("WorkDay")
                        ' Expects "HH:mm" text. For example, "08:30" splits into "08" and "30",
                        ' and Val turns them into 8 and 30, giving WorkDay at 08:30:00. Text with
                        ' no colon leaves Str(1) out of range, and the outer catch shows the
                        ' error.
                        Dim Str() As String = Split(gexTime.GetValue(e.Column.Index), ":")
                        wkDay = New Date(wkDay.Year, wkDay.Month, wkDay.Day, Val(Str(0)), Val(Str(1)), 0)

                        Old_DaTA = wkDay
                        ' The label text is logged as the new value, and its first space-separated
                        ' word is passed as the log's last argument.
                        New_DaTA = "" & lblName.Text & ""

                        Dim Str_Log() As String
                        Try
                            Str_Log = New_DaTA.Split(" "c)

                        Catch ex As Exception

                        End Try
                        Call UpdateLogfile("เพิ่มเวลา", Old_DaTA, New_DaTA, Str_Log(0))


                        ' A True result from Data_SaveTime is what triggers the error message and
                        ' early exit here.
                        If Data_SaveTime(wkDay, tmpIDCard) = True Then

                            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)

                            Exit Sub
                        End If

                    End If
                Case "ShiftCode"
                    Dim wkDay As Date = gexTime.GetValue("WorkDay")
                    cExecute = New connExecute("")
                    ' And binds tighter than Or, so this reads: cell not empty, or (cell empty and
                    ' a two-shift row). Clearing the code on a one-shift row skips the TAM_Work
                    ' write and the log.
                    If Trim(gexTime.GetValue(e.Column.Index) & "") <> "" Or Trim(gexTime.GetValue(e.Column.Index) & "") = "" And gexTime.GetValue("No_ofShift") = "2" Then

                        Dim dataAccess As Mydata
                        Dim ds As New System.Data.DataSet
                        dataAccess = New Mydata(adoConn, "", "")

                        ds.Clear()

                        ' FileSystem.Reset closes every file opened through the Visual Basic
                        ' FileOpen functions.
                        FileSystem.Reset()


                        ' TAM_Work holds one row per person, year and month, with one set of
                        ' columns for each day of the month.
                        sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & wkDay.Month & "  and  Work_Year=" & wkDay.Year

                        dataAccess.GetDataset(ds, sqlStr, "DS", False)
                        ' If the month row is missing, it is inserted with all 155 day columns
                        ' filled in. Otherwise only the edited day's columns are updated.
                        If ds.Tables("DS").Rows.Count <= 0 Then
                            ' The year, month and person are written literally. The 155
                            ' placeholders cover five groups of 31 columns, in the order DS, DB,
                            ' CKH, CKOTDS, CKOTDB.
                            cmdsqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31  ,DB1, DB2,DB3,DB4, DB5, " & _
                                                                      "DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  ,  " & _
                                                                      "CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20,  CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, " & _
                                                                      "CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, " & _
                                                                      "CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31) VALUES(" & _
                                                                      wkDay.Year & "," & wkDay.Month & "," & tmpID & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()

                            ' Declares 62 NV (text) and 31 B (Boolean) types, matching DS1..DB31
                            ' and CKH1..CKH31. The two CKOT groups get their types one by one
                            ' inside the loop.
                            cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")

                            ' Parameter offsets match the column groups: @p1-@p31 for DS, +31 for
                            ' DB, +62 for CKH, +93 for CKOTDS and +124 for CKOTDB. For example,
                            ' day 15 of a one-shift row puts the code in @p15, an empty string in
                            ' @p46 and the flag in @p77.
                            For i As Integer = 1 To 31
                                If i = wkDay.Day Then
                                    ' Only "1" fills the DS column and only "2" fills the DB
                                    ' column. Any other shift count leaves both empty for that
                                    ' day.
                                    If gexTime.GetValue("No_ofShift") = "1" Then
                                        cExecute.parameter("@p" & i, Trim(gexTime.GetValue(e.Column.Index)))
                                    Else
                                        cExecute.parameter("@p" & i, "")
                                    End If
                                    If gexTime.GetValue("No_ofShift") = "2" Then
                                        cExecute.parameter("@p" & i + 31, Trim(gexTime.GetValue(e.Column.Index)))
                                    Else
                                        cExecute.parameter("@p" & i + 31, "")
                                    End If
                                Else
                                    cExecute.parameter("@p" & i, "")
                                    cExecute.parameter("@p" & i + 31, "")
                                End If

                                If i = wkDay.Day Then
                                    Try
                                        ' The CKH flag can be True only when TypeOT is H or N and
                                        ' Ck_TypeOT is checked. A failed read or comparison of
                                        ' those cells falls back to False instead of aborting the
                                        ' insert.
                                        If gexTime.GetValue("TypeOT") = "H" Or gexTime.GetValue("TypeOT") = "N" Then
                                            If gexTime.GetValue("Ck_TypeOT") = True Then
                                                cExecute.parameter("@p" & i + 62, True)
                                            Else
                                                cExecute.parameter("@p" & i + 62, False)
                                            End If
                                        Else
                                            cExecute.parameter("@p" & i + 62, False)
                                        End If
                                    Catch ex As Exception
                                        cExecute.parameter("@p" & i + 62, False)
                                    End Try
                                Else
                                    cExecute.parameter("@p" & i + 62, False)
                                End If


                                ' The CKOTDS and CKOTDB columns always start as False in a new
                                ' month row.
                                cExecute.sqlParameter_Value("@p" & i + 93, "B", False)
                                cExecute.sqlParameter_Value("@p" & i + 124, "B", False)

                            Next
                            cExecute.ExecuteNonQuery()
                        Else
                            ' Builds an optional "CKHn = x ," fragment that is placed in front of
                            ' the shift column in the SET clause. For H or N it follows the
                            ' checkbox. For an empty TypeOT it is written only when checked. For
                            ' any other type, CKH is left untouched.
                            If gexTime.GetValue("TypeOT") = "H" Or gexTime.GetValue("TypeOT") = "N" Then
                                If gexTime.GetValue("Ck_TypeOT") = True Then
                                    cmdsqlStr = " CKH" & wkDay.Day & " = 1 ,"
                                Else
                                    cmdsqlStr = " CKH" & wkDay.Day & " = 0 ,"
                                End If
                            ElseIf gexTime.GetValue("TypeOT") = "" Then
                                If gexTime.GetValue("Ck_TypeOT") = True Then
                                    cmdsqlStr = " CKH" & wkDay.Day & " = 1 ,"
                                Else
                                    cmdsqlStr = ""
                                End If
                            Else
                                cmdsqlStr = ""
                            End If


                            ' Here any shift count other than "1" writes DBn. For example, day 15,
                            ' TypeOT N, checked, one shift gives "set CKH15 = 1 , DS15=?".
                            If gexTime.GetValue("No_ofShift") = "1" Then
                                cmdsqlStr = " Update TAM_Work set " & cmdsqlStr & " DS" & wkDay.Day & "=? Where  Work_Year=" & wkDay.Year & " and work_Month=" & wkDay.Month & " and PersonID=" & tmpID
                            Else
                                cmdsqlStr = " Update TAM_Work set  " & cmdsqlStr & " DB" & wkDay.Day & "=? Where  Work_Year=" & wkDay.Year & " and work_Month=" & wkDay.Month & " and PersonID=" & tmpID
                            End If
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            ' The single "?" placeholder receives the trimmed new shift code. An
                            ' empty cell on a two-shift row therefore blanks DBn.
                            cExecute.sqlParameter_Value("@p1", "NV", Trim(gexTime.GetValue(e.Column.Index) & ""))


                            cExecute.ExecuteNonQuery()
                        End If
                        ' With Type_CaseProgram 1 no audit entry is written here. The change is
                        ' recorded in TAP_ObmevikShift below instead, when TypeProcess is
                        ' ChangeShift.
                        If LoginTime.Type_CaseProgram = 1 Then
                        Else

                            ' The Original row version holds the shift code as it was before this
                            ' edit, so the log records "old - new".
                            Dim odrViewRowId As DataRowView = gexTime.GetRow().DataRow
                            Dim ValueField As Object = odrViewRowId.Row("ShiftCode", DataRowVersion.Original)

                            Old_DaTA = ConvertDate(gexTime.GetValue("WorkDay"))
                            New_DaTA = ValueField & " - " & Trim(gexTime.GetValue(e.Column.Index) & "")
                            Call UpdateLogfile("เปลี่ยนกะงาน", Old_DaTA, New_DaTA, "" & lblName.Text & "")

                        End If
                    End If
                    ' This check does not depend on the earlier condition, so a shift-change
                    ' record is also written when the earlier TAM_Work write was skipped. It uses
                    ' the wkDay read at the top of this case.
                    If LoginTime.Type_CaseProgram = 1 And LoginTime.TypeProcess = Global.TimeAtt.ProcessDay.ChangeShift Then

                        Dim odrViewRowId As DataRowView = gexTime.GetRow().DataRow
                        Dim ValueField As Object = odrViewRowId.Row("ShiftCode", DataRowVersion.Original)
                        cExecute = New connExecute("")
                        ' Status_Del is fixed at 0. Shiftorder stores the row's shift count, and
                        ' the memo stores "HR-", the login user and the current time.
                        cmdsqlStr = " INSERT INTO TAP_ObmevikShift( PersonID, Date_ObmevikShift, Old_Shift, New_Shift, Memo_Shift,Status_Del,Shiftorder) " & _
                                                " VALUES(?,?,?,?,?,0,?)"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' The placeholders take their values in the order of the columns listed in
                        ' the INSERT.
                        cExecute.sqlParameter_Value("@p1", "NM", Trim(tmpID & ""))
                        cExecute.sqlParameter_Value("@p2", "D", wkDay)
                        cExecute.sqlParameter_Value("@p3", "NV", ValueField & "")
                        cExecute.sqlParameter_Value("@p4", "NV", Trim(gexTime.GetValue("ShiftCode") & ""))
                        cExecute.sqlParameter_Value("@p5", "NV", "HR-" & LoginTime.L_User & "-" & Format(Now, "yyyy-MMM-dd HH:mm"))
                        cExecute.sqlParameter_Value("@p6", "NV", gexTime.GetValue("No_ofShift") & "")
                        cExecute.ExecuteNonQuery()
                    End If

                ' Ticking the OT checkbox first makes sure the month row exists, then updates the
                ' flag and the shift column for that day.
                Case "Ck_TypeOT"
                    cExecute = New connExecute("")

                    Dim dataAccess As Mydata
                    Dim ds As New System.Data.DataSet
                    dataAccess = New Mydata(adoConn, "", "")

                    ds.Clear()

                    FileSystem.Reset()

                    Dim wkDay As Date = gexTime.GetValue("WorkDay")
                    sqlStr = " SELECT * FROM  TAM_Work Where  PersonID=" & Val(tmpID) & " and  work_Month= " & wkDay.Month & "  and  Work_Year=" & wkDay.Year

                    dataAccess.GetDataset(ds, sqlStr, "DS", False)
                    If ds.Tables("DS").Rows.Count <= 0 Then
                        ' Uses the same 155-column layout and offsets as the insert in the
                        ' ShiftCode case. The day's shift code is taken from the ShiftCode cell
                        ' instead of the edited cell.
                        cmdsqlStr = " INSERT INTO TAM_Work( Work_Year, work_Month, PersonID, DS1, DS2, DS3, DS4, DS5, DS6, DS7, DS8, DS9, DS10, DS11, DS12, DS13, DS14, DS15, DS16, DS17, DS18, DS19, DS20, DS21, DS22, DS23, DS24,DS25, DS26, DS27, DS28, DS29, DS30, DS31  ,DB1, DB2,DB3,DB4, DB5, " & _
                                                                "DB6, DB7, DB8, DB9, DB10, DB11, DB12, DB13, DB14, DB15, DB16, DB17, DB18, DB19, DB20, DB21, DB22, DB23, DB24, DB25, DB26, DB27, DB28, DB29, DB30, DB31  ,  " & _
                                                                "CKH1, CKH2, CKH3, CKH4, CKH5, CKH6, CKH7, CKH8, CKH9, CKH10, CKH11, CKH12, CKH13, CKH14, CKH15, CKH16, CKH17, CKH18, CKH19, CKH20,  CKH21, CKH22, CKH23, CKH24, CKH25, CKH26, CKH27, CKH28, CKH29, CKH30, CKH31   , CKOTDS1, CKOTDS2, CKOTDS3, CKOTDS4, CKOTDS5, CKOTDS6, CKOTDS7, CKOTDS8, CKOTDS9, CKOTDS10, CKOTDS11, " & _
                                                                "CKOTDS12, CKOTDS13, CKOTDS14, CKOTDS15, CKOTDS16, CKOTDS17, CKOTDS18, CKOTDS19, CKOTDS20, CKOTDS21, CKOTDS22, CKOTDS23, CKOTDS24, CKOTDS25, CKOTDS26, CKOTDS27, CKOTDS28, CKOTDS29, CKOTDS30, CKOTDS31 , CKOTDB1, CKOTDB2, CKOTDB3, CKOTDB4, CKOTDB5, CKOTDB6, CKOTDB7, " & _
                                                                "CKOTDB8, CKOTDB9, CKOTDB10, CKOTDB11, CKOTDB12, CKOTDB13, CKOTDB14, CKOTDB15, CKOTDB16, CKOTDB17, CKOTDB18, CKOTDB19, CKOTDB20, CKOTDB21, CKOTDB22, CKOTDB23, CKOTDB24, CKOTDB25, CKOTDB26, CKOTDB27, CKOTDB28, CKOTDB29, CKOTDB30, CKOTDB31) VALUES(" & _
                                                                wkDay.Year & "," & wkDay.Month & "," & tmpID & ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()

                        cExecute.sqlParameter("NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;NV;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B;B")

                        For i As Integer = 1 To 31
                            If i = wkDay.Day Then
                                If gexTime.GetValue("No_ofShift") = "1" Then
                                    cExecute.parameter("@p" & i, Trim(gexTime.GetValue("ShiftCode") & ""))
                                Else
                                    cExecute.parameter("@p" & i, "")
                                End If
                                If gexTime.GetValue("No_ofShift") = "2" Then
                                    cExecute.parameter("@p" & i + 31, Trim(gexTime.GetValue("ShiftCode") & ""))
                                Else
                                    cExecute.parameter("@p" & i + 31, "")
                                End If
                            Else
                                cExecute.parameter("@p" & i, "")
                                cExecute.parameter("@p" & i + 31, "")
                            End If
                            ' Unlike the ShiftCode insert, every CKH flag starts False here. The
                            ' following update sets the flag that was actually edited.
                            cExecute.parameter("@p" & i + 62, False)
                            cExecute.sqlParameter_Value("@p" & i + 93, "B", False)
                            cExecute.sqlParameter_Value("@p" & i + 124, "B", False)
                        Next
                        cExecute.ExecuteNonQuery()
                    End If


                    wkDay = gexTime.GetValue("WorkDay")
                    ' The update runs only for TypeOT H or N. It writes CKHn together with DSn or
                    ' DBn, using the row's current shift code. For other types the month row may still
                    ' be created, with the flag False.
                    If gexTime.GetValue("TypeOT") = "H" Or gexTime.GetValue("TypeOT") = "N" Then
                        If gexTime.GetValue("Ck_TypeOT") = True Then
                            ' IIf picks DS for a shift count of "1" and DB for anything else. Both
                            ' the flag and the current shift code are written in one statement.
                            cmdsqlStr = " CKH" & wkDay.Day & " = 1 , " & IIf(gexTime.GetValue("No_ofShift") = "1", "DS", "DB") & wkDay.Day & " = ? "
                        Else

                            cmdsqlStr = " CKH" & wkDay.Day & " = 0  , " & IIf(gexTime.GetValue("No_ofShift") = "1", "DS", "DB") & wkDay.Day & " = ? "
                        End If


                        cmdsqlStr = " Update TAM_Work set " & cmdsqlStr & " Where  Work_Year=" & wkDay.Year & " and work_Month=" & wkDay.Month & " and PersonID=" & tmpID
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        ' An empty ShiftCode cell writes an empty string into the chosen shift
                        ' column.
                        cExecute.sqlParameter_Value("@p1", "NV", gexTime.GetValue("ShiftCode") & "")


                        cExecute.ExecuteNonQuery()

                    End If


                Case "Ck_payHoliday"
                    ' Only rows whose TypeOT is "HD" react to this checkbox. On any other row the
                    ' edit is not saved.
                    If gexTime.GetValue("TypeOT") = "HD" Then
                        Dim odrViewRowId As DataRowView = gexTime.GetRow().DataRow
                        Dim ValueField As Object = odrViewRowId.Row("ck_payholiday", DataRowVersion.Original)

                        ' Comparing against the Original value means a round trip back to the
                        ' loaded state writes nothing. Only a real change inserts or deletes.
                        If ValueField <> gexTime.GetValue("ck_payholiday") Then
                            cExecute = New connExecute("")
                            ' Checked adds a row for this person and date, and unchecked deletes
                            ' the matching rows. The date goes into the SQL text in the form
                            ' ConvertDate produces.
                            If gexTime.GetValue("ck_payholiday") = True Then
                                cmdsqlStr = "insert into TAP_Person_NotPayHoliday(PersonID,Date_NotPayHoliday) values(" & Val(tmpID) & " , '" & ConvertDate(gexTime.GetValue("WorkDay")) & "' )"
                                New_DaTA = "เพิ่ม"
                            Else
                                cmdsqlStr = " delete from TAP_Person_NotPayHoliday  Where  PersonID=" & Val(tmpID) & " and  Date_NotPayHoliday= '" & ConvertDate(gexTime.GetValue("WorkDay")) & "' "
                                New_DaTA = "ลบ"
                            End If

                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()

                            ' The log records the work date as the old value and the insert/delete
                            ' word as the new value.
                            Old_DaTA = "" & ConvertDate(gexTime.GetValue("WorkDay")) & ""
                            Call UpdateLogfile("ไม่จ่ายวันหยุดประจำปี", Old_DaTA, New_DaTA, "" & lblName.Text & "")


                        End If
                    End If

            End Select
        Catch ex As Exception
            ' Every branch shares this one generic message, including a time-parse failure and a
            ' database error. Statements already run before the exception are not undone here.
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try



    End Sub
End Class
