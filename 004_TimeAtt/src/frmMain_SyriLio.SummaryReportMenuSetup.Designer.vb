Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain_SyriLio))
        Me.Mposition2.Size = New System.Drawing.Size(340, 22)
        Me.Mposition2.Text = "ตารางเวรจัดกลุ่มตามตำแหน่ง"
        Me.Mposition.Image = CType(resources.GetObject("Mposition.Image"), System.Drawing.Image)
        Me.Mposition.Name = "Mposition"
        Me.Mposition.Size = New System.Drawing.Size(340, 22)
        Me.Mposition.Text = "ตารางเวรจัดกลุ่มตามตำแหน่ง (แยกตามหน่วยงานที่ไปขึ้นเวร)"
        Me.Mposition.Visible = False
        Me.CommandBarButtonItem415.Image = CType(resources.GetObject("CommandBarButtonItem415.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem415.Name = "CommandBarButtonItem415"
        Me.CommandBarButtonItem415.Size = New System.Drawing.Size(340, 22)
        Me.CommandBarButtonItem415.Text = "ตารางเวร นับคนตามช่วงเวลา"
        Me.CommandBarButtonItem415.Visible = False
        Me.CommandBarButtonItem22.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem25, Me.CommandBarButtonItem330, Me.ToolStripMenuItem49, Me.CommandBarButtonItem213, Me.CommandBarButtonItem214, Me.CommandBarButtonItem228, Me.CommandBarButtonItem234, Me.CommandBarButtonItem258, Me.CommandBarButtonItem342, Me.CommandBarButtonItem329, Me.CommandBarButtonItem392, Me.ToolStripMenuItem3, Me.ToolStripMenuItem19, Me.ToolStripMenuItem25, Me.ToolStripMenuItem29})
        Me.CommandBarButtonItem22.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem22.Name = "CommandBarButtonItem22"
        Me.CommandBarButtonItem22.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem22.Text = "รายงานใบลางาน"
        '
        'CommandBarButtonItem25
        '
        Me.CommandBarButtonItem25.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem25.Name = "CommandBarButtonItem25"
        Me.CommandBarButtonItem25.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem25.Text = "สรุปใบลางาน"
        '
        'CommandBarButtonItem330
        '
        Me.CommandBarButtonItem330.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem330.Name = "CommandBarButtonItem330"
        Me.CommandBarButtonItem330.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem330.Text = "รายงานตรวจสอบใบลางาน  (web)"
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Image = CType(resources.GetObject("ToolStripMenuItem49.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        Me.ToolStripMenuItem49.Size = New System.Drawing.Size(315, 22)
        Me.ToolStripMenuItem49.Text = "รายงานตรวจสอบใบลางาน  (web) เพิ่มช่องนับวันอนุมัติ"
        Me.ToolStripMenuItem49.Visible = False
        '
        'CommandBarButtonItem213
        '
        Me.CommandBarButtonItem213.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem213.Name = "CommandBarButtonItem213"
        Me.CommandBarButtonItem213.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem213.Text = "ฟอร์มใบลา (ด้านหน้า)"
        '
        'CommandBarButtonItem214
        '
        Me.CommandBarButtonItem214.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem214.Name = "CommandBarButtonItem214"
        Me.CommandBarButtonItem214.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem214.Text = "ฟอร์มใบลา (ด้านหลัง)"
        '
        'CommandBarButtonItem228
        '
        Me.CommandBarButtonItem228.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem228.Name = "CommandBarButtonItem228"
        Me.CommandBarButtonItem228.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem228.Text = "พิมพ์ใบลางาน "
        '
        'CommandBarButtonItem234
        '
        Me.CommandBarButtonItem234.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem234.Name = "CommandBarButtonItem234"
        Me.CommandBarButtonItem234.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem234.Text = "รายงานพักร้อน"
        '
        'CommandBarButtonItem258
        '
        Me.CommandBarButtonItem258.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem258.Name = "CommandBarButtonItem258"
        Me.CommandBarButtonItem258.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem258.Text = "รายงานสิทธิ์การลางานคงเหลือ/ใช้ไป"
        '
        'CommandBarButtonItem342
        '
        Me.CommandBarButtonItem342.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem342.Name = "CommandBarButtonItem342"
        Me.CommandBarButtonItem342.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem342.Text = "รายงานการลาประเภทต่างๆ"
        '
        'CommandBarButtonItem329
        '
        Me.CommandBarButtonItem329.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem329.Name = "CommandBarButtonItem329"
        Me.CommandBarButtonItem329.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem329.Text = "รายงาน ตรวจสอบโอทีสะสมเป็นวันหยุด"
        '
        'CommandBarButtonItem392
        '
        Me.CommandBarButtonItem392.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem392.Name = "CommandBarButtonItem392"
        Me.CommandBarButtonItem392.Size = New System.Drawing.Size(315, 22)
        Me.CommandBarButtonItem392.Text = "รายงานโอทีสะสมวันหยุด"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(315, 22)
        Me.ToolStripMenuItem3.Text = "Summary Leave"
        Me.ToolStripMenuItem3.Visible = False
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = CType(resources.GetObject("ToolStripMenuItem19.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(315, 22)
        Me.ToolStripMenuItem19.Text = "ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Image = CType(resources.GetObject("ToolStripMenuItem25.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(315, 22)
        Me.ToolStripMenuItem25.Text = "รายงานสิทธิ์การลาคงเหลือใช้ไป"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Image = CType(resources.GetObject("ToolStripMenuItem29.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(315, 22)
        Me.ToolStripMenuItem29.Text = "ตรวจสอบข้อมูลใบลา"
        Me.ToolStripMenuItem29.Visible = False
        '
        'CommandBarButtonItem75
        '
        Me.CommandBarButtonItem75.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem76, Me.CommandBarButtonItem67, Me.CommandBarButtonItem108, Me.CommandBarButtonItem109, Me.CommandBarButtonItem367, Me.CommandBarButtonItem107, Me.CommandBarButtonItem235, Me.CommandBarButtonItem256, Me.CommandBarButtonItem281, Me.CommandBarButtonItem466, Me.CommandBarButtonItem298, Me.CommandBarButtonItem337, Me.CommandBarButtonItem193, Me.CommandBarButtonItem344, Me.CommandBarButtonItem401, Me.ToolStripMenuItem7, Me.ToolStripMenuItem23, Me.ToolStripMenuItem37, Me.ToolStripMenuItem46})
        Me.CommandBarButtonItem75.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem75.Name = "CommandBarButtonItem75"
        Me.CommandBarButtonItem75.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem75.Text = "รายงานสรุปผลการมาทำงานรวมทั้งหมด"
        '
        'CommandBarButtonItem76
        '
        Me.CommandBarButtonItem76.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem76.Name = "CommandBarButtonItem76"
        Me.CommandBarButtonItem76.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem76.Text = "รายงานสรุปผลการมาทำงานรวมทั้งหมด "
        '
        'CommandBarButtonItem67
        '
        Me.CommandBarButtonItem67.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem67.Name = "CommandBarButtonItem67"
        Me.CommandBarButtonItem67.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem67.Text = "รายงานการลาสะสม + วันทำงานจริง"
        '
        'CommandBarButtonItem108
        '
        Me.CommandBarButtonItem108.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem108.Name = "CommandBarButtonItem108"
        Me.CommandBarButtonItem108.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem108.Text = "รายงานการลาสะสม"
        '
        'CommandBarButtonItem109
        '
        Me.CommandBarButtonItem109.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem109.Name = "CommandBarButtonItem109"
        Me.CommandBarButtonItem109.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem109.Text = "รายงานวันทำงานจริง"
        '
        'CommandBarButtonItem367
        '
        Me.CommandBarButtonItem367.Image = CType(resources.GetObject("CommandBarButtonItem367.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem367.Name = "CommandBarButtonItem367"
        Me.CommandBarButtonItem367.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem367.Text = "รายงานวันทำงานจริง (จัดกลุ่มตามบัตรประชาชน)"
        '
        'CommandBarButtonItem107
        '
        Me.CommandBarButtonItem107.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem107.Name = "CommandBarButtonItem107"
        Me.CommandBarButtonItem107.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem107.Text = "รายงานรายละเอียดการลางาน พักร้อน"
        '
        'CommandBarButtonItem235
        '
        Me.CommandBarButtonItem235.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem235.Name = "CommandBarButtonItem235"
        Me.CommandBarButtonItem235.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem235.Text = "รายงานสรุปการมาทำงานทั้งปี"
        '
        'CommandBarButtonItem256
        '
        Me.CommandBarButtonItem256.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem256.Name = "CommandBarButtonItem256"
        Me.CommandBarButtonItem256.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem256.Text = "รายงานจำนวนวันทำงาน ตั้งค่าการแสดงผลตามผู้ใช้กำหนด"
        '
        'CommandBarButtonItem281
        '
        Me.CommandBarButtonItem281.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem281.Name = "CommandBarButtonItem281"
        Me.CommandBarButtonItem281.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem281.Text = "รายงาน ManHour"
        '
        'CommandBarButtonItem466
        '
        Me.CommandBarButtonItem466.Image = CType(resources.GetObject("CommandBarButtonItem466.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem466.Name = "CommandBarButtonItem466"
        Me.CommandBarButtonItem466.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem466.Text = "รายงาน ManHour (Actual Hour)"
        '
        'CommandBarButtonItem298
        '
        Me.CommandBarButtonItem298.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem298.Name = "CommandBarButtonItem298"
        Me.CommandBarButtonItem298.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem298.Text = "รายงานแสดงผลการมาสาย  ขาดงาน "
        '
        'CommandBarButtonItem337
        '
        Me.CommandBarButtonItem337.Image = CType(resources.GetObject("CommandBarButtonItem337.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem337.Name = "CommandBarButtonItem337"
        Me.CommandBarButtonItem337.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem337.Text = "สรุปหลักฐานการลงเวลาปฏิบัติงานของเจ้าหน้าที่"
        '
        'CommandBarButtonItem193
        '
        Me.CommandBarButtonItem193.Image = CType(resources.GetObject("CommandBarButtonItem193.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem193.Name = "CommandBarButtonItem193"
        Me.CommandBarButtonItem193.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem193.Text = "สรุปข้อมูลการทำงานพนักงาน  (รพ.ตัวอย่าง)"
        '
        'CommandBarButtonItem344
        '
        Me.CommandBarButtonItem344.Image = CType(resources.GetObject("CommandBarButtonItem344.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem344.Name = "CommandBarButtonItem344"
        Me.CommandBarButtonItem344.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem344.Text = "สรุปสถิติการทำงาน (รพ.ตัวอย่าง)"
        '
        'CommandBarButtonItem401
        '
        Me.CommandBarButtonItem401.Image = CType(resources.GetObject("CommandBarButtonItem401.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem401.Name = "CommandBarButtonItem401"
        Me.CommandBarButtonItem401.Size = New System.Drawing.Size(330, 22)
        Me.CommandBarButtonItem401.Text = "รายงานวันทำงานจริง %"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(330, 22)
        Me.ToolStripMenuItem7.Text = "รายงานสรุปการลางาน"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Image = CType(resources.GetObject("ToolStripMenuItem23.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(330, 22)
        Me.ToolStripMenuItem23.Text = "รายงานสรุปวันทำงาน"
        Me.ToolStripMenuItem23.Visible = False
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Image = CType(resources.GetObject("ToolStripMenuItem37.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(330, 22)
        Me.ToolStripMenuItem37.Text = "รายงาน สรุปการมาทำงาน"
        Me.ToolStripMenuItem37.Visible = False
        '
        'ToolStripMenuItem46
        '
        Me.ToolStripMenuItem46.Image = CType(resources.GetObject("ToolStripMenuItem46.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.ToolStripMenuItem46.Size = New System.Drawing.Size(330, 22)
        Me.ToolStripMenuItem46.Text = "Time Attendance Employee Leave"
        Me.ToolStripMenuItem46.Visible = False
        '
        'CommandBarButtonItem77
        '
        Me.CommandBarButtonItem77.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem77.Name = "CommandBarButtonItem77"
        Me.CommandBarButtonItem77.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem77.Text = "รายงานเบี้ยขยัน"
        '
        'CommandBarButtonItem104
        '
        Me.CommandBarButtonItem104.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem104.Name = "CommandBarButtonItem104"
        Me.CommandBarButtonItem104.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem104.Text = "รายงานการโอนสิทธื์พักร้อน"
        '
        'CommandBarButtonItem94
        '
        Me.CommandBarButtonItem94.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem94.Name = "CommandBarButtonItem94"
        Me.CommandBarButtonItem94.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem94.Text = "รายงานตรวจสอบค่ากล้อง"
        '
        'CommandBarButtonItem134
        '
        Me.CommandBarButtonItem134.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem135, Me.CommandBarButtonItem136, Me.CommandBarButtonItem146, Me.CommandBarButtonItem206})
        Me.CommandBarButtonItem134.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem134.Name = "CommandBarButtonItem134"
        Me.CommandBarButtonItem134.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem134.Text = "แบบประเมินผลการปฏิบัติงาน"
        '
        'CommandBarButtonItem135
        '
        Me.CommandBarButtonItem135.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem135.Name = "CommandBarButtonItem135"
        Me.CommandBarButtonItem135.Size = New System.Drawing.Size(144, 22)
        Me.CommandBarButtonItem135.Text = "แบบที่ 1"
        '
        'CommandBarButtonItem136
        '
        Me.CommandBarButtonItem136.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem136.Name = "CommandBarButtonItem136"
        Me.CommandBarButtonItem136.Size = New System.Drawing.Size(144, 22)
        Me.CommandBarButtonItem136.Text = "แบบที่ 2"
        '
        'CommandBarButtonItem146
        '
        Me.CommandBarButtonItem146.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem146.Name = "CommandBarButtonItem146"
        Me.CommandBarButtonItem146.Size = New System.Drawing.Size(144, 22)
        Me.CommandBarButtonItem146.Text = "แบบที่ 3"
        '
        'CommandBarButtonItem206
        '
        Me.CommandBarButtonItem206.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem207, Me.CommandBarButtonItem208, Me.CommandBarButtonItem209, Me.CommandBarButtonItem210})
        Me.CommandBarButtonItem206.Image = CType(resources.GetObject("CommandBarButtonItem206.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem206.Name = "CommandBarButtonItem206"
        Me.CommandBarButtonItem206.Size = New System.Drawing.Size(144, 22)
        Me.CommandBarButtonItem206.Text = "บริษัทตัวอย่าง ลงฟอร์ม"
        '
        'CommandBarButtonItem207
        '
        Me.CommandBarButtonItem207.Name = "CommandBarButtonItem207"
        Me.CommandBarButtonItem207.Size = New System.Drawing.Size(201, 22)
        Me.CommandBarButtonItem207.Text = "Managerial"
        '
        'CommandBarButtonItem208
        '
        Me.CommandBarButtonItem208.Name = "CommandBarButtonItem208"
        Me.CommandBarButtonItem208.Size = New System.Drawing.Size(201, 22)
        Me.CommandBarButtonItem208.Text = "Non-Managerial"
        '
        'CommandBarButtonItem209
        '
        Me.CommandBarButtonItem209.Name = "CommandBarButtonItem209"
        Me.CommandBarButtonItem209.Size = New System.Drawing.Size(201, 22)
        Me.CommandBarButtonItem209.Text = "Operator"
        '
        'CommandBarButtonItem210
        '
        Me.CommandBarButtonItem210.Name = "CommandBarButtonItem210"
        Me.CommandBarButtonItem210.Size = New System.Drawing.Size(201, 22)
        Me.CommandBarButtonItem210.Text = "ตั้งค่าวินัย สำหรับออกรายงาน"
        '
        'CommandBarButtonItem42
        '
        Me.CommandBarButtonItem42.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem43, Me.CommandBarButtonItem44, Me.CommandBarButtonItem131, Me.CommandBarButtonItem45, Me.CommandBarButtonItem46, Me.CommandBarButtonItem47, Me.CommandBarButtonItem48, Me.CommandBarButtonItem49, Me.CommandBarButtonItem50, Me.CommandBarButtonItem88})
        Me.CommandBarButtonItem42.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem42.Name = "CommandBarButtonItem42"
        Me.CommandBarButtonItem42.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem42.Text = "รายงานการตั้งค่า"
        '
        'CommandBarButtonItem43
        '
        Me.CommandBarButtonItem43.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem43.Name = "CommandBarButtonItem43"
        Me.CommandBarButtonItem43.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem43.Text = "รายงานการตั้งค่าบริษัท"
        '
        'CommandBarButtonItem44
        '
        Me.CommandBarButtonItem44.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem44.Name = "CommandBarButtonItem44"
        Me.CommandBarButtonItem44.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem44.Text = "รายงานการตั้งค่ากะงาน แบบที่ 1"
        '
        'CommandBarButtonItem131
        '
        Me.CommandBarButtonItem131.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem131.Name = "CommandBarButtonItem131"
        Me.CommandBarButtonItem131.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem131.Text = "รายงานการตั้งค่ากะงาน แบบที่ 2"
        '
        'CommandBarButtonItem45
        '
        Me.CommandBarButtonItem45.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem45.Name = "CommandBarButtonItem45"
        Me.CommandBarButtonItem45.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem45.Text = "รายงานการตั้งค่าการปัดเศษเวลา"
        '
        'CommandBarButtonItem46
        '
        Me.CommandBarButtonItem46.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem46.Name = "CommandBarButtonItem46"
        Me.CommandBarButtonItem46.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem46.Text = "รายงานการตั้งค่าเรื่องการลา"
        '
        'CommandBarButtonItem47
        '
        Me.CommandBarButtonItem47.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem47.Name = "CommandBarButtonItem47"
        Me.CommandBarButtonItem47.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem47.Text = "รายงานการตั้งวันหยุดประจำปี"
        '
        'CommandBarButtonItem48
        '
        Me.CommandBarButtonItem48.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem48.Name = "CommandBarButtonItem48"
        Me.CommandBarButtonItem48.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem48.Text = "รายงานการตั้งงวดการประมวลผลส่งระบบเงินเดือน"
        '
        'CommandBarButtonItem49
        '
        Me.CommandBarButtonItem49.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem49.Name = "CommandBarButtonItem49"
        Me.CommandBarButtonItem49.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem49.Text = "รายงานชื่อการลา"
        '
        'CommandBarButtonItem50
        '
        Me.CommandBarButtonItem50.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem50.Name = "CommandBarButtonItem50"
        Me.CommandBarButtonItem50.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem50.Text = "รายงานการตั้งค่าเครื่องรูดบัตร"
        '
        'CommandBarButtonItem88
        '
        Me.CommandBarButtonItem88.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem88.Name = "CommandBarButtonItem88"
        Me.CommandBarButtonItem88.Size = New System.Drawing.Size(289, 22)
        Me.CommandBarButtonItem88.Text = "รายงานการตังค่าประวัติพนักงาน"
        '
        'CommandBarButtonItem180
        '
        Me.CommandBarButtonItem180.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem180.Name = "CommandBarButtonItem180"
        Me.CommandBarButtonItem180.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem180.Text = "รายงาน ข้อมูลเพิ่มเติม"
        '
        'CommandBarButtonItem187
        '
        Me.CommandBarButtonItem187.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem188, Me.CommandBarButtonItem189})
        Me.CommandBarButtonItem187.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem187.Name = "CommandBarButtonItem187"
        Me.CommandBarButtonItem187.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem187.Text = "รายงานเวลาทำงานเครื่องรูดบัตร"
        '
        'CommandBarButtonItem188
        '
        Me.CommandBarButtonItem188.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem188.Name = "CommandBarButtonItem188"
        Me.CommandBarButtonItem188.Size = New System.Drawing.Size(255, 22)
        Me.CommandBarButtonItem188.Text = "รายงาน เวลาการทำงาน แยกตามเครื่อง"
        '
        'CommandBarButtonItem189
        '
        Me.CommandBarButtonItem189.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem189.Name = "CommandBarButtonItem189"
        Me.CommandBarButtonItem189.Size = New System.Drawing.Size(255, 22)
        Me.CommandBarButtonItem189.Text = "รายงาน เวลา % การทำงานแยกตามเครื่อง"
        '
        'CommandBarButtonItem216
        '
        Me.CommandBarButtonItem216.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem216.Name = "CommandBarButtonItem216"
        Me.CommandBarButtonItem216.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem216.Text = "รายงานเงินจูงใจ"
        '
        'CommandBarButtonItem218
        '
        Me.CommandBarButtonItem218.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem218.Name = "CommandBarButtonItem218"
        Me.CommandBarButtonItem218.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem218.Text = "รายงานแต้มสะสม"
        '
        'CommandBarButtonItem397
        '
        Me.CommandBarButtonItem397.Image = CType(resources.GetObject("CommandBarButtonItem397.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem397.Name = "CommandBarButtonItem397"
        Me.CommandBarButtonItem397.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem397.Text = "รายงานแต้มสะสม(2)"
        '
        'CommandBarButtonItem432
        '
        Me.CommandBarButtonItem432.Image = CType(resources.GetObject("CommandBarButtonItem432.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem432.Name = "CommandBarButtonItem432"
        Me.CommandBarButtonItem432.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem432.Text = "รายงานแต้มสะสม(3)"
        '
        'CommandBarButtonItem241
        '
        Me.CommandBarButtonItem241.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem241.Name = "CommandBarButtonItem241"
        Me.CommandBarButtonItem241.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem241.Text = "รายงานเงินพิเศษ1 -2 "
        '
        'CommandBarButtonItem245
        '
        Me.CommandBarButtonItem245.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem245.Name = "CommandBarButtonItem245"
        Me.CommandBarButtonItem245.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem245.Text = "รายงานเงินตกเบิก"
        '
        'CommandBarButtonItem246
        '
        Me.CommandBarButtonItem246.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem246.Name = "CommandBarButtonItem246"
        Me.CommandBarButtonItem246.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem246.Text = "รายงานโบนัส"
        '
        'CommandBarButtonItem247
        '
        Me.CommandBarButtonItem247.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem247.Name = "CommandBarButtonItem247"
        Me.CommandBarButtonItem247.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem247.Text = "รายงานโบนัส พิเศษ"
        '
        'CommandBarButtonItem257
        '
        Me.CommandBarButtonItem257.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem257.Name = "CommandBarButtonItem257"
        Me.CommandBarButtonItem257.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem257.Text = "รายงานตรวจสอบการใช้งาน Web "
        '
        'CommandBarButtonItem265
        '
        Me.CommandBarButtonItem265.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem265.Name = "CommandBarButtonItem265"
        Me.CommandBarButtonItem265.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem265.Text = "รายงานขอสับเปลี่ยนวันหยุด"
        '
        'CommandBarButtonItem272
        '
        Me.CommandBarButtonItem272.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem274, Me.CommandBarButtonItem275, Me.CommandBarButtonItem279, Me.CommandBarButtonItem282, Me.CommandBarButtonItem316, Me.CommandBarButtonItem317})
        Me.CommandBarButtonItem272.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem272.Name = "CommandBarButtonItem272"
        Me.CommandBarButtonItem272.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem272.Text = "รายงาน Mission"
        '
        'CommandBarButtonItem274
        '
        Me.CommandBarButtonItem274.Name = "CommandBarButtonItem274"
        Me.CommandBarButtonItem274.Size = New System.Drawing.Size(368, 22)
        Me.CommandBarButtonItem274.Text = "Department's productive non productive hours report"
        '
        'CommandBarButtonItem275
        '
        Me.CommandBarButtonItem275.Name = "CommandBarButtonItem275"
        Me.CommandBarButtonItem275.Size = New System.Drawing.Size(368, 22)
        Me.CommandBarButtonItem275.Text = "Employee Work Hours Summary By Detailed Employees"
        '
        'CommandBarButtonItem279
        '
        Me.CommandBarButtonItem279.Name = "CommandBarButtonItem279"
        Me.CommandBarButtonItem279.Size = New System.Drawing.Size(368, 22)
        Me.CommandBarButtonItem279.Text = "รายงานตรวจสอบค้างเวร"
        '
        'CommandBarButtonItem282
        '
        Me.CommandBarButtonItem282.Name = "CommandBarButtonItem282"
        Me.CommandBarButtonItem282.Size = New System.Drawing.Size(368, 22)
        Me.CommandBarButtonItem282.Text = "รายงานการบันทึกการค้าง/ใช้  เวร"
        '
        'CommandBarButtonItem316
        '
        Me.CommandBarButtonItem316.Name = "CommandBarButtonItem316"
        Me.CommandBarButtonItem316.Size = New System.Drawing.Size(368, 22)
        Me.CommandBarButtonItem316.Text = "รายงานการตรวจสอบ แผนกที่มีการยืมคน"
        '
        'CommandBarButtonItem317
        '
        Me.CommandBarButtonItem317.Name = "CommandBarButtonItem317"
        Me.CommandBarButtonItem317.Size = New System.Drawing.Size(368, 22)
        Me.CommandBarButtonItem317.Text = "รายงานการตรวจสอบ การบันทึกการยืมคน"
        '
        'CommandBarButtonItem112
        '
        Me.CommandBarButtonItem112.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem302, Me.CommandBarButtonItem303, Me.CommandBarButtonItem307, Me.CommandBarButtonItem306, Me.CommandBarButtonItem308, Me.CommandBarButtonItem304, Me.CommandBarButtonItem305})
        Me.CommandBarButtonItem112.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem112.Name = "CommandBarButtonItem112"
        Me.CommandBarButtonItem112.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem112.Text = "รายงานรายเหมา"
        '
        'CommandBarButtonItem302
        '
        Me.CommandBarButtonItem302.Name = "CommandBarButtonItem302"
        Me.CommandBarButtonItem302.Size = New System.Drawing.Size(310, 22)
        Me.CommandBarButtonItem302.Text = "รายงาน สรุปจำนวนเงินรายเหมา"
        '
        'CommandBarButtonItem303
        '
        Me.CommandBarButtonItem303.Name = "CommandBarButtonItem303"
        Me.CommandBarButtonItem303.Size = New System.Drawing.Size(310, 22)
        Me.CommandBarButtonItem303.Text = "รายงาน รายละเอียดแยกตามกลุ่มงาน"
        '
        'CommandBarButtonItem307
        '
        Me.CommandBarButtonItem307.Name = "CommandBarButtonItem307"
        Me.CommandBarButtonItem307.Size = New System.Drawing.Size(310, 22)
        Me.CommandBarButtonItem307.Text = "รายงาน รายละเอียดแยกตาม สินค้า"
        '
        'CommandBarButtonItem306
        '
        Me.CommandBarButtonItem306.Name = "CommandBarButtonItem306"
        Me.CommandBarButtonItem306.Size = New System.Drawing.Size(310, 22)
        Me.CommandBarButtonItem306.Text = "รายงาน รายละเอียดแยกตามสินค้า-วันที่ พนักงานเหมา"
        '
        'CommandBarButtonItem308
        '
        Me.CommandBarButtonItem308.Name = "CommandBarButtonItem308"
        Me.CommandBarButtonItem308.Size = New System.Drawing.Size(310, 22)
        Me.CommandBarButtonItem308.Text = "รายงาน รายละเอียดแยกตามสินค้า(รวม) พนักงานเหมา"
        '
        'CommandBarButtonItem304
        '
        Me.CommandBarButtonItem304.Name = "CommandBarButtonItem304"
        Me.CommandBarButtonItem304.Size = New System.Drawing.Size(310, 22)
        Me.CommandBarButtonItem304.Text = "รายงาน รายละเอียดพนักงานรายเหมา"
        '
        'CommandBarButtonItem305
        '
        Me.CommandBarButtonItem305.Name = "CommandBarButtonItem305"
        Me.CommandBarButtonItem305.Size = New System.Drawing.Size(310, 22)
        Me.CommandBarButtonItem305.Text = "รายงาน สรุปเงินรายเหมา  แบบตาราง"
        '
        'CommandBarButtonItem313
        '
        Me.CommandBarButtonItem313.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem313.Name = "CommandBarButtonItem313"
        Me.CommandBarButtonItem313.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem313.Text = "รายงานค่าอาหาร/เดือน"
        '
        'CommandBarButtonItem409
        '
        Me.CommandBarButtonItem409.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem409.Name = "CommandBarButtonItem409"
        Me.CommandBarButtonItem409.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem409.Text = "รายงานพนักงานที่ไม่จ่ายวันหยุดประจำปี"
        '
        'CommandBarButtonItem442
        '
        Me.CommandBarButtonItem442.Image = CType(resources.GetObject("CommandBarButtonItem442.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem442.Name = "CommandBarButtonItem442"
        Me.CommandBarButtonItem442.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem442.Text = "รายงานผู้ประมวลผลเวลาส่งระบบเงินเดือน"
        '
        'EvvivoActing
        '
        Me.EvvivoActing.Image = My.Resources.Resources._1352949949_Report
        Me.EvvivoActing.Name = "EvvivoActing"
        Me.EvvivoActing.Size = New System.Drawing.Size(296, 22)
        Me.EvvivoActing.Text = "รายงานการกำหนด เงิน Actiong"
        Me.EvvivoActing.Visible = False
        '
        'ToolStripMenuItem50
        '
        Me.ToolStripMenuItem50.Image = My.Resources.Resources._1352949949_Report
        Me.ToolStripMenuItem50.Name = "ToolStripMenuItem50"
        Me.ToolStripMenuItem50.Size = New System.Drawing.Size(296, 22)
        Me.ToolStripMenuItem50.Text = "ขอใช้/ไม่ใช้วันหยุดประจำปี"
        '
        'mnu_security
        '
        Me.mnu_security.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_security1, Me.mnu_security2})
        Me.mnu_security.Image = My.Resources.Resources.Modify2
        Me.mnu_security.Name = "mnu_security"
        Me.mnu_security.Size = New System.Drawing.Size(296, 22)
        Me.mnu_security.Text = "รายงาน ต้นทุน  "
        Me.mnu_security.Visible = False
        '
        'mnu_security1
        '
        Me.mnu_security1.Image = My.Resources.Resources.Modify2
        Me.mnu_security1.Name = "mnu_security1"
        Me.mnu_security1.Size = New System.Drawing.Size(154, 22)
        Me.mnu_security1.Text = "แยกตามหน่วยงาน"
        '
        'mnu_security2
        '
        Me.mnu_security2.Image = My.Resources.Resources.Modify2
        Me.mnu_security2.Name = "mnu_security2"
        Me.mnu_security2.Size = New System.Drawing.Size(154, 22)
        Me.mnu_security2.Text = "แยกตามพนักงาน"
        '
        'CommandBarButtonItem117
        '
        Me.CommandBarButtonItem117.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem289, Me.CommandBarButtonItem296, Me.CommandBarButtonItem290, Me.CommandBarButtonItem297, Me.CommandBarButtonItem311, Me.CommandBarButtonItem291, Me.CommandBarButtonItem310, Me.CommandBarButtonItem309, Me.CommandBarButtonItem242, Me.TMAbsent1, Me.CommandBarButtonItem292, Me.CommandBarButtonItem293})
        Me.CommandBarButtonItem117.Name = "CommandBarButtonItem117"
        Me.CommandBarButtonItem117.Size = New System.Drawing.Size(80, 20)
        Me.CommandBarButtonItem117.Text = "กราฟวิเคราะห์"
        '
        'CommandBarButtonItem289
        '
        Me.CommandBarButtonItem289.Image = CType(resources.GetObject("CommandBarButtonItem289.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem289.Name = "CommandBarButtonItem289"
        Me.CommandBarButtonItem289.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem289.Text = "วิเคราะห์การมาสาย"
        '
        'CommandBarButtonItem296
        '
        Me.CommandBarButtonItem296.Image = CType(resources.GetObject("CommandBarButtonItem296.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem296.Name = "CommandBarButtonItem296"
        Me.CommandBarButtonItem296.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem296.Text = "วิเคราะห์พนักงานมาสาย เรียงลำดับสูงสุด"
        '
        'CommandBarButtonItem290
        '
        Me.CommandBarButtonItem290.Image = CType(resources.GetObject("CommandBarButtonItem290.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem290.Name = "CommandBarButtonItem290"
        Me.CommandBarButtonItem290.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem290.Text = "วิเคราะห์การออกก่อน"
        '
        'CommandBarButtonItem297
        '
        Me.CommandBarButtonItem297.Image = CType(resources.GetObject("CommandBarButtonItem297.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem297.Name = "CommandBarButtonItem297"
        Me.CommandBarButtonItem297.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem297.Text = "วิเคราะห์พนักงานออกก่อน เรียงลำดับสูงสุด"
        '
        'CommandBarButtonItem311
        '
        Me.CommandBarButtonItem311.Image = CType(resources.GetObject("CommandBarButtonItem311.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem311.Name = "CommandBarButtonItem311"
        Me.CommandBarButtonItem311.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem311.Text = "วิเคราะห์พนักงานมาสาย/ออกก่อน (สรุปตามวัน)"
        '
        'CommandBarButtonItem291
        '
        Me.CommandBarButtonItem291.Image = CType(resources.GetObject("CommandBarButtonItem291.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem291.Name = "CommandBarButtonItem291"
        Me.CommandBarButtonItem291.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem291.Text = "วิเคราะห์การทำโอที (สรุปรวม)"
        '
        'CommandBarButtonItem310
        '
        Me.CommandBarButtonItem310.Image = CType(resources.GetObject("CommandBarButtonItem310.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem310.Name = "CommandBarButtonItem310"
        Me.CommandBarButtonItem310.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem310.Text = "วิเคราะห์การทำโอที (ตามวันทำงาน)"
        '
        'CommandBarButtonItem309
        '
        Me.CommandBarButtonItem309.Image = CType(resources.GetObject("CommandBarButtonItem309.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem309.Name = "CommandBarButtonItem309"
        Me.CommandBarButtonItem309.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem309.Text = "วิเคราะห์โอทีของพนักงาน"
        '
        'CommandBarButtonItem242
        '
        Me.CommandBarButtonItem242.Image = CType(resources.GetObject("CommandBarButtonItem242.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem242.Name = "CommandBarButtonItem242"
        Me.CommandBarButtonItem242.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem242.Text = "วิเคราะห์การขาดงาน"
        '
        'TMAbsent1
        '
        Me.TMAbsent1.Image = CType(resources.GetObject("TMAbsent1.Image"), System.Drawing.Image)
        Me.TMAbsent1.Name = "TMAbsent1"
        Me.TMAbsent1.Size = New System.Drawing.Size(282, 22)
        Me.TMAbsent1.Text = "วิเคราะห์การขาดงาน (พนักงาน)"
        '
        'CommandBarButtonItem292
        '
        Me.CommandBarButtonItem292.Image = CType(resources.GetObject("CommandBarButtonItem292.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem292.Name = "CommandBarButtonItem292"
        Me.CommandBarButtonItem292.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem292.Text = "วิเคราะห์การลางาน"
        '
        'CommandBarButtonItem293
        '
        Me.CommandBarButtonItem293.Image = CType(resources.GetObject("CommandBarButtonItem293.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem293.Name = "CommandBarButtonItem293"
        Me.CommandBarButtonItem293.Size = New System.Drawing.Size(282, 22)
        Me.CommandBarButtonItem293.Text = "วิเคราะห์การมาทำงาน"
        Me.CommandBarButtonItem293.Visible = False
        '
        'CommandBarButtonItem69
        '
        Me.CommandBarButtonItem69.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem398, Me.CommandBarButtonItem70, Me.CommandBarButtonItem413, Me.CommandBarButtonItem371, Me.CommandBarButtonItem72, Me.ToolStripMenuItem6, Me.CommandBarButtonItem87, Me.CommandBarButtonItem201, Me.CommandBarButtonItem89, Me.CommandBarButtonItem91, Me.CommandBarButtonItem92, Me.CommandBarButtonItem103, Me.CommandBarButtonItem113, Me.CommandBarButtonItem116, Me.CommandBarButtonItem120, Me.CommandBarButtonItem124, Me.CommandBarButtonItem130, Me.CommandBarButtonItem138, Me.CommandBarButtonItem150, Me.CommandBarButtonItem394, Me.CommandBarButtonItem151, Me.CommandBarButtonItem157, Me.CommandBarButtonItem111, Me.CommandBarButtonItem194, Me.CommandBarButtonItem195, Me.OblaliaDel, Me.CommandBarButtonItem233, Me.CommandBarButtonItem239, Me.CommandBarButtonItem240, Me.CommandBarButtonItem243, Me.CommandBarButtonItem244, Me.ToolStripMenuItem1, Me.CommandBarButtonItem251, Me.CommandBarButtonItem267, Me.CommandBarButtonItem332, Me.CommandBarButtonItem339, Me.ToolStripMenuItem44, Me.CommandBarButtonItem403, Me.CommandBarButtonItem438, Me.CommandBarButtonItem441, Me.CommandBarButtonItem444, Me.CommandBarButtonItem457, Me.ToolStripMenuItem27, Me.ToolStripMenuItem28, Me.ToolStripMenuItem40, Me.ToolStripMenuItem42, Me.ToolStripMenuItem43, Me.MT_Import1_3})
        Me.CommandBarButtonItem69.Name = "CommandBarButtonItem69"
        Me.CommandBarButtonItem69.Size = New System.Drawing.Size(58, 20)
        Me.CommandBarButtonItem69.Text = "เครื่องมือ"
        '
        'CommandBarButtonItem398
        '
        Me.CommandBarButtonItem398.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem399, Me.CommandBarButtonItem400})
        Me.CommandBarButtonItem398.Image = CType(resources.GetObject("CommandBarButtonItem398.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem398.Name = "CommandBarButtonItem398"
        Me.CommandBarButtonItem398.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem398.Text = "ค่าคอมมิชชั่น/สาขา"
        '
        'CommandBarButtonItem399
        '
        Me.CommandBarButtonItem399.Image = CType(resources.GetObject("CommandBarButtonItem399.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem399.Name = "CommandBarButtonItem399"
        Me.CommandBarButtonItem399.Size = New System.Drawing.Size(203, 22)
        Me.CommandBarButtonItem399.Text = "ประมวผลค่าคอมมิชชั่น/สาขา"
        '
        'CommandBarButtonItem400
        '
        Me.CommandBarButtonItem400.Image = CType(resources.GetObject("CommandBarButtonItem400.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem400.Name = "CommandBarButtonItem400"
        Me.CommandBarButtonItem400.Size = New System.Drawing.Size(203, 22)
        Me.CommandBarButtonItem400.Text = "หน้าจอบันทึกยอดเงิน"
        '
        'CommandBarButtonItem70
        '
        Me.CommandBarButtonItem70.Image = CType(resources.GetObject("CommandBarButtonItem70.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem70.Name = "CommandBarButtonItem70"
        Me.CommandBarButtonItem70.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem70.Text = "เปลี่ยนรหัสผ่าน"
        '
        'CommandBarButtonItem413
        '
        Me.CommandBarButtonItem413.Image = CType(resources.GetObject("CommandBarButtonItem413.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem413.Name = "CommandBarButtonItem413"
        Me.CommandBarButtonItem413.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem413.Text = "เงินวันอาทิตย์"
        '
        'CommandBarButtonItem371
        '
        Me.CommandBarButtonItem371.Image = CType(resources.GetObject("CommandBarButtonItem371.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem371.Name = "CommandBarButtonItem371"
        Me.CommandBarButtonItem371.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem371.Text = "ค่ากะ/สัปดาห์"
        '
        'CommandBarButtonItem72
        '
        Me.CommandBarButtonItem72.Image = CType(resources.GetObject("CommandBarButtonItem72.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem72.Name = "CommandBarButtonItem72"
        Me.CommandBarButtonItem72.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem72.Text = "คำนวนเบี้ยขยัน"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(277, 22)
        Me.ToolStripMenuItem6.Text = "คำนวนเบี้ยขยัน (ประจำปี)"
        Me.ToolStripMenuItem6.Visible = False
        '
        'CommandBarButtonItem87
        '
        Me.CommandBarButtonItem87.Image = CType(resources.GetObject("CommandBarButtonItem87.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem87.Name = "CommandBarButtonItem87"
        Me.CommandBarButtonItem87.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem87.Text = "ตัวช่วยตั้งค่า"
        '
        'CommandBarButtonItem201
        '
        Me.CommandBarButtonItem201.Image = CType(resources.GetObject("CommandBarButtonItem201.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem201.Name = "CommandBarButtonItem201"
        Me.CommandBarButtonItem201.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem201.Text = "เงินเพิ่มจูงใจพนักงาน"
        '
        'CommandBarButtonItem89
        '
        Me.CommandBarButtonItem89.Image = CType(resources.GetObject("CommandBarButtonItem89.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem89.Name = "CommandBarButtonItem89"
        Me.CommandBarButtonItem89.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem89.Text = "ตัวช่วยตั้งแม่แบบวันหยุดประจำปี"
        '
        'CommandBarButtonItem91
        '
        Me.CommandBarButtonItem91.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCalSummerByMonth, Me.CommandBarButtonItem142, Me.CommandBarButtonItem143, Me.CommandBarButtonItem230, Me.CommandBarButtonItem346, Me.CommandBarButtonItem455, Me.CommandBarButtonItem465, Me.TCMn1})
        Me.CommandBarButtonItem91.Image = CType(resources.GetObject("CommandBarButtonItem91.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem91.Name = "CommandBarButtonItem91"
        Me.CommandBarButtonItem91.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem91.Text = "การโอนสิทธิ์พักร้อน"
        '
        'mnuCalSummerByMonth
        '
        Me.mnuCalSummerByMonth.Image = My.Resources.Resources.Folder___Documents_f16
        Me.mnuCalSummerByMonth.Name = "mnuCalSummerByMonth"
        Me.mnuCalSummerByMonth.Size = New System.Drawing.Size(486, 22)
        Me.mnuCalSummerByMonth.Text = "การคำนวณพักร้อนประจำเดือน (พนักงานเริ่มงานในปี  Prorate)"
        Me.mnuCalSummerByMonth.Visible = False
        '
        'CommandBarButtonItem142
        '
        Me.CommandBarButtonItem142.Image = CType(resources.GetObject("CommandBarButtonItem142.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem142.Name = "CommandBarButtonItem142"
        Me.CommandBarButtonItem142.Size = New System.Drawing.Size(486, 22)
        Me.CommandBarButtonItem142.Text = "ประจำปี"
        '
        'CommandBarButtonItem143
        '
        Me.CommandBarButtonItem143.Image = CType(resources.GetObject("CommandBarButtonItem143.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem143.Name = "CommandBarButtonItem143"
        Me.CommandBarButtonItem143.Size = New System.Drawing.Size(486, 22)
        Me.CommandBarButtonItem143.Text = "อัตโนมัติ"
        '
        'CommandBarButtonItem230
        '
        Me.CommandBarButtonItem230.Image = CType(resources.GetObject("CommandBarButtonItem230.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem230.Name = "CommandBarButtonItem230"
        Me.CommandBarButtonItem230.Size = New System.Drawing.Size(486, 22)
        Me.CommandBarButtonItem230.Text = "การนำสิทธิ์พักร้อนเข้าระบบ"
        '
        'CommandBarButtonItem346
        '
        Me.CommandBarButtonItem346.Image = CType(resources.GetObject("CommandBarButtonItem346.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem346.Name = "CommandBarButtonItem346"
        Me.CommandBarButtonItem346.Size = New System.Drawing.Size(486, 22)
        Me.CommandBarButtonItem346.Text = "สิทธิ์พักร้อนปีเก่า"
        '
        'CommandBarButtonItem455
        '
        Me.CommandBarButtonItem455.Image = CType(resources.GetObject("CommandBarButtonItem455.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem455.Name = "CommandBarButtonItem455"
        Me.CommandBarButtonItem455.Size = New System.Drawing.Size(486, 22)
        Me.CommandBarButtonItem455.Text = "ตัดพักร้อนสะสม"
        '
        'CommandBarButtonItem465
        '
        Me.CommandBarButtonItem465.Image = CType(resources.GetObject("CommandBarButtonItem465.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem465.Name = "CommandBarButtonItem465"
        Me.CommandBarButtonItem465.Size = New System.Drawing.Size(486, 22)
        Me.CommandBarButtonItem465.Text = "การคำนวณพักร้อนประจำเดือน"
        '
        'TCMn1
        '
        Me.TCMn1.Image = CType(resources.GetObject("TCMn1.Image"), System.Drawing.Image)
        Me.TCMn1.Name = "TCMn1"
        Me.TCMn1.Size = New System.Drawing.Size(486, 22)
        Me.TCMn1.Text = "คำนวนพักร้อนพนักงานครบทดลองงาน/พนักงานลาออก/พนักงานปรับระดับ/พนักงานครบ 1 ปี"
        Me.TCMn1.Visible = False
        '
        'CommandBarButtonItem92
        '
        Me.CommandBarButtonItem92.Image = CType(resources.GetObject("CommandBarButtonItem92.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem92.Name = "CommandBarButtonItem92"
        Me.CommandBarButtonItem92.Size = New System.Drawing.Size(277, 22)
        Me.CommandBarButtonItem92.Text = "ค่ากล้อง"
        '
        'CommandBarButtonItem103
        '
        Me.CommandBarButtonItem103.Image = CType(resources.GetObject("CommandBarButtonItem103.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem103.Name = "CommandBarButtonItem103"
    End Sub

End Class
