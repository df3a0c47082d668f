''' <summary>
''' Builds a disk-usage report for every user table in the connected database and shows it in a grid
''' that can be exported. Button2 first loads the table names into table "Table" of ds_Table, then
''' runs sp_spaceused once per name into table "T" of ds_. It then copies each "T" row into a typed
''' "Export" table with numeric columns, which the grid is bound to. Button1 passes a copy of "T" to
''' the export dialog, so it needs Button2 to have run first.
''' </summary>
Public Class frmCheackDataSQL
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")

    Private ds_ As New DataSet
    Private da_ As New Mydata(adoConn, "", "")

    Private dr As DataRow
    Private dr2 As DataRow

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' On the first click this table doesn't exist yet, so the lookup returns Nothing and
            ' the exception is swallowed; on later clicks the previous list is emptied before
            ' reloading.
            ds_Table.Tables("Table").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' adoConn picks the catalog query: 1 reads user tables (xtype 'u') from sysobjects, and
        ' any other value reads systable.
        If adoConn = 1 Then
            sqlStr = "select name from sysobjects where xtype='u' order by name"
        Else
            sqlStr = "select table_name as name from systable "
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "Table", False)

        Try
            ds_.Tables("T").Clear()
            Reset()
        Catch ex As Exception

        End Try
        For Each dr In ds_Table.Tables("Table").Rows
            ' Quotes in a table name are doubled so the name stays inside the N'...' literal, e.g.
            ' O'Neil becomes O''Neil.
            sqlStr = "exec sp_spaceused N'" & Replace(dr.Item("name") & "", "'", "''") & "'"
            da_.GetDataset(ds_, sqlStr, "T", False)
        Next

        Try
            Dim td As New DataTable
            td.TableName = "Export"
            td.Columns.Add(New DataColumn("name", GetType(System.String)))
            td.Columns.Add(New DataColumn("rows", GetType(System.Double)))
            td.Columns.Add(New DataColumn("reserved", GetType(System.Double)))
            td.Columns.Add(New DataColumn("data", GetType(System.Double)))
            td.Columns.Add(New DataColumn("index_size", GetType(System.Double)))
            td.Columns.Add(New DataColumn("unused", GetType(System.Double)))

            ' From the second click on, Export already exists, so Add throws and the catch keeps
            ' the existing table.
            ds_.Tables.Add(td)
        Catch ex As Exception
        End Try

        Try
            ds_.Tables("Export").Clear()
            Reset()
        Catch ex As Exception

        End Try
        For Each dr In ds_.Tables("T").Rows
            dr2 = ds_.Tables("Export").NewRow
            dr2.Item("name") = dr.Item("name") & ""
            Try
                dr2.Item("rows") = Val(dr.Item("rows") & "")
            Catch ex As Exception
                dr2.Item("rows") = 0
            End Try
            Try
                ' Sizes arrive as text such as "1024 KB". Removing the unit leaves "1024 ", which
                ' Val turns into 1024. A value without Replace, such as DBNull, throws and is
                ' stored as 0.
                dr2.Item("reserved") = Val((dr.Item("reserved").Replace("KB", "")))
            Catch ex As Exception
                dr2.Item("reserved") = 0
            End Try
            Try
                dr2.Item("data") = Val(dr.Item("data").Replace("KB", ""))
            Catch ex As Exception
                dr2.Item("data") = 0
            End Try
            Try
                dr2.Item("index_size") = Val(dr.Item("index_size").Replace("KB", ""))
            Catch ex As Exception
                dr2.Item("index_size") = 0
            End Try
            Try
                dr2.Item("unused") = Val(dr.Item("unused").Replace("KB", ""))
            Catch ex As Exception
                dr2.Item("unused") = 0
            End Try
            ds_.Tables("Export").Rows.Add(dr2)
        Next
        gdxExport.SetDataBinding(ds_, "Export")
        gdxExport.RetrieveStructure()
        gdxExport.RootTable.Columns(0).Width = 40
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ds_.Tables("T") Is Nothing Then Exit Sub
        Dim frm As New frmExportProcess
        ' Copy is needed because a DataTable can belong to only one DataSet at a time.
        frm.ds_.Tables.Add(ds_.Tables("T").Copy)
        frm.gdxExport = gdxExport
        ckTE()
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
        ckTh()
    End Sub
End Class
