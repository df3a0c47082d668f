''' <summary>
''' Shows up to fifteen timesheet rows for one person in a grid, with overtime minute counts
''' rewritten as hours:minutes text. On load it builds an empty string-column table, fills that same
''' table from TAP_TimeSheet for the person in personid, binds it to gexPerson, and then walks each
''' row to fill the month and total columns. The caller must set personid before the form loads,
''' because the query reads it only there.
''' </summary>
Public Class frmNorberel
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Read only in the Load handler; if it is left at zero, the query looks for personid 0.
    ''' </summary>
    Public personid As Double
    Dim dr As DataRow

    Private Sub frmNorberel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ตรวจสอบ table ที่จะใช้
        Dim dt As New DataTable
        ' The name must match the one passed to GetDataset and SetDataBinding, so the query rows
        ' land in this table alongside the fifteen display columns.
        dt.TableName = "Rdb_IDEmp"

        dt.Columns.Add(New DataColumn("M1", GetType(String)))
        dt.Columns.Add(New DataColumn("M2", GetType(String)))
        dt.Columns.Add(New DataColumn("M3", GetType(String)))
        dt.Columns.Add(New DataColumn("M4", GetType(String)))
        dt.Columns.Add(New DataColumn("M5", GetType(String)))
        dt.Columns.Add(New DataColumn("M6", GetType(String)))
        dt.Columns.Add(New DataColumn("M7", GetType(String)))
        dt.Columns.Add(New DataColumn("M8", GetType(String)))
        dt.Columns.Add(New DataColumn("M9", GetType(String)))
        dt.Columns.Add(New DataColumn("M10", GetType(String)))
        dt.Columns.Add(New DataColumn("M11", GetType(String)))
        dt.Columns.Add(New DataColumn("M12", GetType(String)))
        dt.Columns.Add(New DataColumn("MTotal", GetType(String)))
        dt.Columns.Add(New DataColumn("MUes", GetType(String)))
        dt.Columns.Add(New DataColumn("Total", GetType(String)))

        ds_Table.Tables.Add(dt)
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = " select top 15  TSYear, TSMonth, TSPeriod, pelvitia_Total, pelvitia_SumNew, pelvitia_Ues, pelvitia_OT ,pelvitia_TotalperMonth ,pelvitia_SDate  "
        sqlStr &= " from TAP_TimeSheet  Where StatusType='N' and  personid = " & personid.ToString
        sqlStr &= " order by  TYMP "

        ' The query's columns join the predefined ones in Rdb_IDEmp, which is what lets the loop
        ' below read pelvitia_OT and the totals from the same row it writes.
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        gexPerson.SetDataBinding(ds_Table, "Rdb_IDEmp")

        ' dr is the form-level field, reused here as the loop variable.
        For Each dr In ds_Table.Tables("Rdb_IDEmp").Rows
            Try

                ' pelvitia_OT holds comma-separated minute values, one per month. With fewer than
                ' twelve parts the indexing throws, the Catch skips the rest of that row, and its
                ' later month columns and the three totals stay empty.
                Dim st() As String = Split(dr("pelvitia_OT"), ",")

                ' Each value is whole minutes split into hours and a two-digit remainder: for
                ' example, 135 gives 135 \ 60 = 2 and 135 Mod 60 = 15, so "2:15". An empty part
                ' gives 0 through Val and so shows "0:00".
                dr("M1") = (Val(st(0) & "") \ 60) & ":" & Format(Val(st(0) & "") Mod 60, "00")
                dr("M2") = (Val(st(1) & "") \ 60) & ":" & Format(Val(st(1) & "") Mod 60, "00")
                dr("M3") = (Val(st(2) & "") \ 60) & ":" & Format(Val(st(2) & "") Mod 60, "00")
                dr("M4") = (Val(st(3) & "") \ 60) & ":" & Format(Val(st(3) & "") Mod 60, "00")
                dr("M5") = (Val(st(4) & "") \ 60) & ":" & Format(Val(st(4) & "") Mod 60, "00")
                dr("M6") = (Val(st(5) & "") \ 60) & ":" & Format(Val(st(5) & "") Mod 60, "00")
                dr("M7") = (Val(st(6) & "") \ 60) & ":" & Format(Val(st(6) & "") Mod 60, "00")
                dr("M8") = (Val(st(7) & "") \ 60) & ":" & Format(Val(st(7) & "") Mod 60, "00")
                dr("M9") = (Val(st(8) & "") \ 60) & ":" & Format(Val(st(8) & "") Mod 60, "00")
                dr("M10") = (Val(st(9) & "") \ 60) & ":" & Format(Val(st(9) & "") Mod 60, "00")
                dr("M11") = (Val(st(10) & "") \ 60) & ":" & Format(Val(st(10) & "") Mod 60, "00")
                dr("M12") = (Val(st(11) & "") \ 60) & ":" & Format(Val(st(11) & "") Mod 60, "00")

                dr("MTotal") = (Val(dr("pelvitia_Total") & "") \ 60) & ":" & Format(Val(dr("pelvitia_Total") & "") Mod 60, "00")
                dr("MUes") = (Val(dr("pelvitia_Ues") & "") \ 60) & ":" & Format(Val(dr("pelvitia_Ues") & "") Mod 60, "00")
                dr("Total") = (Val(dr("pelvitia_TotalperMonth") & "") \ 60) & ":" & Format(Val(dr("pelvitia_TotalperMonth") & "") Mod 60, "00")

            Catch ex As Exception

            End Try
        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
