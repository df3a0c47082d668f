' Records and removes per-day time entries in TAP_WorkTeltezo that assign one employee to a cost
' item picked from a lookup list. Load_Emp turns a typed person code into IDEmp, and every change
' (form load, lookup, insert, delete) ends with TAP_TranferCost reloading the grid with that
' person's latest 100 entries. Button1 writes one row per day across the chosen date range, each
' with the same start and end time. Button2 deletes the grid's current row. All queries share the
' one DataSet ds_Table under named tables, and each table is cleared before it is filled again.
Imports System.Windows.Forms
Imports TimeAtt.M_Declared
Imports System.Data
Imports System.Data.SqlClient
Imports TimeAtt.connExecute
Imports TimeAtt.ModulClass
Imports Janus.Windows.GridEX
Public Class frmCostbyUser
    Dim ds_Table As DataSet = New DataSet
    ''' <summary>
    ''' da_OT fills only the grid's entry table; da_Table fills the lookup, person and
    ''' duplicate-check tables.
    ''' </summary>
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim da_OT As Mydata = New Mydata(adoConn, "", "")
    Dim CkAED As String
    ''' <summary>
    ''' Zero means no employee is selected, and Button1 then does nothing. Form load reads it, so a
    ''' caller can set it before showing the form.
    ''' </summary>
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster

    Private Sub frmOTbyUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TAP_TranferCost()
        Try
            ' On the first load the table does not exist yet, so Clear fails and the exception is
            ' swallowed. The same pattern recurs before every refill.
            ds_Table.Tables("CMID").Clear()
        Catch ex As Exception
        End Try
        ' The lookup table and its column names are built from LoginTime.iCm_Cost, so which cost
        ' list appears depends on that setting.
        sqlStr = "SELECT Cmb" & LoginTime.iCm_Cost & "ID as ID , Cmb" & LoginTime.iCm_Cost & "Code as Code ,Cmb" & LoginTime.iCm_Cost & "NameT as P_Name   FROM PNM_Cmb" & LoginTime.iCm_Cost & ""
        da_Table.GetDataset(ds_Table, sqlStr, "CMID")
        mcc_CMID.SetDataBinding(ds_Table, "CMID")
        ' The grid's first dropdown is bound to the same CMID list as the combo.
        gexTime.DropDowns(0).SetDataBinding(ds_Table, "CMID")

    End Sub

    Sub TAP_TranferCost()
        Try
            ds_Table.Tables("TAP_WorkTeltezo").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select top 100 TAP_WorkTeltezo.* From TAP_WorkTeltezo" & _
                     " Where   TAP_WorkTeltezo.PersonID=" & IDEmp & _
                     "    Order by TAP_WorkTeltezo.Work_DateTimeS Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_WorkTeltezo")
        gexTime.SetDataBinding(ds_Table, "TAP_WorkTeltezo")
    End Sub


    Public Sub Load_Emp(ByVal Code_ As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' Quotes in the typed code are doubled so the code stays a single SQL literal.
        sqlStr = LoginTime.sqlPerson & "  " & sqlForm & L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person")
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            IDEmp = 0
            TextBox1.Text = ""
        End If
        TAP_TranferCost()
    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        If Asc(e.KeyChar) = 13 Then 'Enter
            Load_Emp(txtEmp.Text)
        End If
    End Sub
     
    ''' <summary>
    ''' Runs frmProcessDay without showing it, for a single employee whose start and end code are
    ''' both IDT, over the range d1 to d2.
    ''' </summary>
    Sub CalProcess(ByVal d1 As Date, ByVal d2 As Date, ByVal IDT As String)
        Dim f As New frmProcessDay
        f.ccb_S1.Value = d1
        f.ccb_S2.Value = d2
        f.rdb_IDEmp.Checked = True
        f.ckShowMsg = 1
        f.mccS_Emp.Text = IDT
        f.mccE_Emp.Text = f.mccS_Emp.Text
        f.Process_()
        f.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Process_ As Boolean
        Dim dS As Date
        If mcc_CMID.Text.Trim = "" Or IDEmp = 0 Then Exit Sub

        ' Start 1st and end 31st gives 30, which passes, so up to 31 dates are written. An end
        ' before the start is rejected as well.
        If DateDiff(DateInterval.Day, ccbDate.Value, ccbEDate.Value) > 30 Or ccbEDate.Value.Date < ccbDate.Value.Date Then
            MessageBox.Show("มีการเลือกช่วงวันที่ มากกว่า 30 วันทำงาน  กรุณาตรวจสอบข้อมูลอีกครั้ง", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Process_ is True only for a one-day range, where a duplicate stops the save. Over
        ' several days, duplicates are skipped instead.
        If ccbDate.Value.Date = ccbEDate.Value.Date Then
            Process_ = True
        Else
            Process_ = False
        End If
        dS = ccbDate.Value.Date

        Dim sTime1 As String = TS.Text.Trim
        Dim sTime2 As String = TE.Text.Trim

        If sTime1 = "" Or sTime1 = ":" Or sTime1 = "  :  " Then sTime1 = "00:00"
        If sTime2 = "" Or sTime2 = ":" Or sTime2 = "  :  " Then sTime2 = "00:00"
        ' The check fails, for example, for "25:00" or "08:75".
        If Not TimeOk(sTime1) Or Not TimeOk(sTime2) Then Exit Sub

        Do
            Dim tPart() As String = sTime1.Split(":")
            Dim D1 As New Date(dS.Year, dS.Month, dS.Day, Val(tPart(0) & ""), Val(tPart(1) & ""), 0)

            tPart = sTime2.Split(":")
            Dim D2 As New Date(dS.Year, dS.Month, dS.Day, Val(tPart(0) & ""), Val(tPart(1) & ""), 0)
            ' An overnight shift is moved across midnight: "22:00" to "06:00" becomes 22:00 on dS
            ' to 06:00 on the next day. Equal times, such as two blanks giving 00:00, are not
            ' shifted.
            If D1 > D2 Then D2 = D2.AddDays(1)

            Try
                ds_Table.Tables("ckOT").Clear()
            Catch ex As Exception
            End Try
            ' A row counts as a duplicate by person, date and start-time text. Button2 deletes by
            ' this same key.
            sqlStr = "Select   TAP_WorkTeltezo.* From TAP_WorkTeltezo Where TAP_WorkTeltezo.PersonID=" & IDEmp & "" & _
                "  and   TAP_WorkTeltezo.work_Date='" & M_Num.ConvertDate(dS.Date) & "' and   Work_TimeS='" & sTime1 & "'    "
            da_Table.GetDataset(ds_Table, sqlStr, "ckOT")
            If ds_Table.Tables("ckOT").Rows.Count > 0 Then
                If Process_ = True Then
                    MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' The jump skips only the insert; dS still advances, so the loop keeps moving
                ' toward its end.
                GoTo NA1
            End If

            cExecute = New connExecute()
            ' The seven placeholders match the seven parameters added below, in the same order.
            ' TAM_GroupProduct2ID is always written as 0.
            cmdsqlStr = " INSERT INTO TAP_WorkTeltezo(PersonID,work_Date,TAM_GroupProduct1ID, Work_TimeS,Work_TimeE,Work_DateTimeS,Work_DateTimeE,TAM_GroupProduct2ID) VALUES(?,?,?,?,?,?,?,0)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
            cExecute.sqlParameter_Value("@p2", "D", dS.Date)
            cExecute.sqlParameter_Value("@p3", "NM", mcc_CMID.Value)
            cExecute.sqlParameter_Value("@p4", "NV", sTime1)
            cExecute.sqlParameter_Value("@p5", "NV", sTime2)
            cExecute.sqlParameter_Value("@p6", "D", D1)
            cExecute.sqlParameter_Value("@p7", "D", D2)

            cExecute.ExecuteNonQuery()
NA1:
            dS = dS.AddDays(1)
        Loop Until (dS.Date > ccbEDate.Value.Date)

        ' The message is shown even when every day was skipped as a duplicate.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        TS.Text = ""
        TE.Text = ""
        mcc_CMID.Text = ""

        TS.Focus()
        TAP_TranferCost()
    End Sub

    Private Function TimeOk(ByVal s As String) As Boolean
        Dim p() As String = s.Split(":")
        Return Val(p(0) & "") >= 0 AndAlso Val(p(0) & "") < 24 AndAlso Val(p(1) & "") >= 0 AndAlso Val(p(1) & "") < 60
    End Function

    Private tmpPersonCode() As String
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        tmpPersonCode = TextBox1.Text.Split(" ")
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = MsgBoxResult.Yes Then
            ' The delete targets the grid's current row through its work_Date and Work_TimeS. Any
            ' other rows of this person with that same date and start time are removed as well.
            If ds_Table.Tables("TAP_WorkTeltezo").Rows.Count > 0 Then
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete from   TAP_WorkTeltezo" & _
                " Where PersonID =" & IDEmp & _
                "  and    work_Date='" & M_Num.ConvertDate(gexTime.GetValue("work_Date")) & "'" & _
                "    and    Work_TimeS=?" & _
                "    "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NV", Trim(gexTime.GetValue("Work_TimeS") & ""))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If
        End If
        TAP_TranferCost()
    End Sub

    Private Sub ccbDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        ' Picking a start date resets the end date to match, so the default is a one-day entry.
        ccbEDate.Value = ccbDate.Value
    End Sub
End Class
