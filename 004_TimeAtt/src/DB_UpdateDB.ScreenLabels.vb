' Rebuilds the bilingual screen captions kept in the TAP_Label table. AddLabel first deletes every
' row of TAP_Label through a connExecute transaction, committing that delete on its own or rolling
' it back on any exception, and then carries on either way. It next writes one comma-separated
' string per caption into code_, each laid out as a key, an item number, the Thai text and the
' English text, grouped by key between paired marker comments. After the last row it calls
' InsertLabel with j; the strings stay in code_, which is not an argument of that call.
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Runs in two phases that share no transaction. The Try block clears TAP_Label and commits.
    ''' Only after that are the caption strings built and handed on. Because the delete is committed
    ''' before InsertLabel is reached, anything reading TAP_Label in between sees an empty table.
    ''' Adding a caption here means adding one row string in the right key group below, keeping its
    ''' key spelling and choosing an item number not yet used in that group.
    ''' </summary>
    Sub AddLabel()
        Try
            ' A new connExecute is built on every call and stored in cExecute. cExecute is not a
            ' local, so the Catch block below reaches this same object when it calls Rollback.
            cExecute = New connExecute("")
            ' The transaction is opened before the SQL text and the command are set up, so the
            ' steps run as begin, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit.
            ' Commit and Rollback below both act on the transaction opened here, so keep this call
            ' first when reordering.
            cExecute.BeginTransaction()
            ' The DELETE has no WHERE clause, so it removes every row of TAP_Label, not only the
            ' rows this method writes. A caption dropped from the list below does not survive a
            ' run, and rows stored there by any other means are cleared too. cmdsqlStr is a shared
            ' field rather than a local, so it still holds this statement after the method
            ' returns.
            cmdsqlStr = " DELETE FROM TAP_Label"
            ' sqlStr is assigned before cmdConnection on the same line, the two joined by the
            ' colon statement separator. Keep that order when editing, because cmdConnection runs
            ' only once the statement text is in place.
            cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
            ' Transaction is called after the command exists and before it executes. That places
            ' it between cmdConnection and ExecuteNonQuery in the fixed sequence.
            cExecute.Transaction()
            ' Runs the DELETE. If it throws, control jumps straight to the Catch block and Commit
            ' is skipped.
            cExecute.ExecuteNonQuery()
            ' Commit ends the transaction here, before any caption row is built. The clearing of
            ' TAP_Label is therefore final on its own and does not wait for the rows below. If
            ' InsertLabel later fails, this method has no way left to undo the delete.
            cExecute.Commit()
        Catch ex As Exception
            ' Any exception from the Try block lands here. The delete is rolled back, and the
            ' exception is neither rethrown nor recorded. Execution then falls through to the row
            ' list and the InsertLabel call, so the captions are built and passed on whether or
            ' not the old rows were removed.
            cExecute.Rollback()
        End Try
        ''frm_MLeave
        j = 0
        ' j is set to zero on the line just above, before any row is written. Worked split:
        ' "Frm_MLeave,1,รหัส,Code" holds three commas and so four parts: the key Frm_MLeave, the
        ' item 1, the Thai caption, and Code. The key as stored starts with a capital F, while the
        ' marker comments read frm_MLeave. Only the quoted string goes into code_, so the key
        ' keeps the capital exactly as written.
        code_(add_J) = "Frm_MLeave,1,รหัส,Code"
        ' Items 2 and 3 are the leave-name captions for the Thai and the English name. Item 8
        ' holds a shorter leave-name caption under its own number, so the three are separate rows
        ' even though they share wording.
        code_(add_J) = "Frm_MLeave,2,ชื่อการลาไทย,์Leave Name Thai"
        code_(add_J) = "Frm_MLeave,3,ชื่อการลา อังกฤษ,Leave Name Eng"
        code_(add_J) = "Frm_MLeave,4,ตัวย่อ(1 ตัวอักษร),Abbreviation (1 letter)"
        ' Parentheses inside a caption are plain text and split nothing. Only commas separate
        ' fields, so this row still has four parts even though both of its texts carry a bracketed
        ' phrase.
        code_(add_J) = "Frm_MLeave,5,เป็นลาต่อเนื่อง(ลาเต็มวันในวันหยุดต่าง),Consecutive leaves (full-day leaves in any holidays)"
        code_(add_J) = "Frm_MLeave,6,รหัสย่อออกรายงาน,Abbreviation code for making report"
        code_(add_J) = "Frm_MLeave,7,ไม่หักเงิน,No deduction"
        code_(add_J) = "Frm_MLeave,8,ชื่อการลา,Leave Name"
        ' Frm_MLeave ends here at item 9, so its items run 1 to 9 with no gap. No row names its
        ' own slot: each assignment targets code_(add_J), so the slot a row takes is whatever
        ' add_J yields when that line runs, and nothing in the row text fixes it.
        code_(add_J) = "Frm_MLeave,9,ปิด,Close"
        ''frm_MLeave
        ''frmAddMemo
        code_(add_J) = "FrmAddMemo,1,ขอบเขต,Coverage"
        code_(add_J) = "FrmAddMemo,2,ทั้งหมด,All"
        code_(add_J) = "FrmAddMemo,3,รหัสพนักงาน,Employee code"
        code_(add_J) = "FrmAddMemo,4,เลือกกลุ่มข้อมูล,Choose data group"
        code_(add_J) = "FrmAddMemo,5,เลือกข้อมูล,Choose data"
        code_(add_J) = "FrmAddMemo,6,ถึง,To"
        code_(add_J) = "FrmAddMemo,7,รหัส,Code"
        code_(add_J) = "FrmAddMemo,8,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "FrmAddMemo,9,บันทึก,Save"
        code_(add_J) = "FrmAddMemo,10,ออก,Close"
        code_(add_J) = "FrmAddMemo,11,รูปแบบวันหยุดประจำปี,Form of annual holiday"
        ''frmAddMemo
        ''frmAddStatusInOut
        code_(add_J) = "frmAddStatusInOut,1,ลำดับ,No."
        code_(add_J) = "frmAddStatusInOut,2,สถานะ (ไทย),Status (in Thai)"
        code_(add_J) = "frmAddStatusInOut,3,สถานะ (อังกฤษ),Status (in English)"
        code_(add_J) = "frmAddStatusInOut,4,ไม่คิดเบี้ยขยัน,Not calculate diligent allowances"
        code_(add_J) = "frmAddStatusInOut,5,เพิ่ม,Add"
        code_(add_J) = "frmAddStatusInOut,6,ลบ,Delete"
        code_(add_J) = "frmAddStatusInOut,7,ออก,Close"
        ' Item 8 has the English text Setting status of time attendance. frmMain item 158 repeats
        ' that text, but the two are stored as separate rows, so editing one leaves the other
        ' unchanged.
        code_(add_J) = "frmAddStatusInOut,8,เพิ่มสถานะการรูดบัตร,Setting status of time attendance"
        ''frmAddStatusInOut
        ''frmAddTimeGroup
        code_(add_J) = "frmAddTimeGroup,1,รหัส,Code"
        code_(add_J) = "frmAddTimeGroup,2,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "frmAddTimeGroup,3,วันเวลา,DateTime"
        code_(add_J) = "frmAddTimeGroup,4,สถาณะ,Status"
        code_(add_J) = "frmAddTimeGroup,5,หมายเหตุ,Note"
        code_(add_J) = "frmAddTimeGroup,6,วันที่,Date"
        code_(add_J) = "frmAddTimeGroup,7,เวลา,Time"
        ''frmAddTimeGroup
        ''frmAddTimePerson
        code_(add_J) = "frmAddTimePerson,1,หมายเลขเครื่อง,No Machine"
        code_(add_J) = "frmAddTimePerson,2,วันที่,Date"
        code_(add_J) = "frmAddTimePerson,3,เพิ่ม,Add"
        code_(add_J) = "frmAddTimePerson,4,ลบ,Delete"
        code_(add_J) = "frmAddTimePerson,5,ปิด,Close"
        code_(add_J) = "frmAddTimePerson,6,รหัส,Code"
        code_(add_J) = "frmAddTimePerson,7,เวลา,Time"
        code_(add_J) = "frmAddTimePerson,8,สถาณะ,Status"
        code_(add_J) = "frmAddTimePerson,9,หมายเหตุ,Note"
        ''frmAddTimePerson
        ''frmAfterProcessDay
        code_(add_J) = "frmAfterProcessDay,1,ประวัติพนักงาน,Employee"
        code_(add_J) = "frmAfterProcessDay,2,รหัสพนักงาน,Code"
        code_(add_J) = "frmAfterProcessDay,3,ประมวลผล,Processing"
        code_(add_J) = "frmAfterProcessDay,4,วันที่,Date"
        code_(add_J) = "frmAfterProcessDay,5,ถึง,To"
        code_(add_J) = "frmAfterProcessDay,6,การแสดงผล,Show Display"
        code_(add_J) = "frmAfterProcessDay,7,วันที่,Date"
        code_(add_J) = "frmAfterProcessDay,8,ลำดับ,No."
        code_(add_J) = "frmAfterProcessDay,9,กะ,Shift"
        ' Worked split: "frmAfterProcessDay,10,เข้า,TimeIn" has three commas and gives four parts:
        ' the key, 10, the Thai caption, and TimeIn. Items 10 to 13 run in the order TimeIn,
        ' Timebreak-Out, Timebreak-In, TimeOut.
        code_(add_J) = "frmAfterProcessDay,10,เข้า,TimeIn"
        code_(add_J) = "frmAfterProcessDay,11,ออกพัก,Timebreak-Out"
        code_(add_J) = "frmAfterProcessDay,12,เข้าพัก,Timebreak-In"
        code_(add_J) = "frmAfterProcessDay,13,ออก,TimeOut"
        code_(add_J) = "frmAfterProcessDay,14,สาย,Late"
        code_(add_J) = "frmAfterProcessDay,15,ออกก่อนพัก,Early-Break"
        code_(add_J) = "frmAfterProcessDay,16,สายพัก,Late-Break"
        code_(add_J) = "frmAfterProcessDay,17,ออกก่อน,Early"
        code_(add_J) = "frmAfterProcessDay,18,ลาหักเงิน,Leave-Without pay"
        code_(add_J) = "frmAfterProcessDay,19,ลาไม่หักเงิน,Leave"
        code_(add_J) = "frmAfterProcessDay,20,นับขาดงาน,Absent"
        code_(add_J) = "frmAfterProcessDay,21,นับวันทำงาน,WorkDay"
        ' Item 22 writes its English text as OT6 with no space. frmAfterProcessMonth item 24
        ' writes OT 6 with a space. The rows are independent strings, so text that should match
        ' across the two keys has to be edited in both places.
        code_(add_J) = "frmAfterProcessDay,22,โอที6,OT6"
        code_(add_J) = "frmAfterProcessDay,23,โอที(ชม.)บาท,OT-Baht"
        code_(add_J) = "frmAfterProcessDay,24,โอทีบาท,OT-Baht"
        code_(add_J) = "frmAfterProcessDay,25,ค่ากะปกติ,Shift Allw."
        code_(add_J) = "frmAfterProcessDay,26,ค่ากะโอที,Shift OT Allw."
        code_(add_J) = "frmAfterProcessDay,27,ค่ากะเกินโอที,Shift Over OT Allw."
        code_(add_J) = "frmAfterProcessDay,28,ค่าอาหารปกติ,Food Allw."
        code_(add_J) = "frmAfterProcessDay,29,ค่าอาหารโอที,Food OT Allw."
        code_(add_J) = "frmAfterProcessDay,30,ค่าอาหารเกินโอที,Food Over OT Allw."
        ' Items 25 to 31 pair each allowance with its OT and over-OT variant: shift at 25 to 27,
        ' food at 28 to 30, and special at 31. Each variant is its own numbered row.
        code_(add_J) = "frmAfterProcessDay,31,เงินพิเศษเกินโอที,Special OT Allw."
        code_(add_J) = "frmAfterProcessDay,32,เงินควบกะ/ค่าเวร,Special"
        code_(add_J) = "frmAfterProcessDay,33,หมายเหตุ,Note"
        code_(add_J) = "frmAfterProcessDay,34,ชนิดโอที,Type OT"
        code_(add_J) = "frmAfterProcessDay,35,จ่ายโอที,OT pay"
        code_(add_J) = "frmAfterProcessDay,36,ผู้ประมวล,User Process"
        ''frmAfterProcessDay
        ''frmAfterProcessMonth
        code_(add_J) = "frmAfterProcessMonth,1,ประวัติพนักงาน,Employee record"
        code_(add_J) = "frmAfterProcessMonth,2,งวด,Period"
        code_(add_J) = "frmAfterProcessMonth,3,ชนิด,Type"
        code_(add_J) = "frmAfterProcessMonth,4,การแสดงผล,D isplay"
        code_(add_J) = "frmAfterProcessMonth,5,วันเริ่มงวด,Start period day"
        code_(add_J) = "frmAfterProcessMonth,6,วันทำงาน,Working hour"
        code_(add_J) = "frmAfterProcessMonth,7,วันขาดงาน,Absent"
        code_(add_J) = "frmAfterProcessMonth,8,วันหยุดปกติ,Holidays normal"
        code_(add_J) = "frmAfterProcessMonth,9,หยุดประจำปี,Annual holiday"
        code_(add_J) = "frmAfterProcessMonth,10,หยุดประจำปีไม่จ่ายเงิน,Annual holiday no payment"
        code_(add_J) = "frmAfterProcessMonth,11,นับวันหัก,Count deduct day"
        code_(add_J) = "frmAfterProcessMonth,12,เงินสาย,Late Baht"
        code_(add_J) = "frmAfterProcessMonth,13,ออกก่อน,Early"
        code_(add_J) = "frmAfterProcessMonth,14,เงินออกก่อน,Early  Baht"
        code_(add_J) = "frmAfterProcessMonth,15,วันลาหักเงิน,Leave without pay"
        code_(add_J) = "frmAfterProcessMonth,16,วันลาไม่หักเงิน,Leave with pay"
        code_(add_J) = "frmAfterProcessMonth,17,ค่ากะ,Shift payment"
        code_(add_J) = "frmAfterProcessMonth,18,ค่าอาหาร,Food allowances"
        code_(add_J) = "frmAfterProcessMonth,19,ควบกะ,Consecutive shifts payment"
        code_(add_J) = "frmAfterProcessMonth,20,รหัสพนักงาน,Employee Code"
        code_(add_J) = "frmAfterProcessMonth,21,ปี,Year"
        code_(add_J) = "frmAfterProcessMonth,22,เดือน,Month"
        code_(add_J) = "frmAfterProcessMonth,23,สาย,Late"
        ' Item 24 is written OT 6 with a space, where frmAfterProcessDay item 22 uses OT6.
        ' Matching the two texts means editing both rows.
        code_(add_J) = "frmAfterProcessMonth,24,โอทีนับชม.,OT 6"
        code_(add_J) = "frmAfterProcessMonth,25,โอทีบาท,OT Baht"
        ''frmAfterProcessMonth
        ''frmBeforeProcess
        code_(add_J) = "frmBeforeProcess,1,วันที่,Date"
        code_(add_J) = "frmBeforeProcess,2,หมายเหตุ,Remarks"
        code_(add_J) = "frmBeforeProcess,3,ครั้งที่ 1,No.1"
        code_(add_J) = "frmBeforeProcess,4,ครั้งที่ 2,No.2"
        code_(add_J) = "frmBeforeProcess,5,ครั้งที่ 3,No.3"
        code_(add_J) = "frmBeforeProcess,6,ครั้งที่ 4,No.4"
        code_(add_J) = "frmBeforeProcess,7,ครั้งที่ 5,No.5"
        code_(add_J) = "frmBeforeProcess,8,ครั้งที่ 6,No.6"
        code_(add_J) = "frmBeforeProcess,9,ครั้งที่ 7,No.7"
        code_(add_J) = "frmBeforeProcess,10,ครั้งที่ 8,No.8"
        ' Item 11 comes right after the No.1 to No.8 run. Its text has no count digit, so it
        ' stands apart from that run.
        code_(add_J) = "frmBeforeProcess,11,ครั้งที่รูด,No. of zipping card"
        code_(add_J) = "frmBeforeProcess,12,รหัสพนักงาน,Code"
        code_(add_J) = "frmBeforeProcess,13,วันที่,Date"
        code_(add_J) = "frmBeforeProcess,14,ถึง,To"
        code_(add_J) = "frmBeforeProcess,15,เพิ่มเวลา,Add Time"
        code_(add_J) = "frmBeforeProcess,16,บัตรสำรอง,Reserve card"
        code_(add_J) = "frmBeforeProcess,17,การแสดงเวลา,Show Time"
        code_(add_J) = "frmBeforeProcess,18,ประวัติพนักงาน,Employee"
        ''frmBeforeProcess
        ''frmCalDiligent
        code_(add_J) = "frmCalDiligent,1,เลือกช่วงวันที่,Choose date"
        code_(add_J) = "frmCalDiligent,2,ประเภทพนักงาน,Type Employee"
        code_(add_J) = "frmCalDiligent,3,เลือกเดือน/ปี,Choose mount/years"
        code_(add_J) = "frmCalDiligent,4,งวดก่อนหน้า,Before period"
        code_(add_J) = "frmCalDiligent,5,งวดปัจจุบัน,Current period"
        code_(add_J) = "frmCalDiligent,6,งวด,Period"
        code_(add_J) = "frmCalDiligent,7,ประมวลผล,Processing"
        code_(add_J) = "frmCalDiligent,8,ออก,Close"
        code_(add_J) = "frmCalDiligent,9,ปี,Year"
        code_(add_J) = "frmCalDiligent,10,เดือน,Month"
        code_(add_J) = "frmCalDiligent,11,คำนวนเบี้ยขยัน,Processing Diligent"
        ''frmCalDiligent
        ''frmCaseShowDay
        code_(add_J) = "frmCaseShowDay,1,กำหนดเงื่อนไขการแสดงผล,Set display criteria"
        code_(add_J) = "frmCaseShowDay,2,ออกก่อนตั้งแต่,Since Early out"
        code_(add_J) = "frmCaseShowDay,3,ตัวเลือก,Choice"
        code_(add_J) = "frmCaseShowDay,4,สายตั้งแต่,Since late"
        code_(add_J) = "frmCaseShowDay,5,เวลาเข้า,Check-in"
        code_(add_J) = "frmCaseShowDay,6,เวลาออก,Check-Out"
        code_(add_J) = "frmCaseShowDay,7,กะ,Shift"
        code_(add_J) = "frmCaseShowDay,8,ถึง,to"
        code_(add_J) = "frmCaseShowDay,9,นาที,minute"
        code_(add_J) = "frmCaseShowDay,10,ชั่วโมง:นาที,HH:MM"
        code_(add_J) = "frmCaseShowDay,11,ตกลง,Save"
        code_(add_J) = "frmCaseShowDay,12,ออก,Close"
        ''frmCaseShowDay
        ''frmChangePassword
        code_(add_J) = "frmChangePassword,1,เปลี่ยนรหัสผ่าน,Change password"
        code_(add_J) = "frmChangePassword,2,ผู้ใช้,User"
        code_(add_J) = "frmChangePassword,3,รหัสผ่านเก่า,Old Password"
        code_(add_J) = "frmChangePassword,4,รหัสผ่านใหม่,New Password"
        code_(add_J) = "frmChangePassword,5,ยืนยันรหัสผ่าน,Confirm Password"
        code_(add_J) = "frmChangePassword,6,บันทึก,Save"
        code_(add_J) = "frmChangePassword,7,ยกเลิก,Close"
        ''frmChangePassword
        ''frmObmevikHoliday
        code_(add_J) = "frmObmevikHoliday,1,กำหนดขอเปลี่ยนวันหยุด,Asking for change holiday specify"
        ' frmObmevikHoliday has items 1 to 8. The key is written frmObmevikHoliday, as in the section
        ' marker.
        code_(add_J) = "frmObmevikHoliday,2,วันที่ขอมาทำในวันหยุด,Change holiday"
        code_(add_J) = "frmObmevikHoliday,3,กะงานใหม่,New shiftwork"
        ' Item 4 gives the replacement-holiday caption, and item 3 the new shift. Both follow item
        ' 2, the date worked on a holiday, in numbering order.
        code_(add_J) = "frmObmevikHoliday,4,วันหยุดแทน,Holiday replace"
        code_(add_J) = "frmObmevikHoliday,5,หมายเหตุ,Remark"
        code_(add_J) = "frmObmevikHoliday,6,บันทึก,Save"
        code_(add_J) = "frmObmevikHoliday,7,ลบ,Delete"
        code_(add_J) = "frmObmevikHoliday,8,รหัส,Code"
        ''frmObmevikHoliday
        ''frmChangeShift
        code_(add_J) = "frmObmevikShift,1,ประวัติพนักงาน,Employee record"
        ' The key here is frmObmevikShift, not frmChangeShift as the section markers read; only the
        ' key string is stored. This form has items 1 to 10.
        code_(add_J) = "frmObmevikShift,2,รหัสพนักงาน,Emp.Code"
        code_(add_J) = "frmObmevikShift,3,กะงานเดิม,Ordinary shiftwork"
        code_(add_J) = "frmObmevikShift,4,กะงานใหม่,New shiftwork"
        code_(add_J) = "frmObmevikShift,5,วันที่เปลี่ยน,Date change"
        code_(add_J) = "frmObmevikShift,6,กะ,shift"
        code_(add_J) = "frmObmevikShift,7,หมายเหตุ,Note"
        code_(add_J) = "frmObmevikShift,8,วันที่,Date"
        ' Items 9 and 10 write the shift digit straight after the word, Shift1 and Shift2.
        ' frmOTbyUsersp items 11 and 12 place a space before the digit.
        code_(add_J) = "frmObmevikShift,9,กะ1,Shift1"
        code_(add_J) = "frmObmevikShift,10,กะ2,Shift2"
        ''frmChangeShift
        ''frmChangeShifttemplpate
        code_(add_J) = "frmObmevikShifttemplpate,1,บันทึก,Save"
        ' The key is frmObmevikShifttemplpate, spelled as shown, while the markers read
        ' frmChangeShifttemplpate. This form has items 1 to 8.
        code_(add_J) = "frmObmevikShifttemplpate,2,ลบ,Delete"
        code_(add_J) = "frmObmevikShifttemplpate,3,ออก,Close"
        ' Item 4 carries the English text Shift Master. frmsetShiftGroup item 1 uses the same
        ' text, stored under that key as a separate row.
        code_(add_J) = "frmObmevikShifttemplpate,4,แม่แบบกะงาน,Shift Master"
        code_(add_J) = "frmObmevikShifttemplpate,5,วันที่เริ่มการใช้,Start"
        code_(add_J) = "frmObmevikShifttemplpate,6,วันที่สิ้นสุด,to"
        code_(add_J) = "frmObmevikShifttemplpate,7,เก็บประวัติการใช้แม่แบบ,History Shift Templpate"
        code_(add_J) = "frmObmevikShifttemplpate,8,ชื่อแม่แบบ,Shift Name"
        ''frmChangeShifttemplpate
        ''frmCkDataProcessDay
        code_(add_J) = "frmCkDataProcessDay,1,วันที่,Date"
        code_(add_J) = "frmCkDataProcessDay,2,กะ,Shift"
        code_(add_J) = "frmCkDataProcessDay,3,เข้า,in"
        code_(add_J) = "frmCkDataProcessDay,4,ออก,out"
        code_(add_J) = "frmCkDataProcessDay,5,สาย,Late"
        code_(add_J) = "frmCkDataProcessDay,6,ออกก่อน,early"
        code_(add_J) = "frmCkDataProcessDay,7,ลาหักเงิน,Leave without pay"
        code_(add_J) = "frmCkDataProcessDay,8,ลาไม่หักเงิน,Leave with pay"
        code_(add_J) = "frmCkDataProcessDay,9,นับขาดงาน,Count unauthorised leave"
        code_(add_J) = "frmCkDataProcessDay,10,นับวันทำงาน,Count Working days"
        code_(add_J) = "frmCkDataProcessDay,11,หมายเหตุ,Note"
        ''frmCkDataProcessDay
        ''frmckLeaveWEB
        code_(add_J) = "frmckLeaveWEB,1,มีใบลาที่ต้องการอนุมัติ,Leave asking wait for Approve"
        code_(add_J) = "frmckLeaveWEB,2,ประเภทการคิดค่าจ้าง,Type Charge for wage"
        code_(add_J) = "frmckLeaveWEB,3,ไม่หักเงิน,No deduction"
        code_(add_J) = "frmckLeaveWEB,4,อนุมัติ,Approve"
        code_(add_J) = "frmckLeaveWEB,5,ไม่อนุมัติ,Not Approve"
        code_(add_J) = "frmckLeaveWEB,6,ชนิดการลา,Type of leave"
        code_(add_J) = "frmckLeaveWEB,7,สิทธิ์การลา,Rights of leave"
        ' Items 8 and 9 repeat the with-pay and without-pay captions that also appear as items 8
        ' and 9 of frmLeaveForm, each stored under its own key.
        code_(add_J) = "frmckLeaveWEB,8,ลาไม่หักเงิน,Leave with pay"
        code_(add_J) = "frmckLeaveWEB,9,ลาหักเงิน,Leave without pay"
        code_(add_J) = "frmckLeaveWEB,10,วันที่เริ่มลา,Starting date of leave"
        code_(add_J) = "frmckLeaveWEB,11,วันสิ้นสุดการลา,Ending date of leave"
        code_(add_J) = "frmckLeaveWEB,12,จำนวน,No."
        code_(add_J) = "frmckLeaveWEB,13,เริ่มเวลา,Starting time"
        code_(add_J) = "frmckLeaveWEB,14,ถึงเวลา,To"
        code_(add_J) = "frmckLeaveWEB,15,หมายเหตุ,Remark"
        ' Items 16 and 17 share their English texts with frmLeaveForm items 26 and 27, Opinion
        ' from Commander and Opinion from HR. Each is a separate row.
        code_(add_J) = "frmckLeaveWEB,16,ความเห็นผู้บังคับบัญชา,Opinion from Commander"
        code_(add_J) = "frmckLeaveWEB,17,ความเห็นของฝ่ายบุคคล,Opinion from HR"
        code_(add_J) = "frmckLeaveWEB,18,ผู้อนุมัติฝ่ายบุคคล,HR Approve"
        code_(add_J) = "frmckLeaveWEB,19,ตำแหน่ง,Position"
        code_(add_J) = "frmckLeaveWEB,20,เข้าสู่โปรแกรม,Reach a program"
        code_(add_J) = "frmckLeaveWEB,21,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "frmckLeaveWEB,22,รหัส,Code"
        code_(add_J) = "frmckLeaveWEB,23,บันทึก,Save"
        code_(add_J) = "frmckLeaveWEB,24,รวม,Total"
        ''frmckLeaveWEB
        ''frmConfig
        code_(add_J) = "frmConfig,1,การติดตั้งค่าติดต่อฐานข้อมูล,Setting database connection"
        code_(add_J) = "frmConfig,2,ตรวจสอบการติดต่อฐานข้อมูล,Check database connection"
        code_(add_J) = "frmConfig,3,ตั้งค่า,Set up"
        code_(add_J) = "frmConfig,4,ยกเลิก,Cancle"
        ''frmConfig
        ''frmConfigCompany
        code_(add_J) = "frmConfigCompany,1,จำนวนชั่วโมงการทำงาน/วัน,No. of working hours / day"
        code_(add_J) = "frmConfigCompany,2,รายวัน,Daily"
        code_(add_J) = "frmConfigCompany,3,รายเดือน,Monthly"
        code_(add_J) = "frmConfigCompany,4,ฐานวัน,Day base"
        code_(add_J) = "frmConfigCompany,5,ชั่วโมง/วัน,Hours/day"
        code_(add_J) = "frmConfigCompany,6,วัน/เดือน,Days/month"
        code_(add_J) = "frmConfigCompany,7,อัตราค่าแรงโอที,OT payment rate"
        code_(add_J) = "frmConfigCompany,8,ระดับที่ 1,Level 1"
        code_(add_J) = "frmConfigCompany,9,ระดับที่ 2,Level 2"
        code_(add_J) = "frmConfigCompany,10,ระดับที่ 3,Level 3"
        code_(add_J) = "frmConfigCompany,11,ระดับที่ 4,Level 4"
        code_(add_J) = "frmConfigCompany,12,ระดับที่ 5,Level 5"
        code_(add_J) = "frmConfigCompany,13,แรง,Working hours"
        code_(add_J) = "frmConfigCompany,14,การไม่รูดบัตรเข้าออก,No zipping card for check-in/out"
        code_(add_J) = "frmConfigCompany,15,เฉพาะพนักงานที่มีกำหนดการเช็คเข้าเช็คออก,Only employee with check-in and check-out"
        code_(add_J) = "frmConfigCompany,16,แจ้งเตือนและนับวันทำงาน,warning/count for working days"
        code_(add_J) = "frmConfigCompany,17,แจ้งเตือนและหักวันทำงานครึ่งวัน,warning/deduct half working day"
        code_(add_J) = "frmConfigCompany,18,แจ้งเตือนและหักวันทำงานเต็มวัน,warning/deduct full working day"
        code_(add_J) = "frmConfigCompany,19,การคิดเงินสาย/ออกก่อน,Charge for lateness / early check-out"
        ' Item 20 holds a long Thai sentence with no commas, so it stays one field. A comma typed
        ' into such a sentence would add a field and push the English text out of the fourth
        ' position.
        code_(add_J) = "frmConfigCompany,20,เมื่องวดการจ่ายเงินเดือนมีการปรับเงินในงวดนั้นจะคิดเงิน,Fine for that period will be charged"
        code_(add_J) = "frmConfigCompany,21,ก่อนปรับ,Pre-fine"
        code_(add_J) = "frmConfigCompany,22,หลังปรับ,Post-fine"
        code_(add_J) = "frmConfigCompany,23,รูปแบบการประมวลผล,Processing format"
        code_(add_J) = "frmConfigCompany,24,เพิ่มเติม,Additional"
        code_(add_J) = "frmConfigCompany,25,แสดงหมายเหตุการลา,remark for time off"
        code_(add_J) = "frmConfigCompany,26,แสดงข้อความลา หักเงิน,message time off with charge"
        code_(add_J) = "frmConfigCompany,27,ไม่แสดงเวลา การลาหลังการประมวลผล,message Leave"
        code_(add_J) = "frmConfigCompany,28,หมายเลขเครื่องบันทึกเวลา,No.machine"
        code_(add_J) = "frmConfigCompany,29,ตั้งชื่อเงินพิเศษ/การคิดเงินพิเศษ,Name / calculate special allowances"
        code_(add_J) = "frmConfigCompany,30,เงินพิเศษจะจ่ายตามวันที่มาทำงานจริงของพนักงาน,Special actual working days"
        ' Items 33 to 36 list the half-day and payment choices in the order half-day working,
        ' full-day, half-day, no payment. Items 37 to 40 follow with the holiday and late rules.
        code_(add_J) = "frmConfigCompany,31,เงินพิเศษ 1,Special allowances 1"
        code_(add_J) = "frmConfigCompany,32,ชื่อเงินพิเศษ,Name of special"
        code_(add_J) = "frmConfigCompany,33,มาทำงานครึ่งวัน,Half-day working"
        code_(add_J) = "frmConfigCompany,34,จ่ายเงินเต็มวัน,Full-day"
        code_(add_J) = "frmConfigCompany,35,จ่ายเงินครึ่งวัน,Half-day"
        code_(add_J) = "frmConfigCompany,36,ไม่จ่ายเงิน,No payment"
        code_(add_J) = "frmConfigCompany,37,จ่ายวันหยุด,Pay for holiday"
        code_(add_J) = "frmConfigCompany,38,จ่ายวันหยุดประจำปี,Pay for anuual holiday"
        code_(add_J) = "frmConfigCompany,39,จ่ายเมื่อทำโอวันหยุด,working OT on holiday"
        code_(add_J) = "frmConfigCompany,40,สาย/ออกก่อนไม่จ่ายเงิน,No payment as late/early"
        ''frmConfigCompany
        ''frmConfigCutTime
        code_(add_J) = "frmConfigCutTime,1,ปัดสาย,Round up for lateness"
        code_(add_J) = "frmConfigCutTime,2,ออกก่อน,Early check-out"
        code_(add_J) = "frmConfigCutTime,3,โอที,OT"
        code_(add_J) = "frmConfigCutTime,4,รวมสายส่งระบบเงินเดือน,Include payroll transmission"
        code_(add_J) = "frmConfigCutTime,5,การนับเวลาสาย,Counting for lateness time"
        code_(add_J) = "frmConfigCutTime,6,นับสายที่นาทีแรกเข้างาน,Counting late at the first minute of check-in"
        code_(add_J) = "frmConfigCutTime,7,ปัดเศษเวลาสาย/วัน,Round up late time / day"
        code_(add_J) = "frmConfigCutTime,8,ปัดเฉพาะเศษที่เกินชั่วโมง,Exceed one hour round up"
        code_(add_J) = "frmConfigCutTime,9,รวมทั้งหมดทุกนาทีแล้วปัด,Sum all minutes and round up then"
        code_(add_J) = "frmConfigCutTime,10,สายเกินเวลาคิดเป็นขาดงาน,Setting late minutes as unauthorised leave"
        code_(add_J) = "frmConfigCutTime,11,สายเกิน,Late over"
        code_(add_J) = "frmConfigCutTime,12,นาที,Minute"
        code_(add_J) = "frmConfigCutTime,13,ไม่นับครั้งสาย,Not count no. of lateness"
        code_(add_J) = "frmConfigCutTime,14,ตัดเวลาสายทิ้ง,Cut off late time"
        code_(add_J) = "frmConfigCutTime,15,กรณีคิดเป็นขาดงาน,Count as unauthorised leave"
        code_(add_J) = "frmConfigCutTime,16,คิดเป็นขาด,Absence"
        code_(add_J) = "frmConfigCutTime,17,นาที,minute"
        code_(add_J) = "frmConfigCutTime,18,คิดเป็นขาดงานตามนาทีที่สาย,Count as unauthorised leave  by late minutes"
        code_(add_J) = "frmConfigCutTime,19,สายสะสม/งวด,Accumulative lateness / period"
        code_(add_J) = "frmConfigCutTime,20,นับครั้งหักสาย/งวด,Count no. of late check-in / period"
        code_(add_J) = "frmConfigCutTime,21,ใช้นับครั้งหักสาย,Use no. of late check-in"
        code_(add_J) = "frmConfigCutTime,22,คิดเป็นเวลา,Charge per minute"
        code_(add_J) = "frmConfigCutTime,23,เหมาเป็นบาท,Charge in baht tems"
        code_(add_J) = "frmConfigCutTime,24,การนับเวลาออกก่อน เกินเวลาคิดเป็นขาดงาน,Count for early check-out"
        code_(add_J) = "frmConfigCutTime,25,ออกก่อนเกิน,Early check-out exceeds"
        code_(add_J) = "frmConfigCutTime,26,นาที,Minutes"
        code_(add_J) = "frmConfigCutTime,27,ไม่นับครั้งออกก่อน,Excluding any early check-out"
        code_(add_J) = "frmConfigCutTime,28,ตัดเวลาออกก่อนทิ้ง,Cut off any early check-out"
        code_(add_J) = "frmConfigCutTime,29,ออกก่อนสะสม/งวด,Accumulative early check-out / period"
        code_(add_J) = "frmConfigCutTime,30,คิดเป็นขาด,Treat as unauthorised leave for"
        code_(add_J) = "frmConfigCutTime,31,นับครั้งหักออกก่อน/งวด,Counting for no. of early check-out / period"
        code_(add_J) = "frmConfigCutTime,32,ใช้นับครั้งหักออกก่อน,Use no. of early check-out"
        code_(add_J) = "frmConfigCutTime,33,ปัดเศษเวลาโอที/วัน,Round up OT working / day"
        code_(add_J) = "frmConfigCutTime,34,ปัดเศษโอที,Round up OT working"
        code_(add_J) = "frmConfigCutTime,35,รวมออกก่อนส่งระบบเงินเดือน,Sum before sending to payroll system"
        code_(add_J) = "frmConfigCutTime,36,ปัดเศษเวลาออกก่อน / วัน,Roundup early check-out / day"
        ' Items 37 and 38 repeat items 8 and 9 word for word in both languages. One pair serves
        ' lateness and the other early check-out, and editing one pair leaves the other unchanged.
        code_(add_J) = "frmConfigCutTime,37,ปัดเฉพาะเศษที่เกินชั่วโมง,Exceed one hour round up"
        code_(add_J) = "frmConfigCutTime,38,รวมทั้งหมดทุกนาทีแล้วปัด,Sum all minutes and round up then"
        code_(add_J) = "frmConfigCutTime,39,ปัดเศษเวลาออกก่อน / งวด,Roundup early check-out / Period"
        code_(add_J) = "frmConfigCutTime,40,ปัดเศษเวลาโอที/งวด,Round up OT working / Period"
        ' Item 41 carries the longest texts in this group, a Thai sentence and an English
        ' sentence. Neither contains a comma, so the row still has exactly four parts.
        code_(add_J) = "frmConfigCutTime,41,การประมวลผลส่งระบบเงินเดือนไม่ต้องการแยกโอที วันหยุดออกจากวันปกติ,Processing to payroll system without OT and holidays separated from normal days"
        code_(add_J) = "frmConfigCutTime,42,ใช้นับครั้ง หักสาย + ออกก่อน / งวด,Use no. of late check-in + Early check-out / period"
        code_(add_J) = "frmConfigCutTime,43,คิดเป็นขาดงานตามนาทีทิ่ออกก่อน,Count as unauthorised leave  by Early minutes"
        ' Items 44 and 45 differ only in the digit inside each text, 1 and 2, in both the Thai and
        ' the English field.
        code_(add_J) = "frmConfigCutTime,44,ปัดเศษโอทีแบบ 1,Cut OT type 1"
        code_(add_J) = "frmConfigCutTime,45,ปัดเศษโอทีแบบ 2,Cut OT type 2"
        ''frmConfigCutTime
        ''frmConfigHoliday
        code_(add_J) = "frmConfigHoliday,1,ตารางวันหยุดประจำปี,Annual holiday schedule"
        code_(add_J) = "frmConfigHoliday,2,รูปแบบวันหยุดประจำปี,Format annual holiday"
        code_(add_J) = "frmConfigHoliday,3,วันหยุดประจำปี,Annual holiday"
        code_(add_J) = "frmConfigHoliday,4,หมายเหตุวันหยุดประจำปี,Remarks on annual holiday"
        ''frmConfigHoliday
        ''frmConfigLeaveTime
        code_(add_J) = "frmConfigLeaveTime,1,ระดับ 1,Level 1"
        code_(add_J) = "frmConfigLeaveTime,2,ระดับ 2,Level 2"
        code_(add_J) = "frmConfigLeaveTime,3,ระดับ 3,Level 3"
        code_(add_J) = "frmConfigLeaveTime,4,ระดับ 4,Level 4"
        code_(add_J) = "frmConfigLeaveTime,5,ระดับ 5,Level 5"
        code_(add_J) = "frmConfigLeaveTime,6,ระดับ 6,Level 6"
        code_(add_J) = "frmConfigLeaveTime,7,ลา,Leave"
        code_(add_J) = "frmConfigLeaveTime,8,จำนวนวัน,No. Of day"
        code_(add_J) = "frmConfigLeaveTime,9,จำนวนชั่วโมง,No. Of hours"
        code_(add_J) = "frmConfigLeaveTime,10,จำนวนนาที,No. Of Minutes"
        code_(add_J) = "frmConfigLeaveTime,11,เป็นลาที่ได้ครั้งเดียว,Leave has once"
        code_(add_J) = "frmConfigLeaveTime,12,เริ่มนับการลาสะสม,Start counting accumulative leaves"
        code_(add_J) = "frmConfigLeaveTime,13,การลาพักร้อน,Statutory holiday"
        code_(add_J) = "frmConfigLeaveTime,14,การลาอื่น,Leave other"
        code_(add_J) = "frmConfigLeaveTime,15,กำหนดวันที่เริ่มแสดงใบลา,Set display start date of leave"
        ''frmConfigLeaveTime
        ''frmConfigPeriod
        code_(add_J) = "frmConfigPeriod,1,ปี,Year"
        code_(add_J) = "frmConfigPeriod,2,เดือน,Month"
        code_(add_J) = "frmConfigPeriod,3,เริ่มวันทำงาน (รายวัน),Starting date (daily)"
        code_(add_J) = "frmConfigPeriod,4,ถึงวันที่,Ending date"
        code_(add_J) = "frmConfigPeriod,5,เริ่มวันทำโอที (รายวัน),OT starting date (daily)"
        code_(add_J) = "frmConfigPeriod,6,ถึงวันที่,Ending date"
        code_(add_J) = "frmConfigPeriod,7,หมายเหตุ,Remarks"
        code_(add_J) = "frmConfigPeriod,8,งวด,Period"
        code_(add_J) = "frmConfigPeriod,9,เริ่มวันทำงาน (รายเดือน),Starting date (monthly)"
        code_(add_J) = "frmConfigPeriod,10,ถึงวันที่,Ending date"
        code_(add_J) = "frmConfigPeriod,11,เริ่มวันทำโอที (รายเดือน),OT starting date (monthly)"
        code_(add_J) = "frmConfigPeriod,12,ถึงวันที่,Ending date"
        code_(add_J) = "frmConfigPeriod,13,ตั้งค่างวดการจ่ายเงิน,Setting Period Payment"
        ''frmConfigPeriod
        ''frmConfigShift
        code_(add_J) = "frmConfigShift,1,กะงาน,Shiftwork"
        code_(add_J) = "frmConfigShift,2,ชื่อกะ,Shift title"
        code_(add_J) = "frmConfigShift,3,เริ่มการรูดบัตร,Start zipping card"
        code_(add_J) = "frmConfigShift,4,เทียบเวลาเข้าออก,Compare check-in/Out"
        code_(add_J) = "frmConfigShift,5,เวลาเข้างาน,Start working time"
        code_(add_J) = "frmConfigShift,6,ชั่วโมงการทำงาน/วัน,Working hours / day"
        code_(add_J) = "frmConfigShift,7,รวมเวลาพัก,Sum of break time"
        code_(add_J) = "frmConfigShift,8,โอทีรายเดือน,Monthly OT"
        code_(add_J) = "frmConfigShift,9,โอทีรายวัน,Daily OT"
        code_(add_J) = "frmConfigShift,10,ทำโอทีวันหยุดได้,Work on holiday OT"
        code_(add_J) = "frmConfigShift,11,รายวัน,Daily"
        code_(add_J) = "frmConfigShift,12,รายเดือน,Monthly"
        code_(add_J) = "frmConfigShift,13,ค่ากะ,Shift"
        code_(add_J) = "frmConfigShift,14,ค่าอาหาร,Food"
        code_(add_J) = "frmConfigShift,15,ลา,Leaves"
        code_(add_J) = "frmConfigShift,16,ทำโอทีต่อเนื่อง,Continuous OT working"
        code_(add_J) = "frmConfigShift,17,ก่อน,Before"
        code_(add_J) = "frmConfigShift,18,นาที,Min"
        code_(add_J) = "frmConfigShift,19,ค่าอาหาร,Food"
        code_(add_J) = "frmConfigShift,20,หลัง,After"
        ' Item 21 keeps a bracketed phrase inside its Thai text. Item 26 holds two spaces in its
        ' Thai text. Neither contains a comma, so both rows split into four parts.
        code_(add_J) = "frmConfigShift,21,เงินพิเศษถ้าทำเกินโอที เกินเวลา (เฉพาะหลังเลิกงาน),Special allowances in case work longer than OT"
        code_(add_J) = "frmConfigShift,22,นาที,Minutes"
        code_(add_J) = "frmConfigShift,23,เลิกงาน,Time Out"
        code_(add_J) = "frmConfigShift,24,สาย,Late"
        code_(add_J) = "frmConfigShift,25,ออกก่อน,Early"
        code_(add_J) = "frmConfigShift,26,ถ้าทำเกินโอทีรวมทั้งวัน  เกินเวลา,All OT Over"
        code_(add_J) = "frmConfigShift,27,พัก,Break"
        code_(add_J) = "frmConfigShift,28,พัก,Break"
        code_(add_J) = "frmConfigShift,29,การคิดโอที (ชม),Charge for OT (hours)"
        code_(add_J) = "frmConfigShift,30,กะงานปกติ,Regular shiftwork"
        code_(add_J) = "frmConfigShift,31,นับชั่วโมงการทำงาน,Counting for working hours"
        code_(add_J) = "frmConfigShift,32,เริ่มนับสาย,Start counting for lateness"
        code_(add_J) = "frmConfigShift,33,เริ่มเช็คเวลาเข้างาน,Start check-in time"
        code_(add_J) = "frmConfigShift,34,เวลาต่อกะที่ไม่ต้องรูดบัตร,Continue shift without zipping card"
        ''frmConfigShift
        ''frmConfigSp
        code_(add_J) = "frmConfigSp,1,รหัส,Code"
        code_(add_J) = "frmConfigSp,2,ชื่อเงินพิเศษ,Name of special allowance"
        code_(add_J) = "frmConfigSp,3,การจ่ายเงิน,Payment period"
        code_(add_J) = "frmConfigSp,4,จ่ายวันหยุด,Pay for holiday"
        code_(add_J) = "frmConfigSp,5,จ่ายวันหยุดประจำปี,Pay for anuual holiday"
        code_(add_J) = "frmConfigSp,6,มีลาไม่จ่ายเงิน,No payment if leaves"
        code_(add_J) = "frmConfigSp,7,จ่ายเมื่อทำโอวันหยุด,Pay when working overtime on holiday"
        code_(add_J) = "frmConfigSp,8,รหัสส่งเงินเดือน,Send payroll code"
        code_(add_J) = "frmConfigSp,9,สาย/ออกก่อนไม่จ่ายเงิน,No payment as lateness / early check-out"
        ''frmConfigSp
        ''frmDBF_Word
        code_(add_J) = "frmDBF_Word,1,รหัส,Code"
        code_(add_J) = "frmDBF_Word,2,ชื่อ,Name"
        code_(add_J) = "frmDBF_Word,3,นามสกุล,Surname"
        code_(add_J) = "frmDBF_Word,4,รายงาน,Report"
        code_(add_J) = "frmDBF_Word,5,ลบ,Delete"
        code_(add_J) = "frmDBF_Word,6,ออก,Close"
        code_(add_J) = "frmDBF_Word,7,สร้างรายงาน,Create Report"
        code_(add_J) = "frmDBF_Word,8,เปิดรายงาน,Open Word"
        code_(add_J) = "frmDBF_Word,9,บันทึก,Save"
        code_(add_J) = "frmDBF_Word,10,ใส่ชื่อรายงาน,Input Report Name"
        code_(add_J) = "frmDBF_Word,11,ส่งข้อมูลออก,Export Data"
        ''frmDBF_Word
        ''frmDiligent
        code_(add_J) = "frmDiligent,1,คำนวณเบี้ยขยัน,Calculate diligent allowances"
        code_(add_J) = "frmDiligent,2,กำหนดกลุ่มเบี้ยขยัน,Set group diligent allowances"
        code_(add_J) = "frmDiligent,3,ประมวลผลเบี้ยขยัน,Diligent allowances Processing"
        code_(add_J) = "frmDiligent,4,รหัสเบี้ยขยัน,Diligent allowances code"
        code_(add_J) = "frmDiligent,5,ระดับ,Level"
        code_(add_J) = "frmDiligent,6,โอนเบี้ยขยันเข้ารายการได้ (ส่งเงินเดือน),Transfer diligent allowances to record income (send payroll)"
        code_(add_J) = "frmDiligent,7,เงินเบี้ยขยัน,Diligent allowances money"
        code_(add_J) = "frmDiligent,8,หมายเหตุ,Remark"
        code_(add_J) = "frmDiligent,9,วันเริ่มงาน,Starting date"
        code_(add_J) = "frmDiligent,10,วันครบทดลองงาน,End of probation date"
        code_(add_J) = "frmDiligent,11,ปี,Year"
        code_(add_J) = "frmDiligent,12,เดือน,Month"
        code_(add_J) = "frmDiligent,13,งวด,Period"
        code_(add_J) = "frmDiligent,14,ตั้งค่าเบี้ยขยัน,Config diligent allowances"
        code_(add_J) = "frmDiligent,15,บันทึกการแก้ไข,Save Edit data"
        code_(add_J) = "frmDiligent,16,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "frmDiligent,17,เบี้ยขยัน,Diligent"
        code_(add_J) = "frmDiligent,18,อัตราคงที่,Fixed rate"
        ' Item 19 includes a percent sign in both texts. Item 26 mixes the Latin letters OT into
        ' its Thai text. Both are plain text inside single fields.
        code_(add_J) = "frmDiligent,19,อัตราคงที่%ของแรง,Fixed rate % of working hours"
        code_(add_J) = "frmDiligent,20,อัตราการเปลี่ยนแปลง,Change rate"
        code_(add_J) = "frmDiligent,21,เงื่อนไขเป็นครั้ง,Temporary criteria"
        code_(add_J) = "frmDiligent,22,ขาดงาน,Absent"
        code_(add_J) = "frmDiligent,23,ลืมรูดเข้า,Forget  TimeIn"
        code_(add_J) = "frmDiligent,24,ลืมรูดเข้าเที่ยง,Time in break"
        code_(add_J) = "frmDiligent,25,ลืมรูดออกเที่ยง,Time out break"
        code_(add_J) = "frmDiligent,26,ขาด OT,OT absent"
        code_(add_J) = "frmDiligent,27,สายครั้ง,late No."
        code_(add_J) = "frmDiligent,28,สายเที่ยง,Late break"
        code_(add_J) = "frmDiligent,29,ออกก่อน,Early Timeout"
        code_(add_J) = "frmDiligent,30,ออกก่อนเที่ยงครั้ง,Early Break"
        ' Items 31 to 34 repeat the late and early captions of items 27 to 30 with (mm) added in
        ' English, giving a separate row for each minute total.
        code_(add_J) = "frmDiligent,31,สายรวมนาที,late (mm)"
        code_(add_J) = "frmDiligent,32,สายเที่ยงรวมนาที,Late Break (mm)"
        code_(add_J) = "frmDiligent,33,ออกก่อนรวมนาที,Early  (mm)"
        code_(add_J) = "frmDiligent,34,ออกก่อนเที่ยงรวมนาที,Early break (mm)"
        code_(add_J) = "frmDiligent,35,บาท,Baht"
        code_(add_J) = "frmDiligent,36,ลืมรูดออก,Forget TimeOut"
        ''frmDiligent
        ''frmExcel
        code_(add_J) = "frmExcel,1,ส่งออก Excel,Export to excel"
        code_(add_J) = "frmExcel,2,เลือก Column ที่ต้องการส่งออก,Choose column to export"
        code_(add_J) = "frmExcel,3,ชื่อ Column,Column Name"
        code_(add_J) = "frmExcel,4,เงื่อนไข,Case"
        code_(add_J) = "frmExcel,5,บันทึกไฟล์,Save File"
        code_(add_J) = "frmExcel,6,เปิดไฟล์,Open File"
        code_(add_J) = "frmExcel,7,ต่อไป >>,Next >>"
        code_(add_J) = "frmExcel,8,ยกเลิก,Cancel"
        code_(add_J) = "frmExcel,9,ลบ,Delete"
        ''frmExcel
        ''frmGroupReport
        code_(add_J) = "frmGroupReport,1,กลุ่มข้อมูล,Data group"
        code_(add_J) = "frmGroupReport,2,กลุ่ม 1,Group 1"
        code_(add_J) = "frmGroupReport,3,กลุ่ม 2,Group 2"
        code_(add_J) = "frmGroupReport,4,กลุ่ม 3,Group 3"
        code_(add_J) = "frmGroupReport,5,รูปแบบการจัดกลุ่มข้อมูล,Type data group"
        code_(add_J) = "frmGroupReport,6,เพิ่ม,Add"
        code_(add_J) = "frmGroupReport,7,บันทึก,Save"
        code_(add_J) = "frmGroupReport,8,ลบ,Delete"
        code_(add_J) = "frmGroupReport,9,ออก,Close"
        ''frmGroupReport
        ''frmImportExcelOT
        code_(add_J) = "frmImportExcelOT,1,รับข้อมูลโอที,Receive OT data"
        code_(add_J) = "frmImportExcelOT,2,รับข้อมูลเข้า,Load data"
        ' The Thai field of item 3 is a single space, so the row still has four parts and the
        ' third part is not empty. The English field carries a sample line of the import format
        ' with spaces but no commas inside it, which keeps the whole sample in one field.
        code_(add_J) = "frmImportExcelOT,3, ,Format Text.CSV (W43015 E 2005-1-01 17:05 20:05 03:00)"
        ''frmImportExcelOT
        ''frmImportLeaveHistory
        code_(add_J) = "frmImportLeaveHistory,1,การโอนข้อมูลการลาสะสม,Transfer accumulative leaves data"
        code_(add_J) = "frmImportLeaveHistory,2,ปีลาสะสมใส่ XXXX เป็นปีค.ศ.,Accumulative leaves  year put XXXX Christian Era"
        code_(add_J) = "frmImportLeaveHistory,3,เลือกไฟลล์ข้อมูล,Choose data file"
        code_(add_J) = "frmImportLeaveHistory,4,โอนข้อมูลเสร็จเรียบร้อย,Transfer data succeed"
        code_(add_J) = "frmImportLeaveHistory,5,ปีลาสะสม,Accumulative leaves  year"
        code_(add_J) = "frmImportLeaveHistory,6,ลบข้อมูลการลาสะสม,Delete accumulative leaves data"
        code_(add_J) = "frmImportLeaveHistory,7,ต้องการลบข้อมูลหรือไม่,Do you want to delete data"
        code_(add_J) = "frmImportLeaveHistory,8,ออก,Close"
        ''frmImportLeaveHistory
        ''frmImportSummer
        code_(add_J) = "frmImportSummer,1,การโอนสิทธิ์พักร้อน,Statutory holiday transfer"
        code_(add_J) = "frmImportSummer,2,ปีลาสะสม,Year of accumulative leaves"
        code_(add_J) = "frmImportSummer,3,ปีพักร้อนใส่  XXXX  เป็นปี ค.ศ.,Holiday year put XXXX Christian Era"
        code_(add_J) = "frmImportSummer,4,รูปแบบข้อมูล,Type of data File Csv"
        code_(add_J) = "frmImportSummer,5,รูปแบบ,Type"
        code_(add_J) = "frmImportSummer,6,ตัวอย่าง,Example"
        code_(add_J) = "frmImportSummer,7,เลือกไฟลล์ข้อมูล,Choose data file"
        code_(add_J) = "frmImportSummer,8,ลบข้อมูลการลาพักร้อน,Delete statutory holiday data"
        code_(add_J) = "frmImportSummer,9,ออก,Close"
        code_(add_J) = "frmImportSummer,10,สิทธิ์เก่า,Old Rights"
        code_(add_J) = "frmImportSummer,11,สิทธิ์ใหม่,New Rights"
        ' Counting commas, item 12 splits into six parts, not four. After the key and number come
        ' three Thai pieces, and the English text sits in the sixth part. The three Thai pieces
        ' line up with the three words named in the English text: EmpCode, New Rights and Old
        ' Rights.
        code_(add_J) = "frmImportSummer,12,รหัส,สิทธิ์ใหม่,สิทธิ์เก่าโอนมา,EmpCode New Rights Old Rights"
        ' Item 13 has the same six-part shape. Its second and third Thai pieces are identical, as
        ' are the two matching Day-Hour-Minute words in the English text.
        code_(add_J) = "frmImportSummer,13,รหัส,วัน-ชั่วโมง-นาที,วัน-ชั่วโมง-นาที,EmpCode Day-Hour-Minute Day-Hour-Minute"
        ''frmImportSummer
        ''frmImportTime
        code_(add_J) = "frmImportTime,1,รูปแบบข้อมูลเครื่องรูดบัตร,Format data from time attendance machine"
        code_(add_J) = "frmImportTime,2,ชื่อเครื่องรูดบัตร,Name of  machine"
        code_(add_J) = "frmImportTime,3,ตำแหน่ง,Position"
        code_(add_J) = "frmImportTime,4,รหัสพนักงาน,Employee code"
        code_(add_J) = "frmImportTime,5,วันที่,Date"
        code_(add_J) = "frmImportTime,6,เดือน,Month"
        code_(add_J) = "frmImportTime,7,ปี,Year"
        code_(add_J) = "frmImportTime,8,ชั่วโมง,Hour"
        code_(add_J) = "frmImportTime,9,นาที,Minute"
        code_(add_J) = "frmImportTime,10,เครื่องรูดบัตร,Time attendance machine"
        code_(add_J) = "frmImportTime,11,ข้อมูลเพิ่มเติม,Additional data"
        code_(add_J) = "frmImportTime,12,ย้ายข้อมูล textfile,Move textfile data"
        code_(add_J) = "frmImportTime,13,ที่เก็บไฟล์ข้อมูล,Data files"
        code_(add_J) = "frmImportTime,14,หมายเหตุ,Remarks"
        code_(add_J) = "frmImportTime,15,ตรวจสอบตำแหน่งข้อมูล,Check for data location"
        code_(add_J) = "frmImportTime,16,รับข้อมูลเข้า,Load"
        ''frmImportTime
        ''frmLeaveForm
        code_(add_J) = "frmLeaveForm,1,รหัสพนักงาน,Employee code"
        code_(add_J) = "frmLeaveForm,2,เลขที่เอกสาร,No. of document"
        code_(add_J) = "frmLeaveForm,3,ความประสงค์ขอลา,Purpose of leave"
        code_(add_J) = "frmLeaveForm,4,วันที่บันทึกการลา,Date of leave record"
        code_(add_J) = "frmLeaveForm,5,เหตุผลในการลา,Leave reason"
        code_(add_J) = "frmLeaveForm,6,สรุปการลา,Leave summary"
        code_(add_J) = "frmLeaveForm,7,สิทธิการลาที่ลาได้,Rights for leave"
        code_(add_J) = "frmLeaveForm,8,ลาไม่หักเงิน,Leave with pay"
        code_(add_J) = "frmLeaveForm,9,ลาหักเงิน,Leave without pay"
        code_(add_J) = "frmLeaveForm,10,รวม,Total"
        code_(add_J) = "frmLeaveForm,11,ชนิดการลา,Type of leave"
        code_(add_J) = "frmLeaveForm,12,วันที่,Date"
        code_(add_J) = "frmLeaveForm,13,ลาเต็มวัน,Full-day leave"
        code_(add_J) = "frmLeaveForm,14,ลาช่วงเวลา,Part-time leave"
        ' Items 13 to 16 list the leave spans in order: full day, part time, first half and second
        ' half.
        code_(add_J) = "frmLeaveForm,15,ลาครึ่งวันแรก,First-half day leave"
        code_(add_J) = "frmLeaveForm,16,ลาครึ่งวันหลัง,Second-half day leave"
        code_(add_J) = "frmLeaveForm,17,ถึง,To"
        code_(add_J) = "frmLeaveForm,18,เริ่มเวลา,Starting time"
        code_(add_J) = "frmLeaveForm,19,รวมจำนวน,Total"
        code_(add_J) = "frmLeaveForm,20,วัน,days"
        code_(add_J) = "frmLeaveForm,21,ลาไม่หักเงิน,Leave with pay"
        code_(add_J) = "frmLeaveForm,22,ลาหักเงิน,Leave without pay"
        code_(add_J) = "frmLeaveForm,23,ไม่แสดงลาที่ลบแล้ว,Not display removed leave"
        code_(add_J) = "frmLeaveForm,24,เริ่มวัน,Starting date of leave"
        code_(add_J) = "frmLeaveForm,25,ลา,Leave"
        code_(add_J) = "frmLeaveForm,26,ความเห็นผู้บังคับบัญชา,Opinion from Commander"
        code_(add_J) = "frmLeaveForm,27,ความเห็นของฝ่ายบุคคล,Opinion from HR"
        code_(add_J) = "frmLeaveForm,28,ใบรับรองแพทย์,Doctor guarantee"
        code_(add_J) = "frmLeaveForm,29,ประวัติพนักงาน,Employees"
        ''frmLeaveForm
        ''frmLoadShiftformText
        code_(add_J) = "frmLoadShiftformText,1,นำตารางกะงานเข้าจาก  Text File,Import shiftwork table from text file"
        code_(add_J) = "frmLoadShiftformText,2,รับข้อมูลเข้า,Load data"
        code_(add_J) = "frmLoadShiftformText,3,รูปแบบ Text.CSV,Format Text.CSV"
        ' Items 4 and 5 describe the first two lines of the import text as yyyy and mm. The colon
        ' and the repeated spaces in these texts are kept exactly as written.
        code_(add_J) = "frmLoadShiftformText,4,บรรทัดที่ 1 :    ปี (yyyy),Line 1 :    Year (yyyy)"
        code_(add_J) = "frmLoadShiftformText,5,บรรทัดที่ 2 :    เดือน (mm),Line 2 :    Month (mm)"
        code_(add_J) = "frmLoadShiftformText,6,บรรทัดที่ ต่อไป :  รหัส,Shift1"
        ' Item 8 puts an asterisk before a sample shift code, *A1, in both fields. The asterisk
        ' and the spaces around it are plain text.
        code_(add_J) = "frmLoadShiftformText,8,ในกรณีที่วันหยุด ใส่ * ข้างหน้ากะงาน เช่น *A1,* Holiday Ex. *A1"
        ''frmLoadShiftformText
        ''frmMain
        code_(add_J) = "frmMain,1,ข้อมูลการทำงาน,Working data"
        code_(add_J) = "frmMain,2,การประมวลผล,Process"
        code_(add_J) = "frmMain,3,รายงาน,Report"
        code_(add_J) = "frmMain,4,เครื่องมือ,Tools"
        code_(add_J) = "frmMain,5,การติดตั้งค่า,Setting"
        code_(add_J) = "frmMain,6,ข้อมูลทะเบียนประวัติ,Data record"
        code_(add_J) = "frmMain,7,บันทึกการลาสะสม,Record for accumulative leaves"
        code_(add_J) = "frmMain,8,บันทึกใบลา,Record for Leaves"
        code_(add_J) = "frmMain,9,บันทึกการขอโอที,Record for OT asking"
        code_(add_J) = "frmMain,10,บันทึกการตั้งกะงาน,Record for shiftwork setting"
        code_(add_J) = "frmMain,11,บันทึกพนักงานที่ไม่จ่ายเงินวันหยุดประจำปี,Record for employees with annual holidays unpaid"
        code_(add_J) = "frmMain,12,ออก,Exit"
        code_(add_J) = "frmMain,13,การตั้งกะงานแต่ละคน,Individual shiftwork setting"
        code_(add_J) = "frmMain,14,การตั้งกะงานเป็นกลุ่ม,Group shiftwork setting"
        code_(add_J) = "frmMain,15,การเปลี่ยนกะงาน,Change in shiftwork"
        code_(add_J) = "frmMain,16,การตั้งแม่แบบกะงาน,Shiftwork setting master"
        code_(add_J) = "frmMain,17,ตัวช่วยตั้งกะแม่แบบ,Assistance shift master setting"
        code_(add_J) = "frmMain,18,ขอสับเปลี่ยนวันหยุด,Asking for holiday shuffle"
        code_(add_J) = "frmMain,19,นำตารางกะงานเข้าจาก Text File,Import shiftwork table from text file"
        code_(add_J) = "frmMain,20,การขอโอทีแบบปกติ,Regular OT asking"
        code_(add_J) = "frmMain,21,การขอโอทีแบบพิเศษ,Special OT asking"
        code_(add_J) = "frmMain,22,การขอโอทีแบบอัตโนมัติ,Automatic OT asking"
        code_(add_J) = "frmMain,23,การขอโอที แต่ละบุคคล,Individual OT asking"
        code_(add_J) = "frmMain,24,การขอโอทีแบบพิเศษ แต่ละบุคคล,Special OT asking for individual"
        code_(add_J) = "frmMain,25,รับข้อมูลการขอโอทีเข้าระบบ,Load OT asking data to the system"
        code_(add_J) = "frmMain,26,รับข้อมูลจากเครื่องรูดบัตร,Load data from time attendance machine"
        ' Items 26 to 29 cover loading and adding raw time data. Items 30 to 34 cover the two
        ' processing steps and their checks. Item numbers keep rising down the list throughout.
        code_(add_J) = "frmMain,27,ตรวจสอบข้อมูลดิบ,Check raw data"
        code_(add_J) = "frmMain,28,เพิ่มข้อมูลเวลา(กลุ่ม),Add time data (group)"
        code_(add_J) = "frmMain,29,เพิ่มเวลาพนักงานแต่ละคน,Add time for each employee"
        code_(add_J) = "frmMain,30,การประมวลผลวันทำงาน,Working hour processing"
        code_(add_J) = "frmMain,31,ตรวจสอบข้อมูลหลังการประมวลวันทำงานแยกตามพนักงาน,Check data after working hour processing classified by employee"
        code_(add_J) = "frmMain,32,ตรวจสอบข้อมูลหลังการประมวลวันทำงานแยกตามวัน,Check data after working hour processing classified by day"
        code_(add_J) = "frmMain,33,การประมวลผลวันทำงานส่งระบบเงินเดือน,Working hour processing to payroll system"
        code_(add_J) = "frmMain,34,ตรวจสอบข้อมูลหลังการประมวลผลวันทำงานส่งระบบเงินเดือน,Check data after working hour processing for payroll system"
        code_(add_J) = "frmMain,35,การส่ง E-Mail  รายงานวันทำงาน,E-Mail"
        code_(add_J) = "frmMain,36,รายงานข้อมูลดิบ,Raw data report"
        code_(add_J) = "frmMain,37,รายงานผิดปกติ,Irregular report"
        code_(add_J) = "frmMain,38,รายงานการมาปฏิบัติงาน,Attendance report"
        code_(add_J) = "frmMain,39,รายงานรูปแบบภาษาอังกฤษ,English format report"
        code_(add_J) = "frmMain,40,รายงานข้อมูลหลังการประมวลผลวันทำงาน,Data report after working hour processing"
        code_(add_J) = "frmMain,41,รายงานการทำโอที,OT working report"
        code_(add_J) = "frmMain,42,รายงานสรุปส่งระบบเงินเดือน,Payroll summary report"
        code_(add_J) = "frmMain,43,รายงานใบคำร้องขอโอที,Report for OT request"
        code_(add_J) = "frmMain,44,การบันทึกการขอโอที,Record for OT asking"
        code_(add_J) = "frmMain,45,รายงานการตั้งกะ,Shift setting report"
        code_(add_J) = "frmMain,46,รายงานใบลางาน,Leave asking report"
        code_(add_J) = "frmMain,47,รายงานสรุปผลการมาทำงานรวมทั้งหมด,Work attendance summary report"
        code_(add_J) = "frmMain,48,รายงานเบี้ยขยัน,Diligent allowance report"
        code_(add_J) = "frmMain,49,รายงานการโอนสิทธิ์พักร้อน,Statutory holiday transfer report"
        code_(add_J) = "frmMain,50,แบบประเมินผลการปฏิบัติงาน,Performance evaluation form"
        code_(add_J) = "frmMain,51,รายงานการตั้งค่า,Setting report"
        code_(add_J) = "frmMain,52,รายงานข้อมูลเพิ่มเติม,Additional data report"
        code_(add_J) = "frmMain,53,รายงานเวลาทำงานเครื่องรูดบัตร,Report for working time of time attendance machine"
        ' Item 54 repeats the English text of item 36, Raw data report. Both rows are kept under
        ' their own numbers.
        code_(add_J) = "frmMain,54,รายงานข้อมูลดิบ,Raw data report"
        code_(add_J) = "frmMain,55,รายงานนับชั่วโมง (ข้อมูลดิบ),Hour counting report (raw data)"
        code_(add_J) = "frmMain,56,รายงานข้อมูลดิบ+บัตรสำรอง,Raw data report + reserve card"
        code_(add_J) = "frmMain,57,รายงานข้อมูลดิบครั้งแรก-สุดท้าย/วัน(เข้า-ออก),First-last raw data report/day (in-out)"
        code_(add_J) = "frmMain,58,รายงานการตรวจสอบการเพิ่มเวลา,Monitoring additional time report"
        code_(add_J) = "frmMain,59,รายงานการลบเวลา,Time removal report"
        code_(add_J) = "frmMain,60,รายงานข้อมูลดิบแยกตามสถานะ,Raw data report classified by status"
        code_(add_J) = "frmMain,61,รายงานข้อมูลการนำบัตรสำรองมาใช้งาน,Reserve card usage report"
        code_(add_J) = "frmMain,62,รายงานข้อมูลดิบ แสดงวันที่ทุกวัน ที่ไม่ได้รูดบัตร,Raw data report All Day"
        code_(add_J) = "frmMain,63,รายงานขาดงานติดต่อกัน,Consecutive unauthorised leave report"
        code_(add_J) = "frmMain,64,รายงานการขาดงาน,Unauthorised leave report"
        code_(add_J) = "frmMain,65,รายงานสรุปผลการมาทำงาน แบบที่ 1,Attendance summary report type1"
        code_(add_J) = "frmMain,66,รายงานสรุปผลการมาทำงาน แบบที่ 2,Attendance summary report type2"
        code_(add_J) = "frmMain,67,รายงานสรุปผลการมาทำงาน แบบที่ 3,Attendance summary report type3"
        code_(add_J) = "frmMain,68,รายงานสาย/ออกก่อน,Lateness / early check-out report"
        code_(add_J) = "frmMain,69,รายงานการลางาน,Leave report"
        code_(add_J) = "frmMain,70,รายงานผลการมาทำงาน รัฐสภา,Attendance at parliament report"
        code_(add_J) = "frmMain,71,รายงานรวมผิดปกติ แบบที่ 1,Irregular aggregated report type1"
        code_(add_J) = "frmMain,72,รายงานรวมผิดปกติ แบบที่ 2,Irregular aggregated report type2"
        code_(add_J) = "frmMain,73,รายงานรวมผิดปกติ แบบที่ 3,Irregular aggregated report type3"
        code_(add_J) = "frmMain,74,รายงานรวมผิดปกติ แบบที่ 4,Irregular aggregated report type4"
        code_(add_J) = "frmMain,75,รายงานรวมผิดปกติ,Irregular aggregated report"
        code_(add_J) = "frmMain,76,รายงานแยกตามพนักงาน แบบที่ 1,Report by employee type1"
        code_(add_J) = "frmMain,77,รายงานแยกตามพนักงาน แบบที่ 2,Report by employee type2"
        code_(add_J) = "frmMain,78,รายงานแยกตามพนักงาน แบบที่ 3,Report by employee type3"
        code_(add_J) = "frmMain,79,รายงานแยกตามพนักงาน แบบที่ 4,Report by employee type4"
        code_(add_J) = "frmMain,80,รายงานแยกตามพนักงาน แบบที่ 5,Report by employee type5"
        code_(add_J) = "frmMain,81,รายงานแยกตามพนักงาน แบบที่ 6,Report by employee type6"
        code_(add_J) = "frmMain,82,รายงานแยกตามพนักงาน แบบที่ 7,Report by employee type7"
        code_(add_J) = "frmMain,83,รายงานแยกตามพนักงาน แบบที่ 8,Report by employee type8"
        code_(add_J) = "frmMain,84,รายงานแยกตามพนักงาน แบบที่ 9,Report by employee type9"
        code_(add_J) = "frmMain,85,รายงานแยกตามวัน แบบที่ 1,Report by day type1"
        code_(add_J) = "frmMain,86,รายงานแยกตามวัน แบบที่ 2,Report by day type2"
        code_(add_J) = "frmMain,87,รายงานเวลาเข้าออก หลังการประมวล,Check-in and check-out time report after processing"
        code_(add_J) = "frmMain,88,รายงานแสดงเงินได้แยกรายการ,Income by items report"
        code_(add_J) = "frmMain,89,รายงานแยกตามพนักงาน (+เบี้ยขยัน),Report by employee (+ diligent allowances)"
        ' Items 90 to 93 are short Type1 to Type4 captions, so the item number is 89 more than the
        ' digit in the text. Worked numbers: item 90 is Type1, and item 93 is Type4.
        code_(add_J) = "frmMain,90,แบบที่1,Type1"
        code_(add_J) = "frmMain,91,แบบที่2,Type2"
        code_(add_J) = "frmMain,92,แบบที่3,Type3"
        code_(add_J) = "frmMain,93,แบบที่4,Type4"
        code_(add_J) = "frmMain,94,รายงานการทำโอที แยกตามวันทำงาน,OT working report by working days"
        code_(add_J) = "frmMain,95,รายงานการทำโอที แยกตามรหัสพนักงาน แบบที่ 1,OT working report by employee code type1"
        code_(add_J) = "frmMain,96,รายงานการทำโอที แยกตามรหัสพนักงาน แบบที่ 2,OT working report by employee code type2"
        code_(add_J) = "frmMain,97,รายงานการทำโอที แยกตามพนักงาน ใบสรุป,OT working report by employee summary"
        code_(add_J) = "frmMain,98,รายงานการทำโอที แยกตามรหัสพนักงาน (เฉพาะที่มีเงิน),OT working report by employee (amount exists only)"
        code_(add_J) = "frmMain,99,รายงานการทำโอที แยกตาม JOB,OT working report by JOB"
        code_(add_J) = "frmMain,100,รายงานการทำโอที สรุปตาม JOB,OT working report summarized by JOB"
        code_(add_J) = "frmMain,101,รายงานค่าอาหาร แยกตามรหัสพนักงาน (เฉพาะที่มีเงิน),Food expense report by employee code (amount exists only)"
        code_(add_J) = "frmMain,102,รายงานตรวจสอบการทำโอทีปกติ,Regular OT working inspection report"
        code_(add_J) = "frmMain,103,รายงานการตรวจสอบโอทีแบบตาราง,OT working supervision report in table format"
        code_(add_J) = "frmMain,104,รายงานการทำล่วงเวลา,OT working report"
        code_(add_J) = "frmMain,105,รายงานสรุป ค่าแรงพนักงาน,Employees earnings summary report"
        code_(add_J) = "frmMain,106,รายงานสรุปส่งระบบเงินเดือน แยกตามพนักงาน แบบที่ 1,Payroll summary report by employee type1"
        code_(add_J) = "frmMain,107,รายงานสรุปส่งระบบเงินเดือน แยกตามพนักงาน แบบที่ 2,Payroll summary report by employee type2"
        code_(add_J) = "frmMain,108,รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน แบบที่1,Payroll summary report by month  type1"
        code_(add_J) = "frmMain,109,รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน แบบที่2,Payroll summary report by month  type2"
        code_(add_J) = "frmMain,110,รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน 1 บรรทัด,Payroll summary report by month 1 row"
        code_(add_J) = "frmMain,111,รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน 1 บรรทัด Renviza,Payroll summary report by month 1 row Renviza"
        code_(add_J) = "frmMain,112,รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน PRIROVEX,Payroll summary report by month Renviza"
        code_(add_J) = "frmMain,113,รายงานสรุปส่งเงินเดือนเฉพาะโอทีกับรายการได้,Payroll summary report only OT and received items"
        code_(add_J) = "frmMain,114,รูปแบบที่ 1 (เวลาการมาทำงาน),Format 1 (attendance time)"
        code_(add_J) = "frmMain,115,รูปแบบที่ 2 (เวลาการมาทำงาน),Format 2 (attendance time)"
        code_(add_J) = "frmMain,116,รายงานการขอโอทีปกติ,Regular OT asking"
        code_(add_J) = "frmMain,117,รายงานการขอโอทีพิเศษ,Special OT asking"
        code_(add_J) = "frmMain,118,รายงานการขอโอทีอัตโนมัติ,Automatic OT asking"
        code_(add_J) = "frmMain,119,รายงานการขอโอทีปกติ pelvolin,Regular OT asking Brarilio"
        code_(add_J) = "frmMain,120,รายงานการตั้งกะแยกตามเดือน,Shift setting report by month"
        code_(add_J) = "frmMain,121,รายงานการตั้งกะแยกตามพนักงาน,Shift setting report by employment"
        code_(add_J) = "frmMain,122,รายงานกะแม่แบบ,Shift master report"
        code_(add_J) = "frmMain,123,ตารางเวร,Shift schedule"
        code_(add_J) = "frmMain,124,รายงานการตั้งกะแยกตามเดือน,Shift setting report by month type2"
        code_(add_J) = "frmMain,125,รายงานสรุปผลการมาทำงานรวมทั้งหมด,Total  actual working days summary report"
        code_(add_J) = "frmMain,126,รายงานการลาสะสม+วันทำงานจริง,Report for accumulative leaves  + actual working days"
        code_(add_J) = "frmMain,127,รายงานการลาสะสม,Report for accumulative leaves"
        code_(add_J) = "frmMain,128,รายงานวันทำงานจริง,Report for actual working days"
        code_(add_J) = "frmMain,129,รายงานรายละเอียดการลางาน SELROZO,Leave report in detail SELROZO"
        ' Items 130 to 132 read Report type1 to type3, so here the item number is 129 more than
        ' the digit. Worked numbers: item 130 is type1.
        code_(add_J) = "frmMain,130,แบบที่ 1,Report type1"
        code_(add_J) = "frmMain,131,แบบที่ 2,Report type2"
        code_(add_J) = "frmMain,132,แบบที่ 3,Report type3"
        code_(add_J) = "frmMain,133,รายงานการตั้งค่าบริษัท,Company setting report"
        code_(add_J) = "frmMain,134,รายงานการตั้งค่ากะงาน แบบที่1,Shiftwork setting report type1"
        code_(add_J) = "frmMain,135,รายงานการตั้งค่ากะงาน แบบที่2,Shiftwork setting report type2"
        code_(add_J) = "frmMain,136,รายงานการตั้งค่าการปัดเศษเวลา,Setting of time round up report"
        code_(add_J) = "frmMain,137,รายงานการตั้งค่าเรื่องการลา,Leave setting report"
        code_(add_J) = "frmMain,138,รายงานการตั้งวันหยุดประจำปี,Annual holiday setting report"
        code_(add_J) = "frmMain,139,รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน,Setting period of payroll process report"
        code_(add_J) = "frmMain,140,รายงานชื่อการลา,Type of leave report"
        code_(add_J) = "frmMain,141,รายงานการตั้งค่าเครื่องรูดบัตร,Time attendance machine setting report"
        code_(add_J) = "frmMain,142,รายงานการตั้งค่าประวัติพนักงาน,Employee record setting report"
        code_(add_J) = "frmMain,143,เปลี่ยนรหัสผ่าน,Change password"
        code_(add_J) = "frmMain,144,คำนวณเบี้ยขยัน,Calculate diligent allowances"
        code_(add_J) = "frmMain,145,ตัวช่วยตั้งค่าเงินพิเศษ,Assistance for special allowance setting"
        code_(add_J) = "frmMain,146,การโอนสิทธิพักร้อน,Statutory holiday transfer"
        code_(add_J) = "frmMain,147,ประจำปี,Annual"
        code_(add_J) = "frmMain,148,ส่งออก Excel (XML),Export to excel (XML)"
        code_(add_J) = "frmMain,149,ส่งออก Word,Export to word"
        code_(add_J) = "frmMain,150,โอนข้อมูลการทำงานสะสมเป็นปี,Transfer accumulative working data into year"
        code_(add_J) = "frmMain,151,แบบประเมินผลการปฏิบัติงาน,Performance evaluation form"
        code_(add_J) = "frmMain,152,ข้อความแจ้งเตือน,Warning message"
        code_(add_J) = "frmMain,153,โครงสร้างข้อมูลบริษัท,Structure of company is data"
        code_(add_J) = "frmMain,154,การตั้งค่าสำหรับเครื่องผู้ใช้งาน,Setting for user"
        code_(add_J) = "frmMain,155,การลบข้อมูลออกจากระบบ,Remove data from the system"
        code_(add_J) = "frmMain,156,ตั้งค่าบริษัท,Company setting"
        code_(add_J) = "frmMain,157,ตั้งชื่อการลา,Leave entitlement"
        code_(add_J) = "frmMain,158,ตั้งค่าสถานะการลงเวลา,Setting status of time attendance"
        code_(add_J) = "frmMain,159,กำหนดหมายเลขเครื่องรูดบัตร,Set no. of time attendance machine"
        code_(add_J) = "frmMain,160,การตั้งค่าพิเศษ,Special setting"
        code_(add_J) = "frmMain,161,เกี่ยวกับโปรแกรม,About the program"
        code_(add_J) = "frmMain,162,การตั้งเงินค่ากะตามกลุ่มข้อมูล,Setting shiftwork pay by data group"
        code_(add_J) = "frmMain,163,การตั้งค่าพักร้อน ตามระดับ,Setting statutory holiday by level"
        code_(add_J) = "frmMain,164,การตั้งค่าการปัดเศษโอทีพิเศษ,Round up Over time"
        code_(add_J) = "frmMain,165,เงินพิเศษคิดต่อวัน เพิ่มเติม,Additional special pay each day"
        code_(add_J) = "frmMain,166,ข้อมูลการลาสะสม,Leave History"
        code_(add_J) = "frmMain,167,การโอนข้อมูลการลาสะสม Text File เข้าระบบ,Import Leave History"
        code_(add_J) = "frmMain,168,แต้มสะสม,Point Summary"
        code_(add_J) = "frmMain,169,จำนวนพนักงาน/วัน,Employee amount/Day"
        code_(add_J) = "frmMain,170,% การมาทำงานของพนักงานรายบุคคล,% Attendance time of each employee"
        ' Items 171 to 174 combine a day range and a type number in one caption. The hyphens and
        ' dashes inside these texts are plain characters and never split a field.
        code_(add_J) = "frmMain,171,1 - 16(แบบที่ 1),1 - 16(Type1)"
        code_(add_J) = "frmMain,172,1 – สิ้นเดือน (แบบที่ 1),1 - End of the month (Type1)"
        code_(add_J) = "frmMain,173,1 - 16(แบบที่ 2),1 - 16(Type2)"
        code_(add_J) = "frmMain,174,1 – สิ้นเดือน (แบบที่ 2),1 - End of the month (Type2)"
        code_(add_J) = "frmMain,175,รายงาน OT ตกเบิก,OT obtain back-pay Report"
        code_(add_J) = "frmMain,176,สรุปใบลางาน,Leave asking summary Report"
        code_(add_J) = "frmMain,177,ฟอร์มใบลา(ด้านหน้า),Leave asking from (Front)"
        code_(add_J) = "frmMain,178,ฟอร์มใบลา(ด้านหลัง),Leave asking from (Rear)"
        code_(add_J) = "frmMain,179,พิมพ์ใบลางาน,Print Leave asking"
        code_(add_J) = "frmMain,180,รายงานพักร้อน,Statutory holiday Report"
        code_(add_J) = "frmMain,181,รายงานการตรวจสอบบัตรที่ไม่มีอยู่ในฐานข้อมูล,Checking card have no in the database Report"
        code_(add_J) = "frmMain,182,รายงานการขาดงาน/ออกก่อน,Unauthorised leave / early check-out Report"
        code_(add_J) = "frmMain,183,รายงานไม่ได้รูดบัตรเข้าออก,No zipping card for check-in and check-out Report"
        code_(add_J) = "frmMain,184,รายงานไม่ได้รูดบัตรเข้าออก สรุป,No zipping card for check-in and check-out summary Report"
        code_(add_J) = "frmMain,185,รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล,Check Editing data after working hour processing Report"
        code_(add_J) = "frmMain,186,รายงานสำนักงานเศรษฐกิจการเกษตรเมษา - กันยา,Office of Agricultural Economics April - September Report"
        code_(add_J) = "frmMain,187,รายงานสำนักงานเศรษฐกิจการเกษตรตุลา – มีนา,Office of Agricultural Economics October- March Report"
        code_(add_J) = "frmMain,188,รายงานสรุปการมาทำงานทั้งปี,Attendance summary all year Report"
        code_(add_J) = "frmMain,189,รายงานเวลาการทำงานแยกตามเครื่อง,Working time by machine Report"
        code_(add_J) = "frmMain,190,รายงานเวลา % การทำงานแยกตามเครื่อง,Working time % by machine Report"
        ' Item 191 closes frmMain. Its English text matches item 146, Statutory holiday transfer,
        ' under a different number.
        code_(add_J) = "frmMain,191,การนำสิทธิ์พักร้อนเข้าระบบ,Statutory holiday transfer"
        ''frmMain
        ''frmNumberMachine
        code_(add_J) = "frmNumberMachine,1,กำหนดหมายเลขเครื่องรูดบัตร,Set no. of time attendance machine"
        code_(add_J) = "frmNumberMachine,2,รหัสเครื่อง,Machine code"
        code_(add_J) = "frmNumberMachine,3,ชื่อเครื่อง,Machine Name"
        code_(add_J) = "frmNumberMachine,4,เพิ่ม,Add"
        code_(add_J) = "frmNumberMachine,5,ลบ,Delete"
        code_(add_J) = "frmNumberMachine,6,ออก,Close"
        ''frmNumberMachine
        ''frmOTAuto
        code_(add_J) = "frmOTAuto,1,รหัส,Emp.Code"
        code_(add_J) = "frmOTAuto,2,ชื่อ-สกุล,Name - Surname"
        code_(add_J) = "frmOTAuto,3,จ่ายโอทีไม่เกิน,OT payment up to"
        code_(add_J) = "frmOTAuto,4,โอทีไม่เกินหลังเลิกงาน,OT within finished time"
        code_(add_J) = "frmOTAuto,5,โอทีก่อน,OT before working"
        code_(add_J) = "frmOTAuto,6,ถ้าเกิน (นาที)ถึงคิดโอทีก่อน,Calculate OT it (minutes) exceed"
        code_(add_J) = "frmOTAuto,7,โอทีวันหยุด,OT for holiday"
        code_(add_J) = "frmOTAuto,8,ชั่วโมง,Hour"
        ''frmOTAuto
        ''frmOTbyUser
        code_(add_J) = "frmOTbyUser,1,รหัส,Emp.Code"
        code_(add_J) = "frmOTbyUser,2,ประเภทโอที,OT type"
        code_(add_J) = "frmOTbyUser,3,รวมเวลา,Total time"
        code_(add_J) = "frmOTbyUser,4,ชื่องาน,Job title"
        code_(add_J) = "frmOTbyUser,5,จ่ายตามแรง,Pay by working hours"
        code_(add_J) = "frmOTbyUser,6,จ่ายตามตั้งค่าแต่ละคน,Pay by individual setting"
        code_(add_J) = "frmOTbyUser,7,เหมาจ่าย,Block payment"
        code_(add_J) = "frmOTbyUser,8,เริ่มโอที,OT Start"
        code_(add_J) = "frmOTbyUser,9,ถึงเวลา,Ending Time"
        code_(add_J) = "frmOTbyUser,10,ชนิดโอทีพัก,Type of OT breaktime"
        code_(add_J) = "frmOTbyUser,11,บันทึก,Save"
        code_(add_J) = "frmOTbyUser,12,ลบ,Delete"
        code_(add_J) = "frmOTbyUser,13,วันที่,Date"
        code_(add_J) = "frmOTbyUser,14,วันที่ d,d"
        code_(add_J) = "frmOTbyUser,15,ขอโอที,Individual OT Asking"
        ''frmOTbyUser
        ''frmOTbyUsersp
        code_(add_J) = "frmOTbyUsersp,1,รหัส,Emp.Code"
        code_(add_J) = "frmOTbyUsersp,2,วันที่,Date"
        code_(add_J) = "frmOTbyUsersp,3,โอที 6,OT 6"
        code_(add_J) = "frmOTbyUsersp,4,ค่ากะโอที,Shift"
        code_(add_J) = "frmOTbyUsersp,5,ค่าอาหารโอที,Food"
        code_(add_J) = "frmOTbyUsersp,6,เงินพิเศษ,Special"
        code_(add_J) = "frmOTbyUsersp,7,บันทึก,Save"
        code_(add_J) = "frmOTbyUsersp,8,ลบ,Delete"
        code_(add_J) = "frmOTbyUsersp,9,หมายเหตุ,Note"
        code_(add_J) = "frmOTbyUsersp,10,ขอโอทีพิเศษ,Special OT Asking"
        code_(add_J) = "frmOTbyUsersp,11,กะ1,Shift 1"
        code_(add_J) = "frmOTbyUsersp,12,กะ2,Shift 2"
        ''frmOTbyUsersp
        ''frmOTNormal
        code_(add_J) = "frmOTNormal,1,ขอบเขต,Coverage"
        code_(add_J) = "frmOTNormal,2,ทั้งหมด,All"
        code_(add_J) = "frmOTNormal,3,รหัสพนักงาน,Emp. code"
        code_(add_J) = "frmOTNormal,4,ถึง,To"
        code_(add_J) = "frmOTNormal,5,เลือกกลุ่มข้อมูล,Choose group"
        code_(add_J) = "frmOTNormal,6,เลือกข้อมูล,Choose data"
        code_(add_J) = "frmOTNormal,7,ถึง,To"
        code_(add_J) = "frmOTNormal,8,ประเภทโอที,OT type"
        code_(add_J) = "frmOTNormal,9,วันที่,Date"
        code_(add_J) = "frmOTNormal,10,เวลา,Time"
        code_(add_J) = "frmOTNormal,11,รวมเวลา,Total time"
        code_(add_J) = "frmOTNormal,12,ชื่องาน,Job title"
        code_(add_J) = "frmOTNormal,13,จ่ายตามแรง,Pay by working hours"
        code_(add_J) = "frmOTNormal,14,จ่ายตามตั้งค่าแต่ละคน,Pay by individual setting"
        code_(add_J) = "frmOTNormal,15,เหมาจ่าย,Block payment"
        code_(add_J) = "frmOTNormal,16,โอทีไม่เกินหลังเลิกงาน,OT within finished time"
        code_(add_J) = "frmOTNormal,17,โอทีก่อน,OT before working"
        code_(add_J) = "frmOTNormal,18,ถ้าเกิน(นาที)ถึงคิดโอทีก่อน,Calculate OT it (minutes) exceed"
        code_(add_J) = "frmOTNormal,19,โอทีวันหยุด,OT for holiday"
        code_(add_J) = "frmOTNormal,20,ชื่อ-สกุล,Name-Surname"
        ''frmOTNormal
        ''frmOTSpecial
        code_(add_J) = "frmOTSpecial,1,วันที่,Date"
        code_(add_J) = "frmOTSpecial,2,โอที 6,OT 6"
        code_(add_J) = "frmOTSpecial,3,ค่ากะโอที,Shift"
        code_(add_J) = "frmOTSpecial,4,ค่าอาหารโอที,Food"
        code_(add_J) = "frmOTSpecial,5,เงินพิเศษ,Special"
        code_(add_J) = "frmOTSpecial,6,รหัส,Emp.Code"
        code_(add_J) = "frmOTSpecial,7,ชื่อ-สกุล,Name - Surname"
        code_(add_J) = "frmOTSpecial,8,รหัส,Code"
        ''frmOTSpecial
        ''frmpoint
        code_(add_J) = "frmpoint,1,การนับคะแนนลา/วัน,Count leaves mark/day"
        code_(add_J) = "frmpoint,2,ชื่อลา,Leave name (thai)"
        code_(add_J) = "frmpoint,3,แต้มลาไม่หักเงิน,Leaves score no payment"
        code_(add_J) = "frmpoint,4,แต้มลาหักเงิน,Leaves score payment"
        code_(add_J) = "frmpoint,5,ขาดงานต่อวัน,Unauthorised leave/day"
        code_(add_J) = "frmpoint,6,สายต่อครั้ง,Late/time"
        code_(add_J) = "frmpoint,7,ออกก่อนต่อครั้ง,Early check-out/time/"
        code_(add_J) = "frmpoint,8,ไม่ได้รูดบัตรเข้า ต่อ ครั้ง,Not Punch in"
        code_(add_J) = "frmpoint,9,ไม่ได้รูดบัตรออก ต่อ ครั้ง,Not Punch out"
        code_(add_J) = "frmpoint,10,บันทึก,Save"
        code_(add_J) = "frmpoint,11,ออก,Close"
        code_(add_J) = "frmpoint,12,ชื่อ,Name"
        ''frmpoint
        ''FrmProcessDay
        code_(add_J) = "frmProcessDay,1,การประมวลผลวันทำงาน,Working day processing"
        code_(add_J) = "frmProcessDay,2,เลือกวันที่ประมวลผล,Choose date of processing"
        code_(add_J) = "frmProcessDay,3,ประมวลผล,Process"
        code_(add_J) = "frmProcessDay,4,ออก,Close"
        ''FrmProcessDay
        ''FrmProcessMonth
        code_(add_J) = "frmProcessMonth,1,การประมวลผลวันทำงาน,Processing to payroll"
        code_(add_J) = "frmProcessMonth,2,เลือกวันที่ประมวลผล,Choose date of processing"
        code_(add_J) = "frmProcessMonth,3,ประมวลผล,Process"
        code_(add_J) = "frmProcessMonth,4,ออก,Close"
        code_(add_J) = "frmProcessMonth,5,ปี,Year"
        code_(add_J) = "frmProcessMonth,6,เดือน,Month"
        code_(add_J) = "frmProcessMonth,7,งวด,Period"
        code_(add_J) = "frmProcessMonth,8,วันทำงานเริ่ม,Start"
        code_(add_J) = "frmProcessMonth,9,ถึง,To"
        code_(add_J) = "frmProcessMonth,10,วันเริ่มโอที,Start OT"
        code_(add_J) = "frmProcessMonth,11,ถึง,To"
        code_(add_J) = "frmProcessMonth,12,รายวัน,Daily"
        code_(add_J) = "frmProcessMonth,13,รายเดือน,Monthly"
        code_(add_J) = "frmProcessMonth,14,ประมวลผลรายการได้กับโอทีเท่านั้น,Processing Incom and OT Only"
        ''FrmProcessMonth
        ''FrmRead
        code_(add_J) = "FrmRead,1,เพิ่มข้อความแจ้งเตือน,Add Warning message"
        code_(add_J) = "FrmRead,2,หมายเหตุ,Remark"
        code_(add_J) = "FrmRead,3,ชื่อผู้ใช้ระบบ,User Name"
        code_(add_J) = "FrmRead,4,วันที่เพิ่มข้อมูล,Date add data"
        code_(add_J) = "FrmRead,5,อ่านข้อความแล้ว,Reading Message"
        code_(add_J) = "FrmRead,6,บันทึก,Save"
        code_(add_J) = "FrmRead,7,ลบ,Delete"
        ''FrmRead
        ''frmReport
        code_(add_J) = "frmReport,1,กำหนดเงือนไขรายงาน,Condition report"
        code_(add_J) = "frmReport,2,รายการเงือนไข,Condition"
        code_(add_J) = "frmReport,3,เงือนไข,Case"
        code_(add_J) = "frmReport,4,จาก,From"
        code_(add_J) = "frmReport,5,ถึง,to"
        code_(add_J) = "frmReport,6,และ/หรือ,And/Or"
        code_(add_J) = "frmReport,7,ประเภทพนักงาน,Type employee"
        code_(add_J) = "frmReport,8,ขึ้นหน้าใหม่ กลุ่ม 1,New Page Group 1"
        code_(add_J) = "frmReport,9,ขึ้นหน้าใหม่ กลุ่ม 2,New Page Group 2"
        code_(add_J) = "frmReport,10,ขึ้นหน้าใหม่ กลุ่ม 3,New Page Group 3"
        code_(add_J) = "frmReport,11,ภาพก่อนพิมพ์,Preview"
        code_(add_J) = "frmReport,12,ออก,Close"
        code_(add_J) = "frmReport,13,การจัดกลุ่มข้อมูล,Data group"
        code_(add_J) = "frmReport,14,ขึ้นหน้าใหม่รหัสพนักงาน,New page byEmp."
        code_(add_J) = "frmReport,15,แสดงรายละเอียด,Show Detail"
        code_(add_J) = "frmReport,16,รายงานภาษ,Report Lang"
        code_(add_J) = "frmReport,17,ไทย,Thai"
        code_(add_J) = "frmReport,18,อังกฤษ,Eng"
        code_(add_J) = "frmReport,19,เลือกเดือน/ปี,Year/Month/Period"
        code_(add_J) = "frmReport,20,ปี,Year"
        code_(add_J) = "frmReport,21,เดือน,Month"
        code_(add_J) = "frmReport,22,งวด,Period"
        code_(add_J) = "frmReport,23,เลือกช่วงวัน,Range Date"
        code_(add_J) = "frmReport,24,เลือกปี,Year"
        code_(add_J) = "frmReport,25,เลือกวันที่เริ่มยอดสะสม,Summary Start date"
        ' From item 26 to item 54 the key is written FrmReport with a capital F, while items 1 to
        ' 25 use frmReport. The two spellings are different strings, and only a case-insensitive
        ' comparison would treat them as one key.
        code_(add_J) = "FrmReport,26,วันทำงาน,Day"
        code_(add_J) = "FrmReport,27,ช.ม. ทำงาน,Hour"
        code_(add_J) = "FrmReport,28,พัก,Break"
        code_(add_J) = "FrmReport,29,นาที,Minute"
        code_(add_J) = "FrmReport,30,สถานะ,Status"
        code_(add_J) = "FrmReport,31,ขาดงานมากกว่า 3 วัน,Absence from work more than"
        code_(add_J) = "FrmReport,32,วัน,Day"
        code_(add_J) = "FrmReport,33,หมายเหตุ,Note."
        code_(add_J) = "FrmReport,34,เลือกรูปแบบรายงาน,Choose report format"
        code_(add_J) = "FrmReport,35,แสดงสะสม,collect"
        code_(add_J) = "FrmReport,36,แสดงเฉพาะ,especial"
        code_(add_J) = "FrmReport,37,กะงาน,Shift work"
        code_(add_J) = "FrmReport,38,สาย>=,Late>="
        code_(add_J) = "FrmReport,39,นาที,Minute"
        code_(add_J) = "FrmReport,40,เลือก,Select"
        code_(add_J) = "FrmReport,41,ชนิดการลา,Type Leave"
        code_(add_J) = "FrmReport,42,เลือกรายการ,Choose item"
        code_(add_J) = "FrmReport,43,แสดงเฉพาะที่มีโอที,Show especial have OT"
        code_(add_J) = "FrmReport,44,แสดงที่ไม่ทำโอที,Show at don't do the OT"
        code_(add_J) = "FrmReport,45,เลือกโอทีตกเบิก,Choose OT obtain back-pay"
        code_(add_J) = "FrmReport,46,ตารางเวรไม่เกิน 10 กะ,Shift schedule not exceed 10 shift"
        code_(add_J) = "FrmReport,47,ตารางเวรเกิน 10 กะ,Shift schedule exceed 10 shift"
        code_(add_J) = "FrmReport,48,ใบสรุป,Summarize"
        code_(add_J) = "FrmReport,49,ตารางเวรไม่เกิน 10 กะ แสดงกะงาน,Shift schedule not exceed 10 shift show shift work"
        code_(add_J) = "FrmReport,50,วันที่เริ่มลา,Starting date of leave"
        code_(add_J) = "FrmReport,51,วันที่บันทึก,Date Record"
        code_(add_J) = "FrmReport,52,สถานะใบลา,Leave Status"
        code_(add_J) = "FrmReport,53,เลือกข้อมูลเบี้ยขยัน,Choose diligent"
        code_(add_J) = "FrmReport,54,หัวข้อ,Heading"
        ''frmReport
        ''frmReportC
        code_(add_J) = "frmReportC,1,รายงาน,Report"
        code_(add_J) = "frmReportC,2,พิมพ์,Perivew"
        code_(add_J) = "frmReportC,3,ออก,Close"
        ''frmReportC
        ''frmSaveMemo
        code_(add_J) = "frmSaveMemo,1,วันที่,Date"
        code_(add_J) = "frmSaveMemo,2,หัวข้อ,Topic"
        code_(add_J) = "frmSaveMemo,3,หมายเหตุ,Note"
        code_(add_J) = "frmSaveMemo,4,บันทึก,Save"
        code_(add_J) = "frmSaveMemo,5,ลบ,Delete"
        code_(add_J) = "frmSaveMemo,6,กลุ่มข้อมูล,Group Data"
        ''frmSaveMemo
        ''FrmSearchPerson
        code_(add_J) = "frmSearchPerson,1,ค้นหาพนักงาน,Employee search"
        code_(add_J) = "frmSearchPerson,2,ปิด,Close"
        code_(add_J) = "frmSearchPerson,3,ค้นหา,Search"
        code_(add_J) = "frmSearchPerson,4,ใกล้เคียง,Nearby"
        code_(add_J) = "frmSearchPerson,5,ส่วนหนึ่งของคำ,Part of word"
        code_(add_J) = "frmSearchPerson,6,ทั้งหมดของคำ,Whole word"
        code_(add_J) = "frmSearchPerson,7,รหัสพนักงาน,Employee code"
        code_(add_J) = "frmSearchPerson,8,ชื่อ(ไทย),Name (in Thai)"
        code_(add_J) = "frmSearchPerson,9,สกุล(ไทย),Surname (in Thai)"
        ''FrmSearchPerson
        ''frmSelectPersonHoliday
        code_(add_J) = "frmSelectPersonHoliday,1,ประวัติพนักงาน,Employee record"
        code_(add_J) = "frmSelectPersonHoliday,2,รูปแบบวันหยุดประจำปี,Form of annual holiday"
        code_(add_J) = "frmSelectPersonHoliday,3,ชื่อวันหยุด,Holiday entitilement"
        code_(add_J) = "frmSelectPersonHoliday,4,วันหยุดประจำปี,Annual holiday"
        code_(add_J) = "frmSelectPersonHoliday,5,วันที่,Date"
        code_(add_J) = "frmSelectPersonHoliday,6,เลือกวันที่ไม่จ่ายเงิน,Choose date without pay"
        code_(add_J) = "frmSelectPersonHoliday,7,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "frmSelectPersonHoliday,8,รหัสพนักงาน / บัตรรูด,Emp/Card"
        ''frmSelectPersonHoliday
        ''frmSendMail
        code_(add_J) = "frmSendMail,1,ผู้ส่ง,Sender"
        code_(add_J) = "frmSendMail,2,หัวเรื่อง,Subject"
        code_(add_J) = "frmSendMail,3,ข้อความ,Message"
        code_(add_J) = "frmSendMail,4,ส่ง E-Mail,Send"
        code_(add_J) = "frmSendMail,5,ออก,Close"
        code_(add_J) = "frmSendMail,6,ช่วงวันที่,Coverage Date"
        code_(add_J) = "frmSendMail,7,การส่ง E-Mail  รายงานวันทำงาน,Send E-Mail Working time report"
        ''frmSendMail
        ''frmSetconfigbyUser
        code_(add_J) = "frmSetconfigbyUser,1,การตั้งค่า  สำหรับผู้ใช้เครื่อง,Setting for user"
        code_(add_J) = "frmSetconfigbyUser,2,ตั้งค่า tree การแสดงข้อมูล,Setting for display tree"
        code_(add_J) = "frmSetconfigbyUser,3,เรียงตามพนักงาน,Sort by employee"
        code_(add_J) = "frmSetconfigbyUser,4,เรียงตามกลุ่มข้อมูล,Sort by group data"
        code_(add_J) = "frmSetconfigbyUser,5,บันทึก,Save"
        code_(add_J) = "frmSetconfigbyUser,6,ออก,Close"
        code_(add_J) = "frmSetconfigbyUser,7,ภาษา,Lang"
        code_(add_J) = "frmSetconfigbyUser,8,แสดงใน Tree,Display Tree"
        ''frmSetconfigbyUser
        ''frmSetGroupDiligent
        code_(add_J) = "frmSetGroupDiligent,1,กำหนดกลุ่มเบี้ยขยัน,Set group diligent allowances"
        code_(add_J) = "frmSetGroupDiligent,2,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "frmSetGroupDiligent,3,เบี้ยขยัน,Diligent"
        code_(add_J) = "frmSetGroupDiligent,4,วันเริ่มงาน,Starting date"
        code_(add_J) = "frmSetGroupDiligent,5,วันครบทดลองงาน,End of probation date"
        code_(add_J) = "frmSetGroupDiligent,6,รหัสเบี้ยขยัน,Diligent allowances code"
        code_(add_J) = "frmSetGroupDiligent,7,รหัส,Code"
        code_(add_J) = "frmSetGroupDiligent,8,บันทึก,Save"
        code_(add_J) = "frmSetGroupDiligent,9,ออก,Close"
        ''frmSetGroupDiligent
        ''FrmSetMemo
        code_(add_J) = "frmSetMemo,1,เพิ่ม,Add"
        code_(add_J) = "frmSetMemo,2,ลบ,Delete"
        code_(add_J) = "frmSetMemo,3,ออก,Close"
        code_(add_J) = "frmSetMemo,4,เพิ่มกลุ่มข้อมูล,Add Group Data"
        code_(add_J) = "frmSetMemo,5,กลุ่มข้อมูล,Group Data"
        ''FrmSetMemo
        ''FrmsetShift
        code_(add_J) = "frmsetShift,1,ประวัติพนักงาน,Employee record"
        code_(add_J) = "frmsetShift,2,แม่แบบ,Master"
        code_(add_J) = "frmsetShift,3,อาทิตย์,Sunday"
        code_(add_J) = "frmsetShift,4,จันทร์,Monday"
        code_(add_J) = "frmsetShift,5,อังคาร,Tuesday"
        code_(add_J) = "frmsetShift,6,พุธ,Wednesday"
        code_(add_J) = "frmsetShift,7,พฤหัส,Thursday"
        code_(add_J) = "frmsetShift,8,ศุกร์,Friday"
        code_(add_J) = "frmsetShift,9,เสาร์,Saturday"
        code_(add_J) = "frmsetShift,10,มกราคม,January"
        code_(add_J) = "frmsetShift,11,กุมภาพันธ์,February"
        code_(add_J) = "frmsetShift,12,มีนาคม,March"
        code_(add_J) = "frmsetShift,13,เมษายน,April"
        code_(add_J) = "frmsetShift,14,พฤษภาคม,May"
        code_(add_J) = "frmsetShift,15,มิถุนายน,June"
        code_(add_J) = "frmsetShift,16,กรกฎาคม,July"
        code_(add_J) = "frmsetShift,17,สิงหาคม,August"
        code_(add_J) = "frmsetShift,18,กันยายน,September"
        code_(add_J) = "frmsetShift,19,ตุลาคม,October"
        code_(add_J) = "frmsetShift,20,พฤศจิกายน,November"
        code_(add_J) = "frmsetShift,21,ธันวาคม,December"
        code_(add_J) = "frmsetShift,22,ตัวช่วยตั้งกะงาน,Assistance for work setting"
        code_(add_J) = "frmsetShift,23,รหัสพนักงาน,Code Emp"
        ''FrmsetShift
        ''FrmsetShiftbyGroup
        code_(add_J) = "frmsetShiftbyGroup,1,กะ 1,shift1"
        code_(add_J) = "frmsetShiftbyGroup,2,กะ 2,Shift2"
        code_(add_J) = "frmsetShiftbyGroup,3,ชื่อพนักงาน,Name Emp"
        code_(add_J) = "frmsetShiftbyGroup,4,รหัส,Code"
        code_(add_J) = "frmsetShiftbyGroup,5,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "frmsetShiftbyGroup,6,ปี,Year"
        code_(add_J) = "frmsetShiftbyGroup,7,เดือน,Month"
        code_(add_J) = "frmsetShiftbyGroup,8,ตัวช่วยตั้งกะงาน,Assistance for work setting"
        ''FrmsetShiftbyGroup
        ''FrmsetShiftGroup
        code_(add_J) = "frmsetShiftGroup,1,แม่แบบ,Shift Master"
        code_(add_J) = "frmsetShiftGroup,2,รหัส,Code"
        code_(add_J) = "frmsetShiftGroup,3,ชื่อ -สกุล,Name - Surname"
        ''FrmsetShiftGroup
        ''FrmsetSpecial
        code_(add_J) = "frmsetSpecial,1,รายการเงินพิเศษ,Special Income"
        code_(add_J) = "frmsetSpecial,2,ข้อมูล,Data"
        code_(add_J) = "frmsetSpecial,3,รหัส,Code"
        code_(add_J) = "frmsetSpecial,4,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "frmsetSpecial,5,บันทึก,Save"
        code_(add_J) = "frmsetSpecial,6,ออก,Close"
        code_(add_J) = "frmsetSpecial,7,ตัวช่วยตั้ง,setting Group Data"
        ''FrmsetSpecial
        ''FrmshiftAssist
        code_(add_J) = "frmshiftAssist,1,สัปดาห์,Week"
        code_(add_J) = "frmshiftAssist,2,อาทิตย์,Sun"
        code_(add_J) = "frmshiftAssist,3,จันทร์,Mon"
        code_(add_J) = "frmshiftAssist,4,อังคาร,Tues"
        code_(add_J) = "frmshiftAssist,5,พุธ,Wed"
        code_(add_J) = "frmshiftAssist,6,พฤหัส,Thu"
        code_(add_J) = "frmshiftAssist,7,ศุกร์,Fri"
        code_(add_J) = "frmshiftAssist,8,เสาร์,Sat"
        code_(add_J) = "frmshiftAssist,9,กำหนดเขตข้อมูล,Set Coverage data"
        code_(add_J) = "frmshiftAssist,10,เริ่ม,Start"
        code_(add_J) = "frmshiftAssist,11,ตั้งกะ,Shift setting"
        code_(add_J) = "frmshiftAssist,12,เปลี่ยนตามช่วงวัน,Change in period day"
        code_(add_J) = "frmshiftAssist,13,เปลี่ยนกะทุก,Change"
        code_(add_J) = "frmshiftAssist,14,วันหยุด,Holiday"
        code_(add_J) = "frmshiftAssist,15,กะที่,Shift No."
        code_(add_J) = "frmshiftAssist,16,วันทำงาน,Work"
        code_(add_J) = "frmshiftAssist,17,กะ 1,shift1"
        code_(add_J) = "frmshiftAssist,18,กะ 2,Shift2"
        code_(add_J) = "frmshiftAssist,19,กะ 3,Shift3"
        code_(add_J) = "frmshiftAssist,20,กะ 4,Shift4"
        code_(add_J) = "frmshiftAssist,21,วัน,Day"
        code_(add_J) = "frmshiftAssist,22,ตัวช่วยตั้งกะงาน,Assistance for work setting"
        code_(add_J) = "frmshiftAssist,23,ช่วงวันไม่ต่อเนื่อง,Change Shift ~ Day"
        ''FrmshiftAssist
        ''FrmShiftClass
        code_(add_J) = "frmShiftClass,1,กลุ่มข้อมูล,Group data"
        code_(add_J) = "frmShiftClass,2,แสดงข้อมูล,Show data"
        code_(add_J) = "frmShiftClass,3,ยกเลิกการตั้งค่า,Cancel setting"
        code_(add_J) = "frmShiftClass,4,ข้อมูล,Data"
        code_(add_J) = "frmShiftClass,5,ค่ากะ ตามระดับ,Shift Level"
        code_(add_J) = "frmShiftClass,6,กะงาน,Shift work"
        code_(add_J) = "frmShiftClass,7,เงินค่ากะ รายวัน,Daily shift rate"
        code_(add_J) = "frmShiftClass,8,เงินค่ากะ รายเดือน,Monthly shift rate"
        code_(add_J) = "frmShiftClass,9,ทำโอทีก่อน >= เวลา,OT working before >= time"
        code_(add_J) = "frmShiftClass,10,ค่ากะเพิ่มรายวัน,Additional daily shift rate"
        code_(add_J) = "frmShiftClass,11,ค่ากะเพิ่มรายเดือน,Additional monthly shift rate"
        code_(add_J) = "frmShiftClass,12,ทำโอทีหลัง >=เวลา,OT working after >= time"
        code_(add_J) = "frmShiftClass,13,ตรวจสอบการทำโอทีรวมว่าต้องทำอย่างน้อยกี่นาทีถึงจะจ่ายค่ากะ,Check minimum OT working in overall for shift payment"
        code_(add_J) = "frmShiftClass,14,รหัสกะ,Shift Code"
        ''FrmShiftClass
        ''FrmShiftSummer
        code_(add_J) = "frmShiftSummer,1,กลุ่มข้อมูล,Group data"
        code_(add_J) = "frmShiftSummer,2,แสดงข้อมูล,Show data"
        code_(add_J) = "frmShiftSummer,3,ยกเลิกการตั้งค่า,Cancel setting"
        code_(add_J) = "frmShiftSummer,4,สิทธิ์พักร้อนตามระดับ,Statutory holiday by level"
        code_(add_J) = "frmShiftSummer,5,สิทธิ์การโอนพักผ่อน,Right for holiday transfer"
        code_(add_J) = "frmShiftSummer,6,วันเริ่มงาน,Starting date"
        code_(add_J) = "frmShiftSummer,7,วันครบทดลองงาน,End of probation date"
        code_(add_J) = "frmShiftSummer,8,รอบตัดพักร้อน,Start holiday"
        code_(add_J) = "frmShiftSummer,9,สิทธิ์ใหม่ที่จะได้,New rights for holiday"
        code_(add_J) = "frmShiftSummer,10,อายุครบ,Work experience"
        code_(add_J) = "frmShiftSummer,11,สิทธิ์เก่าสะสมได้ไม่เกิน,Accumulative old rights up to"
        code_(add_J) = "frmShiftSummer,12,ถึง,To"
        code_(add_J) = "frmShiftSummer,13,เดือน,Month"
        code_(add_J) = "frmShiftSummer,14,สิทธิ์พักร้อนเพิ่มพิเศษ,Special  Summer"
        code_(add_J) = "frmShiftSummer,15,ข้อมูล,Data"
        ''FrmShiftSummer
        ''FrmShifttemplate
        code_(add_J) = "frmShifttemplate,1,เพิ่ม,Add"
        code_(add_J) = "frmShifttemplate,2,ลบ,Delete"
        code_(add_J) = "frmShifttemplate,3,ออก,Close"
        ''FrmShifttemplate
        ''FrmShowDatabyday
        code_(add_J) = "frmShowDatabyday,1,วันที่,Date"
        code_(add_J) = "frmShowDatabyday,2,ถึง,To"
        code_(add_J) = "frmShowDatabyday,3,กำหนดเงื่อนไข,Set criteria"
        code_(add_J) = "frmShowDatabyday,4,ส่งออก Excel,Export to excel"
        code_(add_J) = "frmShowDatabyday,5,รหัสพนักงาน,Emp.code"
        code_(add_J) = "frmShowDatabyday,6,ชื่อ-สกุล,Name-Surname"
        code_(add_J) = "frmShowDatabyday,7,โอที 6,OT 6"
        code_(add_J) = "frmShowDatabyday,8,โอที(ชม) บาท,OT (Hour) Baht"
        code_(add_J) = "frmShowDatabyday,9,โอที บาท,OT Baht"
        ''FrmShowDatabyday
        ''FrmShowExcelandSave
        code_(add_J) = "frmShowExcelandSave,1,แสดงผลข้อมูล,Display"
        code_(add_J) = "frmShowExcelandSave,2,พิมพ์,Print"
        code_(add_J) = "frmShowExcelandSave,3,ออก,Close"
        ''FrmShowExcelandSave
        ''frmSpareCard
        code_(add_J) = "frmSpareCard,1,รหัสบัตรรูดชั่วคราว,Temporary no. of zipping card"
        code_(add_J) = "frmSpareCard,2,วันที่เริ่มใช้,Start using date"
        code_(add_J) = "frmSpareCard,3,วันที่สิ้นสุดการใช้,End using date"
        code_(add_J) = "frmSpareCard,4,หมายเหตุ,Remark"
        code_(add_J) = "frmSpareCard,5,เพิ่ม,Add"
        code_(add_J) = "frmSpareCard,6,ลบ,Delete"
        code_(add_J) = "frmSpareCard,7,ปิด,Close"
        ''frmSpareCard
        ''FrmsumLeaveYear
        code_(add_J) = "FrmsumLeaveYear,1,โอนข้อมูลการทำงานสะสมเป็นปี,Transfer accumulative working data into years"
        code_(add_J) = "FrmsumLeaveYear,2,เลือกช่วงวันที่ ที่ต้องการนำยอดไปสะสม,Choose date to accumulate total amount"
        code_(add_J) = "FrmsumLeaveYear,3,บวกเพิ่มข้อมูลเดิม,Add original data"
        code_(add_J) = "FrmsumLeaveYear,4,ทับข้อมูลเดิม,Replace original data"
        code_(add_J) = "FrmsumLeaveYear,5,เลือกปีของยอดสะสม,Choose year of accumulative amount"
        code_(add_J) = "FrmsumLeaveYear,6,โอนข้อมูล,Transfer data"
        ' Item 7 holds long sentences in both languages, but neither contains a comma, so the row
        ' keeps four parts despite its length.
        code_(add_J) = "FrmsumLeaveYear,7,การโอนข้อมูลการทำงานสะสม จะเป็นการนำข้อมูลตามช่วงวันที่ที่กำหนด แล้วไปเก็บไว้เป็นยอดสะสมประจำปี,Transfer accumulative working data will convey data in specified range to store as"
        code_(add_J) = "FrmsumLeaveYear,8,ออก,Close"
        code_(add_J) = "FrmsumLeaveYear,9,ปี,Year"
        ''FrmsumLeaveYear
        ''FrmSummer
        code_(add_J) = "FrmSummer,1,เลือกปีพักร้อน,Choose holiday year"
        code_(add_J) = "FrmSummer,2,คำนวณ,Calculate"
        code_(add_J) = "FrmSummer,3,อายุงาน,Working experience"
        code_(add_J) = "FrmSummer,4,วันเริ่มงาน,Starting date"
        code_(add_J) = "FrmSummer,5,โอนสิทธิ์พักร้อน,Statutory holiday transfer"
        code_(add_J) = "FrmSummer,6,สิทธิ์ใหม่,New statutory"
        code_(add_J) = "FrmSummer,7,สิทธิ์ปีเก่า,Old Statutory"
        code_(add_J) = "FrmSummer,8,ใช้ไป,Previous"
        code_(add_J) = "FrmSummer,9,ส่วนที่เหลือ,Remainder"
        code_(add_J) = "FrmSummer,10,ชื่อ-สกุล,Name - Surname"
        code_(add_J) = "FrmSummer,11,ตั้งค่าลาพักผ่อนประจำปี,Setting annual statutory rest"
        code_(add_J) = "FrmSummer,12,สิทธิ์การโอนพักผ่อน,Right for holiday transfer"
        code_(add_J) = "FrmSummer,13,วันเริ่มงาน,Starting date"
        code_(add_J) = "FrmSummer,14,วันครบทดลองงาน,End of probation date"
        code_(add_J) = "FrmSummer,15,รอบตัดพักร้อน,Start holiday"
        code_(add_J) = "FrmSummer,16,สิทธิ์ใหม่ที่จะได้,New rights for holiday"
        code_(add_J) = "FrmSummer,17,อายุครบ,Work experience"
        code_(add_J) = "FrmSummer,18,สิทธิ์เก่าสะสมได้ไม่เกิน,Accumulative old rights up to"
        code_(add_J) = "FrmSummer,19,เริ่ม,Start"
        code_(add_J) = "FrmSummer,20,ถึง,To"
        code_(add_J) = "FrmSummer,21,เดือน,Month"
        code_(add_J) = "FrmSummer,22,ยอดยกมาได้,Take of balance"
        ''FrmSummer
        ''frmTestTree
        code_(add_J) = "frmTestTree,1,โครงสร้างองค์กร,Structure of organization data"
        code_(add_J) = "frmTestTree,2,จำนวนชั้น,No. level"
        code_(add_J) = "frmTestTree,3,แนวตั้ง,Column"
        code_(add_J) = "frmTestTree,4,แนวนอน,Row"
        code_(add_J) = "frmTestTree,5,ดึงข้อมูล,Load data"
        code_(add_J) = "frmTestTree,6,ส่งออก Excel,Export excel"
        ''frmTestTree
        ''frmTmpEmp
        code_(add_J) = "frmTmpEmp,1,รหัสพนักงาน/บัตรรูด,Code/Card"
        code_(add_J) = "frmTmpEmp,2,ชื่อ-สกุล,Name - surname"
        code_(add_J) = "frmTmpEmp,3,ฝ่าย,Department"
        code_(add_J) = "frmTmpEmp,4,ระดับงาน,Job level"
        code_(add_J) = "frmTmpEmp,5,หน่วยงาน,Unit"
        code_(add_J) = "frmTmpEmp,6,แผนก,Section"
        code_(add_J) = "frmTmpEmp,7,ขอบเขตการทำงาน,Working area"
        code_(add_J) = "frmTmpEmp,8,สถานะการทำงาน,Working status"
        code_(add_J) = "frmTmpEmp,9,วันเริ่มสัญญา,Date of starting contract"
        code_(add_J) = "frmTmpEmp,10,วันหมดสัญญา,Date of ending contract"
        code_(add_J) = "frmTmpEmp,11,ข้อมูลพื้นฐาน,Basic data"
        code_(add_J) = "frmTmpEmp,12,ตั้งค่าโอที,OT setting"
        code_(add_J) = "frmTmpEmp,13,เงินพิเศษตามวันทำงาน,Special allowances by working day"
        code_(add_J) = "frmTmpEmp,14,วันเริ่มงาน,Starting date"
        code_(add_J) = "frmTmpEmp,15,วันครบทดลองงาน,End of probation date"
        code_(add_J) = "frmTmpEmp,16,จำนวนวันทดลองงาน,No. of probation days"
        code_(add_J) = "frmTmpEmp,17,วัน,days"
        code_(add_J) = "frmTmpEmp,18,อายุงาน,experience"
        code_(add_J) = "frmTmpEmp,19,รูปแบบวันหยุดประจำปี,Form of annual holiday"
        code_(add_J) = "frmTmpEmp,20,แม่แบบ/กะงาน,Master / shiftwork"
        code_(add_J) = "frmTmpEmp,21,รูดบัตรเข้า,Check-in zipping card"
        code_(add_J) = "frmTmpEmp,22,รูดบัตรออก,Check-out zipping card"
        code_(add_J) = "frmTmpEmp,23,ได้รับค่าอาหาร,Received food allowances"
        code_(add_J) = "frmTmpEmp,24,ไม่คิดเงินออกก่อน,Not charge for early check-out"
        code_(add_J) = "frmTmpEmp,25,หักสาย หักบาท/นาที,Deduct for lateness baht/minute"
        code_(add_J) = "frmTmpEmp,26,หักออกก่อน,Deduct for early check-out"
        code_(add_J) = "frmTmpEmp,27,ได้รับค่ากะ,Received shift payment"
        code_(add_J) = "frmTmpEmp,28,ไม่คิดเงินสาย,Not charge for lateness"
        code_(add_J) = "frmTmpEmp,29,การคิดเงิน,Charge"
        code_(add_J) = "frmTmpEmp,30,การลา,Leave"
        code_(add_J) = "frmTmpEmp,31,สิทธิการลาพักร้อน,Annual Leave"
        code_(add_J) = "frmTmpEmp,32,สิทธิการลาปีที่แล้ว,Previous year"
        code_(add_J) = "frmTmpEmp,33,สิทธิการลาปีที่แล้วโอนมา,Transferred"
        ' Items 34 to 36 give the units Days, Hours and Minutes in that order.
        code_(add_J) = "frmTmpEmp,34,วัน,Days"
        code_(add_J) = "frmTmpEmp,35,ชม.,Hours"
        code_(add_J) = "frmTmpEmp,36,นาที,Minutes"
        code_(add_J) = "frmTmpEmp,37,ลาใช้ไปปีที่แล้ว,Used"
        code_(add_J) = "frmTmpEmp,38,สิทธิการลาปีปัจจุบัน,Year"
        code_(add_J) = "frmTmpEmp,39,ระดับการลา,Level of leave"
        code_(add_J) = "frmTmpEmp,40,ประวัติการลางาน,Leave record"
        code_(add_J) = "frmTmpEmp,41,ประวัติพนักงาน,Employee"
        code_(add_J) = "frmTmpEmp,42,เงินพิเศษ,Charge for Special"
        code_(add_J) = "frmTmpEmp,43,เงินค่าอาหารพิเศษ,Charge for Food  Special"
        code_(add_J) = "frmTmpEmp,44,เงินค่าอาหารตามกะงาน,Charge for Shift Special"
        code_(add_J) = "frmTmpEmp,45,รายเหมาชั่วโมง/โอทีชั่วโมง/ค่าเวร,Lay take all of hour/OT hour/Shift value"
        ' Item 46 repeats the English text of item 19 with a shorter Thai text. Item 47 repeats
        ' item 20 in both languages.
        code_(add_J) = "frmTmpEmp,46,รูปแบบวันหยุด,Form of annual holiday"
        code_(add_J) = "frmTmpEmp,47,แม่แบบ/กะงาน,Master / shiftwork"
        code_(add_J) = "frmTmpEmp,48,ไม่ปัดเศษโอที,Not Cut OT"
        code_(add_J) = "frmTmpEmp,49,ไม่คิดเงินโอทีส่งระบบเงินเดือน,Not Charge OT Send Payroll"
        code_(add_J) = "frmTmpEmp,50,โอทีคิดเป็น ช.ม.(โอที6)ชม.ละวันปกติ,OT pay each hour(OT6)"
        code_(add_J) = "frmTmpEmp,51,โอทีพักเที่ยงแต่ละคน,OT lunchtime by Emp."
        code_(add_J) = "frmTmpEmp,52,บาท,Baht"
        code_(add_J) = "frmTmpEmp,53,รหัส,Code"
        code_(add_J) = "frmTmpEmp,54,ชื่อเงินพิเศษ,Charge for Special"
        code_(add_J) = "frmTmpEmp,55,ทำควบกะ 2 กะในวัน,Working 2 shifts a day"
        ''frmTmpEmp
        ''frmTmpLeave
        code_(add_J) = "frmTmpLeave,1,ประวัติพนักงาน,Employee record"
        code_(add_J) = "frmTmpLeave,2,รหัสพนักงาน/บัตรรูด,Emp code/card"
        code_(add_J) = "frmTmpLeave,3,ข้อมูลการทำงาน,Working data"
        code_(add_J) = "frmTmpLeave,4,ชื่อ-สกุล,Name – Surname"
        code_(add_J) = "frmTmpLeave,5,ออกก่อน,Early out"
        code_(add_J) = "frmTmpLeave,6,ไม่หักเงิน,No deduction"
        code_(add_J) = "frmTmpLeave,7,สาย,Late"
        code_(add_J) = "frmTmpLeave,8,ขาดงาน,Absent"
        code_(add_J) = "frmTmpLeave,9,หักเงิน,Deduction"
        code_(add_J) = "frmTmpLeave,10,ปี,Year"
        code_(add_J) = "frmTmpLeave,11,ใบเตือนมาสาย,Warning Late"
        ''frmTmpLeave
        ''frmToolDel
        code_(add_J) = "frmToolDel,1,การลบข้อมูล,Delete data"
        code_(add_J) = "frmToolDel,2,เลือกช่วงวันที่ข้อมูลหลังประมวลผลวันทำงาน,Choose date for data after working hour processing"
        code_(add_J) = "frmToolDel,3,เลือกช่วงวันที่ข้อมูลใบลา,Choose date for leave asking"
        code_(add_J) = "frmToolDel,4,ทำการลบ,Delete"
        code_(add_J) = "frmToolDel,5,ออก,Close"
        ''FrmToolDel
        ''frmtoolsconfig
        code_(add_J) = "frmtoolsconfig,1,ตั้งค่าบริษัท,Company setting"
        code_(add_J) = "frmtoolsconfig,2,ตั้งกะงาน,Shiftwork setting"
        code_(add_J) = "frmtoolsconfig,3,ตั้งการปัดเศษ,Round up setting"
        code_(add_J) = "frmtoolsconfig,4,ตั้งระดับการลา,Level of leave setting"
        code_(add_J) = "frmtoolsconfig,5,ตั้งวันหยุดประจำปี,Annual holiday setting"
        code_(add_J) = "frmtoolsconfig,6,ตั้งงวดการจ่ายเงิน,Payment period setting"
        code_(add_J) = "frmtoolsconfig,7,ออก,Close"
        code_(add_J) = "frmtoolsconfig,8,การตั้งค่าพิเศษ,Special setting"
        ''frmtoolsconfig
        ''frmTotalLeave
        code_(add_J) = "frmTotalLeave,1,ชื่อการลา,Type of leave"
        code_(add_J) = "frmTotalLeave,2,สิทธ์การลา,Statutory of leave"
        code_(add_J) = "frmTotalLeave,3,ใช้ไป,Used"
        code_(add_J) = "frmTotalLeave,4,สิทธิ์คงเหลือ,Statutory Remain"
        code_(add_J) = "frmTotalLeave,5,ลาหักเงิน,Leave without pay"
        code_(add_J) = "frmTotalLeave,6,ลาไม่หักเงิน,Leave with pay"
        code_(add_J) = "frmTotalLeave,7,พิมพ์,Print"
        code_(add_J) = "frmTotalLeave,8,ออก,Close"
        ''frmTotalLeave
        ''frmWorkOutside
        code_(add_J) = "frmWorkOutside,1,รหัส,Code"
        code_(add_J) = "frmWorkOutside,2,วันที่,Date"
        code_(add_J) = "frmWorkOutside,3,เวลา,Time"
        code_(add_J) = "frmWorkOutside,4,ถึง,To"
        code_(add_J) = "frmWorkOutside,5,หมายเหตุ,Note"
        code_(add_J) = "frmWorkOutside,6,สถาณะ,Status"
        code_(add_J) = "frmWorkOutside,7,บันทึก,Save"
        code_(add_J) = "frmWorkOutside,8,ลบ,Delete"
        code_(add_J) = "frmWorkOutside,9,เวลา 1,Time 1"
        code_(add_J) = "frmWorkOutside,10,เวลา 2,Time 2"
        code_(add_J) = "frmWorkOutside,11,เพิ่มเวลา,Add time"
        ''frmWorkOutside
        ''G
        code_(add_J) = "G,1,ขอบเขต,Coverage"
        code_(add_J) = "G,2,ทั้งหมด,All"
        code_(add_J) = "G,3,รหัสพนักงาน,Employee code"
        code_(add_J) = "G,4,ถึง,To"
        code_(add_J) = "G,5,เลือกกลุ่มข้อมูล,Group data"
        code_(add_J) = "G,6,เลือกข้อมูล,Choose data"
        code_(add_J) = "G,7,ถึง,To"
        ''G
        ''rptNoCard
        code_(add_J) = "rptNoCard,1,เลือกช่วงวันที่,Choose the period date"
        code_(add_J) = "rptNoCard,2,รายงานการตรวจสอบบัตรที่ไม่มีอยู่ในฐานข้อมูล,Checking card have no in the database Report"
        code_(add_J) = "rptNoCard,3,พิมพ์,Preview"
        ' This is the last row. Right after the closing marker, InsertLabel is called with j
        ' outside the Try block, so any exception it raises is not caught by this method's Catch.
        code_(add_J) = "rptNoCard,4,ออก,Close"
        ''rptNoCard
        InsertLabel(j)
    End Sub

End Class
