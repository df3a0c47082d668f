' Sets English display text on a form whose tabs and Janus GridEX grids show pending leave, OT,
' manual-time, special-OT, holiday-change, compensation-holiday and shift-change requests, and
' adds cell highlighting to one grid. LoadLang does all its work only when Lang is "E". It loads a
' label set through LoginTime and pulls indexed captions for the filter controls. It writes fixed
' English text for buttons, check boxes and tabs, replaces grid column captions with TMsg members,
' and fills the form's approval-status text members with English strings. The grids' root tables
' and columns must already exist when LoadLang and AddConditionalFormatting run, because both
' index into them directly.
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form

#Region "language"
    ''' <summary>
    ''' Any value of Lang other than "E" leaves every caption and status string as it was before the
    ''' call, because there is no other branch. Under "E", the status and approver strings assigned
    ''' near the end are plain literals and keep their trailing spaces; each approver string ends in
    ''' two spaces. Code that compares or concatenates those members sees the text exactly as
    ''' written there.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            ' Keep this call ahead of the Ck_Label lookups that follow. Each lookup is keyed by
            ' this form's Name plus a number, so renaming the form changes which text every
            ' control receives.
            LoginTime.LoadLabel("G")
            ' The Ck_Label indices do not follow control order: Label3 takes 4 while rdb_Cm1 takes
            ' 5, and some indices are shared. When adding a control, match it by index, not by its
            ' position in this list.
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            ' Column 1 of both mccE_Emp and mccS_Emp gets the same caption as rdb_IDEmp (index 3).
            ' Column 0 of those drop-downs is not touched.
            Me.mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            Me.mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 7)
            ' Label2 and Label4 both use index 7, so they always show identical text.
            Label4.Text = LoginTime.Ck_Label(Me.Name, 7)

            ' These button, check box, group box and first four tab texts are English literals
            ' rather than lookups, so changing them means editing this code. Later check boxes and
            ' tabs take TMsg members instead.
            Button1.Text = "Show Data"
            Button2.Text = "Close"
            CheckBox1.Text = "Leave"
            CheckBox2.Text = "OT"
            CheckBox3.Text = "Time(Manual)"
            CheckBox4.Text = "OT Special"
            GroupBox2.Text = "Choose"
            TabPage1.Text = "Leave Pending Request"
            TabPage2.Text = "OT Pending Request"
            TabPage3.Text = "Time(Manual)Pending Request"
            TabPage4.Text = "OT(Special)Pending Request"
            ' CheckBox5 and CheckBox6, like CheckBox7 further down, take their text from TMsg
            ' members rather than literals.
            CheckBox5.Text = TMsg.เปลี่ยนวันหยุด
            CheckBox6.Text = TMsg.หยุดชดเชย
            ' Leave grid captions are set by position in Tables(0): indices 2 to 17, 20 to 26, 28
            ' and 29. Columns 0, 1, 18, 19 and 27 are skipped and keep their designer captions.
            ' Inserting or removing a column in the layout shifts every caption after it onto the
            ' wrong column, and an index beyond the layout's column count makes the line fail.
            gexLeaveForm.Tables(0).Columns(2).Caption = TMsg.รหัสพนักงาน
            gexLeaveForm.Tables(0).Columns(3).Caption = TMsg.ชื่อสกุล
            gexLeaveForm.Tables(0).Columns(4).Caption = TMsg.สถานะใบลา
            gexLeaveForm.Tables(0).Columns(5).Caption = TMsg.ชื่อคนอนุมัติ
            gexLeaveForm.Tables(0).Columns(6).Caption = TMsg.เลขที่เอกสาร
            gexLeaveForm.Tables(0).Columns(7).Caption = TMsg.ประเภทการลา
            gexLeaveForm.Tables(0).Columns(8).Caption = TMsg.ชนิดการลา
            gexLeaveForm.Tables(0).Columns(9).Caption = TMsg.วันที่เริ่มลา
            gexLeaveForm.Tables(0).Columns(10).Caption = TMsg.วันที่สิ้นสุดการลา
            gexLeaveForm.Tables(0).Columns(11).Caption = TMsg.จำนวนวันรวม
            gexLeaveForm.Tables(0).Columns(12).Caption = TMsg.เริ่มเวลา
            gexLeaveForm.Tables(0).Columns(13).Caption = TMsg.เวลาสิ้นสุด
            gexLeaveForm.Tables(0).Columns(14).Caption = TMsg.รวมเวลา
            gexLeaveForm.Tables(0).Columns(15).Caption = TMsg.การหักเงิน
            gexLeaveForm.Tables(0).Columns(16).Caption = TMsg.วันที่บันทึก
            gexLeaveForm.Tables(0).Columns(17).Caption = TMsg.หมายเหตุ
            gexLeaveForm.Tables(0).Columns(20).Caption = TMsg.ใบรับรองแพทย์
            gexLeaveForm.Tables(0).Columns(21).Caption = TMsg.ความเห็นผู้บังคับบัญชา
            gexLeaveForm.Tables(0).Columns(22).Caption = TMsg.ความเห็นฝ่ายบุคคล
            gexLeaveForm.Tables(0).Columns(23).Caption = TMsg.ความเห็นคนอนุมัติที่3
            gexLeaveForm.Tables(0).Columns(24).Caption = TMsg.ความเห็นคนอนุมัติที่4
            gexLeaveForm.Tables(0).Columns(25).Caption = TMsg.ความเห็นคนอนุมัติที่5
            gexLeaveForm.Tables(0).Columns(26).Caption = TMsg.ความเห็นคนอนุมัติที่6
            gexLeaveForm.Tables(0).Columns(28).Caption = TMsg.บันทึกโดย
            gexLeaveForm.Tables(0).Columns(29).Caption = TMsg.HRอนุมัติแทน
            ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            GridEX1.Tables(0).Columns(2).Caption = TMsg.รหัสพนักงาน
            GridEX1.Tables(0).Columns(3).Caption = TMsg.ชื่อสกุล
            GridEX1.Tables(0).Columns(4).Caption = TMsg.สถานะ
            GridEX1.Tables(0).Columns(5).Caption = TMsg.ชื่อคนอนุมัติ
            GridEX1.Tables(0).Columns(6).Caption = TMsg.ชนิดโอที
            GridEX1.Tables(0).Columns(7).Caption = TMsg.วันที่
            GridEX1.Tables(0).Columns(8).Caption = TMsg.เริ่มเวลา
            GridEX1.Tables(0).Columns(9).Caption = TMsg.เวลาสิ้นสุด
            GridEX1.Tables(0).Columns(10).Caption = TMsg.รวมเวลา
            GridEX1.Tables(0).Columns(11).Caption = TMsg.งาน
            GridEX1.Tables(0).Columns(12).Caption = "Note"
            GridEX1.Tables(0).Columns(13).Caption = TMsg.วันที่บันทึก
            GridEX1.Tables(0).Columns(14).Caption = TMsg.ความเห็นผู้บังคับบัญชา
            GridEX1.Tables(0).Columns(15).Caption = TMsg.ความเห็นฝ่ายบุคคล
            GridEX1.Tables(0).Columns(16).Caption = TMsg.ความเห็นคนอนุมัติที่3
            GridEX1.Tables(0).Columns(17).Caption = TMsg.ความเห็นคนอนุมัติที่4
            GridEX1.Tables(0).Columns(18).Caption = TMsg.ความเห็นคนอนุมัติที่5
            GridEX1.Tables(0).Columns(19).Caption = TMsg.ความเห็นคนอนุมัติที่6
            GridEX1.Tables(0).Columns(20).Caption = "Record By"
            GridEX1.Tables(0).Columns(22).Caption = TMsg.HRอนุมัติแทน
            ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            GridEX2.Tables(0).Columns(2).Caption = TMsg.รหัสพนักงาน
            GridEX2.Tables(0).Columns(3).Caption = TMsg.ชื่อสกุล
            GridEX2.Tables(0).Columns(4).Caption = TMsg.สถานะ
            GridEX2.Tables(0).Columns(5).Caption = TMsg.ชื่อคนอนุมัติ
            GridEX2.Tables(0).Columns(6).Caption = TMsg.วันที่
            GridEX2.Tables(0).Columns(7).Caption = TMsg.เวลา
            GridEX2.Tables(0).Columns(8).Caption = TMsg.สถานะ
            GridEX2.Tables(0).Columns(9).Caption = TMsg.หมายเหตุ
            GridEX2.Tables(0).Columns(10).Caption = TMsg.ความเห็นผู้บังคับบัญชา
            GridEX2.Tables(0).Columns(11).Caption = TMsg.ความเห็นฝ่ายบุคคล
            GridEX2.Tables(0).Columns(12).Caption = TMsg.ความเห็นคนอนุมัติที่3
            GridEX2.Tables(0).Columns(13).Caption = TMsg.ความเห็นคนอนุมัติที่4
            GridEX2.Tables(0).Columns(14).Caption = TMsg.ความเห็นคนอนุมัติที่5
            GridEX2.Tables(0).Columns(15).Caption = TMsg.ความเห็นคนอนุมัติที่6
            GridEX2.Tables(0).Columns(17).Caption = TMsg.HRอนุมัติแทน
            ' Only this GridEX2 column is addressed by key ("Data_Save"), so its caption stays on
            ' the right column even if its position changes.
            GridEX2.Tables(0).Columns("Data_Save").Caption = TMsg.วันที่บันทึก
            ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            GridEX3.Tables(0).Columns(2).Caption = TMsg.รหัสพนักงาน
            GridEX3.Tables(0).Columns(3).Caption = TMsg.ชื่อสกุล
            GridEX3.Tables(0).Columns(4).Caption = TMsg.สถานะ
            GridEX3.Tables(0).Columns(5).Caption = TMsg.ชื่อคนอนุมัติ
            GridEX3.Tables(0).Columns(6).Caption = TMsg.วันที่

            GridEX3.Tables(0).Columns(7).Caption = TMsg.วันที่บันทึก
            GridEX3.Tables(0).Columns(8).Caption = TMsg.โอที1
            GridEX3.Tables(0).Columns(9).Caption = TMsg.โอที2
            GridEX3.Tables(0).Columns(10).Caption = TMsg.โอที3
            GridEX3.Tables(0).Columns(11).Caption = TMsg.โอที4
            GridEX3.Tables(0).Columns(12).Caption = TMsg.โอที5
            GridEX3.Tables(0).Columns(13).Caption = TMsg.โอที6
            GridEX3.Tables(0).Columns(14).Caption = TMsg.ค่ากะ
            GridEX3.Tables(0).Columns(15).Caption = TMsg.ค่าอาหาร
            GridEX3.Tables(0).Columns(16).Caption = TMsg.เงินพิเศษ
            GridEX3.Tables(0).Columns(17).Caption = TMsg.ความเห็นผู้บังคับบัญชา
            GridEX3.Tables(0).Columns(18).Caption = TMsg.ความเห็นฝ่ายบุคคล
            GridEX3.Tables(0).Columns(19).Caption = TMsg.ความเห็นคนอนุมัติที่3
            GridEX3.Tables(0).Columns(20).Caption = TMsg.ความเห็นคนอนุมัติที่4
            GridEX3.Tables(0).Columns(21).Caption = TMsg.ความเห็นคนอนุมัติที่5
            GridEX3.Tables(0).Columns(22).Caption = TMsg.ความเห็นคนอนุมัติที่6

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            TabPage5.Text = TMsg.ตรวจสอบการขอเปลี่ยนวันหยุด
            ' This grid and the shift-change grid use column keys instead of indices, so captions
            ' follow the named columns if the layout is reordered. A key that is absent from the
            ' layout makes the line fail.
            gexChangeHoliday.Tables(0).Columns("PersonCode").Caption = TMsg.รหัสพนักงาน
            gexChangeHoliday.Tables(0).Columns("NName").Caption = TMsg.ชื่อสกุล
            gexChangeHoliday.Tables(0).Columns("Approve").Caption = TMsg.สถานะ
            gexChangeHoliday.Tables(0).Columns("datechang").Caption = TMsg.วันที่ขอหยุด
            gexChangeHoliday.Tables(0).Columns("datetochang").Caption = TMsg.วันที่ขอทำงาน
            gexChangeHoliday.Tables(0).Columns("Data_Save").Caption = TMsg.วันที่บันทึก
            gexChangeHoliday.Tables(0).Columns("UserAPP").Caption = TMsg.ชื่อคนอนุมัติ

            gexChangeHoliday.Tables(0).Columns("User_Approve1Memo").Caption = TMsg.ความเห็นคนอนุมัติที่1
            gexChangeHoliday.Tables(0).Columns("User_Approve2Memo").Caption = TMsg.ความเห็นคนอนุมัติที่2
            gexChangeHoliday.Tables(0).Columns("User_Approve3Memo").Caption = TMsg.ความเห็นคนอนุมัติที่3
            gexChangeHoliday.Tables(0).Columns("User_Approve4Memo").Caption = TMsg.ความเห็นคนอนุมัติที่4
            gexChangeHoliday.Tables(0).Columns("User_Approve5Memo").Caption = TMsg.ความเห็นคนอนุมัติที่5
            gexChangeHoliday.Tables(0).Columns("User_Approve6Memo").Caption = TMsg.ความเห็นคนอนุมัติที่6
            gexChangeHoliday.Tables(0).Columns("ckHRApprove").Caption = TMsg.HRอนุมัติแทน
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            TabPage6.Text = TMsg.ตรวจสอบการขอหยุดชดเชย

            ' The compensation-holiday grid goes back to positional captions, covering indices 2
            ' through 13 with no gaps. Unlike the key-based grids, it sets no caption for an
            ' approver-name or ckHRApprove column.
            gexHolidayYear.Tables(0).Columns(2).Caption = TMsg.รหัสพนักงาน
            gexHolidayYear.Tables(0).Columns(3).Caption = TMsg.ชื่อสกุล
            gexHolidayYear.Tables(0).Columns(4).Caption = TMsg.สถานะ
            gexHolidayYear.Tables(0).Columns(5).Caption = TMsg.วันที่ขอหยุดชดเชย
            gexHolidayYear.Tables(0).Columns(6).Caption = TMsg.วันหยุดประเพณีบริษัทฯ
            gexHolidayYear.Tables(0).Columns(7).Caption = TMsg.วันที่บันทึก
            ''''''''''''''''''''''''''''
            gexHolidayYear.Tables(0).Columns(8).Caption = TMsg.ความเห็นคนอนุมัติที่1
            gexHolidayYear.Tables(0).Columns(9).Caption = TMsg.ความเห็นคนอนุมัติที่2
            gexHolidayYear.Tables(0).Columns(10).Caption = TMsg.ความเห็นคนอนุมัติที่3
            gexHolidayYear.Tables(0).Columns(11).Caption = TMsg.ความเห็นคนอนุมัติที่4
            gexHolidayYear.Tables(0).Columns(12).Caption = TMsg.ความเห็นคนอนุมัติที่5
            gexHolidayYear.Tables(0).Columns(13).Caption = TMsg.ความเห็นคนอนุมัติที่6

            ''''''''''''''''''''''''''''''''''''''
            Button4.Text = TMsg.บันทึก
            ''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''''''''''
            รอคนอนุมัติคนที่1 = "Waiting for the approval of the first"
            รอคนอนุมัติคนที่2 = "Waiting for the approval of the second"
            รอคนอนุมัติคนที่3 = "Waiting for the approval of the third"
            รอคนอนุมัติคนที่4 = "Waiting for the approval of the fourth"
            รอคนอนุมัติคนที่5 = "Waiting for the approval of the five"
            รอคนอนุมัติคนที่6 = "Waiting for the approval of the sixth"
            อนุมัติแล้ว = "Approval"
            ไม่อนุมัติ = "No Approval"
            รอหัวหน้าอนุมัติ = "Waiting for Head apporval"
            รอบุคคลอนุมัติ = "Waiting for HR apporval"

            คนอนุมัติที่1 = "Apporval 1  "
            คนอนุมัติที่2 = "Apporval 2  "
            คนอนุมัติที่3 = "Apporval 3  "
            คนอนุมัติที่4 = "Apporval 4  "
            คนอนุมัติที่5 = "Apporval 5  "
            คนอนุมัติที่6 = "Apporval 6  "
            '''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''''''
            CheckBox7.Text = TMsg.เปลี่ยนกะงาน
            ' The ordering among these assignments carries no dependency, because each writes only
            ' its own property. CheckBox7 and TabPage7 could sit anywhere inside the If block.
            TabPage7.Text = TMsg.ตรวจสอบการขอเปลี่ยนกะงาน
            ' ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("PersonCode").Caption = TMsg.รหัสพนักงาน
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("NName").Caption = TMsg.ชื่อสกุล
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("Approve").Caption = TMsg.สถานะ
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("UserAPP").Caption = TMsg.ชื่อคนอนุมัติ
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("datechang").Caption = TMsg.วันที่เปลี่ยน
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("New_Shift").Caption = TMsg.กะงานใหม่
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("Old_Shift").Caption = TMsg.กะงานเก่า
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("Data_Save").Caption = TMsg.วันที่บันทึก

            gexTAP_ObmevikShift_Approve.Tables(0).Columns("User_Approve1Memo").Caption = TMsg.ความเห็นคนอนุมัติที่1
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("User_Approve2Memo").Caption = TMsg.ความเห็นคนอนุมัติที่2
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("User_Approve3Memo").Caption = TMsg.ความเห็นคนอนุมัติที่3
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("User_Approve4Memo").Caption = TMsg.ความเห็นคนอนุมัติที่4
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("User_Approve5Memo").Caption = TMsg.ความเห็นคนอนุมัติที่5
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("User_Approve6Memo").Caption = TMsg.ความเห็นคนอนุมัติที่6
            gexTAP_ObmevikShift_Approve.Tables(0).Columns("ckHRApprove").Caption = TMsg.HRอนุมัติแทน
            ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        End If
    End Sub
#End Region
    '################################################################################################################
    Private Sub AddConditionalFormatting()

        ' "00:00"
        For i As Integer = 1 To 6
            ' Builds one condition per column OT1 to OT6 of GridEX3; for i = 3 the key is "OT3".
            ' Each condition uses NotEqual against the string "00:00", so a cell whose value is
            ' "01:30" turns red and a cell holding "00:00" keeps the normal style. Whether a cell
            ' matches depends on its value comparing equal to that text. Each call adds six more
            ' conditions without removing earlier ones, so calling it twice stacks duplicates.
            Dim gxCon As New Janus.Windows.GridEX.GridEXFormatCondition(GridEX3.RootTable.Columns("OT" & i), Janus.Windows.GridEX.ConditionOperator.NotEqual, "00:00")
            ' Setting TargetColumn to the same column applies the red back colour to that column's
            ' cell rather than the whole row.
            gxCon.TargetColumn = GridEX3.RootTable.Columns("OT" & i)
            gxCon.FormatStyle.BackColor = System.Drawing.Color.Red
            ' Conditions go on RootTable.FormatConditions, so the root table and its OT columns
            ' must be set up before this runs.
            GridEX3.RootTable.FormatConditions.Add(gxCon)
        Next

    End Sub

    ''' <summary>
    ''' Closes the form on each Button2 click with no prompt or check, whether or not any data has
    ''' been shown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
