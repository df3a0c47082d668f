Partial Public Class frmConfigCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the current settings into TmpEditData slots 1 to 44 so later changes can be compared
    ''' against them. The index is the only link between a slot and its control, so adding a setting
    ''' means taking a new slot after 44, not inserting one and shifting the rest. Slot 0 and any
    ''' slot past 44 are not written here and keep whatever they held before.
    ''' </summary>
    Public Sub SaveLog()
        ' Text values are stored raw, without parsing or validation, so an empty box records an
        ' empty string.
        TmpEditData(1) = mskHPD.Text
        TmpEditData(2) = mskHPM.Text
        TmpEditData(3) = TxtDperMonth.Text

        TmpEditData(4) = txtOT1.Text
        TmpEditData(5) = txtOT2.Text
        TmpEditData(6) = txtOT3.Text
        TmpEditData(7) = txtOT4.Text
        TmpEditData(8) = txtOT5.Text
        ' Each special day takes eight slots in the same order: name, the three Ck checkboxes, a
        ' late no-pay flag, then its three radio buttons. Day 1 uses 9 to 16, day 2 uses 17 to 24,
        ' day 3 uses 25 to 32.
        TmpEditData(9) = txt_Name_Special1.Text
        TmpEditData(10) = CkH_Special1.Checked
        TmpEditData(11) = CkHD_Special1.Checked
        TmpEditData(12) = CkHDOT_Special1.Checked
        ' The late no-pay checkbox numbers run one ahead of the special day numbers: Sp2 goes with
        ' day 1, Sp3 with day 2, Sp4 with day 3.
        TmpEditData(13) = ckLateNopaySp2.Checked
        TmpEditData(14) = rdb_Special11.Checked
        TmpEditData(15) = rdb_Special12.Checked
        TmpEditData(16) = rdb_Special13.Checked
        TmpEditData(17) = txt_Name_Special2.Text
        TmpEditData(18) = CkH_Special2.Checked
        TmpEditData(19) = CkHD_Special2.Checked
        TmpEditData(20) = CkHDOT_Special2.Checked
        TmpEditData(21) = ckLateNopaySp3.Checked
        TmpEditData(22) = rdb_Special21.Checked
        TmpEditData(23) = rdb_Special22.Checked
        TmpEditData(24) = rdb_Special23.Checked
        TmpEditData(25) = txt_Name_Special3.Text
        TmpEditData(26) = CkH_Special3.Checked
        TmpEditData(27) = CkHD_Special3.Checked
        TmpEditData(28) = CkHDOT_Special3.Checked
        TmpEditData(29) = ckLateNopaySp4.Checked
        TmpEditData(30) = rdb_Special31.Checked
        TmpEditData(31) = rdb_Special32.Checked
        TmpEditData(32) = rdb_Special33.Checked
        ' All three radio states are stored, not just the selected option.
        TmpEditData(33) = rdo_CkTimeNoinout1.Checked
        TmpEditData(34) = rdo_CkTimeNoinout2.Checked
        TmpEditData(35) = rdo_CkTimeNoinout3.Checked
        TmpEditData(36) = TXT_Ck_IN_Manchine.Text
        TmpEditData(37) = TxtNumberMachine.Text
        TmpEditData(38) = ckb_CK_NoteLeave.Checked
        TmpEditData(39) = ckb_Ck_ShowTypeLeave.Checked
        TmpEditData(40) = CkTimeLeave.Checked
        TmpEditData(41) = CK_Late_Leave.Checked
        TmpEditData(42) = ck_processLeavSave.Checked
        TmpEditData(43) = rdoCKCKSumLateBeforcePeriod1.Checked
        TmpEditData(44) = ckLeaveDIV2.Checked

    End Sub

End Class
