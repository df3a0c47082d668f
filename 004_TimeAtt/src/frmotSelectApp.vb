''' <summary>
''' Shows every person with a checkbox marking whether their PersonID is listed in
''' TAP_SETPersonCkAppOT, and saves checkbox changes back to that table. On load, loadpersonSelect
''' fills the shared ds_Table "Emp" table, which the grid gexTime is bound to. On save, grid edits
''' are pushed into the dataset and each changed row becomes an insert or a delete. All of these run
''' in one transaction, and the form closes after the commit.
''' </summary>
Public Class frmotSelectApp
    Public ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
  
    Public Sub loadpersonSelect()
        Try
            ' On the first call "Emp" does not exist yet, so the error from Clear is ignored.
            ds_Table.Tables("Emp").Clear()
        Catch ex As Exception
        End Try

      
            Dim tb As New DataTable
            Try
                tb.TableName = "Emp"
                ' Declares Ck as Boolean before the fill so the grid shows a checkbox.
                tb.Columns.Add(New DataColumn("Ck", GetType(Boolean)))
                ds_Table.Tables.Add(tb)
            Catch ex As Exception
            End Try
            ' The union lists each person once: ck is 1 when they are in the table, otherwise 0.
            sqlStr = "  SELECT     PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.FnameT, PNT_Person.LnameT, 1 AS ck " & _
                    "   FROM         PNT_Person INNER JOIN " & _
                    "               TAP_SETPersonCkAppOT ON PNT_Person.PersonID = TAP_SETPersonCkAppOT.PersonID " & _
                    "  union " & _
                    "     SELECT     PersonID, PersonCode, FnameT, LnameT, 0 AS ck " & _
                    "   FROM         PNT_Person " & _
                    "   WHERE     (PersonID NOT IN " & _
                    "    (SELECT     personid" & _
                    "     FROM          TAP_SETPersonCkAppOT)) "
           da_Table.GetDataset(ds_Table, sqlStr, "Emp", False)

    End Sub
    Private Sub frmotSelectApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadpersonSelect()
        gexTime.SetDataBinding(ds_Table, "Emp")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gexTime.UpdateData()

        Dim DtSum As DataRow()
        ' Only rows edited since loading are returned.
        DtSum = ds_Table.Tables("Emp").Select("", "", DataViewRowState.ModifiedCurrent)

        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        For Each Dr As DataRow In DtSum
            ' A box ticked and then unticked is still marked modified, so rows whose value ends
            ' where it began are skipped.
            If Dr.Item("Ck", DataRowVersion.Original).Equals(Dr.Item("Ck")) Then Continue For

            If Dr.Item("Ck") = True Then
                '  insert
                cmdsqlStr = " insert into TAP_SETPersonCkAppOT(personid) values (" & Dr.Item("Personid") & ") "
            Else
                '  delete
                cmdsqlStr = "Delete from TAP_SETPersonCkAppOT Where   personid=" & Dr.Item("Personid")
            End If

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            Try
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                ' Rolling back undoes this save's earlier statements, leaving the table unchanged.
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        Next
        cExecute.Commit()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub
End Class
