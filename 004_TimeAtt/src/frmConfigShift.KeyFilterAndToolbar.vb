' Wires one shared key-press handler onto the shift-setup inputs and runs the form's toolbar by
' button Tag. The toolbar handler moves the form between add ("A"), edit ("E") and idle ("")
' states, kept in CkAED. ckAdd records that an add session saved at least once, and ckEdit records
' whether an edit is pending. The group boxes are enabled or disabled to match each state. Save,
' delete and cancel share tmpID and the "Navigation" table of ds_Navigation, and most branches end
' in CkloadData once the record or its contents change. When the form receives KeyPress, Enter is
' turned into Tab.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.DateAndTime
Imports TimeAtt.M_Num
Imports System.Data.Common
Imports ClosedXML.Excel
Imports TimeAtt.Dims

Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Attaches txtAllkeyPass to the KeyPress event of every shift input. Each AddHandler adds one
    ''' more delegate, so calling this method a second time on the same form instance makes
    ''' txtAllkeyPass run one more time per keystroke for every listed control. It is meant to run
    ''' once, before the user starts typing.
    ''' </summary>
    Sub settxtAllkeyPass()
        AddHandler txt_Shift_Code.KeyPress, AddressOf txtAllkeyPass
        AddHandler txt_Shift_Name.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_SinceIn.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_TimeIn.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Sine_Late.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_TimebreakS.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_TimebreakE.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Total_Break.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_TimeOut.KeyPress, AddressOf txtAllkeyPass
        AddHandler txt_Time_to_Shift.KeyPress, AddressOf txtAllkeyPass
        AddHandler mskTimeF.KeyPress, AddressOf txtAllkeyPass
        AddHandler mskTimeFin.KeyPress, AddressOf txtAllkeyPass
        AddHandler mskTotalTimeF.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time1S.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time1E.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time2S.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time2E.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time3S.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time3E.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time4S.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time4E.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time5S.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time5E.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time6S.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time6E.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time7S.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time7E.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time8S.KeyPress, AddressOf txtAllkeyPass
        AddHandler msk_Time8E.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_D1.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_D2.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_D3.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_D4.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_D5.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_D6.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_D7.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_D8.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_H1.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_H2.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_H3.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_H4.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_H5.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_H6.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_H7.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_H8.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_HD1.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_HD2.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_HD3.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_HD4.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_HD5.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_HD6.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_HD7.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_HD8.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_D1.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_D2.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_D3.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_D4.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_D5.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_D6.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_D7.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_D8.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_H1.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_H2.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_H3.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_H4.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_H5.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_H6.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_H7.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_H8.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_HD1.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_HD2.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_HD3.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_HD4.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_HD5.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_HD6.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_HD7.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_HD8.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_ShiftD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_ShiftH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_ShiftHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_FoodD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_FoodH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_FoodHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_OverShiftD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_OverShiftH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_OverShiftHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_ShiftD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_ShiftH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_ShiftHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_FoodD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_FoodH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_FoodHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverShiftD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverShiftH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverShiftHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_ShiftD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtShiftD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtShiftM.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtFoodD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtFoodM.KeyPress, AddressOf txtAllkeyPass
        AddHandler txt_TimeOverOT.KeyPress, AddressOf txtAllkeyPass
        AddHandler txt_Timespecial.KeyPress, AddressOf txtAllkeyPass

        AddHandler txtM_OverShiftD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_OverShiftH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_OverShiftHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverShiftD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverShiftH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverShiftHD.KeyPress, AddressOf txtAllkeyPass

        AddHandler txtM_OverFoodD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_OverFoodH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_OverFoodHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverFoodD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverFoodH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_OverFoodHD.KeyPress, AddressOf txtAllkeyPass


        AddHandler txtM_SpecialD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_SpecialH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtM_SpecialHD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_SpecialD.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_SpecialH.KeyPress, AddressOf txtAllkeyPass
        AddHandler txtD_SpecialHD.KeyPress, AddressOf txtAllkeyPass


    End Sub

    ''' <summary>
    ''' e.Button.Tag is an Object and is compared late-bound with the integer cases. A Tag with no
    ''' matching case falls through and nothing happens. That includes 11, which has no case, and a
    ''' Tag that is Nothing, which compares as 0.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        Select Case e.Button.Tag
            ' Add: bindings and text boxes are cleared before CkAED becomes "A", so the blank
            ' inputs are no longer tied to the current row. ckAdd starts False, meaning nothing
            ' has been saved in this add session yet. Cancel reads it to decide whether the
            ' navigation data must be reloaded.
            Case 1
                ToolsBarADE(tlbMenubar, M_Num.mDBType.Add, "1561")
                ClearBinding()
                ClearTextBox()
                CkAED = "A"
                ckAdd = False
                GroupBox2.Enabled = True
                ckbLate_N.Visible = True
                ckbBeforce_N.Visible = True
                ckbLateOT.Visible = True
                ckbBeforceOT.Visible = True

                GroupBox15.Visible = True
                gbCHR.Visible = False
                GroupBox10.Enabled = True
                GroupBox8.Enabled = True
                GroupBox5.Enabled = True
                CK_ViCountShift.Enabled = True

                GroupBox11.Enabled = True
                GroupBox29.Enabled = True
                ' GroupBox28 is enabled here only for TypeProcess 256. For any other value it
                ' keeps its earlier state, and Cancel always disables it.
                If M_Declared.LoginTime.TypeProcess = 256 Then
                    GroupBox28.Enabled = True
                End If
                GroupBox31.Enabled = True
                GroupBox9.Enabled = True
                GroupBox8.Enabled = True
                GroupBox32.Enabled = True

                GroupBox33.Enabled = True
                GroupBox34.Enabled = True
                GroupBox35.Enabled = True


            ' Edit does not call ClearBinding, so the inputs stay bound to the current row. ckEdit
            ' is reset so that Cancel asks to save only if ckEdit becomes True after this point.
            Case 2
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, True, False, False, True, "1561")
                CkAED = "E"
                ckEdit = False
                GroupBox2.Enabled = True
                ToolBarButton12.Enabled = True

                GroupBox10.Enabled = True
                GroupBox8.Enabled = True
                GroupBox5.Enabled = True
                CK_ViCountShift.Enabled = True

                GroupBox29.Enabled = True
                If M_Declared.LoginTime.TypeProcess = 256 Then
                    GroupBox28.Enabled = True
                End If
                GroupBox11.Enabled = True
                GroupBox31.Enabled = True
                GroupBox9.Enabled = True
                GroupBox8.Enabled = True

                GroupBox32.Enabled = True
                GroupBox33.Enabled = True
                GroupBox34.Enabled = True
                GroupBox35.Enabled = True


            Case 3
                ' Delete runs only when the Navigation table has rows. The confirmation defaults
                ' to its second button (No), so pressing Enter at the prompt does not delete.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                    ' The log entry is written before Data_Delete runs, so it is recorded even
                    ' when Data_Delete returns False. For example, a shift code of D1 with times
                    ' 08:00 and 17:00 gives Old_DaTA "ลบกะ-D1" and New_DaTA "08:00-17:00".
                    Old_DaTA = "ลบกะ-" & txt_Shift_Code.Text
                    New_DaTA = msk_TimeIn.Text + "-" + msk_TimeOut.Text
                    UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, "")

                    If Data_Delete(tmpID) Then
                        ' GridExEventBypass is True only while the row is removed and the DataSet
                        ' commits. It is back to False before CkloadData runs.
                        GridExEventBypass = True

                        ' RemoveAt deletes the row at the current binding position. AcceptChanges
                        ' then commits that removal inside the DataSet, so the row does not stay
                        ' behind as a pending deletion.
                        BindingContext(ds_Navigation, "Navigation").RemoveAt(BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        GridExEventBypass = False
                        CkloadData()
                        If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 Then
                            ' The two SetToolsBar calls differ only in the first flag. It turns
                            ' off once Ck_Count() reaches EplusCountShift, which limits the number
                            ' of shifts when Ck_TypeProgram_Telrovik_Hotel is 3.
                            If Ck_Count() >= EplusCountShift Then
                                SetToolsBar(tlbMenubar, False, True, True, False, False, True, True, True, True, True, False, False, True, "1561")
                            Else
                                SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, True, False, False, True, "1561")
                            End If
                        End If
                    End If

                End If

            Case 4
                ' For P109_DORLEBEX, LamtanOT1, 2, 4 and 5 are checked before any save. A value
                ' that is empty or only ":" counts as blank and is skipped. Any other value must
                ' convert through CDateTime with today's date. The first field that fails gets
                ' focus, shows the message and exits, so nothing is saved. dTime itself is
                ' discarded; only the success of the conversion matters.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P109_DORLEBEX Then
                    Dim dTime As DateTime
                    If LamtanOT1.Text <> "" And LamtanOT1.Text <> ":" Then
                        Try
                            dTime = CDateTime(Now.Date, LamtanOT1.Text)
                        Catch ex As Exception
                            LamtanOT1.Focus()
                            MsgBox("ข้อมูลผิดผลาด", , TMsg.ข้อความ)
                            Exit Sub
                        End Try
                    End If
                    If LamtanOT2.Text <> "" And LamtanOT2.Text <> ":" Then
                        Try
                            dTime = CDateTime(Now.Date, LamtanOT2.Text)
                        Catch ex As Exception
                            LamtanOT2.Focus()
                            MsgBox("ข้อมูลผิดผลาด", , TMsg.ข้อความ)
                            Exit Sub
                        End Try
                    End If

                    If LamtanOT4.Text <> "" And LamtanOT4.Text <> ":" Then
                        Try
                            dTime = CDateTime(Now.Date, LamtanOT4.Text)
                        Catch ex As Exception
                            LamtanOT4.Focus()
                            MsgBox("ข้อมูลผิดผลาด", , TMsg.ข้อความ)
                            Exit Sub
                        End Try
                    End If
                    If LamtanOT5.Text <> "" And LamtanOT5.Text <> ":" Then
                        Try
                            dTime = CDateTime(Now.Date, LamtanOT5.Text)
                        Catch ex As Exception
                            LamtanOT5.Focus()
                            MsgBox("ข้อมูลผิดผลาด", , TMsg.ข้อความ)
                            Exit Sub
                        End Try
                    End If


                End If
                ' An add save clears the inputs and keeps CkAED at "A", so the user can enter
                ' another shift straight away. ckAdd becomes True so that a later Cancel reloads
                ' the navigation data and shows the new rows.
                If CkAED = "A" Then
                    Data_SaveAdd()
                    ClearTextBox()
                    ckAdd = True
                    ckbLate_N.Visible = True
                    ckbBeforce_N.Visible = True
                    ckbLateOT.Visible = True
                    ckbBeforceOT.Visible = True

                    GroupBox15.Visible = True
                    gbCHR.Visible = False

                    ' After each add save, the split-shift box is unchecked and hidden, whatever
                    ' state it was in before.
                    cksplitShift.Checked = False
                    cksplitShift.Visible = False


                    If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 Then
                        If Ck_Count() >= EplusCountShift Then
                            ' When the shift limit is reached, control jumps into the Cancel
                            ' branch at GG. This skips the completion message, so the form leaves
                            ' add mode and reloads at once.
                            GoTo GG
                        End If
                    End If

                End If
                ' An edit save uses tmpID for the current row and clears ckEdit. A later Cancel
                ' therefore does not ask again. The form stays in edit mode until Cancel.
                If CkAED = "E" Then
                    Data_SaveEdit(tmpID)
                    ckEdit = False
                End If
                ' Shown after an add or an edit save. In this case, the jump to GG is the only
                ' path that skips it.
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Cancel: returns the form to its idle state.
            Case 5
