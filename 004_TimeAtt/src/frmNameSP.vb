' Loads every row of TAM_ZalviTorName into a dataset through LHD, which first clears any copy
' already loaded and swallows the error raised when none exists yet. The load handler then binds
' the grid to that table. Button2 pushes pending grid edits into the dataset, writes the changes
' back through the adapter and closes the form.
Partial Class frmNameSP

    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")
    Public Sub LHD()
        Try
            ds_Table.Tables("TAM_ZalviTorName").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT * From TAM_ZalviTorName    "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ZalviTorName", False)

    End Sub

    Private Sub frmSetHolidayYear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LHD()
        gexStatus.SetDataBinding(ds_Table, "TAM_ZalviTorName")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gexStatus.UpdateData()

        da_Table.Update(ds_Table, "TAM_ZalviTorName")
        Me.Close()
    End Sub

    Public L As Integer
    Public CkShow As Boolean = False
    Public FRL
End Class
