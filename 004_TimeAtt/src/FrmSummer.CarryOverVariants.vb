' Moves each employee's remaining annual leave balance into carry-over columns of TAP_DataTime,
' and a button handler picks one of several company-specific variants. Each variant clears the
' shared "S" table in ds_Table. It then builds a SELECT by joining the M array pieces from
' LoginTime with its own join and filters, and fills "S" through da_. Next it walks the rows,
' opening a transaction on the shared cExecute for each person, running one UPDATE or INSERT, and
' committing, or rolling back on error so one bad row does not stop the rest. Balances arrive
' either as "D-H:M" strings or as fractional day counts split into days, hours and minutes.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing
Imports Microsoft.Office.Interop
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

#Region "CheckRangSumer"

    ''' <summary>
    ''' Carries OldSummer from the TAP_SUMMERMonth join into New_Annal_D/H/M for each selected
    ''' person and stamps UserObmevik with the user, the date and the row's Memo_. Each row whose
    ''' update failed is logged to ErrorSummer.txt, which is opened in Notepad at the end.
    ''' </summary>
    Public Sub MovData4()
        Dim ch As Boolean
        Dim row As DataRow
        Dim days, hours, minutes As Integer
        Dim ck(2) As Long
        Dim dayAndTime() As String
        ' FileMode.Create truncates any earlier log, so the file holds only the failures of the
        ' latest run. It is opened before the confirmation, so the No path below must close it.
        Dim oStream As New FileStream(Application.StartupPath & "\TmpFileTime\ErrorSummer.txt", _
                            FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim oWriter As New StreamWriter(oStream)

        ' Any error from clearing "S" or from Reset is ignored, so a missing "S" table on the
        ' first run does not stop the transfer.
        Try
            ds_Table.Tables("S").Clear()
            Reset()
        Catch ex As System.Exception
        End Try

        ' The six fragments are joined with no separator, so each must carry its own leading
        ' spaces and commas; M(5) adds only spaces, leaving LoginTime.L_Wh as the whole filter.
        ReDim M(5)
        M(0) = LoginTime.sqlPersonName
        M(1) = ",  TAP_DataTime.HperUser,   PNT_Person.TypeProcessSalary, PNT_Person.StartDate, TAP_SUMMERMonth.* "
        M(2) = LoginTime.sqlForm
        M(3) = "  INNER JOIN TAP_SUMMERMonth ON PNT_Person.PersonID = TAP_SUMMERMonth.PersonID INNER JOIN " & _
        "TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  "
        M(4) = LoginTime.L_Wh
        M(5) = "    "
        sqlStr = Join(M, "")
        da_.GetDataset(ds_Table, sqlStr, "S", False)

        ' Declining closes the writer and its stream before leaving, so the log file is not left
        ' locked.
        If MessageBox.Show("มีจำนวนทั้งหมด  " & ds_Table.Tables("S").Rows.Count & " คุณต้องการที่จะยืนยันการโอนใช่หรือไม่ ", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            oWriter.Close()
            oStream.Close()
            Exit Sub
        End If
        cExecute = New connExecute("")
        ' ck(0) holds the row total and ck(1) the running count used for the progress percentage.
        ck(0) = 0 : ck(1) = 0 : ck(2) = 0
        XtraProgressBar1.BarValue = 0
        ck(0) = ds_Table.Tables("S").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        For Each row In ds_Table.Tables("S").Rows
            ' ch marks a failed row and is reset for every person, so only that person's row is
            ' written to the log.
            ch = False
            cExecute.BeginTransaction()
            ck(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Int truncates the percentage: the 3rd of 8 rows gives 3/8*100 = 37.5, shown as
                ' 37. Updates stop once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int((ck(1) / ck(0)) * 100)
                XtraProgressBar1.TextBegin = row.Item("Personcode") & "    ..."
                XtraProgressBar1.BarPerformStep(False)
            End If
            days = 0 : hours = 0 : minutes = 0
            ' OldSummer is read as "D-H:M". For example, "5-3:20" gives days=5, hours=3,
            ' minutes=20, which are written to New_Annal_D, New_Annal_H and New_Annal_M in that order.
            Try
                ' A value without "-" or ":" makes the index lookups throw, which lands in the
                ' Catch, rolls back and logs the row.
                dayAndTime = Split(row.Item("OldSummer"), "-")
                Dim hourMinute() As String = Split(dayAndTime(1), ":")
                days = Val(dayAndTime(0) & "")
                hours = Val(hourMinute(0) & "")
                minutes = Val(hourMinute(1) & "")

                cmdsqlStr = ""
                ' Single quotes in the user name, date and Memo_ text are doubled so the
                ' UserObmevik value stays one SQL literal; the day, hour and minute values go in
                ' as parsed integers.
                cmdsqlStr = " Update TAP_DataTime set    UserObmevik='" & Replace(LoginTime.L_User & "-" & Format(Now, "dd/MMM/yy") & " - " & row.Item("Memo_"), "'", "''") & "'   , New_Annal_D =" & days & " , New_Annal_H =" & hours & " , New_Annal_M =" & minutes & "    Where PersonID=" & row.Item("PersonID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                ch = True
                cExecute.Rollback()
            End Try

            If ch = True Then
                oWriter.WriteLine(row.Item("PersonCode") & "--OldSummer= " & row.Item("OldSummer") & "--UserSumer= " & row.Item("UserSumer") & "--MoveSummer= " & row.Item("MoveSummer") & " - Error ข้อมูลมีปัญหา  โปรดตรวจสอบความถูกต้องอีกครั้ง - ")
            End If
            ' DoEvents lets the progress bar and the form repaint while the loop runs on the UI
            ' thread.
            Application.DoEvents()
        Next
        cExecute = Nothing
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        oWriter.Close()
        oStream.Close()
        ' The log opens in Notepad only after the writer is closed, so all buffered lines are in
        ' the file, and it opens even when no row failed.
        System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\ErrorSummer.txt")
        Load_DataOptionMonth()
    End Sub

#End Region

#Region "CheckSumer"

    ''' <summary>
    ''' Converts each person's fractional NewSummer day balance, and for Age_P of 1 or less also
    ''' MoveSummer, into days, hours and minutes in TAP_DataTime. Only people without ck_SummerAuto
    ''' set are included, narrowed by the radio-button filter.
    ''' </summary>
    Public Sub MovData3()
        Dim TextSearch As String
        Dim row As DataRow
        Dim days, hours, minutes As Integer
        Dim vSum As Integer

        Try
            ds_Table.Tables("S").Clear()
            Reset()
        Catch ex As System.Exception
        End Try
        ' TextSearch becomes the last SQL fragment, M(6); rdb_All adds no extra condition.
        If rdb_All.Checked = True Then
            TextSearch = ""
        End If

        ' An empty group text cancels the whole transfer silently. Group value 7 filters on
        ' LevelID, and any other positive value n filters on column Cmb&n&ID (3 gives
        ' PNT_Person.Cmb3ID), between the start and end combo values.
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then : Exit Sub : End If
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then
                    TextSearch = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") _
                                      & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    TextSearch = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " _
                                      & Val(mccS_Cm1.Value & "") _
                                      & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' Employee codes are compared as strings, so the range follows text order; each bound
            ' is trimmed and its quotes doubled.
            TextSearch = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") _
                                  & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ReDim M(6)
        M(0) = LoginTime.sqlPersonName
        M(1) = ",    PNT_Person.TypeProcessSalary,   TAP_SUMMER.Age_P,PNT_Person.StartDate,TAP_SUMMER.Day_P,TAP_SUMMER.Month_P,TAP_SUMMER.UserSumer,TAP_SUMMER.NewSummer,TAP_SUMMER.TotalMoveSummer,TAP_SUMMER.TTotalMoveSummer,TAP_SUMMER.MoveSummer,TAP_SUMMER.OldSummer "
        M(2) = LoginTime.sqlForm
        M(3) = "  INNER JOIN TAP_SUMMER ON PNT_Person.PersonID = TAP_SUMMER.PersonID INNER JOIN " & _
        "TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  "
        M(4) = LoginTime.L_Wh
        ' People flagged ck_SummerAuto are excluded, and a NULL flag counts as not set.
        M(5) = " and ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null ) "
        M(6) = TextSearch
        sqlStr = Join(M, "")
        da_.GetDataset(ds_Table, sqlStr, "S", False)

        If MessageBox.Show("มีจำนวนทั้งหมด  " & ds_Table.Tables("S").Rows.Count & " คุณต้องการที่จะยืนยันการโอนใช่หรือไม่ ", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        cExecute = New connExecute("")
        For Each row In ds_Table.Tables("S").Rows
            cExecute.BeginTransaction()
            Try
                ' Age_P above 1 writes only the New_Annal columns; otherwise the same UPDATE also
                ' fills the Move_Annal columns from MoveSummer.
                If Val(row.Item("Age_P") & "") > 1 Then
                    ' Type "M" uses LoginTime.HP_M minutes per day and every other type uses HP_D.
                    ' Assigning the Double product to the Integer vSum rounds it to a whole minute
                    ' before the division.
                    If row.Item("TypeProcessSalary") = "M" Then
                        ' The fractional days become Integer minutes. For example, with NewSummer
                        ' 2.5 and HP_D 480, vSum is 1200, giving days 2, a remainder of 240,
                        ' hours 4 and minutes 0.
                        vSum = Val(row.Item("NewSummer") & "") * LoginTime.HP_M
                        days = vSum \ LoginTime.HP_M
                        vSum = vSum Mod LoginTime.HP_M
                        hours = vSum \ 60 : minutes = vSum Mod 60
                    Else
                        vSum = Val(row.Item("NewSummer") & "") * LoginTime.HP_D
                        days = vSum \ LoginTime.HP_D
                        vSum = vSum Mod LoginTime.HP_D
                        hours = vSum \ 60 : minutes = vSum Mod 60
                    End If

                    cmdsqlStr = " Update TAP_DataTime set   New_Annal_D=" & days & ", New_Annal_H=" & hours & ", New_Annal_M=" & minutes & "  Where PersonID=" & row.Item("PersonID")
                Else
                    If row.Item("TypeProcessSalary") = "M" Then
                        vSum = Val(row.Item("NewSummer") & "") * LoginTime.HP_M
                        days = vSum \ LoginTime.HP_M
                        vSum = vSum Mod LoginTime.HP_M
                        hours = vSum \ 60 : minutes = vSum Mod 60
                    Else
                        vSum = Val(row.Item("NewSummer") & "") * LoginTime.HP_D
                        days = vSum \ LoginTime.HP_D
                        vSum = vSum Mod LoginTime.HP_D
                        hours = vSum \ 60 : minutes = vSum Mod 60
                    End If

                    ' The statement is left without a WHERE here. It is finished below, after
                    ' MoveSummer has been split, reusing days, hours and minutes for the
                    ' Move_Annal columns.
                    cmdsqlStr = " Update TAP_DataTime set   New_Annal_D=" & days & ", New_Annal_H=" & hours & ", New_Annal_M=" & minutes
                    If row.Item("TypeProcessSalary") = "M" Then
                        vSum = Val(row.Item("MoveSummer") & "") * LoginTime.HP_M
                        days = vSum \ LoginTime.HP_M
                        vSum = vSum Mod LoginTime.HP_M
                        hours = vSum \ 60 : minutes = vSum Mod 60
                    Else
                        vSum = Val(row.Item("MoveSummer") & "") * LoginTime.HP_D
                        days = vSum \ LoginTime.HP_D
                        vSum = vSum Mod LoginTime.HP_D
                        hours = vSum \ 60 : minutes = vSum Mod 60
                    End If
                    cmdsqlStr = cmdsqlStr & " , Move_Annal_D=" & days & ", Move_Annal_H=" & hours & ", Move_Annal_M=" & minutes & "  Where PersonID=" & row.Item("PersonID")
                End If

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As System.Exception
                ' Failures are rolled back with no log and no message, unlike MovData4, so a
                ' skipped person is not reported.
                cExecute.Rollback()
            End Try
        Next
        cExecute = Nothing
        MessageBox.Show("โอนเสร็จเรียบร้อย", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region "MovData2"

    ''' <summary>
    ''' Runs two passes over the same selection. The first writes TTotalMoveSummer into Move_Annal
    ''' and sets Year_Annal to ccMStop's year. The second saves OldSummer into TAP_TmpSummer under
    ''' the previous year. It asks for no confirmation of its own and relies on the one in
    ''' Button2_Click.
    ''' </summary>
    Public Sub MovData2()
        Dim row As DataRow
        Dim ck() As String
        Dim dayAndTime() As String, Day, Month, Year As Integer

        Try
            ds_Table.Tables("S").Clear()
            Reset()
        Catch ex As System.Exception
        End Try

        ReDim M(5)
        M(0) = LoginTime.sqlPersonName
        M(1) = ",    PNT_Person.TypeProcessSalary,   TAP_SUMMER.Age_P,PNT_Person.StartDate,TAP_SUMMER.Day_P,TAP_SUMMER.Month_P,TAP_SUMMER.UserSumer,TAP_SUMMER.NewSummer,TAP_SUMMER.TotalMoveSummer,TAP_SUMMER.TTotalMoveSummer,TAP_SUMMER.MoveSummer,TAP_SUMMER.OldSummer "
        M(2) = LoginTime.sqlForm
        M(3) = "  INNER JOIN TAP_SUMMER ON PNT_Person.PersonID = TAP_SUMMER.PersonID INNER JOIN " & _
        "TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  "
        M(4) = LoginTime.L_Wh
        M(5) = " and ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null ) "
        sqlStr = Join(M, "")
        da_.GetDataset(ds_Table, sqlStr, "S", False)

        cExecute = New connExecute("")
        For Each row In ds_Table.Tables("S").Rows
            cExecute.BeginTransaction()
            Try
                dayAndTime = Split(row.Item("TTotalMoveSummer"), "-")
                Dim hourMinute() As String = Split(dayAndTime(1), ":")
                ' The day, hour and minute parts go into the SQL as the raw split text rather than
                ' through Val. A non-numeric part therefore fails the statement, and that person's
                ' update is rolled back.
                cmdsqlStr = " Update TAP_DataTime set    Year_Annal='" & ccMStop.Value.Year & "' , Move_Annal_D=" & dayAndTime(0) & ", Move_Annal_H=" & hourMinute(0) & ", Move_Annal_M=" & hourMinute(1) & "  Where PersonID=" & row.Item("PersonID")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try
        Next
        cExecute = Nothing

        cExecute = New connExecute("")
        ' The TAP_TmpSummer year key is one year before ccMStop's year, held as a string and
        ' quoted in the SQL.
        Dim YearSummer As String = ccMStop.Value.AddYears(-1).Year
        For Each row In ds_Table.Tables("S").Rows
            cExecute.BeginTransaction()
            Try
                ck = Split(row.Item("OldSummer"), "-")
                Dim hourMinute() As String = Split(ck(1), ":")
                Try
                    ds_Table.Tables("Ck").Clear()
                Catch ex As System.Exception
                End Try
                sqlStr = "select * from TAP_TmpSummer Where  Y_Summer ='" & YearSummer & "' and  PersonID=" & row.Item("Personid")
                ' The table is filled as "ck" but read as "Ck". DataSet table lookup falls back to
                ' ignoring case when only one name matches, so both refer to the same table, which
                ' is cleared before each person.
                da_.GetDataset(ds_Table, sqlStr, "ck", False)
                ' An existing row for that person and year is updated, otherwise a new one is
                ' inserted, so rerunning for the same year overwrites the stored values instead of
                ' adding another row.
                If ds_Table.Tables("Ck").Rows.Count > 0 Then
                    cmdsqlStr = "Update TAP_TmpSummer set New_Annal_D=" & Val(ck(0) & "") & ",New_Annal_H=" & Val(hourMinute(0) & "") & ",New_Annal_M=" & Val(hourMinute(1) & "") & "    Where  Y_Summer ='" & YearSummer & "' and  PersonID=" & row.Item("Personid")
                Else
                    cmdsqlStr = " insert into  TAP_TmpSummer(personid,New_Annal_D,Y_Summer,New_Annal_H,New_Annal_M)  values(" & row.Item("Personid") & "," & Val(ck(0) & "") & ",'" & YearSummer & "'," & Val(hourMinute(0) & "") & "," & Val(hourMinute(1) & "") & " )   "
                End If
                ' An error in this row is rolled back and the loop goes on to the next row.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As System.Exception
                cExecute.Rollback()
            End Try
        Next
        MessageBox.Show("โอนเสร็จเรียบร้อย", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

    ''' <summary>
    ''' The order of the checks matters. The company setting with CkCompart 3 goes to MovData4 and
    ''' AutoSummer with CkCompart 1 goes to MovData3, and both return before the general
    ''' confirmation. Every other route asks once and then picks MovData_TeldaRen, MovData2 or
    ''' MovData.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If LoginTime.TypeProcess = TypePro.sssบริษัทมาตาชิ Then
            If CkCompart = 3 Then
                If MessageBox.Show("คุณต้องการที่จะโอนยอดประเดือนใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                MovData4()
                Exit Sub
            End If
        End If

        If LoginTime.TypeProcess = TypePro.AutoSummer Then
            If CkCompart = 1 Then
                If MessageBox.Show("คุณต้องการที่จะโอนยอดประเดือนใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                MovData3()
                Exit Sub
            End If
        End If

        ' This company never reaches the MovData2/MovData choice; it gets its own confirmation and
        ' MovData_TeldaRen.
        If LoginTime.TypeProcess = TypePro.บริษัทไทยzaldarenเวียดนาม Then
            If MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            MovData_TeldaRen()
        Else
            If MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' Exit Sub keeps MovData from also running after MovData2 has done the transfer.
            If LoginTime.TypeProcess = TypePro.aPeldeRia_jp Then
                MovData2()
                Exit Sub
            End If

            MovData()
        End If
    End Sub

End Class
