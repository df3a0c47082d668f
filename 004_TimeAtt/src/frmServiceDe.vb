''' <summary>
''' Records and lists service deductions for one employee, whose ID the caller must put in IDEmp
''' before the form loads. Load shows the employee picture and fills the grid through LoadOT. Saving
''' inserts a deduction and deleting removes the grid's selected date, and both end by calling
''' LoadOT so the grid shows the table again. All grid data lives in the shared ds_Table.
''' </summary>
Public Class frmServiceDe
#Region "  Declare  "
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_OT As New Mydata(adoConn, "", "")
    Private CkAED As String
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
#End Region 'Declare
#Region "Load  "
    Private Sub frmServiceDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new deduction defaults to today's date.
        CmdoldY.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)

        PictureBox1.Image = EmpPic(CStr(IDEmp))
        LoadOT()
    End Sub
#End Region 'Load
   
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cExecute = New connExecute("")
        cmdsqlStr = " INSERT INTO TAP_BrilanixDeducService(PersonID, Date_Deduc, Money_Deduc, Memo_ ) VALUES(?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
        ' Only the date part is stored, so the delete below can match on the date alone.
        cExecute.sqlParameter_Value("@p2", "D", CmdoldY.Value.Date)
        ' Val gives 0 for blank or non-numeric text, so an empty box saves a zero deduction, and
        ' "12abc" saves 12.
        cExecute.sqlParameter_Value("@p3", "F", Val(txtShiftB.Text & ""))
        cExecute.sqlParameter_Value("@p4", "NV", txtShiftD.Text & "")
        cExecute.ExecuteNonQuery()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadOT()
    End Sub

    Sub LoadOT()
        Try
            ' On the first call the table is not yet in ds_Table and the error is ignored; later
            ' calls drop the old rows before refilling.
            ds_Table.Tables("TAP_BrilanixDeducService").Clear()
        Catch ex As Exception

        End Try

        ' Only the 50 most recent deductions are listed, newest first.
        sqlStr = "Select top 50 * From TAP_BrilanixDeducService " & _
        "Where  PersonID=" & IDEmp & "  " & _
        " Order by  Date_Deduc Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_BrilanixDeducService", False)

        Me.gexTime.SetDataBinding(ds_Table, "TAP_BrilanixDeducService")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Select Case MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Case Windows.Forms.DialogResult.Yes
                ' Only checks that the loaded list is not empty.
                If ds_Table.Tables("TAP_BrilanixDeducService").Rows.Count > 0 Then
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Deletes the deduction of the row selected in the grid (one row per person and date).
                    cmdsqlStr = "Delete TAP_BrilanixDeducService " & _
                    " Where  PersonID=" & IDEmp & _
                    " and Date_Deduc=?"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    ' The date is read from the grid's current row.
                    cExecute.sqlParameter_Value("@p1", "D", gexTime.GetValue("Date_Deduc"))
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                End If
            Case Else
        End Select

        ' The grid is reloaded even when the user answers No.
        LoadOT()
    End Sub
End Class
