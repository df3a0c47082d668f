' Looks up reviewers by personal code as the user types, keeps their personid in the shared per2
' and per3 fields, and saves per1, per2 and per3 into EVM_PersonEvaluation. update_p1_3 picks one
' of three scopes: every ticked row of the Person table when CheckBox2 is set, every grd_id whose
' Cmb2NameT matches CkCmb2NameT when CheckBox1 is set, or otherwise the single row named by the
' grd_id and Pev_id fields. The chkpl mode decides the label wording and whether per2 and per3 are
' written at all. The lookups have to run before the save, because the save only reads the per
' fields and rejects any reviewer equal to Plast_id.
Imports System.Data.SqlClient
Imports System.Data
Partial Public Class frmAddevaPL_FnCP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on every keystroke, so a partly typed code matches no person and leaves per2 at 0 with
    ''' Label5 empty until the full code is entered.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim sqlQuery As String

        ' Reset first: when the code matches no person, Rows(0) throws, the Catch handles
        ' it, and per2 stays 0 while Label5 is cleared.
        per2 = 0
        ' Single quotes in the code are doubled, so a typed O'N becomes 'O''N' inside the WHERE
        ' clause; aname joins PersonCode, fnamet and lnamet with single spaces.
        sqlQuery = "SELECT DISTINCT    personid," & _
                   "    PersonCode +' '+ fnamet+' '+ lnamet as aname" & _
                   " from PNT_Person" & _
                   " where PersonCode =  '" & TextBox2.Text.Replace("'", "''") & "'"
        ' Clears rows from an earlier lookup before the new fill. The empty Catch covers the first
        ' call, when Person2 does not exist yet and Tables("Person2") returns Nothing.
        Try
            ds_Table.Tables("Person2").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sqlQuery, "Person2", False)
            ' The four branches differ only in the label prefix: PL and NC share one wording, F&N
            ' uses a dash, and any other mode uses a third. Each branch stores the same personid
            ' in per2.
            If chkpl = "PL" Then
                Label5.Text = "ผู้การประเมินลำดับ 2 คือ " & ds_Table.Tables("Person2").Rows(0).Item("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0).Item("personid")
            ElseIf chkpl = "NC" Then
                Label5.Text = "ผู้การประเมินลำดับ 2 คือ " & ds_Table.Tables("Person2").Rows(0).Item("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0).Item("personid")
            ElseIf chkpl = "F&N" Then
                Label5.Text = "- คือ " & ds_Table.Tables("Person2").Rows(0).Item("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0).Item("personid")
            Else
                Label5.Text = "ผู้ดูผลการประเมิน2 คือ " & ds_Table.Tables("Person2").Rows(0).Item("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0).Item("personid")
            End If

        Catch ex As Exception
            ' Reached when no row matches, so Rows(0) is out of range, or when the query itself
            ' fails.
            Label5.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as TextBox2_TextChanged for the third reviewer, with Person3, Label6 and per3 in
    ''' place of Person2, Label5 and per2.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Dim sqlQuery As String
        ' Reset first so that an unmatched code leaves per3 at 0 once the Catch clears Label6.
        per3 = 0
        sqlQuery = "SELECT DISTINCT   personid," & _
                   "    PersonCode +' '+ fnamet+' '+ lnamet as aname" & _
                   " from PNT_Person" & _
                   " where PersonCode =  '" & TextBox3.Text.Replace("'", "''") & "'"
        Try
            ds_Table.Tables("Person3").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sqlQuery, "Person3", False)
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

