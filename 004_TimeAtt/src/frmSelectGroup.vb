''' <summary>
''' Lists each group name with its Order_G in a grid whose rows carry a boolean Ck column, then
''' turns the checked rows into a SQL filter fragment kept in the public Wh_ field. Button5 builds
''' the fragment and closes the form, so callers read Wh_ after closing. Wh_ stays empty when no row
''' is checked, and otherwise ends in "and" so more conditions can follow.
''' </summary>
Public Class frmSelectGroup
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public Wh_ As String = ""
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Wh_ = ""
        grd_Detail.UpdateData()
        Dim myrow As DataRow
        For Each myrow In ds_Table.Tables("TAM_Productivity").Rows

            If myrow("Ck") = True Then
                If Wh_ = "" Then
                    Wh_ = Wh_ & myrow("Order_G")
                Else
                    ' For example, checked rows with Order_G 3 and 7 give "3,7", which the next
                    ' step wraps as "TAM_Productivity.Order_G in( 3,7 )  and ".
                    Wh_ = Wh_ & "," & myrow("Order_G")
                End If

            End If

        Next
        If Wh_ <> "" Then
            Wh_ = "  TAM_Productivity.Order_G in( " & Wh_ & " )  and "

        End If

        Me.Close()
    End Sub

    Private Sub frmSelectGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tap_Table As New DataTable
        Try
            tap_Table.TableName = "TAM_Productivity"
            tap_Table.Columns.Add(New DataColumn("Ck", GetType(System.Boolean)))
            ds_Table.Tables.Add(tap_Table)
        Catch ex As Exception

        End Try

        Try
            ' Empties the table's existing rows before it is filled again.
            ds_Table.Tables("TAM_Productivity").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT DISTINCT   PNM_Cmb2.Cmb2NameT, TAM_Productivity.Order_G, 0 AS Ck  FROM   TAM_Productivity INNER JOIN     PNM_Cmb2 ON TAM_Productivity.IDGroup = PNM_Cmb2.Cmb2ID   ORDER BY TAM_Productivity.Order_G  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Productivity", False)
        grd_Detail.SetDataBinding(ds_Table, "TAM_Productivity")
    End Sub

End Class
