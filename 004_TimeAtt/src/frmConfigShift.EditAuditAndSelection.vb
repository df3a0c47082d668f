' Records changes to a shift's settings in an audit log and switches the shift form's layout
' between its two modes. CkEditData packs groups of control values into strings and compares each
' with the matching slot of ModulLogFile.TmpEditData. It writes one UpdateLogfile entry per slot
' that differs, then calls tmpData. The radio-button handlers show or hide panels. The grid
' selection handler reloads the form unless GridExEventBypass is set, and the key handler sets
' ckEdit only while CkAED is "E".
Imports Ionic.Zip
Imports System.Management
Imports Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Web
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports Microsoft.Win32
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls

Imports TimeAtt.ModulClass
Imports TimeAtt.ModulDeclareData


Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares the form against the snapshot in TmpEditData slot by slot and logs each group whose
    ''' text differs, so one save can write several entries. All comparisons are plain string
    ''' equality, so a change in spacing or mask formatting counts as an edit. Each entry goes
    ''' through the shared Old_DaTA and New_DaTA fields, keyed by "Shift setup" and the shift code.
    ''' </summary>
    Sub CkEditData()

        Dim tmpS As String = ""
        ' Slot 10 holds a label, the eight shift time fields and two checkbox states,
        ' comma-separated in this exact order; reordering here makes every later comparison
        ' differ.
        tmpS = "เวลากะงาน :" & msk_SinceIn.Text
        tmpS = tmpS & "," & msk_TimeIn.Text
        tmpS = tmpS & "," & msk_Sine_Late.Text
        tmpS = tmpS & "," & msk_TimebreakS.Text
        tmpS = tmpS & "," & msk_TimebreakE.Text
        tmpS = tmpS & "," & msk_Total_Break.Text
        tmpS = tmpS & "," & msk_TimeOut.Text
        tmpS = tmpS & "," & Msk_totalTime.Text

        '==============ckb_BeforeTimeBreak
        tmpS = tmpS & "," & ckb_BeforeTimeBreak.Text & "=" & ckb_BeforeTimeBreak.Checked
        ' A Boolean joined with & becomes "True" or "False", so a pair reads like
        ' "<caption>=True".
        tmpS = tmpS & "," & ckb_LateTimeBreak.Text & "=" & ckb_LateTimeBreak.Checked
        ' The old value is logged exactly as stored, with no extra prefix, unlike the single-field
        ' slots further down.
        If ModulLogFile.TmpEditData(10) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(10)
            New_DaTA = tmpS

            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 11 starts from "" so the & operator yields a String even if a control's Text were
        ' Nothing.
        tmpS = "" & ckPayholidayShift_Food.Text & "=" & ckPayholidayShift_Food.Checked
        tmpS = tmpS & "," & ckbLate_N.Text & "=" & ckbLate_N.Checked
        tmpS = tmpS & "," & ckbBeforce_N.Text & "=" & ckbBeforce_N.Checked
        tmpS = tmpS & "," & ckShiftFood_Leave.Text & "=" & ckShiftFood_Leave.Checked


        If ModulLogFile.TmpEditData(11) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(11)
            New_DaTA = tmpS

            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 12 mixes two checkbox states with the raw txtMAB text.
        tmpS = "" & ckbA.Text & "=" & ckbA.Checked
        tmpS = tmpS & "," & ckbB.Text & "=" & ckbB.Checked
        tmpS = tmpS & "," & txtMAB.Text

        If ModulLogFile.TmpEditData(12) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(12)
            New_DaTA = tmpS

            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If


        ' Slots 13 to 20 hold OT rows 1 to 8: a start time, an end time and five rate fields. For
        ' example, row 1 from 17:00 to 19:00 with rates 1, 1.5, 2, 1, 2 gives
        ' "OT=1.17:00,19:00,1,1.5,2,1,2".
        tmpS = "OT=1." & msk_Time1S.Text & "," & msk_Time1E.Text & "," & txtM_D1.Text & "," & txtM_H1.Text & "," & txtM_HD1.Text & "," & txtD_H1.Text & "," & txtD_HD1.Text

        If ModulLogFile.TmpEditData(13) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(13)
            New_DaTA = tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Same layout as row 1, stored in slot 14.
        tmpS = "OT=2." & msk_Time2S.Text & "," & msk_Time2E.Text & "," & txtM_D2.Text & "," & txtM_H2.Text & "," & txtM_HD2.Text & "," & txtD_H2.Text & "," & txtD_HD2.Text
        If ModulLogFile.TmpEditData(14) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(14)
            New_DaTA = tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Row 3, slot 15.
        tmpS = "OT=3." & msk_Time3S.Text & "," & msk_Time3E.Text & "," & txtM_D3.Text & "," & txtM_H3.Text & "," & txtM_HD3.Text & "," & txtD_H3.Text & "," & txtD_HD3.Text
        If ModulLogFile.TmpEditData(15) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(15)
            New_DaTA = tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Row 4, slot 16.
        tmpS = "OT=4." & msk_Time4S.Text & "," & msk_Time4E.Text & "," & txtM_D4.Text & "," & txtM_H4.Text & "," & txtM_HD4.Text & "," & txtD_H4.Text & "," & txtD_HD4.Text
        If ModulLogFile.TmpEditData(16) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(16)
            New_DaTA = tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Row 5, slot 17.
        tmpS = "OT=5." & msk_Time5S.Text & "," & msk_Time5E.Text & "," & txtM_D5.Text & "," & txtM_H5.Text & "," & txtM_HD5.Text & "," & txtD_H5.Text & "," & txtD_HD5.Text
        If ModulLogFile.TmpEditData(17) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(17)
            New_DaTA = tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Row 6, slot 18.
        tmpS = "OT=6." & msk_Time6S.Text & "," & msk_Time6E.Text & "," & txtM_D6.Text & "," & txtM_H6.Text & "," & txtM_HD6.Text & "," & txtD_H6.Text & "," & txtD_HD6.Text
        If ModulLogFile.TmpEditData(18) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(18)
            New_DaTA = tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Row 7, slot 19.
        tmpS = "OT=7." & msk_Time7S.Text & "," & msk_Time7E.Text & "," & txtM_D7.Text & "," & txtM_H7.Text & "," & txtM_HD7.Text & "," & txtD_H7.Text & "," & txtD_HD7.Text
        If ModulLogFile.TmpEditData(19) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(19)
            New_DaTA = tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Row 8, slot 20; the row number and the slot index always differ by 12.
        tmpS = "OT=8." & msk_Time8S.Text & "," & msk_Time8E.Text & "," & txtM_D8.Text & "," & txtM_H8.Text & "," & txtM_HD8.Text & "," & txtD_H8.Text & "," & txtD_HD8.Text
        If ModulLogFile.TmpEditData(20) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(20)
            New_DaTA = tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If


        ' ชื่อกะ
        If ModulLogFile.TmpEditData(9) <> txt_Shift_Code.Text Then

            ' Slots 9 and 0 to 7 compare the bare text, and the fixed label is added only to the
            ' logged values.
            Old_DaTA = "ชื่อกะ=" & ModulLogFile.TmpEditData(9)
            New_DaTA = "ชื่อกะ=" & txt_Shift_Code.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 0 compares txtShiftD.
        If ModulLogFile.TmpEditData(0) <> txtShiftD.Text Then

            Old_DaTA = "ค่ากะ(D)=" & ModulLogFile.TmpEditData(0)
            New_DaTA = "ค่ากะ(D)=" & txtShiftD.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 1 compares txtShiftM.
        If ModulLogFile.TmpEditData(1) <> txtShiftM.Text Then

            Old_DaTA = "ค่ากะ(M)=" & ModulLogFile.TmpEditData(1)
            New_DaTA = "ค่ากะ(M)=" & txtShiftM.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 2 compares txtFoodD.
        If ModulLogFile.TmpEditData(2) <> txtFoodD.Text Then

            Old_DaTA = "ค่าอาหาร(D)=" & ModulLogFile.TmpEditData(2)
            New_DaTA = "ค่าอาหาร(D)=" & txtFoodD.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 3 compares txtFoodM.
        If ModulLogFile.TmpEditData(3) <> txtFoodM.Text Then

            Old_DaTA = "ค่าอาหาร(M)=" & ModulLogFile.TmpEditData(3)
            New_DaTA = "ค่าอาหาร(M)=" & txtFoodM.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 4 compares txtMAB1.
        If ModulLogFile.TmpEditData(4) <> txtMAB1.Text Then

            Old_DaTA = "ค่าอาหารโอ(D)=" & ModulLogFile.TmpEditData(4)
            New_DaTA = "ค่าอาหารโอ(D)=" & txtMAB1.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 5 compares TXTMAB2.
        If ModulLogFile.TmpEditData(5) <> TXTMAB2.Text Then

            Old_DaTA = "ค่าอาหารโอ(M)=" & ModulLogFile.TmpEditData(5)
            New_DaTA = "ค่าอาหารโอ(M)=" & TXTMAB2.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 6 compares SH_1.
        If ModulLogFile.TmpEditData(6) <> SH_1.Text Then

            Old_DaTA = "ค่ากะโอ(D)=" & ModulLogFile.TmpEditData(6)
            New_DaTA = "ค่ากะโอ(D)=" & SH_1.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 7 compares SH_2.
        If ModulLogFile.TmpEditData(7) <> SH_2.Text Then

            Old_DaTA = "ค่ากะโอ(M)=" & ModulLogFile.TmpEditData(7)
            New_DaTA = "ค่ากะโอ(M)=" & SH_2.Text
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 8 joins seven fields and is compared without a prefix; the label is added only when
        ' logging.
        tmpS = txt_Timespecial.Text
        tmpS = tmpS & "," & txtM_SpecialD.Text
        tmpS = tmpS & "," & txtM_SpecialH.Text
        tmpS = tmpS & "," & txtM_SpecialHD.Text
        tmpS = tmpS & "," & txtD_SpecialD.Text
        tmpS = tmpS & "," & txtD_SpecialH.Text
        tmpS = tmpS & "," & txtD_SpecialHD.Text

        ' If any one of the seven fields changes, the whole joined string is logged.
        If ModulLogFile.TmpEditData(8) <> tmpS Then

            Old_DaTA = "โอทีเกิน=" & ModulLogFile.TmpEditData(8)
            New_DaTA = "โอทีเกิน=" & tmpS
            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' Slot 21 stores CK_LimilOTLow's caption text, not its checked state, so toggling that box
        ' alone is never logged.
        tmpS = "" & rdb_1.Text & "=" & rdb_1.Checked
        tmpS = tmpS & "," & ckCalOTAutoShift.Text & "=" & ckCalOTAutoShift.Checked
        tmpS = tmpS & "," & CK_LimilOTLow.Text

        If ModulLogFile.TmpEditData(21) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(21)
            New_DaTA = tmpS

            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If


        ' Slot 22 adds two parenthesised groups of six rates each after the two checkbox pairs.
        tmpS = "" & ckbLateOT.Text & "=" & ckbLateOT.Checked
        tmpS = tmpS & "," & ckbBeforceOT.Text & "=" & ckbBeforceOT.Checked

        tmpS = tmpS & ",ค่ากะ(" & txtM_ShiftD.Text & "," & txtM_ShiftH.Text & "," & txtM_ShiftHD.Text & "," & txtD_ShiftD.Text & "," & txtD_ShiftH.Text & "," & txtD_ShiftHD.Text & ")"
        tmpS = tmpS & ",ค่าอาหาร(" & txtM_FoodD.Text & "," & txtM_FoodH.Text & "," & txtM_FoodHD.Text & "," & txtD_FoodD.Text & "," & txtD_FoodH.Text & "," & txtD_FoodHD.Text & ")"

        If ModulLogFile.TmpEditData(22) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(22)
            New_DaTA = tmpS

            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' txt_TimeOverOT
        tmpS = "" & Label40.Text & "=" & txt_TimeOverOT.Text & " " & Label41.Text
        ' Slot 23 embeds two label captions around txt_TimeOverOT, so a changed caption is also
        ' logged as an edit.
        tmpS = tmpS & ",ค่ากะ(" & txtM_OverShiftD.Text & "," & txtM_OverShiftH.Text & "," & txtM_OverShiftHD.Text & "," & txtD_OverShiftD.Text & "," & txtD_OverShiftH.Text & "," & txtD_OverShiftHD.Text & ")"
        tmpS = tmpS & ",ค่าอาหาร(" & txtM_OverFoodD.Text & "," & txtM_OverFoodH.Text & "," & txtM_OverFoodHD.Text & "," & txtD_OverFoodD.Text & "," & txtD_OverFoodH.Text & "," & txtD_OverFoodHD.Text & ")"

        If ModulLogFile.TmpEditData(23) <> tmpS Then
            Old_DaTA = ModulLogFile.TmpEditData(23)
            New_DaTA = tmpS

            UpdateLogfile("Shift setup", Old_DaTA, New_DaTA, txt_Shift_Code.Text & "")
        End If

        ' tmpData is called only after every slot has been compared, so any snapshot it takes
        ' reflects the values just logged.
        Call tmpData()
    End Sub

    ''' <summary>
    ''' Sets up the form for the rdb_1 mode and is the mirror of rdb_2_Click.
    ''' </summary>
    Private Sub rdb_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_1.Click
        ckbLate_N.Visible = True
        ckbBeforce_N.Visible = True
        ckbLateOT.Visible = True
        ckbBeforceOT.Visible = True

        GroupBox15.Visible = True
        gbCHR.Visible = False
        GroupBox1.Visible = True
        ' cksplitShift is hidden here only when TypeProcess is 107; otherwise its visibility is
        ' left as it was.
        If M_Declared.LoginTime.TypeProcess = 107 Then
            cksplitShift.Visible = False
        End If
        Label39.Visible = True

        LateCutShift.Visible = True
        ' GroupBox28 is shown only when TypeProcess is 256, but rdb_2 hides it unconditionally.
        If M_Declared.LoginTime.TypeProcess = 256 Then
            GroupBox28.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Hides everything rdb_1 shows and shows gbCHR instead; cksplitShift becomes visible only
    ''' under TypeProcess 107.
    ''' </summary>
    Private Sub rdb_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_2.Click
        ckbLate_N.Visible = False
        ckbBeforce_N.Visible = False
        ckbLateOT.Visible = False
        ckbBeforceOT.Visible = False

        GroupBox15.Visible = False
        gbCHR.Visible = True
        GroupBox1.Visible = False
        If M_Declared.LoginTime.TypeProcess = 107 Then
            cksplitShift.Visible = True
        End If
        Label39.Visible = False
        LateCutShift.Visible = False
        GroupBox28.Visible = False
    End Sub

    ''' <summary>
    ''' On close, puts the main form's caption back and re-enables FRTool.GroupBox1 so the toolbar
    ''' can be used again.
    ''' </summary>
    Private Sub frmConfigShift_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ModulBut.FMain.Text = ModulClass.TMsg.ระบบเวลา
        FRTool.GroupBox1.Enabled = True
    End Sub


    ''' <summary>
    ''' Reloads the form from the newly selected shift row.
    ''' </summary>
    Private Sub gexShift_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexShift.SelectionChanged
        ' While GridExEventBypass is True, selection changes are ignored and the form is not
        ' reloaded.
        If GridExEventBypass Then Exit Sub
        Call CkloadData()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for controls it is attached to at run time.
    ''' </summary>
    Private Sub txtAllkeyPass(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' ckEdit is set only when CkAED is exactly "E"; the method never sets it back to False.
        If CkAED = "E" Then
            ckEdit = True
        End If
    End Sub

End Class
