Imports System.Data.SqlClient

Partial Public Class FrmReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first and last day the report reads (@d1 and @d2; @d3 is the day after @d2).
    ''' </summary>
    Dim rD1, rD2 As Date

    ''' <summary>
    ''' Builds and shows the report the menu chose (rpt_Name, Case_, Code_Report): its layout under
    ''' Reports\ReportTime, its formula fields (title with the chosen days, company, groups, ISO numbers)
    ''' and the tables it reads, each filled from the database for the people chosen on the form and the
    ''' days ccb1 to ccb2, or the pay period for the payroll summaries. The raw-data report and the
    ''' planning report have a builder of their own (OpenReport_GARDENIA), as have the monthly tables
    ''' (Ch_Month, Ch_MonthOT, Ch_MonthOTEMP). A report name that no case names opens nothing.
    ''' </summary>
    Public Sub OpenReport()
        Dim R As C_ReportName = ModulBut.Report_Name
        If rpt_Name = "Shift and Overtime Planning Report" Or (rpt_Name = R.รายงานข้อมูลดิบ And Case_ = 1) Then
            OpenReport_GARDENIA()
            Exit Sub
        End If

        Dim Wh_NoResig As String
        If Me.CheckBox10.Checked = True Then
            Wh_NoResig = LoginTime.L_Wh_NoResig
        Else
            Wh_NoResig = LoginTime.L_Wh
        End If
        Dim wh As String = _Wh() & empType()
        Dim s_tableP As String = " PNT_Person INNER JOIN PNM_Cmb1 ON  PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID INNER JOIN  PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN PNM_Cmb4 ON  PNT_Person.Cmb4ID =  PNM_Cmb4.Cmb4ID INNER JOIN  PNM_Cmb5 ON PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN  PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID INNER JOIN PNM_Initial ON  PNT_Person.InitialID = PNM_Initial.InitialID "
        Dim order As String = ReportOrder()
        Select Case rpt_Name
            Case "rptTotalMonthCh"
                Ch_Month(wh, s_tableP, Wh_NoResig)
                Exit Sub
            Case "rptTotalMonthChOT"
                Ch_MonthOT(wh, s_tableP, Wh_NoResig)
                Exit Sub
            Case "rptTotalMonthChOTEmp"
                Ch_MonthOTEMP(wh, s_tableP, Wh_NoResig)
                Exit Sub
        End Select

        LoginTime.Ck_ReportISO(Code_Report & "")
        Dim T As New C_ReportName
        If RadioButton2.Checked = True Then T.C_TorE()
        rD1 = ccb1.Value.Date
        rD2 = ccb2.Value.Date

        ' kind: Day = processed days (TAM_TimeDay), InOut = punches, InOutDay = each card's first and last
        ' punch of a day, Leave = leave forms, OT = OT requests, Sheet = the pay period's summary rows,
        ' Tmp = only the rows a preparation step (prepare) wrote for this computer in its table (prepared).
        Dim rpt As String = ""
        Dim title As String = txtReportName.Text.Trim
        Dim kind As String = "Day"
        Dim dayWh As String = ""
        Dim source As String = " INNER JOIN TAP_TimeInOut TAP_TimeInOut ON PNT_Person.PersonCardID = TAP_TimeInOut.ID_Card "
        Dim late As String = " and (TAM_TimeDay.Late_TimeIn <> 0 or TAM_TimeDay.Beforce_TimeOut <> 0) "
        Dim absent As String = " and TAM_TimeDay.C_DayAbs_D <> 0 "
        Dim noPunch As String = " and (TAM_TimeDay.ckNo_TimeIn = 1 or TAM_TimeDay.ckNo_TimeOut = 1) "
        Dim leave As String = " and (TAM_TimeDay.TLeaveD <> 0 or TAM_TimeDay.TLeaveI <> 0) "
        Dim ot As String = " and (TAM_TimeDay.OTH1 + TAM_TimeDay.OTH2 + TAM_TimeDay.OTH3 + TAM_TimeDay.OTH4 + TAM_TimeDay.OTH5 + TAM_TimeDay.OTH6) > 0 "
        Dim irregular As String = " and (TAM_TimeDay.Late_TimeIn <> 0 or TAM_TimeDay.Beforce_TimeOut <> 0 or TAM_TimeDay.C_DayAbs_D <> 0 or TAM_TimeDay.ckNo_TimeIn = 1 or TAM_TimeDay.ckNo_TimeOut = 1) "
        ' The cases ticked in the report-case grid, or the report's own condition when none is ticked.
        Dim ticked As String = LeaveStr()
        Dim prepare As Action = Nothing
        Dim prepared As String = "Tmp_Report"
        Dim consecutive As Boolean = False

        Select Case rpt_Name
            Case R.รายงานข้อมูลดิบ
                kind = "InOut"
                Select Case Case_
                    Case 2
                        rpt = "rptTimeInOut_SpareCard.rpt"
                        source = " INNER JOIN TimeInOut TAP_TimeInOut ON PNT_Person.PersonID = TAP_TimeInOut.PersonID "
                    Case 3 : rpt = "rptTimeInOut_FirstLast.rpt" : kind = "InOutDay"
                    Case 4 : rpt = "rptTimeInOut_Add.rpt" : dayWh = " and TAP_TimeInOut.ID_SInOut <> 1 "
                    Case 5 : rpt = "rptTimeInOut_Delete.rpt"
                    Case 6 : rpt = "rptTimeInOut_Status.rpt"
                    Case 7
                        rpt = "rptTimeInOut_UseSpareCard.rpt"
                        source = " INNER JOIN TAP_SpareCard ON PNT_Person.PersonID = TAP_SpareCard.PersonID INNER JOIN TAP_TimeInOut TAP_TimeInOut ON TAP_SpareCard.PersonCardID = TAP_TimeInOut.ID_Card "
                    Case 101 : rpt = "rptTimeInOut_Day.rpt"
                    Case 102 : rpt = "rptTimeInOut_Machine.rpt"
                    Case Else : rpt = "rptTimeInOut.rpt"
                End Select
                If Case_ = 5 Then
                    dayWh &= " and TAP_TimeInOut.StatusDel = 1 "
                Else
                    dayWh &= " and TAP_TimeInOut.StatusDel = 0 "
                End If
                title = T.รายงานข้อมูลดิบ
            Case R.รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร
                kind = "InOut"
                rpt = If(Case_ = 2, "rptTimeInOutAllDay_2.rpt", "rptTimeInOutAllDay.rpt")
                dayWh = " and TAP_TimeInOut.StatusDel = 0 "
                title = T.รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร
            Case R.รายงานนับชั่วโมง
                kind = "InOutDay"
                rpt = "rptTimeInOutCountHour.rpt"
                title = T.รายงานนับชั่วโมง

            Case R.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน, "รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน (Modify)"
                title = T.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน
                Select Case Case_
                    Case 0 : rpt = "rptTimeProcessDayByEmp.rpt"
                    Case 7, 71, 72, 73 : rpt = "rptTimeProcessDayByEmp2_TimeIN_OUT" & If(Case_ = 7, "", "_" & Case_ - 70) & ".rpt"
                    Case 101 To 110
                        rpt = "English\rptDailyAttendance_" & Case_ & ".rpt"
                        title = ""
                        Select Case Case_
                            Case 102 : dayWh = " and TAM_TimeDay.Late_TimeIn <> 0 "
                            Case 106 : dayWh = " and TAM_TimeDay.Beforce_TimeOut <> 0 "
                            Case 107 : dayWh = absent
                            Case 108 : dayWh = noPunch
                            Case 109 : dayWh = " and TAM_TimeDay.TypeOT <> 'N' and (TAM_TimeDay.TimeIN is not null or TAM_TimeDay.TimeOut is not null) "
                            Case 110 : dayWh = leave & " and (TAM_TimeDay.TimeIN is not null or TAM_TimeDay.TimeOut is not null) "
                            Case 104 : dayWh = leave
                            Case 103 : dayWh = ticked
                        End Select
                    Case Else : rpt = "rptTimeProcessDayByEmp_" & Case_ & ".rpt"
                End Select
                If Code_Report.StartsWith("rpt") Then rpt = Code_Report & ".rpt"
                If rpt_Name <> R.รายงานข้อมูลหลังประมวลผลแยกตามพนักงาน Then rpt = "rptTimeProcessDayByEmp_Modify.rpt"
            Case R.รายงานข้อมูลหลังประมวลผลแยกตามวัน
                rpt = If(Case_ = 2, "rptTimeProcessDayByDay_2.rpt", "rptTimeProcessDayByDay.rpt")
                title = T.รายงานข้อมูลหลังประมวลผลแยกตามวัน
            Case R.รายงานการผลการลงเวลาทำงานของพนักงาน
                rpt = "rptTimeProcessResult_" & Case_ & ".rpt"
                title = T.รายงานการผลการลงเวลาทำงานของพนักงาน
            Case R.รายงานตรวจสอบการทำงานวันเสาร์
                rpt = "rptTimeProcessSaturday_" & Case_ & ".rpt"
                dayWh = " and DATEPART(dw, TAM_TimeDay.WorkDay) = 7 "
                title = T.รายงานตรวจสอบการทำงานวันเสาร์
            Case R.รายงานตรวจสอบชั่วโมงการทำงาน_เดือน
                rpt = "rptTimeProcessHourMonth.rpt"
                title = T.รายงานตรวจสอบชั่วโมงการทำงาน_เดือน
            Case "rptTotalMonth"
                ' The monthly summary: the menu passes the layout's own name, as for its table forms above.
                rpt = "rptTotalMonth.rpt"
            Case R.รายงานตรวจสอบการทำงาน_ต่อ_สัปดาห์
                rpt = "rptTimeProcessHourWeek.rpt"
                title = T.รายงานตรวจสอบการทำงาน_ต่อ_สัปดาห์
            Case R.F_N_Food
                rpt = "rptTimeProcessFood.rpt"
                dayWh = " and (TAM_TimeDay.Day_Food <> 0 or TAM_TimeDay.Day_FoodOT <> 0) "
                title = T.F_N_Food
            Case "รายงาน ข้อมูลพนักงานประจำเดือน", "รายงานชั่วโมงการทำงาน", R.รายงานผลการมาทำงานรัฐสภา, "Daily Attendance Report", "รายงาน % การมาทำงาน", "รายงานเวลาการทำงานของพนักงาน", R.รายงานวันทำงานจริง_Percen, R.รายงานบันทึกเวลาการทำงานSMC
                rpt = "rptTimeProcess_" & If(Code_Report <> "", Code_Report, rpt_Name.Replace(" ", "").Replace("%", "Percent")) & ".rpt"
            Case "Pritara_AbNormal1", "Pritara_AbNormal2", "Pritara_AbNormal3"
                ' Break times: a break punch missing, a break overrun, a break ended early.
                rpt = "rptIrregularBreak_" & rpt_Name.Substring(rpt_Name.Length - 1) & ".rpt"
                dayWh = {"", " and (TAM_TimeDay.ckNo_TimeBreakS = 1 or TAM_TimeDay.ckNo_TimeBreakE = 1) ", " and TAM_TimeDay.Late_TimeIn_Break <> 0 ", " and TAM_TimeDay.Beforce_TimeOut_Break <> 0 "}(CInt(rpt_Name.Substring(rpt_Name.Length - 1)))
                title = T.รายงานผิดปกติ

            Case R.รายงานขาดงานติดต่อกัน
                rpt = If(Case_ = 0, "rptAbsentRun.rpt", "rptAbsent_" & Case_ & ".rpt")
                title = T.รายงานขาดงาน
                Select Case Case_
                    Case 2 : dayWh = absent
                    Case 3 : dayWh = " and TAM_TimeDay.ckNo_TimeIn = 1 and TAM_TimeDay.ckNo_TimeOut = 1 and TAM_TimeDay.TypeOT = 'N' "
                    Case Else
                        title = T.รายงานขาดงานติดต่อกัน
                        dayWh = " and TAM_TimeDay.TypeOT = 'N' "
                        consecutive = True
                End Select
            Case R.รายงานสรุปผลการมาทำงาน
                rpt = "rptTimeSummary_" & Case_ & ".rpt"
                title = T.รายงานสรุปผลการมาทำงาน
            Case R.รายงานสาย_ออกก่อน, R.รายงานเปรียบเทียบสาย, R.รายงานนับจำนวนสาย
                rpt = If(rpt_Name = R.รายงานสาย_ออกก่อน, "rptLateEarly.rpt", "rptLate_" & If(rpt_Name = R.รายงานนับจำนวนสาย, "Count", "Compare") & ".rpt")
                dayWh = late
                title = T.รายงานสาย_ออกก่อน
            Case R.รายงานการลางาน
                rpt = "rptLeave.rpt"
                dayWh = leave
                title = T.รายงานการลางาน
            Case R.รายงานผิดปกติ
                rpt = "rptIrregular_" & Case_ & ".rpt"
                dayWh = If(ticked <> "", ticked, irregular)
                If Case_ = 1101 Or Case_ = 1102 Then dayWh = noPunch
                title = T.รายงานผิดปกติ
            Case R.รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล
                rpt = "rptTimeProcessEdit.rpt"
                dayWh = " and TAM_TimeDay.Ck_EditRecord = 1 "
                title = T.รายงานตรวจสอบการแก้ไขข้อมูลหลังการประมวลผล

            Case R.รายงานสรุปใบลางาน
                kind = "Leave"
                rpt = If(Case_ = 0, "rptLeaveForm.rpt", "rptLeaveForm_" & Case_ & ".rpt")
                title = T.รายงานสรุปใบลางาน
            Case R.รายงานตรวจสอบสิทธ์การงางาน, "รายงานสิทธิ์การลาคงเหลือใช้ไป"
                rpt = If(rpt_Name = R.รายงานตรวจสอบสิทธ์การงางาน, "rptLeaveRight.rpt", "rptLeaveRight_2.rpt")
                dayWh = leave
            Case R.รายงานการลาสะสม
                rpt = "rptLeaveTotal_" & Case_ & ".rpt"
                title = T.รายงานการลาสะสม
                Select Case Case_
                    Case 1, 3
                        ' The accumulated leave from the start date (CalendarCombo2) to CalendarCombo1, in Tmp_Report.
                        prepare = AddressOf Ch_tmpreportSHA
                    Case 5, 6, 7
                        prepare = AddressOf Ch_tmpreport
                    Case 2, 21, 4111, 95 : dayWh = leave
                    Case 22 : dayWh = " and (TAM_TimeDay.Late_TimeIn <> 0 or TAM_TimeDay.C_DayAbs_D <> 0) "
                    Case 1111 : dayWh = " and (TAM_TimeDay.C_DayAbs_D <> 0 or TAM_TimeDay.Beforce_TimeOut <> 0) "
                    Case 8 : dayWh = If(ticked <> "", ticked, irregular)
                End Select
                If Me.C_Name <> "" Then title = Me.C_Name
            Case R.รายงานสรุปผลการมาทำงานรวมทั้งหมด, R.รายงานจำนวนวันทำงาน, R.รายงานManHour, "สรุปหลักฐานการลงเวลาปฏิบัติงานของเจ้าหน้าที่"
                rpt = "rptTimeSummaryAll_" & Code_Report & ".rpt"
            Case R.รายงานเบี้ยขยัน
                kind = "Tmp"
                rpt = "rptDiligent.rpt"
                prepare = AddressOf tmpreportDiligent
                title = T.รายงานเบี้ยขยัน

            Case R.รายงานการทำโอทีแยกตามรหัส
                rpt = "rptTimeProcessDayOT_" & Case_ & ".rpt"
                title = T.รายงานการทำโอทีแยกตามรหัส
                dayWh = ot
                Select Case Case_
                    Case 2 : title = T.รายงานการทำโอทีแยกตามวัน
                    Case 4 : dayWh = " and (TAM_TimeDay.Day_FoodOT <> 0 or TAM_TimeDay.Day_Food_OverOT <> 0) "
                    Case 120, 121, 1202, 1212
                        ' The first half (1 to 16) or the whole of ccb1's month.
                        rD1 = New Date(rD1.Year, rD1.Month, 1)
                        rD2 = If(Case_ = 120 Or Case_ = 1202, rD1.AddDays(15), rD1.AddMonths(1).AddDays(-1))
                    Case 5111, 5112, 5113, 51112, 10001, 10002, 10003, 10004, -1, 130 : dayWh = ""
                End Select
            Case R.รายงานตรวจสอบการทำโอที, R.รายงานโอทีตกเบิก, "รายงานโอทีสะสมวันหยุด", "ตรวจสอบโอทีสะสมเป็นวันหยุด", "รายงานตรวจสอบโอทีสะสมวันหยุด"
                rpt = If(rpt_Name = R.รายงานตรวจสอบการทำโอที, "rptOTCheck.rpt", If(rpt_Name = R.รายงานโอทีตกเบิก, "rptOTBack.rpt", "rptOTHoliday_" & Code_Report & ".rpt"))
                dayWh = ot
            Case R.รายงานใบคำร้องขอทำโอที1, R.รายงานใบคำร้องขอทำโอที2, R.รายงานการขอโอทีปกติ, R.รายงานการขอโทีปกติแยกตามสายรถ, R.รายงานการขอโอทีปกติpelvolin, "ByTime", "TC", "Overtimerequistion"
                kind = "OT"
                rpt = "rptOTNormal_" & Code_Report & ".rpt"
                title = T.รายงานการขอโอทีปกติ
            Case R.รายงานการขอโอทีพิเศษ
                rpt = "rptOTSpecial.rpt"
                title = T.รายงานการขอโอทีพิเศษ
            Case R.รายงานการขอโอทีอัตโนมัต
                rpt = "rptOTAuto.rpt"
                title = T.รายงานการขอโอทีอัตโนมัต
                dayWh = ot & " and PNT_Person.PersonID in (SELECT PersonID FROM TAP_OTAuto) "

            Case R.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน, R.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามพนักงาน
                kind = "Sheet"
                rpt = "Plus\rptProcessMonthbyMonth_" & Code_Report & ".rpt"
                title = T.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน & "  " & ccmYear.Value.Year & "/" & mccMonth.Text & "/ " & ccmPeriod.Text
            Case "% Cost Center"
                kind = "Tmp"
                rpt = "rptCostCenter.rpt"
                prepare = AddressOf TMP_ReportAgility_CostCenter
                prepared = "TMP_ReportAgility"
            Case "Dalbeza1"
                kind = "Tmp"
                rpt = "ByCustomer\Dalbeza\rptTimeAttendance.rpt"
                prepare = AddressOf TmpReport_Dalbeza
            Case "Mog2"
                kind = "Tmp"
                rpt = "ByCustomer\Mog\rptLeaveSummary.rpt"
                prepare = AddressOf Load_Mog2
                prepared = "Tmp_ReportLeave"
        End Select
        If rpt = "" Then Exit Sub
        ' A layout named by the report code has no suffix when the menu passes no code.
        rpt = rpt.Replace("_.rpt", ".rpt")
        If title = "" Then title = rpt_Name.Trim
        If prepare IsNot Nothing Then prepare()

        Dim _Report As New FrmReportView
        _Report._ReportFile = New ReportClass
        _Report._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\" & rpt)
        _Report._ReportFile.Refresh()
        Dim f As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions = _Report._ReportFile.DataDefinition.FormulaFields
        f("TigerNo").Text = "'" & T_TigerNo & "'"
        f("ISONo").Text = "'" & T_ISONo & "'"
        f("S_Detail").Text = If(ck_Detail.Checked, "1", "2")
        If kind = "Sheet" Then
            f("TXT_ReportName").Text = "'" & title & "'"
            f("CkMoney").Text = If(CkEditMoney(), "1", "0")
            Dim A() As String = Split(Load_DATA(ccmYear.Value.Year, Val(mccMonth.Value & ""), Val(ccmPeriod.Text)) & "|", "|")
            f("STX1").Text = "'" & A(0) & "'"
            f("STX2").Text = "'" & A(1) & "'"
        Else
            f("TXT_ReportName").Text = "'" & title & "  " & Format(rD1, "dd/MMM/yyyy") & " - " & Format(rD2, "dd/MMM/yyyy") & "'"
        End If
        f("T_OT1").Text = "'" & LoginTime.OT1 & "'"
        f("T_OT2").Text = "'" & LoginTime.OT2 & "'"
        f("T_OT3").Text = "'" & LoginTime.OT3 & "'"
        f("T_OT4").Text = "'" & LoginTime.OT4 & "'"
        f("T_OT5").Text = "'" & LoginTime.OT5 & "'"
        f("T26").Text = "'" & LoginTime.Name_Special1 & "'"
        f("T27").Text = "'" & LoginTime.Name_Special2 & "'"
        f("T28").Text = "'" & LoginTime.Name_Special3 & "'"
        Call _GGroup_AEC(_Report)

        _Report._ReportFile._Master_Table("PNM_Cmb1,PNM_Cmb2,PNM_Cmb3,PNM_Cmb4,PNM_Cmb5,PNM_Cmb6,PNM_Initial,PNM_Position,TAM_Leave")
        Dim s_From As String = " FROM " & s_tableP & " INNER JOIN PNM_Position AS PNM_Position ON PNT_Person.PositionID = PNM_Position.PositionID "
        Dim s_Days As String = s_From & " INNER JOIN TAM_TimeDay TAM_TimeDay ON PNT_Person.PersonID = TAM_TimeDay.PersonID " & Wh_NoResig & " " & wh & " and TAM_TimeDay.WorkDay BETWEEN @d1 AND @d2 "
        ReportRows(_Report, "PNT_Person", "SELECT PNT_Person.* " & s_From & Wh_NoResig & " " & wh & order & ",PNT_Person.PersonCode ")
        Select Case kind
            Case "Day"
                Dim days As DataTable = ReportRows(_Report, "TAM_TimeDay", "SELECT TAM_TimeDay.* " & s_Days & dayWh & order & ",PNT_Person.PersonCode,TAM_TimeDay.WorkDay ")
                If consecutive Then KeepConsecutiveAbsence(days, Val(TextBox2.Text))
                If rpt_Name = R.รายงานตรวจสอบการทำโอที Then ReportRows(_Report, "TAP_OTNormal", "SELECT TAP_OTNormal.* " & s_From & " INNER JOIN TAP_OTNormal ON PNT_Person.PersonID = TAP_OTNormal.PersonID " & Wh_NoResig & " " & wh & " and TAP_OTNormal.OT_Date BETWEEN @d1 AND @d2 and TAP_OTNormal.StatusDel = 0 ")
                If rpt_Name = R.รายงานการทำโอทีแยกตามรหัส Then ReportRows(_Report, "TAM_JobOT", "SELECT * FROM TAM_JobOT WHERE id_Company = @co")
                If rpt_Name = R.รายงานการขอโอทีพิเศษ Then ReportRows(_Report, "TAP_OTSpecial", "SELECT TAP_OTSpecial.* " & s_From & " INNER JOIN TAP_OTSpecial ON PNT_Person.PersonID = TAP_OTSpecial.PersonID " & Wh_NoResig & " " & wh & " and TAP_OTSpecial.Date_OTSpecial BETWEEN @d1 AND @d2 and TAP_OTSpecial.StatusDel = 0 ")
                If rpt_Name = R.รายงานตรวจสอบสิทธ์การงางาน Or rpt_Name = "รายงานสิทธิ์การลาคงเหลือใช้ไป" Then
                    ReportRows(_Report, "TAP_DataTime", "SELECT TAP_DataTime.* " & s_From & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & Wh_NoResig & " " & wh)
                    ReportRows(_Report, "TAM_ConfigLeave", "SELECT * FROM TAM_ConfigLeave WHERE ID_Company = @co")
                End If
            Case "InOut"
                ReportRows(_Report, "TAM_StatusInout", "SELECT * FROM TAM_StatusInout")
                ReportRows(_Report, "TAP_TimeInOut", "SELECT TAP_TimeInOut.* " & s_From & source & Wh_NoResig & " " & wh & " and TAP_TimeInOut.DateInOut >= @d1 AND TAP_TimeInOut.DateInOut < @d3 " & dayWh & order & ",PNT_Person.PersonCode,TAP_TimeInOut.DateInOut ")
                If rpt_Name = R.รายงานข้อมูลดิบแสดงวันที่ทุกวันที่ไม่ได้รูดบัตร Then ReportRows(_Report, "TAM_TimeDay", "SELECT TAM_TimeDay.* " & s_Days & order & ",PNT_Person.PersonCode,TAM_TimeDay.WorkDay ")
            Case "InOutDay"
                ' Each card's first and last punch of each day and the minutes between them.
                ReportRows(_Report, "TAP_TimeInOut", "SELECT PNT_Person.PersonID, TAP_TimeInOut.ID_Card, CONVERT(varchar(10), TAP_TimeInOut.DateInOut, 120) AS WorkDay, MIN(TAP_TimeInOut.DateInOut) AS TimeIn, MAX(TAP_TimeInOut.DateInOut) AS TimeOut, DATEDIFF(minute, MIN(TAP_TimeInOut.DateInOut), MAX(TAP_TimeInOut.DateInOut)) AS Minutes " & s_From & source & Wh_NoResig & " " & wh & " and TAP_TimeInOut.DateInOut >= @d1 AND TAP_TimeInOut.DateInOut < @d3 and TAP_TimeInOut.StatusDel = 0 GROUP BY PNT_Person.PersonID, TAP_TimeInOut.ID_Card, CONVERT(varchar(10), TAP_TimeInOut.DateInOut, 120) ORDER BY TAP_TimeInOut.ID_Card, WorkDay")
            Case "Leave"
                ReportRows(_Report, "TAP_LeaveForm", "SELECT TAP_LeaveForm.* " & s_From & " INNER JOIN TAP_LeaveForm ON PNT_Person.PersonID = TAP_LeaveForm.PersonID " & Wh_NoResig & " " & wh & " and TAP_LeaveForm.Leave_DateS <= @d2 and TAP_LeaveForm.Leave_DateE >= @d1 " & ApproveWhere("TAP_LeaveForm") & order & ",PNT_Person.PersonCode,TAP_LeaveForm.Leave_DateS ")
            Case "OT"
                Dim typeOT As String = ""
                If CheckBox7.Checked Xor CheckBox8.Checked Then typeOT = If(CheckBox7.Checked, " and TAP_OTNormal.TypeOT = 'E' ", " and TAP_OTNormal.TypeOT = 'S' ")
                ReportRows(_Report, "TAP_OTNormal", "SELECT TAP_OTNormal.* " & s_From & " INNER JOIN TAP_OTNormal ON PNT_Person.PersonID = TAP_OTNormal.PersonID " & Wh_NoResig & " " & wh & " and TAP_OTNormal.OT_Date BETWEEN @d1 AND @d2 " & ApproveWhere("TAP_OTNormal") & typeOT & order & ",PNT_Person.PersonCode,TAP_OTNormal.OT_Date ")
                ReportRows(_Report, "TAM_JobOT", "SELECT * FROM TAM_JobOT WHERE id_Company = @co")
                ReportRows(_Report, "TAM_TimeDay", "SELECT TAM_TimeDay.* " & s_Days & order & ",PNT_Person.PersonCode,TAM_TimeDay.WorkDay ")
            Case "Sheet"
                ReportRows(_Report, "TAP_TimeSheet", "SELECT TAP_TimeSheet.* " & s_From & " INNER JOIN TAP_TimeSheet ON PNT_Person.PersonID = TAP_TimeSheet.PersonID " & Wh_NoResig & " " & wh & " and TAP_TimeSheet.TSYear = @y and TAP_TimeSheet.TSMonth = @m and TAP_TimeSheet.TSPeriod = @p " & order & ",PNT_Person.PersonCode ")
        End Select
        If prepare IsNot Nothing Then ReportRows(_Report, prepared, "SELECT * FROM " & prepared & " WHERE Com = @c")

        _Report.DisplayTree = False
        _Report.Show()
    End Sub

    ''' <summary>
    ''' Brings the choices the report reads into the window, which opens at 560 by 365 with the others
    ''' below its edge: the pay period for the payroll summaries, the day range for the others, and the
    ''' absence count, the accumulation start or the form status for the reports that read them.
    ''' </summary>
    Private Sub ReportLayout()
        Dim R As C_ReportName = ModulBut.Report_Name
        If rpt_Name = R.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามเดือน Or rpt_Name = R.รายงานข้อมูลหลังการประมวลผลส่งระบบเงินเดือนตามพนักงาน Then
            LoadTableMaster.TAM_Month(ds_Table)
            mccMonth.SetDataBinding(ds_Table, "TAM_Month")
            GroupYearPeriod()
            Exit Sub
        End If
        GroupDay()
        Dim extra As GroupBox = Nothing
        If rpt_Name = R.รายงานขาดงานติดต่อกัน And Case_ = 0 Then extra = GroupBox10
        If rpt_Name = R.รายงานการลาสะสม And (Case_ = 1 Or Case_ = 3) Then extra = GroupBox14
        If rpt_Name = R.รายงานสรุปใบลางาน Or rpt_Name = R.รายงานการขอโอทีปกติ Or rpt_Name = R.รายงานใบคำร้องขอทำโอที1 Or rpt_Name = R.รายงานการขอโทีปกติแยกตามสายรถ Then extra = GroupBox15
        If extra IsNot Nothing Then
            extra.Location = New Point(GroupBox2.Left, GroupBox2.Bottom + 3)
            extra.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the form's group, new-page, language and employee choices into _Group, _NGroup, _SGroup,
    ''' _TorE and NEmp, and gives back the ORDER BY of the chosen groups, level by level, as
    ''' OpenReport_GARDENIA builds them.
    ''' </summary>
    Private Function ReportOrder() As String
        _TorE = If(rdoTorE.Checked, "T", "E")
        NEmp = If(ckEmp.Checked, 2, 1)
        Dim newPage() As CheckBox = {Nothing, cknewp1, cknewp2, cknewp3}
        Dim order As String = ""
        For i As Integer = 1 To 3
            Dim g As String = mcc_GroupReport.DropDownList.GetValue("Group" & i) & ""
            _Group(i) = _getGroupFomulareport(g, _TorE)
            _NGroup(i) = If(newPage(i).Checked, 2, 1)
            If i > 1 Then _SGroup(i) = If(_Group(i) = "", 2, 1)
            If i = 1 Then
                order = _getGroupOrderby(g)
            ElseIf _getGroupOrderby(g) <> "" Then
                order &= "," & _getGroupOrderby(g)
            End If
        Next
        Return " Order by  " & order
    End Function

    ''' <summary>
    ''' Gives the report table name the rows of sql, run with the report's days (@d1, @d2 and @d3 the
    ''' day after @d2), pay period (@y, @m, @p), this computer (@c) and company (@co).
    ''' </summary>
    Private Function ReportRows(ByVal r As FrmReportView, ByVal name As String, ByVal sql As String) As DataTable
        Dim p() As SqlParameter = {New SqlParameter("@d1", rD1), New SqlParameter("@d2", rD2), New SqlParameter("@d3", rD2.AddDays(1)),
            New SqlParameter("@y", ccmYear.Value.Year & ""), New SqlParameter("@m", Val(mccMonth.Value & "") & ""), New SqlParameter("@p", ccmPeriod.Text.Trim),
            New SqlParameter("@c", Com_name), New SqlParameter("@co", LoginTime.ID_Company)}
        Dim t As DataTable = da_Table.GetDataTable(sql, name, p)
        r._ReportFile._SetTable(name, t)
        Return t
    End Function

    ''' <summary>
    ''' The leave-form or OT-request status boxes as a condition on table: approved (A), not approved
    ''' (N), waiting (P and the approval steps), and deleted forms only when CheckBox9 is ticked.
    ''' </summary>
    Private Function ApproveWhere(ByVal table As String) As String
        Return ApproveWhere(table, ckL1.Checked, ckL2.Checked, ckL3.Checked, CheckBox9.Checked)
    End Function

    ''' <summary>ApproveWhere on the boxes' values, for the report forms that have the same boxes (FrmReport2).</summary>
    Friend Shared Function ApproveWhere(ByVal table As String, ByVal approved As Boolean, ByVal notApproved As Boolean, ByVal waiting As Boolean, ByVal withDeleted As Boolean) As String
        Dim s As New List(Of String)
        If approved Then s.Add(table & ".Approve = 'A'")
        If notApproved Then s.Add(table & ".Approve = 'N'")
        If waiting Then s.Add(table & ".Approve in ('P','1','2','3','4','5','6','B')")
        Dim w As String = If(s.Count > 0, " and (" & String.Join(" or ", s) & ") ", "")
        If Not withDeleted Then w &= " and " & table & ".StatusDel = 0 "
        Return w
    End Function

    ''' <summary>
    ''' Keeps, of each person's work days in order, the absent days that run on for more than
    ''' moreThan days in a row.
    ''' </summary>
    Private Sub KeepConsecutiveAbsence(ByVal days As DataTable, ByVal moreThan As Double)
        Dim keep As New List(Of DataRow)
        Dim run As New List(Of DataRow)
        For Each d As DataRow In days.Rows
            If run.Count > 0 AndAlso d("PersonID").ToString <> run(0)("PersonID").ToString Then
                If run.Count > moreThan Then keep.AddRange(run)
                run.Clear()
            End If
            If Val(d("C_DayAbs_D") & "") <> 0 Then
                run.Add(d)
            Else
                If run.Count > moreThan Then keep.AddRange(run)
                run.Clear()
            End If
        Next
        If run.Count > moreThan Then keep.AddRange(run)
        For Each d As DataRow In days.Select()
            If Not keep.Contains(d) Then days.Rows.Remove(d)
        Next
    End Sub
End Class
