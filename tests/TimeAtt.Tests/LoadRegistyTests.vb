Imports Microsoft.Win32

''' <summary>
''' Runs on its own because it rewrites the connection settings the database tests use.
''' </summary>
<Collection("settings")>
Public Class LoadRegistyTests
    ''' <summary>Where frmConfig saves (Registry.tg absent: the machine key).</summary>
    Private Shared ReadOnly KeyPath As String = If(ModulClass.Is64Bit(), "Software\Wow6432Node\Tiger\HR", "Software\Tiger\HR")

    <Fact>
    Public Sub Missing_settings_give_non_zero_and_saved_ones_give_the_connection()
        Dim keepSql As String = ModulClass.sqlcon
        Try
            Registry.LocalMachine.DeleteSubKeyTree(KeyPath, False)
            Assert.NotEqual(0, ModulClass.LoadRegisty(False))

            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(KeyPath)
                k.SetValue("TypeDatabase", "1")
                k.SetValue("ServerName", "srv01")
                k.SetValue("DatabaseName", "HRDB")
                k.SetValue("UserID", "hr")
                k.SetValue("Password2", "#" & New MyCrypt().Encrypt("s3cret"))
            End Using
            Assert.Equal(0, ModulClass.LoadRegisty(False))
            Dim b As New SqlConnectionStringBuilder(ModulClass.sqlcon)
            Assert.Equal("srv01", b.DataSource)
            Assert.Equal("HRDB", b.InitialCatalog)
            Assert.Equal("hr", b.UserID)
            Assert.Equal("s3cret", b.Password)
            Assert.Equal(ModulClass.sqlcon, Sys.sqlcon)
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(KeyPath, False)
            ModulClass.adoConn = 1
            ModulClass.sqlcon = keepSql
            Sys.adoConn = 1
            Sys.sqlcon = keepSql
        End Try
    End Sub
End Class

<CollectionDefinition("settings", DisableParallelization:=True)>
Public Class SettingsCollection
End Class
