' Handles the leave form's toolbar commands and the events that keep the leave-day total, the
' employee selection and the follow-up day processing in step with the form. CkAED is shared state
' across handlers: NEW sets it to "A" and EDIT to "E", and SAVE uses it to choose between
' Data_SaveAdd and Data_SaveEdit. Undo clears it again. The day count in txt_Leave_DateTotal is
' worked out from the two date pickers in three places: SAVE, the LostFocus handlers and the
' CloseUp handler. For full-day leave it uses Calวันลาหักวันหยุด and falls back to Compare_Date if
' that throws. In add mode, typing sets ckAdd_Save, and ckSaveNew then offers to save before the
' grid selection moves to another record.
Imports Janus.Windows.GridEX

Partial Public Class frmLeaveForm
    Inherits System.Windows.Forms.Form

#Region "OutCallForm"

    ''' <summary>
    ''' Runs day processing for the employee shown in lblName, but only when ck_processLeavSave is
    ''' set. The employee code is the text of lblName up to and including its first space, so "E01
    ''' Name" gives "E01 ". A label with no space gives an empty code because InStr returns 0. An
    ''' empty label leaves the method before CkloadData, so nothing is reloaded in that case.
    ''' </summary>
    Public Sub Cal(ByVal Date_S As Date, ByVal Date_E As Date)
        If ck_processLeavSave Then
            If lblName.Text.Trim = "" Then
                Exit Sub
            End If
            Dim fCal As New frmProcessDay
            fCal.ccb_S1.Value = Date_S
            fCal.ccb_S2.Value = Date_E
            fCal.rdb_IDEmp.Checked = True
            fCal.ckShowMsg = 1
            fCal.mccS_Emp.Text = Mid(lblName.Text, 1, InStr(lblName.Text, " "))
            fCal.mccE_Emp.Text = Mid(lblName.Text, 1, InStr(lblName.Text, " "))
            fCal.Process_()
            fCal.Dispose()
        End If
        CkloadData()
    End Sub
