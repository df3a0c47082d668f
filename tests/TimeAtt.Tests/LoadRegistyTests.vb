Imports Microsoft.Win32

''' <summary>
''' The program's start reads the connection where frmConfig saves it (ModulClass.LoadRegisty); the
''' run's own settings are put back after.
''' </summary>
<Collection("db")>
Public Class LoadRegistyTests
    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    <Fact>
    Public Sub Missing_settings_give_non_zero_and_saved_ones_give_the_connection()
        Dim kept As Dictionary(Of String, Object) = SqlServerFixture.KeepSettings()
        Try
            Registry.LocalMachine.DeleteSubKeyTree(SqlServerFixture.SettingsKey, False)
            Assert.NotEqual(0, ModulClass.LoadRegisty(False))

            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(SqlServerFixture.SettingsKey)
                k.SetValue("TypeDatabase", "1")
                k.SetValue("ServerName", "srv01")
                k.SetValue("DatabaseName", "HRDB")
                k.SetValue("UserID", "hr")
                k.SetValue("Password2", "#" & New MyCrypt().Encrypt("s3cret"))
            End Using
            Assert.Equal(0, ModulClass.LoadRegisty(False))
            Dim b As New SqlConnectionStringBuilder(ModulClass.sqlcon)
            Assert.Equal("srv01|HRDB|hr|s3cret", b.DataSource & "|" & b.InitialCatalog & "|" & b.UserID & "|" & b.Password)
            Assert.Equal(ModulClass.sqlcon, Sys.sqlcon)
        Finally
            SqlServerFixture.PutBack(kept)
            Assert.Equal(0, ModulClass.LoadRegisty(False))
        End Try
    End Sub
End Class
