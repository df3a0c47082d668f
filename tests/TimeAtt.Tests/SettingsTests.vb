''' <summary>
''' Per-employee settings screens of the main menu, on two employees: the month's work hours with the
''' OT setting (frmSetLogWork) and the annual leave brought over from the old year (frmSummerOld).
''' </summary>
<Collection("db")>
Public Class SettingsTests
    Implements IDisposable
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
        Dim company As Integer = LoginTime.ID_Company
        SqlServerFixture.Run("insert into PNT_Person (PersonCode, CompanyID, ResignStatus, chkDeletePerson, FnameT) values ('ST001', " & company & ", 1, 1, N'สมชาย')",
            "insert into PNT_Person (PersonCode, CompanyID, ResignStatus, chkDeletePerson, FnameT) values ('ST002', " & company & ", 1, 1, N'สุดา')",
            "insert into TAP_DataTime (PersonID, Year_Annal, Move_Annal_D, Move_Annal_H, Move_Annal_M) select PersonID, '2026', 3, 2, 0 from PNT_Person where PersonCode = 'ST001'",
            "insert into TAP_DataTime (PersonID, Year_Annal, Move_Annal_D, Move_Annal_H, Move_Annal_M) select PersonID, '2026', 0, 0, 0 from PNT_Person where PersonCode = 'ST002'")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim people As String = " where PersonID in (select PersonID from PNT_Person where PersonCode in ('ST001', 'ST002'))"
        SqlServerFixture.Run("delete from TAP_TimSheet_LogWork" & people, "delete from TAP_TimSheet_LogWorkOT" & people, "delete from TAP_DataTime" & people,
            "delete from PNT_Person where PersonCode in ('ST001', 'ST002')")
    End Sub

    ''' <summary>The grid's row of the employee.</summary>
    Private Shared Function Row(ByVal g As Janus.Windows.GridEX.GridEX, ByVal code As String) As DataRow
        Return CType(g.DataSource, DataSet).Tables("Person").Select("PersonCode = '" & code & "'").Single()
    End Function

    ''' <summary>Clicks Save and gives back the message it shows.</summary>
    Private Shared Function Save(ByVal button As Button) As String
        Ui.Messages.Clear()
        button.PerformClick()
        Return String.Join("|", Ui.Messages)
    End Function

    Private Shared Function Value(ByVal sql As String, ByVal code As String) As String
        Return SqlServerFixture.Scalar(sql & " (select PersonID from PNT_Person where PersonCode = '" & code & "')") & ""
    End Function

    <Fact>
    Public Sub Monthly_hours_replace_the_periods_row_and_the_OT_setting_is_kept_per_employee()
        Ui.WhileShown(Of frmSetLogWork)(Sub() Ui.Click(db.Main, "CommandBarButtonItem259"),
                                        Sub(f)
                                            Row(f.gexPerson, "ST001")("TotalH") = 160 : Row(f.gexPerson, "ST001")("OT") = "1"
                                            Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Save(f.btnSave))
                                            Row(f.gexPerson, "ST001")("TotalH") = 170 : Row(f.gexPerson, "ST001")("OT") = "2"
                                            Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Save(f.btnSave))
                                        End Sub)
        Dim period As String = " Y_ = " & Now.Year & " and M_ = " & Now.Month & " and P_ = 1 and PersonID ="
        Assert.Equal("1", Value("select count(*) from TAP_TimSheet_LogWork where" & period, "ST001"))
        Assert.Equal(170.0, CDbl(Value("select TotalH from TAP_TimSheet_LogWork where" & period, "ST001")))
        Assert.Equal("2", Value("select OT from TAP_TimSheet_LogWorkOT where PersonID =", "ST001"))
        Assert.Equal("0", Value("select count(*) from TAP_TimSheet_LogWork where PersonID =", "ST002"))
    End Sub

    <Fact>
    Public Sub Old_year_leave_is_written_for_the_changed_employee_only()
        Ui.WhileShown(Of frmSummerOld)(Sub() Ui.Click(db.Main, "CommandBarButtonItem346"),
                                       Sub(f)
                                           Row(f.gexPerson, "ST002")("Move_Annal_D") = 5
                                           Assert.Equal(TMsg.บันทึกเสร็จเรียบร้อย, Save(f.btnSave))
                                       End Sub)
        Assert.Equal("5", Value("select Move_Annal_D from TAP_DataTime where PersonID =", "ST002"))
        Assert.Equal("3", Value("select Move_Annal_D from TAP_DataTime where PersonID =", "ST001"))
    End Sub
End Class
