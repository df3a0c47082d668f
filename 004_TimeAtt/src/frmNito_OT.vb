' Keeps per-company special OT settings and, for each eligible employee and pay period, computes a
' running counter with a matching amount, stored in TAP_DataChie. The settings (ds_Navigation in
' GridEX2) are edited through the toolbar handler, which tracks add or edit mode in CkAED and
' writes back with da_Navigation; Cal looks up the same rows by CodeID. Cal clears the chosen
' year, month and period, then inserts one row per employee by counting OT days between ccb1 and
' ccb2 and continuing the L3 counter from a chosen earlier period. Load_DataOption shows the
' stored rows in gexPerson through an all, group-range or code-range filter, and Save writes grid
' edits of L1, L2, L3 and Money_ back one row at a time. The form's Load handler must run first:
' it loads the settings, the month list and the lookup tables and attaches the filter handlers.
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports Janus.Windows.CalendarCombo
Imports System.Data
Imports Janus.Windows.EditControls
Imports TimeAtt.M_Declared.LoginTime
Public Class frmNito_OT
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Settings rows from TAM_ConfigNito for the current company, shown in GridEX2 and used by Cal
    ''' to look up the thresholds DayAll and DayOT and the amounts M1 to M12, keyed by CodeID.
    ''' </summary>
    Private ds_Navigation As New DataSet
    Private da_Navigation As New Mydata(adoConn, "", "")
    Private LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared working set: the Person list, the stored TAP_DataChie results, the employee and group
    ''' lookup tables, the month list and the CkOTAll scratch table that Cal refills three times per
    ''' person.
    ''' </summary>
    Private ds_Table As New DataSet
    Private da_Table As New Mydata(adoConn, "", "")
    Private ds_DataLoad As New DataSet()
    Private da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set to "A" by toolbar add, "E" by edit and "" by cancel; the save button chooses how to
    ''' write the settings from this value.
    ''' </summary>
    Private CkAED As String '   Control  Save Add  Edit  Delete
    Private ckEdit As Boolean   ' Control ไม่ให้บันทัีกแก้ไข ซ้ำ
    Private ckAdd As Boolean
    Private tmpID As String     'เก็บ ID ไว้ใช้ เมื่อเป็นการ Edit หรือไม่สามารถบันทึกได้
    Private da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' False until either employee range combo is first clicked; SetEmp binds both combos once and
    ''' then sets it, and the Load handler resets it.
    ''' </summary>
    Private ckcomboEmp As Boolean
    ''' <summary>
    ''' Called once from the Load handler; each AddHandler call adds another subscription, so
    ''' calling this again would make every click reload the grid more than once.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    ''' <summary>
    ''' Closing either end of a group range or of an employee range switches the filter mode to
    ''' match that combo, so the reload below uses the range just picked.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Select Case DirectCast(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo).Name
            Case "mccE_Cm1", "mccS_Cm1"
                Me.rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                Me.rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds an extra AND filter from the selected mode, then rereads TAP_DataChie for the chosen
    ''' year, month and period, joined with person data, into gexPerson. Example: group value 3 with
    ''' range 5 to 9 gives "and (PNT_Person.Cmb3ID between 5 and 9)". In all mode, or when the group
    ''' value is not above 0, sqlOption stays Nothing and adds no filter; in group mode with no
    ''' group text the method returns without reloading.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim sqlOption As String
        If rdb_All.Checked = True Then
            sqlOption = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                sqlOption = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") "
            End If
        End If
        If Me.rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so a code containing an apostrophe stays inside the
            ' literal; the range compares codes as text, not as numbers.
            sqlOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' Tables(name) returns Nothing before the first fill, so Clear throws; the catch lets the
        ' first call go on to the fill, and Reset is skipped in that case.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TAP_DataChie").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' L_Wh is followed directly by sqlOption, which begins with "and", so L_Wh has to supply
        ' the WHERE condition; empty period or month text becomes 0 through Val.
        sqlStr = sqlPersonName & _
                ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataChie.* " & sqlForm & _
                "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and   TAP_DataChie.Period_ =" & Val(ccmPeriod.Text & "") & " and   TAP_DataChie.Year_=" & ccmYear.Value.Year & " and TAP_DataChie.Month_ =" & Val(mccMonth.Value & "") & ")   " & L_Wh & "  " & sqlOption & "   Order by PNT_Person.PersonCode "
        da_.GetDataset(ds_Table, sqlStr, "TAP_DataChie", False)
        gexPerson.SetDataBinding(ds_Table, "TAP_DataChie")
    End Sub
    ''' <summary>
    ''' Fills the lookup tables: Rdb_IDEmp for the employee range combos, which SetEmp binds later,
    ''' CM1 to CM6 for each grouping, and TAM_SelectGroup for mcc_SelectGroup. Only CM1 is bound
    ''' here; mcc_SelectGroup_CloseUp rebinds the range combos to "CM" plus the chosen value, so
    ''' these table names have to keep that pattern.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & sqlForm & L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        'แหล่งจ่าย 
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm1 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        'ฝ่าย 
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm2 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        'แผนก
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm3 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        'กอง 
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm4 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        'ประเภทงาน 
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm5 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        'ระดับ
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm6 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ' เรียกเก็บ
    Public Sub LoadNavigation()
        Try
            ds_Navigation.Tables("Navigation").Clear()
            Call Reset()
        Catch
        End Try
        sqlStr = "SELECT  *  from TAM_ConfigNito Where CompanyID=" & ID_Company
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
    End Sub
    Public Sub CkloadData()

    End Sub
    Public Sub LoadData(ByVal ID As String)

    End Sub
    ''' <summary>
    ''' Tag 1 adds, 2 edits, 3 deletes, 4 saves, 5 cancels and 13 closes the form; tags 10 to 12 do
    ''' nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1  ' เพิ่ม
                Call ToolsBarADE(tlbMenubar, mDBType.Add, "")
                ' Adding is switched on only for this step; saving an add or cancelling switches
                ' it off again.
                GridEX2.AllowAddNew = 1
                GridEX2.RootTable.AllowAddNew = 1
                GridEX2.MoveToNewRecord()
                ' The new row gets the current company so that the CompanyID filter in
                ' LoadNavigation reads it back after saving.
                GridEX2.SetValue("CompanyID", ID_Company)
                GridEX2.CurrentColumn = GridEX2.RootTable.Columns(0)
                GridEX2.Focus()
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case 2 '   แก้ไข
                Call SetToolsBar(tlbMenubar, False, False, _
                                False, True, _
                                True, False _
                                , False, False _
                                 , False, False, False, False _
                                  , True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 3
                ' With no settings rows there is no prompt and nothing is deleted.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, _
                                             MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                    'ลบ
                    GridEX2.RootTable.AllowDelete = InheritableBoolean.True
                    ' The current row comes from the form's binding position on the Navigation
                    ' table, and its NameCode is logged before the row is removed.
                    Old_DaTA = ds_Navigation.Tables("Navigation").Rows(BindingContext(ds_Navigation, "Navigation").Position)("NameCode") & ""
                    New_DaTA = ""
                    UpdateLogfile("ลบข้อมูลการตั้งค่าโอทีพิเศษ", Old_DaTA, New_DaTA, "")

                    ' The grid deletes only while deletion is allowed, so the permissions are
                    ' opened just around the call and closed again; Update then sends the removal
                    ' to the database.
                    GridEX2.AllowDelete = InheritableBoolean.True
                    GridEX2.RootTable.AllowDelete = InheritableBoolean.True
                    GridEX2.AllowAddNew = InheritableBoolean.True
                    GridEX2.RootTable.AllowAddNew = InheritableBoolean.True
                    GridEX2.Delete()
                    GridEX2.AllowAddNew = InheritableBoolean.False
                    GridEX2.RootTable.AllowAddNew = InheritableBoolean.False
                    GridEX2.AllowDelete = InheritableBoolean.False
                    GridEX2.RootTable.AllowDelete = InheritableBoolean.False
                    da_Navigation.Update(ds_Navigation, "Navigation")
                    GridEX2.RootTable.AllowDelete = InheritableBoolean.False
                End If
            Case 4  ' บันทึก
                ' In add mode the new settings row is written and the list reloaded; in edit mode
                ' pending grid edits are committed and written. Either way Save then writes the
                ' edits made in gexPerson, so a single click saves both grids.
                If CkAED = "A" Then
                    Call Data_SaveAdd()
                    ckAdd = True
                End If
                If CkAED = "E" Then
                    GridEX2.UpdateData()
                    da_Navigation.Update(ds_Navigation, "Navigation")
                    ckEdit = False
                End If
                Call Save()
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5
                Call SetToolsBar(tlbMenubar, True, True, _
                            True, False, _
                            False, False _
                            , False, False _
                             , False, False, False, False _
                              , True, "")
                GridEX2.AllowAddNew = InheritableBoolean.False
                GridEX2.RootTable.AllowAddNew = InheritableBoolean.False
                ' Clearing and rereading from the database drops any unsaved settings changes
                ' shown in the grid.
                Call LoadNavigation()
                GridEX2.MoveFirst()
                CkAED = ""
                ckEdit = False
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 10, 11, 12

            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Writes back only the TAP_DataChie rows changed in gexPerson; the ModifiedCurrent view leaves
    ''' out unchanged, added and deleted rows. Each row has its own transaction, and a failure rolls
    ''' back that row alone and the loop goes on without a message. When the table holds no rows, or
    ''' has never been loaded, the swallowed exception means nothing is written.
    ''' </summary>
    Public Sub Save()
        Try
            If ds_Table.Tables("TAP_DataChie").Rows.Count > 0 Then
                Dim dvModify As New DataView(ds_Table.Tables("TAP_DataChie"), "", "", DataViewRowState.ModifiedCurrent)
                If dvModify.Count > 0 Then
                    Dim i As Integer = 0
                    For i = 0 To dvModify.Count - 1
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        Try
                            ' The placeholders are positional, so @p1 to @p4 below must keep the
                            ' order L1, L2, L3, Money_; the year, month, period and person key is
                            ' written into the SQL text itself.
                            cmdsqlStr = " Update  TAP_DataChie set " & _
                                          " L1 =? , L2 =?  , L3 =?  , Money_ =? " & _
                                           " Where Year_=" & dvModify.Item(i)("Year_") & _
                                           "   and  Month_ =" & dvModify.Item(i)("Month_") & _
                                           "   and  Period_ =" & dvModify.Item(i)("Period_") & _
                                           "  and   PersonID = " & dvModify.Item(i)("personid")
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.sqlParameter_Value("@p1", "I", Val(dvModify.Item(i)("L1") & ""))
                            cExecute.sqlParameter_Value("@p2", "I", Val(dvModify.Item(i)("L2") & ""))
                            cExecute.sqlParameter_Value("@p3", "I", Val(dvModify.Item(i)("L3") & ""))
                            cExecute.sqlParameter_Value("@p4", "F", Val(dvModify.Item(i)("Money_") & ""))
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                            cExecute = Nothing
                        Catch ex As Exception
                            cExecute.Rollback()
                        End Try
                    Next
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Function Data_Delete(ByVal id As String) As Boolean
    End Function
    Public Function Data_SaveEdit(ByVal id As String) As Boolean
    End Function
    ''' <summary>
    ''' Commits the grid's pending new row, writes it, closes adding, reloads the settings and
    ''' returns to the first row.
    ''' </summary>
    Public Function Data_SaveAdd() As Boolean
        GridEX2.UpdateData()
        da_Navigation.Update(ds_Navigation, "Navigation")
        GridEX2.AllowAddNew = InheritableBoolean.False
        GridEX2.RootTable.AllowAddNew = InheritableBoolean.False
        Call LoadNavigation()
        GridEX2.MoveFirst()
    End Function
    ''' <summary>
    ''' Binding waits until the first click on either combo; DoEvents lets pending window messages
    ''' run before binding.
    ''' </summary>
    Public Sub SetEmp()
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
    ''' <summary>
    ''' Settings are loaded and bound first, the date pickers default to today, the month list is
    ''' bound to both month combos, the toolbar is put in its normal state, and only then are the
    ''' filter handlers attached and the lookup tables loaded.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        Call LoadNavigation()
        GridEX2.SetDataBinding(ds_Navigation, "Navigation")
        Call CkloadData()
        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now
        ccmYearOld.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        mccMonthOld.SetDataBinding(ds_Table, "TAM_Month")
        Call SetToolsBar(tlbMenubar, True, True, _
                           True, False, _
                           False, False _
                           , False, False _
                            , False, False, False, False _
                             , True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        Call setOptinClick()
        Call Load_DataSelect()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, _
                                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' The target month and period and the earlier month and period all have to be filled in;
        ' the year pickers and the OT date range are not checked here.
        If mccMonth.Text.Trim = "" Then Exit Sub

        If ccmPeriod.Text.Trim = "" Then Exit Sub
        If mccMonthOld.Text = "" Then Exit Sub
        If ccmPeriodOld.Text = "" Then Exit Sub
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()
        ' The form stays disabled while Cal runs, and Finally enables it again even after an
        ' exception, though in that case the reload and the hiding of the progress panels are
        ' skipped because the exception carries on upward.
        Me.Enabled = False
        Try
            Call Cal()
        Finally
            Me.Enabled = True
        End Try
        Call Load_DataOption()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Recalculates the selected year, month and period. It clears the stored rows for that period,
    ''' then for each eligible person counts OT days between ccb1 and ccb2, carries the L3 counter
    ''' forward from the earlier period and inserts one TAP_DataChie row. In the arrays, take(0) is
    ''' the amount, take(1) the count of TypeOT 'N' days, take(2) the count of other-type days and
    ''' take(3) the counter; WorkDay(0) stays unused.
    ''' </summary>
    Public Sub Cal()
        Dim dRow_Tap As DataRow
        Dim ck As String
        Dim fVat As String
        Dim total(2) As Long
        Dim take(3) As Double
        Dim WorkDay(2) As Date
        WorkDay(1) = ccb1.Value
        WorkDay(2) = ccb2.Value
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Only current-company persons with a nonzero pay_SundaySolnedex code and both status flags
        ' equal to 1 are calculated. This text is the WHERE part and is wrapped by the next
        ' statement.
        sqlStr = "  Where ( TAP_DataTime.pay_SundaySolnedex >0  )  " & _
                 "  and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & ID_Company & ")  "
        sqlStr = sqlPersonName & " , PNT_Person.StartDate,TAP_DataTime.pay_SundaySolnedex " & _
                 sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                 sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        total(0) = 0
        total(1) = 0
        total(2) = 0

        XtraProgressBar1.BarValue = 0
        total(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")
        Try
            ' The delete covers every person in the target period, not only those returned by the
            ' Person query, so a rerun replaces the whole period. If it fails it is rolled back,
            ' the error is shown and nothing is inserted.
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =" & Val(ccmPeriod.Text & "") & _
                                        " and   Year_=" & ccmYear.Value.Year & _
                                        " and Month_ =" & mccMonth.Value & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ck = ""
        For Each dRow_Tap In ds_Table.Tables("Person").Rows
            total(1) = total(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percentage done: the 3rd of 8 people gives Int(3 / 8 * 100) = 37. The bar is
                ' updated only while it is below BarMax, and total(0) is nonzero whenever the loop
                ' runs.
                XtraProgressBar1.BarValue = Int((total(1) / total(0)) * 100)
                XtraProgressBar1.TextBegin = dRow_Tap("NName") & "... "
                Me.XtraProgressBar1.BarPerformStep(False)
            End If
            take(1) = 0
            take(2) = 0
            take(3) = 0
            take(0) = 0
            fVat = ""
            Try
                ds_Table.Tables("CkOTAll").Clear()
            Catch ex As Exception
            End Try
            ' Counts days rather than hours: a day counts once if any of OTH1 to OTH5 is positive.
            ' This query takes TypeOT 'N' and the next takes every other value; a NULL TypeOT
            ' matches neither under standard SQL null comparison.
            sqlStr = "  select  workday  From  TAM_TimeDay   Where PersonID=  " & dRow_Tap("Personid") & _
                         " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(WorkDay(1)) & "' and '" & ConvertDate(WorkDay(2)) & "')" & _
                         " and  (TAM_TimeDay.OTH1  >0 or  TAM_TimeDay.OTH2  >0 or TAM_TimeDay.OTH3  >0 or TAM_TimeDay.OTH4 >0 or TAM_TimeDay.OTH5 >0) and  TypeOT = 'N'  "
            da_Table.GetDataset(ds_Table, sqlStr, "CkOTAll", False)
            take(1) = ds_Table.Tables("CkOTAll").Rows.Count
            Try
                ds_Table.Tables("CkOTAll").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "  select  workday  From  TAM_TimeDay   Where PersonID=  " & dRow_Tap("Personid") & _
                         " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(WorkDay(1)) & "' and '" & ConvertDate(WorkDay(2)) & "')" & _
                         " and  (TAM_TimeDay.OTH1  >0 or  TAM_TimeDay.OTH2  >0 or TAM_TimeDay.OTH3  >0 or TAM_TimeDay.OTH4 >0 or TAM_TimeDay.OTH5 >0)  and  TypeOT <> 'N' "
            da_Table.GetDataset(ds_Table, sqlStr, "CkOTAll", False)
            take(2) = ds_Table.Tables("CkOTAll").Rows.Count
            Try
                ds_Table.Tables("CkOTAll").Clear()
            Catch ex As Exception
            End Try
            ' The previous counter is read from the earlier period chosen by ccmPeriodOld,
            ' ccmYearOld and mccMonthOld; with no such row take(3) stays 0, so the chain starts
            ' again.
            sqlStr = " select  TAP_DataChie.* from    TAP_DataChie  Where PersonID=  " & dRow_Tap("Personid") & _
                        " and   Period_ =" & Val(ccmPeriodOld.Text & "") & _
                        " and   Year_=" & ccmYearOld.Value.Year & _
                        " and  Month_ =" & Val(mccMonthOld.Value & "")
            da_Table.GetDataset(ds_Table, sqlStr, "CkOTAll", False)
            If ds_Table.Tables("CkOTAll").Rows.Count > 0 Then
                take(3) = Val(ds_Table.Tables("CkOTAll").Rows(0)("L3") & "")
            End If
            Dim dvNavigation As New DataView(ds_Navigation.Tables("Navigation"))
            dvNavigation.Sort = "CodeID"
            ' CodeID in the settings is matched against the employee's pay_SundaySolnedex value.
            ' Find needs the Sort set above and returns -1 when no settings row has that CodeID.
            Dim _find As Integer = dvNavigation.Find(dRow_Tap("pay_SundaySolnedex"))
            ' When no settings row has the person's code, take(3) keeps the earlier L3 unchanged
            ' and the amount stays 0.
            If _find >= 0 Then
                ' Meeting both thresholds extends the chain by one; otherwise it resets to 0.
                ' Example: earlier L3 of 4, with 20 'N' days against a DayAll of 18 and 3 other
                ' days against a DayOT of 2, gives 5 and Money_ from M5. Empty thresholds read as
                ' 0 through Val and always pass.
                If (take(1) >= Val(dvNavigation(_find)("DayAll") & "")) And (take(2) >= Val(dvNavigation(_find)("DayOT") & "")) Then
                    take(3) = take(3) + 1
                Else
                    take(3) = 0
                End If
                ' Capped at 12: an earlier L3 of 12 that qualifies again becomes 13 and then 12,
                ' so it stays on M12. A counter of 0 falls to Case Else with an amount of 0.
                If take(3) >= 12 Then take(3) = 12
                Select Case take(3)
                    Case 1
                        take(0) = Val(dvNavigation(_find)("M1") & "")
                    Case 2
                        take(0) = Val(dvNavigation(_find)("M2") & "")
                    Case 3
                        take(0) = Val(dvNavigation(_find)("M3") & "")
                    Case 4
                        take(0) = Val(dvNavigation(_find)("M4") & "")
                    Case 5
                        take(0) = Val(dvNavigation(_find)("M5") & "")
                    Case 6
                        take(0) = Val(dvNavigation(_find)("M6") & "")
                    Case 7
                        take(0) = Val(dvNavigation(_find)("M7") & "")
                    Case 8
                        take(0) = Val(dvNavigation(_find)("M8") & "")
                    Case 9
                        take(0) = Val(dvNavigation(_find)("M9") & "")
                    Case 10
                        take(0) = Val(dvNavigation(_find)("M10") & "")
                    Case 11
                        take(0) = Val(dvNavigation(_find)("M11") & "")
                    Case 12
                        take(0) = Val(dvNavigation(_find)("M12") & "")
                    Case Else
                        take(0) = 0
                End Select
            End If
            ' Each person gets a separate transaction; a failed insert is rolled back and that
            ' person is skipped silently while the loop continues.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            Try
            ' Columns are filled from the counters: L1 is the 'N' day count, L2 the other-type
            ' count, L3 the new counter, Money_ the amount and Note_ the empty fVat. The
            ' positional placeholders must follow this column order.
            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_," & _
                                               "  L1, Money_, L2 ,Note_ ,L3) " & _
                               " VALUES(?,?,?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", dRow_Tap("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "I", take(1))
            cExecute.sqlParameter_Value("@p6", "F", take(0))
            cExecute.sqlParameter_Value("@p7", "F", take(2))
            cExecute.sqlParameter_Value("@p8", "NV", fVat)
            cExecute.sqlParameter_Value("@p9", "I", take(3))

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Lets the progress bar repaint while the form is disabled.
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fSet As New frmSetGroupDiligent
        fSet.ShowDialog()
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Call CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Returns the same filter text that Load_DataOption builds; in group mode with empty group
    ''' text it returns Nothing.
    ''' </summary>
    Public Function WH_() As String
        Dim sqlOption As String = ""
        If rdb_All.Checked = True Then
            sqlOption = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Function
            If mcc_SelectGroup.Value > 0 Then
                sqlOption = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") "
            End If
        End If
        If Me.rdb_IDEmp.Checked = True Then
            sqlOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Return sqlOption
    End Function

    ''' <summary>
    ''' Choosing a grouping switches to group mode and points both range combos at the CM table for
    ''' that value, e.g. 2 gives CM2; the old range texts are cleared because they belong to the
    ''' previous grouping. The grid is not reloaded here; the next CloseUp on a range combo does
    ''' that.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""

            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub

    ''' <summary>
    ''' Clicking or changing the period, or closing the month list, reloads the grid for the new
    ''' target period.
    ''' </summary>
    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Needs a month and a period; passes the year date, the month text, the period text and a
    ''' fixed Case_ value to the FrmSenTopayroll dialog.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fSumMoney As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        'ปี
        fSumMoney.Y_ = ccmYear.Value
        ' เดือน
        fSumMoney.M_ = mccMonth.Text
        'งวด
        fSumMoney.P_ = ccmPeriod.Text
        fSumMoney.Case_ = 22
        fSumMoney.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fSet As New frmsetSpeciaNito
        fSet.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exits when TAP_DataChie has never been loaded; the export dialog receives a copy of the
    ''' table together with the gexPerson grid, so later reloads here do not change what it exports.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fExport As New frmExportProcess
        If ds_Table.Tables("TAP_DataChie") Is Nothing Then Exit Sub
        fExport.ds_.Tables.Add(ds_Table.Tables("TAP_DataChie").Copy)
        fExport.gdxExport = gexPerson
        ckTE()
        fExport.Old_DaTA_ = "Export Excel"
        fExport.New_DaTA_ = Me.Name
        fExport.ShowDialog()
        fExport.Dispose()
        ckTh()
    End Sub
End Class
