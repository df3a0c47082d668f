''' <summary>
''' Lets the logged-in user record closed year, month and period entries for their company in
''' TMP_ClosePeriod, list them, and mark them deleted. Load fills the month list, then GetData binds
''' the grid. Button1 rejects an active duplicate, then inserts inside a transaction. Button3
''' soft-deletes the grid's current row by setting statusDel to 1. Both buttons refresh through
''' GetData. ds_Table is shared and holds the TAM_Month, TMP_ClosePeriod and Ck tables.
''' </summary>
Public Class frmClosePeriod
    Dim ds_Table As New DataSet, ds As New DataSet
    Private LoadTableMaster As New ConnLoadTableMaster
    Private da_Table As New Mydata(adoConn, "", "")
    Sub GetData()
        ' Clearing stops rows from accumulating on refill. On the first call the table does not
        ' exist yet, so the exception is swallowed.
        Try
            ds_Table.Tables("TMP_ClosePeriod").Clear()
        Catch ex As Exception
        End Try


        ' Soft-deleted rows are excluded. At most 50 rows are shown: newest year first, with
        ' months and then periods ascending within a year.
        sqlStr = " select top 50 * from  TMP_ClosePeriod  Where statusDel = 0 and  ID_User =" & LoginTime.L_IDUser & _
             "  and   ID_Company= " & LoginTime.ID_Company & "  order by  Y_ desc,M_,P_"
        da_Table.GetDataset(ds_Table, sqlStr, "TMP_ClosePeriod", False)


        gex.SetDataBinding(ds_Table, "TMP_ClosePeriod")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the period and month are checked, because the year always holds a value once Load
        ' sets it to Now.
        If ccmPeriod.Text.Trim = "" Or mccMonth.Text = "" Then
            MessageBox.Show("กรุณาเลือกข้อมูลให้ครบ", TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If
        Try
            ds_Table.Tables("Ck").Clear()
        Catch ex As Exception
        End Try
        ' The duplicate check uses the same key as the insert. Val turns the period text into a
        ' number, so "2" becomes 2 and non-numeric text becomes 0. Rows with statusDel = 1 are
        ' ignored, so a deleted period can be recorded again.
        sqlStr = " select * from  TMP_ClosePeriod  Where statusDel = 0 and  ID_User =" & LoginTime.L_IDUser & _
             "  and   ID_Company= " & LoginTime.ID_Company & " and  Y_ = " & ccmYear.Value.Year & _
             "  and  M_ = " & mccMonth.Value & _
             "   and P_  = " & Val(ccmPeriod.Text) & _
             ""
        da_Table.GetDataset(ds_Table, sqlStr, "Ck", False)
        If ds_Table.Tables("Ck").Rows.Count > 0 Then
            MessageBox.Show("มีข้อมูลบันทึกอยู่แล้ว", TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " insert into TMP_ClosePeriod (ID_User,Y_,M_,P_,ID_Company ,UserSave,statusDel) " & _
                 "values(?,?,?,?,?,?,0) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' Values bind to the ? placeholders by position, so their order must follow the column
            ' list.
            cExecute.sqlParameter_Value("@P1", "NM", LoginTime.L_IDUser)
            cExecute.sqlParameter_Value("@P2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@P3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@P4", "I", ccmPeriod.Text)
            cExecute.sqlParameter_Value("@P5", "NM", LoginTime.ID_Company)
            ' UserSave holds the user name followed by the current date and time.
            cExecute.sqlParameter_Value("@P6", "NV", LoginTime.L_User & " " & Now)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' After a rollback the method exits, so the grid is not refreshed.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End Try
        MessageBox.Show("บันทึกเสร็จเรียบร้อย")
        Me.GetData()
    End Sub

    Private Sub frmClosePeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccmYear.Value = Now
        ' TAM_Month must exist in ds_Table before the month control binds to it.
        Me.LoadTableMaster.TAM_Month(Me.ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        Me.GetData()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The update targets the grid's current row through its year, month and period, so every
        ' row with that key for this user and company is marked.
        If ds_Table.Tables("TMP_ClosePeriod").Rows.Count > 0 Then
            If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.ข้อความ, _
                               MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Update TMP_ClosePeriod set  statusDel = 1 Where  ID_User =" & _
                     LoginTime.L_IDUser & "  and   ID_Company= " & LoginTime.ID_Company & " and  Y_ = " & gex.GetValue("Y_") & _
                     "  and  M_ = " & gex.GetValue("M_") & "   and P_  = " & gex.GetValue("P_") & _
                     ""
                cExecute.sqlStr = cmdsqlStr

                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK)
            End Try
            ' The refresh runs even when the update failed.
            Me.GetData()
        End If

    End Sub
End Class
