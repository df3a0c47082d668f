' Holds the Thai wording used by time-attendance, leave, overtime and approval screens, plus a few
' English texts, as public String fields that each get a literal initializer. There are no methods
' and no logic. The field name is the only way to reach a text, so renaming a field breaks every
' reference to it, while editing a literal changes only what users read. The fields are instance
' fields and are neither Shared, Const nor ReadOnly. Every new Msg therefore gets the same
' literals, and any code holding an instance can overwrite a field for that instance alone.
' Several values carry deliberate leading or trailing spaces, or stop mid-sentence, so they can be
' joined with numbers or with other fields.
Partial Public Class Msg
    ''' <summary>
    ''' Most field names repeat their own Thai value, with spaces, brackets and punctuation dropped
    ''' or turned into underscores. Where a name and its value differ, the value is what a reader of
    ''' the field receives.
    ''' </summary>
    Public สายโอทีวันหยุด As String = "สายโอทีวันหยุด"
    Public ไม่สามารถเข้าระบบได้ As String = "ไม่สามารถเข้าระบบได้"
    ''' <summary>
    ''' The value holds parentheses, which a Visual Basic identifier cannot contain, so the name
    ''' marks the bracket with an underscore and drops the closing one.
    ''' </summary>
    Public ลาพักร้อน_ตารางเวร As String = "ลาพักร้อน(ตารางเวร)"
    ''' <summary>
    ''' The value ends in a space after the word for attempt number, so a failed-login count can be
    ''' appended directly. Joined with this field's two neighbours and two counts, for example 2 and
    ''' 3, the parts read as one warning about the password limit.
    ''' </summary>
    Public ไม่สามารถเข้าระบบได้Lock As String = "ไม่สามารถเข้าระบบได้ เนื่องจากรหัส หรือ ชื่อผู้ใช้ผิด ครั้งที่ "
    ''' <summary>
    ''' The leading space and the inner double space are part of the value. They keep a preceding
    ''' number apart from the words, so they must survive any edit of the wording.
    ''' </summary>
    Public ผิดเกิน_ระบบจะทำการ_lock As String = " ระบบจะทำการ lock ไม่ให้เข้าระบบได้เมื่อ  ผิดเท่ากับ "
    ''' <summary>
    ''' Holds only the unit word, with no spacing of its own, so whatever number comes before it
    ''' supplies the separation.
    ''' </summary>
    Public ครั้ง As String = "ครั้ง"
    ''' <summary>
    ''' States that the user will be locked once the configured number of wrong passwords is
    ''' reached. The field carries the wording only; no count or limit is kept here.
    ''' </summary>
    Public ระบจะทำการlockUser As String = "ระบบจะทำการ Lock User นี้เนื่องจากใส่รหัสผิด ตามที่กำหนด"
    ''' <summary>
    ''' The trailing space after "lock" lets a user code be appended without a separator.
    ''' </summary>
    Public userนี้โดนlok As String = "รหัสผู้ใช้นี้ โดน lock "
    Public ตรวจสอบการติดต่อฐานข้อมูลก่อน As String = "ตรวจสอบการติดต่อฐานข้อมูลก่อน"
    ''' <summary>
    ''' The same saved-successfully wording as a plainer field further down, plus an instruction to
    ''' enter the program again. The two are independent fields, so changing one leaves the other as
    ''' it was.
    ''' </summary>
    Public บันทึกเสร็จเรียบร้อย_เข้าโปรแกรมใหม่ As String = "บันทึกเสร็จเรียบร้อย เข้าโปรแกรมใหม่"
    Public ชื่องาน As String = "ชื่องาน"
    ''' <summary>
    ''' Opens a transfer question whose second half, asking whether to send to the payroll system,
    ''' is the next field. The transferred item goes between the two halves.
    ''' </summary>
    Public คุณต้องการที่จะโอน As String = "คุณต้องการที่จะโอน"
    Public ส่งระบบเงินเดือนใช่หรือไม่ As String = "ส่งระบบเงินเดือนใช่หรือไม่"
    Public มีข้อมูลซ้ำ As String = "มีข้อมูลซ้ำ"
    Public รหัสนี้มีอยู่แล้ว As String = "รหัสนี้มีอยู่แล้ว"
    ''' <summary>
    ''' Its value says the data is in use and cannot be deleted. A shorter in-use text further down
    ''' has no "cannot delete" clause, so the two are not interchangeable.
    ''' </summary>
    Public DataInUse As String = "ข้อมูลนี้ถูกใช้งานอยู่ ลบไม่ได้"
    Public การติดตั้งค่า As String = "การติดตั้งค่า"
    Public เสร็จเรียบร้อย As String = "เสร็จเรียบร้อย"
    Public บันทึกเสร็จเรียบร้อย As String = "บันทึกเสร็จเรียบร้อย"
    Public ข้อความ As String = "ข้อความ"
    ''' <summary>
    ''' This and the other wordings ending in the Thai "yes or not" are phrased as yes/no questions.
    ''' Their answer is not held here.
    ''' </summary>
    Public คุณต้องการที่จะลบข้อมูลใช่หรือไม่ As String = "คุณต้องการที่จะลบข้อมูลใช่หรือไม่"
    Public คุณต้องการที่จะบันทึกการเพิ่มใช่หรือไม่ As String = "คุณต้องการที่จะบันทึกการเพิ่มใช่หรือไม่"
    Public คำเตือน As String = "คำเตือน"
    ''' <summary>
    ''' Has no subject of its own ("cannot be empty"), so the name of the empty item has to be put
    ''' in front of it.
    ''' </summary>
    Public มีค่าเป็นว่างไม่ได้ As String = "มีค่าเป็นว่างไม่ได้"
    Public ไม่สามารถบันทึกได้ As String = "ไม่สามารถบันทึกได้"
    Public คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่ As String = "คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่"
    Public ยังไม่เลือกสถานะการบันทึก As String = "ยังไม่เลือกสถานะการบันทึก"
    Public ยังไม่ได้ใส่เวลา As String = "ยังไม่ได้ใส่เวลา"
    ''' <summary>
    ''' A bare unit word, like the minute, second, year and month fields below. None carries
    ''' spacing, so any separator must come from the text it is joined to.
    ''' </summary>
    Public วัน As String = "วัน"
    Public ไม่พบข้อมูลที่ค้นหา As String = "ไม่พบข้อมูลที่ค้นหา"
    Public ประมวลผลวันทำงานเสร็จเรียบร้อย As String = "ประมวลผลวันทำงานเสร็จเรียบร้อย"
    Public ประมวลผลวันทำงานสรุปต่องวดเสร็จเรียบร้อย As String = "ประมวลผลวันทำงานสรุปต่องวดเสร็จเรียบร้อย"
    Public ยังไม่เริ่มงาน As String = "ยังไม่เริ่มงาน"
    Public ลาออกระหว่างงวด As String = "ลาออกระหว่างงวด"
