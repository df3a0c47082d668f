' A form for editing label texts by form key. It fills a navigation grid with each distinct Frm_
' value from TAP_Label, and a detail grid with the label rows for the selected key. Load binds the
' navigation data first and then loads the detail rows. After that, every selection change in the
' navigation grid reloads the detail rows. Toolbar buttons move through the keys, make four text
' columns editable, save the edited rows back through da_Table, or close the form. ck_Loaddata and
' ck_loadFirst control how selection events behave while the form is loading.
Imports Lanvavia.CusImage
Imports Janus.Windows.GridEX
Public Class frmsetUp_Lang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This dataset and adapter hold the distinct form keys shown in gexTree.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' This dataset and adapter hold the label rows for the current key. SaveEditData writes them
    ''' back through da_Table.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' The edit button sets this to "E", and the save button only saves when it holds that value.
    ''' </summary>
    Dim CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String
    Dim dr As DataRow
    ''' <summary>
    ''' ck_Loaddata is 1 while Load runs and 2 afterwards. ck_loadFirst makes sure that only the
    ''' first selection change during Load reloads the detail rows.
    ''' </summary>
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    Dim i As Integer

    Private Sub frmPayroll_process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ck_Loaddata = 1
        ck_loadFirst = False
        FMain.Text = TMsg.ระบบเวลา & " [การตั้งค่า ภาษา]"

        ButtonBar1.Groups(0).ContainerControl.Controls.Add(gexTree)
        gexTree.Dock = DockStyle.Fill
        ' LoadNavigation must run before CkloadData, because CkloadData reads the Navigation table
        ' that it fills.
        LoadNavigation()
        CkloadData()


        SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
        ck_Loaddata = 2

    End Sub
    Public Sub LoadNavigation()
        ' The table is cleared first so that repeated calls do not add the same keys again.
        ds_Navigation.Clear()
        sqlStr = "SELECT DISTINCT Frm_ AS ID " _
        & "   FROM  TAP_Label "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation")
        gexTree.SetDataBinding(ds_Navigation, "Navigation")
    End Sub
    Public Sub _Find(ByVal ID As String)
        da_Navigation.FindNavigation(Me, ID, "ID", "Navigation", ds_Navigation)
    End Sub
    Public Sub CkloadData()

        ' When keys exist, the current navigation row's ID chooses the detail rows and is also
        ' stored in tmpID. Concatenating with "" turns a null column value into a string.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID", "Navigation") & "")
            tmpID = da_Navigation.DS_GetColum(Me, ds_Navigation, "ID", "Navigation") & ""

        Else
            LoadData("")
        End If

    End Sub
    Public Sub LoadData(ByVal ID As String)
        ' On the first call ds_Table has no Label table yet, so Clear fails and the exception is
        ' ignored. On later calls, clearing stops rows from the previous key from building up.
        Try
            ds_Table.Tables("Label").Clear()
        Catch ex As Exception

        End Try
        ' Single quotes are doubled so that a key such as O'Neil becomes O''Neil and stays a
        ' single SQL literal.
        sqlStr = " SELECT  * FROM   TAP_Label  Where  Frm_='" & Replace(ID, "'", "''") & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "Label")
        grd_Detail.SetDataBinding(ds_Table, "Label")

    End Sub
    Private Sub SetGroup()
        Dim grItemA As New GridEXGroup
        ' GroupBy must name an existing gexTree column before this runs.
        grItemA.Column = gexTree.RootTable.Columns(GroupBy)
        grItemA.GroupPrefix = ""
        gexTree.RootTable.Groups.Add(grItemA)

    End Sub
    Private Sub FillterGroup()
        Dim grIt As New GridEXFilterCondition
        grIt.Column = gexTree.RootTable.Columns(GroupBy)
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gexTree.RootTable.Groups.Clear()
    End Sub

    Public Function Data_SaveTime() As Boolean
    End Function
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1

            Case 2
                ' Enters edit mode: the toolbar state changes, CkAED is set, and the four language
                ' text columns become editable.
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                grd_Detail.Tables(0).Columns("Text_Eng").EditType = EditType.TextBox
                grd_Detail.Tables(0).Columns("Text_Laos").EditType = EditType.TextBox
                grd_Detail.Tables(0).Columns("Text_Myanmar").EditType = EditType.TextBox
                grd_Detail.Tables(0).Columns("Text_Cambodia").EditType = EditType.TextBox
            Case 3

            Case 4
                If CkAED = "E" Then
                    SaveEditData()
                End If

            Case 5
                ' Leaves edit mode by making the four text columns read-only again.
                SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, True, False, False, True, "")

                grd_Detail.Tables(0).Columns("Text_Eng").EditType = EditType.NoEdit
                grd_Detail.Tables(0).Columns("Text_Laos").EditType = EditType.NoEdit
                grd_Detail.Tables(0).Columns("Text_Myanmar").EditType = EditType.NoEdit
                grd_Detail.Tables(0).Columns("Text_Cambodia").EditType = EditType.NoEdit
            Case 6
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")

            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")

            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")

            Case 9

                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")

            Case 10

            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select
    End Sub

    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Restores the main window title that Load had extended.
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub gexTree_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTree.SelectionChanged
        ' During Load, only the first selection event reloads the detail rows. After Load sets
        ' ck_Loaddata to 2, every selection change reloads them.
        If ck_Loaddata = 1 Then
            If ck_loadFirst = False Then
                CkloadData()
                ck_loadFirst = True
            End If
        Else
            CkloadData()
        End If


    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If gexTree.Tables(0).ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True Then
            gexTree.Tables(0).ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.False
        Else
            gexTree.Tables(0).ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        End If
    End Sub

    Public Sub SaveEditData()
        ' No is the default button, so pressing Enter cancels the save.
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, _
                         TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' UpdateData commits the cell still being edited into ds_Table. Without it, the Update
        ' call that follows would miss that edit.
        grd_Detail.UpdateData()
        da_Table.Update(ds_Table, "Label")
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ImportLangToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportLangToolStripMenuItem.Click
        ' Opens the import form as a modal dialog, which blocks this form until it closes.
        Dim xFrm As New frmImportLang
        xFrm.ShowDialog()
    End Sub
End Class
