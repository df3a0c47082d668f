' Carries each selected employee's annual-leave balances into the year picked in ccMStop. MovData
' reads TAP_SUMMER summaries joined to TAP_DataTime and rewrites the Old, User, Move and New
' annual columns of TAP_DataTime. It also stores a TAP_TmpSummer snapshot for the year before the
' chosen one. The whole pass runs in one call: log the action, open ErrorSummer.txt, load the
' company's TAM_ConfigLeave rows, build an extra filter from the radio buttons, then loop over the
' rows. The loop shares ds_Table, da_, sqlStr, cmdsqlStr and cExecute with the rest of the form,
' and rows that fail are listed in the text file shown at the end.
Imports System.Data
Imports FileHelpers
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    Public Sub MovData()
        Dim Old_Annal As String = ""
        Dim HPDay As Integer
        '--------เพื่อตรวจสอบ ข้อมูลผิดพลาด
        Dim ckError As Boolean
        ' L(0) holds the row count and L(1) the rows handled so far; together they drive the
        ' progress percentage.
        Dim L(2) As Long '-----แถว

        '---------เพื่อ บันทึก LOG DATA

        Old_DaTA = Old_Annal & ccMStop.Value.Year & ""
        New_DaTA = "" & TextBox2.Text
        ' The log entry is written before any data changes, with the stop year as the old value
        ' and TextBox2's text as the new one.
        UpdateLogfile("โอนพักร้อนสะสม", Old_DaTA, New_DaTA, "")
        '--------------------------------------------------------------------------------Write  file
        Dim myfs As New FileStream(Application.StartupPath & "\TmpFileTime\ErrorSummer.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        ' FileMode.Create empties ErrorSummer.txt on every run, so it lists only problems from the
        ' latest transfer; both exit paths close the writer so buffered lines reach the disk.
        Dim myStringWriter As New StreamWriter(myfs)

        Try
            ' The Tables indexer returns Nothing when the table is not yet in the DataSet, so the
            ' empty Catch absorbs the first-run NullReferenceException.
            ds_Table.Tables("TAM_ConfigLeave").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "Select TAM_ConfigLeave.* From TAM_ConfigLeave Where Id_Company= " & M_Declared.LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigLeave", False)
        ' The view is refiltered for each employee at L_Leave to find the leave type 3 settings
        ' for that employee's leave level.
        Dim dt_TAM_ConfigLeave As New DataView(ds_Table.Tables("TAM_ConfigLeave"))

        Dim WCmb As String
        Try
            ds_Table.Tables("S").Clear()
            Reset()
        Catch ex As Exception

        End Try
        If rdb_All.Checked Then WCmb = ""
        ' With the group option and no group chosen, the method closes the file and quits before
        ' reading anything. A group value of 7 filters on LevelID; any other positive value N
        ' filters on column CmbNID, e.g. 3 gives PNT_Person.Cmb3ID between the two bounds.
        If rdb_Cm1.Checked Then
            If mcc_SelectGroup.Text = "" Then
                myStringWriter.Close()
                myfs.Close()
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then
                    WCmb = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    WCmb = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked Then
            ' Single quotes are doubled so codes containing an apostrophe stay inside the SQL
            ' literal; the range compares codes as text.
            WCmb = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ' Only employees whose ck_SummerAuto is 0 or null are read; WCmb is appended last so it
        ' extends the WHERE clause begun by L_Wh.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",  TAP_DataTime.HperUser, " _
            & " PNT_Person.TypeProcessSalary,  " _
            & " TAP_SUMMER.Age_P,PNT_Person.StartDate,TAP_SUMMER.Day_P,TAP_SUMMER.Month_P,TAP_SUMMER.UserSumer,TAP_SUMMER.NewSummer,TAP_SUMMER.TotalMoveSummer,TAP_SUMMER.TTotalMoveSummer,TAP_SUMMER.MoveSummer,TAP_SUMMER.OldSummer " _
            & ",TAP_DataTime.LeaveLevel  ,TAP_DataTime.Year_Annal ,TAP_DataTime.Move_Annal_D,TAP_DataTime.Move_Annal_H,TAP_DataTime.Move_Annal_M" _
            & ",TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H,New_Annal_M " & M_Declared.LoginTime.sqlForm _
            & "  INNER JOIN TAP_SUMMER ON PNT_Person.PersonID = TAP_SUMMER.PersonID " _
            & "INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " _
            & M_Declared.LoginTime.L_Wh & " and ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null )  " & WCmb

        da_.GetDataset(ds_Table, sqlStr, "S", False)
        cExecute = New connExecute("")
        '------------------Wait 
        L(0) = 0
        L(1) = 0
        L(2) = 0
        XtraProgressBar1.BarValue = 0
        L(0) = ds_Table.Tables("S").Rows.Count '-------Wait
        xgp1.Visible = True
        xgp2.Visible = True
        Dim IR As DataRow

        For Each IR In ds_Table.Tables("S").Rows
            ckError = False
            ' Employees already carried over to the chosen year or later skip the TAP_DataTime
            ' update but still reach L_Leave, so their previous-year snapshot can still be
            ' written.
            If Val(IR("Year_Annal") & "") >= ccMStop.Value.Year Then
                GoTo L_Leave
            End If
            Try

                ' HperUser holds the working-day length as H:M and is turned into minutes, so
                ' "8:00" gives 480. A zero, empty or unparsable value falls back to HP_M for
                ' salary type M or HP_D otherwise.
                If (IR("HperUser") & "") <> "" Then
                    Dim Hs() As String = Split(IR("HperUser"), ":")
                    HPDay = Val(Hs(0)) * 60 + Val(Hs(1))
                    If HPDay = 0 Then HPDay = If(Trim(IR("TypeProcessSalary") & "") = "M", M_Declared.LoginTime.HP_M, M_Declared.LoginTime.HP_D)
                Else

                    If Trim(IR("TypeProcessSalary") & "") = "M" Then
                        HPDay = M_Declared.LoginTime.HP_M
                    Else
                        HPDay = M_Declared.LoginTime.HP_D
                    End If

                End If
            Catch ex As Exception
                If Trim(IR("TypeProcessSalary") & "") = "M" Then
                    HPDay = M_Declared.LoginTime.HP_M
                Else
                    HPDay = M_Declared.LoginTime.HP_D
                End If
            End Try

            cExecute.BeginTransaction()


            '-----------------------------
            Dim DN As Integer = 0 '---------Day
            Dim HN As Integer = 0 '---------Hour
            Dim MN As Integer = 0 '---------Min

            L(1) = L(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Progress is the truncated percentage of rows done, e.g. row 3 of 8 gives
                ' Int(37.5) = 37; it stops advancing once BarValue reaches BarMax.
                XtraProgressBar1.BarValue = Int(L(1) / L(0) * 100)
                XtraProgressBar1.TextBegin = IR("Personcode") & "    ..."
                XtraProgressBar1.BarPerformStep(False)
            End If
            Dim SPlitMove() As String '----- ตัดสตริงString แยกตัวเปลี่ยนเป็น ตัวแปร Array เพื่อเอาค่นที่ต้องการ
            Dim SPlitMoveTime() As String '----- ตัดสตริงString แยกตัวเปลี่ยนเป็น ตัวแปร Array เพื่อเอาค่นที่ต้องการ

            Try
                ' MoveSummer, UserSumer and OldSummer are D-H:M strings, so "3-2:30" splits into
                ' 3, then 2 and 30. A null field or a missing part falls back to 0-0:0 and marks
                ' the row for the error file.
                SPlitMove = Split(IR("MoveSummer"), "-")
                SPlitMoveTime = Split(SPlitMove(1), ":")
            Catch ex As Exception
                SPlitMove = Split("0-0:0", "-")
                SPlitMoveTime = Split(SPlitMove(1), ":")
                ckError = True
            End Try

            Dim SPlitUser() As String '----- ตัดสตริงString แยกตัวเปลี่ยนเป็น ตัวแปร Array เพื่อเอาค่นที่ต้องการ
            Dim SPlitUserTime() As String '----- ตัดสตริงString แยกตัวเปลี่ยนเป็น ตัวแปร Array เพื่อเอาค่นที่ต้องการ
            Try
                SPlitUser = Split(IR("UserSumer"), "-")
                SPlitUserTime = Split(SPlitUser(1), ":")
            Catch ex As Exception
                SPlitUser = Split("0-0:0", "-")
                SPlitUserTime = Split(SPlitUser(1), ":")
                ckError = True
            End Try
            Dim SPlitOld() As String '----- ตัดสตริงString แยกตัวเปลี่ยนเป็น ตัวแปร Array เพื่อเอาค่นที่ต้องการ
            Dim SPlitOldTime() As String '----- ตัดสตริงString แยกตัวเปลี่ยนเป็น ตัวแปร Array เพื่อเอาค่นที่ต้องการ
            Try
                SPlitOld = Split(IR("OldSummer"), "-")
                SPlitOldTime = Split(SPlitOld(1), ":")
            Catch ex As Exception
                SPlitOld = Split("0-0:0", "-")
                SPlitOldTime = Split(SPlitOld(1), ":")
                ckError = True
            End Try

            Dim MinAll As Integer
            ' NewSummer is a day count converted to minutes and split back into days, hours and
            ' minutes by the working-day length. With NewSummer 2.5 and HPDay 480, MinAll is 1200,
            ' giving DN 2 with 240 left, so HN is 4 and MN is 0.
            MinAll = Val(IR("NewSummer") & "") * HPDay
            DN = MinAll \ HPDay '---------OBMEVIK
            MinAll = MinAll Mod HPDay
            HN = MinAll \ 60
            MN = MinAll Mod 60

            '------------ Update  Table 


            cmdsqlStr = ""
            Try
                ' Each column is appended in its own Try, so one missing piece only zeroes that
                ' column and flags the row while the rest of the SET list is still built.
                cmdsqlStr = "  Old_Annal_D=" & Val(SPlitOld(0) & "")
            Catch ex As Exception
                cmdsqlStr = "  Old_Annal_D=0"
                ckError = True
            End Try

            Try
                cmdsqlStr = cmdsqlStr & " ,Old_Annal_H=" & Val(SPlitOldTime(0) & "")
            Catch ex As Exception
                cmdsqlStr = cmdsqlStr & " ,Old_Annal_H=0"
                ckError = True
            End Try

            Try
                cmdsqlStr = cmdsqlStr & " ,Old_Annal_M=" & Val(SPlitOldTime(1) & "")
            Catch ex As Exception
                cmdsqlStr = cmdsqlStr & " ,Old_Annal_M=0"
                ckError = True
            End Try

            Try

                cmdsqlStr = cmdsqlStr & " ,User_Annal_D=" & Val(SPlitUser(0) & "")
            Catch ex As Exception
                cmdsqlStr = cmdsqlStr & " ,User_Annal_D=0"
                ckError = True
            End Try

            Try
                cmdsqlStr = cmdsqlStr & " ,User_Annal_H =" & Val(SPlitUserTime(0) & "")
            Catch ex As Exception
                cmdsqlStr = cmdsqlStr & " ,User_Annal_H =0"
                ckError = True
            End Try

            Try
                cmdsqlStr = cmdsqlStr & " ,User_Annal_M=" & Val(SPlitUserTime(1) & "")
            Catch ex As Exception
                cmdsqlStr = cmdsqlStr & " ,User_Annal_M=0"
                ckError = True
            End Try

            Try

                cmdsqlStr = cmdsqlStr & " ,Move_Annal_D=" & Val(SPlitMove(0) & "")
            Catch ex As Exception
                cmdsqlStr = cmdsqlStr & " ,Move_Annal_D=0"
                ckError = True
            End Try
            Try
                cmdsqlStr = cmdsqlStr & ", Move_Annal_H=" & Val(SPlitMoveTime(0) & "")
            Catch ex As Exception
                cmdsqlStr = cmdsqlStr & ", Move_Annal_H=0"
                ckError = True
            End Try

            Try
                cmdsqlStr = cmdsqlStr & ", Move_Annal_M=" & Val(SPlitMoveTime(1) & "")
            Catch ex As Exception
                cmdsqlStr = cmdsqlStr & ", Move_Annal_M=0"
                ckError = True
            End Try


            Try
                ' The SET list built above goes into the final UPDATE, which stamps UserObmevik
                ' with the login name and today's date and Year_Annal with the chosen year; a
                ' failed update is rolled back and the row is flagged.
                cmdsqlStr = " Update TAP_DataTime set    UserObmevik='" & Replace(M_Declared.LoginTime.L_User, "'", "''") & "-" & Format(Now, "dd/MMM/yy") & "' ,  Year_Annal='" & ccMStop.Value.Year & "' ,  " & cmdsqlStr _
                    & " , New_Annal_D =" & DN _
                    & " , New_Annal_H =" & HN _
                & " , New_Annal_M =" & MN & "    Where PersonID=" & IR("PersonID")

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ckError = True
                cExecute.Rollback()
            End Try

            If ckError = True Then
                ' The line quotes the raw OldSummer, UserSumer and MoveSummer text so the value
                ' that broke the row can be found.
                myStringWriter.WriteLine(IR("PersonCode") & "--OldSummer= " & IR("OldSummer") & "--UserSumer= " & IR("UserSumer") & "--MoveSummer= " & IR("MoveSummer") & " - Error ข้อมูลมีปัญหา  โปรดตรวจสอบความถูกต้องอีกครั้ง - ")
            End If

L_Leave:
            'Update  Leave Day Y
            Dim previousYear As String = ccMStop.Value.AddYears(-1).Year

            ' Index 0 of L3 is never set. Slots 1 to 3 take the days, hours and minutes of leave
            ' type 3 for this leave level, and they stay 0 when the level has no such setting.
            Dim L3() As Integer = {0, 0, 0, 0}
            dt_TAM_ConfigLeave.RowFilter = "Leave_Level='" & Val(IR("LeaveLevel") & "") & "'and ID_Leave=3"
            If dt_TAM_ConfigLeave.Count > 0 Then
                L3(1) = Val(dt_TAM_ConfigLeave(0)("LeaveD") & "")
                L3(2) = Val(dt_TAM_ConfigLeave(0)("LeaveH") & "")
                L3(3) = Val(dt_TAM_ConfigLeave(0)("LeaveM") & "")
            End If

            'Update  Leave Day Y
            Try
                ds_Table.Tables("Ck").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "select * from TAP_TmpSummer Where  Y_Summer ='" & previousYear & "' and  PersonID=" & IR("Personid")
            da_.GetDataset(ds_Table, sqlStr, "ck", False)
            ' A previous-year snapshot is written at most once per employee; if TAP_TmpSummer
            ' already holds one, the insert is skipped, so rerunning the transfer leaves earlier
            ' snapshots untouched.
            If ds_Table.Tables("Ck").Rows.Count > 0 Then GoTo L_Next
            Try
                cExecute.BeginTransaction()
                ' New_Annal and Move_Annal come from IR, which was read before the update above,
                ' so the snapshot keeps the balances as they stood before this run replaced them.
                cmdsqlStr = " insert into   TAP_TmpSummer(personid,New_Annal_D,New_Annal_H,New_Annal_M,Y_Summer,L3D,L3H,L3M,Move_Annal_D,Move_Annal_H,Move_Annal_M) " _
                    & " values(" & IR("Personid") & "," & Val(IR("New_Annal_D") & "") & "," & Val(IR("New_Annal_H") & "") & "," & Val(IR("New_Annal_M") & "") & ",'" & previousYear & "'," & L3(1) & "," & L3(2) & "," & L3(3) _
                    & "," & Val(IR("Move_Annal_D") & "") & "," & Val(IR("Move_Annal_H") & "") & "," & Val(IR("Move_Annal_M") & "") & " )   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' A failed snapshot insert is rolled back but not written to the error file.
                cExecute.Rollback()
            End Try

L_Next:
            ' The loop runs on the UI thread, so DoEvents lets the progress bar repaint between
            ' employees.
            Application.DoEvents()
        Next
        cExecute = Nothing

        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The writer is closed before Notepad opens the file, so every pending error line is
        ' flushed first.
        myStringWriter.Close()
        myfs.Close()
        Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\ErrorSummer.txt")

        Me.Load_DataOption()

    End Sub

End Class
