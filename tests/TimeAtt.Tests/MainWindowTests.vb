''' <summary>
''' The main window's jobs: every menu item of frmMain_SyriLio is clicked; each window that opens is closed again.
''' </summary>
<Collection("db")>
Public Class MainWindowTests
    Private ReadOnly db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        Me.db = db
    End Sub

    <Fact>
    Public Sub Every_menu_item_of_the_main_window_opens_and_closes_without_an_error()
        Dim failures As New List(Of String)
        Dim current As String = ""
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(s, e) failures.Add(current & ": " & Describe(e.Exception))
        Dim main As frmMain_SyriLio = db.Main
        Dim closer As New Timer With {.Interval = 200}
        Dim lanvavia As String = IO.Path.GetFullPath("c:/Lanvavia")
        Dim madeFolder As Boolean = False
        Try
            ' The Word/CSV exports write their files into c:\Lanvavia, a folder made at setup
            ' (under Mono the path lands in the working folder).
            madeFolder = Not IO.Directory.Exists(lanvavia)
            IO.Directory.CreateDirectory(lanvavia)
            ' Questions are answered No/Cancel: only opening is tried here.
            Ui.Agree = False

            AddHandler Application.ThreadException, onError
            AddHandler closer.Tick, Sub()
                                        For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If o Is main OrElse o.GetType().Name = "MessageBoxForm" Then Continue For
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

            Dim items As List(Of ToolStripMenuItem) = Ui.AllControls(main).OfType(Of MenuStrip)().SelectMany(Function(m) Ui.Items(m.Items)).ToList()
            Assert.NotEmpty(items)
            For Each it As ToolStripMenuItem In items
                ' CommandBarButtonItem9 closes the main window (Exit).
                If it.DropDownItems.Count > 0 OrElse it.Name = "CommandBarButtonItem9" Then Continue For
                ' CommandBarButtonItem113 opens frmDBF_LUW, which reads dBASE files through the Jet OleDb provider:
                ' Windows only, and its half-made OleDbConnection takes the process down when collected.
                If it.Name = "CommandBarButtonItem113" Then Continue For
                ' sysWebTime hands the web address to the machine's browser (shown only for a user with a web login).
                If it.Name = "sysWebTime" Then Continue For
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
            Ui.Agree = True
            RemoveHandler Application.ThreadException, onError
            For Each o As Form In Application.OpenForms.Cast(Of Form).ToList()
                If o IsNot main Then o.Dispose()
            Next
            If madeFolder Then IO.Directory.Delete(lanvavia, True)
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
End Class
