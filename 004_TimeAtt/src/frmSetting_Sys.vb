''' <summary>
''' Keeps a list of job name and unit pairs for each cmb5 entry chosen in mcc_job1, stored in
''' TAM_NameJob_Sys. On load the mcc_job1 dropdown is filled from PNM_Cmb5. Choosing an entry fills
''' the gexTime grid through LoadData. Button1 adds a pair after a duplicate check, and Button3
''' deletes the selected grid row unless TAM_SetingCal_Sys still refers to its Id_Job. Every query
''' result shares ds_Table under its own table name, and LoadData needs a value in mcc_job1.
''' </summary>
Public Class frmSetting_Sys

    ''' <summary>
    ''' Holds the LoadCMB5, LoadData, LoadTAM_SetingCal_Sys and chkData tables; each is cleared
    ''' before it is refilled so reloads do not add rows on top of old ones.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' da_Table fills the dropdown and the grid, and da_Ma runs the duplicate and in-use checks.
    ''' </summary>
    Dim da_Ma As New Mydata(adoConn, "", "")

    Private Sub frmSetting_Sys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        gexTime.RootTable.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
        ' The LoadCMB5 table must exist in ds_Table before mcc_job1 is bound to it.
        LoadCMB5()
        mcc_job1.SetDataBinding(ds_Table, "LoadCMB5")


    End Sub
    Sub LoadCMB5()
        Try
            ' On the first call the named table does not exist yet, so Clear throws and the empty
            ' Catch ignores it; the same pattern recurs below.
            ds_Table.Tables("LoadCMB5").Clear()
        Catch ex As Exception
        End Try

        ' LoginTime.sqlForm and LoginTime.L_Wh are joined between the column list and ORDER BY.
        sqlStr = " SELECT DISTINCT " & _
                 " PNM_Cmb5.cmb5ID,PNM_Cmb5.Cmb5NameT,PNM_Cmb5.Cmb5NameE   " & _
                LoginTime.sqlForm & LoginTime.L_Wh & _
                " order by PNM_Cmb5.Cmb5NameT"
        da_Table.GetDataset(ds_Table, sqlStr, "LoadCMB5", False)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The entry is checked first, then name and unit; either failure returns before any
        ' database call.
        If mcc_job1.Text = "" Then
            MessageBox.Show("กรุณาเลือกชื่อสัญญา", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf CMBjob2.Text = "" Or txt_Unit.Text = "" Then
            MessageBox.Show("กรุณากรอกข้อมูลให้ครบ", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else

            Try
                ds_Table.Tables("LoadTAM_SetingCal_Sys").Clear()
            Catch ex As Exception

            End Try
            ' Doubling quotes keeps a name such as O'Neil valid in the literal (O''Neil); name and
            ' unit are trimmed here just as in the insert, so the check matches what would be
            ' stored.
            sqlStr = "select * from TAM_NameJob_Sys where cmb5ID = " & mcc_job1.Value & " and Name_Job='" & Replace(Trim(CMBjob2.Text), "'", "''") & "' and Unit_Job='" & Replace(Trim(txt_Unit.Text), "'", "''") & "'"
            da_Ma.GetDataset(ds_Table, sqlStr, "LoadTAM_SetingCal_Sys", False)

            ' No matching row means the pair is new; otherwise a message is shown and nothing is
            ' written.
            If ds_Table.Tables("LoadTAM_SetingCal_Sys").Rows.Count = 0 Then

                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()

                    cmdsqlStr = "Insert Into TAM_NameJob_Sys(cmb5ID,Name_Job,Unit_Job)values(?,?,?)"
                    cExecute.sqlStr = cmdsqlStr

                    cExecute.cmdConnection()

                    ' Parameters bind in the order of the ? placeholders.
                    cExecute.sqlParameter_Value("@p1", "NM", mcc_job1.Value)
                    cExecute.sqlParameter_Value("@p2", "V", Trim(CMBjob2.Text) & "")
                    cExecute.sqlParameter_Value("@p3", "V", Trim(txt_Unit.Text) & "")
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' Any failure inside the transaction undoes it and shows the exception text.
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message)
                End Try

            Else
                MessageBox.Show("ข้อมูลซ้ำ", TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
            End If

            ' Runs after both the insert and the duplicate case, refreshing the grid for the
            ' current entry.
            LoadData()
        End If

    End Sub

    Sub LoadData()
        Try
            ds_Table.Tables("LoadData").Clear()
        Catch ex As Exception

        End Try
        ' The LEFT OUTER JOIN keeps job rows that have no PNM_Cmb5 match, leaving their names
        ' null.
        sqlStr = "SELECT      TAM_NameJob_Sys.Id_Job, TAM_NameJob_Sys.cmb5ID, TAM_NameJob_Sys.Name_Job, TAM_NameJob_Sys.Unit_Job, " & _
                 " PNM_Cmb5.Cmb5NameT, PNM_Cmb5.Cmb5NameE " & _
                 " FROM    TAM_NameJob_Sys LEFT OUTER JOIN " & _
                 " PNM_Cmb5 ON TAM_NameJob_Sys.cmb5ID = PNM_Cmb5.Cmb5ID " & _
                 " where TAM_NameJob_Sys.cmb5ID = " & mcc_job1.Value & " order by Name_Job,Unit_Job "

        da_Table.GetDataset(ds_Table, sqlStr, "LoadData", False)
        gexTime.SetDataBinding(ds_Table, "LoadData")

    End Sub
    Private Sub mcc_job1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_job1.CloseUp
        ' Clearing CMBjob2 stops a name typed for the previous entry from being reused; txt_Unit
        ' keeps its text.
        If mcc_job1.Text <> "" Then
            LoadData()
            CMBjob2.Text = ""
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' An empty grid, or a LoadData table that was never created, ends the delete here.
            If ds_Table.Tables("LoadData").Rows.Count = 0 Then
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
            ' Any TAM_SetingCal_Sys row with the selected row's Id_Job counts as in use and blocks
            ' the delete.
            sqlStr = " SELECT   * from  TAM_SetingCal_Sys " & _
                     " where  TAM_SetingCal_Sys.Id_Job =" & gexTime.GetValue("Id_Job")
            da_Ma.GetDataset(ds_Table, sqlStr, "chkData", False)

            If ds_Table.Tables("chkData").Rows.Count = 0 Then
                If ds_Table.Tables("LoadData").Rows.Count > 0 Then
                    cExecute = New connExecute("")

                    Try
                        cExecute.BeginTransaction()
                        ' The delete matches Id_Job together with the row's name and unit.
                        cmdsqlStr = "Delete From TAM_NameJob_Sys  Where Id_Job =? and Name_Job=? and Unit_Job=?"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", gexTime.GetValue("Id_Job"))
                        cExecute.sqlParameter_Value("@p2", "V", gexTime.GetValue("Name_Job") & "")
                        cExecute.sqlParameter_Value("@p3", "V", gexTime.GetValue("Unit_Job") & "")
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing
                        MessageBox.Show(TMsg.ลบข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        cExecute.Rollback()
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                ' The grid reloads and the inputs clear whether or not the delete succeeded.
                LoadData()

                CMBjob2.Text = ""
                txt_Unit.Text = ""


            Else
                MessageBox.Show("ข้อมูลมีการใช้งานอยู่", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Else
        End If
    End Sub

    Private Sub mcc_job1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_job1.Click

    End Sub

    Private Sub CMBjob2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMBjob2.SelectedIndexChanged

    End Sub

End Class
