' Shows per-person bonus rows from TAP_BonusSelrozo for a chosen year, month and period. The rows
' can be narrowed by one of three radio-button filters: all persons, a group-value range or a
' person-code range. Form load fills the navigation list, month table, lookup tables and config
' grid, then wires the radio buttons and range combos so that filter changes end in
' Load_DataOption, which rebuilds the SQL and rebinds gexPerson. Button1 runs _CalBonusSelrozo and
' then reloads the grid. The toolbar walks and deletes TAM_SetDiligent records through
' ds_Navigation, and CkloadData keeps the current record's ID in tmpID for the Delete button.
Partial Public Class frmBonusSelrozo
    Inherits System.Windows.Forms.Form

    'View Information
    Public Sub setOptinClick()
        ' The same two handlers serve all three radio buttons and all four range combos, so
        ' changing any of these controls ends in a grid reload.
        AddHandler Me.rdb_All.Click, AddressOf rdb_Click
        AddHandler Me.rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler Me.rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' This checks the radio button that matches the combo first and only then reloads the grid.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MultiColumnCombo1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        MultiColumnCombo1 = sender
        ' The combo's Name decides its filter mode: the Cm1 pair belongs to the group range and
        ' the Emp pair belongs to the person-code range.
        Select Case MultiColumnCombo1.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()

    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds an extra WHERE fragment from the checked radio button, clears the old tables, then
    ''' requeries TAP_BonusSelrozo joined to persons and rebinds the grid; WH_ builds the same
    ''' fragment.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim WH As String
        Dim ex As Exception
        If Me.rdb_All.Checked = True Then
            WH = ""
        End If
        If Me.rdb_Cm1.Checked = True Then
            ' With group mode chosen but no group picked, the method leaves before anything is
            ' cleared, so the grid keeps its previous rows.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            ' The group value picks the column: group 2 with start 5 and end 9 gives " and
            ' (PNT_Person.Cmb2ID between 5 and 9) ". A group value of 0 or less leaves WH unset,
            ' which concatenates as empty and so adds no group filter.
            If mcc_SelectGroup.Value > 0 Then
                WH = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & (Val(mccS_Cm1.Value & "")) & " and " & (Val(mccE_Cm1.Value & "")) & ") "
            End If
        End If
        If Me.rdb_IDEmp.Checked = True Then
            ' Quotes in the codes are doubled so they stay inside the SQL literal, e.g. O'Neil
            ' becomes 'O''Neil'. Because the comparison is between strings, the range follows the
            ' text order of PersonCode.
            WH = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' On first load the table is not yet in the dataset, so Tables returns Nothing and Clear
        ' throws; the empty Catch lets the reload go on.
        Try
            Me.ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex
        End Try

        Try
            Me.ds_Table.Tables("TAP_BonusSelrozo").Clear()
            Reset()
        Catch ex
        End Try

        ' The INNER JOIN shows only persons who already have a TAP_BonusSelrozo row for this
        ' year, month and period. The grid stays empty until the calculation has run for that
        ' selection. WorkLife is computed against the date in ccb2.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",dbo.date1(StartDate, '" & M_Num.ConvertDate(ccb2.Value.Date) & "') AS WorkLife " & _
            ",PNT_Person.Positionid ,PNT_Person.StartDate, PNT_Person.PassDate,TAP_BonusSelrozo.* " & _
            M_Declared.LoginTime.sqlForm & _
            "  INNER JOIN  TAP_BonusSelrozo ON (PNT_Person.PersonID =  TAP_BonusSelrozo.PersonID and   TAP_BonusSelrozo.Period_ =" & Val(Me.ccmPeriod.Text & "") & " and   TAP_BonusSelrozo.Year_=" & ccmYear.Value.Year & " and TAP_BonusSelrozo.Month_ =" & Val(mccMonth.Value & "") & ")   " & _
            M_Declared.LoginTime.L_Wh & "  " & WH & "   Order by PNT_Person.PersonCode "
        ' The result goes into the TAP_BonusSelrozo table of ds_Table, which is the table the grid
        ' is then bound to.
        Me.da_.GetDataset(Me.ds_Table, sqlStr, "TAP_BonusSelrozo", False)
        gexPerson.SetDataBinding(Me.ds_Table, "TAP_BonusSelrozo")
    End Sub
    ''' <summary>
    ''' Loads the lookup tables the filter combos bind to: person codes into Rdb_IDEmp, six distinct
    ''' group lists into CM1–CM6, and the group choices into TAM_SelectGroup. Only CM1 is bound to
    ''' the range combos here; mcc_SelectGroup_CloseUp swaps in the others, and SetEmp binds the
    ''' employee combos on first use.
    ''' </summary>
    Public Sub Load_DataSelect()
        Dim ex As Exception
        Try
            Me.ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex
        End Try
        ' Uses the same sqlForm and L_Wh as the grid query, so the codes offered come from the
        ' same person set the grid filters.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            Me.ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm1 & M_Declared.LoginTime.L_Wh
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(Me.ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(Me.ds_Table, "CM1")

        Try
            Me.ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm2 & M_Declared.LoginTime.L_Wh
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "CM2", False)

        Try
            Me.ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm3 & M_Declared.LoginTime.L_Wh
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "CM3", False)

        Try
            Me.ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm4 & M_Declared.LoginTime.L_Wh
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "CM4", False)

        Try
            Me.ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm5 & M_Declared.LoginTime.L_Wh
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "CM5", False)

        Try
            Me.ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm6 & M_Declared.LoginTime.L_Wh
        Me.da_Table.GetDataset(Me.ds_Table, sqlStr, "CM6", False)

        'Load_Data Multicolumn 
        LoadTableMaster.TAM_SelectGroup(Me.ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")


    End Sub
    'Navigation
    Public Sub LoadNavigation()
        ' Refills the list of TAM_SetDiligent names for the logged-in company; status panel 5
        ' shows how many rows came back.
        Me.ds_Navigation.Clear()
        Reset()
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & M_Declared.LoginTime.ID_Company & " Order by Diligent_Name"
        Me.da_Navigation.GetDataset(Me.ds_Navigation, sqlStr, "Navigation", False)
        Me.StatusBarPanel5.Text = CStr(Me.ds_Navigation.Tables("Navigation").Rows.Count)
    End Sub
    Public Sub CkloadData()
        ' With no rows, LoadData gets an empty ID, which Val turns into 0, so the query asks for
        ' ID_Diligent=0.
        If Me.ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            Call LoadData("" & Me.da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            Call LoadData("")
        End If
    End Sub

    Public Sub LoadData(ByVal ID As String)
        Me.ds_DataLoad.Clear()
        Reset()
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)
        Me.da_DataLoad.GetDataset(Me.ds_DataLoad, sqlStr, "DataLoad", False)
        If Me.ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
        End If
        ' tmpID is what the toolbar Delete passes to Data_Delete, so it has to follow the current
        ' navigation row.
        tmpID = ID
    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' The button's Tag holds an M_Num.mDBType value. CkAED records the mode for the later
        ' Save: "A" for add, "E" for edit, empty for normal.
        Select Case e.Button.Tag
            Case M_Num.mDBType.Add
                ToolsBarADE(tlbMenubar, M_Num.mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                Me.StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case M_Num.mDBType.Edit
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                Me.StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case M_Num.mDBType.Delete
                If Me.ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                    If Data_Delete(tmpID) = True Then
                        ' The row is dropped from the current binding position only after the
                        ' database delete. AcceptChanges keeps it from staying as a pending
                        ' deletion, and CkloadData then loads whichever row is now current.
                        Me.BindingContext(Me.ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(Me.ds_Navigation, "Navigation").Position)
                        Me.ds_Navigation.AcceptChanges()
                        Call CkloadData()
                    End If
                End If

            Case M_Num.mDBType.Save
                ' Save only sets the mode flags and shows the done message; nothing is written to
                ' the database in this branch.
                If CkAED = "A" Then
                    ckAdd = True
                End If
                If CkAED = "E" Then
                    ckEdit = False
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case M_Num.mDBType.Cancel
                SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                Call LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case M_Num.mDBType.MoveFirst
                Me.da_Navigation.DS_MoveFirst(Me, Me.ds_Navigation, "Navigation")
                Call CkloadData()
            Case M_Num.mDBType.MovePervious
                Me.da_Navigation.DS_MovePervious(Me, Me.ds_Navigation, "Navigation")
                Call CkloadData()
            Case M_Num.mDBType.MoveNext
                Me.da_Navigation.DS_MoveNext(Me, Me.ds_Navigation, "Navigation")
                Call CkloadData()
            Case M_Num.mDBType.MoveLast
                Me.da_Navigation.DS_MoveLast(Me, Me.ds_Navigation, "Navigation")
                Call CkloadData()
            Case M_Num.mDBType.BackUp

            Case M_Num.mDBType.Print

            Case M_Num.mDBType.Refresh

            Case M_Num.mDBType.Close
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Deletes the TAM_SetDiligent row whose ID is Val(id); a non-numeric id becomes 0.
    ''' </summary>
    Public Function Data_Delete(ByVal id As String) As Boolean
        cExecute = New connExecute("")
        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=" & Val(id)
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        Return True
    End Function

    Public Sub SetEmp()
        ' ckcomboEmp makes the binding happen once, on the first click of either employee combo;
        ' form load resets it to False.
        If ckcomboEmp = False Then
            Application.DoEvents()

            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub
    Private Sub frmDiligent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here. Navigation and its current record load first, the dates default to
        ' today, and the month table is bound. The option handlers are attached before
        ' Load_DataSelect fills the combos they watch.
        ckcomboEmp = False
        Call LoadNavigation()
        Call CkloadData()
        ccb2.Value = Now
        ccb1.Value = Now
        CmbAGE.Value = Now
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(Me.ds_Table, "TAM_Month")
        SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()
        Call Load_DataSelect()
        Call _LoadSettingBonusSelrozo()

        ' For process type 10 without money rights, the money columns and Button2 are hidden.
        If M_Declared.LoginTime.TypeProcess = 10 Then
            If M_Declared.LoginTime.S_ckMoney = False Then
                gexPerson.Tables(0).Columns("Salary").Visible = False
                gexPerson.Tables(0).Columns("WorkLife").Visible = False
                gexPerson.Tables(0).Columns("Bonus").Visible = False
                gexPerson.Tables(0).Columns("BonusBase").Visible = False
                Button2.Visible = False
            End If
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' Month and period must both be chosen, but the confirmation is asked before these checks.
        If mccMonth.Text.Trim = "" Then Exit Sub
        If ccmPeriod.Text.Trim = "" Then Exit Sub

        ' The calculation is a direct call on the form's thread, so the two panels are shown and
        ' the form repainted first, then hidden once it returns.
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()
        _CalBonusSelrozo()
        xgp1.Visible = False
        xgp2.Visible = False

        ' The grid lists only persons with a result row for the selection, so reloading here shows
        ' the rows just calculated.
        Call Load_DataOption()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmSetGroupDiligent
        frm.ShowDialog()
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Builds the same fragment as Load_DataOption but does not trim the group text. In group mode
    ''' with no group picked it leaves early and returns Nothing.
    ''' </summary>
    Public Function WH_() As String
        Dim WH As String

        WH = ""
        If Me.rdb_All.Checked = True Then
            WH = ""
        End If
        If Me.rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                Exit Function
            End If
            If mcc_SelectGroup.Value > 0 Then
                WH = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & (Val(mccS_Cm1.Value & "")) & " and " & (Val(mccE_Cm1.Value & "")) & ") "
            End If
        End If
        If Me.rdb_IDEmp.Checked = True Then
            WH = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        Return WH
    End Function
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        ' Both range combos are emptied and rebound to the CM table for the chosen group; for
        ' example, group 3 binds both to CM3, which Load_DataSelect filled.
        If mcc_SelectGroup.Value > 0 Then
            Me.mccS_Cm1.Text = ""
            Me.mccE_Cm1.Text = ""

            Me.mccS_Cm1.DataBindings.Clear()
            Me.mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub

    ''' <summary>
    ''' Period changes are caught both on click and on index change, and each one reloads the grid.
    ''' </summary>
    Private Sub ccmPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New FrmSenTopayroll

        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub

        ' Passes the current year, month text and period text to FrmSenTopayroll with Case_ 9; the
        ' month and period checks above keep it from opening with blanks.
        frm.Y_ = ccmYear.Value
        frm.M_ = mccMonth.Text
        frm.P_ = ccmPeriod.Text
        frm.Case_ = 9
        frm.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

    Private Sub btnSetLeaveindexNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetLeaveindexNo.Click
        Dim frm As New frmSetLeaveindexNo
        frm.ShowDialog()
        ' The config grid is reloaded after the settings dialog closes, so changed rates show at
        ' once.
        Call _LoadConfigBonusSelrozo()
    End Sub
    Private Sub _LoadConfigBonusSelrozo()
        Dim row2 As DataRow
        Dim rows As DataRow

        ' dt keeps its columns across calls. On later calls, adding the same column names throws
        ' and is swallowed, so the schema is built only once and Clear just empties the rows.
        Try : dt.Clear() : Catch ex As Exception : End Try
        Try
            dt.Columns.Add("LeaveType", GetType(String))
            dt.Columns.Add("id_Leave", GetType(Integer))
            dt.Columns.Add("SDay", GetType(Integer))
            dt.Columns.Add("EDay", GetType(Integer))
            dt.Columns.Add("Persent", GetType(Double))
            dt.Columns.Add("ConsiderTopic", GetType(String))
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TAM_ConfigRateBonusSelrozo").Clear()
        Catch ex As Exception
        End Try

        Dim sqlStr As String = "Select * From TAM_ConfigRateBonusSelrozo Where Companyid = " & M_Declared.LoginTime.ID_Company & " "
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigRateBonusSelrozo", False)

        ' Each config row expands into five dt rows, one for each of C1Leave to C5Leave. Each
        ' field is a comma list split into SDay, EDay, Persent and ConsiderTopic, so "0,5,50,A"
        ' gives SDay 0, EDay 5 and Persent 50. A field needs at least four comma parts for the
        ' indexing to succeed.
        For Each row2 In ds_Table.Tables("TAM_ConfigRateBonusSelrozo").Rows

            For i As Integer = 1 To 5
                Dim StrArr() As String = Split(row2("C" & i & "Leave"), ",")

                rows = dt.NewRow : rows("LeaveType") = row2("LeaveType") : rows("id_Leave") = row2("id_Leave") : rows("SDay") = StrArr(0) : rows("EDay") = StrArr(1) : rows("Persent") = StrArr(2) : rows("ConsiderTopic") = StrArr(3) : dt.Rows.Add(rows)
            Next
        Next

        GridEX_ConfigBonusSelrozo.SetDataBinding(dt, "")
    End Sub


End Class
