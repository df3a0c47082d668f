' Form event handlers that rebind two selector combos to a chosen lookup table, rotate twelve
' labels to start at a selected month, open export and payroll dialogs, and write yearly
' per-person figures to the database. Button4_Click picks one of two write paths. One imports a
' CSV into TMP_IxvibexSummer in a single transaction and writes a log. The other recomputes whole
' days from TAP_SUMMER into TAP_TmpSummer, committing each person separately. Both paths key rows
' by person and by the year of ccMStop. They share the form-level ds_Table, cExecute, sqlStr and
' cmdsqlStr, which each step overwrites.
Imports System.Tuple
Imports ClosedXML.Excel
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports Janus.Windows.EditControls
Imports Utility
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.Net.Mail
Imports System.Drawing.Printing

Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        ' Group values 1 to 6 bind both combos to table CM1 to CM6 and 7 binds them to PNM_Level.
        ' Any other positive value leaves both combos cleared and unbound.
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            ' Old bindings are removed before rebinding so each combo is tied to only the newly
            ' chosen table.
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            If mcc_SelectGroup.Value <= 6 Then
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            ElseIf mcc_SelectGroup.Value = 7 Then
                mccS_Cm1.SetDataBinding(ds_Table, "PNM_Level")
                mccE_Cm1.SetDataBinding(ds_Table, "PNM_Level")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills ML.Item(0) to ML.Item(11) from M, starting at the selected month and wrapping. For
    ''' example, with mccMonth.Value = 4, ML.Item(0) gets M(3), ML.Item(8) gets M(11) and ML.Item(9)
    ''' wraps to M(0).
    ''' </summary>
    Sub ShowMonth()
        Dim f_R As Integer
        ' Starts one below the chosen month because the loop increments before each use.
        f_R = mccMonth.Value - 1
        For i = 1 To 12
            f_R = f_R + 1
            If f_R > 12 Then f_R = 1


            ML.Item(i - 1).Text = M(f_R - 1)
        Next
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        ShowMonth()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        ' The dialog receives the ccMStop date and case 6 with an empty condition, and its own
        ' year, month and period pickers are hidden.
        f.Y_ = ccMStop.Value
        f.ccmYear.Visible = False
        f.mccMonth.Visible = False
        f.ccmPeriod.Visible = False
        f.Case_ = 6
        f.Wh = ""
        f.ShowDialog()
    End Sub
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Try
            Dim exportForm As New frmExportProcess
            ' The table is copied because a DataTable can belong to only one DataSet, so adding
            ' the form's own Person table would throw.
            exportForm.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
            exportForm.gdxExport = gexPerson
            ' ckTE runs before the modal export and ckTh after it, and any exception from the
            ' whole sequence is ignored.
            ckTE()
            exportForm.Old_DaTA_ = "Export Excel"
            exportForm.New_DaTA_ = Me.Name
            exportForm.ShowDialog()
            exportForm.Dispose()
            ckTh()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each CSV line holds a person code followed by three numeric values D1 to D3. Rows are
    ''' written under one transaction that is committed once after the loop, and every row's outcome
    ''' goes to the log file.
    ''' </summary>
    Sub Importtxt()
        Dim i As Double = 0
        Dim dsp As New DataSet
        Dim da_ As New Mydata(adoConn, "", "")
        Dim line As String
        Dim value As String()

        OpenFileDialog1.Filter = "CSV File|*.csv|All File|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            xgp1.Visible = True
            xgp2.Visible = True
            Dim count(2) As Long
            count(0) = 0
            count(1) = 0
            count(2) = 0
            XtraProgressBar1.BarValue = 0
            Dim fs As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim r As New StreamReader(fs)
            Try
            ' FileMode.Create truncates any earlier log, so the file reflects only this run.
            Dim fss As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim ww As New StreamWriter(fss)
            Try

            cExecute = New connExecute("")
            Try
            cExecute.BeginTransaction()

            ' The array only supplies the loop count and the progress denominator. Line contents
            ' actually come from reader r, which walks the same file in step.
            Dim lines As String() = System.IO.File.ReadAllLines(OpenFileDialog1.FileName)
            Dim c_Line As Integer = lines.Count
            Dim s_Complete As Integer = 0
            Dim u_Complete As Integer = 0
            For Each line In lines
                line = r.ReadLine
                ' A line with fewer than four fields makes value(1) to value(3) throw, and the
                ' catch below logs the row as failed instead of stopping the import.
                value = Split(line, ",")
                Try
                    Try
                        ' Clearing keeps Rows(0) pointing at this line's lookup. On the first line
                        ' the table does not exist yet, so the NullReferenceException is ignored.
                        dsp.Tables("CkPerson").Clear()
                    Catch ex As Exception

                    End Try
                    ' The lookup matches only persons with ResignStatus = 1 in the logged-in
                    ' company. Single quotes in the code are doubled so they stay inside the SQL
                    ' literal.
                    sqlStr = "SELECT     PNT_Person.PersonID   FROM  PNT_Person   Where PNT_Person.ResignStatus=1 and PNT_Person.PersonCode='" & value(0).Trim.Replace("'", "''") & "' and PNT_Person.CompanyID = " & LoginTime.ID_Company
                    da_.GetDataset(dsp, sqlStr, "CkPerson", False)
                    If dsp.Tables("CkPerson").Rows.Count > 0 Then
                        Try
                            dsp.Tables("CkTMP_ZENVOLOR").Clear()
                        Catch ex As Exception

                        End Try
                        ' Keeps at most one TMP_IxvibexSummer row per person and year. An existing
                        ' row is updated, otherwise a new one is inserted.
                        sqlStr = "SELECT  TMP_IxvibexSummer.PersonID  FROM    TMP_IxvibexSummer    Where TMP_IxvibexSummer.PersonID= " & dsp.Tables("CkPerson").Rows(0).Item("PersonID") & "  and TMP_IxvibexSummer.Y=" & ccMStop.Value.Year
                        da_.GetDataset(dsp, sqlStr, "CkTMP_ZENVOLOR", False)
                        If dsp.Tables("CkTMP_ZENVOLOR").Rows.Count > 0 Then
                            ' Val turns non-numeric text into 0, so a blank column is stored as 0
                            ' rather than failing.
                            cmdsqlStr = "Update TMP_IxvibexSummer set D1=" & Val(value(1) & "") & ",D2=" & Val(value(2) & "") & ",D3=" & Val(value(3) & "") & _
                                          "  Where PersonID=" & dsp.Tables("CkPerson").Rows(0).Item("PersonID") & "  and TMP_IxvibexSummer.Y=" & ccMStop.Value.Year
                        Else
                            cmdsqlStr = "insert into TMP_IxvibexSummer(PersonID,D1,D2,D3,Y) values(" & dsp.Tables("CkPerson").Rows(0).Item("PersonID") & "," & Val(value(1) & "") & "," & Val(value(2) & "") & "," & Val(value(3) & "") & "," & ccMStop.Value.Year & ")   "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        ww.WriteLine("ผ่าน    " + value(0))
                        s_Complete = s_Complete + 1
                    Else
                        ww.WriteLine("ไม่พบพนักงาน   " + value(0))
                        u_Complete = u_Complete + 1
                    End If
                Catch ex As Exception
                    ww.WriteLine("ไม่ผ่าน    " + value(0))
                    u_Complete = u_Complete + 1
                End Try
                i = i + 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' The bar updates every 300 lines as a percentage. For example, with 1500
                    ' lines it shows 20 at i = 300 and 40 at i = 600.
                    If i Mod 300 = 0 Then
                        XtraProgressBar1.BarValue = i / c_Line * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ' DoEvents lets the form repaint and stay responsive during a long import.
                Application.DoEvents()

            Next

            ww.WriteLine("รวมข้อมูลทั้งหมด   " & i)
            ww.WriteLine("รวมที่ผ่านทั้งหมด   " & s_Complete)
            ww.WriteLine("รวมไม่ผ่านทั้งหมด   " & u_Complete)

            xgp1.Visible = False
            xgp2.Visible = False
            ' A row that failed inside its own catch does not prevent the commit, so every row
            ' that executed is saved together.
            cExecute.Commit()
            Finally
            cExecute.Close()
            End Try
            Finally
            ww.Close()
            fss.Close()
            End Try
            Finally
            r.Close()
            fs.Close()
            End Try

            Dim fis As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' The totals are written after the loop, so the log is non-empty and opened in Notepad
            ' whenever the loop completed.
            If fis.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
            End If
            MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Total_minute As Integer
        Dim ri As DataRow
        Dim H As Integer
        Dim Mn As Integer
        Dim Total_Sal As Integer
        ' P128_Apex installations import figures from a file, and all others recalculate them from
        ' TAP_SUMMER.
        If LoginTime.TypeProcess = EmName_VB.P128_Apex Then
            If MessageBox.Show("คุณต้องการ ที่จะ Import ไฟล์ เงินคืนพักร้อน ปี " & ccMStop.Value.Year & " ใช่หรือไม่ ", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Importtxt()
        Else

            If MessageBox.Show(TMsg.คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
            Try
                ds_Table.Tables("S").Clear()
                Reset()
            Catch ex As Exception

            End Try
            ' Persons with ck_SummerAuto set to 1 are excluded, and a null value counts the same
            ' as 0.
            sqlStr = LoginTime.sqlPersonName & ", PNT_Person.TypeProcessSalary, TAP_SUMMER.Age_P,PNT_Person.StartDate,TAP_SUMMER.Day_P,TAP_SUMMER.Month_P,TAP_SUMMER.UserSumer,TAP_SUMMER.NewSummer,TAP_SUMMER.TotalMoveSummer,TAP_SUMMER.TTotalMoveSummer,TAP_SUMMER.MoveSummer,TAP_SUMMER.OldSummer " & LoginTime.sqlForm & _
                  "  INNER JOIN TAP_SUMMER ON PNT_Person.PersonID = TAP_SUMMER.PersonID INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & LoginTime.L_Wh & _
                    " and ( TAP_DataTime.ck_SummerAuto = 0 or TAP_DataTime.ck_SummerAuto is null ) "
            da_.GetDataset(ds_Table, sqlStr, "S", False)

            cExecute = New connExecute("")
            Try


            Dim sYear As String = ccMStop.Value.Year
            For Each ri In ds_Table.Tables("S").Rows
                If Trim(ri("TypeProcessSalary") & "") = "M" Then
                    ' NewSummer is scaled to minutes by HP_M or HP_D and then split. For example,
                    ' with NewSummer = 2.5 and HP_D = 480 the result is 1200 minutes, so Total_Sal
                    ' = 2 with 240 minutes left, giving H = 4 and Mn = 0. Only Total_Sal is
                    ' written.
                    Total_minute = Val(ri("NewSummer") & "") * LoginTime.HP_M
                    Total_Sal = Total_minute \ LoginTime.HP_M
                    Total_minute = Total_minute Mod LoginTime.HP_M
                    H = Total_minute \ 60
                    Mn = Total_minute Mod 60
                Else
                    Total_minute = Val(ri("NewSummer") & "") * LoginTime.HP_D
                    Total_Sal = Total_minute \ LoginTime.HP_D

                    Total_minute = Total_minute Mod LoginTime.HP_D
                    H = Total_minute \ 60
                    Mn = Total_minute Mod 60

                End If
                ' Each person gets a separate transaction committed at the end of the iteration,
                ' so a failure midway keeps the earlier persons' rows.
                cExecute.BeginTransaction()
                Try
                    ds_Table.Tables("Ck").Clear()
                Catch ex As Exception

                End Try
                ' Y_Summer is compared as a quoted string, while TMP_IxvibexSummer.Y above is
                ' compared as a number.
                sqlStr = "select * from TAP_TmpSummer Where  Y_Summer ='" & sYear & "' and  PersonID=" & ri("Personid")

                da_.GetDataset(ds_Table, sqlStr, "ck", False)
                ' The table is filled under the name "ck" but read as "Ck". This works because
                ' DataSet table lookup is case-insensitive when only one table matches.
                If ds_Table.Tables("Ck").Rows.Count > 0 Then
                    ' An existing person-year row is updated in place, and otherwise one is
                    ' inserted, so each person has at most one row per year.
                    cmdsqlStr = "Update TAP_TmpSummer set New_Annal_D=" & Val(Total_Sal & "") & "  Where  Y_Summer ='" & sYear & "' and  PersonID=" & ri("Personid")
                Else
                    cmdsqlStr = " insert into   TAP_TmpSummer(personid,New_Annal_D,Y_Summer)  values(" & ri("Personid") & "," & Val(Total_Sal & "") & ",'" & sYear & "' )   "
                End If

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()


                cExecute.Commit()
            Next
            Finally
            cExecute.Close()
            End Try
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MessageBox.Show("คุณต้องการที่จะบันทึกการแก้ไขจำนวนวันพักร้อนใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The confirmation message tells the user to expect saved edits to the numbers of leave
        ' days.
        SaveApex()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub ccMStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccMStop.Click

    End Sub
    Private Sub ccMStop_CloseUp(ByVal sender As Object, ByVal e As EventArgs) Handles ccMStop.CloseUp
        ' Conditional formatting is recomputed whenever a new stop date is picked.
        AddConditionalFormatting()
    End Sub
End Class
