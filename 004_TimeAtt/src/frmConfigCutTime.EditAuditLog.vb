' Builds an audit trail for the cut-time setup form by comparing each setting on screen with a
' snapshot held in ModulLogFile.TmpEditData and writing one log entry for each setting that
' differs. CkEditData walks snapshot slots 0 through 119 in a fixed order. Each slot is tied
' either to one control or to a row of three text boxes joined as "a,b,c". For each difference it
' loads the shared ModulClass.Old_DaTA and ModulClass.New_DaTA strings with a Thai label and the
' old and new values, then passes both to ModulLogFile.UpdateLogfile under the action "Save Cut
' Time setup". The snapshot must already hold all 120 slots, in this order and in the same string
' shapes, before CkEditData runs, and tmpData is called only after every comparison has finished.
Imports System.Data.SqlClient

Partial Public Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares the current state of the form's controls with the values stored in TmpEditData and
    ''' logs each setting that changed. The slot indices are positional: slot n must hold the value
    ''' the same control had when the snapshot was taken. Adding, removing or reordering a control
    ''' in the snapshot therefore means changing the matching index here as well. Each If stands on
    ''' its own, so one call can write anywhere from zero to 120 entries, always in slot order. A
    ''' TmpEditData array shorter than 120 slots raises an index error partway through, after some
    ''' entries have already been written.
    ''' </summary>
    Sub CkEditData()
        ' Slot 0 pairs with ck_LateToPayroll. The stored value is tested against the Boolean
        ' Checked property, so a boolean slot has to hold True, False or something VB can convert
        ' to Boolean. A value that cannot be converted raises a cast error and stops the remaining
        ' checks.
        If ModulLogFile.TmpEditData(0) <> ck_LateToPayroll.Checked Then '--รวมสายส่งระบบเงินเดือน
            ' Old_DaTA and New_DaTA are shared module fields that each block overwrites. After the
            ' method returns, they hold the last pair that was logged, or their earlier contents
            ' if nothing changed. Concatenating a Boolean with & yields the text True or False.
            ModulClass.Old_DaTA = "รวมสายส่งระบบเงินเดือน=" & ModulLogFile.TmpEditData(0)
            ' When the box has just been ticked, the new text reads like the label followed by
            ' =True, and the old text shows whatever form the snapshot slot held.
            ModulClass.New_DaTA = "รวมสายส่งระบบเงินเดือน=" & ck_LateToPayroll.Checked
            ' Every call in this method passes the same action text and an empty fourth argument.
            ' Only the old and new strings vary, so log readers tell settings apart by the label
            ' before the equals sign.
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 1 pairs with ckb_ckFirstLate and uses the same boolean comparison. The inline note
        ' and the logged label carry the same wording.
        If ModulLogFile.TmpEditData(1) <> ckb_ckFirstLate.Checked Then '--นับสายที่นาทีแรกเข้างาน
            ModulClass.Old_DaTA = "นับสายที่นาทีแรกเข้างาน=" & ModulLogFile.TmpEditData(1)
            ModulClass.New_DaTA = "นับสายที่นาทีแรกเข้างาน=" & ckb_ckFirstLate.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slot 2 is the Checked state of ckb_ckOverLateTime, compared and rendered exactly like
        ' slots 0 and 1.
        If ModulLogFile.TmpEditData(2) <> ckb_ckOverLateTime.Checked Then
            ModulClass.Old_DaTA = "นับสายที่นาทีแรกเข้างาน=" & ModulLogFile.TmpEditData(2)
            ModulClass.New_DaTA = "นับสายที่นาทีแรกเข้างาน=" & ckb_ckOverLateTime.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 3 is a single text box compared exactly as typed, with no Trim, unlike the
        ' three-box rows further down. A snapshot of 15 against a box holding " 15" counts as a
        ' change and writes an entry.
        If ModulLogFile.TmpEditData(3) <> txt_OverLateTime.Text Then
            ModulClass.Old_DaTA = "สายเกิน=" & ModulLogFile.TmpEditData(3)
            ModulClass.New_DaTA = "สายเกิน=" & txt_OverLateTime.Text
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 4 holds the Checked state of ckb_ck_NoCountLate. Both sides of the logged entry are
        ' therefore True or False text.
        If ModulLogFile.TmpEditData(4) <> ckb_ck_NoCountLate.Checked Then
            ModulClass.Old_DaTA = "สายเกิน(นาที)=" & ModulLogFile.TmpEditData(4)
            ModulClass.New_DaTA = "สายเกิน(นาที)=" & ckb_ck_NoCountLate.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 5 tracks ckb_ck_CUTLate with the same boolean pattern. It is the last checkbox in
        ' this first run of late settings.
        If ModulLogFile.TmpEditData(5) <> ckb_ck_CUTLate.Checked Then
            ModulClass.Old_DaTA = "ไม่นับครั้งสาย=" & ModulLogFile.TmpEditData(5)
            ModulClass.New_DaTA = "ไม่นับครั้งสาย=" & ckb_ck_CUTLate.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 6 to 12 mix radio buttons with one text box. Each radio button is tracked on its
        ' own Checked value. When two tracked buttons share a group, moving the selection between
        ' them changes both slots and writes two entries, one going from True to False and one
        ' from False to True.
        If ModulLogFile.TmpEditData(6) <> rdb_ckLate_To_Abs.Checked Then
            ModulClass.Old_DaTA = "ตัดเวลาสายทิ้ง=" & ModulLogFile.TmpEditData(6)
            ModulClass.New_DaTA = "ตัดเวลาสายทิ้ง=" & rdb_ckLate_To_Abs.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 7 is the text of txt_Late_absHour, compared untrimmed like slot 3. Any difference
        ' in spacing or leading zeros, such as 060 against 60, is logged as a change.
        If ModulLogFile.TmpEditData(7) <> txt_Late_absHour.Text Then
            ModulClass.Old_DaTA = "ตัดเวลาสายทิ้ง(นาที)=" & ModulLogFile.TmpEditData(7)
            ModulClass.New_DaTA = "ตัดเวลาสายทิ้ง(นาที)=" & txt_Late_absHour.Text
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 8 is the Checked state of rdb_ckLate_To_Abs2. It is kept separately from
        ' rdb_ckLate_To_Abs in slot 6, so each button gets its own entry.
        If ModulLogFile.TmpEditData(8) <> rdb_ckLate_To_Abs2.Checked Then
            ModulClass.Old_DaTA = "คิดเป็นขาดงานตามนาทีที่สาย=" & ModulLogFile.TmpEditData(8)
            ModulClass.New_DaTA = "คิดเป็นขาดงานตามนาทีที่สาย=" & rdb_ckLate_To_Abs2.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 9 records rdb_ck_CutLateD, one of the rounding-mode buttons, as a plain boolean.
        If ModulLogFile.TmpEditData(9) <> rdb_ck_CutLateD.Checked Then
            ModulClass.Old_DaTA = "ปัดเฉพาะเศษที่เกิน ชั่วโมง=" & ModulLogFile.TmpEditData(9)
            ModulClass.New_DaTA = "ปัดเฉพาะเศษที่เกิน ชั่วโมง=" & rdb_ck_CutLateD.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 10 records rdb_ck_CutLateP, the counterpart of slot 9 for the P-suffixed controls.
        If ModulLogFile.TmpEditData(10) <> rdb_ck_CutLateP.Checked Then
            ModulClass.Old_DaTA = "ปัดเฉพาะเศษที่เกิน ชั่วโมง(งวด)=" & ModulLogFile.TmpEditData(10)
            ModulClass.New_DaTA = "ปัดเฉพาะเศษที่เกิน ชั่วโมง(งวด)=" & rdb_ck_CutLateP.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 11 follows the checkbox ckbCountLateP. Whether it is ticked is compared directly
        ' against the stored value.
        If ModulLogFile.TmpEditData(11) <> ckbCountLateP.Checked Then
            ModulClass.Old_DaTA = "ใช้นับครั้งหักสาย(งวด)=" & ModulLogFile.TmpEditData(11)
            ModulClass.New_DaTA = "ใช้นับครั้งหักสาย(งวด)=" & ckbCountLateP.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 12 stores only this one radio button's state. A choice between two options is
        ' recorded as True or False for rdbLate_TimeorMoney, and not as the name of the chosen
        ' option.
        If ModulLogFile.TmpEditData(12) <> rdbLate_TimeorMoney.Checked Then
            ModulClass.Old_DaTA = "คิดเป็นเวลา=" & ModulLogFile.TmpEditData(12)
            ModulClass.New_DaTA = "คิดเป็นเวลา=" & rdbLate_TimeorMoney.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 13 to 20 each cover one row of three text boxes, with the row number in the label
        ' equal to the slot minus 12. The row is rebuilt as Trim(D1) & "," & Trim(D2) & "," &
        ' Trim(D3), so the snapshot slot must have been built the same way. For example, snapshot
        ' 0,15,30 against boxes holding 0, 15 and " 30 " gives 0,15,30, which is equal, so nothing
        ' is logged. Empty boxes still produce both commas, so an empty row compares as ",,".
        If ModulLogFile.TmpEditData(13) <> Trim(txtCutLate1_D1.Text) & "," & Trim(txtCutLate1_D2.Text) & "," & Trim(txtCutLate1_D3.Text) Then
            ModulClass.Old_DaTA = "สาย1=" & ModulLogFile.TmpEditData(13)
            ' The new value repeats the exact expression used in the test, so the logged text
            ' matches what was compared. Changing one of the two expressions without the other
            ' would make the log disagree with the comparison.
            ModulClass.New_DaTA = "สาย1=" & Trim(txtCutLate1_D1.Text) & "," & Trim(txtCutLate1_D2.Text) & "," & Trim(txtCutLate1_D3.Text)
            ' If the middle box of row 1 changed from 15 to 20, this call receives สาย1=0,15,30 as
            ' the old text and สาย1=0,20,30 as the new text.
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 14, row 2 of the same grid, built from txtCutLate2_D1 to D3. Only a difference in
        ' the joined, trimmed string counts as a change.
        If ModulLogFile.TmpEditData(14) <> Trim(txtCutLate2_D1.Text) & "," & Trim(txtCutLate2_D2.Text) & "," & Trim(txtCutLate2_D3.Text) Then
            ModulClass.Old_DaTA = "สาย2=" & ModulLogFile.TmpEditData(14)
            ModulClass.New_DaTA = "สาย2=" & Trim(txtCutLate2_D1.Text) & "," & Trim(txtCutLate2_D2.Text) & "," & Trim(txtCutLate2_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 15, row 3, from txtCutLate3_D1 to D3. Because of the commas, values that merely
        ' shift between boxes still differ: 1,23, and 12,3, are different strings.
        If ModulLogFile.TmpEditData(15) <> Trim(txtCutLate3_D1.Text) & "," & Trim(txtCutLate3_D2.Text) & "," & Trim(txtCutLate3_D3.Text) Then
            ModulClass.Old_DaTA = "สาย3=" & ModulLogFile.TmpEditData(15)
            ModulClass.New_DaTA = "สาย3=" & Trim(txtCutLate3_D1.Text) & "," & Trim(txtCutLate3_D2.Text) & "," & Trim(txtCutLate3_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 16, row 4, built from the txtCutLate4_D boxes. Spaces inside a box are kept, since
        ' Trim only removes them at the ends.
        If ModulLogFile.TmpEditData(16) <> Trim(txtCutLate4_D1.Text) & "," & Trim(txtCutLate4_D2.Text) & "," & Trim(txtCutLate4_D3.Text) Then
            ModulClass.Old_DaTA = "สาย4=" & ModulLogFile.TmpEditData(16)
            ModulClass.New_DaTA = "สาย4=" & Trim(txtCutLate4_D1.Text) & "," & Trim(txtCutLate4_D2.Text) & "," & Trim(txtCutLate4_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 17, row 5, from the txtCutLate5_D boxes, joined the same way as the rows above.
        If ModulLogFile.TmpEditData(17) <> Trim(txtCutLate5_D1.Text) & "," & Trim(txtCutLate5_D2.Text) & "," & Trim(txtCutLate5_D3.Text) Then
            ModulClass.Old_DaTA = "สาย5=" & ModulLogFile.TmpEditData(17)
            ModulClass.New_DaTA = "สาย5=" & Trim(txtCutLate5_D1.Text) & "," & Trim(txtCutLate5_D2.Text) & "," & Trim(txtCutLate5_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 18, row 6, from the txtCutLate6_D boxes. The label digit again equals the slot
        ' minus 12.
        If ModulLogFile.TmpEditData(18) <> Trim(txtCutLate6_D1.Text) & "," & Trim(txtCutLate6_D2.Text) & "," & Trim(txtCutLate6_D3.Text) Then
            ModulClass.Old_DaTA = "สาย6=" & ModulLogFile.TmpEditData(18)
            ModulClass.New_DaTA = "สาย6=" & Trim(txtCutLate6_D1.Text) & "," & Trim(txtCutLate6_D2.Text) & "," & Trim(txtCutLate6_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 19, row 7, built from txtCutLate7_D1 to D3.
        If ModulLogFile.TmpEditData(19) <> Trim(txtCutLate7_D1.Text) & "," & Trim(txtCutLate7_D2.Text) & "," & Trim(txtCutLate7_D3.Text) Then
            ModulClass.Old_DaTA = "สาย7=" & ModulLogFile.TmpEditData(19)
            ModulClass.New_DaTA = "สาย7=" & Trim(txtCutLate7_D1.Text) & "," & Trim(txtCutLate7_D2.Text) & "," & Trim(txtCutLate7_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 20 closes this grid with row 8, the txtCutLate8_D boxes. The next slot begins the
        ' P-suffixed grid.
        If ModulLogFile.TmpEditData(20) <> Trim(txtCutLate8_D1.Text) & "," & Trim(txtCutLate8_D2.Text) & "," & Trim(txtCutLate8_D3.Text) Then
            ModulClass.Old_DaTA = "สาย8=" & ModulLogFile.TmpEditData(20)
            ModulClass.New_DaTA = "สาย8=" & Trim(txtCutLate8_D1.Text) & "," & Trim(txtCutLate8_D2.Text) & "," & Trim(txtCutLate8_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 21 to 28 repeat the three-box pattern for the txtCutLateN_P rows, where N is the
        ' slot minus 20. The comparison rules are unchanged: trimmed text, comma-joined, compared
        ' as one string.
        If ModulLogFile.TmpEditData(21) <> Trim(txtCutLate1_P1.Text) & "," & Trim(txtCutLate1_P2.Text) & "," & Trim(txtCutLate1_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(งวด)1=" & ModulLogFile.TmpEditData(21)
            ModulClass.New_DaTA = "สาย(งวด)1=" & Trim(txtCutLate1_P1.Text) & "," & Trim(txtCutLate1_P2.Text) & "," & Trim(txtCutLate1_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 22, row 2 of the P grid, from txtCutLate2_P1 to P3.
        If ModulLogFile.TmpEditData(22) <> Trim(txtCutLate2_P1.Text) & "," & Trim(txtCutLate2_P2.Text) & "," & Trim(txtCutLate2_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(งวด)2=" & ModulLogFile.TmpEditData(22)
            ModulClass.New_DaTA = "สาย(งวด)2=" & Trim(txtCutLate2_P1.Text) & "," & Trim(txtCutLate2_P2.Text) & "," & Trim(txtCutLate2_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 23, row 3 of the P grid. A row whose boxes are all cleared compares as ",," against
        ' its stored value.
        If ModulLogFile.TmpEditData(23) <> Trim(txtCutLate3_P1.Text) & "," & Trim(txtCutLate3_P2.Text) & "," & Trim(txtCutLate3_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(งวด)3=" & ModulLogFile.TmpEditData(23)
            ModulClass.New_DaTA = "สาย(งวด)3=" & Trim(txtCutLate3_P1.Text) & "," & Trim(txtCutLate3_P2.Text) & "," & Trim(txtCutLate3_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 24, row 4 of the P grid, built from the txtCutLate4_P boxes.
        If ModulLogFile.TmpEditData(24) <> Trim(txtCutLate4_P1.Text) & "," & Trim(txtCutLate4_P2.Text) & "," & Trim(txtCutLate4_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(งวด)4=" & ModulLogFile.TmpEditData(24)
            ModulClass.New_DaTA = "สาย(งวด)4=" & Trim(txtCutLate4_P1.Text) & "," & Trim(txtCutLate4_P2.Text) & "," & Trim(txtCutLate4_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 25, row 5 of the P grid, from txtCutLate5_P1 to P3.
        If ModulLogFile.TmpEditData(25) <> Trim(txtCutLate5_P1.Text) & "," & Trim(txtCutLate5_P2.Text) & "," & Trim(txtCutLate5_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(งวด)5=" & ModulLogFile.TmpEditData(25)
            ModulClass.New_DaTA = "สาย(งวด)5=" & Trim(txtCutLate5_P1.Text) & "," & Trim(txtCutLate5_P2.Text) & "," & Trim(txtCutLate5_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 26, row 6 of the P grid. Its label number is again the slot minus 20.
        If ModulLogFile.TmpEditData(26) <> Trim(txtCutLate6_P1.Text) & "," & Trim(txtCutLate6_P2.Text) & "," & Trim(txtCutLate6_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(งวด)6=" & ModulLogFile.TmpEditData(26)
            ModulClass.New_DaTA = "สาย(งวด)6=" & Trim(txtCutLate6_P1.Text) & "," & Trim(txtCutLate6_P2.Text) & "," & Trim(txtCutLate6_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 27, row 7 of the P grid, from the txtCutLate7_P boxes.
        If ModulLogFile.TmpEditData(27) <> Trim(txtCutLate7_P1.Text) & "," & Trim(txtCutLate7_P2.Text) & "," & Trim(txtCutLate7_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(งวด)7=" & ModulLogFile.TmpEditData(27)
            ModulClass.New_DaTA = "สาย(งวด)7=" & Trim(txtCutLate7_P1.Text) & "," & Trim(txtCutLate7_P2.Text) & "," & Trim(txtCutLate7_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 28, row 8 and the last row of the P grid.
        If ModulLogFile.TmpEditData(28) <> Trim(txtCutLate8_P1.Text) & "," & Trim(txtCutLate8_P2.Text) & "," & Trim(txtCutLate8_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(งวด)8=" & ModulLogFile.TmpEditData(28)
            ModulClass.New_DaTA = "สาย(งวด)8=" & Trim(txtCutLate8_P1.Text) & "," & Trim(txtCutLate8_P2.Text) & "," & Trim(txtCutLate8_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 29 to 36 cover the eight txtCountLateN_P rows, where N is the slot minus 28. They
        ' are logged under their own label so they stay distinct from the P grid above. For
        ' example, a snapshot of 1,2,3 against boxes 1, 2 and 4 logs the label with 1,2,3 as old
        ' and 1,2,4 as new.
        If ModulLogFile.TmpEditData(29) <> Trim(txtCountLate1_P1.Text) & "," & Trim(txtCountLate1_P2.Text) & "," & Trim(txtCountLate1_P3.Text) Then
            ModulClass.Old_DaTA = "สายครั้ง(งวด)1=" & ModulLogFile.TmpEditData(29)
            ModulClass.New_DaTA = "สายครั้ง(งวด)1=" & Trim(txtCountLate1_P1.Text) & "," & Trim(txtCountLate1_P2.Text) & "," & Trim(txtCountLate1_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 30, row 2 of the count grid, from txtCountLate2_P1 to P3.
        If ModulLogFile.TmpEditData(30) <> Trim(txtCountLate2_P1.Text) & "," & Trim(txtCountLate2_P2.Text) & "," & Trim(txtCountLate2_P3.Text) Then
            ModulClass.Old_DaTA = "สายครั้ง(งวด)2=" & ModulLogFile.TmpEditData(30)
            ModulClass.New_DaTA = "สายครั้ง(งวด)2=" & Trim(txtCountLate2_P1.Text) & "," & Trim(txtCountLate2_P2.Text) & "," & Trim(txtCountLate2_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 31, row 3 of the count grid, joined and compared the same way.
        If ModulLogFile.TmpEditData(31) <> Trim(txtCountLate3_P1.Text) & "," & Trim(txtCountLate3_P2.Text) & "," & Trim(txtCountLate3_P3.Text) Then
            ModulClass.Old_DaTA = "สายครั้ง(งวด)3=" & ModulLogFile.TmpEditData(31)
            ModulClass.New_DaTA = "สายครั้ง(งวด)3=" & Trim(txtCountLate3_P1.Text) & "," & Trim(txtCountLate3_P2.Text) & "," & Trim(txtCountLate3_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 32, row 4 of the count grid, from the txtCountLate4_P boxes.
        If ModulLogFile.TmpEditData(32) <> Trim(txtCountLate4_P1.Text) & "," & Trim(txtCountLate4_P2.Text) & "," & Trim(txtCountLate4_P3.Text) Then
            ModulClass.Old_DaTA = "สายครั้ง(งวด)4=" & ModulLogFile.TmpEditData(32)
            ModulClass.New_DaTA = "สายครั้ง(งวด)4=" & Trim(txtCountLate4_P1.Text) & "," & Trim(txtCountLate4_P2.Text) & "," & Trim(txtCountLate4_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 33, row 5 of the count grid.
        If ModulLogFile.TmpEditData(33) <> Trim(txtCountLate5_P1.Text) & "," & Trim(txtCountLate5_P2.Text) & "," & Trim(txtCountLate5_P3.Text) Then
            ModulClass.Old_DaTA = "สายครั้ง(งวด)5=" & ModulLogFile.TmpEditData(33)
            ModulClass.New_DaTA = "สายครั้ง(งวด)5=" & Trim(txtCountLate5_P1.Text) & "," & Trim(txtCountLate5_P2.Text) & "," & Trim(txtCountLate5_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 34, row 6 of the count grid, from txtCountLate6_P1 to P3.
        If ModulLogFile.TmpEditData(34) <> Trim(txtCountLate6_P1.Text) & "," & Trim(txtCountLate6_P2.Text) & "," & Trim(txtCountLate6_P3.Text) Then
            ModulClass.Old_DaTA = "สายครั้ง(งวด)6=" & ModulLogFile.TmpEditData(34)
            ModulClass.New_DaTA = "สายครั้ง(งวด)6=" & Trim(txtCountLate6_P1.Text) & "," & Trim(txtCountLate6_P2.Text) & "," & Trim(txtCountLate6_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 35, row 7 of the count grid.
        If ModulLogFile.TmpEditData(35) <> Trim(txtCountLate7_P1.Text) & "," & Trim(txtCountLate7_P2.Text) & "," & Trim(txtCountLate7_P3.Text) Then
            ModulClass.Old_DaTA = "สายครั้ง(งวด)7=" & ModulLogFile.TmpEditData(35)
            ModulClass.New_DaTA = "สายครั้ง(งวด)7=" & Trim(txtCountLate7_P1.Text) & "," & Trim(txtCountLate7_P2.Text) & "," & Trim(txtCountLate7_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 36, row 8, ends the late-arrival section of the snapshot. The leaving-early
        ' settings start at the next slot.
        If ModulLogFile.TmpEditData(36) <> Trim(txtCountLate8_P1.Text) & "," & Trim(txtCountLate8_P2.Text) & "," & Trim(txtCountLate8_P3.Text) Then
            ModulClass.Old_DaTA = "สายครั้ง(งวด)8=" & ModulLogFile.TmpEditData(36)
            ModulClass.New_DaTA = "สายครั้ง(งวด)8=" & Trim(txtCountLate8_P1.Text) & "," & Trim(txtCountLate8_P2.Text) & "," & Trim(txtCountLate8_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 37 to 48 hold the single-control settings for leaving early, arranged much like
        ' slots 0 to 12 are for late arrival. Slot 37 is ck_BeforceToPayroll, compared as a
        ' boolean.
        If ModulLogFile.TmpEditData(37) <> ck_BeforceToPayroll.Checked Then
            ModulClass.Old_DaTA = "รวมออก่อนส่งระบบเงินเดือน=" & ModulLogFile.TmpEditData(37)
            ModulClass.New_DaTA = "รวมออก่อนส่งระบบเงินเดือน=" & ck_BeforceToPayroll.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 38 is the Checked state of ckbOverBeforce.
        If ModulLogFile.TmpEditData(38) <> ckbOverBeforce.Checked Then
            ModulClass.Old_DaTA = "ออกก่อนเกิน=" & ModulLogFile.TmpEditData(38)
            ModulClass.New_DaTA = "ออกก่อนเกิน=" & ckbOverBeforce.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 39 is the raw text of txtOverBeforceTime, compared without Trim like slots 3 and 7.
        ' A stored 10 against a box holding "10 " is logged as a change.
        If ModulLogFile.TmpEditData(39) <> txtOverBeforceTime.Text Then
            ModulClass.Old_DaTA = "ออกก่อนเกิน(นาที)=" & ModulLogFile.TmpEditData(39)
            ModulClass.New_DaTA = "ออกก่อนเกิน(นาที)=" & txtOverBeforceTime.Text
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 40 tracks ckb_NoCountBeforce as a boolean.
        If ModulLogFile.TmpEditData(40) <> ckb_NoCountBeforce.Checked Then
            ModulClass.Old_DaTA = "ไม่นับครั้งออกก่อน=" & ModulLogFile.TmpEditData(40)
            ModulClass.New_DaTA = "ไม่นับครั้งออกก่อน=" & ckb_NoCountBeforce.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 41 tracks ckb_CK_CUTBeforce as a boolean.
        If ModulLogFile.TmpEditData(41) <> ckb_CK_CUTBeforce.Checked Then
            ModulClass.Old_DaTA = "ตัดเวลาออกก่อนทิ้ง=" & ModulLogFile.TmpEditData(41)
            ModulClass.New_DaTA = "ตัดเวลาออกก่อนทิ้ง=" & ckb_CK_CUTBeforce.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 42 holds rdb_CkBeforce_To_Abs. Like the late-arrival radio buttons, each button is
        ' tracked on its own Checked value.
        If ModulLogFile.TmpEditData(42) <> rdb_CkBeforce_To_Abs.Checked Then
            ModulClass.Old_DaTA = "คิดเป็นขาดงาน=" & ModulLogFile.TmpEditData(42)
            ModulClass.New_DaTA = "คิดเป็นขาดงาน=" & rdb_CkBeforce_To_Abs.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 43 is the untrimmed text of txt_Beforce_AbsHour. It is compared as a string, so 30
        ' and 30.0 count as different values.
        If ModulLogFile.TmpEditData(43) <> txt_Beforce_AbsHour.Text Then
            ModulClass.Old_DaTA = "คิดเป็นขาดงาน(นาที)=" & ModulLogFile.TmpEditData(43)
            ModulClass.New_DaTA = "คิดเป็นขาดงาน(นาที)=" & txt_Beforce_AbsHour.Text
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 44 holds rdb_CkBeforce_To_Abs2. When the selection moves between this button and
        ' slot 42's button in a shared group, both slots change and two entries are written.
        If ModulLogFile.TmpEditData(44) <> rdb_CkBeforce_To_Abs2.Checked Then
            ModulClass.Old_DaTA = "คิดเป็นขาดงานตามนาทีที่ออกก่อน=" & ModulLogFile.TmpEditData(44)
            ModulClass.New_DaTA = "คิดเป็นขาดงานตามนาทีที่ออกก่อน=" & rdb_CkBeforce_To_Abs2.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 45 follows the rounding-mode radio button rdb_ck_CutbeforceD.
        If ModulLogFile.TmpEditData(45) <> rdb_ck_CutbeforceD.Checked Then
            ModulClass.Old_DaTA = "ปัดเฉพาะเศษที่เกิน(ชั่วโมง)=" & ModulLogFile.TmpEditData(45)
            ModulClass.New_DaTA = "ปัดเฉพาะเศษที่เกิน(ชั่วโมง)=" & rdb_ck_CutbeforceD.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 46 follows rdbCk_CutBeforceP, the P-side counterpart of slot 45.
        If ModulLogFile.TmpEditData(46) <> rdbCk_CutBeforceP.Checked Then
            ModulClass.Old_DaTA = "ปัดเฉพาะเศษที่เกิน(ชั่วโมง)งวด=" & ModulLogFile.TmpEditData(46)
            ModulClass.New_DaTA = "ปัดเฉพาะเศษที่เกิน(ชั่วโมง)งวด=" & rdbCk_CutBeforceP.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 47 follows the checkbox ckb_ckCountBeforceP.
        If ModulLogFile.TmpEditData(47) <> ckb_ckCountBeforceP.Checked Then
            ModulClass.Old_DaTA = "ใช้นับครั้งหักออกก่อน=" & ModulLogFile.TmpEditData(47)
            ModulClass.New_DaTA = "ใช้นับครั้งหักออกก่อน=" & ckb_ckCountBeforceP.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 48 stores one radio button's state, rdb_Ckbforce_TimeorMoney. It reuses the label
        ' text written for slot 12, so the two settings are told apart in the log by where they
        ' fall in the write order.
        If ModulLogFile.TmpEditData(48) <> rdb_Ckbforce_TimeorMoney.Checked Then
            ModulClass.Old_DaTA = "คิดเป็นเวลา=" & ModulLogFile.TmpEditData(48)
            ModulClass.New_DaTA = "คิดเป็นเวลา=" & rdb_Ckbforce_TimeorMoney.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 49 to 56 cover the eight txt_Cut_BeforceN_D rows, where N is the slot minus 48.
        ' Each row is rebuilt as three trimmed values joined by commas, and the snapshot slot must
        ' use the same shape, or every save would report a change.
        If ModulLogFile.TmpEditData(49) <> Trim(txt_Cut_Beforce1_D1.Text) & "," & Trim(txt_Cut_Beforce1_D2.Text) & "," & Trim(txt_Cut_Beforce1_D3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน1=" & ModulLogFile.TmpEditData(49)
            ModulClass.New_DaTA = "ออกก่อน1=" & Trim(txt_Cut_Beforce1_D1.Text) & "," & Trim(txt_Cut_Beforce1_D2.Text) & "," & Trim(txt_Cut_Beforce1_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 50, row 2 of the leaving-early D grid.
        If ModulLogFile.TmpEditData(50) <> Trim(txt_Cut_Beforce2_D1.Text) & "," & Trim(txt_Cut_Beforce2_D2.Text) & "," & Trim(txt_Cut_Beforce2_D3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน2=" & ModulLogFile.TmpEditData(50)
            ModulClass.New_DaTA = "ออกก่อน2=" & Trim(txt_Cut_Beforce2_D1.Text) & "," & Trim(txt_Cut_Beforce2_D2.Text) & "," & Trim(txt_Cut_Beforce2_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 51, row 3, from txt_Cut_Beforce3_D1 to D3.
        If ModulLogFile.TmpEditData(51) <> Trim(txt_Cut_Beforce3_D1.Text) & "," & Trim(txt_Cut_Beforce3_D2.Text) & "," & Trim(txt_Cut_Beforce3_D3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน3=" & ModulLogFile.TmpEditData(51)
            ModulClass.New_DaTA = "ออกก่อน3=" & Trim(txt_Cut_Beforce3_D1.Text) & "," & Trim(txt_Cut_Beforce3_D2.Text) & "," & Trim(txt_Cut_Beforce3_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 52, row 4 of the D grid.
        If ModulLogFile.TmpEditData(52) <> Trim(txt_Cut_Beforce4_D1.Text) & "," & Trim(txt_Cut_Beforce4_D2.Text) & "," & Trim(txt_Cut_Beforce4_D3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน4=" & ModulLogFile.TmpEditData(52)
            ModulClass.New_DaTA = "ออกก่อน4=" & Trim(txt_Cut_Beforce4_D1.Text) & "," & Trim(txt_Cut_Beforce4_D2.Text) & "," & Trim(txt_Cut_Beforce4_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 53, row 5, from the txt_Cut_Beforce5_D boxes.
        If ModulLogFile.TmpEditData(53) <> Trim(txt_Cut_Beforce5_D1.Text) & "," & Trim(txt_Cut_Beforce5_D2.Text) & "," & Trim(txt_Cut_Beforce5_D3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน5=" & ModulLogFile.TmpEditData(53)
            ModulClass.New_DaTA = "ออกก่อน5=" & Trim(txt_Cut_Beforce5_D1.Text) & "," & Trim(txt_Cut_Beforce5_D2.Text) & "," & Trim(txt_Cut_Beforce5_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 54, row 6 of the D grid.
        If ModulLogFile.TmpEditData(54) <> Trim(txt_Cut_Beforce6_D1.Text) & "," & Trim(txt_Cut_Beforce6_D2.Text) & "," & Trim(txt_Cut_Beforce6_D3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน6=" & ModulLogFile.TmpEditData(54)
            ModulClass.New_DaTA = "ออกก่อน6=" & Trim(txt_Cut_Beforce6_D1.Text) & "," & Trim(txt_Cut_Beforce6_D2.Text) & "," & Trim(txt_Cut_Beforce6_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 55, row 7, from txt_Cut_Beforce7_D1 to D3.
        If ModulLogFile.TmpEditData(55) <> Trim(txt_Cut_Beforce7_D1.Text) & "," & Trim(txt_Cut_Beforce7_D2.Text) & "," & Trim(txt_Cut_Beforce7_D3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน7=" & ModulLogFile.TmpEditData(55)
            ModulClass.New_DaTA = "ออกก่อน7=" & Trim(txt_Cut_Beforce7_D1.Text) & "," & Trim(txt_Cut_Beforce7_D2.Text) & "," & Trim(txt_Cut_Beforce7_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 56, row 8, closes the leaving-early D grid.
        If ModulLogFile.TmpEditData(56) <> Trim(txt_Cut_Beforce8_D1.Text) & "," & Trim(txt_Cut_Beforce8_D2.Text) & "," & Trim(txt_Cut_Beforce8_D3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน8=" & ModulLogFile.TmpEditData(56)
            ModulClass.New_DaTA = "ออกก่อน8=" & Trim(txt_Cut_Beforce8_D1.Text) & "," & Trim(txt_Cut_Beforce8_D2.Text) & "," & Trim(txt_Cut_Beforce8_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 57 to 64 cover the txt_CutBeforceN_P rows, where N is the slot minus 56. These
        ' control names have no underscore between Cut and Beforce, unlike the D grid, so a search
        ' for one name pattern will not find both grids.
        If ModulLogFile.TmpEditData(57) <> Trim(txt_CutBeforce1_P1.Text) & "," & Trim(txt_CutBeforce1_P2.Text) & "," & Trim(txt_CutBeforce1_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(งวด)1=" & ModulLogFile.TmpEditData(57)
            ModulClass.New_DaTA = "ออกก่อน(งวด)1=" & Trim(txt_CutBeforce1_P1.Text) & "," & Trim(txt_CutBeforce1_P2.Text) & "," & Trim(txt_CutBeforce1_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 58, row 2 of the leaving-early P grid.
        If ModulLogFile.TmpEditData(58) <> Trim(txt_CutBeforce2_P1.Text) & "," & Trim(txt_CutBeforce2_P2.Text) & "," & Trim(txt_CutBeforce2_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(งวด)2=" & ModulLogFile.TmpEditData(58)
            ModulClass.New_DaTA = "ออกก่อน(งวด)2=" & Trim(txt_CutBeforce2_P1.Text) & "," & Trim(txt_CutBeforce2_P2.Text) & "," & Trim(txt_CutBeforce2_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 59, row 3, from txt_CutBeforce3_P1 to P3.
        If ModulLogFile.TmpEditData(59) <> Trim(txt_CutBeforce3_P1.Text) & "," & Trim(txt_CutBeforce3_P2.Text) & "," & Trim(txt_CutBeforce3_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(งวด)3=" & ModulLogFile.TmpEditData(59)
            ModulClass.New_DaTA = "ออกก่อน(งวด)3=" & Trim(txt_CutBeforce3_P1.Text) & "," & Trim(txt_CutBeforce3_P2.Text) & "," & Trim(txt_CutBeforce3_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 60, row 4 of the P grid.
        If ModulLogFile.TmpEditData(60) <> Trim(txt_CutBeforce4_P1.Text) & "," & Trim(txt_CutBeforce4_P2.Text) & "," & Trim(txt_CutBeforce4_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(งวด)4=" & ModulLogFile.TmpEditData(60)
            ModulClass.New_DaTA = "ออกก่อน(งวด)4=" & Trim(txt_CutBeforce4_P1.Text) & "," & Trim(txt_CutBeforce4_P2.Text) & "," & Trim(txt_CutBeforce4_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 61, row 5, from the txt_CutBeforce5_P boxes.
        If ModulLogFile.TmpEditData(61) <> Trim(txt_CutBeforce5_P1.Text) & "," & Trim(txt_CutBeforce5_P2.Text) & "," & Trim(txt_CutBeforce5_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(งวด)5=" & ModulLogFile.TmpEditData(61)
            ModulClass.New_DaTA = "ออกก่อน(งวด)5=" & Trim(txt_CutBeforce5_P1.Text) & "," & Trim(txt_CutBeforce5_P2.Text) & "," & Trim(txt_CutBeforce5_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 62, row 6 of the P grid.
        If ModulLogFile.TmpEditData(62) <> Trim(txt_CutBeforce6_P1.Text) & "," & Trim(txt_CutBeforce6_P2.Text) & "," & Trim(txt_CutBeforce6_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(งวด)6=" & ModulLogFile.TmpEditData(62)
            ModulClass.New_DaTA = "ออกก่อน(งวด)6=" & Trim(txt_CutBeforce6_P1.Text) & "," & Trim(txt_CutBeforce6_P2.Text) & "," & Trim(txt_CutBeforce6_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 63, row 7, from txt_CutBeforce7_P1 to P3.
        If ModulLogFile.TmpEditData(63) <> Trim(txt_CutBeforce7_P1.Text) & "," & Trim(txt_CutBeforce7_P2.Text) & "," & Trim(txt_CutBeforce7_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(งวด)7=" & ModulLogFile.TmpEditData(63)
            ModulClass.New_DaTA = "ออกก่อน(งวด)7=" & Trim(txt_CutBeforce7_P1.Text) & "," & Trim(txt_CutBeforce7_P2.Text) & "," & Trim(txt_CutBeforce7_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 64, row 8, ends the leaving-early P grid.
        If ModulLogFile.TmpEditData(64) <> Trim(txt_CutBeforce8_P1.Text) & "," & Trim(txt_CutBeforce8_P2.Text) & "," & Trim(txt_CutBeforce8_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(งวด)8=" & ModulLogFile.TmpEditData(64)
            ModulClass.New_DaTA = "ออกก่อน(งวด)8=" & Trim(txt_CutBeforce8_P1.Text) & "," & Trim(txt_CutBeforce8_P2.Text) & "," & Trim(txt_CutBeforce8_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 65 to 72 cover the txt_CountbeforceN_P rows, where N is the slot minus 64, written
        ' with their own label. A row changed from 1,2,3 to 1,2,5 produces one entry for this slot
        ' only.
        If ModulLogFile.TmpEditData(65) <> Trim(txt_Countbeforce1_P1.Text) & "," & Trim(txt_Countbeforce1_P2.Text) & "," & Trim(txt_Countbeforce1_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(ครั้ง)1=" & ModulLogFile.TmpEditData(65)
            ModulClass.New_DaTA = "ออกก่อน(ครั้ง)1=" & Trim(txt_Countbeforce1_P1.Text) & "," & Trim(txt_Countbeforce1_P2.Text) & "," & Trim(txt_Countbeforce1_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 66, row 2 of the leaving-early count grid.
        If ModulLogFile.TmpEditData(66) <> Trim(txt_Countbeforce2_P1.Text) & "," & Trim(txt_Countbeforce2_P2.Text) & "," & Trim(txt_Countbeforce2_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(ครั้ง)2=" & ModulLogFile.TmpEditData(66)
            ModulClass.New_DaTA = "ออกก่อน(ครั้ง)2=" & Trim(txt_Countbeforce2_P1.Text) & "," & Trim(txt_Countbeforce2_P2.Text) & "," & Trim(txt_Countbeforce2_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 67, row 3, from txt_Countbeforce3_P1 to P3.
        If ModulLogFile.TmpEditData(67) <> Trim(txt_Countbeforce3_P1.Text) & "," & Trim(txt_Countbeforce3_P2.Text) & "," & Trim(txt_Countbeforce3_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(ครั้ง)3=" & ModulLogFile.TmpEditData(67)
            ModulClass.New_DaTA = "ออกก่อน(ครั้ง)3=" & Trim(txt_Countbeforce3_P1.Text) & "," & Trim(txt_Countbeforce3_P2.Text) & "," & Trim(txt_Countbeforce3_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 68, row 4 of the count grid.
        If ModulLogFile.TmpEditData(68) <> Trim(txt_Countbeforce4_P1.Text) & "," & Trim(txt_Countbeforce4_P2.Text) & "," & Trim(txt_Countbeforce4_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(ครั้ง)4=" & ModulLogFile.TmpEditData(68)
            ModulClass.New_DaTA = "ออกก่อน(ครั้ง)4=" & Trim(txt_Countbeforce4_P1.Text) & "," & Trim(txt_Countbeforce4_P2.Text) & "," & Trim(txt_Countbeforce4_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 69, row 5, from the txt_Countbeforce5_P boxes.
        If ModulLogFile.TmpEditData(69) <> Trim(txt_Countbeforce5_P1.Text) & "," & Trim(txt_Countbeforce5_P2.Text) & "," & Trim(txt_Countbeforce5_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(ครั้ง)5=" & ModulLogFile.TmpEditData(69)
            ModulClass.New_DaTA = "ออกก่อน(ครั้ง)5=" & Trim(txt_Countbeforce5_P1.Text) & "," & Trim(txt_Countbeforce5_P2.Text) & "," & Trim(txt_Countbeforce5_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 70, row 6 of the count grid.
        If ModulLogFile.TmpEditData(70) <> Trim(txt_Countbeforce6_P1.Text) & "," & Trim(txt_Countbeforce6_P2.Text) & "," & Trim(txt_Countbeforce6_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(ครั้ง)6=" & ModulLogFile.TmpEditData(70)
            ModulClass.New_DaTA = "ออกก่อน(ครั้ง)6=" & Trim(txt_Countbeforce6_P1.Text) & "," & Trim(txt_Countbeforce6_P2.Text) & "," & Trim(txt_Countbeforce6_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 71, row 7, from txt_Countbeforce7_P1 to P3.
        If ModulLogFile.TmpEditData(71) <> Trim(txt_Countbeforce7_P1.Text) & "," & Trim(txt_Countbeforce7_P2.Text) & "," & Trim(txt_Countbeforce7_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(ครั้ง)7=" & ModulLogFile.TmpEditData(71)
            ModulClass.New_DaTA = "ออกก่อน(ครั้ง)7=" & Trim(txt_Countbeforce7_P1.Text) & "," & Trim(txt_Countbeforce7_P2.Text) & "," & Trim(txt_Countbeforce7_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 72, row 8, ends the leaving-early section. The overtime settings start at the next
        ' slot.
        If ModulLogFile.TmpEditData(72) <> Trim(txt_Countbeforce8_P1.Text) & "," & Trim(txt_Countbeforce8_P2.Text) & "," & Trim(txt_Countbeforce8_P3.Text) Then
            ModulClass.Old_DaTA = "ออกก่อน(ครั้ง)8=" & ModulLogFile.TmpEditData(72)
            ModulClass.New_DaTA = "ออกก่อน(ครั้ง)8=" & Trim(txt_Countbeforce8_P1.Text) & "," & Trim(txt_Countbeforce8_P2.Text) & "," & Trim(txt_Countbeforce8_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 73 to 75 are the single-control overtime settings, all compared as booleans. Slot
        ' 73 follows ck_ProcessOTAll, and its log label is the longest in the method.
        If ModulLogFile.TmpEditData(73) <> ck_ProcessOTAll.Checked Then
            ModulClass.Old_DaTA = "การประมวลผลส่งระบบเงินเดือนไม่ต้องการแยกโอที(วันหยุดออกจากวันปกติ)=" & ModulLogFile.TmpEditData(73)
            ModulClass.New_DaTA = "การประมวลผลส่งระบบเงินเดือนไม่ต้องการแยกโอที(วันหยุดออกจากวันปกติ)=" & ck_ProcessOTAll.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 74 follows the checkbox ckb_ck_CutOT.
        If ModulLogFile.TmpEditData(74) <> ckb_ck_CutOT.Checked Then
            ModulClass.Old_DaTA = "ปัดเศษโอที=" & ModulLogFile.TmpEditData(74)
            ModulClass.New_DaTA = "ปัดเศษโอที=" & ckb_ck_CutOT.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 75 follows the radio button rdb_Ck_CutAllTimeOTP. Its label text matches the one
        ' used for slot 45, so the two are told apart by their position in the write order.
        If ModulLogFile.TmpEditData(75) <> rdb_Ck_CutAllTimeOTP.Checked Then
            ModulClass.Old_DaTA = "ปัดเฉพาะเศษที่เกิน(ชั่วโมง)=" & ModulLogFile.TmpEditData(75)
            ModulClass.New_DaTA = "ปัดเฉพาะเศษที่เกิน(ชั่วโมง)=" & rdb_Ck_CutAllTimeOTP.Checked
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 76 to 87 cover twelve overtime rows, txt_CutOTN_D, where N is the slot minus 75.
        ' There are four more rows than in the late and leaving-early grids. Each row uses the
        ' same trimmed, comma-joined form, so a snapshot of 0,30,60 against boxes 0, 30 and 60
        ' logs nothing.
        If ModulLogFile.TmpEditData(76) <> Trim(txt_CutOT1_D1.Text) & "," & Trim(txt_CutOT1_D2.Text) & "," & Trim(txt_CutOT1_D3.Text) Then
            ModulClass.Old_DaTA = "โอที1=" & ModulLogFile.TmpEditData(76)
            ModulClass.New_DaTA = "โอที1=" & Trim(txt_CutOT1_D1.Text) & "," & Trim(txt_CutOT1_D2.Text) & "," & Trim(txt_CutOT1_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 77, row 2 of the overtime D grid.
        If ModulLogFile.TmpEditData(77) <> Trim(txt_CutOT2_D1.Text) & "," & Trim(txt_CutOT2_D2.Text) & "," & Trim(txt_CutOT2_D3.Text) Then
            ModulClass.Old_DaTA = "โอที2=" & ModulLogFile.TmpEditData(77)
            ModulClass.New_DaTA = "โอที2=" & Trim(txt_CutOT2_D1.Text) & "," & Trim(txt_CutOT2_D2.Text) & "," & Trim(txt_CutOT2_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 78, row 3, from txt_CutOT3_D1 to D3.
        If ModulLogFile.TmpEditData(78) <> Trim(txt_CutOT3_D1.Text) & "," & Trim(txt_CutOT3_D2.Text) & "," & Trim(txt_CutOT3_D3.Text) Then
            ModulClass.Old_DaTA = "โอที3=" & ModulLogFile.TmpEditData(78)
            ModulClass.New_DaTA = "โอที3=" & Trim(txt_CutOT3_D1.Text) & "," & Trim(txt_CutOT3_D2.Text) & "," & Trim(txt_CutOT3_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 79, row 4 of the overtime D grid.
        If ModulLogFile.TmpEditData(79) <> Trim(txt_CutOT4_D1.Text) & "," & Trim(txt_CutOT4_D2.Text) & "," & Trim(txt_CutOT4_D3.Text) Then
            ModulClass.Old_DaTA = "โอที4=" & ModulLogFile.TmpEditData(79)
            ModulClass.New_DaTA = "โอที4=" & Trim(txt_CutOT4_D1.Text) & "," & Trim(txt_CutOT4_D2.Text) & "," & Trim(txt_CutOT4_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 80, row 5, from the txt_CutOT5_D boxes.
        If ModulLogFile.TmpEditData(80) <> Trim(txt_CutOT5_D1.Text) & "," & Trim(txt_CutOT5_D2.Text) & "," & Trim(txt_CutOT5_D3.Text) Then
            ModulClass.Old_DaTA = "โอที5=" & ModulLogFile.TmpEditData(80)
            ModulClass.New_DaTA = "โอที5=" & Trim(txt_CutOT5_D1.Text) & "," & Trim(txt_CutOT5_D2.Text) & "," & Trim(txt_CutOT5_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 81, row 6 of the overtime D grid.
        If ModulLogFile.TmpEditData(81) <> Trim(txt_CutOT6_D1.Text) & "," & Trim(txt_CutOT6_D2.Text) & "," & Trim(txt_CutOT6_D3.Text) Then
            ModulClass.Old_DaTA = "โอที6=" & ModulLogFile.TmpEditData(81)
            ModulClass.New_DaTA = "โอที6=" & Trim(txt_CutOT6_D1.Text) & "," & Trim(txt_CutOT6_D2.Text) & "," & Trim(txt_CutOT6_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 82, row 7, from txt_CutOT7_D1 to D3.
        If ModulLogFile.TmpEditData(82) <> Trim(txt_CutOT7_D1.Text) & "," & Trim(txt_CutOT7_D2.Text) & "," & Trim(txt_CutOT7_D3.Text) Then
            ModulClass.Old_DaTA = "โอที7=" & ModulLogFile.TmpEditData(82)
            ModulClass.New_DaTA = "โอที7=" & Trim(txt_CutOT7_D1.Text) & "," & Trim(txt_CutOT7_D2.Text) & "," & Trim(txt_CutOT7_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 83, row 8. The overtime grid continues past the eight rows used by the other grids.
        If ModulLogFile.TmpEditData(83) <> Trim(txt_CutOT8_D1.Text) & "," & Trim(txt_CutOT8_D2.Text) & "," & Trim(txt_CutOT8_D3.Text) Then
            ModulClass.Old_DaTA = "โอที8=" & ModulLogFile.TmpEditData(83)
            ModulClass.New_DaTA = "โอที8=" & Trim(txt_CutOT8_D1.Text) & "," & Trim(txt_CutOT8_D2.Text) & "," & Trim(txt_CutOT8_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 84, row 9 of the overtime D grid, from the txt_CutOT9_D boxes.
        If ModulLogFile.TmpEditData(84) <> Trim(txt_CutOT9_D1.Text) & "," & Trim(txt_CutOT9_D2.Text) & "," & Trim(txt_CutOT9_D3.Text) Then
            ModulClass.Old_DaTA = "โอที9=" & ModulLogFile.TmpEditData(84)
            ModulClass.New_DaTA = "โอที9=" & Trim(txt_CutOT9_D1.Text) & "," & Trim(txt_CutOT9_D2.Text) & "," & Trim(txt_CutOT9_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 85, row 10. From here the label carries a two-digit row number, such as โอที10.
        If ModulLogFile.TmpEditData(85) <> Trim(txt_CutOT10_D1.Text) & "," & Trim(txt_CutOT10_D2.Text) & "," & Trim(txt_CutOT10_D3.Text) Then
            ModulClass.Old_DaTA = "โอที10=" & ModulLogFile.TmpEditData(85)
            ModulClass.New_DaTA = "โอที10=" & Trim(txt_CutOT10_D1.Text) & "," & Trim(txt_CutOT10_D2.Text) & "," & Trim(txt_CutOT10_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 86, row 11, from txt_CutOT11_D1 to D3.
        If ModulLogFile.TmpEditData(86) <> Trim(txt_CutOT11_D1.Text) & "," & Trim(txt_CutOT11_D2.Text) & "," & Trim(txt_CutOT11_D3.Text) Then
            ModulClass.Old_DaTA = "โอที11=" & ModulLogFile.TmpEditData(86)
            ModulClass.New_DaTA = "โอที11=" & Trim(txt_CutOT11_D1.Text) & "," & Trim(txt_CutOT11_D2.Text) & "," & Trim(txt_CutOT11_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 87, row 12, the last row of the overtime D grid.
        If ModulLogFile.TmpEditData(87) <> Trim(txt_CutOT12_D1.Text) & "," & Trim(txt_CutOT12_D2.Text) & "," & Trim(txt_CutOT12_D3.Text) Then
            ModulClass.Old_DaTA = "โอที12=" & ModulLogFile.TmpEditData(87)
            ModulClass.New_DaTA = "โอที12=" & Trim(txt_CutOT12_D1.Text) & "," & Trim(txt_CutOT12_D2.Text) & "," & Trim(txt_CutOT12_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 88 to 99 cover the twelve txt_CutOTN_P rows, where N is the slot minus 87. They
        ' are logged under a label without an equals-sign separator before the row number, for
        ' example โอทีงวด1=.
        If ModulLogFile.TmpEditData(88) <> Trim(txt_CutOT1_P1.Text) & "," & Trim(txt_CutOT1_P2.Text) & "," & Trim(txt_CutOT1_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด1=" & ModulLogFile.TmpEditData(88)
            ModulClass.New_DaTA = "โอทีงวด1=" & Trim(txt_CutOT1_P1.Text) & "," & Trim(txt_CutOT1_P2.Text) & "," & Trim(txt_CutOT1_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 89, row 2 of the overtime P grid.
        If ModulLogFile.TmpEditData(89) <> Trim(txt_CutOT2_P1.Text) & "," & Trim(txt_CutOT2_P2.Text) & "," & Trim(txt_CutOT2_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด2=" & ModulLogFile.TmpEditData(89)
            ModulClass.New_DaTA = "โอทีงวด2=" & Trim(txt_CutOT2_P1.Text) & "," & Trim(txt_CutOT2_P2.Text) & "," & Trim(txt_CutOT2_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 90, row 3, from txt_CutOT3_P1 to P3.
        If ModulLogFile.TmpEditData(90) <> Trim(txt_CutOT3_P1.Text) & "," & Trim(txt_CutOT3_P2.Text) & "," & Trim(txt_CutOT3_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด3=" & ModulLogFile.TmpEditData(90)
            ModulClass.New_DaTA = "โอทีงวด3=" & Trim(txt_CutOT3_P1.Text) & "," & Trim(txt_CutOT3_P2.Text) & "," & Trim(txt_CutOT3_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 91, row 4 of the overtime P grid.
        If ModulLogFile.TmpEditData(91) <> Trim(txt_CutOT4_P1.Text) & "," & Trim(txt_CutOT4_P2.Text) & "," & Trim(txt_CutOT4_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด4=" & ModulLogFile.TmpEditData(91)
            ModulClass.New_DaTA = "โอทีงวด4=" & Trim(txt_CutOT4_P1.Text) & "," & Trim(txt_CutOT4_P2.Text) & "," & Trim(txt_CutOT4_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 92, row 5, from the txt_CutOT5_P boxes.
        If ModulLogFile.TmpEditData(92) <> Trim(txt_CutOT5_P1.Text) & "," & Trim(txt_CutOT5_P2.Text) & "," & Trim(txt_CutOT5_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด5=" & ModulLogFile.TmpEditData(92)
            ModulClass.New_DaTA = "โอทีงวด5=" & Trim(txt_CutOT5_P1.Text) & "," & Trim(txt_CutOT5_P2.Text) & "," & Trim(txt_CutOT5_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 93, row 6 of the overtime P grid.
        If ModulLogFile.TmpEditData(93) <> Trim(txt_CutOT6_P1.Text) & "," & Trim(txt_CutOT6_P2.Text) & "," & Trim(txt_CutOT6_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด6=" & ModulLogFile.TmpEditData(93)
            ModulClass.New_DaTA = "โอทีงวด6=" & Trim(txt_CutOT6_P1.Text) & "," & Trim(txt_CutOT6_P2.Text) & "," & Trim(txt_CutOT6_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 94, row 7, from txt_CutOT7_P1 to P3.
        If ModulLogFile.TmpEditData(94) <> Trim(txt_CutOT7_P1.Text) & "," & Trim(txt_CutOT7_P2.Text) & "," & Trim(txt_CutOT7_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด7=" & ModulLogFile.TmpEditData(94)
            ModulClass.New_DaTA = "โอทีงวด7=" & Trim(txt_CutOT7_P1.Text) & "," & Trim(txt_CutOT7_P2.Text) & "," & Trim(txt_CutOT7_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 95, row 8 of the overtime P grid.
        If ModulLogFile.TmpEditData(95) <> Trim(txt_CutOT8_P1.Text) & "," & Trim(txt_CutOT8_P2.Text) & "," & Trim(txt_CutOT8_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด8=" & ModulLogFile.TmpEditData(95)
            ModulClass.New_DaTA = "โอทีงวด8=" & Trim(txt_CutOT8_P1.Text) & "," & Trim(txt_CutOT8_P2.Text) & "," & Trim(txt_CutOT8_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 96, row 9, from the txt_CutOT9_P boxes.
        If ModulLogFile.TmpEditData(96) <> Trim(txt_CutOT9_P1.Text) & "," & Trim(txt_CutOT9_P2.Text) & "," & Trim(txt_CutOT9_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด9=" & ModulLogFile.TmpEditData(96)
            ModulClass.New_DaTA = "โอทีงวด9=" & Trim(txt_CutOT9_P1.Text) & "," & Trim(txt_CutOT9_P2.Text) & "," & Trim(txt_CutOT9_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 97, row 10 of the overtime P grid.
        If ModulLogFile.TmpEditData(97) <> Trim(txt_CutOT10_P1.Text) & "," & Trim(txt_CutOT10_P2.Text) & "," & Trim(txt_CutOT10_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด10=" & ModulLogFile.TmpEditData(97)
            ModulClass.New_DaTA = "โอทีงวด10=" & Trim(txt_CutOT10_P1.Text) & "," & Trim(txt_CutOT10_P2.Text) & "," & Trim(txt_CutOT10_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 98, row 11, from txt_CutOT11_P1 to P3.
        If ModulLogFile.TmpEditData(98) <> Trim(txt_CutOT11_P1.Text) & "," & Trim(txt_CutOT11_P2.Text) & "," & Trim(txt_CutOT11_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด11=" & ModulLogFile.TmpEditData(98)
            ModulClass.New_DaTA = "โอทีงวด11=" & Trim(txt_CutOT11_P1.Text) & "," & Trim(txt_CutOT11_P2.Text) & "," & Trim(txt_CutOT11_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 99, row 12, ends the overtime P grid.
        If ModulLogFile.TmpEditData(99) <> Trim(txt_CutOT12_P1.Text) & "," & Trim(txt_CutOT12_P2.Text) & "," & Trim(txt_CutOT12_P3.Text) Then
            ModulClass.Old_DaTA = "โอทีงวด12=" & ModulLogFile.TmpEditData(99)
            ModulClass.New_DaTA = "โอทีงวด12=" & Trim(txt_CutOT12_P1.Text) & "," & Trim(txt_CutOT12_P2.Text) & "," & Trim(txt_CutOT12_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 100 to 107 cover a second late-arrival table, txtCut2LateN_P, where N is the slot
        ' minus 99. Its own label keeps these entries apart from the rows in slots 21 to 28, even
        ' when both tables hold the same numbers.
        If ModulLogFile.TmpEditData(100) <> Trim(txtCut2Late1_P1.Text) & "," & Trim(txtCut2Late1_P2.Text) & "," & Trim(txtCut2Late1_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(แบบ2)1=" & ModulLogFile.TmpEditData(100)
            ModulClass.New_DaTA = "สาย(แบบ2)1=" & Trim(txtCut2Late1_P1.Text) & "," & Trim(txtCut2Late1_P2.Text) & "," & Trim(txtCut2Late1_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 101, row 2 of the second late table.
        If ModulLogFile.TmpEditData(101) <> Trim(txtCut2Late2_P1.Text) & "," & Trim(txtCut2Late2_P2.Text) & "," & Trim(txtCut2Late2_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(แบบ2)2=" & ModulLogFile.TmpEditData(101)
            ModulClass.New_DaTA = "สาย(แบบ2)2=" & Trim(txtCut2Late2_P1.Text) & "," & Trim(txtCut2Late2_P2.Text) & "," & Trim(txtCut2Late2_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 102, row 3, from txtCut2Late3_P1 to P3.
        If ModulLogFile.TmpEditData(102) <> Trim(txtCut2Late3_P1.Text) & "," & Trim(txtCut2Late3_P2.Text) & "," & Trim(txtCut2Late3_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(แบบ2)3=" & ModulLogFile.TmpEditData(102)
            ModulClass.New_DaTA = "สาย(แบบ2)3=" & Trim(txtCut2Late3_P1.Text) & "," & Trim(txtCut2Late3_P2.Text) & "," & Trim(txtCut2Late3_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 103, row 4 of the second late table.
        If ModulLogFile.TmpEditData(103) <> Trim(txtCut2Late4_P1.Text) & "," & Trim(txtCut2Late4_P2.Text) & "," & Trim(txtCut2Late4_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(แบบ2)4=" & ModulLogFile.TmpEditData(103)
            ModulClass.New_DaTA = "สาย(แบบ2)4=" & Trim(txtCut2Late4_P1.Text) & "," & Trim(txtCut2Late4_P2.Text) & "," & Trim(txtCut2Late4_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 104, row 5, from the txtCut2Late5_P boxes.
        If ModulLogFile.TmpEditData(104) <> Trim(txtCut2Late5_P1.Text) & "," & Trim(txtCut2Late5_P2.Text) & "," & Trim(txtCut2Late5_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(แบบ2)5=" & ModulLogFile.TmpEditData(104)
            ModulClass.New_DaTA = "สาย(แบบ2)5=" & Trim(txtCut2Late5_P1.Text) & "," & Trim(txtCut2Late5_P2.Text) & "," & Trim(txtCut2Late5_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 105, row 6 of the second late table.
        If ModulLogFile.TmpEditData(105) <> Trim(txtCut2Late6_P1.Text) & "," & Trim(txtCut2Late6_P2.Text) & "," & Trim(txtCut2Late6_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(แบบ2)6=" & ModulLogFile.TmpEditData(105)
            ModulClass.New_DaTA = "สาย(แบบ2)6=" & Trim(txtCut2Late6_P1.Text) & "," & Trim(txtCut2Late6_P2.Text) & "," & Trim(txtCut2Late6_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 106, row 7, from txtCut2Late7_P1 to P3.
        If ModulLogFile.TmpEditData(106) <> Trim(txtCut2Late7_P1.Text) & "," & Trim(txtCut2Late7_P2.Text) & "," & Trim(txtCut2Late7_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(แบบ2)7=" & ModulLogFile.TmpEditData(106)
            ModulClass.New_DaTA = "สาย(แบบ2)7=" & Trim(txtCut2Late7_P1.Text) & "," & Trim(txtCut2Late7_P2.Text) & "," & Trim(txtCut2Late7_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 107, row 8, ends the second late table.
        If ModulLogFile.TmpEditData(107) <> Trim(txtCut2Late8_P1.Text) & "," & Trim(txtCut2Late8_P2.Text) & "," & Trim(txtCut2Late8_P3.Text) Then
            ModulClass.Old_DaTA = "สาย(แบบ2)8=" & ModulLogFile.TmpEditData(107)
            ModulClass.New_DaTA = "สาย(แบบ2)8=" & Trim(txtCut2Late8_P1.Text) & "," & Trim(txtCut2Late8_P2.Text) & "," & Trim(txtCut2Late8_P3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If

        ' Slots 108 to 119 cover a second overtime table, txt_2CutOTN_D, where N is the slot minus
        ' 107. Slot 119 is the highest index read, so the snapshot must have at least 120 entries
        ' for this method to reach its end.
        If ModulLogFile.TmpEditData(108) <> Trim(txt_2CutOT1_D1.Text) & "," & Trim(txt_2CutOT1_D2.Text) & "," & Trim(txt_2CutOT1_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)1=" & ModulLogFile.TmpEditData(108)
            ModulClass.New_DaTA = "โอที(แบบ2)1=" & Trim(txt_2CutOT1_D1.Text) & "," & Trim(txt_2CutOT1_D2.Text) & "," & Trim(txt_2CutOT1_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 109, row 2 of the second overtime table.
        If ModulLogFile.TmpEditData(109) <> Trim(txt_2CutOT2_D1.Text) & "," & Trim(txt_2CutOT2_D2.Text) & "," & Trim(txt_2CutOT2_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)2=" & ModulLogFile.TmpEditData(109)
            ModulClass.New_DaTA = "โอที(แบบ2)2=" & Trim(txt_2CutOT2_D1.Text) & "," & Trim(txt_2CutOT2_D2.Text) & "," & Trim(txt_2CutOT2_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 110, row 3, from txt_2CutOT3_D1 to D3.
        If ModulLogFile.TmpEditData(110) <> Trim(txt_2CutOT3_D1.Text) & "," & Trim(txt_2CutOT3_D2.Text) & "," & Trim(txt_2CutOT3_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)3=" & ModulLogFile.TmpEditData(110)
            ModulClass.New_DaTA = "โอที(แบบ2)3=" & Trim(txt_2CutOT3_D1.Text) & "," & Trim(txt_2CutOT3_D2.Text) & "," & Trim(txt_2CutOT3_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 111, row 4 of the second overtime table.
        If ModulLogFile.TmpEditData(111) <> Trim(txt_2CutOT4_D1.Text) & "," & Trim(txt_2CutOT4_D2.Text) & "," & Trim(txt_2CutOT4_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)4=" & ModulLogFile.TmpEditData(111)
            ModulClass.New_DaTA = "โอที(แบบ2)4=" & Trim(txt_2CutOT4_D1.Text) & "," & Trim(txt_2CutOT4_D2.Text) & "," & Trim(txt_2CutOT4_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 112, row 5, from the txt_2CutOT5_D boxes.
        If ModulLogFile.TmpEditData(112) <> Trim(txt_2CutOT5_D1.Text) & "," & Trim(txt_2CutOT5_D2.Text) & "," & Trim(txt_2CutOT5_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)5=" & ModulLogFile.TmpEditData(112)
            ModulClass.New_DaTA = "โอที(แบบ2)5=" & Trim(txt_2CutOT5_D1.Text) & "," & Trim(txt_2CutOT5_D2.Text) & "," & Trim(txt_2CutOT5_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 113, row 6 of the second overtime table.
        If ModulLogFile.TmpEditData(113) <> Trim(txt_2CutOT6_D1.Text) & "," & Trim(txt_2CutOT6_D2.Text) & "," & Trim(txt_2CutOT6_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)6=" & ModulLogFile.TmpEditData(113)
            ModulClass.New_DaTA = "โอที(แบบ2)6=" & Trim(txt_2CutOT6_D1.Text) & "," & Trim(txt_2CutOT6_D2.Text) & "," & Trim(txt_2CutOT6_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 114, row 7, from txt_2CutOT7_D1 to D3.
        If ModulLogFile.TmpEditData(114) <> Trim(txt_2CutOT7_D1.Text) & "," & Trim(txt_2CutOT7_D2.Text) & "," & Trim(txt_2CutOT7_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)7=" & ModulLogFile.TmpEditData(114)
            ModulClass.New_DaTA = "โอที(แบบ2)7=" & Trim(txt_2CutOT7_D1.Text) & "," & Trim(txt_2CutOT7_D2.Text) & "," & Trim(txt_2CutOT7_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 115, row 8 of the second overtime table.
        If ModulLogFile.TmpEditData(115) <> Trim(txt_2CutOT8_D1.Text) & "," & Trim(txt_2CutOT8_D2.Text) & "," & Trim(txt_2CutOT8_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)8=" & ModulLogFile.TmpEditData(115)
            ModulClass.New_DaTA = "โอที(แบบ2)8=" & Trim(txt_2CutOT8_D1.Text) & "," & Trim(txt_2CutOT8_D2.Text) & "," & Trim(txt_2CutOT8_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 116, row 9, from the txt_2CutOT9_D boxes.
        If ModulLogFile.TmpEditData(116) <> Trim(txt_2CutOT9_D1.Text) & "," & Trim(txt_2CutOT9_D2.Text) & "," & Trim(txt_2CutOT9_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)9=" & ModulLogFile.TmpEditData(116)
            ModulClass.New_DaTA = "โอที(แบบ2)9=" & Trim(txt_2CutOT9_D1.Text) & "," & Trim(txt_2CutOT9_D2.Text) & "," & Trim(txt_2CutOT9_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 117, row 10 of the second overtime table.
        If ModulLogFile.TmpEditData(117) <> Trim(txt_2CutOT10_D1.Text) & "," & Trim(txt_2CutOT10_D2.Text) & "," & Trim(txt_2CutOT10_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)10=" & ModulLogFile.TmpEditData(117)
            ModulClass.New_DaTA = "โอที(แบบ2)10=" & Trim(txt_2CutOT10_D1.Text) & "," & Trim(txt_2CutOT10_D2.Text) & "," & Trim(txt_2CutOT10_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 118, row 11, from txt_2CutOT11_D1 to D3.
        If ModulLogFile.TmpEditData(118) <> Trim(txt_2CutOT11_D1.Text) & "," & Trim(txt_2CutOT11_D2.Text) & "," & Trim(txt_2CutOT11_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)11=" & ModulLogFile.TmpEditData(118)
            ModulClass.New_DaTA = "โอที(แบบ2)11=" & Trim(txt_2CutOT11_D1.Text) & "," & Trim(txt_2CutOT11_D2.Text) & "," & Trim(txt_2CutOT11_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Slot 119, row 12, the final comparison. After it, every log entry for this call has been
        ' written.
        If ModulLogFile.TmpEditData(119) <> Trim(txt_2CutOT12_D1.Text) & "," & Trim(txt_2CutOT12_D2.Text) & "," & Trim(txt_2CutOT12_D3.Text) Then
            ModulClass.Old_DaTA = "โอที(แบบ2)12=" & ModulLogFile.TmpEditData(119)
            ModulClass.New_DaTA = "โอที(แบบ2)12=" & Trim(txt_2CutOT12_D1.Text) & "," & Trim(txt_2CutOT12_D2.Text) & "," & Trim(txt_2CutOT12_D3.Text)
            ModulLogFile.UpdateLogfile("Save Cut Time setup", ModulClass.Old_DaTA, ModulClass.New_DaTA, "")
        End If
        ' Runs only after all 120 comparisons have read TmpEditData. Anything it changes in shared
        ' state therefore cannot affect which entries this call wrote. Moving it above the checks
        ' would change the values they compare against.
        tmpData()

    End Sub


End Class