#End Region

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        ' Dispatches on the clicked button's Tag, compared with the M_Num.mDBType values.
        Select Case e.Button.Tag

            Case M_Num.mDBType.NEW
                ModuleToolBar.SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, True, False, False, True, "003")
                ' NEW drops the data bindings before clearing the boxes, so the blank entry is not
                ' written into the current record. Undo in add mode restores the bindings with
                ' SetDataBindings.
                ClearBinding()
                ClearTextBox()
                CkAED = "A"
                ckAdd = False
                rdo3()
                rdoType_Money.Checked = True
                ccbLeave_DateS.Value = Now.Date
                ccbLeave_DateE.Value = Now.Date
                ccbDate_Save.Value = Now
                GroupBox1.Enabled = True
                GroupBox3.Enabled = True
                GroupBox4.Enabled = True
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
                ' Under the MyLeave process type, the leave type is prefilled from
                ' LoginTime.Leave(1).
                If LoginTime.TypeProcess = M_Num.ProcessType.MyLeave Then
                    mcc_Type_Leave.Text = CStr(LoginTime.Leave(1)) & ""
                End If
                ckDoc_Sick.Enabled = True
                GroupBox5.Enabled = True
                GroupBox5.Visible = False
                Button4.Enabled = True
                Button5.Enabled = True
                F_upload = ""
            Case M_Num.mDBType.EDIT
                ModuleToolBar.ToolsBarADE(tlbMenubar, M_Num.mDBType.Edit, Ck_codeMenu)
                CkAED = "E"
                ckEdit = False
                GroupBox1.Enabled = True
                GroupBox3.Enabled = True
                GroupBox4.Enabled = True
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
                ckDoc_Sick.Enabled = True

                GroupBox5.Enabled = True
                Button4.Enabled = True
                Button5.Enabled = True
                F_upload = ""
            Case M_Num.mDBType.DELETE
                ' Delete asks only when DataLoad has rows. The prompt defaults to No, and a False
                ' result from Data_Delete stops the handler.
                If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                    If Data_Delete() = False Then
                        Exit Sub
                    End If
                End If

            Case M_Num.mDBType.SAVE
                ' The day total is recomputed on every save, in add and edit mode alike, so a
                ' stale figure typed into the box is not stored. Only the OneDay mode counts days;
                ' every other mode stores 0.
                If mccType_Leave.Value = M_Num.TypeLeave.OneDay Then '1
                    Dim CkLeaveAll As Boolean = False

                    Try
                        ' mcc_Type_Leave holds the leave id, while mccType_Leave holds the day
                        ' mode. If no TAM_Leave row matches, indexing (0) throws and CkLeaveAll
                        ' stays False.
                        CkLeaveAll = ds_Table.Tables("TAM_Leave").Select("id_leave=" & mcc_Type_Leave.Value)(0).Item("ckLeaveAll")
                    Catch ex As Exception
                    End Try

                    ' Holidays are deducted only when Ck_LeaveTotalNoHoliday is on and the leave
                    ' type does not set ckLeaveAll. Any exception falls back to the plain
                    ' Compare_Date span.
                    If Ck_LeaveTotalNoHoliday = True AndAlso CkLeaveAll = False Then
                        Try
                            Dim TXTabc As String
                            txt_Leave_DateTotal.Text = Calวันลาหักวันหยุด(tmpID, ccbLeave_DateS.Value, ccbLeave_DateE.Value, TXTabc)
                        Catch ex As Exception
                            txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                        End Try
                    Else
                        txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                    End If
                Else
                    txt_Leave_DateTotal.Text = 0
                End If

                ' The add-only checks below run in order, and any one of them can stop the save
                ' before Data_SaveAdd is called.
                If CkAED = "A" Then
                    If mcc_Type_Leave.Text = "" Then
                        MessageBox.Show(TMsg.ยังไม่ได้เลือกความประสงค์ขอลา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If


                    If LoginTime.TypeProcess = M_Num.ProcessType.Lock_Leave Then
                        If CkLeaveBlock() Then Exit Sub
                    End If


                    If LoginTime.TypeProcess = M_Num.ProcessType.Leave_Absent Then
                        ' Uses And, so both sides are evaluated. The block applies only to leave
                        ' id 3 when the start date is on or before T_PassDate.
                        If ccbLeave_DateS.Value.Date <= T_PassDate.Date _
                                                    And _
                            mcc_Type_Leave.Value = 3 Then
                            Dim TE_ As String
                            TE_ = "ยังอยู่ในช่วงทดลองงาน จะไม่สามารถลาได้" & Chr(13) _
                                  & "วันที่ครบทดลองงาน  " & Format(T_PassDate.Date, "dd/MMM/yyyy") _
                                  & Chr(13) _
                                  & "วันที่ขอลา  " & Format(ccbLeave_DateS.Value.Date, "dd/MMM/yyyy") & ""
                            ' MessageBox.Show returns DialogResult.OK here, which is nonzero and
                            ' so counts as True. Whenever this warning is shown, the save
                            ' therefore stops.
                            If MessageBox.Show(TE_, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation) Then
                                Exit Sub
                            End If
                        End If

                        Dim Tmp_T_Total As Integer = 0
                        Try
                            Dim T() As String
                            ' Converts an "hh:mm" entry to minutes: "02:30" gives 2*60+30 = 150.
                            ' Text with no colon throws on T(1), and the total then stays 0.
                            T = Split(txt_leave_TimeTotal.Text.Trim, ":")
                            Tmp_T_Total = (Val(T(0)) * 60) + Val(T(1))
                        Catch ex As Exception

                        End Try
                        ' For full-day leave this replaces the minutes parsed above, so the check
                        ' compares whole days times HP. For example, 2.5 days with HP = 480 gives
                        ' 1200, which is then compared with Tmp_TotalLeave. Half days use HP / 2.
                        If mccType_Leave.Value = M_Num.TypeLeave.OneDay Then '1
                            Tmp_T_Total = Val(txt_Leave_DateTotal.Text) * HP
                        End If
                        If mccType_Leave.Value = M_Num.TypeLeave.BeforeHalfDay Or mccType_Leave.Value = M_Num.TypeLeave.NoonHalfDay Then
                            Tmp_T_Total = HP / 2
                        End If
                        ' Going over Tmp_TotalLeave only warns. Answering Yes still saves the
                        ' leave.
                        If Tmp_T_Total > Tmp_TotalLeave Then
                            If MessageBox.Show("สิทธิ์คงเหลือไม่เพียงพอสำหรับการลา คุณต้องการที่จะทำการบันทึกใช่หรือไม่ ", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Unlike the Leave_Absent branch, minutes are parsed here only for the
                    ' WorkHalfDay mode. Any other mode leaves the total at 0, which always passes
                    ' the balance check.
                    If LoginTime.TypeProcess = M_Num.ProcessType.leav_All Then
                        Dim Tmp_T_Total As Integer = 0

                        If mccType_Leave.Value = M_Num.TypeLeave.OneDay Then '1
                            ' Appending "" makes sure Val receives a string. An empty box gives 0
                            ' days.
                            Tmp_T_Total = Val(txt_Leave_DateTotal.Text & "") * HP
                        End If

                        If mccType_Leave.Value = M_Num.TypeLeave.WorkHalfDay Then '2
                            Try
                                Dim T() As String
                                T = Split(txt_leave_TimeTotal.Text.Trim, ":")
                                Tmp_T_Total = (Val(T(0)) * 60) + Val(T(1))
                            Catch ex As Exception

                            End Try
                        End If

                        If mccType_Leave.Value = M_Num.TypeLeave.BeforeHalfDay Or mccType_Leave.Value = M_Num.TypeLeave.NoonHalfDay Then
                            Tmp_T_Total = HP / 2
                        End If

                        If Tmp_T_Total > Tmp_TotalLeave Then
                            If MessageBox.Show("สิทธิ์คงเหลือไม่เพียงพอสำหรับการลา คุณต้องการที่จะทำการบันทึกใช่หรือไม่ ", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                                Exit Sub
                            End If
                        End If

                    End If


                    ' A True result from Data_SaveAdd ends the handler with the entered data
                    ' untouched. Otherwise the form is reset, CkAED stays "A" and the next leave
                    ' can be entered straight away.
                    If Data_SaveAdd() Then Exit Sub
                    ClearTextBox()
                    ckAdd = True
                    ccbLeave_DateS.Value = Now.Date
                    ccbLeave_DateE.Value = Now.Date
                    ccbDate_Save.Value = Now
                    rdo3()
                    rdoType_Money.Checked = True
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Reloads the employee's leave list so the new record appears, then sets the
                    ' MyLeave default leave type again, because ClearTextBox emptied it.
                    LoadData(tmpID)
                    If LoginTime.TypeProcess = M_Num.ProcessType.MyLeave Then
                        mcc_Type_Leave.Text = CStr(LoginTime.Leave(1)) & ""
                    End If
                    F_upload = ""
                End If

                If CkAED = "E" Then
                    ' A True result from Data_SaveEdit keeps the form in edit mode. On success,
                    ' CkAED is left at "E".
                    If Data_SaveEdit() Then Exit Sub
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    F_upload = ""
                    ckEdit = False
                End If

            Case M_Num.mDBType.Undo
                F_upload = ""
                ModuleToolBar.ToolsBarADE(tlbMenubar, M_Num.mDBType.NORMAL, Ck_codeMenu)

                ckDoc_Sick.Enabled = False
                GroupBox5.Enabled = False
                Button4.Enabled = False
                Button5.Enabled = False

                ' Bindings are restored only after an add, because only NEW cleared them. An edit
                ' keeps its bindings throughout.
                If CkAED = "A" Then
                    SetDataBindings()
                End If


                GroupBox1.Enabled = False
                GroupBox3.Enabled = False
                GroupBox4.Enabled = False
                CkAED = ""
                ckEdit = False
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะปกติ
                ' Refreshes the leave figures for the selected leave type after the groups are
                ' locked.
                Load_Leav(mcc_Type_Leave.Value, LeaveDataTime)
            Case M_Num.mDBType.MoveFirst
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
            Case M_Num.mDBType.MovePervious
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case M_Num.mDBType.Movenext
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case M_Num.mDBType.MoveLast
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case M_Num.mDBType.Search
                ' The search form gets this form through fMe and the key "frmLeaveForm" through
                ' Case_. It is shown modally and disposed when it closes.
                Dim SearchForm As New frmSearchPerson
                SearchForm.Case_ = "frmLeaveForm"
                SearchForm.fMe = Me
                SearchForm.ShowDialog()
                SearchForm.Dispose()

            Case M_Num.mDBType.Help
            Case M_Num.mDBType.About
            Case M_Num.mDBType.Exit_
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Same processing as Cal but without its guards. It takes the range from the form's own date
    ''' pickers, runs even when lblName is empty and does not reload the data afterwards.
    ''' </summary>
    Sub CalProcess()
        Dim fCal As New frmProcessDay
        fCal.ccb_S1.Value = ccbLeave_DateS.Value
        fCal.ccb_S2.Value = ccbLeave_DateE.Value
        fCal.rdb_IDEmp.Checked = True
        fCal.ckShowMsg = 1
        fCal.mccS_Emp.Text = Mid(lblName.Text, 1, InStr(lblName.Text, " "))
        fCal.mccE_Emp.Text = Mid(lblName.Text, 1, InStr(lblName.Text, " "))
        fCal.Process_()
        fCal.Dispose()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Card view shows the person picture column. MenuItem11 switches back to table view and
        ' hides it again.
        gexTree.View = Janus.Windows.GridEX.View.SingleCard
        gexTree.RootTable.Columns("PersonPic").Visible = True
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        gexTree.View = Janus.Windows.GridEX.View.TableView
        gexTree.RootTable.Columns("PersonPic").Visible = False
    End Sub

    Private Sub frmLeaveForm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Restores the main window caption when this form closes.
        FMain.Text = TMsg.ระบบเวลา
    End Sub


    Private Sub ccbLeave_DateS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbLeave_DateS.LostFocus
        ' Recomputes the day total when the start date loses focus, using the same rules as SAVE.
        ' The exception is CancelsueSELVADOR with the SELVADOR holiday plate, which uses the plain
        ' Compare_Date span with no deduction.
        If mccType_Leave.Value = M_Num.TypeLeave.OneDay Then '1
            Dim CkLeaveAll As Boolean = False
            Try
                CkLeaveAll = ds_Table.Tables("TAM_Leave").Select("id_leave=" & mcc_Type_Leave.Value)(0).Item("ckLeaveAll")
            Catch ex As Exception
            End Try

            If Ck_LeaveTotalNoHoliday = True AndAlso CkLeaveAll = False Then
                Try
                    If LoginTime.TypeProcess = M_Num.ProcessType.CancelsueSELVADOR Then
                        If NamePlateHoliday = "SELVADOR" Then
                            txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                            Exit Sub
                        End If
                    End If
                    Dim TXTabc As String
                    txt_Leave_DateTotal.Text = Calวันลาหักวันหยุด(tmpID, ccbLeave_DateS.Value, ccbLeave_DateE.Value, TXTabc)
                Catch ex As Exception
                    txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                End Try
            Else
                txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
            End If
        Else
            txt_Leave_DateTotal.Text = 0
        End If
    End Sub

    Private Sub ccbLeave_DateE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbLeave_DateE.LostFocus
        ' Same calculation as the start-date handler, so editing either end of the range refreshes
        ' the total.
        If mccType_Leave.Value = M_Num.TypeLeave.OneDay Then '1
            Dim CkLeaveAll As Boolean = False
            Try
                CkLeaveAll = ds_Table.Tables("TAM_Leave").Select("id_leave=" & mcc_Type_Leave.Value)(0).Item("ckLeaveAll")
            Catch ex As Exception
            End Try

            If Ck_LeaveTotalNoHoliday = True AndAlso CkLeaveAll = False Then
                Try
                    If LoginTime.TypeProcess = M_Num.ProcessType.CancelsueSELVADOR Then
                        If NamePlateHoliday = "SELVADOR" Then
                            txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                            Exit Sub
                        End If
                    End If
                    Dim TXTabc As String
                    txt_Leave_DateTotal.Text = Calวันลาหักวันหยุด(tmpID, ccbLeave_DateS.Value, ccbLeave_DateE.Value, TXTabc)
                Catch ex As Exception
                    txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                End Try
            Else
                txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
            End If
        Else
            txt_Leave_DateTotal.Text = 0
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The dialog is created before the Try block, so Finally disposes it even when tmpID is
        ' empty and Exit Sub leaves early. Errors from the dialog are swallowed.
        Dim fShowData As New frmCkDataProcessDay
        Try

            If tmpID = "" Then
                Exit Sub
            End If
            fShowData.tmpID = tmpID
            fShowData.Ts = ccbLeave_DateS.Value
            fShowData.Text = lblName.Text & ""
            fShowData.TE = ccbLeave_DateE.Value
            fShowData.ShowDialog()
        Catch ex As Exception
        Finally
            fShowData.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Called before the grid selection changes, so that a pending add is saved or discarded first.
    ''' It acts only in add mode after a keypress has set ckAdd_Save. Answering No just clears the
    ''' text boxes.
    ''' </summary>
    Public Sub ckSaveNew()
        If CkAED = "A" And ckAdd_Save = True Then
            If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการเพิ่มใช่หรือไม่, TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
                ClearTextBox()
            Else
                If Data_SaveAdd() Then Exit Sub
                ClearTextBox()
                ckAdd = True
                ' This path resets the pickers to Now with its time of day, whereas the toolbar
                ' save uses Now.Date.
                ccbLeave_DateS.Value = Now
                ccbLeave_DateE.Value = Now
                ccbDate_Save.Value = Now
                rdo3()
                rdoType_Money.Checked = True
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub gexTree_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTree.SelectionChanged
        ' Settles any pending add before the new employee's data is loaded.
        ckSaveNew()
        ' When ck_Loaddata is Yes, data loads only on the first selection change and ck_loadFirst
        ' blocks later loads. Otherwise every change reloads.
        If ck_Loaddata = M_Num.CK_LoadFistData.Yes Then
            If ck_loadFirst = False Then
                CkloadData()
                ck_loadFirst = True
            End If
        Else
            CkloadData()
        End If
    End Sub

    Private Sub txt_Leave_DateTotal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Leave_DateTotal.KeyUp
        ' Sets the end date from the typed day count. Start the 10th with 3 days gives the 12th.
        ' An empty box gives Val 0, which puts the end one day before the start.
        ccbLeave_DateE.Value = ccbLeave_DateS.Value.AddDays(Val(txt_Leave_DateTotal.Text) - 1)
    End Sub

    ''' <summary>
    ''' Outside the CancelsueSELVADOR process type, closing the calendar does not recalculate the
    ''' total. The LostFocus handler does that, and this handler does not check the full-day mode.
    ''' </summary>
    Private Sub ccbLeave_DateS_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbLeave_DateS.CloseUp
        ' CkSummer and rdo3 run before the total is recalculated, whichever process type is
        ' active.
        CkSummer()
        rdo3()
        Try
            If LoginTime.TypeProcess = M_Num.ProcessType.CancelsueSELVADOR Then
                If NamePlateHoliday = "SELVADOR" Then
                    txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
                    Exit Sub
                End If
                Dim TXTabc As String
                txt_Leave_DateTotal.Text = Calวันลาหักวันหยุด(tmpID, ccbLeave_DateS.Value, ccbLeave_DateE.Value, TXTabc)
            End If
        Catch ex As Exception
            txt_Leave_DateTotal.Text = Compare_Date(ccbLeave_DateS.Value, ccbLeave_DateE.Value)
        End Try

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Opens the memo form without a modal wait, tagged with the employee name and tmpID.
        Dim fMemo As New frmSaveMemo
        fMemo.Text = fMemo.Text & "     " & lblName.Text
        fMemo.tmpID = tmpID
        fMemo.Show()
    End Sub

    Private Sub mcc_PersonID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_PersonID.Click
        ' The employee combo is bound to the Navigation table only on its first click, and
        ' ckcomboEmp then prevents rebinding. DoEvents lets pending UI messages run first.
        If ckcomboEmp = False Then
            Application.DoEvents()
            mcc_PersonID.SetDataBinding(ds_Navigation, "Navigation")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub CkShiftOrder1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkShiftOrder1.CheckedChanged
        ' Clearing the first shift option checks the second, so one of the two stays selected.
        If CkShiftOrder1.Checked = False Then
            CkShiftOrder2.Checked = True
        End If
    End Sub

    Private Sub txtLeaveMemo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLeaveMemo.KeyPress
        ' Marks a pending unsaved add so that ckSaveNew will prompt. Keys typed in edit mode do
        ' not set it. The two time-box handlers below do the same.
        If CkAED = "A" Then ckAdd_Save = True
    End Sub

    Private Sub txt_leave_TimeS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_leave_TimeS.KeyPress
        If CkAED = "A" Then ckAdd_Save = True
    End Sub

    Private Sub txt_leave_TimeE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_leave_TimeE.KeyPress
        If CkAED = "A" Then ckAdd_Save = True
    End Sub

End Class
