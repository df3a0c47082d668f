' Carries each selected employee's annual-leave balances into a new year, and logs any rows that
' could not be processed cleanly. The method first reads the company's leave settings, then a
' joined set of PNT_Person, TAP_SUMMER and TAP_DataTime rows narrowed by the form's radio-button
' filter. For each row it parses the "D-H:M" summary strings and writes them to TAP_DataTime in a
' per-row transaction, stamping Year_Annal with the stop year. Separately, it stores a one-time
' snapshot per person for the previous year in TAP_TmpSummer. Problems are written to
' ErrorSummer.txt, which is opened in Notepad when the run ends.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    Sub MovData_TeldaRen()
        Dim sE As String
        Dim sq As DataView
        Dim objMove(), objUser(), objOld(), objHYear(), NewYear(), OldYear() As String
        Dim Hp, NewCount_D, NewCount_h, NewCount_m, co As Integer
        Dim Count_List As Long() = New Long(2) {}
        Dim oldHourMinute() As String
        ' FileMode.Create truncates the log at the start of every run, so it only ever holds the
        ' current run's problems.
        Dim fs As FileStream = New FileStream(Application.StartupPath & "\TmpFileTime\ErrorSummer.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        Dim bfs As Boolean
        Dim sr As StreamWriter = New StreamWriter(fs)

        Try
            ' The Clear is wrapped because the table is absent until the first GetDataset call
            ' creates it.
            ds_Table.Tables("TAM_ConfigLeave").Clear()
        Catch ex As Exception
        End Try
        ' The leave settings are held in the DataView sq, which is filtered per employee later in
        ' the loop.
        sqlStr = "Select TAM_ConfigLeave.* From TAM_ConfigLeave Where Id_Company= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigLeave", False)
        sq = New DataView(ds_Table.Tables("TAM_ConfigLeave"))

        Try
            ds_Table.Tables("S").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' With no radio button checked, sE stays Nothing, which VB concatenates as an empty
        ' string, so no extra filter is applied.
        If rdb_All.Checked = True Then sE = ""
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                sr.Close()
                fs.Close()
                ' Leaving here closes the writer first, so the truncated log is released.
                Exit Sub
            End If
            ' A group value of 0 adds no range. A value of 7 filters by LevelID. Any other value n
            ' filters by the column Cmb{n}ID.
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then
                    sE = " and (PNT_Person.LevelID between " & (Val(mccS_Cm1.Value & "")) & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    sE = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If

        End If


        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so that employee codes are safe inside the SQL literals.
            sE = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ' Only rows where ck_SummerAuto is 0 or null are selected.
        sqlStr = LoginTime.sqlPersonName & ",       TAP_DataTime.HperUser,  " & _
                 "PNT_Person.TypeProcessSalary,  " & _
                 "TAP_SUMMER.New_Annal_AVG,  " & _
                 "TAP_SUMMER.Age_P,PNT_Person.StartDate,TAP_SUMMER.Day_P,TAP_SUMMER.Month_P,TAP_SUMMER.UserSumer,TAP_SUMMER.NewSummer,TAP_SUMMER.TotalMoveSummer,TAP_SUMMER.TTotalMoveSummer,TAP_SUMMER.MoveSummer,TAP_SUMMER.OldSummer " & _
                 ",TAP_DataTime.LeaveLevel  " & _
                 ",TAP_DataTime.Year_Annal " & _
                 ",TAP_DataTime.Move_Annal_D,TAP_DataTime.Move_Annal_H,TAP_DataTime.Move_Annal_M,TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H,New_Annal_M " & LoginTime.sqlForm & _
                 "  INNER JOIN TAP_SUMMER ON PNT_Person.PersonID = TAP_SUMMER.PersonID " & _
                 "INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & _
                 LoginTime.L_Wh & " and ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null )  " & sE

        da_.GetDataset(ds_Table, sqlStr, "S", False)
        cExecute = New connExecute("")
        Count_List(0) = 0
        Count_List(1) = 0
        Count_List(2) = 0
        XtraProgressBar1.BarValue = 0
        Count_List(0) = ds_Table.Tables("S").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        For Each row As DataRow In ds_Table.Tables("S").Rows
            bfs = False

            ' If Year_Annal has already reached the stop year, the row was carried over before and
            ' its update is skipped. This keeps a rerun from moving balances twice. The
            ' TAP_TmpSummer step further down still runs for such rows.
            If Val(row.Item("Year_Annal") & "") >= ccMStop.Value.Year Then
            Else
                Try
                    ' HperUser is "H:M" per working day, turned into minutes, so "8:30" gives
                    ' Hp=510. If it is empty, zero or unparsable, the company default for the
                    ' salary type is used.
                    If row.Item("HperUser") & "" <> "" Then
                        objHYear = Split(row.Item("HperUser"), ":")
                        Hp = Val(objHYear(0)) * 60 + Val(objHYear(1))
                        If Hp = 0 Then Hp = If(Trim(row.Item("TypeProcessSalary") & "") = "M", LoginTime.HP_M, LoginTime.HP_D)
                    Else
                        If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                            Hp = LoginTime.HP_M
                        Else
                            Hp = LoginTime.HP_D
                        End If
                    End If
                Catch ex As Exception
                    If Trim(row.Item("TypeProcessSalary") & "") = "M" Then
                        Hp = LoginTime.HP_M
                    Else
                        Hp = LoginTime.HP_D
                    End If
                End Try
                ' Each employee gets its own transaction, so one failing row does not undo the
                ' others.
                cExecute.BeginTransaction()
                NewCount_D = 0
                NewCount_h = 0
                NewCount_m = 0

                Count_List(1) = Count_List(1) + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The percentage is rows done over rows total; for example, the 3rd of 12 rows
                    ' gives 25.
                    XtraProgressBar1.BarValue = Int((Count_List(1) / Count_List(0)) * 100)
                    XtraProgressBar1.TextBegin = row.Item("Personcode") & "    ..."
                    XtraProgressBar1.BarPerformStep(False)
                End If
                Try
                    ' "5-2:30" gives objMove = {"5","2:30"} and OldYear = {"2","30"}. A null
                    ' value, or one with no "-", throws here and falls back to "0-0:0" with the
                    ' row flagged. OldYear holds the move hours and minutes, and NewYear below
                    ' holds the user hours and minutes.
                    objMove = Split(row.Item("MoveSummer"), "-")
                    OldYear = Split(objMove(1), ":")
                Catch ex As Exception
                    objMove = Split("0-0:0", "-")
                    OldYear = Split(objMove(1), ":")
                    bfs = True
                End Try
                Try
                    objUser = Split(row.Item("UserSumer"), "-")
                    NewYear = Split(objUser(1), ":")
                Catch ex As Exception
                    objUser = Split("0-0:0", "-")
                    NewYear = Split(objUser(1), ":")
                    bfs = True
                End Try
                Try
                    objOld = Split(row.Item("OldSummer"), "-")
                    oldHourMinute = Split(objOld(1), ":")
                Catch ex As Exception
                    objOld = Split("0-0:0", "-")
                    oldHourMinute = Split(objOld(1), ":")
                    bfs = True
                End Try
                ' NewSummer is in days. It is turned into minutes and then split back into days,
                ' hours and minutes. For example, with NewSummer = 1.5 and Hp = 480: co = 720,
                ' which gives D = 1, a remainder of 240, h = 4 and m = 0.
                co = Val(row.Item("NewSummer") & "") * Hp
                NewCount_D = co \ Hp
                co = co Mod Hp
                NewCount_h = co \ 60
                NewCount_m = co Mod 60

                cmdsqlStr = ""
                Try
                    ' Each field has its own Try so that a short array only zeroes that field. For
                    ' example, OldSummer "3-4" has no ":", so oldHourMinute(1) is out of range and
                    ' Old_Annal_M becomes 0 with the row flagged.
                    cmdsqlStr = "  Old_Annal_D=" & Val(objOld(0) & "")
                Catch ex As Exception
                    cmdsqlStr = "  Old_Annal_D=0"
                    bfs = True
                End Try
                Try
                    cmdsqlStr &= " ,Old_Annal_H=" & Val(oldHourMinute(0) & "")
                Catch ex As Exception
                    cmdsqlStr &= " ,Old_Annal_H=0"
                    bfs = True
                End Try
                Try
                    cmdsqlStr &= " ,Old_Annal_M=" & Val(oldHourMinute(1) & "")
                Catch ex As Exception
                    cmdsqlStr &= " ,Old_Annal_M=0"
                    bfs = True
                End Try

                Try
                    cmdsqlStr &= " ,User_Annal_D=" & Val(objUser(0) & "")
                Catch ex As Exception
                    cmdsqlStr &= " ,User_Annal_D=0"
                    bfs = True
                End Try
                Try
                    cmdsqlStr &= " ,User_Annal_H =" & Val(NewYear(0) & "")
                Catch ex As Exception
                    cmdsqlStr &= " ,User_Annal_H =0"
                    bfs = True
                End Try

                Try
                    cmdsqlStr &= " ,User_Annal_M=" & Val(NewYear(1) & "")
                Catch ex As Exception
                    cmdsqlStr &= " ,User_Annal_M=0"
                    bfs = True
                End Try


                Try
                    cmdsqlStr &= " ,Move_Annal_D=" & Val(objMove(0) & "")
                Catch ex As Exception
                    cmdsqlStr &= " ,Move_Annal_D=0"
                    bfs = True
                End Try
                Try
                    cmdsqlStr &= ", Move_Annal_H=" & Val(OldYear(0) & "")
                Catch ex As Exception
                    cmdsqlStr &= ", Move_Annal_H=0"
                    bfs = True
                End Try
                Try
                    cmdsqlStr &= ", Move_Annal_M=" & Val(OldYear(1) & "")
                Catch ex As Exception
                    cmdsqlStr &= ", Move_Annal_M=0"
                    bfs = True
                End Try

                Try
                    ' Unlike the fields above, a failure here is not flagged for the error log.
                    cmdsqlStr &= ", New_Annal_AVG = " & Val(row.Item("New_Annal_AVG") & "")
                Catch ex As Exception
                    cmdsqlStr &= ", New_Annal_AVG=0"
                End Try

                Try
                    ' Setting Year_Annal to the stop year is what marks the row as done for the
                    ' check at the top of the loop. UserObmevik records the user and the date of
                    ' the run.
                    cmdsqlStr = " Update TAP_DataTime set    " & _
                           "UserObmevik='" & Replace(LoginTime.L_User & "", "'", "''") & "-" & Format(Now(), "dd/MMM/yy") & "' ,  " & _
                           "Year_Annal='" & ccMStop.Value.Year & "' ,  " & _
                          cmdsqlStr & _
                            " , New_Annal_D =" & NewCount_D & _
                           " , New_Annal_H =" & NewCount_h & _
                          " , New_Annal_M =" & NewCount_m & _
                          "    Where PersonID=" & Val(row.Item("PersonID") & "")
                    ' The statement is set before the connection and transaction calls, then
                    ' executed and committed. Any exception rolls back this row only and flags it.
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    bfs = True
                    cExecute.Rollback()
                End Try
                If bfs = True Then
                    ' The raw summary strings are logged so that the bad source values can be
                    ' found and corrected.
                    sr.WriteLine(row.Item("PersonCode") & "--OldSummer= " & row.Item("OldSummer") & "--UserSumer= " & row.Item("UserSumer") & "--MoveSummer= " & row.Item("MoveSummer") & " - Error ข้อมูลมีปัญหา  โปรดตรวจสอบความถูกต้องอีกครั้ง - ")

                End If
            End If


            ' Only indexes 1 to 3 are used: days, hours and minutes of the configured quota.
            Dim Leave_Year(3) As Integer
            ' This is the year before the stop date; for example, a stop date in 2024 gives
            ' "2023".
            Dim oldYear_ As String = ccMStop.Value.AddYears(-1).Year
            Leave_Year(1) = 0
            Leave_Year(2) = 0
            Leave_Year(3) = 0
            ' The filter selects the config row for this employee's leave level with ID_Leave 3. A
            ' non-numeric level becomes '0' through Val.
            sq.RowFilter = "Leave_Level='" & Val(row.Item("LeaveLevel") & "") & "'and ID_Leave=3"
            If sq.Count > 0 Then

                Leave_Year(1) = Val(sq(0).Item("LeaveD") & "")
                Leave_Year(2) = Val(sq(0).Item("LeaveH") & "")
                Leave_Year(3) = Val(sq(0).Item("LeaveM") & "")
            End If

            Try
                ds_Table.Tables("Ck").Clear()
            Catch ex As Exception
            End Try

            ' The snapshot is written only once per person and year, so reruns leave an existing
            ' record alone.
            sqlStr = "select * from TAP_TmpSummer Where  Y_Summer ='" & oldYear_ & "' and  PersonID=" & row.Item("Personid")
            da_.GetDataset(ds_Table, sqlStr, "ck", False)
            If ds_Table.Tables("Ck").Rows.Count > 0 Then
            Else
                Try
                    cExecute.BeginTransaction()
                    ' The row values come from the dataset loaded before the loop, and the update
                    ' above does not change them. The snapshot therefore holds the balances as
                    ' they were before this carry-over.
                    cmdsqlStr = " insert into   TAP_TmpSummer(personid,New_Annal_D,New_Annal_H,New_Annal_M,Y_Summer,L3D,L3H,L3M,Move_Annal_D,Move_Annal_H,Move_Annal_M)" & _
                    "  values(" & row.Item("Personid") & "," & Val(row.Item("New_Annal_D") & "") & "," & Val(row.Item("New_Annal_H") & "") & "," & Val(row.Item("New_Annal_M") & "") & ",'" & oldYear_ & "'," & Leave_Year(1) _
                    & "," & Leave_Year(2) & "," & Leave_Year(3) & "," & Val(row.Item("Move_Annal_D") & "") & "," & Val(row.Item("Move_Annal_H") & "") & "," & Val(row.Item("Move_Annal_M") & "") & " )   "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()

                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    ' Insert failures are logged with the exception message, separately from the
                    ' bfs flag.
                    sr.WriteLine(row.Item("PersonCode") & "--TAP_TmpSummer Y_Summer= " & oldYear_ & " - Error " & ex.Message & " - ")
                    cExecute.Rollback()
                End Try

            End If

            ' Lets the form repaint the progress bar between rows.
            System.Windows.Forms.Application.DoEvents()
        Next
        cExecute = Nothing
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        sr.Close()
        fs.Close()
        ' The log is closed before Notepad opens it, and Notepad opens even when the log is empty.
        System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\ErrorSummer.txt")
        Load_DataOption()

    End Sub

End Class
