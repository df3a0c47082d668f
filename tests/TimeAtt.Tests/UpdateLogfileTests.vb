<Collection("db")>
Public Class UpdateLogfileTests
    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    <Fact>
    Public Sub A_log_row_holds_the_action_values_user_company_time_and_sync_status()
        ModulLogFile.Log_userName = "somchai"
        ModulLogFile.Log_IDCompany = 7
        ModulLogFile.Log_SyncStatus = "T"
        Dim before As Date = Now.AddSeconds(-2)
        ModulLogFile.UpdateLogfile("Shift setup", "08:00", "08:30", "E001")

        Dim t As DataTable = New Mydata(1).GetDataTable("select * from TAP_Logfile where PersonCode = 'E001'", "Log")
        Assert.Single(t.Rows)
        Dim r As DataRow = t.Rows(0)
        Assert.Equal("Shift setup|08:00|08:30|somchai|7|T", r("EditType") & "|" & r("OldValue") & "|" & r("NewValue") & "|" & r("UserName") & "|" & r("IdCompany") & "|" & r("SyncStatus"))
        Assert.InRange(CDate(r("LUP")), before, Now.AddSeconds(2))
    End Sub
End Class
