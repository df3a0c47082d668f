''' <summary>
''' The user action log: a row UpdateLogfile writes (as main_Win does after login) shows in the log
''' window (main menu CommandBarButtonItem356) with its values, user, company and time.
''' </summary>
<Collection("db")>
Public Class UpdateLogfileTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    <Fact>
    Public Sub A_logged_action_shows_in_the_log_window_with_its_values_user_and_time()
        ModulLogFile.Log_userName = LoginTime.L_User
        ModulLogFile.Log_IDCompany = LoginTime.ID_Company
        ModulLogFile.Log_SyncStatus = "T"
        ModulLogFile.UpdateLogfile("Shift setup", "08:00", "08:30", "LOG01")

        Dim shown As DataTable = Nothing
        Ui.WhileShown(Of LogFile)(Sub() Ui.Click(db.Main, "CommandBarButtonItem356"),
                                  Sub(f) shown = CType(f.gexStatus.DataSource, DataSet).Tables("LogFile").Copy())
        Dim r As DataRow = shown.Select("PersonCode = 'LOG01'").Single()
        Assert.Equal("Shift setup|08:00|08:30|admin|" & LoginTime.ID_Company & "|T", r("EditType") & "|" & r("OldValue") & "|" & r("NewValue") & "|" & r("UserName") & "|" & r("IdCompany") & "|" & r("SyncStatus"))
        Assert.InRange(CDate(r("LUP")), Now.AddMinutes(-1), Now)
    End Sub
End Class
