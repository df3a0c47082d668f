' Looks up a third evaluator from a typed person code, saves evaluator ids per1, per2 and per3 to
' EVM_PersonEvaluation, and keeps the evaluation grids and range combos in step with the user's
' choices. TextBox3_TextChanged fills the per3 field, which update_p1_3 later writes, so the
' lookup must have run before a save. update_p1_3 picks one of three save modes: CheckBox2 (ticked
' grid rows, keyed by Pev_id), then CheckBox1 (a whole group, keyed by grd_id), otherwise a single
' record keyed by both ids. The shared chkpl field decides which grid (GridEX1 for AKE, else
' GridEX4), which label text and which update statement apply.
Imports Janus.Windows.GridEX.EditControls
Imports DAO = Microsoft.Office.Interop.Word
Imports Janus.Windows.GridEX
Partial Public Class frmAddevaPL_Fn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each keystroke starts with per3 at 0, so a code that matches nobody leaves per3 at 0 rather
    ''' than keeping the previous person's id.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Dim sqlStr As String
        per3 = 0

        ' Doubling single quotes keeps a code such as O'Neil inside one SQL literal. DISTINCT
        ' still allows several rows per code, and only the first row's name and id are used below.
        sqlStr = "SELECT DISTINCT   personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & TextBox3.Text.Replace("'", "''") & "'"
        Try

            ' Kept in its own Try because Tables("Person3") returns Nothing before the first
            ' lookup, and the resulting exception is simply ignored so the fill can create the
            ' table.
            ds_Table.Tables("Person3").Clear()
        Catch ex As Exception

        End Try
        Try


            da_Table.GetDataset(ds_Table, sqlStr, "Person3", False)

            ' Every branch stores the same personid in per3; chkpl changes only the prefix of the
            ' Label6 text.
            If chkpl = "PL" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0).Item("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0).Item("personid")

            ElseIf chkpl = "NC" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0).Item("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0).Item("personid")
                Return

            ElseIf chkpl = "F&N" Then
                Label6.Text = "- คือ " & ds_Table.Tables("Person3").Rows(0).Item("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0).Item("personid")
            Else
                Label6.Text = "ผู้ดูผลการประเมิน3 คือ " & ds_Table.Tables("Person3").Rows(0).Item("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0).Item("personid")
            End If
        Catch ex As Exception
            ' When no person matches, Rows(0) throws and the label is blanked, while per3 keeps
            ' the 0 set at the top.
            Label6.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' CheckBox2 is tested before CheckBox1, so copy mode wins when both are ticked. Each mode
    ''' refuses the whole save if any evaluator id equals Plast_id.
    ''' </summary>
    Private Sub update_p1_3()

        If CheckBox2.Checked = True Then

            If chkpl = "AKE" Then
                ' Pushes any cell edit still open in the grid into its data source before the
                ' Person rows are read.
                GridEX1.UpdateData()
            Else
                GridEX4.UpdateData()
            End If

            ' AcceptChanges only resets row states; the PT and Pev_id values read in the loop are
            ' unchanged.
            ds_Table.Tables("Person").AcceptChanges()
            For Each item As DataRow In ds_Table.Tables("Person").Rows
                If CheckBox2.Checked = True Then

                    ' An empty text box forces that slot's id to 0, so clearing a box writes 0 to
                    ' that column.
                    If TextBox1.Text = "" Then per1 = 0
                    If TextBox2.Text = "" Then per2 = 0
                    If TextBox3.Text = "" Then per3 = 0

                    ' per1 to per3 do not change inside the loop, so this test fails or passes on
                    ' the first row, before any update has run, and Exit Sub then leaves the whole
                    ' save undone.
                    If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                        MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                        Exit Sub

                    ElseIf chkpl = "NC" Or chkpl = "INK" Then


                        If item("PT") = True Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & item("Pev_id") & "  "
                                With cExecute
                                    .sqlStr = cmdsqlStr
                                    .cmdConnection()
                                    .ExecuteNonQuery()
                                End With
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    ElseIf chkpl = "PRIDETIX" Then
                        If item("PT") = True Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & item("Pev_id") & "  "
                                With cExecute
                                    .sqlStr = cmdsqlStr
                                    .cmdConnection()
                                    .ExecuteNonQuery()
                                End With
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    ElseIf chkpl = "QUAVITIX" Then
                        If item("PT") = True Then
                            Try
                                ' The QUAVITIX branch writes only per1, keyed by Pev_id, for each
                                ' row ticked in PT.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where Pev_id = " & item("Pev_id") & "  "
                                With cExecute
                                    .sqlStr = cmdsqlStr
                                    .cmdConnection()
                                    .ExecuteNonQuery()
                                End With
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    ElseIf item("PT") = True Then
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & item("Pev_id") & "  "
                            With cExecute
                                .sqlStr = cmdsqlStr
                                .cmdConnection()
                                .ExecuteNonQuery()
                            End With
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    End If
                End If
            Next
            ' Shown once after the loop, whether or not single rows failed. Evadata reloads for
            ' every chkpl value, and unticking CheckBox2 fires CheckBox2_CheckedChanged, which
            ' hides column 0 again.
            MsgBox("บันทึกการ Copy สำเร็จ")
            Call Evadata()
            CheckBox2.Checked = False
        ElseIf CheckBox1.Checked = True Then
            ' ToTable(True, ...) keeps distinct Cmb2NameT, grd_id and personid triples. For rows
            ' (A,5,10), (A,5,11) and (A,6,12) with CkCmb2NameT = A, grd_id 5 is updated twice and
            ' grd_id 6 once, each time with the same values.
            Dim dtb As DataTable
            Dim dtv As DataView = New DataView(ds_Table.Tables("Person"))
            dtb = dtv.ToTable(True, "Cmb2NameT", "grd_id", "personid")

            For Each item As DataRow In dtb.Rows
                If item("Cmb2NameT") = CkCmb2NameT Then

                    If TextBox1.Text = "" Then per1 = 0
                    If TextBox2.Text = "" Then per2 = 0
                    If TextBox3.Text = "" Then per3 = 0

                    If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                        MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                        Exit Sub
                    ElseIf chkpl = "NC" Then
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & item("grd_id") & "  "
                            With cExecute
                                .sqlStr = cmdsqlStr
                                .cmdConnection()
                                .ExecuteNonQuery()
                            End With
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    ElseIf chkpl = "PRIDETIX" Then
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & item("grd_id") & "  "
                            With cExecute
                                .sqlStr = cmdsqlStr
                                .cmdConnection()
                                .ExecuteNonQuery()
                            End With
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    ElseIf chkpl = "QUAVITIX" Then
                        Try
                            ' As in copy mode, QUAVITIX sets only per1 and leaves per2 and per3 as
                            ' stored.
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where grd_id = " & item("grd_id") & "  "
                            With cExecute
                                .sqlStr = cmdsqlStr
                                .cmdConnection()
                                .ExecuteNonQuery()
                            End With
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    Else

                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & item("grd_id") & "  "
                            With cExecute
                                .sqlStr = cmdsqlStr
                                .cmdConnection()
                                .ExecuteNonQuery()
                            End With
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try

                    End If
                End If
            Next
            ' Unlike copy mode, no reload follows, so the grid shows the old evaluator values
            ' until the next Evadata.
            MsgBox("บันทึกสำเร็จ")
        Else
            ' Single-record mode uses the form's grd_id and Pev_id fields, not grid rows, so both
            ' must already point at the chosen record.
            If TextBox1.Text = "" Then per1 = 0
            If TextBox2.Text = "" Then per2 = 0
            If TextBox3.Text = "" Then per3 = 0

            If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                Exit Sub

            ElseIf chkpl = "QUAVITIX" Then
                Try
                    cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & "  where grd_id = " & grd_id & " and pev_id = " & Pev_id & "  "
                    With cExecute
                        .sqlStr = cmdsqlStr
                        .cmdConnection()
                        .ExecuteNonQuery()
                        ' Placed after ExecuteNonQuery, so the success message appears only when
                        ' the update did not throw.
                        MsgBox("บันทึกสำเร็จ")
                    End With
                Catch ex As Exception
                    MsgBox("ไม่สามารถบันทึกได้")
                End Try
            Else

                Try
                    cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & ",  per2 = " & per2 & ", per3 = " & per3 & "  where grd_id = " & grd_id & " and pev_id = " & Pev_id & "  "
                    With cExecute
                        .sqlStr = cmdsqlStr
                        .cmdConnection()
                        .ExecuteNonQuery()
                        MsgBox("บันทึกสำเร็จ")
                    End With
                Catch ex As Exception
                    MsgBox("ไม่สามารถบันทึกได้")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' rdb_Cm1 is checked even when the selection is blank. A positive value rebinds both the start
    ''' and end combos to the table named "CM" plus that value, for example 3 gives "CM3".
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then

            mccS_Cm1.Text = ""

            mccE_Cm1.Text = ""

            ' Old bindings are cleared first so each combo is bound to only the newly chosen CM
            ' table.
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub GridEX4_CellEdited(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.CellEdited

    End Sub

    Private Sub GridEX4_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.CellUpdated

    End Sub

    ''' <summary>
    ''' A ticked Column15 clears Column16 and makes it unselectable. In AKE mode this acts on
    ''' GridEX1's current row even though the event comes from GridEX4. Any error is ignored.
    ''' </summary>
    Private Sub GridEX4_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.CellValueChanged
        Try
            If chkpl = "AKE" Then
                If GridEX1.GetValue("Column15") = True Then
                    GridEX1.RootTable.Columns("Column16").Selectable = False
                    GridEX1.SetValue("Column16", "")
                Else
                    GridEX1.RootTable.Columns("Column16").Selectable = True
                End If
            Else
                If GridEX4.GetValue("Column15") = True Then
                    GridEX4.RootTable.Columns("Column16").Selectable = False
                    GridEX4.SetValue("Column16", "")
                Else
                    GridEX4.RootTable.Columns("Column16").Selectable = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridEX4_RecordUpdated(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX4.RecordUpdated

    End Sub

    Private Sub GridEX4_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX4.SelectionChanged
        Try
            ' Object.Equals returns False for Nothing or DBNull instead of throwing, so rows
            ' without a tick leave Column16 editable.
            If Object.Equals(GridEX4.GetValue("Column15"), True) Then
                GridEX4.RootTable.Columns("Column16").Selectable = False
                GridEX4.SetValue("Column16", "")
            Else
                GridEX4.RootTable.Columns("Column16").Selectable = True
            End If
        Catch ex As Exception
            ' On any failure Column16 is cleared and left selectable, so the cell is never stuck
            ' in the locked state.
            GridEX4.SetValue("Column16", "")
            GridEX4.RootTable.Columns("Column16").Selectable = True
        End Try

    End Sub

    ''' <summary>
    ''' Column 0 of the active grid is visible only while copy mode is on, which keeps its
    ''' visibility in step with CheckBox2.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If chkpl = "AKE" Then
            If CheckBox2.Checked = True Then
                GridEX1.RootTable.Columns(0).Visible = True
            Else
                GridEX1.RootTable.Columns(0).Visible = False
            End If
        Else
            If CheckBox2.Checked = True Then
                GridEX4.RootTable.Columns(0).Visible = True
            Else
                GridEX4.RootTable.Columns(0).Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' A ticked CheckBox3 loads through Evadatacheckresign for every chkpl. Unticking reloads the
    ''' normal list, through EvadataAKE or Evadata depending on chkpl.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Evadatacheckresign()
        ElseIf chkpl = "AKE" Then
            EvadataAKE()
        Else
            Evadata()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the normal list without looking at CheckBox3, so it returns to the standard load
    ''' even while CheckBox3 is still ticked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If chkpl = "AKE" Then
            EvadataAKE()
        Else
            Evadata()
        End If

    End Sub

    Private Sub GridEX4_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles GridEX4.UpdatingCell

    End Sub

End Class
