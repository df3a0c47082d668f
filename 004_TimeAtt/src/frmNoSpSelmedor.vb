' Records company-specific special dates in TAP_NOpaySP, each with a note and an SP value of 1, 2
' or 3 chosen by radio button, and lists them in a grid. Loading the form defaults the date to
' today, captions the three radio buttons from LoginTime, and fills the grid. Saving refuses a
' date that already exists for the company, inserts the row, then reloads the grid. Deleting
' removes the row whose date is under the grid's current row. The duplicate check and the grid
' listing share the same "TAP_NOpaySP" table in ds_Table, so each one clears and refills it.
Imports Janus.Windows.GridEX
Imports TimeAtt.ModulClass
Imports TimeAtt.M_Declared
Imports TimeAtt.M_Num

Public Class frmNoSpSelmedor
    Inherits System.Windows.Forms.Form
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_OT As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Public IDEmp As Integer

    Dim LoadTableMaster As New ConnLoadTableMaster

#Region " Windows Form Designer generated code "

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The Try swallows the error raised when the table does not exist yet in ds_Table.
            ds_Table.Tables("TAP_NOpaySP").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "Select TAP_NOpaySP.* From TAP_NOpaySP  " & _
                "Where  Date_='" & ConvertDate(ccm1.Value.Date) & "'   and TAP_NOpaySP.IDCompany_=" & LoginTime.ID_Company
        ' This fills the table the grid is bound to, so the grid briefly shows only the matching
        ' date until LoadTAP_NOpaySP refills it.
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_NOpaySP", False)
        If ds_Table.Tables("TAP_NOpaySP").Rows.Count > 0 Then
            MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        cExecute = New connExecute("")
        ' The ? placeholders are positional, so the parameter calls below must stay in Date_,
        ' IDCompany_, SP order.
        cmdsqlStr = " INSERT INTO TAP_NOpaySP(Date_,IDCompany_,SP,Note_ ) " & _
                    "VALUES(?,?,?,'" & Replace(TextBox1.Text, "'", "''") & "')"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.sqlParameter_Value("@p1", "D", ccm1.Value.Date)
        cExecute.sqlParameter_Value("@p2", "NM", LoginTime.ID_Company)
        ' R1, R2 and R3 store SP as 1, 2 and 3.
        If R1.Checked = True Then
            cExecute.sqlParameter_Value("@p3", "I", 1)
        End If
        If R2.Checked = True Then
            cExecute.sqlParameter_Value("@p3", "I", 2)
        End If
        If R3.Checked = True Then
            cExecute.sqlParameter_Value("@p3", "I", 3)
        End If
        cExecute.ExecuteNonQuery()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadTAP_NOpaySP()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The date comes from the grid's current row. Because saving blocks duplicate dates
            ' per company, this normally removes a single row.
            cmdsqlStr = "Delete From TAP_NOpaySP  " & _
              "Where TAP_NOpaySP.IDCompany_=" & LoginTime.ID_Company & "  and  " & _
              "(TAP_NOpaySP.Date_= '" & ConvertDate(CDate(da_Table.DS_GetColum(Me, ds_Table, "Date_", "TAP_NOpaySP"))) & "' ) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

            cExecute = Nothing
        End If
        ' The grid reloads even when the user answers No.
        LoadTAP_NOpaySP()
    End Sub

    Sub LoadTAP_NOpaySP()
        Try
            ds_Table.Tables("TAP_NOpaySP").Clear()
        Catch ex As Exception
        End Try
        ' Newest dates come first, and the list stops at 50 rows.
        sqlStr = "Select  top 50 TAP_NOpaySP.* From TAP_NOpaySP  " & _
        "Where TAP_NOpaySP.IDCompany_=" & LoginTime.ID_Company & "   Order by TAP_NOpaySP.Date_  Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_NOpaySP", False)
        grd_Detail.SetDataBinding(ds_Table, "TAP_NOpaySP")
    End Sub

    Private Sub frmNoSpSelmedor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccm1.Value = Now
        R1.Text = LoginTime.Name_Special1
        R2.Text = LoginTime.Name_Special2
        R3.Text = LoginTime.Name_Special3
        Call LoadTAP_NOpaySP()

    End Sub


    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

#End Region

End Class
