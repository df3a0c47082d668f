' Saves the chosen reviewers (per1, per2, per3) of evaluation rows to EVM_PersonEvaluation, and
' looks up reviewers 2 and 3 from typed person codes. The TextBox2 and TextBox3 change handlers
' query PNT_Person, show the matched name in Label5 or Label6 and store the personid in per2 or
' per3. update_p1_3 later reads those fields and writes them out. It has three modes: CheckBox2
' saves the ticked rows of the Person table, CheckBox1 saves every row of the group in
' CkCmb2NameT, and neither saves the single row keyed by grd_id and Pev_id. The site code in chkpl
' decides which slots are written and how the grid is refreshed.
Imports System.Data.SqlClient
Partial Public Class frmAddevaPLCPL
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each mode first forces a slot to 0 when its text box is empty, so a personid left over from
    ''' an earlier lookup is not written. It then refuses the save, with a message, when any slot
    ''' equals Plast_id.
    ''' </summary>
    Private Sub update_p1_3()

        Dim dt As DataTable
        Dim dv As DataView

        If CheckBox2.Checked = True Then

            ' UpdateData pushes pending grid edits, such as PT ticks, into the bound Person table
            ' so the loop below reads the user's latest choices. AcceptChanges then commits those
            ' row states.
            Me.GridEX4.UpdateData()

            ds_Table.Tables("Person").AcceptChanges()
            ' Each row gets its own UPDATE inside its own Try. A failing row shows a message and
            ' the loop carries on with the next row. For most site codes, rows whose PT column is
            ' not True are skipped.
            For Each dr As DataRow In ds_Table.Tables("Person").Rows
                If CheckBox2.Checked = True Then
                    If Me.TextBox1.Text = "" Then per1 = 0
                    If Me.TextBox2.Text = "" Then per2 = 0
                    If Me.TextBox3.Text = "" Then per3 = 0

                    ' The per values are the same on every pass. So if this check trips, it does
                    ' so on the first row, before any UPDATE runs. CheckBox2 then stays ticked and
                    ' Evadata is not called.
                    If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                        MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                        Exit Sub
                    End If
                    If chkpl = "NC" Or chkpl = "INK" Then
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
                                ' QUAVITIX writes slot 1 only, for ticked rows keyed by Pev_id.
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
            ' Shown after the loop even if some rows failed, or if the Person table had no rows at
            ' all.
            MsgBox("บันทึกการ Copy สำเร็จ")
            ' OBBELOR keeps the grid as it is after a copy; every other site calls Evadata.
            If chkpl = "OBBELOR" Then

            Else
                Call Evadata()
            End If
            ' Unticking sends the next save to the group mode or the single-row mode.
            Me.CheckBox2.Checked = False
        Else

            If CheckBox1.Checked = True Then
                ' ToTable(True, ...) keeps only distinct combinations of the three columns. For
                ' example, two identical grid rows for pev_id 10 in the same group give one
                ' UPDATE, not two.
                dv = New DataView(ds_Table.Tables("Person"))
                dt = dv.ToTable(True, "Cmb2NameT", "pev_id", "personid")
                For Each dr As DataRow In dt.Rows
                    ' Only rows whose Cmb2NameT equals CkCmb2NameT are written. The PT tick is not
                    ' consulted in this mode.
                    If dr("Cmb2NameT") = CkCmb2NameT Then
                        If Me.TextBox1.Text = "" Then per1 = 0
                        If Me.TextBox2.Text = "" Then per2 = 0
                        If Me.TextBox3.Text = "" Then per3 = 0

                        If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                            MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                            Exit Sub
                        End If

                        ' In group mode, NC, PRIDETIX and the fallback branch write all three
                        ' slots, while QUAVITIX and OBBELOR write per1 only.
                        If chkpl = "NC" Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " ,per2 = " & per2 & ",per3 = " & per3 & " where pev_id = " & dr("pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        ElseIf chkpl = "PRIDETIX" Then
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
                                ' QUAVITIX and OBBELOR store only slot 1 in group mode; per2 and
                                ' per3 are ignored.
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where pev_id = " & dr("pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        ElseIf chkpl = "OBBELOR" Then
                            Try
                                cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & " where pev_id = " & dr("pev_id") & "  "
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.ExecuteNonQuery()

                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้")
                            End Try
                        Else
                            Try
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
                ' Shown once after the loop, whether or not individual rows failed.
                MsgBox("บันทึกสำเร็จ")
            Else
                If Me.TextBox1.Text = "" Then per1 = 0
                If Me.TextBox2.Text = "" Then per2 = 0
                If Me.TextBox3.Text = "" Then per3 = 0

                If per1 = Plast_id Or per2 = Plast_id Or per3 = Plast_id Then
                    MsgBox("ระบบไม่อนุญาติให้มีพนักงานลำดับสุดท้ายระบุเพิ่มลงในลำดับ 1,2,3!!!")
                    Exit Sub
                End If

                ' In single-row mode only QUAVITIX is treated differently. OBBELOR and every other
                ' code write all three slots here.
                If chkpl = "QUAVITIX" Then
                    Try
                        ' The target row is picked by the grd_id and Pev_id fields of the form,
                        ' not by a grid row. The success message sits inside the Try, so it
                        ' appears only when the UPDATE raised no exception.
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
            If chkpl = "OBBELOR" Then
                ' After a group or single save under OBBELOR, column 3 of the grid's current row
                ' receives Label4's text. The grid shows the change without reloading through
                ' Evadata.
                Me.GridEX4.SetValue(3, "" & Me.Label4.Text & "")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on every change of TextBox2, so each keystroke issues one exact-match query on
    ''' PersonCode.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

        ' Reset first: when the code has no match, Rows(0) throws, the Catch swallows it,
        ' and per2 stays 0 while Label5 is cleared.
        per2 = 0
        ' Single quotes in the code are doubled so they stay inside the SQL literal. The result
        ' has personid plus a display name made from PersonCode, fnamet and lnamet joined by
        ' spaces.
        Dim sqlStr As String = "SELECT DISTINCT    personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & TextBox2.Text.Replace("'", "''") & "'"
        Try
            ' The Clear is wrapped on its own because Person2 does not exist before the first
            ' fill. Clearing stops rows from a previous code from staying at Rows(0).
            ds_Table.Tables("Person2").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sqlStr, "Person2", False)
            ' The branches differ only in the label prefix; per2 is taken the same way in each. If
            ' several rows match, the first row returned wins.
            If chkpl = "PL" Then
                Label5.Text = "ผู้การประเมินลำดับ 2 คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")
            ElseIf chkpl = "NC" Then
                Label5.Text = "ผู้การประเมินลำดับ 2 คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")
            ElseIf chkpl = "OBBELOR" Then
                Label5.Text = "- คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")
            Else
                Label5.Text = "ผู้ดูผลการประเมิน2 คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")
            End If
        Catch ex As Exception
            Label5.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors TextBox2 for slot 3, filling the Person3 table and Label6 and setting per3.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        ' Same rules as TextBox2: reset to 0, and a failed or empty lookup leaves 0 and clears
        ' Label6.
        per3 = 0
        Dim sqlStr As String = "SELECT DISTINCT   personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & TextBox3.Text.Replace("'", "''") & "'"
        Try
            ' Wrapped for the same reason as the Person2 clear: the table is missing before the
            ' first lookup, and stale rows must not survive.
            ds_Table.Tables("Person3").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sqlStr, "Person3", False)
            ' As for slot 2, only the Label6 prefix depends on chkpl, and the first matching row
            ' supplies per3.
            If chkpl = "PL" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")
            ElseIf chkpl = "NC" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")
            ElseIf chkpl = "OBBELOR" Then
                Label6.Text = "- คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")
            Else
                Label6.Text = "ผู้ดูผลการประเมิน3 คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")
            End If
        Catch ex As Exception
            Label6.Text = ""
        End Try
    End Sub


End Class
