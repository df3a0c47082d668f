''' <summary>
''' Counts approved single-day leave forms whose date falls between the two pickers, grouped by
''' weekday name, and shows the counts in a chart-and-export dialog. Each click reuses the
''' form-level dataset, so its "Export" table is emptied before the new query fills it.
''' </summary>
Public Class FrmShowAnalyLeave
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub FrmShowAnalyLeave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb1.Value = Now
        ccb2.Value = Now

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' On the first click the table doesn't exist yet, so this throws and the empty Catch
            ' skips it.
            ds_Table.Tables("Export").Clear()
        Catch ex As Exception

        End Try
        ' Only one-day leaves count; a Monday-to-Wednesday leave is left out.
        sqlStr = " SELECT  DATENAME(dw, Leave_DateS) AS Expr1, COUNT(*) AS Expr2 " _
               & "      FROM TAP_LeaveForm  WHERE     Approve = 'A'  AND Leave_DateS = Leave_DateE  " _
               & " and  Leave_DateS BETWEEN '" + ConvertDate(ccb1.Value) + "' AND '" + ConvertDate(ccb2.Value) + "'      GROUP BY DATENAME(dw, Leave_DateS) "
        da_Table.GetDataset(ds_Table, sqlStr, "Export", False)
        Dim frm As New frmShowExcelandSave
        frm.Ck_load = 1
        frm.Show_3D = True
        frm.ds_table = ds_Table
        frm.Show_Title = "วิเคราะห์การลางาน"""
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