Public ไม่มีวันเริ่มงาน As String = "ไม่มีวันเริ่มงาน"
    Public ไม่มีการตั้งค่าบริษัท_เรื่องการปัดเศษ As String = "ไม่มีการตั้งค่าบริษัท เรื่องการปัดเศษ"
    Public ไม่มีการตั้งค่าบริษัท As String = "ไม่มีการตั้งค่าบริษัท"
    Public ไม่มีการตั้งค่าบริษัท_เรื่องกะงาน As String = "ไม่มีการตั้งค่าบริษัท เรื่องกะงาน"
    Public ไม่มีการตั้งค่าใน_DataTime As String = "ไม่มีการตั้งค่าใน DataTime"
    Public ไม่พบการตั้งกะงาน As String = "ไม่พบการตั้งกะงาน"
    Public ไม่มีกะงานนี้ในการตั้งค่ากะงาน As String = "ไม่มีกะงานนี้ในการตั้งค่ากะงาน"
    ''' <summary>
    ''' Short status words for late, exceeding, counted as absence and leaving early. Each is a
    ''' separate field, so the set has no order or grouping beyond their placement.
    ''' </summary>
    Public สาย As String = "สาย"
    Public เกิน As String = "เกิน"
    Public คิดหักขาดงาน As String = "คิดหักขาดงาน"
    Public ออกก่อน As String = "ออกก่อน"
    Public ครึ่งแรกไม่ได้รูดบัตร As String = "ครึ่งแรกไม่ได้รูดบัตร"
    Public ครึ่งหลังไม่ได้รูดบัตร As String = "ครึ่งหลังไม่ได้รูดบัตร"
    Public หักเงิน As String = "หักเงิน"
    Public นับวันทำงาน As String = "นับวันทำงาน"
    Public นับวันขาดงาน As String = "นับวันขาดงาน"
    Public ไม่สามารถลบได้ As String = "ไม่สามารถลบได้"
    Public ขอเปลี่ยนกะงาน As String = "ขอเปลี่ยนกะงาน"
    Public ชื่อกะ As String = "ชื่อกะ"
    Public เริ่มรูดบัตร As String = "เริ่มรูดบัตร"
    Public เข้างาน As String = "เข้างาน"
    Public เริ่มสาย As String = "เริ่มสาย"
    Public พัก As String = "พัก"
    Public เลิกงาน As String = "เลิกงาน"
    Public ลาหักเงิน As String = "ลาหักเงิน"
    Public ลาไม่หักเงิน As String = "ลาไม่หักเงิน"
    Public กะต่อไป As String = "กะต่อไป"
    Public รายวัน As String = "รายวัน"
    Public รายเดือน As String = "รายเดือน"
    ''' <summary>
    ''' "Start", and the next field "to", are the two halves of a range label. A value is meant to
    ''' follow each half.
    ''' </summary>
    Public เริ่ม As String = "เริ่ม"
    Public ถึง As String = "ถึง"
    Public นับสายที่ As String = "นับสายที่"
    Public มีขอโอทีอัตโนมัติ As String = "มีขอโอทีอัตโนมัติ"
    Public โอทีปรกติ As String = "โอทีปรกติ"
    Public โอทีช่วงเช้า As String = "โอทีช่วงเช้า"
    Public โอทีพัก As String = "โอทีพัก"
    Public โอทีหลังเลิกงาน As String = "โอทีหลังเลิกงาน"
    Public โอทีพิเศษ As String = "โอทีพิเศษ"
    Public ค่ากะ As String = "ค่ากะ"
    Public ค่าอาหาร As String = "ค่าอาหาร"
    Public ค่ากะโอที As String = "ค่ากะโอที"
    Public ค่าอาหารโอที As String = "ค่าอาหารโอที"
    Public ค่ากะเกินโอที As String = "ค่ากะเกินโอที"
    Public ค่าอาหารเกินโอที As String = "ค่าอาหารเกินโอที"
    Public ค่าควบกะ As String = "ค่าควบกะ"
    Public พิเศษ As String = "พิเศษ"
    Public จ่ายเต็ม As String = "จ่ายเต็ม"
    Public จ่ายครึ่ง As String = "จ่ายครึ่ง"
    Public ไม่จ่าย As String = "ไม่จ่าย"
    Public ไม่รูดครึ่งหนึ่งวัน As String = "ไม่รูดครึ่งหนึ่งวัน"
    Public ทำควบกะ_2_กะในวัน As String = "ทำควบกะ 2 กะในวัน"
    Public กะงานวันนี้ As String = "กะงานวันนี้"
    Public บาท As String = "บาท"
    ''' <summary>
    ''' Labels for normal, edit and add states, kept as three separate fields rather than one list.
    ''' </summary>
    Public สถานะปกติ As String = "สถานะปกติ"
    Public สถานะแก้ไข As String = "สถานะแก้ไข"
    Public สถานะเพิ่ม As String = "สถานะเพิ่ม"
    Public โอที As String = "โอที"
    Public ขาดงาน As String = "ขาดงาน"
    Public ทุกกรณีที่คิดเป็นขาดงาน As String = "ทุกกรณีที่คิดเป็นขาดงาน"
    Public ตรวจสอบการเลือกเงื่อนไข As String = "ตรวจสอบการเลือกเงื่อนไข"
    Public วินาที As String = "วินาที"
    Public ปี As String = "ปี"
    Public เดือน As String = "เดือน"
    Public งวด As String = "งวด"
    Public มีการใช้ข้อมูลอยู่ As String = "มีการใช้ข้อมูลอยู่"
    Public ระหว่างวันที่ As String = "ระหว่างวันที่"
    Public วันที่ As String = "วันที่"
    Public รหัสพนักงาน As String = "รหัสพนักงาน"
    Public ป้อนรหัส As String = "ป้อนรหัส"
    Public รหัสผ่าน As String = "รหัสผ่าน"
    Public ป้อนรหัสผ่านไม่ถูกต้อง As String = "ป้อนรหัสผ่านไม่ถูกต้อง"
    Public วันหยุดปกติ As String = "วันหยุดปกติ"
    Public วันหยุดประจำปี As String = "วันหยุดประจำปี"
    Public ระดับการลา As String = "ระดับการลา"
    Public ผลการทำงาน As String = "ผลการทำงาน"
    Public ผู้ใช้ไม่ถูกต้อง As String = "ผู้ใช้ไม่ถูกต้อง"
    Public รหัสผ่านไม่ถูกต้อง As String = "รหัสผ่านไม่ถูกต้อง"
    Public ยืนยันรหัสผ่านไม่ถูกต้อง As String = "ยืนยันรหัสผ่านไม่ถูกต้อง"
    Public นาที As String = "นาที"
    ''' <summary>
    ''' Two clauses are separated by a double space inside the literal. Like other inner spacing
    ''' here, it is returned exactly as written.
    ''' </summary>
    Public ตรวจสอบเรื่องสิทธิ์ As String = "ตรวจสอบเรื่องสิทธิ์  ไม่สามารถเข้าสู่การใช้งานได้เพราะไม่ได้กำหนดสิทธิ์ไว้"
    Public พักร้อน As String = "พักร้อน"
    Public เบี้ยขยัน As String = "เบี้ยขยัน"
    Public ยังไม่ได้เลือกความประสงค์ขอลา As String = "ยังไม่ได้เลือกความประสงค์ขอลา"
    Public ไม่รูดเข้า As String = "ไม่รูดเข้า"
    Public ไม่รูดออก As String = "ไม่รูดออก"
    Public มีเวลาเข้า As String = "มีเวลาเข้า"
    Public มีเวลาออก As String = "มีเวลาออก"
    ''' <summary>
    ''' The two trailing spaces belong to the value and are returned with it.
    ''' </summary>
    Public ระบบเวลา As String = "ระบบเวลา  "
    Public การตั้งค่าบริษัท As String = "การตั้งค่าบริษัท"
    Public การตั้งค่ากะงาน As String = "การตั้งค่ากะงาน"
    Public การตั้งค่าปัดเศษเวลา As String = "การตั้งค่าปัดเศษเวลา"
    Public การตั้งค่าวันหยุดประจำปี As String = "การตั้งค่าวันหยุดประจำปี"
    Public การตั้งค่าระดับการลา As String = "การตั้งค่าระดับการลา"
    Public การตั้งค่างวดการจ่ายเงินเดือน As String = "การตั้งค่างวดการจ่ายเงินเดือน"
    Public ชื่อการลา As String = "ชื่อการลา"
    Public ข้อมูลทะเบียนประวัติ As String = "ข้อมูลทะเบียนประวัติ"
    Public บันทึกการลาสะสม As String = "บันทึกการลาสะสม"
    Public บันทึกใบลา As String = "บันทึกใบลา"
    Public การขอโอทีแบบปกติ As String = "การขอโอทีแบบปกติ"
    Public การขอโอทีแบบพิเศษ As String = "การขอโอทีแบบพิเศษ"
    Public การขอโอทีแบบอัตโนมัติ As String = "การขอโอทีแบบอัตโนมัติ"
    Public การตั้งกะงานแต่ละคน As String = "การตั้งกะงานแต่ละคน"
    Public การตั้งกะงานเป็นกลุ่ม As String = "การตั้งกะงานเป็นกลุ่ม"
    Public การเปลี่ยนกะงาน As String = "การเปลี่ยนกะงาน"
    Public การตั้งแม่แบบกะงาน As String = "การตั้งแม่แบบกะงาน"
    Public ตัวช่วยตั้งกะแม่แบบ As String = "ตัวช่วยตั้งกะแม่แบบ"
    Public บึนทึกพนักงานที่ไม่จ่ายเงินวันหยุดประจำปี As String = "บันทึกพนักงานที่ไม่จ่ายเงินวันหยุดประจำปี"
    Public รับข้อมูลจากเครื่องรูดบัตร As String = "รับข้อมูลจากเครื่องรูดบัตร"
    Public ตรวจสอบข้อมูลดิบ As String = "ตรวจสอบข้อมูลดิบ"
    Public เพิ่มข้อมูลเวลากลุ่ม As String = "เพิ่มข้อมูลเวลา (กลุ่ม)"
    Public ตรวจสอบข้อมูลหลังการประมวลผลวันทำงาน As String = "ตรวจสอบข้อมูลหลังการประมวลผลวันทำงาน"
    Public ตราจสอบข้อมูลหลังการประมวลผลวันทำงานส่งระบบเงินเดือน As String = "ตราจสอบข้อมูลหลังการประมวลผลวันทำงานส่งระบบเงินเดือน"
    Public สรุปรายงานการปฏิบัติงาน As String = "สรุปรายงานการปฏิบัติงาน"
    Public คุณต้องการที่จะตั้งรหัสเบี้ยขยันใช่หรือไม่ As String = "คุณต้องการที่จะตั้งรหัสเบี้ยขยันใช่หรือไม่"
    Public คุณต้องตั้งค่าใช่หรือไม่ As String = "คุณต้องตั้งค่าใช่หรือไม่"
    Public คุณต้องการที่จะประมวลผลใช่หรือไม่ As String = "คุณต้องการที่จะประมวลผลใช่หรือไม่"
    Public คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่ As String = "คุณต้องการที่จะโอนสิทธิ์พักร้อนใช่หรือไม่"
    Public คุณต้องการที่จะบันทึกข้อมูลการจัดสายรถใช่หรือไม่ As String = "คุณต้องการที่จะบันทึกข้อมูลการจัดสายรถใช่หรือไม่"
    Public ค่ากล้อง As String = "ค่ากล้อง"
    Public เรียงตามรหัสพนักงาน As String = "เรียงตามรหัสพนักงาน"
    Public เลือกข้อมูลที่ต้องการส่งออกก่อน As String = "เลือกข้อมูลที่ต้องการส่งออกก่อน"
    Public ไม่สามารถส่งข้อมูลออกได้เนื่องจากเงือนไขผิดพลาด As String = "ไม่สามารถส่งข้อมูลออกได้เนื่องจากเงือนไขผิดพลาด"
    Public คุณต้องการที่เปิดไฟล์หรือไม่ As String = "คุณต้องการที่เปิดไฟล์หรือไม่"
    Public ไม่สามารถเปิดไฟล์ได้ As String = "ไม่สามารถเปิดไฟล์ได้"
    Public ลบ As String = "ลบ"
    Public เพิ่มเวลา As String = "เพิ่มเวลา"
    Public ข้อความแจ้งเตือนถึงคุณ As String = "ข้อความแจ้งเตือนถึงคุณ"
    Public เพิ่มข้อความแจ้งเตือน As String = "เพิ่มข้อความแจ้งเตือน"
    Public ทำงานยังไม่ถึงปี_ไม่มีสิทธิ์ลาพักร้อน As String = "ทำงานยังไม่ถึงปี ไม่มีสิทธิ์ลาพักร้อน"
    Public ลาแทนโอที As String = "ลาแทนโอที"
    ''' <summary>
    ''' The value does not repeat the name: it asks the user to please check the date once again.
    ''' </summary>
    Public ตรวจสอบวันที่ก่อน As String = "กรุณาตรวจสอบวันที่ ใหม่อีกครั้ง"
    Public คุณต้องการที่จะลบข้อมูลระบบใช่หรือไม่ As String = "คุณต้องการที่จะลบข้อมูลระบบใช่หรือไม่"
    Public คุณไม่มีสิทธิ์ดูรายงานได้ As String = "คุณไม่มีสิทธิ์ดูรายงานนี้ได้"
    Public การส่งผิดพลาด As String = "การส่งผิดพลาด"
    Public เงินจูงใจ As String = "เงินจูงใจ"
    Public ลบข้อมูลเสร็จเรียบร้อย As String = "ลบข้อมูลเสร็จเรียบร้อย"
    Public โอนข้อมูลเสร็จเรียบร้อย As String = "โอนข้อมูลเสร็จเรียบร้อย"
    Public ตั้งชื่อแม่แบบ As String = "ตั้งชื่อแม่แบบ"
    Public ตั้งชื่อกลุ่มวันหยุดประจำปี As String = "ตั้งชื่อกลุ่มวันหยุดประจำปี"
    Public ตั้งชื่องาน As String = "ตั้งชื่องาน"
    Public รวมเวลา As String = "รวมเวลา"
    Public หมายเหตุ As String = "หมายเหตุ"
    Public แม่แบบวันหยุด As String = "แม่แบบวันหยุด"
    ''' <summary>
    ''' The value is English ("Export Excel") rather than the Thai the name spells. Unlike the other
    ''' export label further down, it has no Thai wording at all.
    ''' </summary>
    Public กำลังส่งข้อมูลออก_Excel As String = "Export Excel"
    ''' <summary>
    ''' Two spaces on each side are part of the literal and are returned untrimmed.
    ''' </summary>
    Public กำลังเตรียมข้อมูล As String = "  กำลังเตรียมข้อมูล  "
    ''' <summary>
    ''' Ends with a trailing space that the similar level and position labels right after it do not
    ''' have.
    ''' </summary>
    Public ประเภทพนักงาน As String = "ประเภทพนักงาน "
    Public ระดับพนักงาน As String = "ระดับพนักงาน"
    Public ตำแหน่ง As String = "ตำแหน่ง"
    Public หักขาดเพิ่ม As String = "หักขาดเพิ่ม"
    Public เลือก_งวดเบี้ยขยัน As String = "เลือก งวดเบี้ยขยัน"
    Public ไม่แสดงข้อมูลพนักงาน As String = "ไม่แสดงข้อมูลพนักงาน"
    ''' <summary>
    ''' The long form of the probation message, saying there is no right to any leave type. The next
    ''' field is the short status form of the same idea.
    ''' </summary>
    Public ยังไม่ครบทดลองงานไม่มีสิทธิ์ลาทุกชนิด As String = "ยังไม่ครบทดลองงานไม่มีสิทธิ์ลาทุกชนิด"
    Public ยังไม่ครบทดลองงาน As String = "ยังไม่ครบทดลองงาน"
    Public ครบทดลองงาน As String = "ครบทดลองงาน"
    ''' <summary>
    ''' Asks the user to check whether the start date or the probation-complete date is empty. It
    ''' only names the two dates and tests neither.
    ''' </summary>
    Public ตรวจสอบวันเริ่มงาน_วันครบ As String = "ตรวจสอบวันเริ่มงาน-วันครบทดลองงาน ว่าเป็นว่างหรือไม่"
    Public ยกเลิก As String = "ยกเลิก"
    Public การ์ด As String = "การ์ด"
    Public ตาราง As String = "ตาราง"
    Public พิมพ์ตาราง As String = "พิมพ์ตาราง"
    Public ยอดสะสมตั้งแต่ As String = "ยอดสะสมตั้งแต่"
    Public เลือกรายการข้อมูลก่อน As String = "เลือกรายการข้อมูลก่อน"
    Public สับเปลี่ยนวันหยุด As String = "สับเปลี่ยนวันหยุด"
    Public ไม่พบการตั้งค่าเบี้ยขยัน As String = "ไม่พบการตั้งค่าเบี้ยขยัน"
    ''' <summary>
    ''' This field and the two shift-handover texts after it end with a space, so a name or date can
    ''' follow directly.
    ''' </summary>
    Public มีการขอใช้วันหยุดนี้ไปแล้วในปีนี้ As String = "มีการขอใช้วันหยุดนี้ไปแล้วในปีนี้ "
    Public ยกเวรให้พนักงานท่านอื่น As String = "ยกเวรให้พนักงานท่านอื่น "
    Public พนักงานท่านอื่นยกเวรให้ As String = "พนักงานท่านอื่นยกเวรให้ "
    Public เรียงตามตำแหน่ง As String = "เรียงตามตำแหน่ง"
    ''' <summary>
    ''' The text tells users the start date will be set to one day after the blocked date. The field
    ''' holds only that wording and applies no date rule itself.
    ''' </summary>
    Public วันที่ห้ามประมวลมากกว่าวันที่เริ่มประมวล As String = "วันที่ห้ามประมวลมากกว่าวันที่เริ่มประมวล โปรแกรมจะกำหนดวันที่เริ่มประมวลให้มากกว่าวันที่ห้าม 1 วัน"
    ''' <summary>
    ''' The wording says processing cannot run and asks for new dates. Like the field above, it is
    ''' text only and checks no dates.
    ''' </summary>
    Public วันที่เริ่มประมวลน้อยกว่าวันที่สิ้นสุด As String = "วันที่เริ่มประมวลน้อยกว่าวันที่สิ้นสุด โปรแกรมไม่สามารถประมวลได้ กรุณาเลือกวันที่ใหม่"
    Public ตรวจสอบการตั้งค่าตำแหน่งของข้อมูลก่อน As String = "ตรวจสอบการตั้งค่าตำแหน่งของข้อมูลก่อน"
    Public ไม่มีวันทำงาน As String = "ไม่มีวันทำงาน"
    Public เริ่มงาน As String = "เริ่มงาน"
    Public ประเภท As String = "ประเภท"
    Public ลาออก As String = "ลาออก"
    ''' <summary>
    ''' The square brackets are stored in the value, so the text already reads as a bracketed tag
    ''' when appended.
    ''' </summary>
    Public ไม่ได้กลับมากับรถ As String = "[ไม่ได้กลับมากับรถ]"
    Public ทำงานนอกสถานที่ค้างคืน As String = "ทำงานนอกสถานที่ค้างคืน"
    Public ทำงานนอกสถานที่ As String = "ทำงานนอกสถานที่"
    Public คุณสามารถเข้าใช้งานข้มูลได้บริษัทเดียว As String = "คุณสามารถเข้าใช้งานข้มูลได้บริษัทเดียว"
    ''' <summary>
    ''' "Person", "to" and "from" are single connector words with no spacing, meant to sit between
    ''' values supplied elsewhere.
    ''' </summary>
    Public คน As String = "คน"
    Public ไป As String = "ไป"
    Public จาก As String = "จาก"
    Public ประมวลผลเมื่อบันทึกใบลา As String = "ประมวลผลเมื่อบันทึกใบลา"
    Public กำหนดรูปแบบEMailเอง As String = "กำหนดรูปแบบ E-Mail เอง"
    Public ส่งเมลล์เตือนเมื่อมีการขอลา As String = "ส่งเมลล์เตือนเมื่อมีการขอลา"
    Public ส่งเมลล์เตือนเมื่อมีการขอโอที As String = "ส่งเมลล์เตือนเมื่อมีการขอโอที"
    ''' <summary>
    ''' The value is worded differently from the name: it says mail is sent back to the OT requester
    ''' when approval finishes.
    ''' </summary>
    Public ส่งเมลล์หาผู้ขอเมื่ออนุมัติโอทีจบ As String = "ส่งเมล์กลับเผู้ขอโอทีเมื่อจบการอนุมัติ"
    Public กำหนดค่าการส่งเมลล์ As String = "กำหนดค่าการส่งเมลล์"
    Public กำหนดกลุ่มอนุมัติWeb As String = "กำหนดกลุ่มอนุมัติ Web"
    Public ใช้รวมกันทุกบริษัท As String = "ใช้รวมกันทุกบริษัท"
    Public EMailการขอลา As String = "E-Mail การขอลา"
    Public ข้อความเมื่อมีการส่งEMail As String = "ข้อความเมื่อมีการส่ง E-Mail"
    Public เข้าตรวจสอบการลาคลิ๊กที่นี่ As String = "เข้าตรวจสอบการลา คลิ๊กที่นี่"
    Public EMailการขอโอที As String = "E-Mail การขอโอที"
    Public บังคับหักเงิน As String = "บังคับหักเงิน"
    Public ถึงวันที่Web As String = "ถึงวันที่ (Web)"
    Public ข้อความเตือนเมื่อลาเกิน As String = "ข้อความเตือนเมื่อลาเกิน"
    Public เพิ่มหมายเหตุการลา As String = "เพิ่มหมายเหตุการลา"
    Public ตัวช่วยตั้งค่ากะงาน As String = "ตัวช่วยตั้งค่ากะงาน"
    Public การตั้งค่าอื่น As String = "การตั้งค่าอื่น"
    Public ตั้งค่าบริษัท As String = "ตั้งค่าบริษัท"
    Public ตั้งค่าการลา As String = "ตั้งค่าการลา"
    Public ตั้งค่าปัดเวลา As String = "ตั้งค่าปัดเวลา"
    Public ตั้งค่าวันหยุดประจำปี As String = "ตั้งค่าวันหยุดประจำปี"
    Public ตั้งค่างวดการจ่ายเงิน As String = "ตั้งค่างวดการจ่ายเงิน"
    Public ตั้งค่า As String = "ตั้งค่า"
    Public ผู้บันทึก As String = "ผู้บันทึก"
    Public บันทึก As String = "บันทึก"
    Public ออก As String = "ออก"
    Public รูปแบบการได้เงิน As String = "รูปแบบการได้เงิน"
    ''' <summary>
    ''' The value ends in "&gt;=", so a number placed after it reads as a minimum count for added
    ''' time entries.
    ''' </summary>
    Public สถานะการเพิ่มเวลาครั้ง As String = "สถานะการเพิ่มเวลา(ครั้ง) >="
    Public ตรวจสอบฐานข้อมูล As String = "ตรวจสอบฐานข้อมูล"
    Public เริ่มเวลา As String = "เริ่มเวลา"
    Public ถึงเวลา As String = "ถึงเวลา"
    Public รหัส As String = "รหัส"
    Public เลือกเงื่อนไขเพิ่มเติม As String = "เลือกเงื่อนไขเพิ่มเติม"
    Public ลำดับ As String = "ลำดับ"
    Public เข้า As String = "เข้า"
    Public ออกพัก As String = "ออกพัก"
    Public เข้าพัก As String = "เข้าพัก"
    Public ออกก่อนพัก As String = "ออกก่อนพัก"
    Public สายพัก As String = "สายพัก"
    Public นับขาดงาน As String = "นับขาดงาน"
    ''' <summary>
    ''' The sixth numbered OT label sits here, apart from labels one to five and the total further
    ''' down. The full set is spread over two places in the class.
    ''' </summary>
    Public โอที6 As String = "โอที6"
    Public โอทีชมบาท As String = "โอที(ชม.)บาท"
    Public โอทีบาท As String = "โอทีบาท"
    Public ค่ากะปกติ As String = "ค่ากะปกติ"
    Public ค่าอาหารปกติ As String = "ค่าอาหารปกติ"
    Public เงินพิเศษเกินโอที As String = "เงินพิเศษเกินโอที"
    Public เงินควบกะค่าเวร As String = "เงินควบกะ/ค่าเวร"
    Public ชนิดวัน As String = "ชนิดวัน"
    Public ใบรับรองแพทย์ As String = "ใบรับรองแพทย์"
    Public สายปัดเศษ As String = "สายปัดเศษ"
    Public ออกก่อนปัดเศษ As String = "ออกก่อนปัดเศษ"
    Public เวลาเข้าออกกะงาน As String = "เวลาเข้า/ออกกะงาน"
    Public จ่ายโอที As String = "จ่ายโอที"
    Public ผู้ประมวล As String = "ผู้ประมวล"
    Public สายพักตั้งแต่ As String = "สายพัก ตั้งแต่"
    Public ออกก่อนพักตังแต่ As String = "ออกก่อนพัก ตังแต่"
    Public ส่งออกExcel As String = "ส่งออก Excel"
    Public ใบขอโอทีปกติ As String = "ใบขอโอทีปกติ"
    Public ไม่มีเวลาเข้าออก As String = "ไม่มีเวลาเข้า/ออก"
    Public ไม่มีโอทีหลังประมวลผล As String = "ไม่มีโอทีหลังประมวลผล"

    Public ตรวจสอบ As String = "ตรวจสอบ"
    Public การขอโอที As String = "การขอโอที"
    Public ประเภทโอที As String = "ประเภทโอที"
    Public เวลาการทำงานหลังการประมวลผล As String = "เวลาการทำงานหลังการประมวลผล"
    Public กะงาน As String = "กะงาน"
    Public กะ As String = "กะ"
    Public ข้อมูลการขอโอที As String = "ข้อมูลการขอโอที"
    Public สถานะ As String = "สถานะ"
    ''' <summary>
    ''' Approver labels run from one to six, one field each, with no list or array behind them. A
    ''' seventh level would need a new field.
    ''' </summary>
    Public คนอนุมัติคนที่1 As String = "คนอนุมัติคนที่1"
    Public คนอนุมัติคนที่2 As String = "คนอนุมัติคนที่2"
    Public คนอนุมัติคนที่3 As String = "คนอนุมัติคนที่3"
    Public คนอนุมัติคนที่4 As String = "คนอนุมัติคนที่4"
    Public คนอนุมัติคนที่5 As String = "คนอนุมัติคนที่5"
    Public คนอนุมัติคนที่6 As String = "คนอนุมัติคนที่6"
    ''' <summary>
    ''' Names HR approving in place of the numbered approvers.
    ''' </summary>
    Public HRอนุมัติแทน As String = "HR อนุมัติแทน"
    Public ตรวจสอบชั่วโมงโอที As String = "ตรวจสอบชั่วโมงโอที"
    Public โอทีต่อวัน As String = "โอทีต่อวัน"
    ''' <summary>
    ''' Abbreviation for hours, with its period stored in the value.
    ''' </summary>
    Public ชม As String = "ชม."
    Public วันปกติ As String = "วันปกติ"
    Public วันประจำปี As String = "วันประจำปี"
    Public เฉพาะที่เกิน As String = "เฉพาะที่เกิน"
    Public โอที1 As String = "โอที1"
    Public โอที2 As String = "โอที2"
    Public โอที3 As String = "โอที3"
    Public โอที4 As String = "โอที4"
    Public โอที5 As String = "โอที5"
    Public โอทีรวม As String = "โอทีรวม"
    Public ตรวจสอบการขอโอทีปกติโอทีพิเศษในวันเดียวกัน As String = "ตรวจสอบ การขอโอทีปกติ/โอทีพิเศษในวันเดียวกัน"
    Public เวลาเริ่มโอที As String = "เวลาเริ่มโอที"
    Public เวลาสิ้นสุด As String = "เวลาสิ้นสุด"
    Public รวมเวลาขอโอที As String = "รวมเวลาขอโอที"
    Public เปลี่ยนวันหยุด As String = "เปลี่ยนวันหยุด"

    Public สถานะใบลา As String = "สถานะใบลา"
    Public ชื่อคนอนุมัติ As String = "ชื่อคนอนุมัติ"
    Public เลขที่เอกสาร As String = "เลขที่เอกสาร"
    Public ประเภทการลา As String = "ประเภทการลา"
    Public ชนิดการลา As String = "ชนิดการลา"
    Public วันที่เริ่มลา As String = "วันที่เริ่มลา"
    Public วันที่สิ้นสุดการลา As String = "วันที่สิ้นสุดการลา"
    Public จำนวนวันรวม As String = "จำนวนวันรวม"
    Public การหักเงิน As String = "การหักเงิน"
    Public วันที่บันทึก As String = "วันที่บันทึก"
    Public ความเห็นผู้บังคับบัญชา As String = "ความเห็นผู้บังคับบัญชา"
    Public ความเห็นฝ่ายบุคคล As String = "ความเห็นฝ่ายบุคคล"
    ''' <summary>
    ''' Six approver-comment labels, numbered one to six to match the approver labels above. They
    ''' are separate from the supervisor and HR comment labels just before them.
    ''' </summary>
    Public ความเห็นคนอนุมัติที่1 As String = "ความเห็นคนอนุมัติที่1"
    Public ความเห็นคนอนุมัติที่2 As String = "ความเห็นคนอนุมัติที่2"
    Public ความเห็นคนอนุมัติที่3 As String = "ความเห็นคนอนุมัติที่3"
    Public ความเห็นคนอนุมัติที่4 As String = "ความเห็นคนอนุมัติที่4"
    Public ความเห็นคนอนุมัติที่5 As String = "ความเห็นคนอนุมัติที่5"
    Public ความเห็นคนอนุมัติที่6 As String = "ความเห็นคนอนุมัติที่6"
    Public วันที่ขอทำงาน As String = "วันที่ขอทำงาน"
    Public วันที่ขอหยุด As String = "วันที่ขอหยุด"
    Public บันทึกโดย As String = "บันทึกโดย"
    Public ชนิดโอที As String = "ชนิดโอที"
    Public งาน As String = "งาน"
    Public เวลา As String = "เวลา"
    Public เงินพิเศษ As String = "เงินพิเศษ"
    Public ตรวจสอบการขอเปลี่ยนวันหยุด As String = "ตรวจสอบการขอเปลี่ยนวันหยุด"
    Public ตรวจสอบการขอหยุดชดเชย As String = "ตรวจสอบการขอหยุดชดเชย"
    Public ชื่อสกุล As String = "ชื่อ-สกุล"

    Public หยุดชดเชย As String = "หยุดชดเชย"
    Public วันที่ขอหยุดชดเชย As String = "วันที่ขอหยุดชดเชย"
    ''' <summary>
    ''' Ends with the Thai abbreviation mark followed by a trailing space. Both are part of the
    ''' returned text.
    ''' </summary>
    Public วันหยุดประเพณีบริษัทฯ As String = "วันหยุดประเพณีบริษัทฯ "
    ''' <summary>
    ''' The limit of 10 exists only in this wording; nothing in this class counts or restricts
    ''' entries.
    ''' </summary>
    Public สามารถกำหนดได้_10_รายการ As String = "สามารถกำหนดได้ 10 รายการ"
    Public ช่วงเวลาทับซ้อนกัน As String = "ช่วงเวลาทับซ้อนกัน"
    Public กรุณาระบุวันที่ตรวจสอบก่อน As String = "กรุณาระบุวันที่ตรวจสอบก่อน"
    Public เริ่มการโอนข้อมูล As String = "เริ่มการโอนข้อมูล"
    Public มีการใช้การลาประเภทนี้ไปแล้วสามารถใช้ได้ครั้งเดียว As String = "มีการใช้การลาประเภทนี้ ไปแล้วสามารถใช้ได้ครั้งเดียว ไม่สามารถใช้ได้อีก"
    Public ไม่สามารถเปิดรายงานได้ As String = "ไม่สามารถเปิดรายงานได้"
    Public ไม่มีข้อมูลที่ต้องอนุมัติ As String = "ไม่มีข้อมูลที่ต้องอนุมัติ"
    Public มีข้อมูลที่ต้องอนุมัติ As String = "มีข้อมูลที่ต้องอนุมัติ"
    Public การลางาน As String = "การลางาน"
    Public ประเภทโอทีลา As String = "ประเภทโอที/ลา"
    Public คุณต้องการเปิดหน้าจอการอนุมัติหรือไม่ As String = "คุณต้องการเปิดหน้าจอการอนุมัติหรือไม่"
    Public รายการ As String = "รายการ"

    Public ตั้งค่าฐานวันทำงาน As String = "ตั้งค่าฐานวันทำงาน"
    Public ฐานชั่วโมงการทำงานต่อวัน As String = "ฐานชั่วโมงการทำงานต่อวัน"
    Public กรุณาใส่ปี_ที่จะทำการโอนยอดคงเหลือสะสม = "กรุณาใส่ปี ที่จะทำการโอนยอดคงเหลือสะสม"
    Public สายโอที As String = "สายโอที"
    ''' <summary>
    ''' The value, OT break start time, is a full phrase, unlike the short break-out and break-in
    ''' labels earlier in the class.
    ''' </summary>
    Public ออกพัก_OT As String = "เวลาเริ่มพักโอที"
    ''' <summary>
    ''' Pairs with the field above as the OT break end time.
    ''' </summary>
    Public เข้าพัก_OT As String = "เวลาสิ้นสุดพักโอที"
    Public เวลาเข้างาน As String = "เวลาเข้างาน"
    Public เวลาเริ่มพัก As String = "เวลาเริ่มพัก"
    Public เวลาสิ้นสุดพัก As String = "เวลาสิ้นสุดพัก"
    Public เวลาเลิกงาน As String = "เวลาเลิกงาน"
    Public เปลี่ยนกะงาน As String = "เปลี่ยนกะงาน"
    Public ตรวจสอบการขอเปลี่ยนกะงาน As String = "ตรวจสอบการขอเปลี่ยนกะงาน"
    Public กะงานใหม่ As String = "กะงานใหม่"
    Public กะงานเก่า As String = "กะงานเก่า"
    Public วันที่เปลี่ยน As String = "วันที่เปลี่ยน"
    Public แสดงเฉพาะพนักงานที่มีโอที As String = "แสดงเฉพาะพนักงานที่มีโอที"
    Public แสดงรายละเอีดยแต่ละวัน As String = "แสดงรายละเอียดแต่ละวัน"
    Public แสดงรายละเอีดยแต่ละเดือน As String = "แสดงรายละเอียดแต่ละเดือน"
    Public ฐาน_ชม_จากระบบเงินเดือน As String = "ฐาน ชม. จากระบบเงินเดือน"
    Public รายงานแนวนอน As String = "รายงานแนวนอน"
    Public เลือกช่วงวันที่ขอโอที As String = "เลือกช่วงวันที่ขอโอที"
    Public เลือกช่วงวันที่บันทึก As String = "เลือกช่วงวันที่บันทึก"
    Public สถานะการขอโอที As String = "สถานะการขอโอที"
    Public รายงานการเปลี่ยนกะงาน As String = "รายงานการเปลี่ยนกะงาน"
    Public แสดงวัน As String = "แสดงวัน"
    Public ตั้งค่ารายงาน As String = "ตั้งค่ารายงาน"
    ''' <summary>
    ''' Its Thai initializer is the default, like the other fields, until C_TorE runs.
    ''' </summary>
    Public เลือกประเภทการลา As String = "เลือกประเภทการลา"
    Public ปีสะสม As String = "ปีสะสม"
    Public มีสถานะที่เพิ่มมาจากการลืมบัตร As String = "มีสถานะที่เพิ่มมาจากการลืมบัตร"
    Public สาย_สายพัก As String = "สาย/ออกก่อน(พัก)"
    ''' <summary>
    ''' The value is about copying this company's web settings over the settings of every company,
    ''' which is wider than the copy the name describes.
    ''' </summary>
    Public คุณต้องการcopyข้อมูลจากบริษัทนี้ไปทุกบริษัทใช่หรือไม่ As String = "คุณต้องการ copy การตั้งค่า web จากบริษัทนี้ไปทับ การตั้งค่าทุกบริษัท ใช่หรือไม่"
    ''' <summary>
    ''' Extra spaces separate the phrases inside the value and are shown as written.
    ''' </summary>
    Public การโอนข้อมูลสิทธิ์ประจำปีเข้าระบบจะไปลงเป็นค่าเริ่มต้นในหน้าประวัติพนักงาน As String = "การโอนข้อมูล สิทธิ์ประจำปีเข้าระบบ จะไปลงเป็นค่า เริ่มต้นในหน้าประวัติพนักงาน"
    Public กรณีโอนซ้ำจะไปทับของเดิม As String = "กรณีโอนซ้ำจะไปทับของเดิม"
    Public รูปแบบผิด As String = "รูปแบบผิด"
    ''' <summary>
    ''' Differs from the earlier "processing finished" texts by a space between the two words, so an
    ''' exact text comparison would not match them.
    ''' </summary>
    Public ประมวลผลเสร็จเรียบร้อย As String = "ประมวลผล เสร็จเรียบร้อย"
    Public ไม่ได้รับค่าจ้าง As String = "ไม่ได้รับค่าจ้าง"
    Public ใช้ชั่วโมงค้างเวร As String = "ใช้ชั่วโมงค้างเวร"
End Class
