' Button1 loads the TAP_OTNormal rows for the date in DateTimePicker1, joined to PNT_Person, into
' ds_Table and binds that table to DataGrid1.
Partial Public Class Test

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' On the first click the table is not yet in ds_Table, so Clear fails and the Catch
            ' ignores it.
            ds_Table.Tables("TAP_OTNormal").Clear()
        Catch ex As Exception

        End Try

        ' Keeps rows with StatusDel=0 ordered by PersonCode, and adds a constant ck1 column of 1
        ' to each row.
        sqlStr = LoginTime.sqlPersonName & " ,TAP_OTNormal.*  ,1 as ck1 " & LoginTime.sqlForm & _
        "  INNER JOIN TAP_OTNormal ON PNT_Person.PersonID = TAP_OTNormal.PersonID " & _
        LoginTime.L_Wh & " and  TAP_OTNormal.OT_Date='" & ConvertDate(DateTimePicker1.Value) & _
        "'  and TAP_OTNormal.StatusDel=0  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_OTNormal", False)
        ' Binding comes after the load so the grid shows the table just filled.
        DataGrid1.SetDataBinding(ds_Table, "TAP_OTNormal")
    End Sub
End Class
