''' <summary>
''' Form that lists, in the gexTime grid, up to 100 of the latest work records for the person whose
''' ID is in personID when Load runs. Rows are sorted newest date first, then by start time. Load
''' fills the grid through LoadData, then binds the grid's first dropdown to the product group list.
''' </summary>
Public Class frmWorkProjectFenvabex
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public personID As String

    Private Sub frmWorkProjectFenvabex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()


        Try
            ' Clear throws when the table is not yet in the dataset, so the error is ignored.
            ds_Table.Tables("TAM_GroupProduct1G").Clear()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT  TAM_GroupProduct1ID,Code_,NameProduct,Code_ + ' ' + NameProduct as P_Name   From TAM_GroupProduct1 "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct1G", False)
        ' The dropdown's P_Name column joins code and name with a space.
        CType(gexTime.DropDowns(0), Janus.Windows.GridEX.GridEXDropDown).SetDataBinding(ds_Table, "TAM_GroupProduct1G")

    End Sub

    Sub LoadData()
        Try
            ' Clearing before the refill keeps a repeated call from adding rows to the old ones.
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception

        End Try

        ' A missing or non-numeric personID becomes 0 through Val.
        sqlStr = " SELECT  top 100 TAP_WorkTeltezo.*  FROM   TAP_WorkTeltezo   Where TAP_WorkTeltezo.PersonID = " & CLng(Val(personID)) & _
"   Order by work_Date Desc ,Work_TimeS "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)
        gexTime.SetDataBinding(ds_Table, "TAP_WorkPigeon")
    End Sub


End Class
