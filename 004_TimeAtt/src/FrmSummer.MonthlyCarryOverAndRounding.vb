' Copies each selected employee's stored OldSummer text into the Old_Annal day, hour and minute
' fields of TAP_DataTime, provides two rounding helpers for half-day values, and loads the monthly
' leave grid. MovData_MM and Load_DataOptionMonth build the same employee filter from the radio
' buttons: all employees, a group ID range, or a person-code range. They then query person rows
' joined to the summer tables. MovData_MM writes back one employee at a time, logs every row to a
' text file and opens that file in Notepad at the end. The two button handlers check the user's
' input before calling the calculation and transfer routines.
Imports System.Data.SqlClient

Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits each matching employee's TAP_SUMMER.OldSummer into TAP_DataTime.Old_Annal_D,
    ''' Old_Annal_H and Old_Annal_M. Each employee is committed separately, so one failing row does
    ''' not undo the others. Every row gets a line in ErrorSummer.txt marked as failed or
    ''' successful.
    ''' </summary>
    Public Sub MovData_MM()
        Dim sqlCmb, ckSrt As String
        Dim i, le_, lea, s As Integer
        Dim nS() As Long
        Dim nameSub() As String
        Dim hperM() As String
        Dim oldM() As String
        Dim myKey As Long
        Dim dr As DataRow
        Dim enumerator As System.Collections.IEnumerator
        ReDim nS(2)
        Dim ckGet As Boolean
        Dim ln As Integer
        Dim strNewSummer As Integer
        Dim MvCase As String
        Dim Ck As DataView
        Dim sqlMValue As String
        ' FileMode.Create truncates the log from a previous run. The Finally block closes the
        ' writer and stream even when the method leaves early through the empty-group Exit Sub.
        Dim fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\ErrorSummer.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim sw As New System.IO.StreamWriter(fs)
        Dim strName As String
        Try



        ' The empty Catch blocks absorb the error when a dataset table does not exist yet on the
        ' first call.
        Try
            Me.ds_Table.Tables("TAM_ConfigLeave").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select TAM_ConfigLeave.* From TAM_ConfigLeave Where Id_Company= " & M_Declared.LoginTime.ID_Company
        da_Table.GetDataset(Me.ds_Table, sqlStr, "TAM_ConfigLeave", False)
        Ck = New DataView(Me.ds_Table.Tables("TAM_ConfigLeave"))


        Try
            Me.ds_Table.Tables("S").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' If none of the three radio buttons is checked, sqlCmb stays Nothing. VB concatenates
        ' Nothing as an empty string, so the query runs unfiltered, as it does for rdb_All.
        If Me.rdb_All.Checked = True Then sqlCmb = ""

        If Me.rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Group value 7 filters on PNT_Person.LevelID, and any other positive value N
                ' filters on column CmbNID, e.g. 3 gives Cmb3ID. Val turns a blank bound into 0.
                If mcc_SelectGroup.Value = 7 Then
                    sqlCmb = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    sqlCmb = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If Me.rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so that a person code containing an apostrophe stays
            ' inside the SQL literal.
            sqlCmb = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ' Only employees whose ck_SummerAuto is 0 or null and whose UserObmevik is non-empty are
        ' moved.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",  TAP_DataTime.HperUser,  PNT_Person.TypeProcessSalary,   TAP_SUMMER.Age_P,PNT_Person.StartDate,TAP_SUMMER.Day_P,TAP_SUMMER.Month_P,TAP_SUMMER.UserSumer,TAP_SUMMER.NewSummer,TAP_SUMMER.TotalMoveSummer,TAP_SUMMER.TTotalMoveSummer,TAP_SUMMER.MoveSummer,TAP_SUMMER.OldSummer " & _
     ",TAP_DataTime.LeaveLevel  ,TAP_DataTime.Year_Annal " & _
     ",TAP_DataTime.Move_Annal_D,TAP_DataTime.Move_Annal_H,TAP_DataTime.Move_Annal_M" & _
     ",TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H,New_Annal_M   ,TAP_DataTime.Old_Annal_D  ,TAP_DataTime.Old_Annal_H  ,TAP_DataTime.Old_Annal_M  " & _
     M_Declared.LoginTime.sqlForm & _
      "  INNER JOIN TAP_SUMMER ON PNT_Person.PersonID = TAP_SUMMER.PersonID INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & _
      M_Declared.LoginTime.L_Wh & _
      " and ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null ) and TAP_DataTime.UserObmevik <>''  " & _
      sqlCmb

        da_.GetDataset(Me.ds_Table, sqlStr, "S", False)
        cExecute = New connExecute("")

        nS(0) = 0
        nS(1) = 0
        nS(2) = 0

        Me.XtraProgressBar1.BarValue = 0
        nS(0) = Me.ds_Table.Tables("S").Rows.Count
        Me.xgp1.Visible = True
        Me.xgp2.Visible = True


        For Each dr In Me.ds_Table.Tables("S").Rows

            ckGet = False
            Try
                ' HperUser holds hours:minutes and becomes total minutes, e.g. "8:30" gives
                ' 8*60+30 = 510. A blank value, or one that fails to parse such as text with no
                ' colon, falls back to the login's monthly default when TypeProcessSalary is M and
                ' to its daily default otherwise.
                If dr("HperUser") & "" <> "" Then
                    hperM = Split(CType(dr("HperUser"), String), ":")
                    strNewSummer = CInt(Val(hperM(0)) * 60 + Val(hperM(1)))
                Else
                    If Trim(CType(dr("TypeProcessSalary") & "", String)) = "M" Then
                        strNewSummer = M_Declared.LoginTime.HP_M
                    Else
                        strNewSummer = M_Declared.LoginTime.HP_D
                    End If
                End If
            Catch ex As Exception
                If Trim(CType(dr("TypeProcessSalary") & "", String)) = "M" Then
                    strNewSummer = M_Declared.LoginTime.HP_M
                Else
                    strNewSummer = M_Declared.LoginTime.HP_D
                End If
            End Try

            cExecute.BeginTransaction()

            lea = 0
            le_ = 0
            s = 0
            nS(1) += 1
            ' Percent done is processed rows over the total, e.g. row 3 of 12 gives Int(0.25*100)
            ' = 25. The bar only advances while it is below BarMax.
            If Me.XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                Me.XtraProgressBar1.BarValue = Int(nS(1) / nS(0) * 100)
                Me.XtraProgressBar1.TextBegin = dr("Personcode") & "    ..."
                Me.XtraProgressBar1.BarPerformStep(False)
            End If


            Try
                ' OldSummer is expected as days-hours:minutes, e.g. "5-3:30" splits into oldM =
                ' {"5","3:30"} and nameSub = {"3","30"}. A null value, where CStr on DBNull
                ' throws, or a value with no dash lands in the Catch, which substitutes zeros and
                ' flags the row.
                oldM = Split(CStr(dr("OldSummer")), "-")
                nameSub = Split(oldM(1), ":")
            Catch ex As Exception
                oldM = Split("0-0:0", "-")
                nameSub = Split(oldM(1), ":")
                ckGet = True
            End Try

            cmdsqlStr = ""


            ' Each part is parsed in its own Try, so one bad part zeroes only its own column. For
            ' example, "5-3" has no colon, so nameSub(1) is out of range and Old_Annal_M becomes 0
            ' while days and hours are kept.
            Try
                cmdsqlStr = "  Old_Annal_D=" & Val(oldM(0) & "")
            Catch tyu As Exception
                cmdsqlStr = "  Old_Annal_D=0"
                ckGet = True
            End Try
            Try
                cmdsqlStr &= " ,Old_Annal_H=" & Val(nameSub(0) & "")
            Catch tyu As Exception
                cmdsqlStr &= " ,Old_Annal_H=0"
                ckGet = True
            End Try
            Try
                cmdsqlStr &= " ,Old_Annal_M=" & Val(nameSub(1) & "")
            Catch tyu As Exception
                cmdsqlStr &= " ,Old_Annal_M=0"
                ckGet = True
            End Try

            'tap_datatime

            Try
                ' The update commits on its own for this employee. On failure only this employee
                ' is rolled back and flagged, and the loop continues.
                cmdsqlStr = " Update TAP_DataTime set    " & cmdsqlStr & _
                "   Where PersonID=" & dr("PersonID")

                cExecute.sqlStr = cmdsqlStr

                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ckGet = True
                cExecute.Rollback()
            End Try


            ' Failed rows log the source columns so they can be checked. Successful rows log the
            ' Old_Annal values as the query read them, which are the values from before this
            ' update.
            If ckGet = True Then
                sw.WriteLine(dr("PersonCode") & "--OldSummer= " & dr("OldSummer") & "--UserSumer= " & dr("UserSumer") & "--MoveSummer= " & dr("MoveSummer") & " - Error ข้อมูลมีปัญหา  โปรดตรวจสอบความถูกต้องอีกครั้ง - ")
            Else
                sw.WriteLine(dr("PersonCode") & "--OldSummer= " & dr("OldSummer") & " |" & dr("Old_Annal_D") & " |" & dr("Old_Annal_H") & " |" & dr("Old_Annal_M") & " - สำเร็จ - ")
            End If


            ' DoEvents lets the form repaint the progress bar during the long loop.
            Application.DoEvents()

        Next

        cExecute = Nothing

        Me.xgp1.Visible = False
        Me.xgp2.Visible = False
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' The log must be closed before Notepad opens it, so that the file is flushed.
        sw.Close()
        fs.Close()
        Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\ErrorSummer.txt")

        Call Load_DataOption()
        Finally
            sw.Close()
            fs.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Rounds a non-negative value to a whole or half unit by its first two decimals. Below .25
    ''' rounds down, .25 up to .75 becomes .5, and .75 or more rounds up. Examples: 2.10 -&gt; 2,
    ''' 2.40 -&gt; 2.5, 2.80 -&gt; 3.
    ''' </summary>
    Public Function Cut_ObmeVex(ByVal caseB As Double) As Double
        Dim caseC, caseD As Double

        Try
            ' Fix followed by integer division by 100 gives the whole part, e.g. 2.40*100 = 240
            ' and 240\100 = 2. Mod then gives the hundredths, 40.
            caseC = CLng(Fix(caseB * 100)) \ 100
            caseD = caseB * 100 Mod 100
            If caseD >= 0 And caseD < 25 Then
                Return caseC
            ElseIf caseD >= 25 And caseD < 75 Then
                Return caseC + 0.5
            Else
                Return caseC + 1
            End If
        Catch ex As Exception
            ' Returning the function name yields its implicit result variable, which is still 0
            ' because nothing was assigned before the exception.
            Return Cut_ObmeVex
        End Try


    End Function

    ''' <summary>
    ''' Has the same shape as Cut_ObmeVex but different bands: .00-.49 rounds down, .50-.59 becomes
    ''' .5, and .60 and above rounds up. Examples: 1.30 -&gt; 1, 1.55 -&gt; 1.5, 1.70 -&gt; 2.
    ''' </summary>
    Public Function Cut_Dalvato(ByVal caseB As Double) As Double
        Dim caseA As Double
        Dim caseD As Double

        Try
            ' Uses the same whole-part and hundredths split as Cut_ObmeVex. For example, 1.55
            ' gives caseA 1 and caseD 55, which falls in the .5 band.
            caseA = CLng(Fix(caseB * 100)) \ 100
            caseD = caseB * 100 Mod 100
            If caseD >= 0 And caseD < 50 Then
                Return caseA
            ElseIf caseD >= 50 And caseD < 60 Then
                Return caseA + 0.5
            Else
                Return caseA + 1
            End If
        Catch ex As Exception

            ' caseA is still 0 if the exception happens before it is assigned, e.g. an overflow in
            ' CLng for a very large input.
            Return caseA
        End Try


    End Function

    ''' <summary>
    ''' At least one of the four calculation checkboxes must be ticked before CalAGE_MonthTC runs.
    ''' With none ticked the user sees an error prompt and nothing is calculated.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = False And CheckBox4.Checked = False Then
            MessageBox.Show("กรุณาเลือกรายการที่คำนวน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        CalAGE_MonthTC()
    End Sub

    ''' <summary>
    ''' Loads the monthly view using the same employee filter as MovData_MM, joined with
    ''' TAP_SUMMERMonth, PNM_Level and TAP_DataTime, ordered by person code and bound to gexPerson.
    ''' It has no ck_SummerAuto or UserObmevik condition, so it lists every matching employee.
    ''' </summary>
    Public Sub Load_DataOptionMonth()
        Dim sqlCmb As String
        If Me.rdb_All.Checked = True Then sqlCmb = ""

        If Me.rdb_Cm1.Checked = True Then
            ' An empty group selection exits before the Person table is cleared or reloaded, so
            ' the grid keeps its previous contents.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then
                    sqlCmb = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    sqlCmb = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If Me.rdb_IDEmp.Checked = True Then
            sqlCmb = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            Me.ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",PNM_Level.LevelT,TAP_SUMMERMonth.Y_,TAP_SUMMERMonth.Age_P,PNT_Person.StartDate,TAP_SUMMERMonth.Day_P,TAP_SUMMERMonth.Month_P,TAP_SUMMERMonth.NewSummer,TAP_SUMMERMonth.OldSummer,TAP_SUMMERMonth.UserSumer,TAP_SUMMERMonth.MoveSummer,TAP_SUMMERMonth.CkMoveSummer,TAP_SUMMERMonth.TTotalMoveSummer,TAP_SUMMERMonth.CutL1,TAP_SUMMERMonth.TotalSalaryPay " & _
        ",TAP_SUMMERMonth.Memo_ " & _
        ",TAP_SUMMERMonth.TotalMoveSummer " & _
        ",  tap_datatime.Year_Annal " & _
        ",  tap_datatime.UserObmevik " & _
         ",TAP_DataTime.User_Annal_D, " & _
        "TAP_DataTime.User_Annal_H, " & _
        " TAP_DataTime.User_Annal_M, " & _
        " TAP_DataTime.Old_Annal_D," & _
         "TAP_DataTime.Old_Annal_H, " & _
        " TAP_DataTime.Old_Annal_M " & _
     M_Declared.LoginTime.sqlForm & _
      "  INNER JOIN TAP_SUMMERMonth ON PNT_Person.PersonID = TAP_SUMMERMonth.PersonID  INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID  INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
      M_Declared.LoginTime.L_Wh & _
      "  " & sqlCmb & " Order by PNT_Person.PersonCode"

        da_.GetDataset(Me.ds_Table, sqlStr, "Person", False)
        Me.gexPerson.SetDataBinding(Me.ds_Table, "Person")

    End Sub

    ''' <summary>
    ''' MovDataTMonth runs only after the user answers Yes to the confirmation. Answering No exits
    ''' with nothing changed.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else

            MovDataTMonth()
        End If

    End Sub
End Class
