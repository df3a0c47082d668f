' Button3 walks every row of ds_Table's Person table and, for rows whose TypeProcessSalary is "D",
' derives DT(5) from DT(1), yielding to the UI on each row.
Partial Public Class OTG

#Region " resources "
    Public ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public DT(6) As Date

    Dim dr As DataRow

#End Region

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        For Each dr In ds_Table.Tables("Person").Rows
            If dr("TypeProcessSalary") = "D" Then
                ' DT(5) ends one month and one day before DT(1), e.g. 15 March gives 14 February;
                ' DT(1) never changes in the loop, so every matching row sets the same value.
                DT(5) = DT(1).AddMonths(-1)
                DT(5) = DT(5).AddDays(-1)
            Else

            End If
            Application.DoEvents()

        Next
    End Sub
End Class
