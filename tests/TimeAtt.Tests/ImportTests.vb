''' <summary>Probes that reach the screens' row saves, as the Import button does for each row.</summary>
Friend Class AnnualProbe
    Inherits FrmLoadAnnualMic
    Public Function Save(ByVal r As DataRow) As String
        Return SaveRow(r)
    End Function
End Class

Friend Class ScanProbe
    Inherits frmImportTimeJalvodor
    Public Function Save(ByVal r As DataRow) As String
        Return SaveRow(r)
    End Function
End Class

<Collection("db")>
Public Class ImportTests
    Public Sub New(ByVal db As SqlServerFixture)
        SqlServerFixture.Run("if object_id('PNT_Person') is null create table PNT_Person (PersonID numeric(18,0) primary key, PersonCode nvarchar(50), PersonCardID nvarchar(50), CompanyID int, ResignStatus int, chkDeletePerson int, InitialID int, PositionID int, Cmb1ID int, Cmb2ID int, Cmb3ID int, Cmb4ID int, Cmb5ID int, Cmb6ID int, FnameT nvarchar(50), LnameT nvarchar(50), FnameE nvarchar(50), LnameE nvarchar(50))",
            "delete from PNT_Person",
            "insert into PNT_Person (PersonID, PersonCode, PersonCardID, ResignStatus, chkDeletePerson) values (10, 'E010', 'C010', 1, 1)",
            "if object_id('TAP_RefundAnnal') is null create table TAP_RefundAnnal (PersonID numeric(11,0) not null, Year_ int not null, Month_ int not null, Period_ int not null, Status int not null, Money_Refund float null, fL1 nvarchar(50) null, Note_ nvarchar(250) null)",
            "if object_id('TAP_TimeInOut') is null create table TAP_TimeInOut (ID_Card varchar(20) not null, DateInOut datetime not null, ID_SInOut int null, StatusDel bit null, DateI datetime null, UserChange varchar(100) null, MachineNo varchar(10) null, AddMemo varchar(200) null)")
    End Sub

    Private Shared Function Rows(ByVal file As String) As DataTable
        Dim path As String = System.IO.Path.GetTempFileName() & ".csv"
        System.IO.File.WriteAllText(path, file)
        Return frmImportFile.ReadFile(path)
    End Function

    <Fact>
    Public Sub An_annual_refund_amount_goes_on_the_unpaid_row_of_its_period_or_adds_one()
        SqlServerFixture.Run("delete from TAP_RefundAnnal",
            "insert into TAP_RefundAnnal (PersonID, Year_, Month_, Period_, Status, Money_Refund, fL1) values (10, 2026, 12, 1, 0, 100, 'kept')",
            "insert into TAP_RefundAnnal (PersonID, Year_, Month_, Period_, Status, Money_Refund) values (10, 2026, 12, 1, 1, 50)")
        Dim f As New AnnualProbe
        Dim t As DataTable = Rows("code,year,month,period,amount" & vbCrLf & "E010,2026,12,1,1500.5" & vbCrLf & "E010,2026,11,1,700" & vbCrLf & "X999,2026,12,1,1")
        Assert.Equal("", f.Save(t.Rows(0)))
        Assert.Equal("", f.Save(t.Rows(1)))
        Assert.NotEqual("", f.Save(t.Rows(2)))
        Assert.Equal("1500.5|kept", SqlServerFixture.Scalar("select cast(Money_Refund as nvarchar(20)) + '|' + fL1 from TAP_RefundAnnal where Month_ = 12 and Status = 0") & "")
        Assert.Equal(50.0, CDbl(SqlServerFixture.Scalar("select Money_Refund from TAP_RefundAnnal where Month_ = 12 and Status = 1")))
        Assert.Equal(700.0, CDbl(SqlServerFixture.Scalar("select Money_Refund from TAP_RefundAnnal where Month_ = 11")))
    End Sub

    <Fact>
    Public Sub A_scan_from_the_file_is_added_once()
        SqlServerFixture.Run("delete from TAP_TimeInOut")
        Dim f As New ScanProbe
        Dim t As DataTable = Rows("card,date,time,machine" & vbCrLf & "C010,2026-12-01,07.55,M1" & vbCrLf & "C010,2026-12-01,07:55,M1")
        Assert.Equal("", f.Save(t.Rows(0)))
        Assert.Equal("", f.Save(t.Rows(1)))
        Assert.Equal(1, CInt(SqlServerFixture.Scalar("select count(*) from TAP_TimeInOut where ID_Card = 'C010' and DateInOut = '2026-12-01 07:55'")))
    End Sub
End Class
