''' <summary>
''' Records and removes work-center cost transfers for one employee, day by day. Typing a code and
''' pressing Enter sets IDEmp, which every later query, insert and delete filters on; the grid then
''' shows that person's 50 newest rows. Saving writes one row per day of the chosen range and skips
''' days that already hold the same start time. All lookups share ds_Table, and each table is
''' cleared and reloaded before reuse.
''' </summary>
Public Class frmTransferbyUser
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_OT As New Mydata(adoConn, "", "")
    Dim CkAED As String
    ''' <summary>
    ''' Holds the employee the form works on, where 0 means none is chosen. Being public, a caller
    ''' can set it before the form opens, and the first grid load uses whatever value it holds then.
    ''' </summary>
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim tmpPersonCode() As String

    Private Sub frmOTbyUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '********************************************************************
        ccbEDate.Value = Now
        '********************************************************************
        ccbDate.Value = Now
        '********************************************************************
        TAP_TranferCost()
        '********************************************************************
        Try
            ' On the first load the CMID table does not exist yet, so Tables returns Nothing and
            ' Clear throws; the empty Catch absorbs this. The same pattern recurs before each
            ' reload below.
            ds_Table.Tables("CMID").Clear()
        Catch ex As Exception

        End Try
        ' Table and column names are built from LoginTime.iCm_Cost. For example, a value of 3
        ' reads Cmb3ID, Cmb3Code and Cmb3NameT from PNM_Cmb3. The aliases ID, Code and P_Name feed
        ' both the combo and the grid dropdown.
        sqlStr = "SELECT Cmb" & LoginTime.iCm_Cost & "ID as ID , Cmb" & LoginTime.iCm_Cost & "Code as Code ,Cmb" & LoginTime.iCm_Cost & "NameT as P_Name   FROM PNM_Cmb" & LoginTime.iCm_Cost & ""
        da_Table.GetDataset(ds_Table, sqlStr, "CMID", False)
        mcc_CMID.SetDataBinding(ds_Table, "CMID")
        ''----------------------------------------------
        gexTime.DropDowns(0).SetDataBinding(ds_Table, "CMID")
    End Sub
    Sub TAP_TranferCost()
        Try
            ds_Table.Tables("TAP_TranferCost").Clear()
        Catch ex As Exception

        End Try
        ' Newest dates come first, and only 50 rows are kept, so older entries drop out of view.
        sqlStr = "Select top 50 TAP_TranferCost.* From TAP_TranferCost Where   TAP_TranferCost.PersonID=" & IDEmp & "    Order by TAP_TranferCost.DateS Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_TranferCost", False)
        gexTime.SetDataBinding(ds_Table, "TAP_TranferCost")
    End Sub
    Sub Load_Emp(ByVal Code_ As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' The code is quoted with single quotes doubled and appended as an extra filter to the
        ' shared person query from LoginTime.
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = CInt(da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & "")
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            ' An unknown code leaves IDEmp at 0: the grid then shows PersonID 0 and a save writes
            ' nothing.
            IDEmp = 0
            TextBox1.Text = ""
        End If
        TAP_TranferCost()
    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Character 13 is Enter, so the lookup runs only when the code is confirmed.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(txtEmp.Text)
        End If
    End Sub

    ''' <summary>
    ''' Runs frmProcessDay without showing it, for the single employee IDT over d1 to d2, by setting
    ''' the start and end employee to the same code.
    ''' </summary>
    Sub CalProcess(ByVal d1 As Date, ByVal d2 As Date, ByVal IDT As String)
        Dim cProcessDay As New frmProcessDay
        cProcessDay.ccb_S1.Value = d1
        cProcessDay.ccb_S2.Value = d2
        cProcessDay.rdb_IDEmp.Checked = True
        cProcessDay.ckShowMsg = 1
        cProcessDay.mccS_Emp.Text = IDT
        cProcessDay.mccE_Emp.Text = cProcessDay.mccS_Emp.Text
        cProcessDay.Process_()
        cProcessDay.Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With no work center or no employee chosen, nothing is saved and no message is shown.
        If mcc_CMID.Text.Trim() = "" Or IDEmp = 0 Then
            Exit Sub
        End If
        ''------------------------
        If DateDiff(DateInterval.Day, ccbDate.Value, ccbEDate.Value) > 30 Or ccbEDate.Value.Date < ccbDate.Value.Date Then
            ' A difference of exactly 30 still passes. The 1st to the 31st is 30 days apart and
            ' writes up to 31 rows. An end before the start is refused as well.
            MessageBox.Show("มีการเลือกช่วงวันที่ มากกว่า 30 วันทำงาน  กรุณาตรวจสอบข้อมูลอีกครั้ง", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '________________________________________________________________
        Dim dS1, dE1 As Date
        Dim TS1, TE1 As String
        Dim End_Shift, Type_Cost As String
        Dim ckQuery As Boolean
        Type_Cost = ""
        ' For a single day, an existing entry stops the save with a duplicate warning. Over a
        ' range, such days are skipped silently.
        If ccbDate.Value.Date = ccbEDate.Value.Date Then
            ckQuery = True
        Else
            ckQuery = False
        End If
        dS1 = ccbDate.Value.Date
        TS1 = TS.Text.Trim()
        TE1 = TE.Text.Trim()
        ' Blank or mask-only time boxes count as 00:00.
        If TS1 = "" Or TS1 = ":" Or TS1 = "  :  " Then
            TS1 = "00:00"
        End If
        If TE1 = "" Or TE1 = ":" Or TE1 = "  :  " Then
            TE1 = "00:00"
        End If
        ' Equal times give F, so two blank boxes (00:00 and 00:00) give F, while 08:00 to 12:00
        ' gives R.
        If TS1 = TE1 Then
            Type_Cost = "F"
        Else
            Type_Cost = "R"
        End If
        ' A Do...Loop While body runs at least once, and the date checks above guarantee the start
        ' is not after the end.
        Do
            '************** Check  ***************
            Try
                ds_Table.Tables("ckOT").Clear()
            Catch ex As Exception

            End Try
            ' A duplicate is matched on person, date and start time only, so a different work
            ' center or end time on the same start still counts as existing.
            sqlStr = "Select   TAP_TranferCost.* From TAP_TranferCost Where TAP_TranferCost.PersonID=" & IDEmp & "  and   TAP_TranferCost.DateS='" & ConvertDate(dS1.Date) & "' and   TS='" & Replace(TS1, "'", "''") & "'    "
            da_Table.GetDataset(ds_Table, sqlStr, "ckOT", False)
            If ds_Table.Tables("ckOT").Rows.Count > 0 Then
                If ckQuery = True Then
                    MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else

                cExecute = New connExecute("")
                ' The ? placeholders are filled in the order the six parameters are added below.
                cmdsqlStr = " INSERT INTO TAP_TranferCost(PersonID,DateS,CMID,TypeCost,TS,TE) VALUES(?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
                cExecute.sqlParameter_Value("@p2", "D", dS1.Date)
                cExecute.sqlParameter_Value("@p3", "NM", mcc_CMID.Value)
                cExecute.sqlParameter_Value("@p4", "NV", Type_Cost)
                cExecute.sqlParameter_Value("@p5", "NV", TS1)
                cExecute.sqlParameter_Value("@p6", "NV", TE1)
                cExecute.ExecuteNonQuery()
            End If
            ' For example, saving the 1st to the 3rd when the 2nd already exists inserts the 1st
            ' and the 3rd, and the success message is still shown.
            dS1 = dS1.AddDays(1)
        Loop While dS1.Date <= ccbEDate.Value.Date
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        TAP_TranferCost()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '********************
        tmpPersonCode = TextBox1.Text.Split(" "c)
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            If ds_Table.Tables("TAP_TranferCost").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Deletes the rows matching the grid's current row by person, date and start time,
                ' inside its own transaction.
                cmdsqlStr = "Delete from   TAP_TranferCost Where PersonID =" & IDEmp & "  and    DateS='" & ConvertDate(CDate(gexTime.GetValue("DateS"))) & "'    and    TS='" & Replace(Trim(gexTime.GetValue("TS") & ""), "'", "''") & "'    "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If
        End If
        ' Reloads even when the user answers No.
        TAP_TranferCost()
    End Sub


    Private Sub ccbDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        ' Closing the start picker copies its date to the end date, so a single-day entry is the
        ' default.
        ccbEDate.Value = ccbDate.Value
    End Sub
End Class
