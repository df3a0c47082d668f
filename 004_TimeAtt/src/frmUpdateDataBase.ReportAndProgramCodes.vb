' Sets up the time-attendance (TA) menu entries in two passes over the shared code_ array, using
' the shared J as both write index and count. The first pass writes report entries and passes
' their count to UpMenu_Report. A loop then deletes TA rows with menu codes 001 to 026 from
' ADM_Menu, one transaction per code. The second pass resets J, writes program-function entries
' over the same array from index 0, and passes that count to UpMenu_Program. The steps must run in
' this order because J is overwritten between them.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. All input is the literal entries below. All output
    ''' goes through the shared code_ array and J, the two UpMenu_ calls, and the ADM_Menu delete.
    ''' </summary>
    Sub insertREport()
        ' j and J are one variable because Visual Basic names are case-insensitive. Starting at 0
        ' makes the first entry land in code_(0).
        j = 0
        ' Each entry is one string of three comma-separated fields: the menu code, the program tag
        ' TA and the display name. None of the names here contain a comma. J is read as the slot
        ' and then advanced, so after this line J is 1 and the next entry goes into code_(1).
        code_(J) = "099,TA,รายงานข้อมูลดิบ" : J += 1
        code_(J) = "101,TA,รายงานข้อมูลดิบ" : J += 1
        code_(J) = "102,TA,รายงานข้อมูลดิบ แสดงวันที่ทุกวัน ที่ไม่ได้รูดบัตร" : J += 1
        ' Four-digit codes come right after the three-digit code they extend, as 1020 after 102
        ' and 1341 after 134. The array therefore follows menu grouping rather than numeric order.
        code_(J) = "1020,TA,รายงานข้อมูลดิบ แสดงวันที่ทุกวัน ที่ไม่ได้รูดบัตร/วัน" : J += 1
        code_(J) = "103,TA,รายงานนับชั่วโมง (ข้อมูลดิบ)" : J += 1
        code_(J) = "104,TA,รายงานข้อมูลดิบ+บัตรสำรอง" : J += 1
        code_(J) = "105,TA,รายงานข้อมูลดิบครั้งแรก-สุดท้าย/วัน(เข้า-ออก)" : J += 1
        code_(J) = "106,TA,รายงานการตรวจสอบการเพิ่มเวลา" : J += 1
        code_(J) = "107,TA,รายงานการลบเวลา" : J += 1
        code_(J) = "108,TA,รายงานข้อมูลดิบแยกตามสถานะ" : J += 1
        code_(J) = "109,TA,รายงานข้อมูลการนำบัตรสำรองมาใช้งาน" : J += 1
        code_(J) = "110,TA,รายงานการรูดบัตรนอกเครื่องที่กำหนด" : J += 1
        code_(J) = "111,TA,รายงานการตรวจสอบที่ไม่มีอยู่ในฐานข้อมูล" : J += 1
        code_(J) = "112,TA,รายงานผิดปกติ" : J += 1
        code_(J) = "113,TA,รายงานขาดงานติดต่อกัน" : J += 1
        code_(J) = "114,TA,รายงานการขาดงาน" : J += 1
        code_(J) = "115,TA,รายงานการขาดงาน/ออกก่อน" : J += 1
        code_(J) = "116,TA,รายงานสรุปผลการมาทำงาน แบบที่ 1" : J += 1
        code_(J) = "117,TA,รายงานสรุปผลการมาทำงาน แบบที่ 2" : J += 1
        code_(J) = "118,TA,รายงานสรุปผลการมาทำงาน แบบที่ 3" : J += 1
        code_(J) = "119,TA,รายงานสาย/ออกก่อน" : J += 1
        code_(J) = "120,TA,รายงานการลางาน" : J += 1
        code_(J) = "121,TA,รายงานผลการมาทำงาน Contoso" : J += 1
        code_(J) = "122,TA,รายงานรวมผิดปกติ แบบที่ 1" : J += 1
        code_(J) = "123,TA,รายงานรวมผิดปกติ แบบที่ 2" : J += 1
        code_(J) = "124,TA,รายงานรวมผิดปกติ แบบที่ 3" : J += 1
        code_(J) = "125,TA,รายงานรวมผิดปกติ แบบที่ 4" : J += 1
        code_(J) = "126,TA,รายงานรวมผิดปกติ แบบที่ พิเศษ" : J += 1
        code_(J) = "127,TA,รายงานรวมผิดปกติ" : J += 1
        code_(J) = "128,TA,รายงานไม่ได้รูดบัตรเข้าออก" : J += 1
        code_(J) = "129,TA,รายงานไม่ได้รูดบัตรเข้าออก สรุป" : J += 1
        code_(J) = "130,TA,รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล" : J += 1
        code_(J) = "131,TA,รายงาน Fabrikam เมษายน-กันยายน" : J += 1
        code_(J) = "132,TA,รายงาน Fabrikam ตุลาคม-มีนาคม" : J += 1
        code_(J) = "133,TA,รายงานการมาปฏิบัติงาน" : J += 1
        code_(J) = "134,TA,จำนวนพนักงาน/วัน" : J += 1
        code_(J) = "1341,TA,จำนวนพนักงาน/วัน (เพิ่มช่องวันหยุด)" : J += 1
        code_(J) = "135,TA,% การมาทำงานของพนักงานรายบุคคล" : J += 1
        ' Display names keep their own numbering and runs of spaces exactly as typed. Nothing in
        ' this method trims or normalises them.
        code_(J) = "1350,TA,1.Attendance Report Department   by Day" : J += 1
        code_(J) = "1351,TA,2.Attendance Report Department   Between Day" : J += 1
        code_(J) = "1352,TA,3.Attendance Report Department  Month" : J += 1
        code_(J) = "1353,TA,4.Attendance Report Between day" : J += 1
        code_(J) = "1354,TA,5.Attendance Report Department  by day (Direct/Inirect)" : J += 1
        code_(J) = "1355,TA,6.Attendance Report Department  Between day (Direct/Inirect)" : J += 1
        code_(J) = "1356,TA,7.Attendance Report  by Month  (Direct/Inirect)" : J += 1
        code_(J) = "1357,TA,8.Attendance Total Report  by Month  (Direct/Inirect)" : J += 1
        code_(J) = "136,TA,รายงานรูปแบบภาษาอังกฤษ" : J += 1

        ' Blank lines only group the source. Indexing is continuous, so this entry takes the slot
        ' right after the one for code 136.
        code_(J) = "137,TA,Daily Attendance Statistic" : J += 1
        code_(J) = "138,TA,Daily Attendance" : J += 1
        ' Codes 138, 139 and 145 share the display name Daily Attendance, so only the first field
        ' tells these entries apart.
        code_(J) = "139,TA,Daily Attendance" : J += 1
        code_(J) = "140,TA,Daily Attendance Absent" : J += 1
        code_(J) = "141,TA,Daily Attendance Not Punch" : J += 1
        code_(J) = "142,TA,Daily Attendance  Punch on Day Off" : J += 1
        code_(J) = "143,TA,Daily Attendance  Punch on Leave" : J += 1
        code_(J) = "144,TA,Daily Leave Report" : J += 1
        code_(J) = "145,TA,Daily Attendance" : J += 1
        code_(J) = "146,TA,Working Shift Table with Comment" : J += 1
        code_(J) = "147,TA,Attendance statistic For Payroll" : J += 1
        code_(J) = "148,TA,รายงานข้อมูลหลังการประมวลผลวันทำงาน" : J += 1
        code_(J) = "149,TA,รายงานแยกตามพนักงาน แบบที่ 1" : J += 1
        code_(J) = "150,TA,รายงานแยกตามพนักงาน แบบที่ 2" : J += 1
        code_(J) = "151,TA,รายงานแยกตามพนักงาน แบบที่ 3" : J += 1
        code_(J) = "152,TA,รายงานแยกตามพนักงาน แบบที่ 4" : J += 1
        code_(J) = "153,TA,รายงานแยกตามพนักงาน แบบที่ 5" : J += 1
        code_(J) = "154,TA,รายงานแยกตามพนักงาน แบบที่ 6" : J += 1
        code_(J) = "155,TA,รายงานแยกตามพนักงาน แบบที่ 7" : J += 1
        code_(J) = "156,TA,รายงานแยกตามพนักงาน แบบที่ 8" : J += 1
        code_(J) = "157,TA,รายงานแยกตามพนักงาน แบบที่ 9" : J += 1
        code_(J) = "1570,TA,รายงานแยกตามพนักงาน แบบที่ 10" : J += 1
        code_(J) = "158,TA,รายงานแยกตามวัน แบบที่ 1" : J += 1
        code_(J) = "159,TA,รายงานแยกตามวัน แบบที่ 2" : J += 1
        code_(J) = "160,TA,รายงานเวลาเข้าออก หลังการประมวล" : J += 1
        code_(J) = "161,TA,รายงานเวลาเข้าออก หลังการประมวล แบบที่ 1" : J += 1
        code_(J) = "162,TA,รายงานเวลาเข้าออก หลังการประมวล แบบที่ 2" : J += 1
        code_(J) = "163,TA,รายงานเวลาเข้าออก หลังการประมวล แบบที่ 3" : J += 1
        code_(J) = "164,TA,รายงานเวลาเข้าออก หลังการประมวล แบบที่ 4" : J += 1
        code_(J) = "165,TA,รายงานค่าพาหนะ Northwind" : J += 1
        code_(J) = "166,TA,รายงาน แสดงเงินได้แยกรายการ" : J += 1
        code_(J) = "167,TA,รายงานแยกตามพนักงาน (+ เบี้ยขยัน)" : J += 1
        code_(J) = "168,TA,รายงานค่ากะแยกตามพนักงานและกะงาน" : J += 1
        code_(J) = "1680,TA,รายงานตรวจสอบชั่วโมงการทำงาน/เดือน" : J += 1
        code_(J) = "1681,TA,รายงานตรวจสอบชั่วโมงการทำงานวันเสาร์ " : J += 1
        code_(J) = "1682,TA,รายงานการใช้จ่ายค่าอาหาร " : J += 1
        code_(J) = "1683,TA,รายงาน ข้อมูลพนักงานประจำเดือน" : J += 1
        code_(J) = "169,TA,รายงานการทำโอที" : J += 1
        code_(J) = "170,TA,รายงานการทำโอที แยกตามวันทำงาน" : J += 1
        code_(J) = "171,TA,รายงานการทำโอที แยกตามรหัสพนักงาน แบบที่ 1" : J += 1
        code_(J) = "172,TA,รายงานการทำโอที แยกตามรหัสพนักงาน แบบที่ 2" : J += 1
        code_(J) = "173,TA,รายงานการทำโอที แยกตามพนักงาน ใบสรุป" : J += 1
        code_(J) = "174,TA,Tailspin ลงฟอร์ม" : J += 1
        code_(J) = "175,TA,Tailspin ลงฟอร์ม Managerial" : J += 1
        code_(J) = "176,TA,Tailspin ลงฟอร์ม Non-Managerial" : J += 1
        code_(J) = "177,TA,Tailspin ลงฟอร์ม Operator" : J += 1
        code_(J) = "178,TA,ตั้งค่าวินัย สำหรับออกรายงาน" : J += 1
        code_(J) = "179,TA,รายงานการทำโอที แยกตามรหัสพนักงาน(เฉพาะที่มีเงิน)" : J += 1
        code_(J) = "180,TA,รายงานการทำโอทีแยกตาม JOB" : J += 1
        code_(J) = "181,TA,รายงานการทำโอที สรุปตาม JOB" : J += 1
        code_(J) = "182,TA,รายงานค่าอาหาร แยกตามรหัสพนักงาน (เฉพาะที่มีเงิน)" : J += 1
        code_(J) = "183,TA,รายงานตรวจสอบการทำโอทีปกติ" : J += 1
        code_(J) = "184,TA,รายงานการตรวจสอบโอทีแบบตาราง" : J += 1
        code_(J) = "185,TA,รายงานการทำล่วงเวลา" : J += 1
        code_(J) = "186,TA,รายงานการทำล่วงเวลา 1-16(แบบที่ 1)" : J += 1
        code_(J) = "187,TA,รายงานการทำล่วงเวลา 1-สิ้นเดือน(แบบที่ 1)" : J += 1
        code_(J) = "188,TA,รายงานการทำล่วงเวลา 1-16(แบบที่ 2)" : J += 1
        code_(J) = "189,TA,รายงานการทำล่วงเวลา 1-สิ้นเดือน(แบบที่ 2)" : J += 1
        code_(J) = "1890,TA,รายงานสรุป ค่าแรงพนักงาน" : J += 1
        code_(J) = "190,TA,รายงานโอทีตกเบิก" : J += 1
        code_(J) = "191,TA,รายงานสรุปส่งระบบเงินเดือน" : J += 1
        code_(J) = "192,TA,รายงานสรุปส่งระบบเงินเดือน แยกตามพนักงานแบบที่ 1" : J += 1
        code_(J) = "193,TA,รายงานสรุปส่งระบบเงินเดือน แยกตามพนักงานแบบที่ 2" : J += 1
        code_(J) = "194,TA,รายงานสรุปส่งระบบเงินเดือน แยกตามเดือน แบบที่ 1" : J += 1
        code_(J) = "195,TA,รายงานสรุปส่งระบบเงินเดือน แยกตามเดือน แบบที่ 2" : J += 1
        code_(J) = "196,TA,รายงานสรุปส่งระบบเงินเดือน แยกตามเดือน 1 บรรทัด" : J += 1
        code_(J) = "197,TA,รายงานสรุปส่งส่งระบบเงินเดือน แยกตามเดือน 1 บรรทัด RENVIZA" : J += 1
        code_(J) = "198,TA,รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน PRIROVEX" : J += 1
        code_(J) = "199,TA,รายงานสรุปส่งระบบเงินเดือนเฉพาะโอทีกับรายการได้" : J += 1
        code_(J) = "1990,TA,รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน ESS" : J += 1
        code_(J) = "1991,TA,รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน เฉพาะเงินได้" : J += 1
        code_(J) = "1992,TA,% Cost Center" : J += 1
        ' Nothing here checks codes for uniqueness. Code 1992 is written on two consecutive
        ' entries, and 2450 likewise further down, each in its own slot of code_.
        code_(J) = "1992,TA,รายงานการขอโทีปกติแยกตามสายรถ" : J += 1
        code_(J) = "1993,TA,รายงานตรวจสอบสถานะขอโอทีปกติ (web)" : J += 1
        code_(J) = "1994,TA,รายงาน ตรวจสอบโอทีสะสมเป็นวันหยุด" : J += 1
        code_(J) = "1995,TA,รายงาน โอทีแบบตาราง ZENVOLOR" : J += 1
        code_(J) = "1996,TA,รายงานค่าลวงเวลา Litware" : J += 1
        code_(J) = "200,TA,รายงานใบคำร้องขอโอที" : J += 1
        code_(J) = "201,TA,รายงานใบคำร้องขอโอที รูปแบบที่ 1 (เวลาการมาทำงาน)" : J += 1
        code_(J) = "202,TA,รายงานใบคำร้องขอโอที รูปแบบที่ 2 (เวลาการมาทำงาน)" : J += 1
        code_(J) = "2020,TA,ใบคำร้องขอโอที AlbeTec" : J += 1
        code_(J) = "2021,TA,รายงานการขอโอทีปกติ (แยกตามสายรถ)" : J += 1
        code_(J) = "203,TA,การบันทึกการขอโอที" : J += 1
        code_(J) = "204,TA,รายงานการขอโอทีปกติ" : J += 1
        code_(J) = "205,TA,รายงานการขอโอทีพิเศษ" : J += 1
        code_(J) = "206,TA,รายงานการขอโอทีอัตโนมัติ" : J += 1
        code_(J) = "207,TA,รายงานการขอโอทีปกติ Woodgrove" : J += 1
        code_(J) = "208,TA,รายงานการตั้งกะแยกตามเดือน" : J += 1
        code_(J) = "209,TA,รายงานการตั้งกะแยกตามพนักงาน" : J += 1
        code_(J) = "210,TA,รายงานกะแม่แบบ" : J += 1
        code_(J) = "2100,TA,รายงานการตั้งกะแยกตามเดือน 2" : J += 1
        code_(J) = "211,TA,ตารางเวร" : J += 1
        code_(J) = "212,TA,รายงานใบลางาน" : J += 1
        code_(J) = "213,TA,สรุปใบลางาน" : J += 1
        code_(J) = "214,TA,ฟอร์มใบลา(ด้านหน้า)" : J += 1
        code_(J) = "215,TA,ฟอร์มใบลา(ด้านหลัง)" : J += 1
        code_(J) = "216,TA,พิมพ์ใบลางาน" : J += 1
        code_(J) = "217,TA,รายงานพักร้อน" : J += 1
        code_(J) = "2170,TA,รายงานสิทธิ์การลางานคงเหลือ/ใช้ไป" : J += 1
        code_(J) = "2171,TA,รายงานการลาประเภทต่างๆ" : J += 1
        code_(J) = "218,TA,รายงานสรุปผลการมาทำงานรวมทั้งหมด" : J += 1
        code_(J) = "219,TA,รายงานสรุปผลการมาทำงานรวมทั้งหมด" : J += 1
        code_(J) = "220,TA,รายงนการลาสะสม+วันทำงานจริง" : J += 1
        code_(J) = "221,TA,รายงานการลาสะสม" : J += 1
        code_(J) = "222,TA,รายงานวันทำงานจริง" : J += 1
        code_(J) = "223,TA,รายงานรายละเอียดการลางาน SELROZO" : J += 1
        code_(J) = "224,TA,รายงานสรุปการมาทำงานทั้งปี" : J += 1
        code_(J) = "2240,TA,รายงานจำนวนวันทำงาน ตั้งค่าการแสดงผลตามผู้ใช้กำหนด" : J += 1
        code_(J) = "2241,TA,รายงาน ManHour" : J += 1
        code_(J) = "2242,TA,รายงานแสดงผลการมาสาย  ขาดงาน " : J += 1
        code_(J) = "2243,TA,สรุปหลักฐานการลงเวลาปฏิบัติงานของเจ้าหน้าที่" : J += 1

        code_(J) = "225,TA,รายงานเบี้ยขยัน" : J += 1
        code_(J) = "226,TA,รายงานการโอนสิทธิ์พักร้อน" : J += 1
        code_(J) = "2260,TA,รายงานตรวจสอบค่ากล้อง" : J += 1
        code_(J) = "227,TA,แบบประเมินผลการปฏิบัติงาน" : J += 1
        code_(J) = "228,TA,แบบประเมินผลการปฏิบัติงาน แบบที่ 1" : J += 1
        code_(J) = "229,TA,แบบประเมินผลการปฏิบัติงาน แบบที่ 2" : J += 1
        code_(J) = "230,TA,แบบประเมินผลการปฏิบัติงาน แบบที่ 3" : J += 1
        code_(J) = "231,TA,รายงานการตั้งค่า" : J += 1
        code_(J) = "232,TA,รายงานการตั้งค่าบริษัท" : J += 1
        code_(J) = "233,TA,รายงานการตั้งค่ากะงาน แบบที่ 1" : J += 1
        code_(J) = "234,TA,รายงานการตั้งค่ากะงาน แบบที่ 2" : J += 1
        code_(J) = "235,TA,รายงานการตั้งค่าการปัดเศษเวลา" : J += 1
        code_(J) = "236,TA,รายงานการตั้งค่าเรื่องการลา" : J += 1
        code_(J) = "237,TA,รายงานการตั้งวันหยุดประจำปี" : J += 1
        code_(J) = "238,TA,รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน" : J += 1
        code_(J) = "239,TA,รายงานชื่อการลา" : J += 1
        code_(J) = "240,TA,รายงานการตั้งค่าเครื่องรูดบัตร" : J += 1
        code_(J) = "241,TA,รายงานการตังค่าประวัติพนักงาน" : J += 1
        code_(J) = "242,TA,รายงาน ข้อมูลเพิ่มเติม" : J += 1
        code_(J) = "243,TA,รายงานเวลาทำงานเครื่องรูดบัตร" : J += 1
        code_(J) = "244,TA,รายงาน เวลาการทำงาน แยกตามเครื่อง" : J += 1
        code_(J) = "245,TA,รายงาน เวลา % การทำงานแยกตามเครื่อง" : J += 1
        code_(J) = "2450,TA,รายงานขอสับเปลี่ยนวันหยุด" : J += 1
        code_(J) = "2450,TA,รายงานเงินจูงใจ" : J += 1
        code_(J) = "246,TA,รายงานแต้มสะสม" : J += 1
        code_(J) = "2460,TA,รายงานเงินพิเศษ1 -2 " : J += 1
        code_(J) = "2461,TA,รายงานเงินตกเบิก" : J += 1
        code_(J) = "2462,TA,รายงานโบนัส" : J += 1
        code_(J) = "2463,TA,รายงานโบนัส พิเศษ" : J += 1
        code_(J) = "2464,TA,รายงานตรวจสอบการใช้งาน Web " : J += 1
        code_(J) = "2465,TA,รายงานขอสับเปลี่ยนวันหยุด" : J += 1
        code_(J) = "247,TA,รายงานค่าอาหาร/เดือน" : J += 1

        ' The 300-series starts a new numbering block, but it still takes the next free slot.
        ' There is no gap in code_ for the jump from 247 to 300.
        code_(J) = "300,TA,Department is productive non productive hours report" : J += 1
        code_(J) = "301,TA,Employee Work Hours Summary By Detailed Employees" : J += 1
        code_(J) = "302,TA,รายงานตรวจสอบค้างเวร" : J += 1
        code_(J) = "3020,TA,รายงานการบันทึกการค้าง/ใช้  เวร" : J += 1
        code_(J) = "303,TA,รายงานการตรวจสอบ แผนกที่มีการยืมคน" : J += 1
        code_(J) = "304,TA,รายงานการตรวจสอบ การบันทึกการยืมคน" : J += 1
        code_(J) = "305,TA,รายงาน สรุปจำนวนเงินรายเหมา" : J += 1
        code_(J) = "306,TA,รายงาน รายละเอียดแยกตามกลุ่มงาน" : J += 1
        code_(J) = "307,TA,รายงาน รายละเอียดพนักงานรายเหมา " : J += 1
        code_(J) = "308,TA,รายงาน รายละเอียดแยกตามสินค้า-วันที่ พนักงานเหมา" : J += 1
        code_(J) = "309,TA,รายงาน รายละเอียดแยกตาม สินค้า" : J += 1
        code_(J) = "310,TA,รายงาน รายละเอียดแยกตามสินค้า(รวม) พนักงานเหมา" : J += 1
        code_(J) = "311,TA,รายงาน สรุปเงินรายเหมา  แบบตาราง" : J += 1

        ' This is the last report entry. With 204 entries written from index 0, J becomes 204
        ' after this line, so code_ must have room for indices 0 through 203.
        code_(J) = "400,TA,รายงานค่าอาหาร/เดือน" : J += 1
        ' J now equals the number of report entries, so it is passed as their count. This call has
        ' to come before the loop below, which reuses J as its counter and overwrites the value.
        UpMenu_Report(J)
        ' Each of menu codes 1 through 26 is deleted in its own transaction. A failure on one code
        ' affects only that pass, and the loop moves on to the next code.
        For J = 1 To 26
            Try
                ' A new connExecute is created on every pass, so BeginTransaction, Commit and
                ' Rollback within the pass all act on this pass's instance.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Format(J, "000") pads to three digits, so J = 7 gives Menu_Code '007' and J = 26
                ' gives '026'. Only rows with Menu_Prog 'TA' match, so rows for other programs
                ' with the same codes stay. Four-digit codes such as 1020 fall outside this range
                ' and are never touched.
                cmdsqlStr = " DELETE FROM ADM_Menu  WHERE  Menu_Prog = 'TA' and Menu_Code='" & Format(J, "000") & "' "
                ' The SQL text is assigned first, then cmdConnection and Transaction are called,
                ' then the statement runs. Commit is reached only if none of these throw, since
                ' any exception jumps straight to the Catch.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch err As Exception
                ' Any exception from the steps above lands here and the pass is rolled back. The
                ' error is neither reported nor rethrown, so the caller cannot tell which codes
                ' were actually removed.
                cExecute.Rollback()
            End Try
        Next
        ' Close runs once after the loop, on the connExecute left from the final pass, where J was
        ' 26.
        cExecute.Close()
        ' The loop left J at 27, so it is reset before the program list. Writing again from index
        ' 0 overwrites the first report entries. The array is not cleared, so slots from the new
        ' count upward still hold report strings, and only J marks where the program list ends.
        J = 0


        ' The program entries reuse the same code numbers as the report entries, starting again at
        ' 101, and carry the same TA tag. Within this method, the two lists differ only in which
        ' routine receives the count.
        code_(J) = "101,TA,ข้อมูลทะเบียนประวัติ" : J += 1
        code_(J) = "1010,TA,ค้นหาประวัติพนักงานจากฐานทั้งหมด" : J += 1
        code_(J) = "102,TA,บันทึกการลาสะสม" : J += 1
        code_(J) = "103,TA,ข้อมูลการลาสะสม" : J += 1
        code_(J) = "104,TA,การโอนข้อมูลการลาสะสม Text File เข้าระบบ" : J += 1
        code_(J) = "1040,TA,ตั้งค่าการอนุมัติใบลา(Web)" : J += 1 'workflow
        code_(J) = "1041,TA,ตั้งค่าการอนุมัติการลงเวลา(Web)" : J += 1 'workflow
        code_(J) = "105,TA,บันทึกใบลา" : J += 1
        code_(J) = "106,TA,บันทึกการขอโอที" : J += 1
        code_(J) = "107,TA,การขอโอทีแบบปกติ" : J += 1
        code_(J) = "108,TA,การขอโอทีแบบพิเศษ" : J += 1
        code_(J) = "109,TA,การขอโอทีแบบอัตโนมัติ" : J += 1
        code_(J) = "110,TA,การขอโอทีแต่ละบุคคล" : J += 1
        code_(J) = "111,TA,การขอโอทีแบบพิเศษแต่ละคน" : J += 1
        code_(J) = "112,TA,รับข้อมูลการขอโอที เข้าระบบ" : J += 1
        'workflow
        code_(J) = "1120,TA,การกำหนดกลุ่มการอนุมัติโอที  (web)" : J += 1
        code_(J) = "1121,TA,ตั้งค่า OT ตาม Job Grade" : J += 1
        'workflow
        code_(J) = "113,TA,บันทึกการตั้งกะงาน" : J += 1
        code_(J) = "114,TA,การตั้งกะงานแต่ละคน" : J += 1
        code_(J) = "115,TA,การตั้งกะงานเป็นกลุ่ม" : J += 1
        code_(J) = "116,TA,การเปลี่ยนกะงาน" : J += 1
        code_(J) = "117,TA,การตั้งแม่แบบกะงาน" : J += 1
        code_(J) = "118,TA,ตัวช่วยตั้งกะแม่แบบ" : J += 1
        code_(J) = "119,TA,ขอสับเปลี่ยนวันหยุด" : J += 1
        code_(J) = "120,TA,นำตารางกะงานเข้าจาก Text File" : J += 1
        code_(J) = "121,TA,บันทึกพนักงานที่ไม่จ่ายเงินวันหยุดประจำปี" : J += 1
        code_(J) = "122,TA,การประมวลผล" : J += 1
        code_(J) = "123,TA,รับข้อมูลจากเครื่องรูดบัตร" : J += 1
        code_(J) = "124,TA,ตรวจสอบข้อมูลดิบ" : J += 1
        code_(J) = "125,TA,เพิ่มข้อมูลเวลา (กลุ่ม)" : J += 1
        code_(J) = "126,TA,เพิ่มเวลาพนักงานแต่ละคน" : J += 1
        code_(J) = "127,TA,การประมวลผลวันทำงาน" : J += 1
        code_(J) = "128,TA,ตรวจสอบข้อมูลหลังการประมวลผลวันทำงานแยกตามพนักงาน" : J += 1
        code_(J) = "129,TA,ตรวจสอบข้อมูลหลังการประมวลผลวันทำงานแยกตามวัน" : J += 1
        code_(J) = "130,TA,การประมวลผลวันทำงานส่งระบบเงินเดือน" : J += 1
        code_(J) = "131,TA,ตราจสอบข้อมูลหลังการประมวลผลวันทำงานส่งระบบเงินเดือน" : J += 1
        code_(J) = "132,TA,การส่ง E-mail รายงานวันทำงาน" : J += 1


        ' Sub-codes 1320 to 1323 follow 132 directly. The blank lines before them do not leave
        ' empty slots.
        code_(J) = "1320,TA,ตรวจสอบการขอโอทีปกติกับเวลาการทำงาน" : J += 1
        code_(J) = "1321,TA,ตรวจสอบการลาเต็มวันแล้วมีการรูดบัตร" : J += 1
        code_(J) = "1322,TA,ตรวจสอบใบลา/โอที ที่ยังรออนุมัติ (Web)" : J += 1
        code_(J) = "1323,TA,ประมวลผลข้อมูลประเมิลผลง่านระบบ web" : J += 1

        code_(J) = "133,TA,เครื่องมือ" : J += 1
        code_(J) = "134,TA,เปลี่ยนรหัสผ่าน" : J += 1
        code_(J) = "135,TA,คำนวนเบี้ยขยัน" : J += 1
        code_(J) = "136,TA,ตัวช่วยตั้งค่าเงินพิเศษ" : J += 1
        code_(J) = "137,TA,ตัวช่วยตั้งแม่แบบวันหยุดประจำปี" : J += 1
        code_(J) = "138,TA,เงินเพิ่มจูงใจพนักงาน" : J += 1
        code_(J) = "139,TA,การโอนสิทธิ์พักร้อน" : J += 1
        code_(J) = "140,TA,ประจำปี" : J += 1
        code_(J) = "141,TA,การนำสิทธิ์พักร้อนเข้าระบบ" : J += 1
        code_(J) = "142,TA,ค่ากล้อง" : J += 1
        code_(J) = "143,TA,ส่งออก Excel (XML)" : J += 1
        code_(J) = "144,TA,ส่งข้อมูล DBF" : J += 1
        code_(J) = "145,TA,เปลี่ยนแปลงเวลาสาย" : J += 1
        code_(J) = "146,TA,ส่งออก Word" : J += 1
        code_(J) = "147,TA,โอนข้อมูลการทำงานสะสมเป็นปี" : J += 1

        'code,workflow
        code_(J) = "148,TA,แบบประเมินผลการปฏิบัติงาน" : J += 1
        code_(J) = "149,TA,ข้อความแจ้งเตือน" : J += 1
        code_(J) = "150,TA,CalService" : J += 1
        code_(J) = "151,TA,คำนวณเงินพักร้อน" : J += 1
        code_(J) = "152,TA,AS400" : J += 1


        code_(J) = "153,TA,โครงสร้าง ข้อมูลบริษัท" : J += 1
        code_(J) = "154,TA,การตั้งค่าสำหรับเครื่องผู้ใช้งาน" : J += 1
        ' Approval and export entries 1541 to 1544 come after 154 and before 155, the same
        ' parent-then-sub-code layout used throughout.
        code_(J) = "1541,TA,อนุมัติ ใบลาจาก web" : J += 1
        code_(J) = "1542,TA,อนุมัติ การขอโอทีจาก Web" : J += 1
        code_(J) = "1543,TA,อนุมัติ การขอโอทีพิเศษจาก Web" : J += 1
        code_(J) = "1544,TA,ส่งวันทำงานไประบบเงินเดือน Text File" : J += 1

        code_(J) = "155,TA,การลบข้อมูลออกจากระบบ" : J += 1

        code_(J) = "1550,TA,กราฟวิเคราะห์" : J += 1
        'code,workflow,ตั้งค้าบริษัท
        code_(J) = "156,TA,ตั้งค่าบริษัท" : J += 1
        ' Codes 156 and 1560 carry the same display name. As with the report list, only the code
        ' field distinguishes them.
        code_(J) = "1560,TA,ตั้งค่าบริษัท" : J += 1
        code_(J) = "1561,TA,ตั้งกะงาน" : J += 1
        code_(J) = "1562,TA,ตั้งการปัดเศษ" : J += 1
        code_(J) = "1563,TA,ตั้งระดับการลา" : J += 1
        code_(J) = "1564,TA,ตั้งวันหยุดประจำปี" : J += 1
        code_(J) = "1565,TA,ตั้งงวดการจ่ายเงิน" : J += 1
        code_(J) = "1566,TA,ตั้งค่าสำหรับ(Web)" : J += 1
        code_(J) = "1567,TA,การตั้งค่าพิเศษ" : J += 1
        'workflow'
        code_(J) = "157,TA,ตั้งชื่อการลา" : J += 1
        code_(J) = "158,TA,ตั้งค่าสถานะการลงเวลา" : J += 1
        code_(J) = "159,TA,ตั้งค่าวิธีการคิดเงินค่ากะค่าอาหารและเงินพิเศษ" : J += 1
        code_(J) = "160,TA,ตั้งค่ากะงานกลุ่มกลางวัน" : J += 1

        ' There is no entry for code 161, so 162 takes the slot right after 160. Indices follow
        ' the entries written, not the code values.
        code_(J) = "162,TA,กำหนดหมายเลขเครื่องรูดบัตร" : J += 1
        code_(J) = "163,TA,การตั้งค่าพิเศษ" : J += 1
        code_(J) = "164,TA,การตั้งเงินค่ากะตาม กลุ่มข้อมูล" : J += 1
        'workflow'
        code_(J) = "165,TA,การตั้งค่าพักร้อน  ตามระดับ" : J += 1
        'workflow'
        code_(J) = "166,TA,การตั้งค่าการปัดเศษโอทีพิเศษ" : J += 1
        code_(J) = "167,TA,เงินพิเศษคิดต่อวัน เพิ่มเติม" : J += 1
        code_(J) = "168,TA,กำหนดค่าการคิดเบี้ยเลี้ยง" : J += 1
        code_(J) = "169,TA,กำหนดไม่รับโอที" : J += 1
        code_(J) = "170,TA,กำหนด โอที่ ไม่เกิน (ชม) ใน 1 งวด" : J += 1

        ' 1701 is placed after 170, which it extends, and before 171, even though it is
        ' numerically the larger code.
        code_(J) = "1701,TA,Backup Database" : J += 1
        code_(J) = "171,TA,Log File" : J += 1
        code_(J) = "172,TA,การคิดแต้มสะสม" : J += 1

        code_(J) = "173,TA,เกี่ยวกับโปรแกรม" : J += 1
        ' Code 174 has no entry, so 175 follows 173 directly in the array.
        code_(J) = "175,TA,ตัวช่วยตั้งค่าบริษัท" : J += 1
        code_(J) = "176,TA,กระชับฐานข้อมูล" : J += 1
        code_(J) = "177,TA,ตั้งค่ารายงาน(ISO)" : J += 1
        'workflow
        code_(J) = "178,TA,กำหนดวันที่ห้ามประมวลผลย้อนหลัง" : J += 1
        ' J now holds 99, the number of program entries written from index 0, and is passed as
        ' their count. Earlier entries in this list replaced report strings in those slots, so the
        ' report data survives only from index 99 upward.
        UpMenu_Program(J)




    End Sub

End Class