' GG is reached both by Cancel and by the jump from Save in add mode. The save prompt does not
' show in add mode, and the shift limit below sets the toolbar again.
GG:
                GroupBox5.Enabled = False
                GroupBox11.Enabled = False

                GroupBox28.Enabled = False
                GroupBox29.Enabled = False

                GroupBox33.Enabled = False
                GroupBox34.Enabled = False
                GroupBox35.Enabled = False

                ' The save prompt appears only in edit mode with ckEdit True. Answering No drops
                ' the pending edit; the form still returns to idle.
                If CkAED = "E" And ckEdit = True Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        Data_SaveEdit(tmpID)
                    End If
                End If

                ' Sets the default idle toolbar first. The Ck_TypeProgram_Telrovik_Hotel check
                ' further down may replace it.
                SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, True, False, False, True, "1561")
                ToolBarButton12.Enabled = True
                ' Only an add session that saved at least once reloads Navigation through
                ' LoadNavigation(""). An add that saved nothing skips the reload, because no rows
                ' changed.
                If CkAED = "A" And ckAdd = True Then
                    LoadNavigation("")
                    CkloadData()
                End If

                ' SetDataBindings restores the bindings that Add removed with ClearBinding, and it
                ' is also applied after edit. On the add-with-save path, CkloadData therefore runs
                ' twice.
                If CkAED = "A" Or CkAED = "E" Then
                    SetDataBindings()
                    CkloadData()
                End If

                ' Resets all three state flags so the next Add or Edit starts from a known idle
                ' state.
                CkAED = ""
                ckEdit = False
                ckAdd = False
                GroupBox2.Enabled = False


                GroupBox10.Enabled = False
                GroupBox8.Enabled = False
                CK_ViCountShift.Enabled = False

                ' Overrides the toolbar set above. For example, with EplusCountShift 5 and
                ' Ck_Count() returning 5, the first flag is False. With Ck_Count() at 4 it is
                ' True.
                If Module_Telrovik.Ck_TypeProgram_Telrovik_Hotel = 3 Then
                    If Ck_Count() >= EplusCountShift Then
                        SetToolsBar(tlbMenubar, False, True, True, False, False, True, True, True, True, True, False, False, True, "1561")


                    Else
                        SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, True, False, False, True, "1561")


                    End If
                End If

                GroupBox31.Enabled = False
                GroupBox9.Enabled = False
                GroupBox8.Enabled = False

                GroupBox32.Enabled = False
            ' Cases 6 to 9 (first, previous, next, last) follow the same order.
            ' ckEditData_FormTextBox runs while the old row is still current. Then the DS_Move
            ' call changes the position, and CkloadData refreshes for the new row.
            Case 6
                ckEditData_FormTextBox()
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7
                ckEditData_FormTextBox()
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8
                ckEditData_FormTextBox()
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 9
                ckEditData_FormTextBox()
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            ' Shows GroupBox12 and GroupBox13. This handler has no step that hides them again.
            Case 10
                GroupBox12.Visible = True
                GroupBox13.Visible = True
            Case 12
                ' When TypeProcess is 209, this button opens frmGalveVex instead and returns
                ' without showing frmConfigBenefit.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P209_FenviVik Then
                    Dim frm As New frmGalveVex
                    frm.ShowDialog()
                    Exit Sub
                End If
                ' Opens frmConfigBenefit modally with the title "ตั้งกะ กลางวัน/กลางคืน". The
                ' button stays blocked until that dialog closes.
                Dim win As New frmConfigBenefit
                win.Text = "ตั้งกะ กลางวัน/กลางคืน"
                win.ShowDialog()

            Case 13
                Me.Close()
            ' Opens the same frmConfigBenefit form, but sets no Text, so it keeps its default
            ' title, unlike case 12.
            Case 14
                Dim win As New frmConfigBenefit
                win.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Enter becomes Tab: SendKeys sends a Tab keystroke, which moves focus to the next control in
    ''' tab order. Setting Handled stops the carriage return from reaching the focused control.
    ''' </summary>
    Private Sub frmConfigShift_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

End Class
