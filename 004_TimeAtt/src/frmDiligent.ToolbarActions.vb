' Drives the form's toolbar: each button's Tag selects adding, editing, deleting, saving, record
' navigation, a search dialog or closing. Add and Edit set the shared mode flag CkAED to "A" or
' "E", and Save reads that flag to choose between Data_SaveAdd and Data_SaveEdit, so Save writes
' no record unless CkAED holds one of those values. Saves and deletes also write an audit entry
' through UpdateLogfile; for saves, AddLog builds that text from the name field, the selected
' radio option and every ticked check box. Deletion removes the row from TAM_SetDiligent by tmpID
' before dropping it from the bound Navigation table.
Partial Public Class frmDiligent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets every input control to its blank default so a new entry starts empty; it is called on
    ''' Add and again after a successful add-save, and rdb1 is re-selected because AddLog reads
    ''' exactly one radio choice.
    ''' </summary>
    Sub ClearTextBox()
        Me.TXT_DiligentName.Text = ""
        Me.rdb1.Checked = True
        Me.SELMEDOR2.Text = ""
        Me.txt_F1.Text = ""
        Me.txt_F2.Text = ""
        Me.txt_F3.Text = ""
        Me.txt_F4.Text = ""
        Me.txt_F5.Text = ""
        Me.txt_F6.Text = ""
        Me.txt_F7.Text = ""
        Me.txt_F8.Text = ""
        Me.txt_F9.Text = ""
        Me.txt_F10.Text = ""
        Me.txt_F11.Text = ""
        Me.txt_F12.Text = ""
        Me.txt_FF1.Text = ""
        Me.txt_FP1.Text = ""
        Me.txt_FFP1.Text = ""
        Me.txt_FFP2.Text = ""
        Me.CheckBox1.Checked = False
        Me.CheckBox2.Checked = False
        Me.CheckBox3.Checked = False
        Me.CheckBox4.Checked = False
        Me.CheckBox5.Checked = False
        Me.CheckBox6.Checked = False
        Me.CheckBox7.Checked = False
        Me.CheckBox8.Checked = False
        Me.Checkbox9.Checked = False
        Me.CheckBox10.Checked = False
        Me.CheckBox11.Checked = False
        Me.CheckBox12.Checked = False
        Me.CheckBox13.Checked = False
        Me.CheckBox14.Checked = False
        Me.CheckBox15.Checked = False
        Me.CheckBox16.Checked = False
        Me.CheckBox17.Checked = False
        Me.CheckBox18.Checked = False
        Me.CheckBox19.Checked = False
        Me.CheckBox20.Checked = False
        Me.ck_Absent.Checked = False
        Me.CkEarly.Checked = False
        Me.ckEarlybreak.Checked = False
        Me.CkLate.Checked = False
        Me.CkLateBreak.Checked = False
        Me.ckNOIn.Checked = False
        Me.CkNoINBreak.Checked = False
        Me.ckNoOT.Checked = False
        Me.ckNoOut.Checked = False
        Me.CknoOutBreak.Checked = False
        Me.CkTotalEarly.Checked = False
        Me.CkTotalEarlyBreak.Checked = False
        Me.ckTotallate.Checked = False
        Me.ckTotalLateBreak.Checked = False
        Me.txtabsent_B.Text = ""
        Me.txtEarly_B.Text = ""
        Me.txtEarlyBreak_B.Text = ""
        Me.txtLate_B.Text = ""
        Me.txtLateBreak_B.Text = ""
        Me.txtLateTotal_B.Text = ""
        Me.txtNoin_B.Text = ""
        Me.txtNoinBreak_B.Text = ""
        Me.txtNoOT_B.Text = ""
        Me.txtNoOut_B.Text = ""
        Me.txtNooutBreak_B.Text = ""
        Me.txtTotalEarly.Text = ""
        Me.txttotalearyBreak.Text = ""
        Me.txttotalLatebreak.Text = ""
        Me.LimitOT1.Text = ""
        Me.LimitOT2.Text = ""
        Me.LimitOT3.Text = ""
        Me.LimitOT4.Text = ""
        Me.LimitOT5.Text = ""
        Me.D1.Text = ""
        Me.D2.Text = ""
        Me.D3.Text = ""
        Me.D4.Text = ""
        Me.D5.Text = ""
        Me.D6.Text = ""
        Me.D7.Text = ""
        Me.D8.Text = ""
        Me.D9.Text = ""
        Me.D10.Text = ""
        Me.D11.Text = ""
        Me.D12.Text = ""
        ' The counter goes back to "0" rather than blank, and ManchineNopay gets "/" rather than
        ' an empty string as its reset value.
        Me.CountAddTimeinout.Text = "0"
        Me.ManchineNopay.Text = "/"
        ' Assigning the number 0 to Text depends on implicit conversion; any exception is
        ' swallowed so the resets after this block still run.
        Try
            Me.MaskAge.Text = 0
            Me.MaskAddMoney.Text = 0
        Catch ex As Exception

        End Try
        Me.S1.Text = ""
        Me.S2.Text = ""
        Me.S3.Text = ""
        Me.S4.Text = ""
        Me.S5.Text = ""
        Me.S6.Text = ""
        Me.S7.Text = ""
        Me.S8.Text = ""
        Me.S9.Text = ""
        Me.S10.Text = ""
        Me.S11.Text = ""
        Me.S12.Text = ""
        Me.txtGarriVex1.Text = ""
        Me.txtGarriVex2.Text = ""
        Me.txtGarriVex3.Text = ""
        Me.CK_reduceLevel.Checked = False
        Me.su1.Text = ""
        Me.su2.Text = ""
        Me.su3.Text = ""
        Me.su4.Text = ""
        Me.su5.Text = ""
        Me.su6.Text = ""
        Me.su7.Text = ""
        Me.su8.Text = ""
        Me.su9.Text = ""
        Me.su10.Text = ""
        Me.su11.Text = ""
        Me.Su12.Text = ""
        Me.Su13.Text = ""
        Me.Su14.Text = ""
        Me.Behave_100Percent.Text = ""
        Me.txtAuto1.Text = ""
        Me.txtAuto2.Text = ""
        Me.txtAuto3.Text = ""
        Me.txtAuto4.Text = ""
        Me.txt_Li1.Text = ""
        Me.txt_Li2.Text = ""
        Me.txtroyal.Text = ""
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Tag is compared with the integer cases below; a button whose Tag matches no case does
        ' nothing.
        Select Case e.Button.Tag
            Case 1 'ADD
                ' Switches the toolbar to add mode and clears the inputs; CkAED = "A" is what
                ' later makes Save insert instead of update.
                Call ToolsBarADE(Me.tlbMenubar, M_Num.mDBType.Add, "")
                ClearTextBox()
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case 2 'EDIT
                ' Sets the enabled state of each toolbar button for editing, then CkAED = "E"
                ' makes Save update the record held in tmpID.
                Call SetToolsBar(Me.tlbMenubar, False, False, False, True, True, True, True, True, True, True, False, False, True, Ck_codeMenu)
                CkAED = "E"
                ckEdit = False
                GroupBox2.Enabled = True
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 3 'DEL
                ' Delete does nothing when the Navigation table is empty, so there is always a
                ' current position to remove below.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then

                    ' The No button is the default (Button2), so pressing Enter cancels the
                    ' delete.
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                    ' The log entry is written before the delete runs, naming the record by the
                    ' Diligent_Name of the grid's current row.
                    Old_DaTA = "-"
                    New_DaTA = "เบี้ยขยัน = " & Me.GridEX1.GetValue("Diligent_Name") & ""
                    Call UpdateLogfile("ลบ ตั้งค่าเบี้ยขยัน", Old_DaTA, New_DaTA, "")
                    If Data_Delete(tmpID) = True Then
                        ' After the database delete, the current row is also removed from the
                        ' bound table; AcceptChanges keeps that removal from staying as a pending
                        ' change, and CkloadData refreshes the display.
                        Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                End If
            Case 4 'Save
                ' The add and edit branches are separate Ifs keyed on CkAED; when CkAED is ""
                ' neither branch saves, yet the success message below is still shown.
                If CkAED = "A" Then
                    Data_SaveAdd()
                    AddLog(1)
                    ' Clearing after an add leaves the form ready for the next entry while still
                    ' in add mode.
                    ClearTextBox()
                    ckAdd = True
                End If

                If CkAED = "E" Then
                    Data_SaveEdit(tmpID)
                    AddLog(0)
                    ckEdit = False

                End If
                ' For TypeProcess 35 an extra save step runs; if it throws, the error is shown and
                ' the method exits before the completion message.
                If LoginTime.TypeProcess = 35 Then
                    Try
                        Call ShoThaiHUSueSave()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End If
                '20080225

                If LoginTime.TypeProcess = 28 Then
                    Call PostionUP()
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5
                ' Restores the toolbar pattern that is not add or edit, clears both mode flags and
                ' reloads the navigation data, dropping unsaved input.
                Call SetToolsBar(Me.tlbMenubar, True, True, True, False, False, True, True, True, True, True, False, False, True, Ck_codeMenu)
                CkAED = ""
                ckEdit = False
                ckAdd = False
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6
                ' Each navigation case moves the Navigation binding position and then calls
                ' CkloadData to refresh the controls for the new row.
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 10
                ' The search dialog gets Case_ and a reference to this form through fMe, and is
                ' disposed once ShowDialog returns.
                Dim F As New frmSearchPerson
                F.Case_ = "frmDiligent"
                F.fMe = Me
                F.ShowDialog()
                F.Dispose()

            Case 11

            Case 12

            Case 13
                Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' I = 1 logs the record as added; any other value logs it as edited. The text starts with the
    ''' name and appends ",label=value" for the selected radio option and ",label" for each ticked
    ''' box, e.g. "Name,Opt=500,Late".
    ''' </summary>
    Sub AddLog(ByVal I As Integer)

        Old_DaTA = "-"
        New_DaTA = Me.TXT_DiligentName.Text
        ' The radio buttons are tested one at a time, so more than one segment would be appended
        ' if several were checked.
        If rdb1.Checked = True Then New_DaTA = New_DaTA & "," & rdb1.Text & "=" & txt_FF1.Text
        If rdb2.Checked = True Then New_DaTA = New_DaTA & "," & rdb2.Text & "=" & txt_FP1.Text
        If rdb3.Checked = True Then New_DaTA = New_DaTA & "," & rdb3.Text & "=" & txt_FFP1.Text & "/" & txt_FFP2.Text
        If rdb4.Checked = True Then
            ' The twelve F fields are joined with "/" in order, with empty fields left as empty
            ' segments such as "100//300".
            New_DaTA = New_DaTA & "," & rdb4.Text & "=" & txt_F1.Text & "/" & txt_F2.Text & "/" & txt_F3.Text & "/" & _
            txt_F4.Text & "/" & txt_F5.Text & "/" & txt_F6.Text & "/" & txt_F7.Text & "/" & txt_F8.Text & "/" & _
            txt_F9.Text & "/" & txt_F10.Text & "/" & txt_F11.Text & "/" & txt_F12.Text
        End If
        If CheckBox1.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox1.Text
        If CheckBox2.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox2.Text
        If CheckBox3.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox3.Text
        If CheckBox4.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox4.Text
        If CheckBox5.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox5.Text
        If CheckBox6.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox6.Text
        If CheckBox7.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox7.Text
        If CheckBox8.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox8.Text
        If Checkbox9.Checked = True Then New_DaTA = New_DaTA & "," & Checkbox9.Text
        If CheckBox10.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox10.Text
        If CheckBox11.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox11.Text
        If CheckBox12.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox12.Text
        If CheckBox13.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox13.Text
        If CheckBox14.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox14.Text
        If CheckBox15.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox15.Text
        If CheckBox16.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox16.Text
        If CheckBox17.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox17.Text
        If CheckBox18.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox18.Text
        If CheckBox19.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox19.Text
        If CheckBox20.Checked = True Then New_DaTA = New_DaTA & "," & CheckBox20.Text
        If ck_Absent.Checked = True Then New_DaTA = New_DaTA & "," & ck_Absent.Text
        If CkEarly.Checked = True Then New_DaTA = New_DaTA & "," & CkEarly.Text
        If ckEarlybreak.Checked = True Then New_DaTA = New_DaTA & "," & ckEarlybreak.Text
        If CkLate.Checked = True Then New_DaTA = New_DaTA & "," & CkLate.Text
        If CkLateBreak.Checked = True Then New_DaTA = New_DaTA & "," & CkLateBreak.Text
        If ckNOIn.Checked = True Then New_DaTA = New_DaTA & "," & ckNOIn.Text
        If CkNoINBreak.Checked = True Then New_DaTA = New_DaTA & "," & CkNoINBreak.Text
        If ckNoOT.Checked = True Then New_DaTA = New_DaTA & "," & ckNoOT.Text
        If ckNoOut.Checked = True Then New_DaTA = New_DaTA & "," & ckNoOut.Text
        If CknoOutBreak.Checked = True Then New_DaTA = New_DaTA & "," & CknoOutBreak.Text
        If CkTotalEarly.Checked = True Then New_DaTA = New_DaTA & "," & CkTotalEarly.Text
        If CkTotalEarlyBreak.Checked = True Then New_DaTA = New_DaTA & "," & CkTotalEarlyBreak.Text
        If ckTotallate.Checked = True Then New_DaTA = New_DaTA & "," & ckTotallate.Text
        If ckTotalLateBreak.Checked = True Then New_DaTA = New_DaTA & "," & ckTotalLateBreak.Text
        ' Old_DaTA is "-" on both paths, so edit entries record only the new values.
        If I = 1 Then
            Old_DaTA = "-"
            Call UpdateLogfile("เพิ่ม ตั้งค่าเบี้ยขยัน", Old_DaTA, New_DaTA, "")
            Exit Sub
        Else
            Call UpdateLogfile("แก้ไข ตั้งค่าเบี้ยขยัน", Old_DaTA, New_DaTA, "")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds a DELETE for one ID_Diligent; doubling each single quote lets an id such as O'1 sit
    ''' inside the quoted literal as O''1. It returns True once the statement runs, and an exception
    ''' from the execute calls reaches the caller instead, so the grid row is then left in place.
    ''' </summary>
    Function Data_Delete(ByVal id As String) As Boolean
        cExecute = New connExecute("")
        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent='" & Replace(id, "'", "''") & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Passes the ID to FindNavigation, which looks it up in the PersonID column of the Person
    ''' table in ds_Table.
    ''' </summary>
    Sub _Find(ByVal ID As String)
        da_Navigation.FindNavigation(Me, ID, "PersonID", "Person", ds_Table, False)
    End Sub
End Class
