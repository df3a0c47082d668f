Imports Janus.Windows.GridEX
Imports Janus.Windows.Schedule
Imports System
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Partial Public Class frmAddevaPL
    Inherits System.Windows.Forms.Form

    Private Sub GridEX4_SelectionChanged() Handles GridEX4.SelectionChanged
        ' While CheckBox2 is checked, moving through GridEX4 does not refresh the evaluator
        ' fields. They keep showing the last looked-up row.
        If CheckBox2.Checked = True Then Exit Sub
        ' Values are read by column position (7, 8, 9, and 4 or 5). Reordering GridEX4's columns
        ' changes what is read here.
        grd_id = GridEX4.GetValue(7)
        Pev_id = GridEX4.GetValue(8)
        If CheckBox1.Checked = True Then
            ' CheckBox1 chooses between the two name columns, 5 when checked and 4 otherwise.
            CkCmb2NameT = GridEX4.GetValue(5)
        Else
            CkCmb2NameT = GridEX4.GetValue(4)
        End If
        Plast_id = GridEX4.GetValue(9)
        Dim stSql As String

        ' All four branches build the same query. The company layout (chkpl) only changes the
        ' captions set further down.
        If chkpl = "PL" Then
            stSql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 FROM         EVM_PersonEvaluation INNER JOIN                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""
        ElseIf chkpl = "NC" Then
            stSql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 FROM         EVM_PersonEvaluation INNER JOIN                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""
        ElseIf chkpl = "PRIDETIX" Then
            stSql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 FROM         EVM_PersonEvaluation INNER JOIN                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""
        Else
            stSql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 FROM         EVM_PersonEvaluation INNER JOIN                      PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN                      PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "' and Pev_id = " & Pev_id & ""
        End If
        Try
            ' Emptying the table first stops rows from the previous selection being read below. On
            ' the first selection the table does not exist yet, and that exception is ignored.
            ds_Table.Tables("Label3").Clear()
        Catch ex As Exception
        End Try
        Try
            ' A failed query is ignored. If the table already existed, it stays empty after the
            ' clear, and the loop below changes nothing.
            da_Table.GetDataset(ds_Table, stSql, "Label3", False)
        Catch ex As Exception
        End Try
        If chkpl = "PL" Then
            ' The last row returned wins. With no rows, the text boxes keep the codes from the
            ' previous selection. Captions are only rewritten for an empty slot, so a filled slot
            ' keeps its current caption.
            For Each r As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    ' A NULL code from the left joins (no evaluator in that slot) makes this
                    ' comparison throw, so the Catch gives the same empty result as the Else
                    ' branch. The same pattern repeats in every slot below.
                    If r.Item("PersonCode1") <> "" Then
                        TextBox1.Text = r.Item("PersonCode1")
                    Else
                        Label4.Text = "ผู้ประเมินลำดับ 1 คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "ผู้ประเมินลำดับ 1 คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If r.Item("PersonCode2") <> "" Then
                        TextBox2.Text = r.Item("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                End Try
                Try
                    If r.Item("PersonCode3") <> "" Then
                        TextBox3.Text = r.Item("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try
            Next
        ElseIf chkpl = "NC" Then
            For Each r As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If r.Item("PersonCode1") <> "" Then
                        TextBox1.Text = r.Item("PersonCode1")
                    Else
                        Label4.Text = "ผู้ประเมินลำดับ 1 คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "ผู้ประเมินลำดับ 1 คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If r.Item("PersonCode2") <> "" Then
                        TextBox2.Text = r.Item("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ประเมินลำดับ 2 คือ "
                End Try
                Try
                    If r.Item("PersonCode3") <> "" Then
                        TextBox3.Text = r.Item("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try
            Next
        ElseIf chkpl = "QUAVITIX" Then
            ' Resetting before the loop means a selection with no rows shows no stale first code.
            ' TextBox2 and TextBox3 are not reset here.
            Label4.Text = "MANAGER คือ "
            TextBox1.Text = ""
            For Each r As DataRow In ds_Table.Tables("Label3").Rows

                Try
                    If r.Item("PersonCode1") <> "" Then
                        TextBox1.Text = r.Item("PersonCode1")
                    Else
                        Label4.Text = "MANAGER คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "MANAGER คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If r.Item("PersonCode2") <> "" Then
                        TextBox2.Text = r.Item("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                End Try
                Try
                    If r.Item("PersonCode3") <> "" Then
                        TextBox3.Text = r.Item("PersonCode3")
                    Else
                        Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                    TextBox3.Text = ""
                End Try
            Next
        ElseIf chkpl = "PRIDETIX" Then
            For Each r As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If r.Item("PersonCode1") <> "" Then
                        TextBox1.Text = r.Item("PersonCode1")
                        ' DataRow column lookup ignores case, so "Per11" and "Per22" find the
                        ' per11 and per22 aliases of the query. This layout also shows the
                        ' evaluator's name in the caption, not only the code.
                        Label4.Text = "Admin แผนก คือ " & r.Item("Per11") & " "
                    Else
                        Label4.Text = "Admin แผนก คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "Admin แผนก  คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If r.Item("PersonCode2") <> "" Then
                        TextBox2.Text = r.Item("PersonCode2")
                        Label5.Text = "Admin ระบบ  คือ" & r.Item("Per22") & " "
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "Admin ระบบ  คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "Admin ระบบ  คือ "
                End Try
                Try
                    If r.Item("PersonCode3") <> "" Then
                        TextBox3.Text = r.Item("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3 คือ "
                    TextBox3.Text = ""
                End Try
            Next
        Else
            ' As in the QUAVITIX layout, the first slot is reset before the loop, while slots 2 and 3
            ' keep their previous values when no row comes back.
            Label4.Text = "ผู้ดูผลการประเมิน1 คือ  "
            TextBox1.Text = ""
            For Each r As DataRow In ds_Table.Tables("Label3").Rows

                Try
                    If r.Item("PersonCode1") <> "" Then
                        TextBox1.Text = r.Item("PersonCode1")
                    Else
                        Label4.Text = "ผู้ดูผลการประเมิน1 คือ   "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "ผู้ดูผลการประเมิน1 คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If r.Item("PersonCode2") <> "" Then
                        TextBox2.Text = r.Item("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ดูผลการประเมิน2 คือ "
                End Try
                Try
                    If r.Item("PersonCode3") <> "" Then
                        TextBox3.Text = r.Item("PersonCode3")
                    Else
                        Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ดูผลการประเมิน3 คือ "
                    TextBox3.Text = ""
                End Try
            Next
        End If

    End Sub
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        GroupBox15.Visible = False
        GridEX1.DataSource = Nothing
        ' Unchecking raises CheckBox5_CheckedChanged only if it was checked. That handler then
        ' hides GroupBox15 and zeroes perphl and perold too.
        CheckBox5.Checked = False
        perphl = 0
        perold = 0
        ' Evadata4 runs only when both CheckBox3 and CheckBox4 are checked. Every other
        ' combination ends in Evadata.
        If CheckBox4.Checked = True Then
            If CheckBox3.Checked = True Then
                Evadata4()
            Else
                Evadata()
            End If
        Else
            If CheckBox3.Checked = True Then
                If CheckBox4.Checked = False Then
                    Evadata()
                Else
                    Evadatacheckresign()
                End If

            Else
                Evadata()
            End If
        End If
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            Try
                ' This makes sure LogPHL_Oldbefore exists. Once the column exists the ALTER fails
                ' and the error is swallowed, so this can run on every check.
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add LogPHL_Oldbefore   varchar (2500)NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            GroupBox15.Visible = True
            ' The filter works on a separate DataView, so GridEX4's own rows and sort are
            ' untouched. Column 11 of the current GridEX4 row supplies the personcode to match.
            dnaviewgrid4 = New DataView(GridEX4.DataSource)
            dnaviewgrid4.RowFilter = "personcode = '" & GridEX4.GetValue(11) & "' "
            GridEX1.DataSource = dnaviewgrid4
        Else
            ' The two running values restart from zero each time the second grid is closed.
            perphl = 0
            perold = 0
            GroupBox15.Visible = False
            GridEX1.DataSource = Nothing
        End If
    End Sub

End Class
