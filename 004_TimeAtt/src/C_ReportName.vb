' Holds the display titles for the time-attendance reports as public string fields, one field per
' report, each starting with the text from its initializer, mostly Thai. Callers create an
' instance and read a field to get a title. Calling C_TorE first switches a subset of those fields
' to English, on that instance only. Fields that C_TorE does not touch keep their initial value,
' so one instance can mix both languages. Option Compare Text makes string comparisons written in
' this file ignore case.
Option Compare Text

''' <summary>
''' All fields are instance members, not Shared, so every New C_ReportName gets its own fresh set of
''' initial titles. Switching through C_TorE affects only the instance it is called on, and no
''' method restores the Thai text.
''' </summary>
Public Class C_ReportName
    ''' <summary>
    ''' Initializers run when the object is constructed, before any call to C_TorE can replace the
    ''' value.
    ''' </summary>
    Public รายงานข้อมูลดิบ As String = "รายงานข้อมูลดิบ"
    ''' <summary>
    ''' The literal ends in a space, and several titles below also carry leading or trailing spaces.
    ''' An exact comparison against such a title must include the space, because Option Compare Text
    ''' ignores case but not whitespace.
    ''' </summary>
    Public รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน As String = "รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน "
    Public รายงานข้อมูลหลังประมวลผล As String = "รายงานข้อมูลหลังประมวลผล  "
    Public รายงานข้อมูลหลังประมวลผลแยกตามวัน As String = "รายงานข้อมูลหลังประมวลผลแยกตามวัน "
    Public รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร As String = "รายงานข้อมูลดิบ แสดงวันที่ทุกวัน ที่ไม่ได้รูดบัตร"
    Public รายงานตรวจสอบการทำโอที As String = "รายงานตรวจสอบการทำโอที"
    Public รายงานการตั้งกะแม่แบบ As String = "รายงานการตั้งกะแม่แบบ"
    Public รายงานการตั้งค่า As String = "รายงานการตั้งค่า "
    Public รายงานการตั้งค่าบริษัท As String = "รายงานการตั้งค่าบริษัท"
    Public รายงานการตั้งค่ากะงาน As String = "รายงานการตั้งค่ากะงาน"
    Public รายงานการตั้งค่าการปัดเศษเวลา As String = "รายงานการตั้งค่าการปัดเศษเวล"
    Public รายงานการตั้งค่าเรื่องการลา As String = "รายงานการตั้งค่าเรื่องการลา"
    Public รายงานการตั้งวันหยุดประจำปี As String = "รายงานการตั้งวันหยุดประจำปี"
    Public รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน As String = "รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน"
    Public รายงานชื่อการลา As String = "รายงานชื่อการลา"
    Public รายงานการตั้งค่าเครื่องรูดบัตร As String = "รายงานการตั้งค่าเครื่องรูดบัตร"
    Public รายงานการตั้งกะแยกตามเดือน As String = "รายงานการตั้งกะแยกตามเดือน"
    Public รายงานการตั้งกะแยกตามพนักงาน As String = "รายงานการตั้งกะแยกตามพนักงาน"
    Public รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือน As String = "รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือน "
    ''' <summary>
    ''' Field name and text can differ. This field and the next are named ...ตามเดือน and
    ''' ...ตามพนักงาน, while their text reads ...แยกตามเดือน and ...แยกตามพนักงาน, so go by the
    ''' value, not the name.
    ''' </summary>
    Public รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน As String = "รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนแยกตามเดือน"
    Public รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามพนักงาน As String = "รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนแยกตามพนักงาน"
   
    Public รายงานสรุปผลการมาทำงาน As String = "รายงานสรุปผลการมาทำงาน"
    ''' <summary>
    ''' After C_TorE this field reads "Absent Report" and รายงานขาดงาน reads "Unauthorised Leave
    ''' Report", so match on the field, not on the English wording.
    ''' </summary>
    Public รายงานขาดงานติดต่อกัน As String = "รายงานขาดงานติดต่อกัน"
    Public รายงานขาดงาน As String = "รายงานขาดงาน"
    Public รายงานสาย_ออกก่อน As String = "รายงานสาย/ออกก่อน"
    Public รายงานการลางาน As String = "รายงานการลางาน"
    ''' <summary>
    ''' This field and the next start with identical text, and C_TorE gives both the same English
    ''' text too. The two titles cannot be told apart by their value alone.
    ''' </summary>
    Public รายงานใบคำร้องขอทำโอที1 As String = "ใบคำร้องขอทำโอที"
    Public รายงานใบคำร้องขอทำโอที2 As String = "ใบคำร้องขอทำโอที"
    Public รายงานการลาสะสม As String = "รายงานการลาสะสม"
    Public รายงานสรุปใบลางาน As String = "รายงานสรุปใบลางาน"
    Public รายงานนับชั่วโมง As String = "รายงานนับชั่วโมง (ข้อมูลดิบ)"
    ''' <summary>
    ''' The name ends in รหัส but the Thai text says by employee. C_TorE later sets "OT working
    ''' report by employee code".
    ''' </summary>
    Public รายงานการทำโอทีแยกตามรหัส As String = "รายงานการทำโอทีแยกตามพนักงาน"
    Public รายงานการทำโอทีแยกตามวัน As String = "รายงานการทำโอทีแยกตามวัน"
    Public รายงานเบี้ยขยัน As String = "รายงานเบี้ยขยัน"
    Public รายงานสรุปผลการมาทำงานรวมทั้งหมด As String = "รายงานสรุปผลการมาทำงานรวมทั้งหมด"
    ''' <summary>
    ''' C_TorE does not reassign this field or the next, so both stay in Thai after switching.
    ''' </summary>
    Public รายงาน_สำนักงานเศรษฐกิจการเกษตร As String = "รายงาน สำนักงานเศรษฐกิจการเกษตร"
    Public รายงานวันทงานทาคาฮาตะ As String = "รายงานวันทำงานทาคาฮาตะ"
    Public รายงานการขอโอทีปกติ As String = "รายงานการขอโอทีปกติ"
    Public รายงานการขอโอทีพิเศษ As String = "รายงานการขอโอทีพิเศษ"
    Public รายงานการขอโอทีอัตโนมัต As String = "รายงานการขอโอทีอัตโนมัติ"
    Public รายงานการตรวจสอบโอทีแบบตาราง As String = "รายงานการตรวจสอบโอทีแบบตาราง"
    Public รายงานการขอโอทีปกติpelvolin As String = "รายงานการขอโอทีปกติpelvolin"
    Public รายงานผลการมาทำงานรัฐสภา As String = "รายงานผลการมาทำงานรัฐสภา"
    Public รายงานการตังค่าประวัติพนักงาน As String = "รายงานการตังค่าประวัติพนักงาน"

    Public รายงานตรวจสอบค่ากล้อง As String = "รายงานตรวจสอบค่ากล้อง"
    Public รายงานการมาปฏิบัติงาน As String = "รายงานการมาปฏิบัติงาน"
    Public รายงานการโอนสิทธิ์พักร้อน As String = "รายงานการโอนสิทธิ์พักร้อน"
    Public รายงานการผลการลงเวลาทำงานของพนักงาน As String = "รายงานผลการลงเวลาทำงานของพนักงาน"
    Public รายงานผิดปกติ As String = "รายงานผิดปกติ"
    Public รายงานตารางเวร As String = "รายงานตารางเวร"
    Public รายงานค่าService As String = "ค่า Service"
    Public รายงานข้อมูลการใช้บัตรสำรอง As String = "รายงานข้อมูลการใช้บัตรสำรอง"
    Public รายงานข้อมูลเพิ่มเติม As String = "รายงานข้อมูลเพิ่มเติม"
    Public รายงานเวลาการทำงาน_แยกตามเครื่อง As String = "รายงานเวลาการทำงานแยกตามเครื่อง"
    Public รายงานสรุป_ค่าแรงพนักงาน As String = "รายงานสรุป ค่าแรงพนักงาน"
    Public รายงานรูปแบบใบลา As String = "รายงานรูปแบบใบลา"
    Public รายงานเงินจูงใจ As String = "รายงานเงินจูงใจ"
    ''' <summary>
    ''' This value begins with a space and the English text C_TorE assigns does not, so its length
    ''' and exact match change between the two languages.
    ''' </summary>
    Public เปอร์เซ็นต์การมาทำงานของพนักงานรายบุคคล As String = " เปอร์เซ็นต์การมาทำงานของพนักงานรายบุคคล"
    Public รายงานโอทีตกเบิก As String = "รายงานโอทีตกเบิก"
    Public รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล As String = "รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล"
    Public รายงานบัตรที่ไม่มีในฐานข้อมูล As String = "รายงานบัตรที่ไม่มีในฐานข้อมูล"
    ''' <summary>
    ''' Not reassigned by C_TorE. Its Thai text contains a double space and ends with a space.
    ''' </summary>
    Public รายงาน_alvevio As String = "บัญชีสรุปการลาป่วย ลากิจ มาสาย ขาดราชการ ของข้าราชการ  alvevio "
    Public รายงานแต้มสะสม As String = "รายงานแต้มสะสม"
    ''' <summary>
    ''' C_TorE leaves this field and รายงานจำนวนวันทำงาน unchanged, while it translates the field
    ''' between them.
    ''' </summary>
    Public รายงานเงินพิเศษ12 As String = "รายงาน ผลประโยชน์ตอบแทนสำหรับพนักงานรายงวัน"
    Public รายงานค่ากะแยกตามพนักงานและกะงาน As String = "รายงานค่ากะแยกตามพนักงานและกะงาน"
    Public รายงานจำนวนวันทำงาน As String = "รายงานจำนวนวันทำงาน"
    Public รายงานตรวจสอบการใช้งานWeb As String = "รายงานตรวจสอบการใช้งาน Web "
    Public รายงานตรวจสอบสิทธ์การงางาน As String = "รายงานตรวจสอบสิทธ์การลางาน"
    ''' <summary>
    ''' This field and the next are not switched by C_TorE and stay Thai.
    ''' </summary>
    Public รายงานตรวจสอบชั่วโมงการทำงาน_เดือน As String = "รายงานตรวจสอบชั่วโมงการทำงาน/เดือน"
    Public รายงานตรวจสอบการทำงานวันเสาร์ As String = "รายงานตรวจสอบการทำงานวันเสาร์ "
    Public รายงานขอสับเปลี่ยนวันหยุด As String = "รายงานขอสับเปลี่ยนวันหยุด"
    ''' <summary>
    ''' These two titles are English from the start and C_TorE does not assign them, so they read
    ''' the same either way.
    ''' </summary>
    Public Departments_productive_non_productive_hours_report As String = "Department's productive non productive hours report"
    Public EmployeeWorkhoursSummarybyDetailedEmployees As String = "Employee Work Hours Summary By Detailed Employees"


    ''' <summary>
    ''' Of the fields from here through F_N_Food, C_TorE reassigns only รายงานManHour.
    ''' </summary>
    Public รายงานการขอโทีปกติแยกตามสายรถ As String = "รายงานการขอโทีปกติแยกตามสายรถ"
    Public รายงานตรวจสอบค้างเวร As String = "รายงานตรวจสอบค้างเวร"
    Public รายงานManHour As String = "รายงาน ManHour"
    Public F_N_Food As String = "รายงานการใช้จ่ายค่าอาหาร"

    ''' <summary>
    ''' Despite the Thai field name, the initial text is already English. This field and CT_ are
    ''' both left untouched by C_TorE.
    ''' </summary>
    Public รายงานวันทงานbravinia As String = "OverTime"
    Public CT_ As String = "CT_"
    ''' <summary>
    ''' Of the fields from here to รายงานแยกตามวันที่, C_TorE translates only
    ''' รายงานการทำงานแยกตามหน่วยงาน.
    ''' </summary>
    Public รายงานการเปลี่ยนกะงาน As String = "รายงานการเปลี่ยนกะงาน"
    Public รายงานวันทำงานจริง_Percen As String = "รายงานวันทำงานจริง %"
    Public รายงานบันทึกเวลาการทำงานSMC As String = "รายงานบันทึกเวลาการทำงาน"
    Public รายงานการทำงานแยกตามหน่วยงาน As String = "รายงานการทำงานแยกตามหน่วยงาน"
    Public รายงานแยกตามพนักงาน As String = "รายงานแยกตามพนักงาน"
    Public รายงานแยกตามวันที่ As String = "รายงานแยกตามวันที่"

    ''' <summary>
    ''' Declared without an As clause, this field and the next two are typed Object, not String,
    ''' because type inference does not apply to fields. A reader gets an Object holding the string.
    ''' C_TorE writes this field's same Thai text back, so it reads unchanged after switching.
    ''' </summary>
    Public รายงานพนังงานที่ไม่จ่ายวันหยุดประจำปี = "รายงานพนังงานที่ไม่จ่ายวันหยุดประจำปี"
    Public ตารางเวรนับคนตามช่วงเวลา = "ตารางเวรนับคนตามช่วงเวลา"
    Public รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามงวด = "รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามงวด"
    ''' <summary>
    ''' C_TorE leaves this field and every field through รายงานนับจำนวนสาย in Thai.
    ''' </summary>
    Public รายงานการตัดสิทธิ์พักร้อนสะสม As String = "รายงานการตัดสิทธิ์พักร้อนสะสม"
    Public รายงานการมาปฏิบัติงาน_แบบแจกแจงรายละเอียด As String = "รายงานการมาปฏิบัติงาน (แบบแจกแจงรายละเอียด)"
    Public รายงานตรวจสอบการทำงาน_ต่อ_สัปดาห์ As String = "รายงานตรวจสอบการทำงาน ต่อ สัปดาห์"
    Public รายงานเปรียบเทียบสาย As String = "รายงานเปรียบเทียบสาย"
    Public รายงานนับจำนวนสาย As String = "รายงานนับจำนวนสาย"

    ''' <summary>
    ''' This field is declared near the end but is the second one C_TorE assigns. The order of the
    ''' assignments there has no effect.
    ''' </summary>
    Public ขอใช้_ไม่ใช้วันหยุดประจำปี As String = "ขอใช้/ไม่ใช้วันหยุดประจำปี"
    Public รายงานตรวจสอบการขอโอที As String = "รายงานตรวจสอบการขอโอที"


    ''' <summary>
    ''' Switches this instance to English by overwriting fields in place with English literals. Each
    ''' of the 68 assigned fields is written exactly once, so statement order does not matter, and a
    ''' second call just rewrites the same values. Titles not listed keep their initializer text.
    ''' Because the old values are replaced rather than kept, call this before reading titles, and
    ''' create a new instance to get the Thai set back.
    ''' </summary>
    Public Sub C_TorE()
        รายงานตรวจสอบการขอโอที = "Audit OverTime Report"
        รายงานManHour = "ManHour Report"
        ขอใช้_ไม่ใช้วันหยุดประจำปี = "Individual request public holiday(by Person)"
        รายงานขอสับเปลี่ยนวันหยุด = "Day off adjustment report"
        รายงานตรวจสอบสิทธ์การงางาน = "Report For Accumulative Leaves."
        รายงานข้อมูลดิบ = "Raw data Report"

        รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน = "Data report after processing by employee"
        รายงานข้อมูลหลังประมวลผล = "Data report after processing"
        รายงานข้อมูลหลังประมวลผลแยกตามวัน = "Data report after processing by dayte)"

        รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร = "Raw data report show date No zipping card"
       
        รายงานการตั้งค่า = "Setting Report"
        รายงานการตั้งค่าบริษัท = "Company setting Report"
        รายงานการตั้งค่ากะงาน = "Shiftwork setting Report"
        รายงานการตั้งค่าการปัดเศษเวลา = "Setting of time round up Report"
        รายงานการตั้งค่าเรื่องการลา = "Leave setting Report"
        รายงานการตั้งวันหยุดประจำปี = "Annual holiday setting Report"
        รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน = "Setting period of payroll process Report"
        รายงานชื่อการลา = "Type of leave Report"
        รายงานการตั้งค่าเครื่องรูดบัตร = "Time attendance machine setting Report"
        รายงานการตั้งกะแยกตามเดือน = "Shift setting report by month"
        รายงานการตั้งกะแยกตามพนักงาน = "Shift setting report by employment"
        รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือน = "Data report after processing to payroll system"
        รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน = "Data report after processing to payroll system by month"
        รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามพนักงาน = "Data report after processing to payroll system by employee"
        รายงานสรุปผลการมาทำงาน = "Work attendance summary Report"
        รายงานขาดงาน = "Unauthorised Leave Report"
        รายงานขาดงานติดต่อกัน = "Absent Report"
        รายงานสาย_ออกก่อน = "Lateness / early check-out Report"
        รายงานการลางาน = "Leave Report"
        รายงานใบคำร้องขอทำโอที1 = "Report for OT request"
        รายงานใบคำร้องขอทำโอที2 = "Report for OT request"
        รายงานการลาสะสม = "Report for accumulative leaves"
        รายงานสรุปใบลางาน = "Leave asking summary report"
        รายงานนับชั่วโมง = "Hour counting Report"
        รายงานตรวจสอบการทำโอที = "OT working inspection Report"
        รายงานการตั้งกะแม่แบบ = "Shift master setting Report"
        รายงานการทำโอทีแยกตามวัน = "OT working report by Day"
        รายงานการทำโอทีแยกตามรหัส = "OT working report by employee code"

        รายงานเบี้ยขยัน = "Diligent allowance Report"
        รายงานสรุปผลการมาทำงานรวมทั้งหมด = "Total payroll summary Report"
        รายงานการขอโอทีปกติ = "Regular OT asking Report"
        รายงานการขอโอทีพิเศษ = "Special OT asking Report"
        รายงานการขอโอทีอัตโนมัต = "Automatic OT asking Report"
        รายงานการตรวจสอบโอทีแบบตาราง = "OT working supervision report in table format"
        รายงานการขอโอทีปกติpelvolin = "Regular OT asking Brarilio Report"
        รายงานผลการมาทำงานรัฐสภา = "Attendance at parliament Report"
        รายงานการตังค่าประวัติพนักงาน = "Employee record setting Report"

        รายงานตรวจสอบค่ากล้อง = "Check camera price Report "
        รายงานการมาปฏิบัติงาน = "Attendance Report"
        รายงานการโอนสิทธิ์พักร้อน = "Statutory holiday transfer Report"
        รายงานการผลการลงเวลาทำงานของพนักงาน = "Time attendance of employee Report"
        รายงานผิดปกติ = "Irregular Report"
        รายงานตารางเวร = "Shift schedule Report"
        รายงานค่าService = "Service charge Report"
        รายงานข้อมูลการใช้บัตรสำรอง = "Reserve card usage Report"
        รายงานข้อมูลเพิ่มเติม = "Additional data Report"
        รายงานเวลาการทำงาน_แยกตามเครื่อง = "Working time report by Machine"
        รายงานสรุป_ค่าแรงพนักงาน = "Employees'earnings summary Report"
        รายงานรูปแบบใบลา = "Form leave asking Report"
        รายงานเงินจูงใจ = "Persuade pay Report"
        เปอร์เซ็นต์การมาทำงานของพนักงานรายบุคคล = "% Attendance for each employee Report"
        รายงานโอทีตกเบิก = "Obtain back-pay OT Report"
        รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล = "Check repair data after working hour processing Report"
        รายงานบัตรที่ไม่มีในฐานข้อมูล = "Disappear card in database Report"
        รายงานแต้มสะสม = "Point Summary Report"
        รายงานค่ากะแยกตามพนักงานและกะงาน = "Report Shift payment by employee and shift work"
        รายงานพนังงานที่ไม่จ่ายวันหยุดประจำปี = "รายงานพนังงานที่ไม่จ่ายวันหยุดประจำปี"
        รายงานการทำงานแยกตามหน่วยงาน = "Report Job Work"

    End Sub
End Class
