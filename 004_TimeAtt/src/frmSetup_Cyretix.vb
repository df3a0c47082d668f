''' <summary>
''' The form makes sure the logged-in company has a TAP_Position_Cyretix row for each PNM_Position
''' position, then shows that company's rows for editing. On load, Upposition inserts any missing
''' rows inside a transaction before LoadNavigation reads them. The "Navigation" table in
''' ds_Navigation is the shared state: the grid gexPerson, the move buttons and the N_Hour and
''' O11–O53 text boxes all work on its current row. Toolbar buttons set the add or edit mode in
''' CkAED, and Save pushes pending grid and text box edits back through da_Navigation. A separate
''' dataset holds PNM_Position for the grid's first drop-down.
''' </summary>
Public Class frmSetup_Cyretix
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(ModulClass.adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(ModulClass.adoConn, "", "")
    'Data For Navigation
    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim tmpID As String
    Dim da_ As New Mydata(ModulClass.adoConn, "", "")
    Dim ckcomboEmp As Boolean

    Public Sub Upposition()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The NOT IN subquery restricts the insert to positions this company lacks, so running
            ' it on every load adds only new positions. Example: PNM_Position holds 1, 2, 3 and
            ' company 5 already has 1 and 2, so only (3, 5) is inserted. The company ID is written
            ' in as a literal column so each new row belongs to the logged-in company.
            cExecute.sqlStr = " INSERT INTO  TAP_Position_Cyretix ( PositionID , ID_Company  )  SELECT     PositionID , " & LoginTime.ID_Company & " as ID_Company    FROM    PNM_Position  WHERE     PositionID NOT IN  (SELECT   PositionID  FROM  TAP_Position_Cyretix   Where  ID_Company =  " & LoginTime.ID_Company & "   )  "
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' The insert is undone and the exception is swallowed, so the form still opens with
            ' the rows that already exist.
            cExecute.Rollback()
        End Try

    End Sub
    'ดึงข้อมูลเข้า Dataset NavigatText
    Public Sub LoadNavigation()
        'เคลียร์แถวในตาราง ถ้ามันมี
        Try
            ' Clearing first keeps a reload, such as Cancel, from adding rows on top of old ones.
            ' On the first call the table doesn't exist yet, so Clear fails and the Try absorbs
            ' it.
            ds_Navigation.Tables("Navigation").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT   *  FROM TAP_Position_Cyretix Where ID_Company=" & LoginTime.ID_Company
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        gexPerson.SetDataBinding(ds_Navigation, "Navigation")
    End Sub
    'kiem tra du lieu khi load
    Public Sub CkloadData()
        If ds_Navigation.Tables("Navigation").Rows.Count <= 0 Then
            Exit Sub
        End If
    End Sub
    Public Sub LoadData(ByVal ID As String)
    End Sub
    'tool bar menu
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Tags map to buttons: 1 add, 2 edit, 4 save, 5 cancel, 6–9 first/previous/next/last, 13
        ' close. Tags 3 and 10–12 do nothing.
        Select Case e.Button.Tag
            Case 1 'เพิ่ม
                ToolsBarADE(tlbMenubar, mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = ModulClass.TMsg.สถานะเพิ่ม
            Case 2 'แก้ไข
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = ModulClass.TMsg.สถานะแก้ไข
            Case 3 'ลบ
            Case 4 'save
                ' Rows are written only in add or edit mode, but the completion message shows in
                ' every case.
                If CkAED = "E" OrElse CkAED = "A" Then
                    Call Data_SaveEdit(tmpID)
                    ckEdit = False
                    ckAdd = False
                End If
                MessageBox.Show(ModulClass.TMsg.เสร็จเรียบร้อย, ModulClass.TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5 'cancel
                SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                ' Reloading from the database throws away unsaved changes in the dataset.
                LoadNavigation()
                StatusBarPanel2.Text = ModulClass.TMsg.สถานะปกติ
            Case 6 'first
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8 ' next
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 9 'last
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 10 'Search
            Case 11
            Case 12
            Case 13
                Me.Close()
        End Select

    End Sub
    Function Data_SaveEdit(ByVal id As String) As Boolean

        ' Pending text box and grid edits must be committed into the row before the update.
        ' Otherwise the last edit can be left out of what da_Navigation writes.
        Me.BindingContext(ds_Navigation, "Navigation").EndCurrentEdit()
        gexPerson.UpdateData()
        da_Navigation.UpdateNoTry(ds_Navigation, "Navigation")

    End Function

    Private Sub frmSetup_Cyretix_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Seeding runs before LoadNavigation so that newly added positions appear in the grid.
        Call Upposition()
        ckcomboEmp = False
        LoadNavigation()
        CkloadData()
        SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = ModulClass.TMsg.สถานะปกติ
        Try
            ds_Navigation.Tables("PNM_Position").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT   *  FROM PNM_Position  "
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "PNM_Position", False)
        ' The drop-down's rows live in ds_DataLoad, so they stay apart from the "Navigation" table
        ' that Save writes back.
        CType(gexPerson.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_DataLoad, "PNM_Position")
        T1.Text = LoginTime.OT1
        T2.Text = LoginTime.OT2
        T3.Text = LoginTime.OT3
        T4.Text = LoginTime.OT4
        T5.Text = LoginTime.OT5

        ' These bindings use ds_Navigation with "Navigation." paths, so they share the binding
        ' manager that the move buttons and EndCurrentEdit use. As a result, the boxes follow the
        ' grid's current row.
        N_Hour.DataBindings.Add("Text", ds_Navigation, "Navigation.N_Hour")
        O11.DataBindings.Add("Text", ds_Navigation, "Navigation.O11")
        O12.DataBindings.Add("Text", ds_Navigation, "Navigation.O12")
        O13.DataBindings.Add("Text", ds_Navigation, "Navigation.O13")

        O21.DataBindings.Add("Text", ds_Navigation, "Navigation.O21")
        O22.DataBindings.Add("Text", ds_Navigation, "Navigation.O22")
        O23.DataBindings.Add("Text", ds_Navigation, "Navigation.O23")

        O31.DataBindings.Add("Text", ds_Navigation, "Navigation.O31")
        O32.DataBindings.Add("Text", ds_Navigation, "Navigation.O32")
        O33.DataBindings.Add("Text", ds_Navigation, "Navigation.O33")

        O41.DataBindings.Add("Text", ds_Navigation, "Navigation.O41")
        O42.DataBindings.Add("Text", ds_Navigation, "Navigation.O42")
        O43.DataBindings.Add("Text", ds_Navigation, "Navigation.O43")

        O51.DataBindings.Add("Text", ds_Navigation, "Navigation.O51")
        O52.DataBindings.Add("Text", ds_Navigation, "Navigation.O52")
        O53.DataBindings.Add("Text", ds_Navigation, "Navigation.O53")


    End Sub

    Private Sub O12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles O12.TextChanged

    End Sub
End Class
