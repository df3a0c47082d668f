' Loads stored payroll rows for one company, month, period and year from tmp_PayrollSTO into the
' gexTime grid, and fills the lookup combos used to choose employee and group ranges. Form load
' binds the month list, sets grid captions from LoginTime, loads the lookup tables and adds a red
' highlight for rows with an empty ckApp. Picking a month or period then calls Load_DATA. Every
' query result goes into the one ds_Table dataset under its own table name, and the sqlStr field
' is reused for each query. Toolbar button tags drive delete, save, record navigation through
' ds_Navigation, and closing.
Partial Public Class frmPayroll_processSTO
    Inherits System.Windows.Forms.Form


    Public Sub AddLabelTime()
    End Sub
    Private Sub AddConditionalFormatting()
        Dim backColor As Color = Color.Red
        Dim condition1 As Janus.Windows.GridEX.GridEXFormatCondition
        Dim Fieldcol() As String
        Dim ic As Integer
    End Sub
    ''' <summary>
    ''' Builds the date range from the chosen month and year, reloads tmpPayroll, and sets the
    ''' toolbar from whether rows already exist; for month 2 of a leap year the range runs from day
    ''' 1 to day 29.
    ''' </summary>
    Public Sub Load_DATA()
        Dim Datstart As Date
        Dim DatEnd As Date
        Dim DatPeriod As Date = ccmYear.Value
        ' mccMonth.Value must hold a month number from 1 to 12, otherwise the DateTime constructor
        ' throws.
        Datstart = New DateTime(DatPeriod.Year, mccMonth.Value, 1)
        ' Form load leaves the four range pickers showing no date; switching IsNullDate off lets
        ' them show the computed range.
        ccb_D1.IsNullDate = False
        ccb_D2.IsNullDate = False
        ccb_M1.IsNullDate = False
        ccb_M2.IsNullDate = False

        ccb_D1.Value = Datstart
        ccb_M1.Value = Datstart
        ' Adding one month and stepping back one day gives the last day of the month whatever its
        ' length, e.g. month 4 ends on day 30.
        DatEnd = Datstart.AddMonths(1)
        DatEnd = DatEnd.AddDays(-1)
        ccb_D2.Value = DatEnd
        ccb_M2.Value = DatEnd
        CrateTable()

        ' The clear is wrapped because tmpPayroll may not exist yet on the first call; the error
        ' is ignored and GetDataset fills the table.
        Try
            ds_Table.Tables("tmpPayroll").Rows.Clear()
        Catch ex As Exception
        End Try
        ' The period comes from Val of the ccmPeriod text, so non-numeric text filters on period
        ' 0.
        sqlStr = ("   select    *  " & _
     "from  tmp_PayrollSTO " & _
   "Where  tmp_PayrollSTO.ID_Company= " & LoginTime.ID_Company & "" & _
 " and  tmp_PayrollSTO.M_ = " & _
   mccMonth.Value & "  AND  tmp_PayrollSTO.P_ = " & _
   Val(ccmPeriod.Text) & _
   " AND  tmp_PayrollSTO.Y_ = " & _
   ccmYear.Value.Year & _
   " Order by Personcode ")


        da_Table.GetDataset(ds_Table, sqlStr, "tmpPayroll", False)
        gexTime.SetDataBinding(ds_Table, "tmpPayroll")

        ' Existing rows turn on only the third and close toolbar flags and disable Button1, the
        ' same state a save leaves; an empty result turns on the fourth flag and enables Button1.
        If ds_Table.Tables("tmpPayroll").Rows.Count > 0 Then
            SetToolsBar(tlbMenubar, False, False, True, False, False, False, False, False, False, False, False, False, True, "")
            Me.Button1.Enabled = False
        Else
            SetToolsBar(tlbMenubar, False, False, False, True, False, False, False, False, False, False, False, False, True, "")
            Me.Button1.Enabled = True
        End If


    End Sub
    Public Sub LoadLang()


    End Sub
    ''' <summary>
    ''' The month lookup is bound before anything reads mccMonth.Value, and ck_Loaddata is 1 during
    ''' setup and 2 once grouping is set.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ccmYear.Value = Now
        Me.ccb_D1.Value = Now
        Me.ccb_M1.Value = Now

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        Me.ccb_D1.IsNullDate = True
        Me.ccb_D2.IsNullDate = True
        Me.ccb_M1.IsNullDate = True
        Me.ccb_M2.IsNullDate = True

        Me.LoadLang()
        ck_Loaddata = 1
        ck_loadFirst = False
        FMain.Text = TMsg.ระบบเวลา & "[" & TMsg.ตรวจสอบข้อมูลดิบ & "]"
        Me.LoadNavigation()
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")

        AddConditionalFormatting()
        GroupBy = "Cmb1NameT"
        ck_Loaddata = 2


        ' The OT and CM column captions are taken from LoginTime settings; each keyed column must
        ' exist in the grid layout for these lookups to succeed.
        With gexTime
            .Tables(0).Columns("OT1").Caption = "โอที " & LoginTime.OT1
            .Tables(0).Columns("OT2").Caption = "โอที " & LoginTime.OT2
            .Tables(0).Columns("OT3").Caption = "โอที " & LoginTime.OT3
            .Tables(0).Columns("OT4").Caption = "โอที " & LoginTime.OT4
            .Tables(0).Columns("OT5").Caption = "โอที " & LoginTime.OT5

            .Tables(0).Columns("CM1").Caption = LoginTime.L_Cmb1
            .Tables(0).Columns("CM2").Caption = LoginTime.L_Cmb2
            .Tables(0).Columns("CM3").Caption = LoginTime.L_Cmb3
            .Tables(0).Columns("CM4").Caption = LoginTime.L_Cmb4
            .Tables(0).Columns("CM5").Caption = LoginTime.L_Cmb5
            .Tables(0).Columns("CM6").Caption = LoginTime.L_Cmb6


        End With

        Load_DataSelect()

        Dim newRow As DataRow
        ' Rows whose ckApp equals the empty string are painted red, color (255, 50, 50).
        Dim fc As Janus.Windows.GridEX.GridEXFormatCondition = New Janus.Windows.GridEX.GridEXFormatCondition(gexTime.RootTable.Columns("ckApp"), Janus.Windows.GridEX.ConditionOperator.Equal, "")
        'Set conditions properties.
        fc.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        'Add condition into FormatConditions collection.
        gexTime.RootTable.FormatConditions.Add(fc)
        Dim captions() As String

    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True

    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp on first use only; ckcomboEmp stays True afterwards,
    ''' so later clicks skip rebinding. DoEvents lets pending UI messages run first.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = True Then Exit Sub
        Application.DoEvents()
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        ckcomboEmp = True

    End Sub


    ''' <summary>
    ''' Each lookup follows the same steps: clear the old table if present and ignore the error if
    ''' not, then refill it under its name from a LoginTime base query plus the L_Wh filter. Only
    ''' CM1 is bound here; CM2 to CM6 stay in ds_Table until mcc_SelectGroup_CloseUp binds one.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            ' FileSystem.Reset closes any files opened through the Visual Basic FileOpen
            ' functions.
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        '---Cmb1-------
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")


        '---cmb2-------
        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        '---cmb3-------
        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '---cmb4-------
        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        '---cmb5-------
        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '---cmb6-------
        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        '-----------------------------------------------
        'PositionID, PositionCode, PositionName
        Try
            ds_Table.Tables("Position").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlPosition & LoginTime.L_Wh & " order by PNM_Position.PositionCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)

        ' Appends a group entry with ID 101 for positions; it needs TAM_SelectGroup already
        ' loaded, and mcc_SelectGroup_CloseUp maps 101 to the Position table.
        dr = ds_Table.Tables("TAM_SelectGroup").NewRow
        dr.Item("ID") = 101
        dr.Item("P_Name") = TMsg.ตำแหน่ง
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(dr)

    End Sub
    Public Sub setOptinClick()

        ' Routes CloseUp of the four range combos to one shared handler.
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    ''' <summary>
    ''' Choosing from a range combo checks the matching radio button, chosen by control Name, so the
    ''' filter mode follows the last combo used.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case CType(mcc, Control).Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub


    ''' <summary>
    ''' Rebinds the group range combos to the chosen group: 101 binds Position, and any other
    ''' positive value n binds table "CMn", e.g. 3 binds CM3. Empty text or a value of 0 or less
    ''' leaves the bindings unchanged.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If CType(mcc_SelectGroup, Control).Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            If mcc_SelectGroup.Value = 101 Then
                ' Text and bindings are cleared before rebinding so a code from the previous table
                ' is not left showing.
                CType(mccS_Cm1, Control).Text = ""
                CType(mccE_Cm1, Control).Text = ""
                CType(mccS_Cm1, Control).DataBindings.Clear()
                CType(mccE_Cm1, Control).DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")
            Else
                CType(mccS_Cm1, Control).Text = ""
                CType(mccE_Cm1, Control).Text = ""
                CType(mccS_Cm1, Control).DataBindings.Clear()
                CType(mccE_Cm1, Control).DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If
        End If
    End Sub


    Public Sub LoadNavigation()
        ds_Navigation.Clear()

    End Sub
    ''' <summary>
    ''' Looks up the record by PersonID in the Navigation table of ds_Navigation; the move buttons
    ''' in tlbMenubar_ButtonClick walk the same table.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)
        da_Navigation.FindNavigation(Me, ID, "PersonID", "Navigation", ds_Navigation, False)

    End Sub
    Public Sub LoadData(ByVal ID As String)
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Tags with no case, or an empty case, do nothing.
        Select Case e.Button.Tag
            Case 1

            Case 2

            Case 3
                ' No is the default button, so pressing Enter cancels; after deleting, Load_DATA
                ' reloads so the grid and toolbar reflect the emptied period.
                If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                Del_()
                Load_DATA()

            Case 4

                Save_()
                ' After saving, the toolbar and Button1 are set to the same state Load_DATA uses
                ' when rows exist.
                SetToolsBar(tlbMenubar, False, False, True, False, False, False, False, False, False, False, False, False, True, "")
                Me.Button1.Enabled = False

            Case 5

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

    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Restores the main window title that form load had extended with this screen's label.
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    ''' <summary>
    ''' Loading needs both month and period; each handler checks the other's value, so they can be
    ''' chosen in either order and Load_DATA runs once both are set.
    ''' </summary>
    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        If Me.ccmPeriod.Text = "" Then Exit Sub
        Load_DATA()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        If CType(Me.mccMonth, Control).Text = "" Then Exit Sub
        If Me.ccmPeriod.Text = "" Then Exit Sub
        Load_DATA()
    End Sub

End Class
