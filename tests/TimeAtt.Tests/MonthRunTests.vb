''' <summary>
''' The month run, diligence, service pay, the payroll transfer and the allowance import, tried from the
''' main menu on two employees of November 2025 (period 1, the 1st to the 15th).
''' </summary>
<Collection("db")>
Public Class MonthRunTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    ''' <summary>Two daily-paid employees MR001 and MR002 with their time and pay settings, once a run.</summary>
    Private Shared Sub People()
        If SqlServerFixture.Scalar("SELECT COUNT(*) FROM PNT_Person WHERE PersonCode LIKE 'MR%'") > 0 Then Return
        SqlServerFixture.Run("INSERT INTO PNM_EmpType (EmpTypeCode, EmpTypeNameT) VALUES ('MR', 'Daily')",
            "INSERT INTO TAM_SETPayMent (ID_Company, Pay_Year, Pay_Month, Pay_Period, Start_Date_D, End_Date_D, Start_OTDate_D, End_OTDate_D, Start_Date_M, End_Date_M, Start_OTDate_M, End_OTDate_M) " &
            "VALUES (1, 2025, 11, 1, '2025-11-01', '2025-11-15', '2025-11-01', '2025-11-15', '2025-11-01', '2025-11-30', '2025-11-01', '2025-11-30')")
        For Each code As String In {"MR001", "MR002"}
            SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, TypeProcessSalary, Salary, StartDate, EmpTypeID) " &
                "SELECT '" & code & "', 'Name', '" & code & "', 1, 1, 1, 'D', 400, '2020-01-01', EmpTypeID FROM PNM_EmpType WHERE EmpTypeCode = 'MR'",
                "INSERT INTO TAP_DataTime (PersonID, ck_PerHour, CkPayOT, CkPayLate, Ck_OTPerHourCompare) SELECT PersonID, 0, 0, 0, 0 FROM PNT_Person WHERE PersonCode = '" & code & "'",
                "INSERT INTO PRT_DataPay (PersonID, Period1, Period2, Period3, Period4, Period5, PeriodSP) SELECT PersonID, 1, 1, 0, 0, 0, 0 FROM PNT_Person WHERE PersonCode = '" & code & "'")
        Next
        ' Day rows as the day process writes them (minutes): worked C_DayInc_D, late Late_TimeIn(_Cut), OT OTH1/OTH2, leave LeaveI1/LeaveD1
        For Each d As String() In {
                New String() {"MR001", "3", "480", "0", "120", "0", "0"}, New String() {"MR001", "4", "480", "15", "0", "0", "0"},
                New String() {"MR001", "5", "480", "0", "0", "0", "0"}, New String() {"MR001", "6", "0", "0", "0", "0", "480"},
                New String() {"MR002", "3", "480", "30", "0", "90", "0"}, New String() {"MR002", "4", "480", "0", "0", "0", "0"}}
            SqlServerFixture.Run(DayRow(d(0), New Date(2025, 11, CInt(d(1))), d(2), d(3), d(4), d(5), d(6)))
        Next
    End Sub

    ''' <summary>The main menu's item of that name at any depth (Mono's Items.Find does not look into drop-downs), made available.</summary>
    Private Function Menu(ByVal name As String) As ToolStripMenuItem
        Dim it As ToolStripMenuItem = Find(Ui.AllControls(db.Main).OfType(Of MenuStrip)().First().Items, name)
        Assert.True(it IsNot Nothing, "no menu item " & name)
        it.Available = True
        Return it
    End Function

    Private Shared Function Find(ByVal items As ToolStripItemCollection, ByVal name As String) As ToolStripMenuItem
        For Each it As ToolStripMenuItem In items.OfType(Of ToolStripMenuItem)()
            Dim found As ToolStripMenuItem = If(it.Name = name, it, Find(it.DropDownItems, name))
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Shared Function DayRow(ByVal code As String, ByVal day As Date, ByVal work As String, ByVal late As String, ByVal ot1 As String, ByVal ot2 As String, ByVal leave As String) As String
        Dim zeros As String() = {"Late_TimeIn_Break", "Beforce_TimeOut", "Beforce_TimeOut_Break", "ckNo_TimeIn", "ckNo_TimeOut", "OTH3", "OTH4", "OTH5", "OTH6", "OTHB",
            "LeaveI2", "LeaveD2", "LeaveI3", "LeaveD3", "LeaveI4", "LeaveD4", "LeaveI5", "LeaveD5", "TLeaveI", "C_DayH_D", "C_DayAbs_D", "Day_Food", "Day_Wages",
            "Day_FoodOT", "Day_Food_OverOT", "Beforce_TimeOut_Cut", "C_Late", "C_Beforce", "Special1", "Special2", "Special3", "Special4", "Ck_Day_Dec"}
        Return "INSERT INTO TAM_TimeDay (PersonID, WorkDay, No_ofShift, ShiftCode, TypeOT, C_DayInc_D, Late_TimeIn, Late_TimeIn_Cut, OTH1, OTH2, LeaveI1, LeaveD1, TLeaveD, " & String.Join(", ", zeros) & ") " &
            "SELECT PersonID, '" & day.ToString("yyyy-MM-dd") & "', '1', 'D1', 'N', " &
            work & ", " & late & ", " & late & ", " & ot1 & ", " & ot2 & ", " & leave & ", 0, " & leave & ", " & String.Join(", ", zeros.Select(Function(z) "0")) & " FROM PNT_Person WHERE PersonCode = '" & code & "'"
    End Function

    <Fact>
    Public Sub The_month_run_sums_the_day_rows_into_the_time_sheet()
        People()
        Ui.Messages.Clear()
        Ui.WhileShown(Of frmProcessMonth)(Sub() Menu("CommandBarButtonItem26").PerformClick(),
            Sub(f)
                f.ccmYear.Value = New Date(2025, 11, 1)
                f.Button1.PerformClick()
                Assert.Contains(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, Ui.Messages)
                f.mccMonth.Value = 11
                f.ccmPeriod.SelectedIndex = 0
                Assert.Equal(New Date(2025, 11, 15), f.ccb_D2.Value.Date)
                f.rdb_IDEmp.Checked = True
                f.txtEmp.Text = "MR001,MR002"
                Ui.Messages.Clear()
                f.Button1.PerformClick()
                Assert.Equal(TMsg.ประมวลผลวันทำงานสรุปต่องวดเสร็จเรียบร้อย, Ui.Messages.Last())
            End Sub)
        Dim t As DataTable = SqlServerFixture.Table("SELECT PNT_Person.PersonCode, StatusType, WorkD, WorkH, OT1N_H, OT2N_H, OT2N_M, LateM, L1, LeaveIM FROM TAP_TimeSheet INNER JOIN PNT_Person ON TAP_TimeSheet.PersonID = PNT_Person.PersonID " &
            "WHERE TSYear = '2025' AND TSMonth = '11' AND TSPeriod = '1' ORDER BY PNT_Person.PersonCode")
        Assert.Equal({"MR001|N|3|0|2|0|0|15|480", "MR002|N|2|0|0|1|30|30|0"}, t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Take(9))))
    End Sub
End Class
