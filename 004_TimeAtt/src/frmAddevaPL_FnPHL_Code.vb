' Assigns up to three evaluator person ids (per1, per2, per3) to EVM_PersonEvaluation records from
' a form backed by the shared ds_Table dataset. TextBox3 turns a person code into the id per3 and
' shows that person's name in Label6. update_p1_3 then writes the ids in one of three scopes: rows
' ticked in the grid while CheckBox2 is on, every record of each grd_id matching CkCmb2NameT while
' CheckBox1 is on, or the one record named by grd_id and Pev_id. chkpl picks the grid (GridEX1 for
' "AKE", GridEX4 otherwise), the label wording, and whether only per1 is written ("QUAVITIX"). The
' grid handlers keep Column16 empty and unselectable while Column15 is true.
Imports TimeAtt.clsConvThai
Imports Janus.Windows.GridEX

Partial Public Class frmAddevaPL_FnPHL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compared with each distinct row's Cmb2NameT in the CheckBox1 branch of update_p1_3. Only
    ''' rows with an equal value get their grd_id updated.
    ''' </summary>
    Dim CkCmb2NameT As String
    ''' <summary>
    ''' Evaluator person ids written into EVM_PersonEvaluation by update_p1_3. TextBox3_TextChanged
    ''' sets per3, and each save zeroes any of the three whose text box is empty.
    ''' </summary>
    Dim per1 As Double, per2 As Double, per3 As Double
    ''' <summary>
    ''' Selects the single record, together with grd_id, when neither CheckBox1 nor CheckBox2 is
    ''' ticked.
    ''' </summary>
    Dim Pev_id As Double
    ''' <summary>
    ''' Person id that may not be saved as per1, per2 or per3. Every save branch aborts with a
    ''' message when any of the three equals it.
    ''' </summary>
    Dim Plast_id As Double
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' Reset first so that a code matching no person leaves per3 at 0 instead of the previous
        ' id. In that case Rows(0) throws and is caught, and Label6 is cleared while per3
        ' is 0.
        per3 = 0
        ' Apostrophes are doubled so a code such as O'B becomes 'O''B' and stays inside the SQL
        ' string literal.
        Dim sqlstr = "SELECT DISTINCT   personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & TextBox3.Text.Replace("'", "''") & "'"
        Try
            ' A name that is not in a DataTableCollection gives Nothing, so on the first lookup
            ' this throws and the empty Catch ignores it. Later lookups start from an empty
            ' Person3 table.
            ds_Table.Tables("Person3").Clear()
        Catch ex As Exception

        End Try
        Try

            da_Table.GetDataset(ds_Table, sqlstr, "Person3", False)
            ' Each branch stores per3 the same way. Only the wording in front of the name in
            ' Label6 depends on chkpl.
            If chkpl = "PL" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0).Item("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0).Item("personid")
            ElseIf chkpl = "NC" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0).Item("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0).Item("personid")
            ElseIf chkpl = "F&N" Then
                Label6.Text = "- คือ " & ds_Table.Tables("Person3").Rows(0).Item("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0).Item("personid")
            Else
                Label6.Text = "ผู้ดูผลการประเมิน3 คือ " & ds_Table.Tables("Person3").Rows(0).Item("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0).Item("personid")
            End If
        Catch ex As Exception
            Label6.Text = ""
        End Try
    End Sub
    Private Sub update_p1_3()
        If CheckBox2.Checked = True Then
            If chkpl = "AKE" Then
                ' Commits a pending cell edit, such as a fresh PT tick, before the Person rows are
                ' read below.
                GridEX1.UpdateData()
            Else
                GridEX4.UpdateData()
            End If


            ds_Table.Tables("Person").AcceptChanges()
            For Each r As DataRow In ds_Table.Tables("Person").Rows
                If CheckBox2.Checked = True Then
                    If TextBox1.Text = "" Then per1 = 0
                    If TextBox2.Text = "" Then per2 = 0
                    If TextBox3.Text = "" Then per3 = 0
                    ' The check sits inside the loop, so it runs when the first row is processed
                    ' and exits before any update. With no rows, nothing is checked and the
                    ' success message still appears. A zero from an empty box also matches when
                    ' Plast_id is 0.
                    If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                        MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                        Exit Sub
                    End If
                    ' Only rows whose PT column is True are updated, one statement per Pev_id.
                    If chkpl = "NC" Or chkpl = "INK" Then
                        If r("PT") = True Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & r("Pev_id") & "  "
                                With cExecute
                                    .sqlStr = cmdsqlStr
                                    .cmdConnection()
                                    .ExecuteNonQuery()
                                End With
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    ElseIf chkpl = "JTEKT" Then
                        If r("PT") = True Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & r("Pev_id") & "  "
                                With cExecute
                                    .sqlStr = cmdsqlStr
                                    .cmdConnection()
                                    .ExecuteNonQuery()
                                End With
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    ElseIf chkpl = "INK" Or chkpl = "NC" Then
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & r("Pev_id") & "  "
                            With cExecute
                                .sqlStr = cmdsqlStr
                                .cmdConnection()
                                .ExecuteNonQuery()
                            End With
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    ElseIf chkpl = "QUAVITIX" Then
                        If r("PT") = True Then
                            Try
                                ' Writes per1 only. The per2 and per3 columns of the record keep
                                ' their stored values.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where Pev_id = " & r("Pev_id") & "  "
                                With cExecute
                                    .sqlStr = cmdsqlStr
                                    .cmdConnection()
                                    .ExecuteNonQuery()
                                End With
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    Else
                        If r("PT") = True Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & r("Pev_id") & "  "
                                With cExecute
                                    .sqlStr = cmdsqlStr
                                    .cmdConnection()
                                    .ExecuteNonQuery()
                                End With
                            Catch ex As Exception
                                ' A failed row only shows a message. The loop continues with the
                                ' next row, and the success message below is still shown.
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    End If
                End If
            Next
            MsgBox("บันทึกการ Copy สำเร็จ")
            ' Reloads the data and unticks CheckBox2. The uncheck raises CheckBox2_CheckedChanged,
            ' which hides the grid's first column again.
            Evadata()
            CheckBox2.Checked = False
        ElseIf CheckBox1.Checked = True Then
            ' Distinct over three columns, so a grd_id can repeat. For example, rows (A,5,10),
            ' (A,5,11) and (B,6,10) all stay, and with CkCmb2NameT "A" group 5 is updated twice
            ' with the same values.
            Dim DT As DataTable = New DataView(ds_Table.Tables("Person")).ToTable(True, "Cmb2NameT", "grd_id", "personid")
            For Each r As DataRow In DT.Rows
                If r("Cmb2NameT") = CkCmb2NameT Then
                    If TextBox1.Text = "" Then per1 = 0
                    If TextBox2.Text = "" Then per2 = 0
                    If TextBox3.Text = "" Then per3 = 0
                    If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                        MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                        Exit Sub
                    End If
                    If chkpl = "NC" Then
                        Try
                            ' Filters on grd_id alone, so every evaluation record in that group
                            ' gets the same three ids.
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & r("grd_id") & "  "
                            With cExecute
                                .sqlStr = cmdsqlStr
                                .cmdConnection()
                                .ExecuteNonQuery()
                            End With
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    ElseIf chkpl = "JTEKT" Then
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & r("grd_id") & "  "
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
                            ' As in the ticked-row mode, "QUAVITIX" sets per1 only and leaves per2 and
                            ' per3 unchanged.
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where grd_id = " & r("grd_id") & "  "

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
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & r("grd_id") & "  "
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
            ' Unlike the CheckBox2 branch, this branch neither reloads the data nor unticks
            ' CheckBox1.
            MsgBox("บันทึกสำเร็จ")
        Else
            If TextBox1.Text = "" Then per1 = 0
            If TextBox2.Text = "" Then per2 = 0
            If TextBox3.Text = "" Then per3 = 0
            If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                Exit Sub
            End If
            If chkpl = "QUAVITIX" Then
                Try
                    ' The single-record branch is keyed on both grd_id and Pev_id. QUAVITIX again
                    ' writes per1 only.
                    cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & "  where grd_id = " & grd_id & " and pev_id = " & Pev_id & "  "
                    With cExecute
                        .sqlStr = cmdsqlStr
                        .cmdConnection()
                        .ExecuteNonQuery()
                    End With
                    ' Shown only when ExecuteNonQuery returns without throwing. An error jumps to
                    ' the Catch and shows the failure message instead.
                    MsgBox("บันทึกสำเร็จ")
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
                    End With
                    MsgBox("บันทึกสำเร็จ")
                Catch ex As Exception
                    MsgBox("ไม่สามารถบันทึกได้")
                End Try


            End If

        End If

    End Sub

    'ไม่เลือกตอนแรกเพราะช่อง mc มีค่าว่าง
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' rdb_Cm1 is ticked even when the method exits early because the text is empty.
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        Else
            ' Clearing the DataBindings before SetDataBinding stops the old list binding from
            ' staying attached. A value of 3, for example, binds both controls to ds_Table table
            ' "CM3". A value of 0 or less leaves the previous binding.
            If mcc_SelectGroup.Value > 0 Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If
        End If
    End Sub
    Private Sub GridEX4_CellEdited(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.CellEdited
    End Sub
    Private Sub GridEX4_CellUpdated(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.CellUpdated

    End Sub
    ''' <summary>
    ''' For "AKE" this event from GridEX4 acts on GridEX1's current row. While Column15 is True,
    ''' Column16 is cleared and cannot be selected. Any exception is swallowed, so the column state
    ''' then stays as it was.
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
    ''' <summary>
    ''' Reapplies the Column15/Column16 rule when the current row changes, so Column16's
    ''' selectability follows the newly selected row. Unlike CellValueChanged, it always acts on
    ''' GridEX4, whatever chkpl is.
    ''' </summary>
    Private Sub GridEX4_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX4.SelectionChanged

        Try
            If GridEX4.GetValue("Column15") = True Then
                GridEX4.RootTable.Columns("Column16").Selectable = False
                GridEX4.SetValue("Column16", "")
            Else
                GridEX4.RootTable.Columns("Column16").Selectable = True

            End If
        Catch ex As Exception
            ' On any failure Column16 keeps its value and is left selectable.
            GridEX4.RootTable.Columns("Column16").Selectable = True
        End Try
    End Sub
    ''' <summary>
    ''' Shows the active grid's first column only while CheckBox2 is ticked, which is when
    ''' update_p1_3 updates rows by their PT value.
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
    ''' A ticked CheckBox3 loads the Evadatacheckresign view. Unticking it reloads through
    ''' EvadataAKE or Evadata, depending on chkpl.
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
    ''' Reloads through the same chkpl choice, ignoring CheckBox3.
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
