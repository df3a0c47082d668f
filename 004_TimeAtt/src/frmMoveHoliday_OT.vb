' Lets the user pick an employee by code and then add, list and delete that employee's rows in
' TAP_PRIROVEX_MoveOT_Holiday, each pairing a no-overtime date (ccm1) with a holiday date (ccm2)
' and a note. Pressing Enter in txtEmp runs Load_Emp, which sets IDEmp and refreshes the grid.
' Button1 and Button2 then insert and delete using that IDEmp, and reload the grid afterwards.
Imports System.Data.OleDb
Public Class frmMoveHoliday_OT
    Inherits System.Windows.Forms.Form
    Dim ds_Table As DataSet = New DataSet()
    ''' <summary>
    ''' da_Table and da_OT both fill the same ds_Table, so the lookup, duplicate-check and grid
    ''' queries overwrite each other's table contents.
    ''' </summary>
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")

    Dim da_OT As Mydata = New Mydata(adoConn, "", "")
    Dim CkAED As String
    ''' <summary>
    ''' Stays 0 when no person matched, so later queries filter on PersonID=0.
    ''' </summary>
    Public IDEmp As Integer
    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            ' The table does not exist before the first GetDataset, so Clear throws then; the
            ' empty Catch ignores that case.
            ds_Table.Tables("TAP_PRIROVEX_MoveOT_Holiday").Clear()
        Catch ex As Exception
        End Try
        ' Reuses the grid's table, so on a duplicate the early exit leaves the grid showing only
        ' the matching rows.
        sqlStr = "Select TAP_PRIROVEX_MoveOT_Holiday.* From TAP_PRIROVEX_MoveOT_Holiday Where TAP_PRIROVEX_MoveOT_Holiday.PersonID=" + IDEmp.ToString + "  and TAP_PRIROVEX_MoveOT_Holiday.DateNoOT='" + M_Num.ConvertDate(ccm1.Value.Date) + " '"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_PRIROVEX_MoveOT_Holiday", False)
        If ds_Table.Tables("TAP_PRIROVEX_MoveOT_Holiday").Rows.Count > 0 Then
            MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        cExecute = New connExecute("")
        cmdsqlStr = " INSERT INTO TAP_PRIROVEX_MoveOT_Holiday(PersonID, DateNoOT, DateHoliday, Note_) VALUES(?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        ' OleDb binds ? placeholders by position, so these calls must follow the column order
        ' PersonID, DateNoOT, DateHoliday, Note_; the names are not matched.
        cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
        cExecute.sqlParameter_Value("@p2", "D", ccm1.Value.Date)
        cExecute.sqlParameter_Value("@p3", "D", ccm2.Value.Date)
        cExecute.sqlParameter_Value("@p4", "NV", TextBox1.Text)

        cExecute.ExecuteNonQuery()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        LoadTAP_PRIROVEX_MoveOT_Holiday()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Removes every row for this person whose DateNoOT equals the value DS_GetColum reads
            ' from the loaded table.
            cmdsqlStr = "Delete From TAP_PRIROVEX_MoveOT_Holiday Where TAP_PRIROVEX_MoveOT_Holiday.PersonID=" + IDEmp.ToString + "  and  (TAP_PRIROVEX_MoveOT_Holiday.DateNoOT = '" + M_Num.ConvertDate(CDate(da_Table.DS_GetColum(Me, ds_Table, "DateNoOT", "TAP_PRIROVEX_MoveOT_Holiday"))) + "' ) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        End If

        ' Runs even when the user answers No.
        LoadTAP_PRIROVEX_MoveOT_Holiday()
    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        If Asc(e.KeyChar) = 13 Then

            Load_Emp()

        End If
    End Sub
    Public Sub Load_Emp()
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' Doubling single quotes keeps a code such as O'Neil inside the SQL literal.
        sqlStr = LoginTime.sqlPerson + "  " + LoginTime.sqlForm + LoginTime.L_Wh + " and PNT_Person.PersonCode='" + txtEmp.Text.Replace("'", "''") + "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            ' Appending "" turns a DBNull into text before conversion.
            IDEmp = CInt(da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & "")
            TextBox2.Text = CStr(da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & "")
        Else
            IDEmp = 0
            TextBox2.Text = ""
        End If
        LoadTAP_PRIROVEX_MoveOT_Holiday()
    End Sub
    Public Sub LoadTAP_PRIROVEX_MoveOT_Holiday()

        Try
            ds_Table.Tables("TAP_PRIROVEX_MoveOT_Holiday").Clear()
        Catch ex As Exception
        End Try
        ' Only the 50 most recent no-overtime dates are shown.
        sqlStr = "Select  top 50 TAP_PRIROVEX_MoveOT_Holiday.* From TAP_PRIROVEX_MoveOT_Holiday  Where  TAP_PRIROVEX_MoveOT_Holiday.PersonID=" + IDEmp.ToString + "   Order by TAP_PRIROVEX_MoveOT_Holiday.DateNoOT Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_PRIROVEX_MoveOT_Holiday", False)

        grd_Detail.SetDataBinding(ds_Table, "TAP_PRIROVEX_MoveOT_Holiday")
    End Sub

    Private Sub frmMoveHoliday_OT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both dates start at today.
        ccm1.Value = Now()
        ccm2.Value = Now()

    End Sub
End Class
