Partial Public Class frmMain_SyriLio
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain_SyriLio))
        '
        'CommandBarButtonItem446
        '
        Me.CommandBarButtonItem446.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem447, Me.CommandBarButtonItem448, Me.CommandBarButtonItem449, Me.MJ1, Me.MJ2, Me.MJ3, Me.MJ4, Me.MJ5})
        Me.CommandBarButtonItem446.Image = CType(resources.GetObject("CommandBarButtonItem446.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem446.Name = "CommandBarButtonItem446"
        Me.CommandBarButtonItem446.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem446.Text = "รายงานพิเศษ"
        '
        'CommandBarButtonItem447
        '
        Me.CommandBarButtonItem447.Image = CType(resources.GetObject("CommandBarButtonItem447.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem447.Name = "CommandBarButtonItem447"
        Me.CommandBarButtonItem447.Size = New System.Drawing.Size(291, 22)
        Me.CommandBarButtonItem447.Text = "รายงานสรุปค่าล่วงเวลาาพร้อมค่าเฉลี่ย"
        '
        'CommandBarButtonItem448
        '
        Me.CommandBarButtonItem448.Image = CType(resources.GetObject("CommandBarButtonItem448.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem448.Name = "CommandBarButtonItem448"
        Me.CommandBarButtonItem448.Size = New System.Drawing.Size(291, 22)
        Me.CommandBarButtonItem448.Text = "รายงานสรุปผลการคำนวณเวลาแสดงตามพนักงาน"
        '
        'CommandBarButtonItem449
        '
        Me.CommandBarButtonItem449.Image = CType(resources.GetObject("CommandBarButtonItem449.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem449.Name = "CommandBarButtonItem449"
        Me.CommandBarButtonItem449.Size = New System.Drawing.Size(291, 22)
        Me.CommandBarButtonItem449.Text = "Summery Monthly Report"
        '
        'MJ1
        '
        Me.MJ1.Image = CType(resources.GetObject("MJ1.Image"), System.Drawing.Image)
        Me.MJ1.Name = "MJ1"
        Me.MJ1.Size = New System.Drawing.Size(291, 22)
        Me.MJ1.Text = "รายงานโอที"
        '
        'MJ2
        '
        Me.MJ2.Image = CType(resources.GetObject("MJ2.Image"), System.Drawing.Image)
        Me.MJ2.Name = "MJ2"
        Me.MJ2.Size = New System.Drawing.Size(291, 22)
        Me.MJ2.Text = "รายงานวันทำงาน"
        '
        'MJ3
        '
        Me.MJ3.Image = My.Resources.Resources._1352949949_Report
        Me.MJ3.Name = "MJ3"
        Me.MJ3.Size = New System.Drawing.Size(291, 22)
        Me.MJ3.Text = "รายงานข้อมูลการบันทึกเวลา"
        Me.MJ3.Visible = False
        '
        'MJ4
        '
        Me.MJ4.Image = My.Resources.Resources._1352949949_Report
        Me.MJ4.Name = "MJ4"
        Me.MJ4.Size = New System.Drawing.Size(291, 22)
        Me.MJ4.Text = "รายงานเงินโอที"
        Me.MJ4.Visible = False
        '
        'MJ5
        '
        Me.MJ5.Image = My.Resources.Resources._1352949949_Report
        Me.MJ5.Name = "MJ5"
        Me.MJ5.Size = New System.Drawing.Size(291, 22)
        Me.MJ5.Text = "รายงานเวลาเข้าออกของพนักงาน"
        Me.MJ5.Visible = False
        '
        'CommandBarButtonItem422
        '
        Me.CommandBarButtonItem422.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem423, Me.CommandBarButtonItem428, Me.CommandBarButtonItem424, Me.CommandBarButtonItem421, Me.CommandBarButtonItem420})
        Me.CommandBarButtonItem422.Image = CType(resources.GetObject("CommandBarButtonItem422.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem422.Name = "CommandBarButtonItem422"
        Me.CommandBarButtonItem422.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem422.Text = "NORTHWIND PLAZA"
        '
        'CommandBarButtonItem423
        '
        Me.CommandBarButtonItem423.Image = CType(resources.GetObject("CommandBarButtonItem423.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem423.Name = "CommandBarButtonItem423"
        Me.CommandBarButtonItem423.Size = New System.Drawing.Size(236, 22)
        Me.CommandBarButtonItem423.Text = "ATTENDANCE REPORT FORM"
        '
        'CommandBarButtonItem428
        '
        Me.CommandBarButtonItem428.Image = CType(resources.GetObject("CommandBarButtonItem428.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem428.Name = "CommandBarButtonItem428"
        Me.CommandBarButtonItem428.Size = New System.Drawing.Size(236, 22)
        Me.CommandBarButtonItem428.Text = "ATTENDANCE REPORT FORM 2"
        '
        'CommandBarButtonItem424
        '
        Me.CommandBarButtonItem424.Image = CType(resources.GetObject("CommandBarButtonItem424.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem424.Name = "CommandBarButtonItem424"
        Me.CommandBarButtonItem424.Size = New System.Drawing.Size(236, 22)
        Me.CommandBarButtonItem424.Text = "Ealry/OVER TIME REPORT"
        '
        'CommandBarButtonItem421
        '
        Me.CommandBarButtonItem421.Image = CType(resources.GetObject("CommandBarButtonItem421.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem421.Name = "CommandBarButtonItem421"
        Me.CommandBarButtonItem421.Size = New System.Drawing.Size(236, 22)
        Me.CommandBarButtonItem421.Text = "REPORT TIP"
        '
        'CommandBarButtonItem420
        '
        Me.CommandBarButtonItem420.Image = CType(resources.GetObject("CommandBarButtonItem420.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem420.Name = "CommandBarButtonItem420"
        Me.CommandBarButtonItem420.Size = New System.Drawing.Size(236, 22)
        Me.CommandBarButtonItem420.Text = "บันทึกออกก่อนเวลา"
        '
        'CommandBarButtonItem405
        '
        Me.CommandBarButtonItem405.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem406, Me.CommandBarButtonItem407, Me.CommandBarButtonItem408, Me.CommandBarButtonItem419})
        Me.CommandBarButtonItem405.Image = CType(resources.GetObject("CommandBarButtonItem405.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem405.Name = "CommandBarButtonItem405"
        Me.CommandBarButtonItem405.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem405.Text = "รายงาน Contoso Job"
        '
        'CommandBarButtonItem406
        '
        Me.CommandBarButtonItem406.Image = CType(resources.GetObject("CommandBarButtonItem406.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem406.Name = "CommandBarButtonItem406"
        Me.CommandBarButtonItem406.Size = New System.Drawing.Size(233, 22)
        Me.CommandBarButtonItem406.Text = "รายงานการทำงานแยกตามหน่วยงาน"
        '
        'CommandBarButtonItem407
        '
        Me.CommandBarButtonItem407.Image = CType(resources.GetObject("CommandBarButtonItem407.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem407.Name = "CommandBarButtonItem407"
        Me.CommandBarButtonItem407.Size = New System.Drawing.Size(233, 22)
        Me.CommandBarButtonItem407.Text = "รายงานแยกตามพนักงาน"
        '
        'CommandBarButtonItem408
        '
        Me.CommandBarButtonItem408.Image = CType(resources.GetObject("CommandBarButtonItem408.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem408.Name = "CommandBarButtonItem408"
        Me.CommandBarButtonItem408.Size = New System.Drawing.Size(233, 22)
        Me.CommandBarButtonItem408.Text = "รายงานแยกตามวันที่"
        '
        'CommandBarButtonItem419
        '
        Me.CommandBarButtonItem419.Image = CType(resources.GetObject("CommandBarButtonItem419.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem419.Name = "CommandBarButtonItem419"
        Me.CommandBarButtonItem419.Size = New System.Drawing.Size(233, 22)
        Me.CommandBarButtonItem419.Text = "Export Job"
        '
        'CommandBarButtonItem396
        '
        Me.CommandBarButtonItem396.Image = CType(resources.GetObject("CommandBarButtonItem396.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem396.Name = "CommandBarButtonItem396"
        Me.CommandBarButtonItem396.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem396.Text = "รายงาน รายละเอียดการทำงาน และค่าจ้างพนักงาน"
        '
        'CommandBarButtonItem395
        '
        Me.CommandBarButtonItem395.Image = CType(resources.GetObject("CommandBarButtonItem395.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem395.Name = "CommandBarButtonItem395"
        Me.CommandBarButtonItem395.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem395.Text = "รายงานสถิติวันหยุดวันลา"
        '
        'CommandBarButtonItem385
        '
        Me.CommandBarButtonItem385.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem386, Me.CommandBarButtonItem387, Me.K1, Me.K2})
        Me.CommandBarButtonItem385.Image = CType(resources.GetObject("CommandBarButtonItem385.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem385.Name = "CommandBarButtonItem385"
        Me.CommandBarButtonItem385.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem385.Text = "Fabrikam"
        '
        'CommandBarButtonItem386
        '
        Me.CommandBarButtonItem386.Image = CType(resources.GetObject("CommandBarButtonItem386.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem386.Name = "CommandBarButtonItem386"
        Me.CommandBarButtonItem386.Size = New System.Drawing.Size(201, 22)
        Me.CommandBarButtonItem386.Text = "รายงานสถิติการมาปฏิบัติงาน"
        '
        'CommandBarButtonItem387
        '
        Me.CommandBarButtonItem387.Image = CType(resources.GetObject("CommandBarButtonItem387.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem387.Name = "CommandBarButtonItem387"
        Me.CommandBarButtonItem387.Size = New System.Drawing.Size(201, 22)
        Me.CommandBarButtonItem387.Text = "สรุปรายงานการมาปฏิบัติงาน"
        '
        'K1
        '
        Me.K1.Name = "K1"
        Me.K1.Size = New System.Drawing.Size(201, 22)
        Me.K1.Text = "รายงานการลงเวลาประจำวัน"
        Me.K1.Visible = False
        '
        'K2
        '
        Me.K2.Name = "K2"
        Me.K2.Size = New System.Drawing.Size(201, 22)
        Me.K2.Text = "รายงานสถิติ"
        Me.K2.Visible = False
        '
        'MTWorkcenter1
        '
        Me.MTWorkcenter1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem362, Me.CommandBarButtonItem363, Me.CommandBarButtonItem364, Me.MTWorkcenter2, Me.MTWorkcenter3, Me.STAToolStripMenuItem, Me.MTWorkcenter4, Me.NTM1, Me.MakeTimeinoutShow, Me.MT_Audit1, Me.NTM3, Me.MT_Audit2, Me.MT_Audit3, Me.mnuCh1, Me.mnuCh2, Me.NTM2, Me.saingo1, Me.MT_Audit4, Me.MT_Audit5, Me.MT_CenRaldavan, Me.MakeTimeToNewComapnyToolStripMenuItem, Me.TMSaimlanvobex1, Me.TMSaimlanvobex2})
        Me.MTWorkcenter1.Image = CType(resources.GetObject("MTWorkcenter1.Image"), System.Drawing.Image)
        Me.MTWorkcenter1.Name = "MTWorkcenter1"
        Me.MTWorkcenter1.Size = New System.Drawing.Size(296, 22)
        Me.MTWorkcenter1.Text = "รายงานพิเศษ"
        '
        'CommandBarButtonItem362
        '
        Me.CommandBarButtonItem362.Image = CType(resources.GetObject("CommandBarButtonItem362.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem362.Name = "CommandBarButtonItem362"
        Me.CommandBarButtonItem362.Size = New System.Drawing.Size(304, 22)
        Me.CommandBarButtonItem362.Text = "รายงาน Sum OT ตาม สัปดาห์"
        Me.CommandBarButtonItem362.Visible = False
        '
        'CommandBarButtonItem363
        '
        Me.CommandBarButtonItem363.Image = CType(resources.GetObject("CommandBarButtonItem363.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem363.Name = "CommandBarButtonItem363"
        Me.CommandBarButtonItem363.Size = New System.Drawing.Size(304, 22)
        Me.CommandBarButtonItem363.Text = "รายงาน Sum % OT ตาม สัปดาห์"
        Me.CommandBarButtonItem363.Visible = False
        '
        'CommandBarButtonItem364
        '
        Me.CommandBarButtonItem364.Image = CType(resources.GetObject("CommandBarButtonItem364.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem364.Name = "CommandBarButtonItem364"
        Me.CommandBarButtonItem364.Size = New System.Drawing.Size(304, 22)
        Me.CommandBarButtonItem364.Text = "รายงาน เงินโอที"
        Me.CommandBarButtonItem364.Visible = False
        '
        'MTWorkcenter2
        '
        Me.MTWorkcenter2.Image = CType(resources.GetObject("MTWorkcenter2.Image"), System.Drawing.Image)
        Me.MTWorkcenter2.Name = "MTWorkcenter2"
        Me.MTWorkcenter2.Size = New System.Drawing.Size(304, 22)
        Me.MTWorkcenter2.Text = "Work Center by Dept."
        Me.MTWorkcenter2.Visible = False
        '
        'MTWorkcenter3
        '
        Me.MTWorkcenter3.Image = CType(resources.GetObject("MTWorkcenter3.Image"), System.Drawing.Image)
        Me.MTWorkcenter3.Name = "MTWorkcenter3"
        Me.MTWorkcenter3.Size = New System.Drawing.Size(304, 22)
        Me.MTWorkcenter3.Text = "Work Center by Emp."
        Me.MTWorkcenter3.Visible = False
        '
        'STAToolStripMenuItem
        '
        Me.STAToolStripMenuItem.Image = CType(resources.GetObject("STAToolStripMenuItem.Image"), System.Drawing.Image)
        Me.STAToolStripMenuItem.Name = "STAToolStripMenuItem"
        Me.STAToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.STAToolStripMenuItem.Text = "STATISTICAL OF LEAVE WITH PAY (WORKER)"
        Me.STAToolStripMenuItem.Visible = False
        '
        'MTWorkcenter4
        '
        Me.MTWorkcenter4.Image = CType(resources.GetObject("MTWorkcenter4.Image"), System.Drawing.Image)
        Me.MTWorkcenter4.Name = "MTWorkcenter4"
        Me.MTWorkcenter4.Size = New System.Drawing.Size(304, 22)
        Me.MTWorkcenter4.Text = "Work Center (Export)"
        Me.MTWorkcenter4.Visible = False
        '
        'NTM1
        '
        Me.NTM1.ForeColor = System.Drawing.Color.Blue
        Me.NTM1.Name = "NTM1"
        Me.NTM1.Size = New System.Drawing.Size(304, 22)
        Me.NTM1.Text = "------สำหรับ Audit------------------"
        Me.NTM1.Visible = False
        '
        'MakeTimeinoutShow
        '
        Me.MakeTimeinoutShow.ForeColor = System.Drawing.Color.Blue
        Me.MakeTimeinoutShow.Image = CType(resources.GetObject("MakeTimeinoutShow.Image"), System.Drawing.Image)
        Me.MakeTimeinoutShow.Name = "MakeTimeinoutShow"
        Me.MakeTimeinoutShow.Size = New System.Drawing.Size(304, 22)
        Me.MakeTimeinoutShow.Text = "ตรวจสอบข้อมูลการบันทึกเวลา"
        Me.MakeTimeinoutShow.Visible = False
        '
        'MT_Audit1
        '
        Me.MT_Audit1.ForeColor = System.Drawing.Color.Blue
        Me.MT_Audit1.Image = CType(resources.GetObject("MT_Audit1.Image"), System.Drawing.Image)
        Me.MT_Audit1.Name = "MT_Audit1"
        Me.MT_Audit1.Size = New System.Drawing.Size(304, 22)
        Me.MT_Audit1.Text = "ข้อมูลดิบ"
        Me.MT_Audit1.Visible = False
        '
        'NTM3
        '
        Me.NTM3.ForeColor = System.Drawing.Color.Blue
        Me.NTM3.Image = CType(resources.GetObject("NTM3.Image"), System.Drawing.Image)
        Me.NTM3.Name = "NTM3"
        Me.NTM3.Size = New System.Drawing.Size(304, 22)
        Me.NTM3.Text = "ใบลางาน"
        Me.NTM3.Visible = False
        '
        'MT_Audit2
        '
        Me.MT_Audit2.ForeColor = System.Drawing.Color.Blue
        Me.MT_Audit2.Image = CType(resources.GetObject("MT_Audit2.Image"), System.Drawing.Image)
        Me.MT_Audit2.Name = "MT_Audit2"
        Me.MT_Audit2.Size = New System.Drawing.Size(304, 22)
        Me.MT_Audit2.Text = "ข้อมูลหลังการประมวลผลวันทำงาน"
        Me.MT_Audit2.Visible = False
        '
        'MT_Audit3
        '
        Me.MT_Audit3.ForeColor = System.Drawing.Color.Blue
        Me.MT_Audit3.Image = CType(resources.GetObject("MT_Audit3.Image"), System.Drawing.Image)
        Me.MT_Audit3.Name = "MT_Audit3"
        Me.MT_Audit3.Size = New System.Drawing.Size(304, 22)
        Me.MT_Audit3.Text = "ข้อมูลสรุปส่งระบบเงินเดือน"
        Me.MT_Audit3.Visible = False
        '
        'mnuCh1
        '
        Me.mnuCh1.ForeColor = System.Drawing.Color.Blue
        Me.mnuCh1.Image = My.Resources.Resources.Modify2
        Me.mnuCh1.Name = "mnuCh1"
        Me.mnuCh1.Size = New System.Drawing.Size(304, 22)
        Me.mnuCh1.Text = " ตารางการทำงาน"
        Me.mnuCh1.Visible = False
        '
        'mnuCh2
        '
        Me.mnuCh2.ForeColor = System.Drawing.Color.Blue
        Me.mnuCh2.Image = My.Resources.Resources.Modify2
        Me.mnuCh2.Name = "mnuCh2"
        Me.mnuCh2.Size = New System.Drawing.Size(304, 22)
        Me.mnuCh2.Text = "แบบฟอร์มทำงานล่วงเวลา"
        Me.mnuCh2.Visible = False
        '
        'NTM2
        '
        Me.NTM2.ForeColor = System.Drawing.Color.Blue
        Me.NTM2.Name = "NTM2"
        Me.NTM2.Size = New System.Drawing.Size(304, 22)
        Me.NTM2.Text = "------------------------------------"
        Me.NTM2.Visible = False
        '
        'saingo1
        '
        Me.saingo1.Image = My.Resources.Resources._1352949949_Report
        Me.saingo1.Name = "saingo1"
        Me.saingo1.Size = New System.Drawing.Size(304, 22)
        Me.saingo1.Text = "รายงานการคิดค่าความร้อน"
        Me.saingo1.Visible = False
        '
        'MT_Audit4
        '
        Me.MT_Audit4.Image = CType(resources.GetObject("MT_Audit4.Image"), System.Drawing.Image)
        Me.MT_Audit4.Name = "MT_Audit4"
        Me.MT_Audit4.Size = New System.Drawing.Size(304, 22)
        Me.MT_Audit4.Text = "รายงาน บัญชี"
        Me.MT_Audit4.Visible = False
        '
        'MT_Audit5
        '
        Me.MT_Audit5.Image = CType(resources.GetObject("MT_Audit5.Image"), System.Drawing.Image)
        Me.MT_Audit5.Name = "MT_Audit5"
        Me.MT_Audit5.Size = New System.Drawing.Size(304, 22)
        Me.MT_Audit5.Text = "รายงาน สรุปชั่วโมงการทำงานแยกตามหน่วยงาน"
        Me.MT_Audit5.Visible = False
        '
        'MT_CenRaldavan
        '
        Me.MT_CenRaldavan.Image = CType(resources.GetObject("MT_CenRaldavan.Image"), System.Drawing.Image)
        Me.MT_CenRaldavan.Name = "MT_CenRaldavan"
        Me.MT_CenRaldavan.Size = New System.Drawing.Size(304, 22)
        Me.MT_CenRaldavan.Text = "รายงาน ส่ง บัญชี"
        Me.MT_CenRaldavan.Visible = False
        '
        'MakeTimeToNewComapnyToolStripMenuItem
        '
        Me.MakeTimeToNewComapnyToolStripMenuItem.Image = CType(resources.GetObject("MakeTimeToNewComapnyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MakeTimeToNewComapnyToolStripMenuItem.Name = "MakeTimeToNewComapnyToolStripMenuItem"
        Me.MakeTimeToNewComapnyToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.MakeTimeToNewComapnyToolStripMenuItem.Text = "Make Time To New Company"
        Me.MakeTimeToNewComapnyToolStripMenuItem.Visible = False
        '
        'TMSaimlanvobex1
        '
        Me.TMSaimlanvobex1.Name = "TMSaimlanvobex1"
        Me.TMSaimlanvobex1.Size = New System.Drawing.Size(304, 22)
        Me.TMSaimlanvobex1.Text = "Lanvobex 1"
        '
        'TMSaimlanvobex2
        '
        Me.TMSaimlanvobex2.Name = "TMSaimlanvobex2"
        Me.TMSaimlanvobex2.Size = New System.Drawing.Size(304, 22)
        Me.TMSaimlanvobex2.Text = "Lanvobex 2"
        '
        'CommandBarButtonItem357
        '
        Me.CommandBarButtonItem357.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem358, Me.CommandBarButtonItem359, Me.CommandBarButtonItem360, Me.CommandBarButtonItem361, Me.CommandBarButtonItem381, Me.CommandBarButtonItem382, Me.CommandBarButtonItem383, Me.CommandBarButtonItem384, Me.CommandBarButtonItem374})
        Me.CommandBarButtonItem357.Image = CType(resources.GetObject("CommandBarButtonItem357.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem357.Name = "CommandBarButtonItem357"
        Me.CommandBarButtonItem357.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem357.Text = "Tailspin Works"
        '
        'CommandBarButtonItem358
        '
        Me.CommandBarButtonItem358.Image = CType(resources.GetObject("CommandBarButtonItem358.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem358.Name = "CommandBarButtonItem358"
        Me.CommandBarButtonItem358.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem358.Text = "ตรวจสอบการคำนวณ"
        Me.CommandBarButtonItem358.Visible = False
        '
        'CommandBarButtonItem359
        '
        Me.CommandBarButtonItem359.Image = CType(resources.GetObject("CommandBarButtonItem359.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem359.Name = "CommandBarButtonItem359"
        Me.CommandBarButtonItem359.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem359.Text = "ตรวจสอบโอที"
        '
        'CommandBarButtonItem360
        '
        Me.CommandBarButtonItem360.Image = CType(resources.GetObject("CommandBarButtonItem360.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem360.Name = "CommandBarButtonItem360"
        Me.CommandBarButtonItem360.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem360.Text = "รายละเอียดแสดงการหยุดงาน"
        '
        'CommandBarButtonItem361
        '
        Me.CommandBarButtonItem361.Image = CType(resources.GetObject("CommandBarButtonItem361.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem361.Name = "CommandBarButtonItem361"
        Me.CommandBarButtonItem361.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem361.Text = "รายงานสรุปเปอร์เซ็นค่าล่วงเวลา  ตามหน่วยงานต้นสังกัด"
        '
        'CommandBarButtonItem381
        '
        Me.CommandBarButtonItem381.Image = CType(resources.GetObject("CommandBarButtonItem381.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem381.Name = "CommandBarButtonItem381"
        Me.CommandBarButtonItem381.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem381.Text = "รายงานสรุปเปอร์เซ็นค่าล่วงเวลา  ตามหน่วยงานที่ขอ"
        '
        'CommandBarButtonItem382
        '
        Me.CommandBarButtonItem382.Image = CType(resources.GetObject("CommandBarButtonItem382.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem382.Name = "CommandBarButtonItem382"
        Me.CommandBarButtonItem382.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem382.Text = "รายงานสรุปเปอร์เซ็นค่าล่วงเวลา  ตามพนักงาน"
        '
        'CommandBarButtonItem383
        '
        Me.CommandBarButtonItem383.Image = CType(resources.GetObject("CommandBarButtonItem383.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem383.Name = "CommandBarButtonItem383"
        Me.CommandBarButtonItem383.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem383.Text = "รายงานสรุปเปอร์เซ็นค่าล่วงเวลา  ตามเหตุผลการขอโอที/ต้นสังกัด"
        '
        'CommandBarButtonItem384
        '
        Me.CommandBarButtonItem384.Image = CType(resources.GetObject("CommandBarButtonItem384.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem384.Name = "CommandBarButtonItem384"
        Me.CommandBarButtonItem384.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem384.Text = "รายงานสรุปเปอร์เซ็นค่าล่วงเวลา  ตามเหตุผลการขอโอที/หน่วยงานที่ขอ"
        '
        'CommandBarButtonItem374
        '
        Me.CommandBarButtonItem374.Image = CType(resources.GetObject("CommandBarButtonItem374.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem374.Name = "CommandBarButtonItem374"
        Me.CommandBarButtonItem374.Size = New System.Drawing.Size(378, 22)
        Me.CommandBarButtonItem374.Text = "รายงานโอทีแบบตาราง"
        '
        'CommandBarButtonItem352
        '
        Me.CommandBarButtonItem352.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem353, Me.CommandBarButtonItem354, Me.TMZenberix1, Me.TMZenberix2, Me.TMZenberix4, Me.TMZenberix3, Me.TMZenberix6, Me.TMZenberix5})
        Me.CommandBarButtonItem352.Image = CType(resources.GetObject("CommandBarButtonItem352.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem352.Name = "CommandBarButtonItem352"
        Me.CommandBarButtonItem352.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem352.Text = "Litware Industries"
        '
        'CommandBarButtonItem353
        '
        Me.CommandBarButtonItem353.Image = CType(resources.GetObject("CommandBarButtonItem353.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem353.Name = "CommandBarButtonItem353"
        Me.CommandBarButtonItem353.Size = New System.Drawing.Size(313, 22)
        Me.CommandBarButtonItem353.Text = "ใบสรุปสถิติการมาทำงาน / การลาพนักงานประจำเเดือน"
        '
        'CommandBarButtonItem354
        '
        Me.CommandBarButtonItem354.Image = CType(resources.GetObject("CommandBarButtonItem354.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem354.Name = "CommandBarButtonItem354"
        Me.CommandBarButtonItem354.Size = New System.Drawing.Size(313, 22)
        Me.CommandBarButtonItem354.Text = "ใบสรุปสถิติการมาทำงาน / การลาพนักงาน ประจำปี"
        '
        'TMZenberix1
        '
        Me.TMZenberix1.Image = CType(resources.GetObject("TMZenberix1.Image"), System.Drawing.Image)
        Me.TMZenberix1.Name = "TMZenberix1"
        Me.TMZenberix1.Size = New System.Drawing.Size(313, 22)
        Me.TMZenberix1.Text = "รายงานสรุปวันทำงาน"
        Me.TMZenberix1.Visible = False
        '
        'TMZenberix2
        '
        Me.TMZenberix2.Image = CType(resources.GetObject("TMZenberix2.Image"), System.Drawing.Image)
        Me.TMZenberix2.Name = "TMZenberix2"
        Me.TMZenberix2.Size = New System.Drawing.Size(313, 22)
        Me.TMZenberix2.Text = "รายงานสรุปวันทำงาน (เงิน)"
        Me.TMZenberix2.Visible = False
        '
        'TMZenberix4
        '
        Me.TMZenberix4.Image = CType(resources.GetObject("TMZenberix4.Image"), System.Drawing.Image)
        Me.TMZenberix4.Name = "TMZenberix4"
        Me.TMZenberix4.Size = New System.Drawing.Size(313, 22)
        Me.TMZenberix4.Text = "รายงานสรุปวันทำงาน 1- สิ้นเดือน"
        '
        'TMZenberix3
        '
        Me.TMZenberix3.Image = CType(resources.GetObject("TMZenberix3.Image"), System.Drawing.Image)
        Me.TMZenberix3.Name = "TMZenberix3"
        Me.TMZenberix3.Size = New System.Drawing.Size(313, 22)
        Me.TMZenberix3.Text = "รายงานสรุปวันทำงาน 1- สิ้นเดือน (เงิน)"
        Me.TMZenberix3.Visible = False
        '
        'TMZenberix6
        '
        Me.TMZenberix6.Image = CType(resources.GetObject("TMZenberix6.Image"), System.Drawing.Image)
        Me.TMZenberix6.Name = "TMZenberix6"
        Me.TMZenberix6.Size = New System.Drawing.Size(313, 22)
        Me.TMZenberix6.Text = "รายงานแจ้งข้อบกพร่อง (ตามนาทีจริง)"
        Me.TMZenberix6.Visible = False
        '
        'TMZenberix5
        '
        Me.TMZenberix5.Image = CType(resources.GetObject("TMZenberix5.Image"), System.Drawing.Image)
        Me.TMZenberix5.Name = "TMZenberix5"
        Me.TMZenberix5.Size = New System.Drawing.Size(313, 22)
        Me.TMZenberix5.Text = "รายงานแจ้งข้อบกพร่อง (ตามระเบียบ SYS แบบปัด)"
        Me.TMZenberix5.Visible = False
        '
        'CommandBarButtonItem266
        '
        Me.CommandBarButtonItem266.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem236, Me.CommandBarButtonItem237, Me.ToolStripMenuItem51})
        Me.CommandBarButtonItem266.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem266.Name = "CommandBarButtonItem266"
        Me.CommandBarButtonItem266.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem266.Text = "รายงานสำนักงานเศรษกิจการเกษตร"
        '
        'CommandBarButtonItem236
        '
        Me.CommandBarButtonItem236.Image = CType(resources.GetObject("CommandBarButtonItem236.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem236.Name = "CommandBarButtonItem236"
        Me.CommandBarButtonItem236.Size = New System.Drawing.Size(326, 22)
        Me.CommandBarButtonItem236.Text = "รายงาน สำนักงานเศรษฐกิจการเกษตร เมษายน - กันยายน"
        '
        'CommandBarButtonItem237
        '
        Me.CommandBarButtonItem237.Image = CType(resources.GetObject("CommandBarButtonItem237.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem237.Name = "CommandBarButtonItem237"
        Me.CommandBarButtonItem237.Size = New System.Drawing.Size(326, 22)
        Me.CommandBarButtonItem237.Text = "รายงาน สำนักงานเศรษฐกิจการเกษตร ตุลาคม - มีนาคม"
        '
        'ToolStripMenuItem51
        '
        Me.ToolStripMenuItem51.Image = My.Resources.Resources.Modify2
        Me.ToolStripMenuItem51.Name = "ToolStripMenuItem51"
        Me.ToolStripMenuItem51.Size = New System.Drawing.Size(326, 22)
        Me.ToolStripMenuItem51.Text = "Check sheet OT HR"
        Me.ToolStripMenuItem51.Visible = False
        '
        'CommandBarButtonItem347
        '
        Me.CommandBarButtonItem347.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem348, Me.CommandBarButtonItem349, Me.CommandBarButtonItem350, Me.CommandBarButtonItem369, Me.CommandBarButtonItem370})
        Me.CommandBarButtonItem347.Image = CType(resources.GetObject("CommandBarButtonItem347.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem347.Name = "CommandBarButtonItem347"
        Me.CommandBarButtonItem347.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem347.Text = "Woodgrove Insurance"
        '
        'CommandBarButtonItem348
        '
        Me.CommandBarButtonItem348.Image = CType(resources.GetObject("CommandBarButtonItem348.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem348.Name = "CommandBarButtonItem348"
        Me.CommandBarButtonItem348.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem348.Text = "Time Attandance Report"
        '
        'CommandBarButtonItem349
        '
        Me.CommandBarButtonItem349.Image = CType(resources.GetObject("CommandBarButtonItem349.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem349.Name = "CommandBarButtonItem349"
        Me.CommandBarButtonItem349.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem349.Text = "Record Leave of Attendance Report (Month)"
        '
        'CommandBarButtonItem350
        '
        Me.CommandBarButtonItem350.Image = CType(resources.GetObject("CommandBarButtonItem350.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem350.Name = "CommandBarButtonItem350"
        Me.CommandBarButtonItem350.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem350.Text = "Record Late of Attendance Report"
        '
        'CommandBarButtonItem369
        '
        Me.CommandBarButtonItem369.Image = CType(resources.GetObject("CommandBarButtonItem369.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem369.Name = "CommandBarButtonItem369"
        Me.CommandBarButtonItem369.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem369.Text = "Record Leave of Attendance Report (Week)"
        '
        'CommandBarButtonItem370
        '
        Me.CommandBarButtonItem370.Image = CType(resources.GetObject("CommandBarButtonItem370.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem370.Name = "CommandBarButtonItem370"
        Me.CommandBarButtonItem370.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem370.Text = "Overtime Record"
        '
        'CommandBarButtonItem37
        '
        Me.CommandBarButtonItem37.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem38, Me.CommandBarButtonItem375, Me.CommandBarButtonItem39, Me.CommandBarButtonItem343, Me.CommandBarButtonItem71, Me.CommandBarButtonItem101, Me.CommandBarButtonItem114, Me.CommandBarButtonItem118, Me.CommandBarButtonItem119, Me.CommandBarButtonItem139, Me.CommandBarButtonItem169, Me.CommandBarButtonItem170, Me.CommandBarButtonItem232, Me.CommandBarButtonItem410, Me.Menu_2014_1, Me.MenuCheckin})
        Me.CommandBarButtonItem37.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem37.Name = "CommandBarButtonItem37"
        Me.CommandBarButtonItem37.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem37.Text = "รายงานข้อมูลดิบ"
        '
        'CommandBarButtonItem38
        '
        Me.CommandBarButtonItem38.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem38.Name = "CommandBarButtonItem38"
        Me.CommandBarButtonItem38.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem38.Text = "รายงานข้อมูลดิบ"
        '
        'CommandBarButtonItem375
        '
        Me.CommandBarButtonItem375.Image = CType(resources.GetObject("CommandBarButtonItem375.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem375.Name = "CommandBarButtonItem375"
        Me.CommandBarButtonItem375.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem375.Text = "รายงานข้อมูลดิบ / วัน"
        '
        'CommandBarButtonItem39
        '
        Me.CommandBarButtonItem39.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem39.Name = "CommandBarButtonItem39"
        Me.CommandBarButtonItem39.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem39.Text = "รายงานข้อมูลดิบ แสดงวันที่ทุกวัน ที่ไม่ได้รูดบัตร"
        '
        'CommandBarButtonItem343
        '
        Me.CommandBarButtonItem343.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem343.Name = "CommandBarButtonItem343"
        Me.CommandBarButtonItem343.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem343.Text = "รายงานข้อมูลดิบ แสดงวันที่ทุกวัน ที่ไม่ได้รูดบัตร / วัน"
        '
        'CommandBarButtonItem71
        '
        Me.CommandBarButtonItem71.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem71.Name = "CommandBarButtonItem71"
        Me.CommandBarButtonItem71.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem71.Text = "รายงานนับชั่วโมง (ข้อมูลดิบ)"
        '
        'CommandBarButtonItem101
        '
        Me.CommandBarButtonItem101.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem101.Name = "CommandBarButtonItem101"
        Me.CommandBarButtonItem101.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem101.Text = "รายงานข้อมูลดิบ+บัตรสำรอง"
        '
        'CommandBarButtonItem114
        '
        Me.CommandBarButtonItem114.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem114.Name = "CommandBarButtonItem114"
        Me.CommandBarButtonItem114.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem114.Text = "รายงานข้อมูลดิบครั้งแรก-สุดท้าย/วัน  (เข้า-ออก)"
        '
        'CommandBarButtonItem118
        '
        Me.CommandBarButtonItem118.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem118.Name = "CommandBarButtonItem118"
        Me.CommandBarButtonItem118.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem118.Text = "รายงานการตรวจสอบการเพิ่มเวลา"
        '
        'CommandBarButtonItem119
        '
        Me.CommandBarButtonItem119.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem119.Name = "CommandBarButtonItem119"
        Me.CommandBarButtonItem119.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem119.Text = "รายงานการลบเวลา"
        '
        'CommandBarButtonItem139
        '
        Me.CommandBarButtonItem139.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem139.Name = "CommandBarButtonItem139"
        Me.CommandBarButtonItem139.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem139.Text = "รายงานข้อมูลดิบแยกตามสถานะ"
        '
        'CommandBarButtonItem169
        '
        Me.CommandBarButtonItem169.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem169.Name = "CommandBarButtonItem169"
        Me.CommandBarButtonItem169.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem169.Text = "รายงานข้อมูลการนำบัตรสำรองมาใช้งาน"
        '
        'CommandBarButtonItem170
        '
        Me.CommandBarButtonItem170.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem170.Name = "CommandBarButtonItem170"
        Me.CommandBarButtonItem170.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem170.Text = "รายงานการบันทึกเวลานอกเครื่องที่กำหนด "
        Me.CommandBarButtonItem170.Visible = False
        '
        'CommandBarButtonItem232
        '
        Me.CommandBarButtonItem232.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem232.Name = "CommandBarButtonItem232"
        Me.CommandBarButtonItem232.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem232.Text = "รายงานการตรวจสอบบัตรที่ไม่มีอยู่ในฐานข้อมูล"
        '
        'CommandBarButtonItem410
        '
        Me.CommandBarButtonItem410.Image = CType(resources.GetObject("CommandBarButtonItem410.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem410.Name = "CommandBarButtonItem410"
        Me.CommandBarButtonItem410.Size = New System.Drawing.Size(307, 22)
        Me.CommandBarButtonItem410.Text = "รายงานข้อมูล แยกตามหมายเลขเครื่อง"
        '
        'Menu_2014_1
        '
        Me.Menu_2014_1.Image = My.Resources.Resources._1352949949_Report
        Me.Menu_2014_1.Name = "Menu_2014_1"
        Me.Menu_2014_1.Size = New System.Drawing.Size(307, 22)
        Me.Menu_2014_1.Text = "รายงานการลงเวลา (Web)"
        '
        'MenuCheckin
        '
        Me.MenuCheckin.Image = My.Resources.Resources.Modify2
        Me.MenuCheckin.Name = "MenuCheckin"
        Me.MenuCheckin.Size = New System.Drawing.Size(307, 22)
        Me.MenuCheckin.Text = "รายงานเเสดงข้อมูลดิบ สำหรับ Check in"
        '
        'CommandBarButtonItem58
        '
        Me.CommandBarButtonItem58.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem59, Me.CommandBarButtonItem191, Me.CommandBarButtonItem312, Me.CommandBarButtonItem226, Me.CommandBarButtonItem60, Me.CommandBarButtonItem153, Me.CommandBarButtonItem205, Me.CommandBarButtonItem61, Me.CommandBarButtonItem63, Me.CommandBarButtonItem66, Me.CommandBarButtonItem110, Me.CommandBarButtonItem123, Me.CommandBarButtonItem164, Me.CommandBarButtonItem165, Me.CommandBarButtonItem199, Me.CommandBarButtonItem148, Me.CommandBarButtonItem224, Me.CommandBarButtonItem225, Me.CommandBarButtonItem231, Me.CommandBarButtonItem416, Me.CommandBarButtonItem417, Me.CommandBarButtonItem418, Me.CommandBarButtonItem451, Me.ToolStripMenuItem26})
        Me.CommandBarButtonItem58.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem58.Name = "CommandBarButtonItem58"
        Me.CommandBarButtonItem58.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem58.Text = "รายงานผิดปกติ"
        '
        'CommandBarButtonItem59
        '
        Me.CommandBarButtonItem59.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem59.Name = "CommandBarButtonItem59"
        Me.CommandBarButtonItem59.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem59.Text = "รายงานขาดงานติดต่อกัน"
        '
        'CommandBarButtonItem191
        '
        Me.CommandBarButtonItem191.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem191.Name = "CommandBarButtonItem191"
        Me.CommandBarButtonItem191.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem191.Text = "รายงานการขาดงาน"
        '
        'CommandBarButtonItem312
        '
        Me.CommandBarButtonItem312.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem312.Name = "CommandBarButtonItem312"
        Me.CommandBarButtonItem312.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem312.Text = "รายงานการขาดงาน (เฉพาะที่ไม่รูดทั้งเข้าและออก)"
        '
        'CommandBarButtonItem226
        '
        Me.CommandBarButtonItem226.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem226.Name = "CommandBarButtonItem226"
        Me.CommandBarButtonItem226.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem226.Text = "รายงานการขาดงาน/ออกก่อน"
        '
        'CommandBarButtonItem60
        '
        Me.CommandBarButtonItem60.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem60.Name = "CommandBarButtonItem60"
        Me.CommandBarButtonItem60.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem60.Text = "รายงานสรุปผลการมาทำงาน แบบที่ 1"
        '
        'CommandBarButtonItem153
        '
        Me.CommandBarButtonItem153.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem153.Name = "CommandBarButtonItem153"
        Me.CommandBarButtonItem153.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem153.Text = "รายงานสรุปผลการมาทำงาน แบบที่ 2"
        '
        'CommandBarButtonItem205
        '
        Me.CommandBarButtonItem205.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem205.Name = "CommandBarButtonItem205"
        Me.CommandBarButtonItem205.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem205.Text = "รายงานสรุปผลการมาทำงาน แบบที่ 3"
        '
        'CommandBarButtonItem61
        '
        Me.CommandBarButtonItem61.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem61.Name = "CommandBarButtonItem61"
        Me.CommandBarButtonItem61.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem61.Text = "รายงานสาย/ออกก่อน"
        '
        'CommandBarButtonItem63
        '
        Me.CommandBarButtonItem63.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem63.Name = "CommandBarButtonItem63"
        Me.CommandBarButtonItem63.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem63.Text = "รายงานการลางาน"
        '
        'CommandBarButtonItem66
        '
        Me.CommandBarButtonItem66.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem66.Name = "CommandBarButtonItem66"
        Me.CommandBarButtonItem66.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem66.Text = "รายงานผลการมาทำงาน "
        '
        'CommandBarButtonItem110
        '
        Me.CommandBarButtonItem110.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem110.Name = "CommandBarButtonItem110"
        Me.CommandBarButtonItem110.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem110.Text = "รายงานรวมผิดปกติ แบบที่ 1"
        '
        'CommandBarButtonItem123
        '
        Me.CommandBarButtonItem123.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem123.Name = "CommandBarButtonItem123"
        Me.CommandBarButtonItem123.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem123.Text = "รายงานรวมผิดปกติ แบบที่ 2"
        '
        'CommandBarButtonItem164
        '
        Me.CommandBarButtonItem164.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem164.Name = "CommandBarButtonItem164"
        Me.CommandBarButtonItem164.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem164.Text = "รายงานรวมผิดปกติ แบบที่ 3"
        '
        'CommandBarButtonItem165
        '
        Me.CommandBarButtonItem165.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem165.Name = "CommandBarButtonItem165"
        Me.CommandBarButtonItem165.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem165.Text = "รายงานรวมผิดปกติ แบบที่ 4"
        '
        'CommandBarButtonItem199
        '
        Me.CommandBarButtonItem199.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem199.Name = "CommandBarButtonItem199"
        Me.CommandBarButtonItem199.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem199.Text = "รายงานรวมผิดปกติ แบบที่ พิเศษ"
        '
        'CommandBarButtonItem148
        '
        Me.CommandBarButtonItem148.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem148.Name = "CommandBarButtonItem148"
        Me.CommandBarButtonItem148.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem148.Text = "รายงานรวมผิดปกติ"
        '
        'CommandBarButtonItem224
        '
        Me.CommandBarButtonItem224.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem224.Name = "CommandBarButtonItem224"
        Me.CommandBarButtonItem224.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem224.Text = "รายงานไม่ได้รูดบัตรเข้าออก"
        '
        'CommandBarButtonItem225
        '
        Me.CommandBarButtonItem225.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem225.Name = "CommandBarButtonItem225"
        Me.CommandBarButtonItem225.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem225.Text = "รายงานไม่ได้รูดบัตรเข้าออก สรุป"
        '
        'CommandBarButtonItem231
        '
        Me.CommandBarButtonItem231.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem231.Name = "CommandBarButtonItem231"
        Me.CommandBarButtonItem231.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem231.Text = "รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล"
        '
        'CommandBarButtonItem416
        '
        Me.CommandBarButtonItem416.Image = CType(resources.GetObject("CommandBarButtonItem416.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem416.Name = "CommandBarButtonItem416"
        Me.CommandBarButtonItem416.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem416.Text = "รายงานผิดปกติ (การบันทึกเวลาช่วงพักผิดปกติ)"
        '
        'CommandBarButtonItem417
        '
        Me.CommandBarButtonItem417.Image = CType(resources.GetObject("CommandBarButtonItem417.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem417.Name = "CommandBarButtonItem417"
        Me.CommandBarButtonItem417.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem417.Text = "รายงานผิดปกติ (พักเกินเวลา)"
        '
        'CommandBarButtonItem418
        '
        Me.CommandBarButtonItem418.Image = CType(resources.GetObject("CommandBarButtonItem418.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem418.Name = "CommandBarButtonItem418"
        Me.CommandBarButtonItem418.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem418.Text = "รายงานผิดปกติ (พักน้อยกว่าเวลา)"
        '
        'CommandBarButtonItem451
        '
        Me.CommandBarButtonItem451.Image = CType(resources.GetObject("CommandBarButtonItem451.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem451.Name = "CommandBarButtonItem451"
        Me.CommandBarButtonItem451.Size = New System.Drawing.Size(299, 22)
        Me.CommandBarButtonItem451.Text = "รายงาน รวมผิดปกติ"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Image = CType(resources.GetObject("ToolStripMenuItem26.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(299, 22)
        Me.ToolStripMenuItem26.Text = "รายงาน ขาด ลา มาสาย พนักงานในสังกัด"
        Me.ToolStripMenuItem26.Visible = False
        '
        'CommandBarButtonItem96
        '
        Me.CommandBarButtonItem96.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommandBarButtonItem97, Me.CommandBarButtonItem318, Me.CommandBarButtonItem223, Me.CommandBarButtonItem320, Me.CommandBarButtonItem325, Me.CommandBarButtonItem326, Me.CommandBarButtonItem321, Me.CommandBarButtonItem322, Me.CommandBarButtonItem323, Me.CommandBarButtonItem324, Me.CommandBarButtonItem336})
        Me.CommandBarButtonItem96.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem96.Name = "CommandBarButtonItem96"
        Me.CommandBarButtonItem96.Size = New System.Drawing.Size(296, 22)
        Me.CommandBarButtonItem96.Text = "รายงานการมาปฏิบัติงาน"
        '
        'CommandBarButtonItem97
        '
        Me.CommandBarButtonItem97.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem97.Name = "CommandBarButtonItem97"
        Me.CommandBarButtonItem97.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem97.Text = "จำนวนพนักงาน/วัน"
        '
        'CommandBarButtonItem318
        '
        Me.CommandBarButtonItem318.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem318.Name = "CommandBarButtonItem318"
        Me.CommandBarButtonItem318.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem318.Text = "จำนวนพนักงาน/วัน (เพิ่มช่องวันหยุด)"
        '
        'CommandBarButtonItem223
        '
        Me.CommandBarButtonItem223.Image = My.Resources.Resources._1352949949_Report
        Me.CommandBarButtonItem223.Name = "CommandBarButtonItem223"
        Me.CommandBarButtonItem223.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem223.Text = "% การมาทำงานของพนักงานรายบุคคล"
        '
        'CommandBarButtonItem320
        '
        Me.CommandBarButtonItem320.Image = CType(resources.GetObject("CommandBarButtonItem320.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem320.Name = "CommandBarButtonItem320"
        Me.CommandBarButtonItem320.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem320.Text = "1.Attendance Report Department   by Day"
        '
        'CommandBarButtonItem325
        '
        Me.CommandBarButtonItem325.Image = CType(resources.GetObject("CommandBarButtonItem325.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem325.Name = "CommandBarButtonItem325"
        Me.CommandBarButtonItem325.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem325.Text = "2.Attendance Report Department   Between Day"
        '
        'CommandBarButtonItem326
        '
        Me.CommandBarButtonItem326.Image = CType(resources.GetObject("CommandBarButtonItem326.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem326.Name = "CommandBarButtonItem326"
        Me.CommandBarButtonItem326.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem326.Text = "3.Attendance Report Department  Month"
        '
        'CommandBarButtonItem321
        '
        Me.CommandBarButtonItem321.Image = CType(resources.GetObject("CommandBarButtonItem321.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem321.Name = "CommandBarButtonItem321"
        Me.CommandBarButtonItem321.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem321.Text = "4.Attendance Report Between day"
        '
        'CommandBarButtonItem322
        '
        Me.CommandBarButtonItem322.Image = CType(resources.GetObject("CommandBarButtonItem322.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem322.Name = "CommandBarButtonItem322"
        Me.CommandBarButtonItem322.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem322.Text = "5.Attendance Report Department  by day (Direct/Inirect)"
        '
        'CommandBarButtonItem323
        '
        Me.CommandBarButtonItem323.Image = CType(resources.GetObject("CommandBarButtonItem323.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem323.Name = "CommandBarButtonItem323"
        Me.CommandBarButtonItem323.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem323.Text = "6.Attendance Report Department  Between day (Direct/Inirect)"
        '
        'CommandBarButtonItem324
        '
        Me.CommandBarButtonItem324.Image = CType(resources.GetObject("CommandBarButtonItem324.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem324.Name = "CommandBarButtonItem324"
        Me.CommandBarButtonItem324.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem324.Text = "7.Attendance Report  by Month  (Direct/Inirect)"
        '
        'CommandBarButtonItem336
        '
        Me.CommandBarButtonItem336.Image = CType(resources.GetObject("CommandBarButtonItem336.Image"), System.Drawing.Image)
        Me.CommandBarButtonItem336.Name = "CommandBarButtonItem336"
        Me.CommandBarButtonItem336.Size = New System.Drawing.Size(401, 22)
        Me.CommandBarButtonItem336.Text = "8.Attendance Total Report  by Month  (Direct/Inirect)"
    End Sub

End Class
