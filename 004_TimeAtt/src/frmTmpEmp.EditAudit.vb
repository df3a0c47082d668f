' Writes an audit entry for each employee setting the user changed on the frmTmpEmp form.
' CkEditData walks a fixed list of 50 slots in the TmpEditData array, numbered 0 to 49, and
' compares each one with the control it was filled from: text boxes and combos by Text, check
' boxes by Checked. Each field that differs makes one UpdateLogfile call, with the same action
' label, a labelled old value, a labelled new value and the employee code from txt_PersonCode.
' Old_DaTA and New_DaTA are reused as scratch strings for every entry. The method calls tmpData
' only after all 50 comparisons are done.
Imports System.Data.SqlClient
Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Compares the snapshot in TmpEditData with the current form values and logs each change as a
    ''' separate entry, so three edited fields make three UpdateLogfile calls in slot order.
    ''' TmpEditData must have at least 50 elements, because slot 49 is read near the end and a
    ''' shorter array would raise IndexOutOfRangeException partway through logging.
    ''' </summary>
    Public Sub CkEditData()
        ' Both strings are cleared first. Each branch below sets both of them before it logs, so a
        ' log entry never carries a value left over from an earlier comparison.
        Old_DaTA = ""
        New_DaTA = ""
        ' Slots 0 to 4 hold text values: the holiday pattern, three special allowances and the
        ' shift template. Each entry is written as colon, label, equals sign, value. For example,
        ' if Txt_Special1 changes from 500 to 700, Old_DaTA becomes ":เงินพิเศษ1=500" and New_DaTA
        ' becomes ":เงินพิเศษ1=700".
        If TmpEditData(0) <> mcc_Holiday.Text Then 'รูปแบบวันหยุดประจำ ๅp ป
            Old_DaTA = ":รูปแบบวันหยุดประจำปี=" & TmpEditData(0)
            New_DaTA = ":รูปแบบวันหยุดประจำปี=" & mcc_Holiday.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' Special allowance 1 is compared as text, not as a number, so "500" and "500.00" count as
        ' a change and are logged.
        If TmpEditData(1) <> Txt_Special1.Text Then 'เงินพิเศษที่ 1
            Old_DaTA = ":เงินพิเศษ1=" & TmpEditData(1)
            New_DaTA = ":เงินพิเศษ1=" & Txt_Special1.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(2) <> Txt_Special2.Text Then 'เงินพิเศษที่ 2
            Old_DaTA = ":เงินพิเศษ2=" & TmpEditData(2)
            New_DaTA = ":เงินพิเศษ2=" & Txt_Special2.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        If TmpEditData(3) <> Txt_Special3.Text Then 'เงินพิเศษที่ 3
            Old_DaTA = ":เงินพิเศษ3=" & TmpEditData(3)
            New_DaTA = ":เงินพิเศษ3=" & Txt_Special3.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' Slot 4 is the last of the leading text fields. After it the comparisons switch to check
        ' boxes.
        If TmpEditData(4) <> mcc_Shifttemplate.Text Then 'แม่แบบกะงาน
            Old_DaTA = ":แม่แบบกะงาน=" & TmpEditData(4)
            New_DaTA = ":แม่แบบกะงาน=" & mcc_Shifttemplate.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' The strings are cleared again before the check box section. This does not change any
        ' entry, since each branch still sets both strings. It only means that, if nothing from
        ' here on differs, both strings end the method empty.
        Old_DaTA = ""
        New_DaTA = ""
        ' Slots 5 to 13 are check box flags for time in, late, time out, leaving early, food pay,
        ' shift pay, ignoring early leave, ignoring lateness and automatic annual leave. Appending
        ' a Boolean with & gives "True" or "False", so a newly ticked box logs ":เวลาเข้า=True" as
        ' its new value.
        If TmpEditData(5) <> ckb_CkTimeIn.Checked Then
            Old_DaTA = ":เวลาเข้า=" & TmpEditData(5)
            New_DaTA = ":เวลาเข้า=" & ckb_CkTimeIn.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        If TmpEditData(6) <> ckb_CkLate.Checked Then
            Old_DaTA = ":สาย=" & TmpEditData(6)
            New_DaTA = ":สาย=" & ckb_CkLate.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        If TmpEditData(7) <> ckb_CkTimeOut.Checked Then
            Old_DaTA = ":เวลาออก=" & TmpEditData(7)
            New_DaTA = ":เวลาออก=" & ckb_CkTimeOut.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' The control name is spelled ckb_CkBeforce, and the log label here is the leave-early
        ' label.
        If TmpEditData(8) <> ckb_CkBeforce.Checked Then
            Old_DaTA = ":ออกก่อน=" & TmpEditData(8)
            New_DaTA = ":ออกก่อน=" & ckb_CkBeforce.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        If TmpEditData(9) <> ckb_CkPayFood.Checked Then
            Old_DaTA = ":ค่าอาหาร=" & TmpEditData(9)
            New_DaTA = ":ค่าอาหาร=" & ckb_CkPayFood.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        If TmpEditData(10) <> ckb_CkPayShift.Checked Then
            Old_DaTA = ":ค่ากะ=" & TmpEditData(10)
            New_DaTA = ":ค่ากะ=" & ckb_CkPayShift.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' Slots 11 and 12 record the "do not count" options for early leave and lateness. They are
        ' separate from the time-out and late flags in slots 7 and 6.
        If TmpEditData(11) <> ckb_CkPayBeforce.Checked Then
            Old_DaTA = ":ไม่คิดออกก่อน=" & TmpEditData(11)
            New_DaTA = ":ไม่คิดออกก่อน=" & ckb_CkPayBeforce.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        If TmpEditData(12) <> ckb_CkPayLate.Checked Then
            Old_DaTA = ":ไม่คิดสาย=" & TmpEditData(12)
            New_DaTA = ":ไม่คิดสาย=" & ckb_CkPayLate.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' Slot 13 is logged under the automatic annual leave label and is compared with
        ' ck_SummerAuto.
        If TmpEditData(13) <> ck_SummerAuto.Checked Then 'พักร้อนอัตโนมัติ
            Old_DaTA = ":พักร้อนคิดอัตโนมัติ=" & TmpEditData(13)
            New_DaTA = ":พักร้อนคิดอัตโนมัติ=" & ck_SummerAuto.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' Slots 14 and 15 are baht amounts read from text boxes. They are compared as raw text,
        ' without trimming or parsing.
        If TmpEditData(14) <> txt_DecLateB.Text Then
            Old_DaTA = ":สายบาท=" & TmpEditData(14)
            New_DaTA = ":สายบาท=" & txt_DecLateB.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(15) <> txt_DecBeforceB.Text Then
            Old_DaTA = ":ออกก่อนบาท=" & TmpEditData(15)
            New_DaTA = ":ออกก่อนบาท=" & txt_DecBeforceB.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' Slots 16 to 20 are overtime flags: no OT rounding, no OT pay, 6-hour OT, total 6-hour OT
        ' and overnight OT on weekly holidays. Each one logs "True" or "False" as its new value.
        If TmpEditData(16) <> ckb_CK_CUTOT.Checked Then
            Old_DaTA = ":ไม่ปัดโอที=" & TmpEditData(16)
            New_DaTA = ":ไม่ปัดโอที=" & ckb_CK_CUTOT.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(17) <> ckb_CkPayOT.Checked Then
            Old_DaTA = ":ไม่คิดเงินโอที=" & TmpEditData(17)
            New_DaTA = ":ไม่คิดเงินโอที=" & ckb_CkPayOT.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(18) <> ckb_OTPayB.Checked Then
            Old_DaTA = ":โอที 6 ชม=" & TmpEditData(18)
            New_DaTA = ":โอที 6 ชม=" & ckb_OTPayB.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(19) <> CK_TotalOT6ALL.Checked Then
            Old_DaTA = ":โอที6ทั้งหมด=" & TmpEditData(19)
            New_DaTA = ":โอที6ทั้งหมด=" & CK_TotalOT6ALL.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(20) <> ck_Type_OpenOTNextDayonWeekHoliday.Checked Then
            Old_DaTA = ":โอทีข้ามคืน=" & TmpEditData(20)
            New_DaTA = ":โอทีข้ามคืน=" & ck_Type_OpenOTNextDayonWeekHoliday.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' Slots 21 to 23 are OT amounts and the lunch-break OT value, all compared as text.
        If TmpEditData(21) <> txt_OT_PayBH.Text Then
            Old_DaTA = ":โอที 6บาท=" & TmpEditData(21)
            New_DaTA = ":โอที 6บาท=" & txt_OT_PayBH.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(22) <> txt_OT6perHD.Text Then
            Old_DaTA = ":โอที 6บาทวันหยุด=" & TmpEditData(22)
            New_DaTA = ":โอที 6บาทวันหยุด=" & txt_OT6perHD.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(23) <> txt_OT_Break.Text Then
            Old_DaTA = ":โอทีพักเที่ยง=" & TmpEditData(23)
            New_DaTA = ":โอทีพักเที่ยง=" & txt_OT_Break.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' Slots 24 to 31 cover lump-sum overtime. They mix check boxes (slots 24, 28, 29, 30, 31)
        ' with text values (slot 25 amount, slot 26 shift, slot 27 shift amount).
        If TmpEditData(24) <> ckB_Sot.Checked Then
            Old_DaTA = ":โอทีเหมา=" & TmpEditData(24)
            New_DaTA = ":โอทีเหมา=" & ckB_Sot.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(25) <> txt_SotB.Text Then
            Old_DaTA = ":โอทีเหมาบาท=" & TmpEditData(25)
            New_DaTA = ":โอทีเหมาบาท=" & txt_SotB.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' ShiftS_OTB2 and S_OTB2 are compared by their Text property, just like the text boxes.
        If TmpEditData(26) <> ShiftS_OTB2.Text Then
            Old_DaTA = ":โอทีเหมากะ=" & TmpEditData(26)
            New_DaTA = ":โอทีเหมากะ=" & ShiftS_OTB2.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(27) <> S_OTB2.Text Then
            Old_DaTA = ":โอทีเหมากะบาท=" & TmpEditData(27)
            New_DaTA = ":โอทีเหมากะบาท=" & S_OTB2.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(28) <> ckNOSOTpShift.Checked Then
            Old_DaTA = ":ไม่จ่ายไม่มีเวลาเข้าออก=" & TmpEditData(28)
            New_DaTA = ":ไม่จ่ายไม่มีเวลาเข้าออก=" & ckNOSOTpShift.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(29) <> ck_CutBahtOTPerShift.Checked Then
            Old_DaTA = ":ตัดโอทีเหมา=" & TmpEditData(29)
            New_DaTA = ":ตัดโอทีเหมา=" & ck_CutBahtOTPerShift.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(30) <> ck_OTAutoHDbyEmp.Checked Then
            Old_DaTA = ":โอทีอัตโนมัติ=" & TmpEditData(30)
            New_DaTA = ":โอทีอัตโนมัติ=" & ck_OTAutoHDbyEmp.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' The label for slot 31 contains a slash, and it is written into the log string exactly as
        ' it appears here.
        If TmpEditData(31) <> Ck_CutOTAgility.Checked Then
            Old_DaTA = ":โอทีไม่ตัดสาย/1-49=" & TmpEditData(31)
            New_DaTA = ":โอทีไม่ตัดสาย/1-49=" & Ck_CutOTAgility.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' Slots 32 to 45 go in weekday pairs from Sunday to Saturday. The even slot, 32 + 2k, is
        ' the shift text from txt_Week(k+1), and the odd slot, 33 + 2k, is the holiday check box
        ' CKH(k+1). For example, Wednesday uses slot 38 for txt_Week4 and slot 39 for CKH4.
        If TmpEditData(32) <> txt_Week1.Text Then
            Old_DaTA = ":กะ(อา)=" & TmpEditData(32)
            New_DaTA = ":กะ(อา)=" & txt_Week1.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(33) <> CKH1.Checked Then
            Old_DaTA = ":วันหยุด(อา)=" & TmpEditData(33)
            New_DaTA = ":วันหยุด(อา)=" & CKH1.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(34) <> txt_Week2.Text Then
            Old_DaTA = ":กะ(จ)=" & TmpEditData(34)
            New_DaTA = ":กะ(จ)=" & txt_Week2.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' This is Monday's holiday flag, slot 35, paired with the Monday shift text in slot 34.
        If TmpEditData(35) <> CKH2.Checked Then
            Old_DaTA = ":วันหยุด(จ)=" & TmpEditData(35)
            New_DaTA = ":วันหยุด(จ)=" & CKH2.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(36) <> txt_Week3.Text Then
            Old_DaTA = ":กะ(อ)=" & TmpEditData(36)
            New_DaTA = ":กะ(อ)=" & txt_Week3.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(37) <> CKH3.Checked Then
            Old_DaTA = ":วันหยุด(อ)=" & TmpEditData(37)
            New_DaTA = ":วันหยุด(อ)=" & CKH3.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(38) <> txt_Week4.Text Then
            Old_DaTA = ":กะ(พ)=" & TmpEditData(38)
            New_DaTA = ":กะ(พ)=" & txt_Week4.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(39) <> CKH4.Checked Then
            Old_DaTA = ":วันหยุด(พ)=" & TmpEditData(39)
            New_DaTA = ":วันหยุด(พ)=" & CKH4.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(40) <> txt_Week5.Text Then
            Old_DaTA = ":กะ(พฤ)=" & TmpEditData(40)
            New_DaTA = ":กะ(พฤ)=" & txt_Week5.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' This is Thursday's holiday flag, slot 41, paired with the Thursday shift text in slot
        ' 40.
        If TmpEditData(41) <> CKH5.Checked Then
            Old_DaTA = ":วันหยุด(พฤ)=" & TmpEditData(41)
            New_DaTA = ":วันหยุด(พฤ)=" & CKH5.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        If TmpEditData(42) <> txt_Week6.Text Then
            Old_DaTA = ":กะ(ศ)=" & TmpEditData(42)
            New_DaTA = ":กะ(ศ)=" & txt_Week6.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        If TmpEditData(43) <> CKH6.Checked Then
            Old_DaTA = ":วันหยุด(ศ)=" & TmpEditData(43)
            New_DaTA = ":วันหยุด(ศ)=" & CKH6.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        If TmpEditData(44) <> txt_Week7.Text Then
            Old_DaTA = ":กะ(ส)=" & TmpEditData(44)
            New_DaTA = ":กะ(ส)=" & txt_Week7.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' Slot 45 is Saturday's holiday flag and the last weekday slot.
        If TmpEditData(45) <> CKH7.Checked Then
            Old_DaTA = ":วันหยุด(ส)=" & TmpEditData(45)
            New_DaTA = ":วันหยุด(ส)=" & CKH7.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' Slot 46 is compared with a single string built from three boxes as day, hours and
        ' minutes separated by commas. For example, "3 ", "4" and "30" give "3,4,30". The day and
        ' hour parts are trimmed but the minute part is not, so a trailing space in the minutes
        ' counts as a change. The snapshot must use the same comma format, or this field logs on
        ' every save.
        If TmpEditData(46) <> txt_Move_Annal_D.Text.Trim & "," & txt_Move_Annal_H.Text.Trim & "," & txt_Move_Annal_M.Text Then
            Old_DaTA = ":พักร้อนสะสม =" & TmpEditData(46)
            ' The new value is rebuilt with the same expression used in the comparison, so the
            ' logged text matches exactly what was compared.
            New_DaTA = ":พักร้อนสะสม =" & txt_Move_Annal_D.Text.Trim & "," & txt_Move_Annal_H.Text.Trim & "," & txt_Move_Annal_M.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If

        ' Slot 47 holds the current annual leave in the same day, hour, minute format as slot 46,
        ' with the same trimming rules.
        If TmpEditData(47) <> txt_New_Annal_D.Text.Trim & "," & txt_New_Annal_H.Text.Trim & "," & txt_New_Annal_M.Text Then
            Old_DaTA = ":พักร้อนปัจจุบัน =" & TmpEditData(47)
            New_DaTA = ":พักร้อนปัจจุบัน =" & txt_New_Annal_D.Text.Trim & "," & txt_New_Annal_H.Text.Trim & "," & txt_New_Annal_M.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' Slot 48 is a check box logged under the label "วันทำงานOT=0".
        If TmpEditData(48) <> CkNoProcessDayToPayroll.Checked Then
            Old_DaTA = ":วันทำงานOT=0 =" & TmpEditData(48)
            New_DaTA = ":วันทำงานOT=0 =" & CkNoProcessDayToPayroll.Checked
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' Slot 49 is the leave level from cmbLevel, compared by its Text. It is the highest slot
        ' this method reads.
        If TmpEditData(49) <> cmbLevel.Text Then
            Old_DaTA = ":ระดับการลา =" & TmpEditData(49)
            New_DaTA = ":ระดับการลา =" & cmbLevel.Text
            UpdateLogfile("แก้ไขข้อมูลพนักงาน", Old_DaTA, New_DaTA, txt_PersonCode.Text)
        End If
        ' tmpData runs only after every comparison and log call, so all 50 comparisons above read
        ' TmpEditData before anything tmpData does.
        tmpData()
    End Sub


End Class
