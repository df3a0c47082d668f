' Writes the reviewer ids per1, per2 and per3 into EVM_PersonEvaluation. CheckBox2 copies them to
' every ticked row of the Person table, CheckBox1 applies them to every row whose Cmb2NameT
' matches CkCmb2NameT, and otherwise one row is updated by grd_id and Pev_id. In every mode, a
' blank text box zeroes its id, and the save is refused if any id equals Plast_id. chkpl then
' decides whether all three ids or only per1 are written. A second handler rebinds the two CM
' combos to the dataset table of the chosen group.
Partial Public Class frmAddevaPL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The mode is chosen by the checkboxes in order: CheckBox2 first, then CheckBox1, then the
    ''' single row. Each mode runs one UPDATE per row through the shared cExecute, built from the
    ''' form-level per1, per2, per3, grd_id and Pev_id values.
    ''' </summary>
    Private Sub update_p1_3()
        If CheckBox2.Checked = True Then
            ' UpdateData pushes pending grid edits into the bound table, so the PT ticks read in
            ' the loop include the user's latest clicks. AcceptChanges then marks those rows
            ' unchanged.
            GridEX4.UpdateData()
            ds_Table.Tables("Person").AcceptChanges()
            For Each dr As DataRow In ds_Table.Tables("Person").Rows
                If CheckBox2.Checked = True Then
                    ' A blank text box forces its id to 0. A filled box leaves whatever value
                    ' per1, per2 or per3 already holds.
                    If TextBox1.Text = "" Then
                        per1 = 0
                    End If
                    If TextBox2.Text = "" Then
                        per2 = 0
                    End If
                    If TextBox3.Text = "" Then
                        per3 = 0
                    End If

                    ' per1 to per3 do not change inside the loop, so this check fires on the first
                    ' row, before any UPDATE runs. An empty Person table skips it entirely and
                    ' still reaches the success message.
                    If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                        MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                        Exit Sub
                    End If
                    ' In these branches only rows whose PT column is True are written. Unticked
                    ' rows keep their stored reviewers.
                    If chkpl = "NC" Or chkpl = "INK" Then
                        If dr("PT") = True Then
                            Try
                                ' A failed UPDATE shows a message for that row and the loop
                                ' carries on with the next row. Earlier rows stay written, and the
                                ' success message still appears at the end.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & dr("Pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    ElseIf chkpl = "JTEKT" Then
                        If dr("PT") = True Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & dr("Pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    ElseIf chkpl = "INK" Or chkpl = "NC" Then
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & dr("Pev_id") & "  "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    ElseIf chkpl = "QUAVITIX" Then
                        If dr("PT") = True Then
                            Try
                                ' For QUAVITIX, only per1 is set, for ticked rows matched by Pev_id.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where Pev_id = " & dr("Pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    Else
                        ' Any chkpl value not matched above writes all three ids, again only to
                        ' ticked rows.
                        If dr("PT") = True Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & dr("Pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If

                    End If
                End If
            Next
            MsgBox("บันทึกการ Copy สำเร็จ")
            ' Evadata runs after a copy for every chkpl value except the one tested here.
            If chkpl = "F&N" Then
            Else
                Evadata()
            End If
            ' Clearing CheckBox2 makes the next call fall through to the CheckBox1 or single-row
            ' mode unless the user ticks it again.
            CheckBox2.Checked = False
        Else
            If CheckBox1.Checked = True Then

                Dim Dv As DataTable
                ' ToTable with True keeps distinct rows over these three columns only. For
                ' example, two Person rows with the same Cmb2NameT, pev_id and personid give one
                ' row and so one UPDATE.
                Dv = New DataView(ds_Table.Tables("Person")).ToTable(True, "Cmb2NameT", "pev_id", "personid")
                For Each dr As DataRow In Dv.Rows
                    ' Only rows in the same group as CkCmb2NameT are updated. PT ticks play no
                    ' part in this mode.
                    If dr("Cmb2NameT") = CkCmb2NameT Then
                        If TextBox1.Text = "" Then
                            per1 = 0
                        End If
                        If TextBox2.Text = "" Then
                            per2 = 0
                        End If
                        If TextBox3.Text = "" Then
                            per3 = 0
                        End If

                        ' The check sits inside the match test, so it fires at the first matching
                        ' row, before any write in this loop.
                        If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                            MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                            Exit Sub
                        End If
                        If chkpl = "NC" Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where pev_id = " & dr("pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        ElseIf chkpl = "JTEKT" Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where pev_id = " & dr("pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        ElseIf chkpl = "QUAVITIX" Then
                            Try
                                ' QUAVITIX and F&N write only per1 here. per2 and per3 keep their
                                ' stored values.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where pev_id = " & dr("pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        ElseIf chkpl = "F&N" Then
                            Try
                                ' This branch also leaves per2 and per3 untouched.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where pev_id = " & dr("pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        Else
                            Try
                                ' The fallback writes all three ids for every matching row.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where pev_id = " & dr("pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    End If
                Next
                ' This message appears even when no row matched or some updates failed.
                MsgBox("บันทึกสำเร็จ")
            Else
                ' Single-row mode applies the same blank-box zeroing and Plast_id rule as the two
                ' bulk modes.
                If TextBox1.Text = "" Then
                    per1 = 0
                End If
                If TextBox2.Text = "" Then
                    per2 = 0
                End If
                If TextBox3.Text = "" Then
                    per3 = 0
                End If
                If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                    MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                    Exit Sub
                End If
                If chkpl = "QUAVITIX" Then
                    Try
                        ' The row is picked by both grd_id and Pev_id, which the form must already
                        ' hold for the current selection.
                        cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & "  where grd_id = " & grd_id & " and pev_id = " & Pev_id & "  "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                        MsgBox("บันทึกสำเร็จ")
                    Catch ex As Exception
                        MsgBox("ไม่สามารถบันทึกได้")
                    End Try
                Else
                    Try
                        cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & ",  per2 = " & per2 & ", per3 = " & per3 & "  where grd_id = " & grd_id & " and pev_id = " & Pev_id & "  "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                        ' Success is reported inside the Try, so a failed UPDATE shows only the
                        ' error message.
                        MsgBox("บันทึกสำเร็จ")
                    Catch ex As Exception
                        MsgBox("ไม่สามารถบันทึกได้")
                    End Try
                End If
            End If

            ' This runs after either the CheckBox1 mode or the single-row mode. It passes Label4's
            ' text to GridEX4.SetValue for column 3.
            If chkpl = "F&N" Then GridEX4.SetValue(3, "" & Label4.Text & "")
        End If
    End Sub
    ''' <summary>
    ''' When the group picker closes, the CM1 option is selected and the start and end combos are
    ''' pointed at that group's table.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' The radio button is set first, so CM1 is selected even when the picker is left empty.
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        ElseIf mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            ' The old text and simple bindings are dropped so nothing from the previously chosen
            ' group stays attached.
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            ' The table name is built from the group value; for example, Value 3 binds to ds_Table
            ' table "CM3". That table must already exist in ds_Table.
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub
End Class
