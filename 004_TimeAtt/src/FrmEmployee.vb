''' <summary>
''' The employees' documents (จัดการเอกสาร, opened from the document path settings): each
''' employee has a folder named by the employee code under the company's document path
''' (DOC_ConfigPathServer.Eva_Paht). The files of the picked employee are listed, opened with a
''' double click, and added through frmAddData by document name.
''' </summary>
Public Class FrmEmployee
    Inherits System.Windows.Forms.Form

    ''' <summary>The customer code the settings screen read (TN_Icom).</summary>
    Public chkcom As String
    Private gexPerson As New Janus.Windows.GridEX.GridEX
    Private WithEvents lstFiles As New ListBox
    Private WithEvents btnAdd As New Button
    Private WithEvents btnClose As New Button
    Private WithEvents txtFind As New TextBox
    Private da As New Mydata(adoConn, "", "")
    Private ds As New DataSet
    Private RootPath As String = ""

    Public Sub New()
        MyBase.New()
        Me.Text = "จัดการเอกสาร"
        Me.ClientSize = New Size(760, 450)
        Dim top As New Panel
        top.Dock = DockStyle.Top
        top.Height = 40
        txtFind.SetBounds(10, 10, 150, 20)
        btnAdd.SetBounds(170, 7, 100, 26)
        btnAdd.Text = "เพิ่มเอกสาร"
        btnClose.SetBounds(280, 7, 80, 26)
        btnClose.Text = "ปิด"
        top.Controls.AddRange(New Control() {txtFind, btnAdd, btnClose})
        lstFiles.Dock = DockStyle.Right
        lstFiles.Width = 280
        gexPerson.Dock = DockStyle.Fill
        gexPerson.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        AddHandler gexPerson.SelectionChanged, AddressOf gexPerson_SelectionChanged
        Me.Controls.Add(gexPerson)
        Me.Controls.Add(lstFiles)
        Me.Controls.Add(top)
    End Sub

    Private Sub FrmEmployee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim p As DataTable = da.GetDataTable("SELECT Eva_Paht FROM DOC_ConfigPathServer WHERE Eva_IDCompany = @c", "Path", New SqlParameter() {New SqlParameter("@c", Val(LoginTime.ID_Company & ""))})
        If p.Rows.Count > 0 Then RootPath = (p.Rows(0)("Eva_Paht") & "").Trim
        LoadPerson()
    End Sub

    Private Sub LoadPerson()
        If ds.Tables.Contains("Person") Then ds.Tables.Remove("Person")
        Dim dt As DataTable = da.GetDataTable(LoginTime.sqlPersonName_Only & LoginTime.sqlForm & LoginTime.L_Wh_NoResig & _
            " and (PNT_Person.PersonCode like @f or PNT_Person.PersonCardID like @f) order by PNT_Person.PersonCode", "Person", _
            New SqlParameter() {New SqlParameter("@f", txtFind.Text.Trim & "%")})
        ds.Tables.Add(dt)
        gexPerson.SetDataBinding(ds, "Person")
        gexPerson.RetrieveStructure()
        ShowFiles()
    End Sub

    ' The folder of the current employee, or "" when no path or employee is set.
    Private Function PersonFolder() As String
        If RootPath = "" OrElse gexPerson.GetRow() Is Nothing Then Return ""
        Dim code As String = gexPerson.GetValue("PersonCode") & ""
        If code.Trim = "" Then Return ""
        Return System.IO.Path.Combine(RootPath, code.Trim)
    End Function

    Private Sub ShowFiles()
        lstFiles.Items.Clear()
        Dim folder As String = PersonFolder()
        If folder = "" OrElse Not System.IO.Directory.Exists(folder) Then Exit Sub
        For Each f As String In System.IO.Directory.GetFiles(folder)
            lstFiles.Items.Add(System.IO.Path.GetFileName(f))
        Next
    End Sub

    Private Sub gexPerson_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowFiles()
    End Sub

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtFind.KeyDown
        If e.KeyCode = Keys.Enter Then LoadPerson()
    End Sub

    Private Sub lstFiles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFiles.DoubleClick
        If lstFiles.SelectedItem Is Nothing Then Exit Sub
        Process.Start(System.IO.Path.Combine(PersonFolder(), lstFiles.SelectedItem.ToString))
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim folder As String = PersonFolder()
        If folder = "" Then
            MsgBox("กรุณาตรวจสอบการตั้งค่าPathการจัดเก็บเอกสาร")
            Exit Sub
        End If
        System.IO.Directory.CreateDirectory(folder)
        Dim f As New frmAddData
        f.PathFile_ = folder
        f.ShowDialog()
        ShowFiles()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