#Region "Update"

    ''' <summary>
    ''' The checkbox tests run in order, so CheckBox2 (all rows) wins over CheckBox1 (group), and
    ''' the single-row save runs only when neither is ticked. A failed UPDATE shows a message, and
    ''' the loop goes on with the next row.
    ''' </summary>
    Private Sub update_p1_3()
        Dim dr As DataRow
        If CheckBox2.Checked = True Then ' all
            ' Outside AKE mode, UpdateData commits pending GridEX4 edits to its data source, so
            ' the PT ticks read below include the latest clicks.
            If chkpl = "AKE" Then
            Else
                GridEX4.UpdateData()
            End If

            ' The Person rows are only read in the loop. All writes go through separate UPDATE
            ' statements, not through this table.
            ds_Table.Tables("Person").AcceptChanges()
            For Each dr In ds_Table.Tables("Person").Rows
                If CheckBox2.Checked = True Then
                    ' An empty text box sets its per field to Nothing, which drops that reviewer
                    ' before the Plast_id check and the UPDATE.
                    If TextBox1.Text = "" Then per1 = Nothing
                    If TextBox2.Text = "" Then per2 = Nothing
                    If TextBox3.Text = "" Then per3 = Nothing
                    ' The per values are the same for every row, so this check stops the save on
                    ' the first row, before any write, or it never stops it.
                    If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                        MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                        Exit Sub
                    End If
                    ' NC, INK, PRIDETIX and the final Else all write the three reviewers only to
                    ' rows whose PT column is True, keyed by Pev_id.
                    If chkpl = "NC" Or chkpl = "INK" Then
                        If dr("PT") = True Then
                            Try
                                ' For example, per1 12, per2 0, per3 40 and Pev_id 7 give "update
                                ' EVM_PersonEvaluation set per1 = 12 ,per2 = 0,per3 = 40 where
                                ' Pev_id = 7".
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where Pev_id = " & dr("Pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    ElseIf chkpl = "PRIDETIX" Then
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
                                ' QUAVITIX writes only per1, for ticked rows keyed by Pev_id.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where Pev_id = " & dr("Pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        End If
                    Else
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
            ' Shown after the loop even if some rows reported a failure. Evadata then runs and
            ' CheckBox2 is unticked, so the next save falls back to group or single scope.
            MsgBox("บันทึกการ Copy สำเร็จ")
            Evadata()
            CheckBox2.Checked = False
        ElseIf CheckBox1.Checked = True Then ' Group
            ' ToTable(True, ...) keeps distinct Cmb2NameT, grd_id and personid combinations, so a
            ' grd_id that appears with several persons gets one identical UPDATE per combination.
            Dim dv As DataView = New DataView(ds_Table.Tables("Person"))
            Dim dt1 As DataTable = dv.ToTable(True, "Cmb2NameT", "grd_id", "personid")
            For Each dr In dt1.Rows
                ' Only combinations whose Cmb2NameT equals CkCmb2NameT are written. Each write is
                ' keyed by grd_id alone and ignores PT, so every evaluation row with that grd_id
                ' receives the reviewers.
                If dr("Cmb2NameT") = CkCmb2NameT Then
                    If TextBox1.Text = "" Then per1 = Nothing
                    If TextBox2.Text = "" Then per2 = Nothing
                    If TextBox3.Text = "" Then per3 = Nothing
                    If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                        MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                        Exit Sub
                    End If
                    If chkpl = "NC" Then
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & dr("grd_id") & "  "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()

                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    ElseIf chkpl = "PRIDETIX" Then
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & dr("grd_id") & "  "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()

                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    ElseIf chkpl = "QUAVITIX" Then
                        Try
                            ' As in the all-rows scope, QUAVITIX writes only per1, here for every
                            ' matching grd_id.
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where grd_id = " & dr("grd_id") & "  "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()

                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    Else
                        Try
                            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where grd_id = " & dr("grd_id") & "  "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()

                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้")
                        End Try
                    End If
                End If
            Next
            ' Shown whether or not any combination matched CkCmb2NameT.
            MsgBox("บันทึกสำเร็จ")
        Else
            ' The single-row save uses the grd_id and Pev_id fields set elsewhere on the form, and
            ' both must match for a row to change.
            If TextBox1.Text = "" Then per1 = Nothing
            If TextBox2.Text = "" Then per2 = Nothing
            If TextBox3.Text = "" Then per3 = Nothing
            If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                Exit Sub
            End If
            If chkpl = "QUAVITIX" Then
                Try
                    ' For example, per1 12, grd_id 3 and Pev_id 7 change only per1 of the row
                    ' where grd_id is 3 and pev_id is 7.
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
                    MsgBox("บันทึกสำเร็จ")
                Catch ex As Exception
                    MsgBox("ไม่สามารถบันทึกได้")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects rdb_Cm1 before any test, so the radio button changes even when the box is empty and
    ''' the handler exits.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        ' For a positive value v, both range combos are emptied and bound to the ds_Table member
        ' named "CM" & v. A value of 2 binds them to CM2.
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            ' Existing bindings are removed first, so neither combo stays tied to the previous
            ' group's table.
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub GridEX4_CellEdited(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.CellEdited

    End Sub

    Private Sub GridEX4_CellUpdated(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.CellUpdated

    End Sub

#End Region

End Class
