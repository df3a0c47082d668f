''' <summary>
''' The user's side of the screens: clicks main-menu items, answers the program's message boxes (keeping
''' their texts) and works on a dialog while it is shown.
''' </summary>
Public Module Ui
    ''' <summary>The texts of the message boxes shown so far; a test clears it before its step.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Message boxes are answered with their first button (OK, Yes); False: with their last (Cancel, No).</summary>
    Public Agree As Boolean = True

    Private WithEvents Boxes As New Timer With {.Interval = 100}
    Private m_File As String
    Private ReadOnly m_Since As New Dictionary(Of Form, Date)

    Public Sub Start()
        Boxes.Start()
    End Sub

    Public Sub [Stop]()
        Boxes.Stop()
    End Sub

    Private Sub Boxes_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Boxes.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' a modal window nobody answers would hold the whole run: after five minutes it is cancelled
            If Not f.Visible OrElse Not f.Modal Then
                m_Since.Remove(f)
            ElseIf Not m_Since.ContainsKey(f) Then
                m_Since(f) = Now
            ElseIf Now > m_Since(f).AddMinutes(5) Then
                Messages.Add("left open: " & f.Text)
                f.DialogResult = DialogResult.Cancel
            End If
            If m_File IsNot Nothing AndAlso f.GetType().Name = "DialogForm" AndAlso f.Visible AndAlso TypeOf f.AcceptButton Is Button Then
                Dim name As ComboBox = AllControls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                If name Is Nothing Then Continue For
                name.Text = m_File
                m_File = Nothing
                ' Open/Save after this tick: a message box it shows is then answered by the next one
                f.BeginInvoke(New MethodInvoker(AddressOf CType(f.AcceptButton, Button).PerformClick))
            End If
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Messages.Add(f.GetType().GetField("msgbox_text", flags).GetValue(f) & "")
            Dim buttons As MessageBoxButtons = f.GetType().GetField("msgbox_buttons", flags).GetValue(f)
            Dim has As DialogResult() = {DialogResult.OK}
            Select Case buttons
                Case MessageBoxButtons.OKCancel : has = {DialogResult.OK, DialogResult.Cancel}
                Case MessageBoxButtons.YesNo : has = {DialogResult.Yes, DialogResult.No}
                Case MessageBoxButtons.YesNoCancel : has = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case MessageBoxButtons.RetryCancel : has = {DialogResult.Retry, DialogResult.Cancel}
                Case MessageBoxButtons.AbortRetryIgnore : has = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            End Select
            f.DialogResult = If(Agree, has(0), has(has.Length - 1))
        Next
    End Sub

    ''' <summary>Runs click, which shows a file dialog (Open or Save), and answers it with file, typed into its name box.</summary>
    Public Sub ChooseFile(ByVal file As String, ByVal click As Action)
        m_File = file
        Try
            click()
        Finally
            file = m_File
            m_File = Nothing
        End Try
        Assert.True(file Is Nothing, "no file dialog was shown")
    End Sub

    ''' <summary>The main window's menu item of that name, shown as LoadMain would for this customer.</summary>
    Public Function Item(ByVal main As Form, ByVal name As String) As ToolStripMenuItem
        Dim found As ToolStripMenuItem = AllControls(main).OfType(Of MenuStrip)().SelectMany(Function(m) Items(m.Items)).FirstOrDefault(Function(x) x.Name = name)
        Assert.True(found IsNot Nothing, "no menu item " & name)
        Return found
    End Function

    ''' <summary>The menu items and all that drop down from them (Mono's Items.Find looks only one level down).</summary>
    Public Function Items(ByVal list As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        Dim l As New List(Of ToolStripMenuItem)
        For Each m As ToolStripMenuItem In list.OfType(Of ToolStripMenuItem)()
            l.Add(m)
            l.AddRange(Items(m.DropDownItems))
        Next
        Return l
    End Function

    ''' <summary>The control and all the controls inside it.</summary>
    Public Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Dim l As New List(Of Control) From {c}
        For Each x As Control In c.Controls
            l.AddRange(AllControls(x))
        Next
        Return l
    End Function

    ''' <summary>Clicks the main-menu item (shown first, as LoadMain shows it for the customer it is for).</summary>
    Public Sub Click(ByVal main As Form, ByVal name As String)
        Dim it As ToolStripMenuItem = Item(main, name)
        it.Available = True
        it.PerformClick()
    End Sub

    ''' <summary>Clicks the main-menu item and gives back the window of type T that it opened.</summary>
    Public Function Open(Of T As Form)(ByVal main As Form, ByVal name As String) As T
        Return Opened(Of T)(Sub() Click(main, name), name)
    End Function

    ''' <summary>Clicks the tools panel's button (main menu CommandBarButtonItem31) and gives back the screen it opened.</summary>
    Public Function FromTools(Of T As Form)(ByVal main As Form, ByVal button As String) As T
        Dim tools As frmtoolsconfig = Application.OpenForms.OfType(Of frmtoolsconfig)().FirstOrDefault()
        If tools Is Nothing Then tools = Open(Of frmtoolsconfig)(main, "CommandBarButtonItem31")
        Return Opened(Of T)(AddressOf CType(AllControls(tools).First(Function(c) c.Name = button), Button).PerformClick, button)
    End Function

    Private Function Opened(Of T As Form)(ByVal click As Action, ByVal name As String) As T
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        click()
        Application.DoEvents()
        Dim f As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(x) Not before.Contains(x))
        Assert.True(f IsNot Nothing, name & " opened no " & GetType(T).Name)
        Return f
    End Function

    ''' <summary>The texts of the message boxes that doIt brought, one a line ("" when none).</summary>
    Public Function Says(ByVal doIt As Action) As String
        Messages.Clear()
        doIt()
        Application.DoEvents()
        Return String.Join(vbLf, Messages)
    End Function

    ''' <summary>Runs a control's protected On... method with e, as the user's key, click or choice raises it.</summary>
    Public Sub Raise(ByVal c As Object, ByVal method As String, ByVal e As EventArgs)
        c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks the (enabled) toolbar button whose Tag is tag (M_Num.mDBType: 1 add, 2 edit, 4 save ...).</summary>
    Public Sub ToolbarClick(ByVal bar As ToolBar, ByVal tag As Integer)
        Dim b As ToolBarButton = bar.Buttons.Cast(Of ToolBarButton).First(Function(x) Val(x.Tag & "") = tag)
        Assert.True(b.Enabled, "toolbar button " & tag & " is disabled")
        Raise(bar, "OnButtonClick", New ToolBarButtonClickEventArgs(b))
    End Sub

    ''' <summary>A property of o by name, public or not (a form's control that the form keeps Friend).</summary>
    Public Function Member(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(o)
    End Function

    ''' <summary>
    ''' Runs open (a click that shows a window of type T, modal or not) and does work on that window while
    ''' it is shown; a modal window still open after the work is cancelled. A failure in work is thrown here.
    ''' Each call has a timer of its own, as Mono does not tick a timer again inside its own tick: a window
    ''' shown inside another's work is found too.
    ''' </summary>
    Public Sub WhileShown(Of T As Form)(ByVal open As Action, ByVal work As Action(Of T))
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim failure As Exception = Nothing, done As Boolean = False
        Dim workOn = Sub(f As T)
                         done = True
                         Try
                             work(f)
                         Catch ex As Exception
                             failure = ex
                         End Try
                     End Sub
        Using timer As New Timer With {.Interval = 150}
            AddHandler timer.Tick, Sub()
                                       Dim f As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                       If f Is Nothing Then Return
                                       ' a message box its Load shows is answered (and the Load ends) before the work
                                       If Application.OpenForms.Cast(Of Form).Any(Function(x) x.Visible AndAlso x.GetType().Name = "MessageBoxForm") Then Return
                                       timer.Stop()
                                       workOn(f)
                                       If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
                                   End Sub
            timer.Start()
            open()
            Application.DoEvents()
        End Using
        If Not done Then
            Dim f As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(x) Not before.Contains(x))
            Assert.True(f IsNot Nothing, "no " & GetType(T).Name & " was shown")
            workOn(f)
        End If
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The rows a report window shows for table (its own grid in the Crystal stand-in's viewer).</summary>
    Public Function Shown(ByVal view As Form, ByVal table As String) As DataTable
        Dim grid As DataGridView = AllControls(view).OfType(Of DataGridView)().FirstOrDefault(Function(g) g.Parent.Text.StartsWith(table & " ("))
        Assert.True(grid IsNot Nothing, "the report was handed no " & table)
        Return CType(grid.DataSource, DataTable)
    End Function

    ''' <summary>The SQL that finds the PersonID of the employee with that code.</summary>
    Public Function Id(ByVal code As String) As String
        Return "(select PersonID from PNT_Person where PersonCode = '" & code & "')"
    End Function

    ''' <summary>The CPerson ODBC data source that the merges and the report control read: FreeTDS (tdsodbc) at the fixture's server.</summary>
    Public Sub UseDataSource()
        Dim b As New SqlConnectionStringBuilder(Sys.sqlcon)
        Dim driver As String = IO.Directory.GetDirectories("/usr/lib").Select(Function(d) IO.Path.Combine(d, "odbc", "libtdsodbc.so")).FirstOrDefault(AddressOf IO.File.Exists)
        Assert.True(driver IsNot Nothing, "the FreeTDS ODBC driver (tdsodbc) is not installed")
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "timeatt-odbc-" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, "odbc.ini"), "[CPerson]" & vbLf & "Driver=" & driver & vbLf & "Server=" & b.DataSource.Split(","c)(0) & vbLf &
                             "Port=" & b.DataSource.Split(","c)(1) & vbLf & "Database=" & b.InitialCatalog & vbLf & "TDS_Version=7.4" & vbLf)
        IO.File.WriteAllText(IO.Path.Combine(dir, "odbcinst.ini"), "")
        Environment.SetEnvironmentVariable("ODBCINI", IO.Path.Combine(dir, "odbc.ini"))
        Environment.SetEnvironmentVariable("ODBCSYSINI", dir)
    End Sub
End Module
