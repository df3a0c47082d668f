' Looks up the TAP_WorkPigeon rows for one person code within the range between C1 and C4 and
' shows them in gexTime. It can also pass a copy of those rows to frmExportProcess. ds_Table is
' the state the two buttons share: Button4 fills it, and Button1 does nothing until that table
' exists.
Imports System.Data.SqlClient
Public Class frmCheckPi
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' Before the first search the table does not exist, so Clear raises an error; the
            ' empty Catch ignores it and lets GetDataset create the table.
            ds_Table.Tables("TAP_WorkPigeon").Clear()
        Catch ex As Exception
        End Try

        ' Doubling single quotes keeps the typed code inside its quoted SQL literal.
        sqlStr = LoginTime.sqlPersonName & " ,TAP_WorkPigeon.*  ,1 as ck1 " & LoginTime.sqlForm & _
        "  INNER JOIN TAP_WorkPigeon ON PNT_Person.PersonID = TAP_WorkPigeon.PersonID   Where PNT_Person.personcode ='" & TextBox1.Text.Replace("'", "''") & _
        "'    and  TAP_WorkPigeon.work_Date Between '" & ConvertDate(C1.BindableValue) & _
        "'  and '" & ConvertDate(C4.BindableValue) & "' "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_WorkPigeon", False)
        Me.gexTime.SetDataBinding(ds_Table, "TAP_WorkPigeon")
    End Sub

    Private Sub frmCheckPi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Appending "" turns a Nothing setting into an empty caption.
        gexTime.Tables(0).Columns("SOT1").Caption = LoginTime.OT1 & ""
        gexTime.Tables(0).Columns("SOT2").Caption = LoginTime.OT2 & ""
        gexTime.Tables(0).Columns("SOT3").Caption = LoginTime.OT3 & ""
        gexTime.Tables(0).Columns("SOT4").Caption = LoginTime.OT4 & ""
        gexTime.Tables(0).Columns("SOT5").Caption = LoginTime.OT5 & ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fp As frmExportProcess

        If ds_Table.Tables("TAP_WorkPigeon") Is Nothing Then Exit Sub
        fp = New frmExportProcess
        ' Copy is needed because a DataTable can belong to only one DataSet, and ds_Table still
        ' holds the original.
        fp.ds_.Tables.Add(ds_Table.Tables("TAP_WorkPigeon").Copy)
        fp.gdxExport = Me.gexTime

        fp.Old_DaTA_ = "Export Excel"
        fp.New_DaTA_ = Me.Name

        fp.ShowDialog()
        fp.Dispose()
    End Sub
End Class
