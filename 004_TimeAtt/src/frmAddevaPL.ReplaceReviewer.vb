' Lets the user replace one evaluator with another person. Typing a person code into TextBox4
' looks up the new evaluator's personid into perphl. It also looks up the current evaluator's
' personid, from column 11 of the grid's current row, into perold. Button1 then rewrites every
' reference to perold as perphl in three evaluation tables. Both ids are form-level state, cleared
' on each text change and after each save, so every save needs a fresh lookup.
Imports System.Data.SqlClient
Partial Public Class frmAddevaPL
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' perphl stays 0 when the typed code matched no active person, so this blocks saving after
        ' a failed lookup.
        If TextBox4.Text = "" OrElse perphl = 0 Then
            MsgBox("กรุณาระบุผู้ประเมินคนใหม่!!!")
            Exit Sub
        End If
        If MessageBox.Show("คุณต้องการที่จะเปลี่ยนผู้ประเมินและข้อมูลที่เคยประเมินจะเปลี่ยนให้คนใหม่ทันที ใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            ' Each update runs in its own Try, so a failing table still lets the remaining updates
            ' run; saved only records whether all three succeeded.
            Dim saved As Boolean = True
            Try
                cmdsqlStr = "  update  EVM_GroupDetail set personid =  " & perphl & _
                            "    where PersonID = " & perold & _
                            ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("ไม่สามารถบันทึกได้ EVM_GroupDetail")
                saved = False
            End Try

            Try
                ' Besides moving the rows, stamps them with the logged-in user (single quotes
                ' doubled), the machine name, the old personid and the current time.
                cmdsqlStr = "  update  EVP_MainEvolution set  mev_evl = " & perphl & _
                            "  , LogPHL_Oldbefore = 'User = " & Replace(Log_userName, "'", "''") & " เครื่อง  " & System.Environment.MachineName & " ผู้ประเมินเก่า Personid = " & perold & " วันที่  " & Now & "'   where  mev_evl =  " & perold & _
                            "    "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("ไม่สามารถบันทึกได้ EVP_MainEvolution")
                saved = False
            End Try

            Try
                cmdsqlStr = "  update  EVP_MainEvolutionBySeft set mev_evl =  " & perphl & _
                            "    where mev_evl = " & perold & _
                            ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("ไม่สามารถบันทึกได้ EVP_MainEvolutionBySeft")
                saved = False
            End Try
            ' Clearing both ids forces a new lookup through TextBox4 before another replacement.
            perphl = 0
            perold = 0
            If saved Then MsgBox("เปลี่ยนผู้ประเมินเรียบร้อย")
        End If

    End Sub

    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        ' Reset first so a code that fails lookup never leaves the previous match usable.
        perphl = 0
        perold = 0

        ' Only persons with chkDeletePerson=1 and ResignStatus=1 qualify as the new evaluator.
        Dim cmdSelect As String = "SELECT DISTINCT    personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & Replace(TextBox4.Text, "'", "''") & "' and  chkDeletePerson=1 and ResignStatus=1"
        Try
            ' Clear throws when Person2 does not exist yet; the exception is ignored so the first
            ' lookup can still fill it.
            ds_Table.Tables("Person2").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, cmdSelect, "Person2", False)
            If ds_Table.Tables("Person2").Rows.Count = 0 Then
                Me.Label7.Text = "ไม่สามารถเปลี่ยนได้กรุณาตรวจสอบรหัส"
                ' Leaving here also skips the old-evaluator lookup, so perold stays 0.
                Exit Sub
            End If
            Me.Label7.Text = "ผู้ประเมินที่ย้ายมาแทนที่ คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
            perphl = ds_Table.Tables("Person2").Rows(0)("personid")

        Catch ex As Exception
        End Try

        ' The old evaluator comes from column 11 of the grid's current row, with no status filter.
        cmdSelect = "SELECT DISTINCT    personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode = '" & Replace(Convert.ToString(GridEX4.GetValue(11)), "'", "''") & "'"
        Try
            ds_Table.Tables("Person2").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, cmdSelect, "Person2", False)
            ' A missing row throws here and is swallowed, leaving perold at 0.
            perold = ds_Table.Tables("Person2").Rows(0)("personid")
        Catch ex As Exception
        End Try
    End Sub

End Class
