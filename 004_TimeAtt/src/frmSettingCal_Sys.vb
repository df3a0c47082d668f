' Maintains the value ranges stored in TAM_SetingCal_Sys, where each row ties a job to a
' JobStart–JobTo range and a BahtUnit amount. On load, mcc_job1 is filled with PNM_Cmb5 entries.
' Closing mcc_job1 fills the grid with every range for that entry's jobs and fills mcc_job2 with
' those jobs. Closing mcc_job2 narrows the grid to one job. Button1 inserts a range unless the
' same job, start and end already exist, and Button3 deletes the grid's current row by CalId.
' Every query fills a named table in the shared ds_Table, which is cleared before each refill.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data
Imports System.Globalization
Imports System.Runtime.InteropServices
Public Class frmSettingCal_Sys
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_Ma As New Mydata(adoConn, "", "")

    Private Sub frmSettingCal_Sys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets grid cells be edited in place.
        Me.gexTime.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
        LoadCMB5()
    End Sub
    Sub LoadCMB5()
        Try
            ' The table does not exist until the first fill, so Tables returns Nothing and the
            ' exception is swallowed; later calls empty it before refilling.
            ds_Table.Tables("LoadCMB5").Clear()
        Catch ex As Exception
        End Try
        ' LoginTime.sqlForm and L_Wh are appended straight after the column list, so they must
        ' supply the FROM clause and any WHERE filter. DISTINCT stops a join in them from
        ' repeating an entry.
        sqlStr = " SELECT DISTINCT  PNM_Cmb5.cmb5ID,PNM_Cmb5.Cmb5NameT,PNM_Cmb5.Cmb5NameE   " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5NameT"
        da_Table.GetDataset(ds_Table, sqlStr, "LoadCMB5", False)
        With Me.mcc_job1
            .SetDataBinding(ds_Table, "LoadCMB5")
        End With
    End Sub
    Sub LoadData1()
        Try
            ds_Table.Tables("LoadData").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT     TAM_SetingCal_Sys.JobStart, TAM_SetingCal_Sys.JobTo, TAM_SetingCal_Sys.BahtUnit, TAM_NameJob_Sys.Name_Job, " & _
                " TAM_NameJob_Sys.Unit_Job, PNM_Cmb5.Cmb5NameT, PNM_Cmb5.Cmb5NameE,TAM_NameJob_Sys.cmb5ID,TAM_NameJob_Sys.Name_Job + '(' + dbo.TAM_NameJob_Sys.Unit_Job + ')' AS NameT" & _
                "   FROM   TAM_SetingCal_Sys INNER JOIN    TAM_NameJob_Sys ON TAM_SetingCal_Sys.Id_Job = TAM_NameJob_Sys.Id_Job LEFT OUTER JOIN " & _
                "   PNM_Cmb5 ON TAM_NameJob_Sys.cmb5ID = PNM_Cmb5.Cmb5ID where TAM_NameJob_Sys.cmb5ID = " & Me.mcc_job1.Value & " order by TAM_NameJob_Sys.Name_Job, TAM_NameJob_Sys.Unit_Job, TAM_SetingCal_Sys.JobStart "
        da_Table.GetDataset(ds_Table, sqlStr, "LoadData", False)
        With Me.gexTime
            .SetDataBinding(ds_Table, "LoadData")
        End With
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A job range only makes sense under a chosen mcc_job1 entry, so the save stops here
        ' without one.
        If Me.mcc_job1.Text = "" Then
            MessageBox.Show("กรุณาเลือกชื่อสัญญา", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Or evaluates every test, so any one blank field shows the message and stops the save.
        If Me.txt_JobStart.Text = "" Or Me.txt_JobTo.Text = "" Or Me.txt_BahtUnit.Text = "" Or Me.mcc_job2.Text = "" Then
            MessageBox.Show("กรุณากรอกข้อมูลให้ครบ", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Try
            ds_Table.Tables("LoadTAM_SetingCal_Sys").Clear()
        Catch ex As Exception
        End Try
        ' Duplicate check on job, start and end only, so BahtUnit is ignored. Val reads leading
        ' numeric text, so "12abc" becomes 12 and "" becomes 0. ToString with InvariantCulture
        ' keeps a decimal point in the SQL, so 1.5 never becomes "1,5" under a comma-decimal
        ' culture.
        sqlStr = "SELECT   * from TAM_SetingCal_Sys where TAM_SetingCal_Sys.Id_Job = " & Me.mcc_job2.Value & " and TAM_SetingCal_Sys.JobStart=" & Val(txt_JobStart.Text).ToString(CultureInfo.InvariantCulture) & " and  TAM_SetingCal_Sys.JobTo = " & Val(txt_JobTo.Text).ToString(CultureInfo.InvariantCulture)
        da_Ma.GetDataset(ds_Table, sqlStr, "LoadTAM_SetingCal_Sys", False)
        If ds_Table.Tables("LoadTAM_SetingCal_Sys").Rows.Count = 0 Then
            ' Insert runs only when no matching row came back.
            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                ' The ? placeholders are positional, so the four sqlParameter_Value calls must
                ' stay in the same order as the column list, whatever their @p names.
                cmdsqlStr = "Insert Into TAM_SetingCal_Sys(Id_Job, JobStart,JobTo,BahtUnit)values(?,?,?,?)"
                With cExecute
                    .sqlStr = cmdsqlStr
                    .cmdConnection()
                    .sqlParameter_Value("@p1", "NM", Me.mcc_job2.Value)
                    .sqlParameter_Value("@p2", "NM", Val(txt_JobStart.Text))
                    .sqlParameter_Value("@p3", "NM", Val(txt_JobTo.Text))
                    .sqlParameter_Value("@p4", "F", Val(txt_BahtUnit.Text))
                    ' Required order: BeginTransaction, set sqlStr, cmdConnection, Transaction,
                    ' ExecuteNonQuery, then Commit. A throw at any step goes to the catch, which
                    ' rolls back.
                    .Transaction()
                    .ExecuteNonQuery()
                    .Commit()
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End With

            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message)
            End Try
        Else
            ' The button choice is not read, so OK and Cancel act the same.
            MessageBox.Show("ข้อมูลซ้ำ", TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
        End If
        ' Runs after a save, a failure or a duplicate alike. It reloads the grid for the mcc_job2
        ' job and clears the inputs for the next range.
        LoadchkNameJob()
        Me.txt_JobStart.Text = ""
        Me.txt_JobTo.Text = ""
        Me.txt_BahtUnit.Text = ""
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' With no rows in the grid there is no CalId to delete, so this exits.
            If Me.gexTime.RowCount = 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            Try
                ds_Table.Tables("chkData").Clear()
            Catch ex As Exception
            End Try

            ' The current row's CalId is looked up again so the delete only proceeds if the row
            ' still exists in the table.
            sqlStr = " SELECT CalId " & _
                 " FROM  TAM_SetingCal_Sys where  CalId =" & Me.gexTime.GetValue("CalId")
            da_Ma.GetDataset(ds_Table, sqlStr, "chkData", False)
            ' CalId identifies one row, so a count of 1 means it is present. Zero means it is
            ' gone, and the message below is shown.
            If ds_Table.Tables("chkData").Rows.Count = 1 Then
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Delete From TAM_SetingCal_Sys  Where CalId =" & Me.gexTime.GetValue("CalId")
                    With cExecute
                        .sqlStr = cmdsqlStr
                        .cmdConnection()
                        .Transaction()
                        .ExecuteNonQuery()
                        .Commit()
                    End With
                Catch ex As Exception
                    ' cExecute is released and the sub exits, so the success message and reload
                    ' are skipped after a failure.
                    cExecute.Rollback()
                    cExecute = Nothing
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
                cExecute = Nothing
                MessageBox.Show(TMsg.ลบข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reloads every range under the mcc_job1 entry, not just the mcc_job2 job, so
                ' mcc_job2 is cleared to match.
                LoadData()
                Me.mcc_job2.Text = ""
            Else
                MessageBox.Show("ข้อมูลมีการใช้งานอยู่", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

         
        Else
            Exit Sub
        End If
    End Sub
    Private Sub LoadData()
        Try
            ds_Table.Tables("LoadData").Clear()
        Catch ex As Exception
        End Try
        ' Unlike the mcc_job2 view, this includes CalId for every mcc_job1 entry's ranges, so
        ' Button3 can delete from either grid view. Rows are sorted by job name, unit, then
        ' JobStart.
        sqlStr = "SELECT    TAM_NameJob_Sys.Name_Job, TAM_NameJob_Sys.Unit_Job, PNM_Cmb5.Cmb5NameT, PNM_Cmb5.Cmb5NameE,TAM_NameJob_Sys.cmb5ID, TAM_NameJob_Sys.Name_Job + '(' + TAM_NameJob_Sys.Unit_Job + ')' AS NameT, TAM_SetingCal_Sys.JobStart, " & _
                " TAM_SetingCal_Sys.JobTo, TAM_SetingCal_Sys.BahtUnit,TAM_SetingCal_Sys.CalId FROM  TAM_SetingCal_Sys LEFT OUTER JOIN  TAM_NameJob_Sys ON TAM_SetingCal_Sys.Id_Job = TAM_NameJob_Sys.Id_Job LEFT OUTER JOIN   PNM_Cmb5 ON TAM_NameJob_Sys.cmb5ID = PNM_Cmb5.Cmb5ID  where TAM_NameJob_Sys.cmb5ID = " & Me.mcc_job1.Value & " order by TAM_NameJob_Sys.Name_Job, TAM_NameJob_Sys.Unit_Job, TAM_SetingCal_Sys.JobStart"
        da_Table.GetDataset(ds_Table, sqlStr, "LoadData", False)
        With Me.gexTime
            .SetDataBinding(ds_Table, "LoadData")
        End With

    End Sub

    Private Sub mcc_job1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_job1.CloseUp
        ' Closing the dropdown without a choice leaves the grid and job list unchanged.
        If Me.mcc_job1.Text = "" Then
            Exit Sub
        End If
        LoadData()
        LoadTAM_NameJob()
        ' Clears any job left from the previous entry, since mcc_job2 now lists a different set of
        ' jobs.
        mcc_job2.Text = ""
    End Sub

    Sub LoadmccJob1()
        Try
            ds_Table.Tables("LoadTAM_NameJob").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  TAM_NameJob_Sys.Id_Job,  Name_Job, Unit_Job, cmb5ID, Name_Job + '(' + Unit_Job + ')' AS NameT   FROM   TAM_NameJob_Sys where TAM_NameJob_Sys.cmb5ID  = " & mcc_job1.Value
        da_Table.GetDataset(ds_Table, sqlStr, "LoadTAM_NameJob", False)
        With Me.mcc_job2
            .SetDataBinding(ds_Table, "LoadTAM_NameJob")
        End With
    End Sub
    Sub LoadTAM_NameJob()
        Try
            ds_Table.Tables("LoadTAM_NameJob").Clear()
        Catch ex As Exception
        End Try
        ' Job list for mcc_job2, restricted to the chosen mcc_job1 entry; NameT joins name and
        ' unit as "name(unit)".
        sqlStr = "SELECT  TAM_NameJob_Sys.Id_Job,  Name_Job, Unit_Job, cmb5ID, Name_Job + '(' + Unit_Job + ')' AS NameT   FROM   TAM_NameJob_Sys where TAM_NameJob_Sys.cmb5ID  = " & mcc_job1.Value
        da_Table.GetDataset(ds_Table, sqlStr, "LoadTAM_NameJob", False)
        With Me.mcc_job2
            .SetDataBinding(ds_Table, "LoadTAM_NameJob")
        End With
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' ShowDialog blocks until frmSetting_Sys closes. The grid and job list are reloaded only
        ' afterwards, and only if an mcc_job1 entry is chosen.
        Dim x As New frmSetting_Sys
        x.ShowDialog()
        If Me.mcc_job1.Text = "" Then
            Exit Sub
        End If
        LoadData()
        LoadTAM_NameJob()
        mcc_job2.Text = ""
    End Sub

    Private Sub mcc_job2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_job2.CloseUp
        ' Both selections are needed because the query below reads mcc_job2.Value.
        If Me.mcc_job1.Text = "" Or Me.mcc_job2.Text = "" Then
            Exit Sub
        End If
        LoadchkNameJob()
    End Sub
    Sub LoadchkNameJob()
        Try
            ds_Table.Tables("chkNameJob").Clear()
        Catch ex As Exception
        End Try
        ' Filters on TAM_NameJob_Sys.Id_Job through a LEFT OUTER JOIN, so ranges whose job row is
        ' missing are not shown. Rows are ordered by JobStart, giving one job's ranges in
        ' ascending order. NameT here puts a space before the bracket.
        sqlStr = "SELECT     TAM_SetingCal_Sys.CalId, TAM_SetingCal_Sys.JobStart, TAM_SetingCal_Sys.JobTo, TAM_SetingCal_Sys.BahtUnit, TAM_NameJob_Sys.Name_Job, TAM_NameJob_Sys.Unit_Job," & _
                " TAM_SetingCal_Sys.Id_Job, PNM_Cmb5.Cmb5NameT, TAM_NameJob_Sys.Name_Job + ' (' + TAM_NameJob_Sys.Unit_Job + ')' AS NameT  FROM         TAM_SetingCal_Sys LEFT OUTER JOIN" & _
                "      TAM_NameJob_Sys ON TAM_SetingCal_Sys.Id_Job = TAM_NameJob_Sys.Id_Job LEFT OUTER JOIN     PNM_Cmb5 ON TAM_NameJob_Sys.cmb5ID = PNM_Cmb5.Cmb5ID  where TAM_NameJob_Sys.Id_Job = " & Me.mcc_job2.Value & " order by TAM_SetingCal_Sys.JobStart"
        da_Table.GetDataset(ds_Table, sqlStr, "chkNameJob", False)
        With Me.gexTime
            .SetDataBinding(ds_Table, "chkNameJob")
        End With
        ' Rebinds mcc_job1 to the LoadCMB5 table that already exists; that table is not requeried
        ' here.
        With Me.mcc_job1
            .SetDataBinding(ds_Table, "LoadCMB5")
        End With

    End Sub

    Private Sub mcc_job1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_job1.Click

    End Sub
End Class
