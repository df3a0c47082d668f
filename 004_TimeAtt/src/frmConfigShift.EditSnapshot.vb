' Snapshots the shift-configuration form's controls as text into the shared array
' ModulLogFile.TmpEditData, filling slots 0 through 23 in one pass. Slots 0 to 7 and 9 hold single
' field values, while the others join related fields with commas, sometimes behind a fixed prefix.
' Checkbox and radio values are written as "caption=True" or "caption=False". tmpData only writes
' to the array, so the values stay in TmpEditData until other code overwrites them.
Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TmpEditData must have at least 24 elements, or the first write past its end raises
    ''' IndexOutOfRangeException and leaves the earlier slots already overwritten.
    ''' </summary>
    Sub tmpData()
        ' Values are copied exactly as typed, without trimming or validation, so an empty textbox
        ' gives an empty slot or an empty item between commas.
        ModulLogFile.TmpEditData(0) = txtShiftD.Text
        ModulLogFile.TmpEditData(1) = txtShiftM.Text
        ModulLogFile.TmpEditData(2) = txtFoodD.Text
        ModulLogFile.TmpEditData(3) = txtFoodM.Text
        ModulLogFile.TmpEditData(4) = txtMAB1.Text
        ModulLogFile.TmpEditData(5) = TXTMAB2.Text
        ModulLogFile.TmpEditData(6) = SH_1.Text
        ModulLogFile.TmpEditData(7) = SH_2.Text
        ' Slot 8 is built over three statements and ends up with seven comma-separated values; the
        ' first is txt_Timespecial, followed by the month and day special fields.
        ModulLogFile.TmpEditData(8) = Me.txt_Timespecial.Text & "," & txtM_SpecialD.Text
        ModulLogFile.TmpEditData(8) = ModulLogFile.TmpEditData(8) & "," & txtM_SpecialH.Text & "," & txtM_SpecialHD.Text & "," & txtD_SpecialD.Text
        ModulLogFile.TmpEditData(8) = ModulLogFile.TmpEditData(8) & "," & txtD_SpecialH.Text & "," & txtD_SpecialHD.Text
        ModulLogFile.TmpEditData(9) = Me.txt_Shift_Code.Text
        ' Slot 10 starts with a Thai label and a colon, then lists eight masked time fields in
        ' form order, followed by two checkbox pairs. Masked text may include literal characters
        ' such as colons.
        ModulLogFile.TmpEditData(10) = "เวลากะงาน :" & Me.msk_SinceIn.Text
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.msk_TimeIn.Text
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.msk_Sine_Late.Text
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.msk_TimebreakS.Text
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.msk_TimebreakE.Text
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.msk_Total_Break.Text
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.msk_TimeOut.Text
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.Msk_totalTime.Text
        ' Concatenating a Boolean with & gives "True" or "False", so this item reads
        ' "caption=True" when the box is ticked.
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.ckb_BeforeTimeBreak.Text & "=" & Me.ckb_BeforeTimeBreak.Checked
        ModulLogFile.TmpEditData(10) = ModulLogFile.TmpEditData(10) & "," & Me.ckb_LateTimeBreak.Text & "=" & Me.ckb_LateTimeBreak.Checked


        ' Slots 11 and 12 begin with "" so the string is started before the caption is appended.
        ' Each later statement appends to the value already in the slot.
        ModulLogFile.TmpEditData(11) = "" & Me.ckPayholidayShift_Food.Text & "=" & Me.ckPayholidayShift_Food.Checked
        ModulLogFile.TmpEditData(11) = ModulLogFile.TmpEditData(11) & "," & Me.ckbLate_N.Text & "=" & Me.ckbLate_N.Checked
        ModulLogFile.TmpEditData(11) = ModulLogFile.TmpEditData(11) & "," & Me.ckbBeforce_N.Text & "=" & Me.ckbBeforce_N.Checked
        ModulLogFile.TmpEditData(11) = ModulLogFile.TmpEditData(11) & "," & Me.ckShiftFood_Leave.Text & "=" & Me.ckShiftFood_Leave.Checked
        ' Slot 12 holds two checkbox pairs followed by txtMAB's text, for example
        ' "A=True,B=False,30" if the captions are A and B.
        ModulLogFile.TmpEditData(12) = "" & Me.ckbA.Text & "=" & Me.ckbA.Checked
        ModulLogFile.TmpEditData(12) = ModulLogFile.TmpEditData(12) & "," & Me.ckbB.Text & "=" & Me.ckbB.Checked
        ModulLogFile.TmpEditData(12) = ModulLogFile.TmpEditData(12) & "," & Me.txtMAB.Text

        ' Slots 13 to 20 cover OT ranges 1 to 8, one range per slot, using the same pattern. Range
        ' 1 with a start of 17:00 and an end of 19:00 gives "OT=1.17:00,19:00," followed by the
        ' five rate fields, which makes seven values after the prefix.
        ModulLogFile.TmpEditData(13) = "OT=1." & Me.msk_Time1S.Text & "," & Me.msk_Time1E.Text & "," & Me.txtM_D1.Text & "," & Me.txtM_H1.Text & "," & Me.txtM_HD1.Text & "," & Me.txtD_H1.Text & "," & Me.txtD_HD1.Text
        ModulLogFile.TmpEditData(14) = "OT=2." & Me.msk_Time2S.Text & "," & Me.msk_Time2E.Text & "," & Me.txtM_D2.Text & "," & Me.txtM_H2.Text & "," & Me.txtM_HD2.Text & "," & Me.txtD_H2.Text & "," & Me.txtD_HD2.Text
        ModulLogFile.TmpEditData(15) = "OT=3." & Me.msk_Time3S.Text & "," & Me.msk_Time3E.Text & "," & Me.txtM_D3.Text & "," & Me.txtM_H3.Text & "," & Me.txtM_HD3.Text & "," & Me.txtD_H3.Text & "," & Me.txtD_HD3.Text
        ModulLogFile.TmpEditData(16) = "OT=4." & Me.msk_Time4S.Text & "," & Me.msk_Time4E.Text & "," & Me.txtM_D4.Text & "," & Me.txtM_H4.Text & "," & Me.txtM_HD4.Text & "," & Me.txtD_H4.Text & "," & Me.txtD_HD4.Text
        ModulLogFile.TmpEditData(17) = "OT=5." & Me.msk_Time5S.Text & "," & Me.msk_Time5E.Text & "," & Me.txtM_D5.Text & "," & Me.txtM_H5.Text & "," & Me.txtM_HD5.Text & "," & Me.txtD_H5.Text & "," & Me.txtD_HD5.Text
        ModulLogFile.TmpEditData(18) = "OT=6." & Me.msk_Time6S.Text & "," & Me.msk_Time6E.Text & "," & Me.txtM_D6.Text & "," & Me.txtM_H6.Text & "," & Me.txtM_HD6.Text & "," & Me.txtD_H6.Text & "," & Me.txtD_HD6.Text
        ModulLogFile.TmpEditData(19) = "OT=7." & Me.msk_Time7S.Text & "," & Me.msk_Time7E.Text & "," & Me.txtM_D7.Text & "," & Me.txtM_H7.Text & "," & Me.txtM_HD7.Text & "," & Me.txtD_H7.Text & "," & Me.txtD_HD7.Text
        ModulLogFile.TmpEditData(20) = "OT=8." & Me.msk_Time8S.Text & "," & Me.msk_Time8E.Text & "," & Me.txtM_D8.Text & "," & Me.txtM_H8.Text & "," & Me.txtM_HD8.Text & "," & Me.txtD_H8.Text & "," & Me.txtD_HD8.Text

        ' Slot 21 records only rdb_1's caption and state, then appends CK_LimilOTLow's text as it
        ' stands.
        ModulLogFile.TmpEditData(21) = "" & Me.rdb_1.Text & "=" & Me.rdb_1.Checked
        ModulLogFile.TmpEditData(21) = ModulLogFile.TmpEditData(21) & "," & Me.ckCalOTAutoShift.Text & "=" & Me.ckCalOTAutoShift.Checked
        ModulLogFile.TmpEditData(21) = ModulLogFile.TmpEditData(21) & "," & Me.CK_LimilOTLow.Text
        ModulLogFile.TmpEditData(22) = "" & Me.ckbLateOT.Text & "=" & Me.ckbLateOT.Checked
        ModulLogFile.TmpEditData(22) = ModulLogFile.TmpEditData(22) & "," & Me.ckbBeforceOT.Text & "=" & Me.ckbBeforceOT.Checked
        ' Each group in parentheses holds six values: three month fields (D, H, HD) followed by
        ' three day fields in the same order.
        ModulLogFile.TmpEditData(22) = ModulLogFile.TmpEditData(22) & ",ค่ากะ(" & Me.txtM_ShiftD.Text & "," & Me.txtM_ShiftH.Text & "," & Me.txtM_ShiftHD.Text & "," & Me.txtD_ShiftD.Text & "," & Me.txtD_ShiftH.Text & "," & Me.txtD_ShiftHD.Text & ")"
        ModulLogFile.TmpEditData(22) = ModulLogFile.TmpEditData(22) & ",ค่าอาหาร(" & Me.txtM_FoodD.Text & "," & Me.txtM_FoodH.Text & "," & Me.txtM_FoodHD.Text & "," & Me.txtD_FoodD.Text & "," & Me.txtD_FoodH.Text & "," & Me.txtD_FoodHD.Text & ")"
        ' Slot 23 reads as "Label40=value Label41", using the labels' current captions, and then
        ' adds two groups of six over-time values.
        ModulLogFile.TmpEditData(23) = "" & Me.Label40.Text & "=" & Me.txt_TimeOverOT.Text & " " & Me.Label41.Text
        ModulLogFile.TmpEditData(23) = ModulLogFile.TmpEditData(23) & ",ค่ากะ(" & Me.txtM_OverShiftD.Text & "," & Me.txtM_OverShiftH.Text & "," & Me.txtM_OverShiftHD.Text & "," & Me.txtD_OverShiftD.Text & "," & Me.txtD_OverShiftH.Text & "," & Me.txtD_OverShiftHD.Text & ")"
        ModulLogFile.TmpEditData(23) = ModulLogFile.TmpEditData(23) & ",ค่าอาหาร(" & Me.txtM_OverFoodD.Text & "," & Me.txtM_OverFoodH.Text & "," & Me.txtM_OverFoodHD.Text & "," & Me.txtD_OverFoodD.Text & "," & Me.txtD_OverFoodH.Text & "," & Me.txtD_OverFoodHD.Text & ")"


    End Sub

End Class
