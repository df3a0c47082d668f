<Collection("db")>
Public Class SettingsTests
    Public Sub New(ByVal db As SqlServerFixture)
        Dim sql As New List(Of String) From {
            "if object_id('PNT_Person') is null create table PNT_Person (PersonID numeric(18,0) primary key, PersonCode nvarchar(50), PersonCardID nvarchar(50), CompanyID int, ResignStatus int, chkDeletePerson int, InitialID int, PositionID int, Cmb1ID int, Cmb2ID int, Cmb3ID int, Cmb4ID int, Cmb5ID int, Cmb6ID int, FnameT nvarchar(50), LnameT nvarchar(50), FnameE nvarchar(50), LnameE nvarchar(50))",
            "if object_id('PNM_Initial') is null create table PNM_Initial (InitialID int primary key, InitialT nvarchar(20), InitialE nvarchar(20))",
            "if object_id('PNM_Position') is null create table PNM_Position (PositionID int primary key, PositionCode nvarchar(20), PositionNameT nvarchar(50), PositionNameE nvarchar(50))",
            "if object_id('TAP_TimSheet_LogWork') is null create table TAP_TimSheet_LogWork (TotalH numeric(18,2) null, PersonID numeric(18,0) null, Y_ int null, M_ int null, P_ int null, Note_ varchar(200) null)",
            "if object_id('TAP_TimSheet_LogWorkOT') is null create table TAP_TimSheet_LogWorkOT (PersonID numeric(18,0) not null primary key, OT varchar(20) null)",
            "if object_id('TAP_DataTime') is null create table TAP_DataTime (PersonID numeric(18,0) primary key, Year_Annal varchar(5) null, Move_Annal_D int null, Move_Annal_H int null, Move_Annal_M int null)",
            "delete from PNT_Person", "delete from TAP_TimSheet_LogWork", "delete from TAP_TimSheet_LogWorkOT", "delete from TAP_DataTime",
            "insert into PNT_Person (PersonID, PersonCode, CompanyID, ResignStatus, chkDeletePerson, FnameT) values (1, 'E001', 1, 1, 1, N'สมชาย')",
            "insert into PNT_Person (PersonID, PersonCode, CompanyID, ResignStatus, chkDeletePerson, FnameT) values (2, 'E002', 1, 1, 1, N'สุดา')",
            "insert into TAP_DataTime (PersonID, Year_Annal, Move_Annal_D, Move_Annal_H, Move_Annal_M) values (1, '2026', 3, 2, 0)",
            "insert into TAP_DataTime (PersonID, Year_Annal, Move_Annal_D, Move_Annal_H, Move_Annal_M) values (2, '2026', 0, 0, 0)"}
        For i As Integer = 1 To 6
            sql.Add("if object_id('PNM_Cmb" & i & "') is null create table PNM_Cmb" & i & " (Cmb" & i & "ID int primary key, Cmb" & i & "Code nvarchar(20), Cmb" & i & "NameT nvarchar(50), Cmb" & i & "NameE nvarchar(50))")
        Next
        SqlServerFixture.Run(sql.ToArray())
        LoginTime.ID_Company = 1
        LoginTime.WH_Person = ""
        LoginTime.Lang_()
        LoginTime.MakeWhere()
    End Sub

    Private Shared Function Rows(ByVal g As Janus.Windows.GridEX.GridEX) As DataTable
        Return CType(g.DataSource, DataSet).Tables("Person")
    End Function

    <Fact>
    Public Sub Monthly_hours_replace_the_periods_row_and_the_OT_setting_is_kept_per_employee()
        Using f As New frmSetLogWork
            f.Show()
            Dim t As DataTable = Rows(f.gexPerson)
            Assert.Equal(2, t.Rows.Count)
            t.Rows(0)("TotalH") = 160 : t.Rows(0)("OT") = "1"
            Assert.Equal("", f.SaveRows())
            Rows(f.gexPerson).Rows(0)("TotalH") = 170 : Rows(f.gexPerson).Rows(0)("OT") = "2"
            Assert.Equal("", f.SaveRows())
            Dim where As String = " where PersonID = 1 and Y_ = " & Now.Year & " and M_ = " & Now.Month & " and P_ = 1"
            Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAP_TimSheet_LogWork" & where)))
            Assert.Equal(170.0, CDbl(SqlServerFixture.Scalar("select TotalH from TAP_TimSheet_LogWork" & where)))
            Assert.Equal("2", SqlServerFixture.Scalar("select OT from TAP_TimSheet_LogWorkOT where PersonID = 1") & "")
            Assert.Equal(0, CInt(SqlServerFixture.Scalar("select count(*) from TAP_TimSheet_LogWork where PersonID = 2")))
        End Using
    End Sub

    <Fact>
    Public Sub Old_year_leave_is_written_for_the_changed_employee_only()
        Using f As New frmSummerOld
            f.Show()
            Rows(f.gexPerson).Rows(1)("Move_Annal_D") = 5
            Assert.Equal("", f.SaveRows())
            Assert.Equal(5, CInt(SqlServerFixture.Scalar("select Move_Annal_D from TAP_DataTime where PersonID = 2")))
            Assert.Equal(3, CInt(SqlServerFixture.Scalar("select Move_Annal_D from TAP_DataTime where PersonID = 1")))
        End Using
    End Sub
End Class
