Imports Microsoft.Win32

''' <summary>
''' The main window's jobs: on a database made by the program's schema scripts and its own update (DB_UpdateDB),
''' admin logs in and every menu item of frmMain_SyriLio is clicked; each window that opens is closed again.
''' Runs on database TimeAttMain so the other tests' tables in "timeatt" stay as they are.
''' </summary>
<Collection("db")>
Public Class MainWindowTests
    Public Sub New(ByVal db As SqlServerFixture)
    End Sub

    <Fact>
    Public Sub Every_menu_item_of_the_main_window_opens_and_closes_without_an_error()
        Dim keepSql As String = ModulClass.sqlcon
        Dim failures As New List(Of String)
        Dim current As String = ""
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) failures.Add(current & ": " & Describe(e.Exception))
        Dim main As frmMain_SyriLio = Nothing
        Dim closer As New Timer With {.Interval = 200}
        Dim lanvavia As String = IO.Path.GetFullPath("c:/Lanvavia")
        Dim madeFolder As Boolean = False
        Try
            Dim b As New SqlConnectionStringBuilder(keepSql) With {.InitialCatalog = "TimeAttMain"}
            ModulClass.sqlcon = b.ConnectionString
            Sys.sqlcon = ModulClass.sqlcon
            ' What frmConfig saves for this connection on a configured machine.
            Using k As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Tiger\HR")
                k.SetValue("TypeDatabase", "1")
                k.SetValue("ServerName", b.DataSource)
                k.SetValue("DatabaseName", b.InitialCatalog)
                k.SetValue("UserID", b.UserID)
                k.SetValue("Password2", "#" & New MyCrypt().Encrypt(b.Password))
                k.SetValue("IPAddress", "")
                k.SetValue("ckProgramTimeAuto", "")
                k.SetValue("CkCurrentUser", 0)
                k.SetValue("NO_SET_ODBC", 1)
                k.SetValue("Type_ODBC", 0)
            End Using

            ' The Word/CSV exports write their files into c:\Lanvavia, a folder made at setup
            ' (under Mono the path lands in the working folder).
            madeFolder = Not IO.Directory.Exists(lanvavia)
            IO.Directory.CreateDirectory(lanvavia)

            ' frmUpdateDataBase's update button
            Module_Telrovik.ckLase_UpdateinDataBase = 0
            Call New DB_UpdateDB().UP_DB()

            Using login As New frmLogin_Telrovik
                login.Load_()
                login.txtId_emp.Text = "admin"
                login.txtPass.Text = "admin"
                Assert.True(login.Loginok())
            End Using

            AddHandler Application.ThreadException, onError
            main = New frmMain_SyriLio
            ModulBut.FMain = main
            AddHandler closer.Tick, Sub()
                                        For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If o Is main Then Continue For
                                            Try
                                                o.AutoValidate = AutoValidate.Disable
                                                o.DialogResult = DialogResult.Cancel
                                                o.Close()
                                            Catch ex As Exception
                                                failures.Add(current & " (closing " & o.Name & "): " & Describe(ex))
                                            End Try
                                        Next
                                    End Sub
            closer.Start()
            main.Show()
            Application.DoEvents()

            Dim items As New List(Of ToolStripMenuItem)
            For Each m As MenuStrip In AllControls(main).OfType(Of MenuStrip)()
                For Each it As ToolStripItem In m.Items
                    Collect(it, items)
                Next
            Next
            Assert.NotEmpty(items)
            For Each it As ToolStripMenuItem In items
                ' CommandBarButtonItem9 closes the main window (Exit).
                If it.DropDownItems.Count > 0 OrElse it.Name = "CommandBarButtonItem9" Then Continue For
                ' CommandBarButtonItem113 opens frmDBF_LUW, which reads dBASE files through the Jet OleDb provider:
                ' Windows only, and its half-made OleDbConnection takes the process down when collected.
                If it.Name = "CommandBarButtonItem113" Then Continue For
                current = it.Name & " '" & it.Text & "'"
                ' LoadMain hides items per customer; every item is clicked here.
                it.Available = True
                Try
                    it.PerformClick()
                Catch ex As Exception
                    failures.Add(current & ": " & Describe(ex))
                End Try
                Application.DoEvents()
            Next
        Finally
            closer.Stop()
            RemoveHandler Application.ThreadException, onError
            If main IsNot Nothing Then main.Dispose()
            For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                o.Dispose()
            Next
            If madeFolder Then IO.Directory.Delete(lanvavia, True)
            Registry.CurrentUser.DeleteSubKeyTree("Software\Tiger\HR", False)
            ModulClass.sqlcon = keepSql
            Sys.sqlcon = keepSql
        End Try
        Assert.True(failures.Count = 0, failures.Count & " menu items failed:" & vbLf & String.Join(vbLf, failures))
    End Sub

    Private Shared Function Describe(ByVal ex As Exception) As String
        Dim frame As String = ""
        For Each l As String In If(ex.StackTrace, "").Split(CChar(vbLf))
            If l.Contains("TimeAtt.") AndAlso Not l.Contains("TimeAtt.Tests") Then frame = l.Trim() : Exit For
        Next
        Return ex.GetType().Name & ": " & ex.Message & " @ " & frame
    End Function

    Private Shared Sub Collect(ByVal it As ToolStripItem, ByVal acc As List(Of ToolStripMenuItem))
        Dim m As ToolStripMenuItem = TryCast(it, ToolStripMenuItem)
        If m Is Nothing Then Return
        acc.Add(m)
        For Each c As ToolStripItem In m.DropDownItems
            Collect(c, acc)
        Next
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Dim l As New List(Of Control) From {c}
        For Each x As Control In c.Controls
            l.AddRange(AllControls(x))
        Next
        Return l
    End Function
End Class
