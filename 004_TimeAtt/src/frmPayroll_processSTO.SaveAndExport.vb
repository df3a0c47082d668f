' Deletes and bulk-saves one company's payroll STO rows for the selected month, period and year,
' and adds grid, export and settings handlers to the same form. Del_ and Save_ share the in-memory
' DataSet ds_Table and the period controls mccMonth, ccmPeriod and ccmYear. Save_ only inserts
' rows from the "tmpPayroll" table into tmp_PayrollSTO, so earlier rows for the same period stay
' unless Del_ removes them. The grid gexTime shows that data; the export button hands a copy of it
' to frmExportProcess, and another button opens frmSettingSTO.
Imports TimeAtt.connDB
Imports System.Data.SqlClient
Partial Public Class frmPayroll_processSTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds its filter from the logged-in company and the selected month, period and year. Val
    ''' returns 0 for blank or non-numeric period text, so the filter then matches rows whose P_ is
    ''' 0.
    ''' </summary>
    Sub Del_()

        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()

            cmdsqlStr = " Delete from  tmp_PayrollSTO" _
                            & " Where  tmp_PayrollSTO.ID_Company= " & LoginTime.ID_Company _
                            & " and  tmp_PayrollSTO.M_ = " & mccMonth.Value _
                            & "  AND  tmp_PayrollSTO.P_ = " & Val(ccmPeriod.Text) _
                            & " AND  tmp_PayrollSTO.Y_ = " & ccmYear.Value.Year


            ' The statement is bound with sqlStr and cmdConnection before Transaction and
            ' ExecuteNonQuery run, and Commit makes the delete permanent only when no exception
            ' was raised.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            ' On failure the delete is rolled back and the error shown, and Exit Sub returns
            ' before Close and before the completion message.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK)
            Exit Sub
        End Try
        cExecute.Close()

        MessageBox.Show(TMsg.ลบข้อมูลเสร็จเรียบร้อย, TMsg.คำเตือน, MessageBoxButtons.OK)

    End Sub
    ''' <summary>
    ''' Opens its own SqlConnection from ModulClass.sqlcon instead of going through connExecute, and
    ''' runs the copy without a transaction.
    ''' </summary>
    Sub Save_()
        Using sqlcon As New SqlConnection(ModulClass.sqlcon)
        sqlcon.Open()
        Dim Bulk As New SqlBulkCopy(sqlcon)
        ' Rows go to the server in batches of 1000. NotifyAfter only has an effect when a
        ' SqlRowsCopied handler is attached, and none is attached here.
        Bulk.BatchSize = 1000

        Bulk.NotifyAfter = 10000

        Bulk.DestinationTableName = "tmp_PayrollSTO"

        ' Every mapping is by name, so each mapped column must exist under the same name in
        ' tmpPayroll or WriteToServer fails. Source columns left unmapped are not copied.
        Bulk.ColumnMappings.Add("ID_Company", "ID_Company")
        Bulk.ColumnMappings.Add("PersonID", "PersonID")
        Bulk.ColumnMappings.Add("Y_", "Y_")
        Bulk.ColumnMappings.Add("M_", "M_")
        Bulk.ColumnMappings.Add("P_", "P_")
        Bulk.ColumnMappings.Add("TAM_GroupProduct1ID", "TAM_GroupProduct1ID")
        Bulk.ColumnMappings.Add("Project_Code", "Project_Code")
        Bulk.ColumnMappings.Add("Work_Project", "Work_Project")
        Bulk.ColumnMappings.Add("PersonCode", "PersonCode")
        Bulk.ColumnMappings.Add("Name_Surname", "Name_Surname")
        Bulk.ColumnMappings.Add("Position", "Position")
        Bulk.ColumnMappings.Add("TypeWork", "TypeWork")
        Bulk.ColumnMappings.Add("Working_Hour", "Working_Hour")
        Bulk.ColumnMappings.Add("Working_HourTotal", "Working_HourTotal")
        Bulk.ColumnMappings.Add("Working_HourPer", "Working_HourPer")

        Bulk.ColumnMappings.Add("OT1", "OT1")
        Bulk.ColumnMappings.Add("OT2", "OT2")
        Bulk.ColumnMappings.Add("OT3", "OT3")
        Bulk.ColumnMappings.Add("OT4", "OT4")
        Bulk.ColumnMappings.Add("OT5", "OT5")


        Bulk.ColumnMappings.Add("CM1", "CM1")
        Bulk.ColumnMappings.Add("CM2", "CM2")
        Bulk.ColumnMappings.Add("CM3", "CM3")
        Bulk.ColumnMappings.Add("CM4", "CM4")
        Bulk.ColumnMappings.Add("CM5", "CM5")
        Bulk.ColumnMappings.Add("CM6", "CM6")

        Bulk.ColumnMappings.Add("OT1_Total", "OT1_Total")
        Bulk.ColumnMappings.Add("OT2_Total", "OT2_Total")
        Bulk.ColumnMappings.Add("OT3_Total", "OT3_Total")
        Bulk.ColumnMappings.Add("OT4_Total", "OT4_Total")
        Bulk.ColumnMappings.Add("OT5_Total", "OT5_Total")

        Bulk.ColumnMappings.Add("OT1_HourPer", "OT1_HourPer")
        Bulk.ColumnMappings.Add("OT2_HourPer", "OT2_HourPer")
        Bulk.ColumnMappings.Add("OT3_HourPer", "OT3_HourPer")
        Bulk.ColumnMappings.Add("OT4_HourPer", "OT4_HourPer")
        Bulk.ColumnMappings.Add("OT5_HourPer", "OT5_HourPer")

        Bulk.ColumnMappings.Add("A2", "A2")
        Bulk.ColumnMappings.Add("A3", "A3")
        Bulk.ColumnMappings.Add("A4", "A4")
        Bulk.ColumnMappings.Add("A5", "A5")
        Bulk.ColumnMappings.Add("A6", "A6")

        Bulk.ColumnMappings.Add("TotalOT", "TotalOT")

        ' Adds 40 mappings, two per pass, for example Col_In3 and Col_De3 when i is 3. This
        ' matches the numbers 1 to 20 that frmSettingSTO seeds for types A and D.
        For i As Integer = 1 To 20
            Bulk.ColumnMappings.Add("Col_In" & i, "Col_In" & i)
            Bulk.ColumnMappings.Add("Col_De" & i, "Col_De" & i)
        Next

        Bulk.ColumnMappings.Add("A0", "A0")

        ' Nothing here catches a failure, so an exception leaves the method before the success
        ' message is shown.
        Bulk.WriteToServer(ds_Table.Tables("tmpPayroll"))
        Bulk.Close()
        sqlcon.Close()
        End Using

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.คำเตือน, MessageBoxButtons.OK)

    End Sub

    ''' <summary>
    ''' Shows or hides the same 12 columns together: Working_HourTotal, Working_HourPer, and the
    ''' _Total and _HourPer columns for OT1 through OT5.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked = True Then
            gexTime.Tables(0).Columns("Working_HourTotal").Visible = True
            gexTime.Tables(0).Columns("Working_HourPer").Visible = True
            For i As Integer = 1 To 5
                gexTime.Tables(0).Columns("OT" & i & "_Total").Visible = True
                gexTime.Tables(0).Columns("OT" & i & "_HourPer").Visible = True

            Next
        Else
            gexTime.Tables(0).Columns("Working_HourTotal").Visible = False
            gexTime.Tables(0).Columns("Working_HourPer").Visible = False
            For i As Integer = 1 To 5
                gexTime.Tables(0).Columns("OT" & i & "_Total").Visible = False
                gexTime.Tables(0).Columns("OT" & i & "_HourPer").Visible = False

            Next

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Leaves quietly when no payroll has been loaded into ds_Table yet.
        If ds_Table.Tables("tmpPayroll") Is Nothing Then Exit Sub
        Dim frm As New frmExportProcess
        ' The export form gets a copy of the table, so changes it makes do not reach this form's
        ' data. It also gets a reference to the live grid.
        frm.ds_.Tables.Add(ds_Table.Tables("tmpPayroll").Copy())
        frm.gdxExport = gexTime
        frm.Case_ = 1
        frm.StrToHeadFile = "STO-PAYROLL"
        ' The year is formatted with the CITH culture.
        frm.txt_File = "ประจำเดือน " & mccMonth.Text & " " & ccmYear.Value.ToString("yyyy", CITH)
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frm.Dispose()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Frm As New frmSettingSTO
        Frm.ShowDialog()

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
