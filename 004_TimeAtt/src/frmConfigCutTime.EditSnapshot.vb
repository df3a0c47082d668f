' Captures the current settings on the cut-time configuration form as a flat array of strings in
' TmpEditData, one fixed position per control or per row of text boxes. Check boxes and radio
' buttons are stored through CStr as "True" or "False". Each row of three text boxes is trimmed
' and joined with commas into one string. The late, early-leave ("Beforce") and overtime sections
' each fill their own contiguous block of indices, so the position of an entry is what identifies
' it and the order of assignments must be kept stable.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office
Imports System.IO.Ports
Imports System.Management

Partial Public Class frmConfigCutTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills TmpEditData positions 0 through 119 from the form's controls and nothing else; it
    ''' reads no database and changes no control, so calling it twice without edits in between gives
    ''' identical strings. Position 0 starts the late block, 37 the early-leave block, 73 the
    ''' overtime block, and 100 to 119 hold a second late table and a second overtime table.
    ''' Inserting or removing an assignment shifts every later index.
    ''' </summary>
    Public Sub tmpData()
        ' CStr on a Boolean gives "True" or "False", so a checked box is stored as "True", never
        ' as "1" or -1.
        TmpEditData(0) = CStr(ck_LateToPayroll.Checked)

        ' Positions 1 to 12 hold the late-arrival switches; a value typed next to a switch sits
        ' right after it, as at 3 and 7.
        TmpEditData(1) = CStr(ckb_ckFirstLate.Checked)
        TmpEditData(2) = CStr(ckb_ckOverLateTime.Checked)
        ' The text is stored as typed, without Trim, so " 15" and "15" give different strings
        ' here. The comma-joined rows below are trimmed.
        TmpEditData(3) = (txt_OverLateTime.Text)

        TmpEditData(4) = CStr(ckb_ck_NoCountLate.Checked)
        TmpEditData(5) = CStr(ckb_ck_CUTLate.Checked)

        ' Each radio button of a group gets its own slot (6 and 8 here, 9 and 10 below), so the
        ' group's choice is kept as whichever slot is "True".
        TmpEditData(6) = CStr(rdb_ckLate_To_Abs.Checked)
        TmpEditData(7) = (txt_Late_absHour.Text)

        TmpEditData(8) = CStr(rdb_ckLate_To_Abs2.Checked)

        TmpEditData(9) = CStr(rdb_ck_CutLateD.Checked)
        TmpEditData(10) = CStr(rdb_ck_CutLateP.Checked)
        TmpEditData(11) = CStr(ckbCountLateP.Checked)
        TmpEditData(12) = CStr(rdbLate_TimeorMoney.Checked)

        ' Positions 13 to 20 are the eight "D" rows of the late table, one row per index. Each box
        ' is trimmed before joining, so " 5", "10 " and an empty box give "5,10,". An empty box
        ' still leaves its comma, so a row always has at least two commas. A comma typed inside a
        ' box adds one more.
        TmpEditData(13) = Trim(txtCutLate1_D1.Text) & "," & Trim(txtCutLate1_D2.Text) & "," & Trim(txtCutLate1_D3.Text)
        TmpEditData(14) = Trim(txtCutLate2_D1.Text) & "," & Trim(txtCutLate2_D2.Text) & "," & Trim(txtCutLate2_D3.Text)
        TmpEditData(15) = Trim(txtCutLate3_D1.Text) & "," & Trim(txtCutLate3_D2.Text) & "," & Trim(txtCutLate3_D3.Text)
        TmpEditData(16) = Trim(txtCutLate4_D1.Text) & "," & Trim(txtCutLate4_D2.Text) & "," & Trim(txtCutLate4_D3.Text)
        TmpEditData(17) = Trim(txtCutLate5_D1.Text) & "," & Trim(txtCutLate5_D2.Text) & "," & Trim(txtCutLate5_D3.Text)
        TmpEditData(18) = Trim(txtCutLate6_D1.Text) & "," & Trim(txtCutLate6_D2.Text) & "," & Trim(txtCutLate6_D3.Text)
        TmpEditData(19) = Trim(txtCutLate7_D1.Text) & "," & Trim(txtCutLate7_D2.Text) & "," & Trim(txtCutLate7_D3.Text)
        TmpEditData(20) = Trim(txtCutLate8_D1.Text) & "," & Trim(txtCutLate8_D2.Text) & "," & Trim(txtCutLate8_D3.Text)

        ' Positions 21 to 28 are the eight "P" rows of the same late table, joined the same way as
        ' the D rows.
        TmpEditData(21) = Trim(txtCutLate1_P1.Text) & "," & Trim(txtCutLate1_P2.Text) & "," & Trim(txtCutLate1_P3.Text)
        TmpEditData(22) = Trim(txtCutLate2_P1.Text) & "," & Trim(txtCutLate2_P2.Text) & "," & Trim(txtCutLate2_P3.Text)
        TmpEditData(23) = Trim(txtCutLate3_P1.Text) & "," & Trim(txtCutLate3_P2.Text) & "," & Trim(txtCutLate3_P3.Text)
        TmpEditData(24) = Trim(txtCutLate4_P1.Text) & "," & Trim(txtCutLate4_P2.Text) & "," & Trim(txtCutLate4_P3.Text)
        TmpEditData(25) = Trim(txtCutLate5_P1.Text) & "," & Trim(txtCutLate5_P2.Text) & "," & Trim(txtCutLate5_P3.Text)
        TmpEditData(26) = Trim(txtCutLate6_P1.Text) & "," & Trim(txtCutLate6_P2.Text) & "," & Trim(txtCutLate6_P3.Text)
        TmpEditData(27) = Trim(txtCutLate7_P1.Text) & "," & Trim(txtCutLate7_P2.Text) & "," & Trim(txtCutLate7_P3.Text)
        TmpEditData(28) = Trim(txtCutLate8_P1.Text) & "," & Trim(txtCutLate8_P2.Text) & "," & Trim(txtCutLate8_P3.Text)

        ' Positions 29 to 36 hold the eight rows of the late count table, right after the cut
        ' tables.
        TmpEditData(29) = Trim(txtCountLate1_P1.Text) & "," & Trim(txtCountLate1_P2.Text) & "," & Trim(txtCountLate1_P3.Text)
        TmpEditData(30) = Trim(txtCountLate2_P1.Text) & "," & Trim(txtCountLate2_P2.Text) & "," & Trim(txtCountLate2_P3.Text)
        TmpEditData(31) = Trim(txtCountLate3_P1.Text) & "," & Trim(txtCountLate3_P2.Text) & "," & Trim(txtCountLate3_P3.Text)
        TmpEditData(32) = Trim(txtCountLate4_P1.Text) & "," & Trim(txtCountLate4_P2.Text) & "," & Trim(txtCountLate4_P3.Text)
        TmpEditData(33) = Trim(txtCountLate5_P1.Text) & "," & Trim(txtCountLate5_P2.Text) & "," & Trim(txtCountLate5_P3.Text)
        TmpEditData(34) = Trim(txtCountLate6_P1.Text) & "," & Trim(txtCountLate6_P2.Text) & "," & Trim(txtCountLate6_P3.Text)
        TmpEditData(35) = Trim(txtCountLate7_P1.Text) & "," & Trim(txtCountLate7_P2.Text) & "," & Trim(txtCountLate7_P3.Text)
        TmpEditData(36) = Trim(txtCountLate8_P1.Text) & "," & Trim(txtCountLate8_P2.Text) & "," & Trim(txtCountLate8_P3.Text)

        ' Positions 37 to 48 mirror positions 0 to 12 for the early-leave section, in the same
        ' order but without a slot matching position 11. That makes the block one entry shorter
        ' than the late block.
        TmpEditData(37) = CStr(ck_BeforceToPayroll.Checked)
        TmpEditData(38) = CStr(ckbOverBeforce.Checked)
        ' The text is not trimmed here, like positions 3, 7 and 43.
        TmpEditData(39) = (txtOverBeforceTime.Text)

        TmpEditData(40) = CStr(ckb_NoCountBeforce.Checked)
        TmpEditData(41) = CStr(ckb_CK_CUTBeforce.Checked)

        TmpEditData(42) = CStr(rdb_CkBeforce_To_Abs.Checked)
        TmpEditData(43) = (txt_Beforce_AbsHour.Text)
        TmpEditData(44) = CStr(rdb_CkBeforce_To_Abs2.Checked)

        TmpEditData(45) = CStr(rdb_ck_CutbeforceD.Checked)
        TmpEditData(46) = CStr(rdbCk_CutBeforceP.Checked)
        TmpEditData(47) = CStr(ckb_ckCountBeforceP.Checked)
        TmpEditData(48) = CStr(rdb_Ckbforce_TimeorMoney.Checked)

        ' Positions 49 to 56 are the eight "D" rows of the early-leave cut table. These text boxes
        ' follow a txt_Cut_Beforce naming pattern, unlike the txt_CutBeforce boxes of the P rows.
        TmpEditData(49) = Trim(txt_Cut_Beforce1_D1.Text) & "," & Trim(txt_Cut_Beforce1_D2.Text) & "," & Trim(txt_Cut_Beforce1_D3.Text)
        TmpEditData(50) = Trim(txt_Cut_Beforce2_D1.Text) & "," & Trim(txt_Cut_Beforce2_D2.Text) & "," & Trim(txt_Cut_Beforce2_D3.Text)
        TmpEditData(51) = Trim(txt_Cut_Beforce3_D1.Text) & "," & Trim(txt_Cut_Beforce3_D2.Text) & "," & Trim(txt_Cut_Beforce3_D3.Text)
        TmpEditData(52) = Trim(txt_Cut_Beforce4_D1.Text) & "," & Trim(txt_Cut_Beforce4_D2.Text) & "," & Trim(txt_Cut_Beforce4_D3.Text)
        TmpEditData(53) = Trim(txt_Cut_Beforce5_D1.Text) & "," & Trim(txt_Cut_Beforce5_D2.Text) & "," & Trim(txt_Cut_Beforce5_D3.Text)
        TmpEditData(54) = Trim(txt_Cut_Beforce6_D1.Text) & "," & Trim(txt_Cut_Beforce6_D2.Text) & "," & Trim(txt_Cut_Beforce6_D3.Text)
        TmpEditData(55) = Trim(txt_Cut_Beforce7_D1.Text) & "," & Trim(txt_Cut_Beforce7_D2.Text) & "," & Trim(txt_Cut_Beforce7_D3.Text)
        TmpEditData(56) = Trim(txt_Cut_Beforce8_D1.Text) & "," & Trim(txt_Cut_Beforce8_D2.Text) & "," & Trim(txt_Cut_Beforce8_D3.Text)


        ' Positions 57 to 64 hold the eight "P" rows of the early-leave cut table.
        TmpEditData(57) = Trim(txt_CutBeforce1_P1.Text) & "," & Trim(txt_CutBeforce1_P2.Text) & "," & Trim(txt_CutBeforce1_P3.Text)
        TmpEditData(58) = Trim(txt_CutBeforce2_P1.Text) & "," & Trim(txt_CutBeforce2_P2.Text) & "," & Trim(txt_CutBeforce2_P3.Text)
        TmpEditData(59) = Trim(txt_CutBeforce3_P1.Text) & "," & Trim(txt_CutBeforce3_P2.Text) & "," & Trim(txt_CutBeforce3_P3.Text)
        TmpEditData(60) = Trim(txt_CutBeforce4_P1.Text) & "," & Trim(txt_CutBeforce4_P2.Text) & "," & Trim(txt_CutBeforce4_P3.Text)
        TmpEditData(61) = Trim(txt_CutBeforce5_P1.Text) & "," & Trim(txt_CutBeforce5_P2.Text) & "," & Trim(txt_CutBeforce5_P3.Text)
        TmpEditData(62) = Trim(txt_CutBeforce6_P1.Text) & "," & Trim(txt_CutBeforce6_P2.Text) & "," & Trim(txt_CutBeforce6_P3.Text)
        TmpEditData(63) = Trim(txt_CutBeforce7_P1.Text) & "," & Trim(txt_CutBeforce7_P2.Text) & "," & Trim(txt_CutBeforce7_P3.Text)
        TmpEditData(64) = Trim(txt_CutBeforce8_P1.Text) & "," & Trim(txt_CutBeforce8_P2.Text) & "," & Trim(txt_CutBeforce8_P3.Text)

        ' Positions 65 to 72 hold the early-leave count rows, matching the late count rows at 29
        ' to 36.
        TmpEditData(65) = Trim(txt_Countbeforce1_P1.Text) & "," & Trim(txt_Countbeforce1_P2.Text) & "," & Trim(txt_Countbeforce1_P3.Text)
        TmpEditData(66) = Trim(txt_Countbeforce2_P1.Text) & "," & Trim(txt_Countbeforce2_P2.Text) & "," & Trim(txt_Countbeforce2_P3.Text)
        TmpEditData(67) = Trim(txt_Countbeforce3_P1.Text) & "," & Trim(txt_Countbeforce3_P2.Text) & "," & Trim(txt_Countbeforce3_P3.Text)
        TmpEditData(68) = Trim(txt_Countbeforce4_P1.Text) & "," & Trim(txt_Countbeforce4_P2.Text) & "," & Trim(txt_Countbeforce4_P3.Text)
        TmpEditData(69) = Trim(txt_Countbeforce5_P1.Text) & "," & Trim(txt_Countbeforce5_P2.Text) & "," & Trim(txt_Countbeforce5_P3.Text)
        TmpEditData(70) = Trim(txt_Countbeforce6_P1.Text) & "," & Trim(txt_Countbeforce6_P2.Text) & "," & Trim(txt_Countbeforce6_P3.Text)
        TmpEditData(71) = Trim(txt_Countbeforce7_P1.Text) & "," & Trim(txt_Countbeforce7_P2.Text) & "," & Trim(txt_Countbeforce7_P3.Text)
        TmpEditData(72) = Trim(txt_Countbeforce8_P1.Text) & "," & Trim(txt_Countbeforce8_P2.Text) & "," & Trim(txt_Countbeforce8_P3.Text)

        ' The overtime block starts with three switches at 73 to 75 and has no free-text threshold
        ' field, unlike the late and early-leave blocks.
        TmpEditData(73) = CStr(ck_ProcessOTAll.Checked)
        TmpEditData(74) = CStr(ckb_ck_CutOT.Checked)
        TmpEditData(75) = CStr(rdb_Ck_CutAllTimeOTP.Checked)

        ' The overtime tables have twelve rows instead of eight. The D rows take positions 76 to
        ' 87.
        TmpEditData(76) = Trim(txt_CutOT1_D1.Text) & "," & Trim(txt_CutOT1_D2.Text) & "," & Trim(txt_CutOT1_D3.Text)
        TmpEditData(77) = Trim(txt_CutOT2_D1.Text) & "," & Trim(txt_CutOT2_D2.Text) & "," & Trim(txt_CutOT2_D3.Text)
        TmpEditData(78) = Trim(txt_CutOT3_D1.Text) & "," & Trim(txt_CutOT3_D2.Text) & "," & Trim(txt_CutOT3_D3.Text)
        TmpEditData(79) = Trim(txt_CutOT4_D1.Text) & "," & Trim(txt_CutOT4_D2.Text) & "," & Trim(txt_CutOT4_D3.Text)
        TmpEditData(80) = Trim(txt_CutOT5_D1.Text) & "," & Trim(txt_CutOT5_D2.Text) & "," & Trim(txt_CutOT5_D3.Text)
        TmpEditData(81) = Trim(txt_CutOT6_D1.Text) & "," & Trim(txt_CutOT6_D2.Text) & "," & Trim(txt_CutOT6_D3.Text)
        TmpEditData(82) = Trim(txt_CutOT7_D1.Text) & "," & Trim(txt_CutOT7_D2.Text) & "," & Trim(txt_CutOT7_D3.Text)
        TmpEditData(83) = Trim(txt_CutOT8_D1.Text) & "," & Trim(txt_CutOT8_D2.Text) & "," & Trim(txt_CutOT8_D3.Text)
        TmpEditData(84) = Trim(txt_CutOT9_D1.Text) & "," & Trim(txt_CutOT9_D2.Text) & "," & Trim(txt_CutOT9_D3.Text)
        TmpEditData(85) = Trim(txt_CutOT10_D1.Text) & "," & Trim(txt_CutOT10_D2.Text) & "," & Trim(txt_CutOT10_D3.Text)
        TmpEditData(86) = Trim(txt_CutOT11_D1.Text) & "," & Trim(txt_CutOT11_D2.Text) & "," & Trim(txt_CutOT11_D3.Text)
        TmpEditData(87) = Trim(txt_CutOT12_D1.Text) & "," & Trim(txt_CutOT12_D2.Text) & "," & Trim(txt_CutOT12_D3.Text)

        ' Positions 88 to 99 are the twelve overtime "P" rows, in row order 1 to 12.
        TmpEditData(88) = Trim(txt_CutOT1_P1.Text) & "," & Trim(txt_CutOT1_P2.Text) & "," & Trim(txt_CutOT1_P3.Text)
        TmpEditData(89) = Trim(txt_CutOT2_P1.Text) & "," & Trim(txt_CutOT2_P2.Text) & "," & Trim(txt_CutOT2_P3.Text)
        TmpEditData(90) = Trim(txt_CutOT3_P1.Text) & "," & Trim(txt_CutOT3_P2.Text) & "," & Trim(txt_CutOT3_P3.Text)
        TmpEditData(91) = Trim(txt_CutOT4_P1.Text) & "," & Trim(txt_CutOT4_P2.Text) & "," & Trim(txt_CutOT4_P3.Text)
        TmpEditData(92) = Trim(txt_CutOT5_P1.Text) & "," & Trim(txt_CutOT5_P2.Text) & "," & Trim(txt_CutOT5_P3.Text)
        TmpEditData(93) = Trim(txt_CutOT6_P1.Text) & "," & Trim(txt_CutOT6_P2.Text) & "," & Trim(txt_CutOT6_P3.Text)
        TmpEditData(94) = Trim(txt_CutOT7_P1.Text) & "," & Trim(txt_CutOT7_P2.Text) & "," & Trim(txt_CutOT7_P3.Text)
        TmpEditData(95) = Trim(txt_CutOT8_P1.Text) & "," & Trim(txt_CutOT8_P2.Text) & "," & Trim(txt_CutOT8_P3.Text)
        TmpEditData(96) = Trim(txt_CutOT9_P1.Text) & "," & Trim(txt_CutOT9_P2.Text) & "," & Trim(txt_CutOT9_P3.Text)
        TmpEditData(97) = Trim(txt_CutOT10_P1.Text) & "," & Trim(txt_CutOT10_P2.Text) & "," & Trim(txt_CutOT10_P3.Text)
        TmpEditData(98) = Trim(txt_CutOT11_P1.Text) & "," & Trim(txt_CutOT11_P2.Text) & "," & Trim(txt_CutOT11_P3.Text)
        TmpEditData(99) = Trim(txt_CutOT12_P1.Text) & "," & Trim(txt_CutOT12_P2.Text) & "," & Trim(txt_CutOT12_P3.Text)

        ' Positions 100 to 107 take the eight rows of the second late table (txtCut2Late). It has
        ' only P columns here, with no matching D rows.
        TmpEditData(100) = Trim(txtCut2Late1_P1.Text) & "," & Trim(txtCut2Late1_P2.Text) & "," & Trim(txtCut2Late1_P3.Text)
        TmpEditData(101) = Trim(txtCut2Late2_P1.Text) & "," & Trim(txtCut2Late2_P2.Text) & "," & Trim(txtCut2Late2_P3.Text)
        TmpEditData(102) = Trim(txtCut2Late3_P1.Text) & "," & Trim(txtCut2Late3_P2.Text) & "," & Trim(txtCut2Late3_P3.Text)
        TmpEditData(103) = Trim(txtCut2Late4_P1.Text) & "," & Trim(txtCut2Late4_P2.Text) & "," & Trim(txtCut2Late4_P3.Text)
        TmpEditData(104) = Trim(txtCut2Late5_P1.Text) & "," & Trim(txtCut2Late5_P2.Text) & "," & Trim(txtCut2Late5_P3.Text)
        TmpEditData(105) = Trim(txtCut2Late6_P1.Text) & "," & Trim(txtCut2Late6_P2.Text) & "," & Trim(txtCut2Late6_P3.Text)
        TmpEditData(106) = Trim(txtCut2Late7_P1.Text) & "," & Trim(txtCut2Late7_P2.Text) & "," & Trim(txtCut2Late7_P3.Text)
        TmpEditData(107) = Trim(txtCut2Late8_P1.Text) & "," & Trim(txtCut2Late8_P2.Text) & "," & Trim(txtCut2Late8_P3.Text)

        ' Positions 108 to 119 hold the twelve "D" rows of the second overtime table. Position 119
        ' is the last slot this method writes.
        TmpEditData(108) = Trim(txt_2CutOT1_D1.Text) & "," & Trim(txt_2CutOT1_D2.Text) & "," & Trim(txt_2CutOT1_D3.Text)
        TmpEditData(109) = Trim(txt_2CutOT2_D1.Text) & "," & Trim(txt_2CutOT2_D2.Text) & "," & Trim(txt_2CutOT2_D3.Text)
        TmpEditData(110) = Trim(txt_2CutOT3_D1.Text) & "," & Trim(txt_2CutOT3_D2.Text) & "," & Trim(txt_2CutOT3_D3.Text)
        TmpEditData(111) = Trim(txt_2CutOT4_D1.Text) & "," & Trim(txt_2CutOT4_D2.Text) & "," & Trim(txt_2CutOT4_D3.Text)
        TmpEditData(112) = Trim(txt_2CutOT5_D1.Text) & "," & Trim(txt_2CutOT5_D2.Text) & "," & Trim(txt_2CutOT5_D3.Text)
        TmpEditData(113) = Trim(txt_2CutOT6_D1.Text) & "," & Trim(txt_2CutOT6_D2.Text) & "," & Trim(txt_2CutOT6_D3.Text)
        TmpEditData(114) = Trim(txt_2CutOT7_D1.Text) & "," & Trim(txt_2CutOT7_D2.Text) & "," & Trim(txt_2CutOT7_D3.Text)
        TmpEditData(115) = Trim(txt_2CutOT8_D1.Text) & "," & Trim(txt_2CutOT8_D2.Text) & "," & Trim(txt_2CutOT8_D3.Text)
        TmpEditData(116) = Trim(txt_2CutOT9_D1.Text) & "," & Trim(txt_2CutOT9_D2.Text) & "," & Trim(txt_2CutOT9_D3.Text)
        TmpEditData(117) = Trim(txt_2CutOT10_D1.Text) & "," & Trim(txt_2CutOT10_D2.Text) & "," & Trim(txt_2CutOT10_D3.Text)
        TmpEditData(118) = Trim(txt_2CutOT11_D1.Text) & "," & Trim(txt_2CutOT11_D2.Text) & "," & Trim(txt_2CutOT11_D3.Text)
        ' Row 12 closes the snapshot. Any row added to these tables needs a new index after 119,
        ' so that every earlier position keeps its meaning.
        TmpEditData(119) = Trim(txt_2CutOT12_D1.Text) & "," & Trim(txt_2CutOT12_D2.Text) & "," & Trim(txt_2CutOT12_D3.Text)

    End Sub



End Class
