' Maintains the group records in EVM_GroupSetSUS through GridEX1 and lets the user assign
' EVM_SetEvolution sets to the selected group through GridEX5. Every grid add or edit is written
' back at once and the grid is reloaded. Deleting a group is refused while any set still
' references its id. With CheckBox1 ticked, GridEX5 lists the group's assigned sets, ticked in
' column pt, together with the unassigned sets, and Button1 writes each tick back as a
' GroupsetsusID update.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls

Public Class FrmGsetEvaluation
    ''' <summary>
    ''' da serves the group grid and its dataset ds. dac fills dscombo, the set list shown in
    ''' GridEX5.
    ''' </summary>
    Dim da As New Mydata(adoConn, "", "")
    Dim dac As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
    Dim ds1 As New DataSet
    Dim ckevent_gridcellvalue As Boolean
    Dim dscombo As New DataSet
    Dim sql As String = "select *  from EVM_GroupSetSUS "
    Dim dck As String
    ''' <summary>
    ''' Reset drops the old tables and schema, so GridEX1 is rebound to a fresh table on every
    ''' reload.
    ''' </summary>
    Private Sub GetData()
        Try
            ds.Reset()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sql, "EVM_GroupSetSUS", False)
        GridEX1.DataSource = ds.Tables("EVM_GroupSetSUS")
        ' Marks that data has been loaded at least once. Until then, selection changes do not
        ' query sets.
        dck = "Y"
    End Sub

    Private Sub UpdateData()
        Try
            da.Update(ds, "EVM_GroupSetSUS")
        Catch ex As Exception
            ' A failed save still falls through to GetData, so unsaved grid changes are replaced
            ' by the stored data.
            MsgBox("msgSaveUnComplete")
        End Try
        GetData()
    End Sub
    Private Sub Frmimportant_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        GetData()
    End Sub

    Private Sub GridEX1_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.RecordAdded
        ' Each new or edited row is saved and reloaded at once, with no separate save step.
        UpdateData()
    End Sub

    Private Sub GridEX1_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.RecordUpdated
        UpdateData()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim myData As New Mydata(ModulClass.adoConn, "", "")
        Dim dsck As New DataSet()
        Dim ks As New DataSet()
        Dim dr() As DataRow
        Dim drr() As DataRow
        Dim sql As String = "select GroupsetsusID from EVM_SetEvolution"
        Try
            dsck.Clear()
            ks.Clear()
        Catch ex As Exception

        End Try
        myData.GetDataset(dsck, sql, "Check", False)
        ' Compares as text against the first column of the current GridEX1 row. Any matching set
        ' blocks the delete.
        dr = dsck.Tables("Check").Select("GroupsetsusID='" & GridEX1.GetValue(0) & "'")
        If dr.Length > 0 Then
            MsgBox("มีข้อมูลอยู่ไม่สามารถลบ!!!")
        Else
            DeleteRow(GridEX1)
            ' Commits the grid and the binding's pending edit, so the removed row is marked
            ' deleted in ds before UpdateData pushes it to the database.
            GridEX1.UpdateData()
            Me.BindingContext(ds, "EVM_GroupSetSUS").EndCurrentEdit()
            UpdateData()
        End If
    End Sub
    Sub DeleteRow(ByVal GridName As Janus.Windows.GridEX.GridEX)
        ' Deleting is switched on only here, just before the call, on both the grid and its root
        ' table.
        GridName.RootTable.AllowDelete = InheritableBoolean.True
        GridName.AllowDelete = InheritableBoolean.True
        GridName.Delete()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Me.Width = 866
            ' In assignment mode the group list can be neither deleted from nor added to. Errors
            ' from getgroupsub, such as having no current row, are ignored.
            Button2.Enabled = False
            GridEX1.AllowAddNew = InheritableBoolean.False
            Try
                getgroupsub()
            Catch ex As Exception

            End Try
        Else
            GridEX1.AllowAddNew = InheritableBoolean.True
            Button2.Enabled = True
            Me.Width = 458
        End If

    End Sub
    Private Sub getgroupsub()

        ' Loads the sets already in the current group with pt = 1. The second query appends
        ' unassigned sets with pt = 0 into the same Gsub table.
        Dim sql As String = "select * , cast(1 as bit) as pt  from EVM_SetEvolution where GroupsetsusID = " & CInt(GridEX1.GetValue(0)) & ""

        Try
            dscombo.Tables("Gsub").Clear()
        Catch ex As Exception

        End Try
        dac.GetDataset(dscombo, sql, "Gsub", False)
        sql = "select * , cast(0 as bit) as pt from EVM_SetEvolution where GroupsetsusID is null  "
        Try
        Catch ex As Exception

        End Try
        dac.GetDataset(dscombo, sql, "Gsub", False)
        Dim dv1 As New DataView(dscombo.Tables("Gsub"))
        dv1.Sort = "Set_code asc"
        ' Keeps distinct rows over four columns, sorted by Set_code. For group 5 holding sets A
        ' and B, with C free, this gives A and B ticked and C unticked.
        Dim Dtdv As DataTable = (dv1.ToTable(True, New String() {"pt", "Set_code", "Set_Name", "Set_id"}))
        dscombo.Tables("Gsub").Clear()
        dscombo.Tables("Gsub").Merge(Dtdv)
        GridEX5.SetDataBinding(dscombo, "Gsub")
        GridEX5.Refetch()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Commits GridEX5's pending checkbox edit before the rows are read.
        GridEX5.UpdateData()
        Dim saveFailed As Boolean = False

        For Each row As DataRow In dscombo.Tables("Gsub").Rows
            Try
                ' A ticked row is moved into the current group. An unticked row is set to null,
                ' which also releases any set the user unticked.
                If row("pt") = True Then
                    Try
                        Dim vItemAttId As Integer = row("Set_id")
                        ' Sum is the current group's id.
                        Dim Sum As Integer = GridEX1.GetValue(0)
                        cmdsqlStr = " Update  EVM_SetEvolution  set  GroupsetsusID = " & Sum & "  where Set_id = " & vItemAttId & " "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Each row runs its own UPDATE, so one failure is recorded while the
                        ' remaining rows still run.
                        saveFailed = True
                    End Try
                Else

                    Try
                        Dim vItemAttId As Integer = row("Set_id")
                        Dim Sum As Integer = GridEX1.GetValue(0)
                        cmdsqlStr = " Update  EVM_SetEvolution  set  GroupsetsusID  = null" & " where Set_id = " & vItemAttId & " "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    Catch ex As Exception
                        saveFailed = True
                    End Try
                End If


            Catch ex As Exception
            End Try

        Next
        If saveFailed Then MsgBox("msgSaveUnComplete") Else MsgBox("บันทึกสำเร็จ")
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        Try

            ' The dck guard stops the set query from running during the first load's binding.
            If dck = "Y" Then
                If CheckBox1.Checked = True Then

                    getgroupsub()

                End If

            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
