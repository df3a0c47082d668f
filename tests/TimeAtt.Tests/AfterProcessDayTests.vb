''' <summary>
''' The check after the day process (frmAfterProcessDay, main menu CommandBarButtonItem24): the employee tree,
''' an employee's processed days (TAM_TimeDay) over the chosen dates, and the ways on from the days grid.
''' </summary>
<Collection("db")>
Public Class AfterProcessDayTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    ''' <summary>Department AP at each of the six levels, and position AP, for PutEmployee; DropDepartment takes them out.</summary>
    Private Shared Sub PutDepartment()
        For i As Integer = 1 To 6
            SqlServerFixture.Run(String.Format("INSERT INTO PNM_Cmb{0} (Cmb{0}Code, Cmb{0}NameT, Cmb{0}NameE) VALUES ('AP', N'ฝ่ายตรวจ', 'Checks')", i))
        Next
        SqlServerFixture.Run("INSERT INTO PNM_Position (PositionCode, PositionNameT, PositionNameE) VALUES ('AP', N'พนักงาน', 'Staff')")
    End Sub

    Private Shared Sub DropDepartment()
        SqlServerFixture.Run("DELETE FROM PNM_Position WHERE PositionCode = 'AP'")
        For i As Integer = 1 To 6
            SqlServerFixture.Run(String.Format("DELETE FROM PNM_Cmb{0} WHERE Cmb{0}Code = 'AP'", i))
        Next
    End Sub

    ''' <summary>An employee in department AP (each level) and the days the day process saved for him (TAM_TimeDay, the columns its save writes).</summary>
    Private Shared Function PutEmployee(ByVal code As String, ByVal name As String, ByVal ParamArray days() As String) As Decimal
        Dim levels As String = String.Join(", ", Enumerable.Range(1, 6).Select(Function(i) String.Format("(SELECT MAX(Cmb{0}ID) FROM PNM_Cmb{0} WHERE Cmb{0}Code = 'AP')", i)))
        SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, PersonCardID, FnameT, LnameT, CompanyID, chkDeletePerson, ResignStatus, SexID, " &
                             "Cmb1ID, Cmb2ID, Cmb3ID, Cmb4ID, Cmb5ID, Cmb6ID, PositionID) VALUES ('" & code & "', '" & code & "', N'" & name & "', N'ทดสอบ', 1, 1, 1, 1, " &
                             levels & ", (SELECT MAX(PositionID) FROM PNM_Position WHERE PositionCode = 'AP'))")
        Dim id As Decimal = SqlServerFixture.Scalar("SELECT PersonID FROM PNT_Person WHERE PersonCode = '" & code & "'")
        For Each d As String In days
            ' d: "date|in|out|late minutes|OT1 minutes"
            Dim v() As String = d.Split("|"c)
            SqlServerFixture.Run("INSERT INTO TAM_TimeDay (PersonID, WorkDay, No_ofShift, ShiftCode, TimeIN, TimeOut, Late_TimeIn, Beforce_TimeOut, " &
                                 "TypeOT, OTH1, OTH2, OTH3, OTH4, OTH5, OTH6, C_DayInc_D, STin, STout) VALUES (" & id & ", '" & v(0) & "', '1', 'D1', '" &
                                 v(0) & " " & v(1) & "', '" & v(0) & " " & v(2) & "', " & v(3) & ", 0, 'N', " & v(4) & ", 0, 0, 0, 0, 0, 480, '08:00', '17:00')")
        Next
        Return id
    End Function

    ''' <summary>The menu item's form with the employee picked in its tree and his days from first to last shown.</summary>
    Friend Shared Function Days(ByVal main As Form, ByVal personId As Decimal, ByVal first As Date, ByVal last As Date) As frmAfterProcessDay
        Dim f As frmAfterProcessDay = Ui.Open(Of frmAfterProcessDay)(main, "CommandBarButtonItem24")
        Assert.True(f.gexTree.Find(f.gexTree.RootTable.Columns("PersonID"), Janus.Windows.GridEX.ConditionOperator.Equal, personId, -1, 1))
        Ui.Raise(f.gexTree, "OnClick", EventArgs.Empty)
        f.ccbStart.Value = first
        f.ccbEnd.Value = last
        f.Button2.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub The_menu_item_shows_the_chosen_employees_processed_days_and_its_grid_leads_on()
        PutDepartment()
        PutEmployee("AP01", "สมชาย", "2024-03-04|08:15|17:00|15|0")
        Dim b As Decimal = PutEmployee("AP02", "สมหญิง", "2024-03-04|07:55|19:00|0|90", "2024-03-05|08:20|17:10|20|0", "2024-03-09|08:00|17:00|0|0")

        Dim f As frmAfterProcessDay = Nothing
        Try
            ' AP02 picked in the employee tree, and the dates
            f = Days(db.Main, b, #3/4/2024#, #3/8/2024#)
            Assert.StartsWith("AP02", f.lblName.Text)
            Dim rows = f.gexTime.GetRows()
            Assert.Equal({#3/4/2024#, #3/5/2024#}, rows.Select(Function(r) CDate(r.Cells("WorkDay").Value)).ToArray())
            Assert.Equal({90.0, 0.0}, rows.Select(Function(r) CDbl(r.Cells("OTH1").Value)).ToArray())
            Assert.Equal({"0:0", "0:20"}, rows.Select(Function(r) r.Cells("S_Late_TimeIn").Value & "").ToArray())

            ' a code no employee has, typed in the code box: a warning, AP02 stays
            Ui.Messages.Clear()
            f.mcc_PersonID.Text = "ZZ99"
            Ui.Raise(f.mcc_PersonID, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
            Assert.Equal({ModulClass.TMsg.ไม่พบข้อมูลที่ค้นหา}, Ui.Messages)
            Assert.StartsWith("AP02", f.lblName.Text)

            ' the toolbar's first-employee button: AP01 and his one day
            Ui.ToolbarClick(f.tlbMenubar, M_Num.mDBType.MoveFirst)
            Assert.StartsWith("AP01", f.lblName.Text)
            Assert.Equal({#3/4/2024#}, f.gexTime.GetRows().Select(Function(r) CDate(r.Cells("WorkDay").Value)).ToArray())

            ' a menu item of the days grid
            f.MenuItem49.PerformClick()
            Assert.True(f.gexTime.GroupByBoxVisible)

            ' the day's button in the grid runs the day process for that day in test mode: frmCkProcessDay shows what it
            ' worked out, or the run says it found nothing for the day
            Ui.Messages.Clear()
            Dim grid As DataGridView = f.gexTime.Controls.OfType(Of DataGridView).First()
            Dim shown As String = ""
            Using closer As New Timer With {.Interval = 150}
                AddHandler closer.Tick, Sub()
                                            Dim c As frmCkProcessDay = Application.OpenForms.OfType(Of frmCkProcessDay)().FirstOrDefault(Function(x) x.Visible)
                                            If c Is Nothing Then Return
                                            shown = c.lblPerson.Text
                                            c.DialogResult = DialogResult.Cancel
                                        End Sub
                closer.Start()
                Ui.Raise(grid, "OnCellContentClick", New DataGridViewCellEventArgs(grid.Columns("WorkDay").Index, 0))
            End Using
            Assert.True(shown.StartsWith("AP01") OrElse Ui.Messages.Contains("ไม่มีข้อมูล"), shown & " / " & String.Join(" / ", Ui.Messages))
        Finally
            If f IsNot Nothing Then f.Close()
            Dim mine As String = " IN (SELECT PersonID FROM PNT_Person WHERE PersonCode IN ('AP01', 'AP02'))"
            SqlServerFixture.Run("DELETE FROM TAM_TimeDay WHERE PersonID" & mine, "DELETE FROM PNT_Person WHERE PersonCode IN ('AP01', 'AP02')")
            DropDepartment()
        End Try
    End Sub

    <Fact>
    Public Sub A_shift_handed_over_from_the_days_grid_is_the_shift_of_the_giver_looked_up_by_code()
        PutDepartment()
        Dim a As Decimal = PutEmployee("AP03", "สมชาย")
        Dim giver As Decimal = PutEmployee("AP04", "สมศรี")
        PutEmployee("AP05", "สมหญิง")
        ' the giver's plan for March 2024: A1 / A2 on the 4th
        SqlServerFixture.Run("INSERT INTO TAM_Work (Work_Year, work_Month, PersonID, DS4, DB4) VALUES (2024, 3, " & giver & ", 'A1', 'A2')")
        Dim keep As Integer = LoginTime.TypeProcess
        LoginTime.TypeProcess = 46
        Dim f As frmAfterProcessDay = Nothing
        Try
            f = Days(db.Main, a, #3/4/2024#, #3/4/2024#)
            Ui.WhileShown(Of TranferShift)(Sub() f.MenuItem32.PerformClick(),
                Sub(t)
                    t.DateS.Value = #3/4/2024#
                    t.CalendarCombo1.Value = #3/4/2024#
                    t.txtEmp.Text = "AP04"
                    Ui.Raise(t.txtEmp, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                    t.TextBox1.Text = "AP05"
                    Ui.Raise(t.TextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                    t.Button1.PerformClick()
                End Sub)
            Assert.Equal("A1 1", String.Join(",", SqlServerFixture.Table("SELECT Shift, OrderShift FROM TAP_TranferShift WHERE PersonID = " & giver).Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1))))
        Finally
            LoginTime.TypeProcess = keep
            If f IsNot Nothing Then f.Close()
            Dim mine As String = " IN (SELECT PersonID FROM PNT_Person WHERE PersonCode IN ('AP03', 'AP04', 'AP05'))"
            SqlServerFixture.Run("DELETE FROM TAP_TranferShift WHERE PersonID" & mine, "DELETE FROM TAM_Work WHERE PersonID" & mine,
                                 "DELETE FROM PNT_Person WHERE PersonCode IN ('AP03', 'AP04', 'AP05')")
            DropDepartment()
        End Try
    End Sub

    ''' <summary>A second-shift day in the days grid: its day-off tick is written to the month plan's second shift, and the first shift's code stays.</summary>
    <Fact>
    Public Sub The_day_off_tick_of_a_second_shift_day_keeps_the_first_shifts_code()
        PutDepartment()
        Dim id As Decimal = PutEmployee("AP03", "สมศรี", "2024-03-04|08:00|17:00|0|0")
        SqlServerFixture.Run("INSERT INTO TAM_TimeDay (PersonID, WorkDay, No_ofShift, ShiftCode, TypeOT, OTH1, C_DayInc_D) VALUES (" & id & ", '2024-03-04', '2', 'N2', 'H', 0, 0)",
                             "INSERT INTO TAM_Work (Work_Year, work_Month, PersonID, DS4, DB4, CKH4) VALUES (2024, 3, " & id & ", 'D1', 'N2', 1)")
        Dim f As frmAfterProcessDay = Nothing
        Try
            f = Days(db.Main, id, #3/4/2024#, #3/4/2024#)
            ' the second-shift row's day-off tick taken off
            Dim grid As DataGridView = f.gexTime.Controls.OfType(Of DataGridView).First()
            f.gexTime.Row = 1
            f.gexTime.SetValue("Ck_TypeOT", False)
            Ui.Raise(grid, "OnCellEndEdit", New DataGridViewCellEventArgs(grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Ck_TypeOT").Index, 1))
            Dim plan As DataRow = SqlServerFixture.Table("SELECT DS4, DB4, CKH4 FROM TAM_Work WHERE PersonID = " & id).Rows(0)
            Assert.Equal("D1 N2 False", plan(0) & " " & plan(1) & " " & plan(2))
        Finally
            If f IsNot Nothing Then f.Close()
            SqlServerFixture.Run("DELETE FROM TAM_TimeDay WHERE PersonID = " & id, "DELETE FROM TAM_Work WHERE PersonID = " & id,
                                 "DELETE FROM PNT_Person WHERE PersonCode = 'AP03'")
            DropDepartment()
        End Try
    End Sub

    ''' <summary>The service deductions (the days grid's MenuItem28, frmServiceDe): delete takes the row picked in its grid.</summary>
    <Fact>
    Public Sub Deleting_a_service_deduction_takes_the_row_picked_in_its_grid()
        Dim f As frmAfterProcessDay = Nothing
        Dim id As Decimal = PutEmployee("SD01", "สมชาย", "2024-03-04|08:00|17:00|0|0")
        Try
            SqlServerFixture.Run("INSERT INTO TAP_BrilanixDeducService (PersonID, Date_Deduc, Money_Deduc, Memo_) VALUES (" & id & ", '2024-03-04', 100, N'a')",
                                 "INSERT INTO TAP_BrilanixDeducService (PersonID, Date_Deduc, Money_Deduc, Memo_) VALUES (" & id & ", '2024-03-01', 50, N'b')")
            f = Days(db.Main, id, #3/4/2024#, #3/4/2024#)
            Ui.WhileShown(Of frmServiceDe)(Sub() f.MenuItem28.PerformClick(),
                Sub(s)
                    ' newest first: the second row is 1 March
                    s.gexTime.Row = 1
                    s.Button2.PerformClick()
                End Sub)
            Assert.Equal({#3/4/2024#}, SqlServerFixture.Table("SELECT Date_Deduc FROM TAP_BrilanixDeducService WHERE PersonID = " & id).Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0))).ToArray())
        Finally
            If f IsNot Nothing Then f.Close()
            SqlServerFixture.Run("DELETE FROM TAP_BrilanixDeducService WHERE PersonID = " & id, "DELETE FROM TAM_TimeDay WHERE PersonID = " & id,
                                 "DELETE FROM PNT_Person WHERE PersonCode = 'SD01'")
        End Try
    End Sub

    ''' <summary>Type 166's time correction (the days grid's MenuItem40): a code typed over the picked employee's, without Enter, is the one the row is saved under.</summary>
    <Fact>
    Public Sub A_time_correction_is_saved_under_the_code_typed_in_its_box()
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim f As frmAfterProcessDay = Nothing
        Try
            LoginTime.TypeProcess = 166
            Dim a As Decimal = PutEmployee("CT01", "สมชาย", "2024-03-04|08:15|17:00|15|0")
            Dim b As Decimal = PutEmployee("CT02", "สมหญิง")
            f = Days(db.Main, a, #3/4/2024#, #3/4/2024#)
            Ui.Messages.Clear()
            Ui.WhileShown(Of frmChangeTimeInout)(Sub() f.MenuItem40.PerformClick(),
                Sub(c)
                    c.txtEmp.Text = "CT02"
                    c.ccbTimeIn.Text = "08:00" : c.ccbTimeOut.Text = "17:00"
                    c.Button1.PerformClick()
                End Sub)
            Assert.Equal(ModulClass.TMsg.บันทึกเสร็จเรียบร้อย, Ui.Messages.Last())
            Assert.Equal(b, CDec(SqlServerFixture.Scalar("SELECT PersonID FROM TAP_ObmevikTime WHERE Date_ObmevikTime = '2024-03-04'")))
        Finally
            LoginTime.TypeProcess = keepType
            If f IsNot Nothing Then f.Close()
            Dim mine As String = " IN (SELECT PersonID FROM PNT_Person WHERE PersonCode IN ('CT01', 'CT02'))"
            SqlServerFixture.Run("DELETE FROM TAP_ObmevikTime WHERE PersonID" & mine, "DELETE FROM TAM_TimeDay WHERE PersonID" & mine,
                                 "DELETE FROM PNT_Person WHERE PersonCode IN ('CT01', 'CT02')")
        End Try
    End Sub

    ''' <summary>Type 6's punch added by hand (the days grid's MenuItem13, frmAddTimePerson2): saved, encrypted, with the employee's card.</summary>
    <Fact>
    Public Sub A_punch_added_by_hand_for_type_6_is_saved_with_the_card()
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim f As frmAfterProcessDay = Nothing
        Try
            LoginTime.TypeProcess = 6
            f = Days(db.Main, PutEmployee("HP01", "สมชาย", "2024-03-04|08:15|17:00|15|0"), #3/4/2024#, #3/4/2024#)
            Ui.Messages.Clear()
            Ui.WhileShown(Of frmAddTimePerson2)(Sub() f.MenuItem13.PerformClick(),
                Sub(p)
                    p.mkeTime.Text = "07:05"
                    p.Button3.PerformClick()
                End Sub)
            Assert.Empty(Ui.Messages)
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAP_TimeINOut_spa WHERE ID_Card = 'HP01'")))
        Finally
            LoginTime.TypeProcess = keepType
            If f IsNot Nothing Then f.Close()
            SqlServerFixture.Run("DELETE FROM TAP_TimeINOut_spa WHERE ID_Card = 'HP01'", "DELETE FROM TAM_TimeDay WHERE PersonID IN (SELECT PersonID FROM PNT_Person WHERE PersonCode = 'HP01')",
                                 "DELETE FROM PNT_Person WHERE PersonCode = 'HP01'")
        End Try
    End Sub

    ''' <summary>The days grid's MenuItem26 (frmTAP_TmpSpecial): a delete agreed to while the period lists no correction logs no deletion.</summary>
    <Fact>
    Public Sub A_delete_over_an_empty_correction_list_logs_no_deletion()
        Dim logged As String = "SELECT COUNT(*) FROM TAP_Logfile WHERE EditType = N'ลบข้อมูลที่มีการแก้ไขหลังหารประมวล'"
        Dim before As Integer = SqlServerFixture.Scalar(logged)
        Dim f As frmAfterProcessDay = Nothing
        Try
            f = Days(db.Main, PutEmployee("TS01", "สมชาย", "2024-03-04|08:15|17:00|15|0"), #3/4/2024#, #3/4/2024#)
            f.MenuItem26.PerformClick()
            Application.DoEvents()
            Dim s As frmTAP_TmpSpecial = Application.OpenForms.OfType(Of frmTAP_TmpSpecial)().Last()
            Try
                Assert.Equal(0, s.gex.RowCount)
                s.Button1.PerformClick()
            Finally
                s.Close()
            End Try
            Assert.Equal(before, CInt(SqlServerFixture.Scalar(logged)))
        Finally
            If f IsNot Nothing Then f.Close()
            SqlServerFixture.Run("DELETE FROM TAM_TimeDay WHERE PersonID IN (SELECT PersonID FROM PNT_Person WHERE PersonCode = 'TS01')", "DELETE FROM PNT_Person WHERE PersonCode = 'TS01'")
        End Try
    End Sub

    ''' <summary>The days grid's MenuItem37 (frmCkSkill): a skill range added again for the same dates is refused and not reported saved.</summary>
    <Fact>
    Public Sub A_skill_range_added_again_for_its_dates_is_not_reported_saved()
        Dim f As frmAfterProcessDay = Nothing
        Dim id As Decimal = PutEmployee("SK01", "สมชาย", "2024-03-04|08:00|17:00|0|0")
        Try
            f = Days(db.Main, id, #3/4/2024#, #3/4/2024#)
            Ui.Messages.Clear()
            Ui.WhileShown(Of frmCkSkill)(Sub() f.MenuItem37.PerformClick(),
                Sub(s)
                    For n As Integer = 1 To 2
                        s.Button4.PerformClick()
                        s.ccb_S1.Value = #3/1/2024# : s.ccb_S2.Value = #3/31/2024#
                        s.Button1.PerformClick()
                    Next
                End Sub)
            Assert.Equal(2, Ui.Messages.Count)
            Assert.Equal("บันทึกเรียบร้อย", Ui.Messages(0))
            Assert.NotEqual("บันทึกเรียบร้อย", Ui.Messages(1))
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM Tmp_SkillMelveNia WHERE PersonID = " & id)))
        Finally
            If f IsNot Nothing Then f.Close()
            SqlServerFixture.Run("DELETE FROM Tmp_SkillMelveNia WHERE PersonID = " & id, "DELETE FROM TAM_TimeDay WHERE PersonID = " & id,
                                 "DELETE FROM PNT_Person WHERE PersonCode = 'SK01'")
        End Try
    End Sub

    ''' <summary>Type 281's work-time entry (the days grid's MenuItem41, frmCostbyUser): saving the same day and start again warns of the duplicate and does not report a save.</summary>
    <Fact>
    Public Sub A_work_time_saved_again_for_its_day_is_refused_as_a_duplicate()
        Dim keepType As Integer = LoginTime.TypeProcess
        Dim f As frmAfterProcessDay = Nothing
        Try
            LoginTime.TypeProcess = 281
            PutDepartment()
            Dim a As Decimal = PutEmployee("WT01", "สมชาย", "2024-03-04|08:15|17:00|15|0")
            f = Days(db.Main, a, #3/4/2024#, #3/4/2024#)
            Ui.Messages.Clear()
            Ui.WhileShown(Of frmCostbyUser)(Sub() f.MenuItem41.PerformClick(),
                Sub(c)
                    c.mcc_CMID.Value = SqlServerFixture.Scalar("SELECT MAX(Cmb1ID) FROM PNM_Cmb1 WHERE Cmb1Code = 'AP'")
                    c.TS.Text = "08:00" : c.TE.Text = "17:00"
                    c.Button1.PerformClick()
                    c.mcc_CMID.Value = SqlServerFixture.Scalar("SELECT MAX(Cmb1ID) FROM PNM_Cmb1 WHERE Cmb1Code = 'AP'")
                    c.TS.Text = "08:00" : c.TE.Text = "17:00"
                    c.Button1.PerformClick()
                End Sub)
            Assert.Equal({ModulClass.TMsg.บันทึกเสร็จเรียบร้อย, ModulClass.TMsg.มีข้อมูลซ้ำ}, Ui.Messages)
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAP_WorkTeltezo WHERE PersonID = " & a)))
        Finally
            LoginTime.TypeProcess = keepType
            If f IsNot Nothing Then f.Close()
            Dim mine As String = " IN (SELECT PersonID FROM PNT_Person WHERE PersonCode = 'WT01')"
            SqlServerFixture.Run("DELETE FROM TAP_WorkTeltezo WHERE PersonID" & mine, "DELETE FROM TAM_TimeDay WHERE PersonID" & mine,
                                 "DELETE FROM PNT_Person WHERE PersonCode = 'WT01'")
            DropDepartment()
        End Try
    End Sub

    <Fact>
    Public Sub Duplicate_code_check_that_deletes_nothing_leaves_no_connection_open()
        ' Two working records share code DU01 and each has 5 March: none resigned, nothing to delete.
        Dim mine As String = " IN (SELECT PersonID FROM PNT_Person WHERE PersonCode = 'DU01')"
        Dim f As New FrmTestR
        Try
            SqlServerFixture.Run("INSERT INTO PNT_Person (PersonCode, CompanyID, chkDeletePerson, ResignStatus) VALUES ('DU01', 1, 1, 1)",
                                 "INSERT INTO PNT_Person (PersonCode, CompanyID, chkDeletePerson, ResignStatus) VALUES ('DU01', 1, 1, 1)",
                                 "INSERT INTO TAM_TimeDay (PersonID, WorkDay, No_ofShift, ShiftCode, TypeOT, OTH1, C_DayInc_D) SELECT PersonID, '2024-03-05', '1', 'D1', 'N', 0, 0 FROM PNT_Person WHERE PersonID" & mine)
            f.Show()
            f.ccb1.Value = #3/5/2024# : f.ccb2.Value = #3/5/2024#
            f.TextBox1.Text = ">= 2"
            f.Button1.PerformClick()
            f.Button2.PerformClick()
            Assert.Equal(ConnectionState.Closed, ModulClass.cExecute.Connection.State)
            Assert.Equal(2, CInt(SqlServerFixture.Scalar("SELECT COUNT(*) FROM TAM_TimeDay WHERE PersonID" & mine)))
        Finally
            f.Dispose()
            SqlServerFixture.Run("DELETE FROM TAM_TimeDay WHERE PersonID" & mine, "DELETE FROM PNT_Person WHERE PersonCode = 'DU01'")
        End Try
    End Sub
End Class
