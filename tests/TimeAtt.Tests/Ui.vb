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
    Private WithEvents Dialogs As New Timer With {.Interval = 150}
    Private m_Work As Action(Of Form)
    Private m_WorkType As Type
    Private m_Failure As Exception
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

    Private Sub Dialogs_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Dialogs.Tick
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) m_WorkType.IsInstanceOfType(x) AndAlso x.Visible AndAlso x.Modal)
        If f Is Nothing Then Return
        Dialogs.Stop()
        DoWork(f)
        If f.Visible Then f.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub DoWork(ByVal f As Form)
        Dim work As Action(Of Form) = m_Work
        m_Work = Nothing
        Try
            work(f)
        Catch ex As Exception
            m_Failure = ex
        End Try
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
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Click(main, name)
        Application.DoEvents()
        Dim f As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(x) Not before.Contains(x))
        Assert.True(f IsNot Nothing, name & " opened no " & GetType(T).Name)
        Return f
    End Function

    ''' <summary>
    ''' Runs open (a click that shows a window of type T, modal or not) and does work on that window while
    ''' it is shown; a modal window still open after the work is cancelled. A failure in work is thrown here.
    ''' </summary>
    Public Sub WhileShown(Of T As Form)(ByVal open As Action, ByVal work As Action(Of T))
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        m_Work = Sub(f) work(CType(f, T))
        m_WorkType = GetType(T)
        m_Failure = Nothing
        Dialogs.Start()
        Try
            open()
            Application.DoEvents()
        Finally
            Dialogs.Stop()
        End Try
        If m_Work IsNot Nothing Then
            Dim f As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(x) Not before.Contains(x))
            Assert.True(f IsNot Nothing, "no " & GetType(T).Name & " was shown")
            DoWork(f)
        End If
        If m_Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(m_Failure).Throw()
    End Sub
End Module
