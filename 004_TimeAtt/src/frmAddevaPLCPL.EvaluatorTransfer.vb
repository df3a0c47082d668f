' Moves evaluation work from one evaluator to another and resets how far evaluations have been
' sent on. Typing a person code in TextBox4 looks up the new evaluator's id into perphl. It also
' looks up the current evaluator's id, taken from the selected GridEX4 row, into perold. Button1
' then rewrites the old id to the new one in three tables. Button2 clears the sendtoper flags of
' EVP_MainEvolution from the first unchecked level onward, and the Ch1 and Ch2 handlers make
' unchecking cascade downward to match.
Imports Janus.Windows.GridEX
Partial Public Class frmAddevaPLCPL
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' perphl stays 0 until TextBox4_TextChanged finds an active person for the typed code, so
        ' this blocks saving after a failed lookup.
        If TextBox4.Text = "" OrElse perphl = 0 Then
            MsgBox("กรุณาระบุผู้ประเมินคนใหม่!!!")
        Else
            If MessageBox.Show("คุณต้องการที่จะเปลี่ยนผู้ประเมินและข้อมูลที่เคยประเมินจะเปลี่ยนให้คนใหม่ทันที ใช่หรือไม่", ModulClass.TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                ' Each update runs in its own Try, so a failure in one table does not stop the
                ' others; saved only records whether all three succeeded.
                Dim saved As Boolean = True
                Try
                    ' Every EVM_GroupDetail row that pointed at the old person now points at the
                    ' new one.
                    cmdsqlStr = "  update  EVM_GroupDetail set personid =  " & perphl & "    where PersonID = " & perold & ""
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch exp As Exception
                    saved = False
                    MsgBox("ไม่สามารถบันทึกได้ EVM_GroupDetail")
                End Try

                Try
                    ' Besides the new id, each row gets a text note of user name, machine name,
                    ' old person id and the current time; single quotes in the names are doubled
                    ' so they stay inside the SQL literal.
                    cmdsqlStr = "  update  EVP_MainEvolution set  mev_evl = " & perphl & "  , LogPHL_Oldbefore = 'User = " & Replace(ModulLogFile.Log_userName, "'", "''") & " เครื่อง  " & Replace(Environment.MachineName, "'", "''") & " ผู้ประเมินเก่า Personid = " & perold & " วันที่  " & Now & "'   where  mev_evl = " & perold & "    "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch exp As Exception
                    saved = False
                    MsgBox("ไม่สามารถบันทึกได้ EVP_MainEvolution")
                End Try

                Try
                    cmdsqlStr = "  update  EVP_MainEvolutionBySeft set mev_evl =  " & perphl & "    where mev_evl = " & perold & ""
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch exp As Exception
                    saved = False
                    MsgBox("ไม่สามารถบันทึกได้ EVP_MainEvolutionBySeft")
                End Try
                ' Both ids are cleared whatever the outcome, so a further transfer needs the code
                ' typed again.
                perphl = 0
                perold = 0
                If saved Then MsgBox("เปลี่ยนผู้ประเมินเรียบร้อย")
            End If
        End If

    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        ' Runs on every text change, so ids found for an earlier code never carry over to a new
        ' one.
        perphl = 0
        perold = 0
        ' Only persons with chkDeletePerson=1 and ResignStatus=1 match as the new evaluator.
        Dim strcmd As String = "SELECT DISTINCT    personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & Replace(TextBox4.Text, "'", "''") & "' and  chkDeletePerson=1 and ResignStatus=1"
        Try
            ' Clearing throws when Person2 is not loaded yet; that is ignored.
            ds_Table.Tables("Person2").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, strcmd, "Person2", False)
            ' With no match the method exits leaving perphl at 0, which Button1 rejects.
            If ds_Table.Tables("Person2").Rows.Count = 0 Then
                Label7.Text = "ไม่สามารถเปลี่ยนได้กรุณาตรวจสอบรหัส"
                Exit Sub
            Else
                Label7.Text = "ผู้ประเมินที่ย้ายมาแทนที่ คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                perphl = ds_Table.Tables("Person2").Rows(0)("personid")
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        ' The old evaluator's code is read from column 11 of the current GridEX4 row, with no
        ' status filter; Person2 is reused, hence the second clear.
        strcmd = "SELECT DISTINCT    personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode = '" & Replace(Convert.ToString(GridEX4.GetValue(11)), "'", "''") & "'"
        Try
            ds_Table.Tables("Person2").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, strcmd, "Person2", False)
            ' If nothing matches, the exception is swallowed and perold stays 0.
            perold = ds_Table.Tables("Person2").Rows(0)("personid")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Only the first unchecked box counts. Example: Ch1 checked and Ch2 unchecked takes the
        ' second branch, resetting sendtoper2 and sendtoper3 while sendtoper1 keeps its value;
        ' with all three checked nothing is written.
        If Ch1.Checked = False Then
            Try
                ' cplsql is appended after the SET list, so its content decides which rows are
                ' changed.
                cmdsqlStr = " update EVP_MainEvolution set sendtoper1 = 0 ,sendtoper2 = 0 , sendtoper3 = 0  " & cplsql & " "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
                MsgBox("บันทึกเรียบร้อย")
            Catch ex As Exception
                MsgBox("ไม่สามารถบันทึกได้")
            End Try

        ElseIf Ch2.Checked = False Then
            Try
                cmdsqlStr = " update EVP_MainEvolution set sendtoper2 = 0 , sendtoper3 = 0  " & cplsql & " "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
                MsgBox("บันทึกเรียบร้อย")
            Catch ex As Exception
                MsgBox("ไม่สามารถบันทึกได้")
            End Try

        ElseIf Ch3.Checked = False Then
            Try
                cmdsqlStr = " update EVP_MainEvolution set sendtoper3 = 0  " & cplsql & " "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
                MsgBox("บันทึกเรียบร้อย")
            Catch ex As Exception
                MsgBox("ไม่สามารถบันทึกได้")
            End Try

        Else

        End If
    End Sub

    ''' <summary>
    ''' Unchecking a level also unchecks the later ones; checking a box does not tick earlier ones.
    ''' </summary>
    Private Sub Ch1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch1.CheckedChanged
        If Ch1.Checked = False Then
            Ch2.Checked = False
            Ch3.Checked = False
        Else

        End If
    End Sub

    Private Sub Ch2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ch2.CheckedChanged
        If Ch2.Checked = False Then
            Ch3.Checked = False
        Else

        End If
    End Sub

End Class
