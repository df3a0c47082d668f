Partial Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

     <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain_SyriLio))
        CommandBarButtonItem173.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CommandBarButtonItem174, CommandBarButtonItem175, CommandBarButtonItem182, CommandBarButtonItem183, CommandBarButtonItem184, CommandBarButtonItem185, CommandBarButtonItem186, CommandBarButtonItem178, CommandBarButtonItem176, CommandBarButtonItem177, CommandBarButtonItem179})
        CommandBarButtonItem173.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem173.Name = "CommandBarButtonItem173"
        CommandBarButtonItem173.Size = New System.Drawing.Size(296, 22)
        CommandBarButtonItem173.Text = "รายงานรูปแบบภาษาอังกฤษ"
        '
        'CommandBarButtonItem174
        '
        CommandBarButtonItem174.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem174.Name = "CommandBarButtonItem174"
        CommandBarButtonItem174.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem174.Text = "Daily Attendance Statistic"
        '
        'CommandBarButtonItem175
        '
        CommandBarButtonItem175.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem175.Name = "CommandBarButtonItem175"
        CommandBarButtonItem175.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem175.Text = "Daily Attendance, Late Arrival"
        '
        'CommandBarButtonItem182
        '
        CommandBarButtonItem182.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem182.Name = "CommandBarButtonItem182"
        CommandBarButtonItem182.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem182.Text = "Daily Attendance, Early  Arrival"
        '
        'CommandBarButtonItem183
        '
        CommandBarButtonItem183.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem183.Name = "CommandBarButtonItem183"
        CommandBarButtonItem183.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem183.Text = "Daily Attendance Absent"
        '
        'CommandBarButtonItem184
        '
        CommandBarButtonItem184.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem184.Name = "CommandBarButtonItem184"
        CommandBarButtonItem184.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem184.Text = "Daily Attendance Not Punch"
        '
        'CommandBarButtonItem185
        '
        CommandBarButtonItem185.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem185.Name = "CommandBarButtonItem185"
        CommandBarButtonItem185.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem185.Text = "Daily Attendance  Punch on Day Off"
        '
        'CommandBarButtonItem186
        '
        CommandBarButtonItem186.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem186.Name = "CommandBarButtonItem186"
        CommandBarButtonItem186.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem186.Text = "Daily Attendance  Punch on Leave"
        '
        'CommandBarButtonItem178
        '
        CommandBarButtonItem178.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem178.Name = "CommandBarButtonItem178"
        CommandBarButtonItem178.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem178.Text = "Daily Leave Report"
        '
        'CommandBarButtonItem176
        '
        CommandBarButtonItem176.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem176.Name = "CommandBarButtonItem176"
        CommandBarButtonItem176.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem176.Text = "Daily Attendance,Late ,Early,Absent,Not Punch,Overtime,Leave"
        '
        'CommandBarButtonItem177
        '
        CommandBarButtonItem177.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem177.Name = "CommandBarButtonItem177"
        CommandBarButtonItem177.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem177.Text = "Working Shift Table with Comment"
        '
        'CommandBarButtonItem179
        '
        CommandBarButtonItem179.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem179.Name = "CommandBarButtonItem179"
        CommandBarButtonItem179.Size = New System.Drawing.Size(405, 22)
        CommandBarButtonItem179.Text = "Attendance statistic For Payroll,All Statistics,Period"
        '
        'CommandBarButtonItem40
        '
        CommandBarButtonItem40.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CommandBarButtonItem41, CommandBarButtonItem62, CommandBarButtonItem93, MProcess3, CommandBarButtonItem68, CommandBarButtonItem79, CommandBarButtonItem102, CommandBarButtonItem106, CommandBarButtonItem127, CommandBarButtonItem141, CommandBarButtonItem255, CommandBarButtonItem294, CommandBarButtonItem341, CommandBarButtonItem376, CommandBarButtonItem57, CommandBarButtonItem16, CommandBarButtonItem105, CommandBarButtonItem158, CommandBarButtonItem154, CommandBarButtonItem200, CommandBarButtonItem238, CommandBarButtonItem260, CommandBarButtonItem261, CommandBarButtonItem285, CommandBarButtonItem333, CommandBarButtonItem355, CommandBarButtonItem368, CommandBarButtonItem411, CommandBarButtonItem412, CommandBarButtonItem414, CommandBarButtonItem473, ToolStripMenuItem18, ToolStripMenuItem24, ToolStripMenuItem39, ToolStripMenuItem41, ToolStripMenuItem52})
        CommandBarButtonItem40.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem40.Name = "CommandBarButtonItem40"
        CommandBarButtonItem40.Size = New System.Drawing.Size(296, 22)
        CommandBarButtonItem40.Text = "รายงานข้อมูลหลังการประมวลผลวันทำงาน"
        '
        'CommandBarButtonItem41
        '
        CommandBarButtonItem41.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem41.Name = "CommandBarButtonItem41"
        CommandBarButtonItem41.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem41.Text = "รายงานแยกตามพนักงาน แบบที่ 1"
        '
        'CommandBarButtonItem62
        '
        CommandBarButtonItem62.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem62.Name = "CommandBarButtonItem62"
        CommandBarButtonItem62.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem62.Text = "รายงานแยกตามพนักงาน แบบที่ 2"
        '
        'CommandBarButtonItem93
        '
        CommandBarButtonItem93.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem93.Name = "CommandBarButtonItem93"
        CommandBarButtonItem93.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem93.Text = "รายงานแยกตามพนักงาน แบบที่ 3"
        '
        'MProcess3
        '
        MProcess3.ForeColor = System.Drawing.Color.Blue
        MProcess3.Image = My.Resources.Resources._1352949949_Report
        MProcess3.Name = "MProcess3"
        MProcess3.Size = New System.Drawing.Size(329, 22)
        MProcess3.Text = "รายงานแยกตามพนักงาน แบบที่ 3 (ฐาน ชม ของพนักงาน)"
        MProcess3.Visible = False
        '
        'CommandBarButtonItem68
        '
        CommandBarButtonItem68.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem68.Name = "CommandBarButtonItem68"
        CommandBarButtonItem68.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem68.Text = "รายงานแยกตามพนักงาน แบบที่ 4"
        '
        'CommandBarButtonItem79
        '
        CommandBarButtonItem79.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem79.Name = "CommandBarButtonItem79"
        CommandBarButtonItem79.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem79.Text = "รายงานแยกตามพนักงาน แบบที่ 5"
        '
        'CommandBarButtonItem102
        '
        CommandBarButtonItem102.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem102.Name = "CommandBarButtonItem102"
        CommandBarButtonItem102.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem102.Text = "รายงานแยกตามพนักงาน แบบที่ 6"
        '
        'CommandBarButtonItem106
        '
        CommandBarButtonItem106.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem106.Name = "CommandBarButtonItem106"
        CommandBarButtonItem106.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem106.Text = "รายงานแยกตามพนักงาน แบบที่ 7"
        '
        'CommandBarButtonItem127
        '
        CommandBarButtonItem127.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem127.Name = "CommandBarButtonItem127"
        CommandBarButtonItem127.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem127.Text = "รายงานแยกตามพนักงาน แบบที่ 8"
        '
        'CommandBarButtonItem141
        '
        CommandBarButtonItem141.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem141.Name = "CommandBarButtonItem141"
        CommandBarButtonItem141.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem141.Text = "รายงานแยกตามพนักงาน แบบที่ 9"
        '
        'CommandBarButtonItem255
        '
        CommandBarButtonItem255.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem255.Name = "CommandBarButtonItem255"
        CommandBarButtonItem255.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem255.Text = "รายงานแยกตามพนักงาน แบบที่ 10"
        '
        'CommandBarButtonItem294
        '
        CommandBarButtonItem294.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem294.Name = "CommandBarButtonItem294"
        CommandBarButtonItem294.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem294.Text = "รายงานแยกตามพนักงาน แบบที่ 11"
        '
        'CommandBarButtonItem341
        '
        CommandBarButtonItem341.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem341.Name = "CommandBarButtonItem341"
        CommandBarButtonItem341.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem341.Text = "รายงานแยกตามพนักงาน แบบที่ 12"
        '
        'CommandBarButtonItem376
        '
        CommandBarButtonItem376.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem376.Name = "CommandBarButtonItem376"
        CommandBarButtonItem376.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem376.Text = "รายงานแยกตามพนักงาน แบบที่ 13"
        '
        'CommandBarButtonItem57
        '
        CommandBarButtonItem57.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem57.Name = "CommandBarButtonItem57"
        CommandBarButtonItem57.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem57.Text = "รายงานแยกตามวัน แบบที่ 1"
        '
        'CommandBarButtonItem16
        '
        CommandBarButtonItem16.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem16.Name = "CommandBarButtonItem16"
        CommandBarButtonItem16.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem16.Text = "รายงานแยกตามวัน แบบที่ 2"
        '
        'CommandBarButtonItem105
        '
        CommandBarButtonItem105.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CommandBarButtonItem159, CommandBarButtonItem160, CommandBarButtonItem161, CommandBarButtonItem204, ExportExcel_CP})
        CommandBarButtonItem105.Image = CType(resources.GetObject("CommandBarButtonItem105.Image"), System.Drawing.Image)
        CommandBarButtonItem105.Name = "CommandBarButtonItem105"
        CommandBarButtonItem105.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem105.Text = "รายงานเวลาเข้าออก หลังการประมวล"
        '
        'CommandBarButtonItem159
        '
        CommandBarButtonItem159.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem159.Name = "CommandBarButtonItem159"
        CommandBarButtonItem159.Size = New System.Drawing.Size(138, 22)
        CommandBarButtonItem159.Text = "แบบที่1"
        '
        'CommandBarButtonItem160
        '
        CommandBarButtonItem160.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem160.Name = "CommandBarButtonItem160"
        CommandBarButtonItem160.Size = New System.Drawing.Size(138, 22)
        CommandBarButtonItem160.Text = "แบบที่2"
        '
        'CommandBarButtonItem161
        '
        CommandBarButtonItem161.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem161.Name = "CommandBarButtonItem161"
        CommandBarButtonItem161.Size = New System.Drawing.Size(138, 22)
        CommandBarButtonItem161.Text = "แบบที่3"
        '
        'CommandBarButtonItem204
        '
        CommandBarButtonItem204.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem204.Name = "CommandBarButtonItem204"
        CommandBarButtonItem204.Size = New System.Drawing.Size(138, 22)
        CommandBarButtonItem204.Text = "แบบที่4"
        '
        'ExportExcel_CP
        '
        ExportExcel_CP.Image = My.Resources.Resources._1352949949_Report
        ExportExcel_CP.Name = "ExportExcel_CP"
        ExportExcel_CP.Size = New System.Drawing.Size(138, 22)
        ExportExcel_CP.Text = "Export Excel"
        ExportExcel_CP.Visible = False
        '
        'CommandBarButtonItem158
        '
        CommandBarButtonItem158.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem158.Name = "CommandBarButtonItem158"
        CommandBarButtonItem158.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem158.Text = "รายงานค่าพาหนะ renvidor"
        '
        'CommandBarButtonItem154
        '
        CommandBarButtonItem154.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem154.Name = "CommandBarButtonItem154"
        CommandBarButtonItem154.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem154.Text = "รายงาน แสดงเงินได้แยกรายการ"
        '
        'CommandBarButtonItem200
        '
        CommandBarButtonItem200.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem200.Name = "CommandBarButtonItem200"
        CommandBarButtonItem200.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem200.Text = "รายงานแยกตามพนักงาน (+ เบี้ยขยัน) "
        '
        'CommandBarButtonItem238
        '
        CommandBarButtonItem238.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem238.Name = "CommandBarButtonItem238"
        CommandBarButtonItem238.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem238.Text = "รายงานค่ากะแยกตามพนักงานและกะงาน"
        '
        'CommandBarButtonItem260
        '
        CommandBarButtonItem260.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem260.Name = "CommandBarButtonItem260"
        CommandBarButtonItem260.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem260.Text = "รายงานตรวจสอบชั่วโมงการทำงาน/เดือน"
        '
        'CommandBarButtonItem261
        '
        CommandBarButtonItem261.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem261.Name = "CommandBarButtonItem261"
        CommandBarButtonItem261.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem261.Text = "รายงานตรวจสอบชั่วโมงการทำงานวันเสาร์ "
        '
        'CommandBarButtonItem285
        '
        CommandBarButtonItem285.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem285.Name = "CommandBarButtonItem285"
        CommandBarButtonItem285.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem285.Text = "รายงานการใช้จ่ายค่าอาหาร"
        '
        'CommandBarButtonItem333
        '
        CommandBarButtonItem333.Image = CType(resources.GetObject("CommandBarButtonItem333.Image"), System.Drawing.Image)
        CommandBarButtonItem333.Name = "CommandBarButtonItem333"
        CommandBarButtonItem333.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem333.Text = "รายงาน ข้อมูลพนักงานประจำเดือน"
        '
        'CommandBarButtonItem355
        '
        CommandBarButtonItem355.Image = CType(resources.GetObject("CommandBarButtonItem355.Image"), System.Drawing.Image)
        CommandBarButtonItem355.Name = "CommandBarButtonItem355"
        CommandBarButtonItem355.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem355.Text = "รายงานสรุป ชั่วโมงการทำงาน และโอที"
        '
        'CommandBarButtonItem368
        '
        CommandBarButtonItem368.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem368.Name = "CommandBarButtonItem368"
        CommandBarButtonItem368.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem368.Text = "รายงานจำนวนพนักงานแยกตามสายรถ"
        '
        'CommandBarButtonItem411
        '
        CommandBarButtonItem411.Image = CType(resources.GetObject("CommandBarButtonItem411.Image"), System.Drawing.Image)
        CommandBarButtonItem411.Name = "CommandBarButtonItem411"
        CommandBarButtonItem411.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem411.Text = "Daily Attendance Report"
        '
        'CommandBarButtonItem412
        '
        CommandBarButtonItem412.Image = CType(resources.GetObject("CommandBarButtonItem412.Image"), System.Drawing.Image)
        CommandBarButtonItem412.Name = "CommandBarButtonItem412"
        CommandBarButtonItem412.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem412.Text = "รายงาน % การมาทำงาน"
        '
        'CommandBarButtonItem414
        '
        CommandBarButtonItem414.Image = CType(resources.GetObject("CommandBarButtonItem414.Image"), System.Drawing.Image)
        CommandBarButtonItem414.Name = "CommandBarButtonItem414"
        CommandBarButtonItem414.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem414.Text = "รายงานเวลาการทำงานของพนักงาน"
        '
        'CommandBarButtonItem473
        '
        CommandBarButtonItem473.Image = CType(resources.GetObject("CommandBarButtonItem473.Image"), System.Drawing.Image)
        CommandBarButtonItem473.Name = "CommandBarButtonItem473"
        CommandBarButtonItem473.Size = New System.Drawing.Size(329, 22)
        CommandBarButtonItem473.Text = "ATTENDANCE REPORT"
        '
        'ToolStripMenuItem18
        '
        ToolStripMenuItem18.Image = CType(resources.GetObject("ToolStripMenuItem18.Image"), System.Drawing.Image)
        ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        ToolStripMenuItem18.Size = New System.Drawing.Size(329, 22)
        ToolStripMenuItem18.Text = "รายงานตรวจสอบการทำงาน ต่อ สัปดาห์"
        ToolStripMenuItem18.Visible = False
        '
        'ToolStripMenuItem24
        '
        ToolStripMenuItem24.Image = CType(resources.GetObject("ToolStripMenuItem24.Image"), System.Drawing.Image)
        ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        ToolStripMenuItem24.Size = New System.Drawing.Size(329, 22)
        ToolStripMenuItem24.Text = "รายงานข้อมูลหลังการประมวลผลแยกตามพนักงาน"
        '
        'ToolStripMenuItem39
        '
        ToolStripMenuItem39.Image = CType(resources.GetObject("ToolStripMenuItem39.Image"), System.Drawing.Image)
        ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        ToolStripMenuItem39.Size = New System.Drawing.Size(329, 22)
        ToolStripMenuItem39.Text = "รายงานสรุปวันทำงาน (Jalnonor)"
        ToolStripMenuItem39.Visible = False
        '
        'ToolStripMenuItem41
        '
        ToolStripMenuItem41.Image = CType(resources.GetObject("ToolStripMenuItem41.Image"), System.Drawing.Image)
        ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        ToolStripMenuItem41.Size = New System.Drawing.Size(329, 22)
        ToolStripMenuItem41.Text = "รายงานนับชั่วโมงการทำงาน ตามจริง (พิเศษ)"
        ToolStripMenuItem41.Visible = False
        '
        'ToolStripMenuItem52
        '
        ToolStripMenuItem52.Image = My.Resources.Resources.Modify2
        ToolStripMenuItem52.Name = "ToolStripMenuItem52"
        ToolStripMenuItem52.Size = New System.Drawing.Size(329, 22)
        ToolStripMenuItem52.Text = "รายงานสรุปประจำเดือน"
        '
        'CommandBarButtonItem73
        '
        CommandBarButtonItem73.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripMenuItem14, CommandBarButtonItem121, CommandBarButtonItem74, CommandBarButtonItem140, CommandBarButtonItem162, CommandBarButtonItem132, CommandBarButtonItem144, CommandBarButtonItem145, CommandBarButtonItem133, CommandBarButtonItem78, CommandBarButtonItem83, CommandBarButtonItem196, CommandBarButtonItem203, CommandBarButtonItem377, CommandBarButtonItem433, CommandBarButtonItem351, CommandBarButtonItem229, CommandBarButtonItem268, CommandBarButtonItem276, CommandBarButtonItem286, CommandBarButtonItem378, CommandBarButtonItem389, CommandBarButtonItem402, CommandBarButtonItem404, CommandBarButtonItem435, ToolStripMenuItem38})
        CommandBarButtonItem73.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem73.Name = "CommandBarButtonItem73"
        CommandBarButtonItem73.Size = New System.Drawing.Size(296, 22)
        CommandBarButtonItem73.Text = "รายงานการทำโอที"
        '
        'ToolStripMenuItem14
        '
        ToolStripMenuItem14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripMenuItem15, ToolStripMenuItem16, ToolStripMenuItem17})
        ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        ToolStripMenuItem14.Size = New System.Drawing.Size(371, 22)
        ToolStripMenuItem14.Text = "รายงานสรุปการทำโอที"
        '
        'ToolStripMenuItem15
        '
        ToolStripMenuItem15.Image = CType(resources.GetObject("ToolStripMenuItem15.Image"), System.Drawing.Image)
        ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        ToolStripMenuItem15.Size = New System.Drawing.Size(260, 22)
        ToolStripMenuItem15.Text = "OT Summary Report (Transfering)"
        '
        'ToolStripMenuItem16
        '
        ToolStripMenuItem16.Image = CType(resources.GetObject("ToolStripMenuItem16.Image"), System.Drawing.Image)
        ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        ToolStripMenuItem16.Size = New System.Drawing.Size(260, 22)
        ToolStripMenuItem16.Text = "OT Summary Report (By Section)"
        '
        'ToolStripMenuItem17
        '
        ToolStripMenuItem17.Image = CType(resources.GetObject("ToolStripMenuItem17.Image"), System.Drawing.Image)
        ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        ToolStripMenuItem17.Size = New System.Drawing.Size(260, 22)
        ToolStripMenuItem17.Text = "รายงานการทำล่วงเวลาเปรียบเทียบแผนงาน"
        ToolStripMenuItem17.Visible = False
        '
        'CommandBarButtonItem121
        '
        CommandBarButtonItem121.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem121.Name = "CommandBarButtonItem121"
        CommandBarButtonItem121.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem121.Text = "รายงานการทำโอที แยกตามวันทำงาน"
        '
        'CommandBarButtonItem74
        '
        CommandBarButtonItem74.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem74.Name = "CommandBarButtonItem74"
        CommandBarButtonItem74.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem74.Text = "รายงานการทำโอที แยกตามรหัสพนักงาน แบบที่ 1"
        '
        'CommandBarButtonItem140
        '
        CommandBarButtonItem140.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem140.Name = "CommandBarButtonItem140"
        CommandBarButtonItem140.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem140.Text = "รายงานการทำโอที แยกตามรหัสพนักงาน แบบที่ 2"
        '
        'CommandBarButtonItem162
        '
        CommandBarButtonItem162.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem162.Name = "CommandBarButtonItem162"
        CommandBarButtonItem162.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem162.Text = "รายงานการทำโอที แยกตามพนักงาน ใบสรุป "
        '
        'CommandBarButtonItem132
        '
        CommandBarButtonItem132.Image = CType(resources.GetObject("CommandBarButtonItem132.Image"), System.Drawing.Image)
        CommandBarButtonItem132.Name = "CommandBarButtonItem132"
        CommandBarButtonItem132.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem132.Text = "รายงานการทำโอที แยกตามรหัสพนักงาน  (เฉพาะที่มีเงิน)"
        '
        'CommandBarButtonItem144
        '
        CommandBarButtonItem144.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem144.Name = "CommandBarButtonItem144"
        CommandBarButtonItem144.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem144.Text = "รายงานการทำโอที แยกตาม  JOB"
        '
        'CommandBarButtonItem145
        '
        CommandBarButtonItem145.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem145.Name = "CommandBarButtonItem145"
        CommandBarButtonItem145.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem145.Text = "รายงานการทำโอที สรุป ตาม  JOB"
        '
        'CommandBarButtonItem133
        '
        CommandBarButtonItem133.Image = CType(resources.GetObject("CommandBarButtonItem133.Image"), System.Drawing.Image)
        CommandBarButtonItem133.Name = "CommandBarButtonItem133"
        CommandBarButtonItem133.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem133.Text = "รายงานค่าอาหาร แยกตามรหัสพนักงาน  (เฉพาะที่มีเงิน)"
        '
        'CommandBarButtonItem78
        '
        CommandBarButtonItem78.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem78.Name = "CommandBarButtonItem78"
        CommandBarButtonItem78.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem78.Text = "รายงานตรวจสอบการทำโอทีปกติ"
        '
        'CommandBarButtonItem83
        '
        CommandBarButtonItem83.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem83.Name = "CommandBarButtonItem83"
        CommandBarButtonItem83.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem83.Text = "รายงานการตรวจสอบโอทีแบบตาราง"
        '
        'CommandBarButtonItem196
        '
        CommandBarButtonItem196.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CommandBarButtonItem197, CommandBarButtonItem198, CommandBarButtonItem221, CommandBarButtonItem222})
        CommandBarButtonItem196.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem196.Name = "CommandBarButtonItem196"
        CommandBarButtonItem196.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem196.Text = "รายงานการทำล่วงเวลา"
        '
        'CommandBarButtonItem197
        '
        CommandBarButtonItem197.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem197.Name = "CommandBarButtonItem197"
        CommandBarButtonItem197.Size = New System.Drawing.Size(165, 22)
        CommandBarButtonItem197.Text = "1-16  (แบบที่1)"
        '
        'CommandBarButtonItem198
        '
        CommandBarButtonItem198.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem198.Name = "CommandBarButtonItem198"
        CommandBarButtonItem198.Size = New System.Drawing.Size(165, 22)
        CommandBarButtonItem198.Text = "1-สิ้นเดือน (แบบที่1)"
        '
        'CommandBarButtonItem221
        '
        CommandBarButtonItem221.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem221.Name = "CommandBarButtonItem221"
        CommandBarButtonItem221.Size = New System.Drawing.Size(165, 22)
        CommandBarButtonItem221.Text = "1-16  (แบบที่2)"
        '
        'CommandBarButtonItem222
        '
        CommandBarButtonItem222.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem222.Name = "CommandBarButtonItem222"
        CommandBarButtonItem222.Size = New System.Drawing.Size(165, 22)
        CommandBarButtonItem222.Text = "1-สิ้นเดือน (แบบที่2)"
        '
        'CommandBarButtonItem203
        '
        CommandBarButtonItem203.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem203.Name = "CommandBarButtonItem203"
        CommandBarButtonItem203.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem203.Text = "รายงานสรุป ค่าแรงพนักงาน"
        '
        'CommandBarButtonItem377
        '
        CommandBarButtonItem377.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem377.Name = "CommandBarButtonItem377"
        CommandBarButtonItem377.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem377.Text = "รายงานสรุป ชั่วโมงการทำงาน +โอที"
        '
        'CommandBarButtonItem433
        '
        CommandBarButtonItem433.Image = CType(resources.GetObject("CommandBarButtonItem433.Image"), System.Drawing.Image)
        CommandBarButtonItem433.Name = "CommandBarButtonItem433"
        CommandBarButtonItem433.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem433.Text = "รายงานสรุป ชั่วโมงการทำงาน +โอที (Norvale Motors)"
        '
        'CommandBarButtonItem351
        '
        CommandBarButtonItem351.Image = CType(resources.GetObject("CommandBarButtonItem351.Image"), System.Drawing.Image)
        CommandBarButtonItem351.Name = "CommandBarButtonItem351"
        CommandBarButtonItem351.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem351.Text = "รายงาน โอที+ชั่วโมงการทำงาน  รวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)"
        '
        'CommandBarButtonItem229
        '
        CommandBarButtonItem229.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem229.Name = "CommandBarButtonItem229"
        CommandBarButtonItem229.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem229.Text = "รายงานโอทีตกเบิก"
        '
        'CommandBarButtonItem268
        '
        CommandBarButtonItem268.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem268.Name = "CommandBarButtonItem268"
        CommandBarButtonItem268.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem268.Text = "รายงานค่าลวงเวลาlorvitec"
        '
        'CommandBarButtonItem276
        '
        CommandBarButtonItem276.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem276.Name = "CommandBarButtonItem276"
        CommandBarButtonItem276.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem276.Text = "รายงานการขอโทีปกติแยกตามสายรถ"
        '
        'CommandBarButtonItem286
        '
        CommandBarButtonItem286.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem286.Name = "CommandBarButtonItem286"
        CommandBarButtonItem286.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem286.Text = "รายงาน โอทีแบบตาราง  "
        '
        'CommandBarButtonItem378
        '
        CommandBarButtonItem378.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem378.Name = "CommandBarButtonItem378"
        CommandBarButtonItem378.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem378.Text = "รายงานจำนวนพนักงาน แยกตามจำนวนชั่วโมงโอที"
        '
        'CommandBarButtonItem389
        '
        CommandBarButtonItem389.Image = CType(resources.GetObject("CommandBarButtonItem389.Image"), System.Drawing.Image)
        CommandBarButtonItem389.Name = "CommandBarButtonItem389"
        CommandBarButtonItem389.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem389.Text = "รายงาน ชั่วโมงการทำงาน"
        '
        'CommandBarButtonItem402
        '
        CommandBarButtonItem402.Image = CType(resources.GetObject("CommandBarButtonItem402.Image"), System.Drawing.Image)
        CommandBarButtonItem402.Name = "CommandBarButtonItem402"
        CommandBarButtonItem402.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem402.Text = "บันทึกเวลาทำงาน KPL"
        '
        'CommandBarButtonItem404
        '
        CommandBarButtonItem404.Image = CType(resources.GetObject("CommandBarButtonItem404.Image"), System.Drawing.Image)
        CommandBarButtonItem404.Name = "CommandBarButtonItem404"
        CommandBarButtonItem404.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem404.Text = "Overtime requisition form"
        '
        'CommandBarButtonItem435
        '
        CommandBarButtonItem435.Image = CType(resources.GetObject("CommandBarButtonItem435.Image"), System.Drawing.Image)
        CommandBarButtonItem435.Name = "CommandBarButtonItem435"
        CommandBarButtonItem435.Size = New System.Drawing.Size(371, 22)
        CommandBarButtonItem435.Text = "รายงานการทำล่วงเวลาแยกตามประเภท"
        '
        'ToolStripMenuItem38
        '
        ToolStripMenuItem38.Image = CType(resources.GetObject("ToolStripMenuItem38.Image"), System.Drawing.Image)
        ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        ToolStripMenuItem38.Size = New System.Drawing.Size(371, 22)
        ToolStripMenuItem38.Text = "รายงาน แยกตามสายรถ (สรุปการขอโอที)"
        ToolStripMenuItem38.Visible = False
        '
        'CommandBarButtonItem54
        '
        CommandBarButtonItem54.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CommandBarButtonItem55, CommandBarButtonItem166, CommandBarButtonItem56, CommandBarButtonItem167, CommandBarButtonItem90, CommandBarButtonItem152, CommandBarButtonItem393, CommandBarButtonItem338, CommandBarButtonItem287, CommandBarButtonItem100, CommandBarButtonItem115, CommandBarButtonItem128, CommandBarButtonItem328, CommandBarButtonItem331, CommandBarButtonItem345, CommandBarButtonItem463, CommandBarButtonItem464})
        CommandBarButtonItem54.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem54.Name = "CommandBarButtonItem54"
        CommandBarButtonItem54.Size = New System.Drawing.Size(296, 22)
        CommandBarButtonItem54.Text = "รายงานสรุปส่งระบบเงินเดือน"
        '
        'CommandBarButtonItem55
        '
        CommandBarButtonItem55.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem55.Name = "CommandBarButtonItem55"
        CommandBarButtonItem55.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem55.Text = "รายงานสรุปส่งระบบเงินเดือน แยกตามพนักงาน แบบที่ 1 "
        '
        'CommandBarButtonItem166
        '
        CommandBarButtonItem166.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem166.Name = "CommandBarButtonItem166"
        CommandBarButtonItem166.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem166.Text = "รายงานสรุปส่งระบบเงินเดือน แยกตามพนักงาน แบบที่ 2"
        '
        'CommandBarButtonItem56
        '
        CommandBarButtonItem56.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem56.Name = "CommandBarButtonItem56"
        CommandBarButtonItem56.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem56.Text = "รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน  แบบที่ 1 "
        '
        'CommandBarButtonItem167
        '
        CommandBarButtonItem167.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem167.Name = "CommandBarButtonItem167"
        CommandBarButtonItem167.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem167.Text = "รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน  แบบที่ 2"
        '
        'CommandBarButtonItem90
        '
        CommandBarButtonItem90.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem90.Name = "CommandBarButtonItem90"
        CommandBarButtonItem90.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem90.Text = "รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน 1 บรรทัด"
        '
        'CommandBarButtonItem152
        '
        CommandBarButtonItem152.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem152.Name = "CommandBarButtonItem152"
        CommandBarButtonItem152.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem152.Text = "รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน 1 บรรทัด Qrx"
        '
        'CommandBarButtonItem393
        '
        CommandBarButtonItem393.Image = CType(resources.GetObject("CommandBarButtonItem393.Image"), System.Drawing.Image)
        CommandBarButtonItem393.Name = "CommandBarButtonItem393"
        CommandBarButtonItem393.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem393.Text = "รายงานสรุปส่งเงินเดือน elnora"
        '
        'CommandBarButtonItem338
        '
        CommandBarButtonItem338.Image = CType(resources.GetObject("CommandBarButtonItem338.Image"), System.Drawing.Image)
        CommandBarButtonItem338.Name = "CommandBarButtonItem338"
        CommandBarButtonItem338.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem338.Text = "รายงานสรุปส่งเงินเดือน jallaro จำกัด"
        '
        'CommandBarButtonItem287
        '
        CommandBarButtonItem287.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem287.Name = "CommandBarButtonItem287"
        CommandBarButtonItem287.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem287.Text = "รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน เฉพาะเงินได้"
        '
        'CommandBarButtonItem100
        '
        CommandBarButtonItem100.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem100.Name = "CommandBarButtonItem100"
        CommandBarButtonItem100.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem100.Text = "รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน NRT"
        '
        'CommandBarButtonItem115
        '
        CommandBarButtonItem115.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem115.Name = "CommandBarButtonItem115"
        CommandBarButtonItem115.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem115.Text = "รายงานสรุปส่งระบบเงินเดือนแยกตามเดือน VWB"
        '
        'CommandBarButtonItem128
        '
        CommandBarButtonItem128.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem128.Name = "CommandBarButtonItem128"
        CommandBarButtonItem128.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem128.Text = "รายงานสรุปส่งเงินเดือนเฉพาะโอทีกับรายการได้"
        '
        'CommandBarButtonItem328
        '
        CommandBarButtonItem328.Image = CType(resources.GetObject("CommandBarButtonItem328.Image"), System.Drawing.Image)
        CommandBarButtonItem328.Name = "CommandBarButtonItem328"
        CommandBarButtonItem328.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem328.Text = "รายงานสรุปค่าใช้จ่ายของพนักงาน"
        '
        'CommandBarButtonItem331
        '
        CommandBarButtonItem331.Image = CType(resources.GetObject("CommandBarButtonItem331.Image"), System.Drawing.Image)
        CommandBarButtonItem331.Name = "CommandBarButtonItem331"
        CommandBarButtonItem331.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem331.Text = "% Cost Center"
        '
        'CommandBarButtonItem345
        '
        CommandBarButtonItem345.Image = CType(resources.GetObject("CommandBarButtonItem345.Image"), System.Drawing.Image)
        CommandBarButtonItem345.Name = "CommandBarButtonItem345"
        CommandBarButtonItem345.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem345.Text = "รายงานตรวจสอบโอทีสะสมวันหยุด"
        '
        'CommandBarButtonItem463
        '
        CommandBarButtonItem463.Image = CType(resources.GetObject("CommandBarButtonItem463.Image"), System.Drawing.Image)
        CommandBarButtonItem463.Name = "CommandBarButtonItem463"
        CommandBarButtonItem463.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem463.Text = "รายงานเปรียบเทียบสาย"
        '
        'CommandBarButtonItem464
        '
        CommandBarButtonItem464.Image = CType(resources.GetObject("CommandBarButtonItem464.Image"), System.Drawing.Image)
        CommandBarButtonItem464.Name = "CommandBarButtonItem464"
        CommandBarButtonItem464.Size = New System.Drawing.Size(322, 22)
        CommandBarButtonItem464.Text = "รายงานจำนวนครั้งสาย"
        '
        'CommandBarButtonItem84
        '
        CommandBarButtonItem84.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CommandBarButtonItem85, CommandBarButtonItem86, CommandBarButtonItem340, MMOT1})
        CommandBarButtonItem84.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem84.Name = "CommandBarButtonItem84"
        CommandBarButtonItem84.Size = New System.Drawing.Size(296, 22)
        CommandBarButtonItem84.Text = "รายงานใบคำร้องขอโอที"
        '
        'CommandBarButtonItem85
        '
        CommandBarButtonItem85.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem85.Name = "CommandBarButtonItem85"
        CommandBarButtonItem85.Size = New System.Drawing.Size(213, 22)
        CommandBarButtonItem85.Text = "รูปแบบที่ 1 (เวลาการมาทำงาน)"
        '
        'CommandBarButtonItem86
        '
        CommandBarButtonItem86.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem86.Name = "CommandBarButtonItem86"
        CommandBarButtonItem86.Size = New System.Drawing.Size(213, 22)
        CommandBarButtonItem86.Text = "รูปแบบที่ 2  (เวลาการมาทำงาน)"
        '
        'CommandBarButtonItem340
        '
        CommandBarButtonItem340.Image = CType(resources.GetObject("CommandBarButtonItem340.Image"), System.Drawing.Image)
        CommandBarButtonItem340.Name = "CommandBarButtonItem340"
        CommandBarButtonItem340.Size = New System.Drawing.Size(213, 22)
        CommandBarButtonItem340.Text = "ใบคำร้องขอโอที AlbeTec"
        '
        'MMOT1
        '
        MMOT1.Image = CType(resources.GetObject("MMOT1.Image"), System.Drawing.Image)
        MMOT1.Name = "MMOT1"
        MMOT1.Size = New System.Drawing.Size(213, 22)
        MMOT1.Text = "ใบคำร้องขอโอที (รูปพนักงาน)"
        MMOT1.Visible = False
        '
        'CommandBarButtonItem64
        '
        CommandBarButtonItem64.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CommandBarButtonItem80, CommandBarButtonItem327, CommandBarButtonItem319, CommandBarButtonItem319_1, CommandBarButtonItem81, CommandBarButtonItem82, CommandBarButtonItem65, Manu_TC, MenuExportExcel_Cattalor_byPerson, MenuExportExcel_Cattalor_byMaker})
        CommandBarButtonItem64.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem64.Name = "CommandBarButtonItem64"
        CommandBarButtonItem64.Size = New System.Drawing.Size(296, 22)
        CommandBarButtonItem64.Text = "การบันทึกการขอโอที"
        '
        'CommandBarButtonItem80
        '
        CommandBarButtonItem80.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem80.Name = "CommandBarButtonItem80"
        CommandBarButtonItem80.Size = New System.Drawing.Size(401, 22)
        CommandBarButtonItem80.Text = "รายงานการขอโอทีปกติ"
        '
        'CommandBarButtonItem327
        '
        CommandBarButtonItem327.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem327.Name = "CommandBarButtonItem327"
        CommandBarButtonItem327.Size = New System.Drawing.Size(401, 22)
        CommandBarButtonItem327.Text = "รายงานตรวจสอบสถานะขอโอทีปกติ (web)"
        '
        'CommandBarButtonItem319
        '
        CommandBarButtonItem319.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem319.Name = "CommandBarButtonItem319"
        CommandBarButtonItem319.Size = New System.Drawing.Size(401, 22)
        CommandBarButtonItem319.Text = "รายงานการขอโอทีปกติ (แยกตามสายรถ)"
        '
        'CommandBarButtonItem319_1
        '
        CommandBarButtonItem319_1.Image = CType(resources.GetObject("CommandBarButtonItem319_1.Image"), System.Drawing.Image)
        CommandBarButtonItem319_1.Name = "CommandBarButtonItem319_1"
        CommandBarButtonItem319_1.Size = New System.Drawing.Size(401, 22)
        CommandBarButtonItem319_1.Text = "รายงานการขอโอทีปกติ  ช่วงเวลาการทำโอที /สายรถ / จุดรับส่ง /กลุ่มข้อมูล"
        '
        'CommandBarButtonItem81
        '
        CommandBarButtonItem81.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem81.Name = "CommandBarButtonItem81"
        CommandBarButtonItem81.Size = New System.Drawing.Size(401, 22)
        CommandBarButtonItem81.Text = "รายงานการขอโอทีพิเศษ"
        '
        'CommandBarButtonItem82
        '
        CommandBarButtonItem82.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem82.Name = "CommandBarButtonItem82"
        CommandBarButtonItem82.Size = New System.Drawing.Size(401, 22)
        CommandBarButtonItem82.Text = "รายงานการขอโอทีอัตโนมัติ"
        '
        'CommandBarButtonItem65
        '
        CommandBarButtonItem65.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem65.Name = "CommandBarButtonItem65"
        CommandBarButtonItem65.Size = New System.Drawing.Size(401, 22)
        CommandBarButtonItem65.Text = "รายงานการขอโอทีปกติ pelvolin"
        '
        'Manu_TC
        '
        Manu_TC.Image = CType(resources.GetObject("Manu_TC.Image"), System.Drawing.Image)
        Manu_TC.Name = "Manu_TC"
        Manu_TC.Size = New System.Drawing.Size(401, 22)
        Manu_TC.Text = "รายงานสรุปชั่วโมงการขอโอที แยกตามประเภทการขอโอที"
        Manu_TC.Visible = False
        '
        'MenuExportExcel_Cattalor_byPerson
        '
        MenuExportExcel_Cattalor_byPerson.Image = My.Resources.Resources.Modify2
        MenuExportExcel_Cattalor_byPerson.Name = "MenuExportExcel_Cattalor_byPerson"
        MenuExportExcel_Cattalor_byPerson.Size = New System.Drawing.Size(401, 22)
        MenuExportExcel_Cattalor_byPerson.Text = "Export Excel รายชื่อพนักงานมาทำงาน"
        MenuExportExcel_Cattalor_byPerson.Visible = False
        '
        'MenuExportExcel_Cattalor_byMaker
        '
        MenuExportExcel_Cattalor_byMaker.Image = My.Resources.Resources.Modify2
        MenuExportExcel_Cattalor_byMaker.Name = "MenuExportExcel_Cattalor_byMaker"
        MenuExportExcel_Cattalor_byMaker.Size = New System.Drawing.Size(401, 22)
        MenuExportExcel_Cattalor_byMaker.Text = "Export Excel รายชื่อ Maker มาทำงาน"
        MenuExportExcel_Cattalor_byMaker.Visible = False
        '
        'CommandBarButtonItem51
        '
        CommandBarButtonItem51.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {CommandBarButtonItem52, CommandBarButtonItem390, CommandBarButtonItem53, CommandBarButtonItem95, CommandBarButtonItem125, CommandBarButtonItem129, Mposition2, Mposition, CommandBarButtonItem415})
        CommandBarButtonItem51.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem51.Name = "CommandBarButtonItem51"
        CommandBarButtonItem51.Size = New System.Drawing.Size(296, 22)
        CommandBarButtonItem51.Text = "รายงานการตั้งกะ"
        '
        'CommandBarButtonItem52
        '
        CommandBarButtonItem52.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem52.Name = "CommandBarButtonItem52"
        CommandBarButtonItem52.Size = New System.Drawing.Size(340, 22)
        CommandBarButtonItem52.Text = "รายงานการตั้งกะแยกตามเดือน"
        '
        'CommandBarButtonItem390
        '
        CommandBarButtonItem390.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem390.Name = "CommandBarButtonItem390"
        CommandBarButtonItem390.Size = New System.Drawing.Size(340, 22)
        CommandBarButtonItem390.Text = "รายงานการเปลี่ยนกะงาน"
        '
        'CommandBarButtonItem53
        '
        CommandBarButtonItem53.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem53.Name = "CommandBarButtonItem53"
        CommandBarButtonItem53.Size = New System.Drawing.Size(340, 22)
        CommandBarButtonItem53.Text = "รายงานการตั้งกะแยกตามพนักงาน"
        '
        'CommandBarButtonItem95
        '
        CommandBarButtonItem95.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem95.Name = "CommandBarButtonItem95"
        CommandBarButtonItem95.Size = New System.Drawing.Size(340, 22)
        CommandBarButtonItem95.Text = "รายงานกะแม่แบบ"
        '
        'CommandBarButtonItem125
        '
        CommandBarButtonItem125.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem125.Name = "CommandBarButtonItem125"
        CommandBarButtonItem125.Size = New System.Drawing.Size(340, 22)
        CommandBarButtonItem125.Text = "รายงานการตั้งกะแยกตามเดือน 2"
        '
        'CommandBarButtonItem129
        '
        CommandBarButtonItem129.Image = My.Resources.Resources._1352949949_Report
        CommandBarButtonItem129.Name = "CommandBarButtonItem129"
        CommandBarButtonItem129.Size = New System.Drawing.Size(340, 22)
        CommandBarButtonItem129.Text = "ตารางเวร"
        '
        'Mposition2
        '
        Mposition2.Image = My.Resources.Resources._1352949949_Report
        Mposition2.Name = "Mposition2"
    End Sub

End Class
