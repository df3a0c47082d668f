' Calculates, for a chosen year, month and period, a per-person figure of days, paid amount and
' money, and lets the user browse the stored results. On load the form fills its lookup tables
' (months, group ranges, employee codes, diligent settings) into ds_Table, attaches the option and
' combo handlers, and loads the current navigation record. Any change to the month, period, scope
' option or salary-type boxes reruns Load_DataOption, which rebuilds the grid from TAP_DataChie.
' Button1 checks the inputs and calls Cal_Week, which deletes the stored rows for the period and
' inserts one recalculated row per selected person. The toolbar moves through and deletes
' TAM_SetDiligent records through ds_Navigation and tmpID.
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.OleDb


Public Class frmHoliday_Month
    ''' <summary>
    ''' Holds the TAM_SetDiligent list in table "Navigation"; the toolbar move buttons shift the
    ''' current position within it, and CkloadData reads the ID at that position.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared store for the lookup and work tables on this form (Person, CM1 to CM6, Rdb_IDEmp,
    ''' Diligent, TAM_Month, ckLeave, Resign and others); tables are cleared and refilled by name,
    ''' so the names used when filling and binding must match.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set to "A" by the toolbar add button, "E" by edit and "" by cancel.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    ''' <summary>
    ''' ID last passed to LoadData; the toolbar delete removes the TAM_SetDiligent row with this ID,
    ''' so it must follow the current navigation position.
    ''' </summary>
    Dim tmpID As String
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' False until SetEmp first binds the employee-code combos; reset in the Load handler.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Attaches the shared handlers at run time instead of through Handles; it is called once from
    ''' the Load handler, and a second call would attach each handler again so each click would
    ''' reload the grid twice.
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

    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo

        ' The combo's Name decides which scope radio button to tick, so opening a range combo
        ' switches the scope to that option before the grid reloads.
        mcc = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Rebuilds the result grid for the chosen year, month and period, narrowed by the scope option
    ''' and the salary-type boxes.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim wh As String
        Dim ii As Integer
        Dim str As String
        Dim strName As String
        Dim wh_ As String
        Dim W As String
        Dim D1, D2 As Date

        ' If no radio button is checked, wh stays Nothing, which concatenates as an empty string,
        ' so the query then has no scope filter.
        If rdb_All.Checked = True Then wh = ""

        ''''ช่วง กลุ่ม ถึง กลุ่ม''''
        If rdb_Cm1.Checked = True Then
            ' With the group option ticked but no group chosen, the method returns without
            ' touching the grid.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' The group number picks the column; for example group 3 with a range of 5 to 9
                ' gives " and (PNT_Person.Cmb3ID between 5 and 9) ".
                wh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        ''''ช่วง รหัส ถึง รหัส''''
        If rdb_IDEmp.Checked = True Then
            ' Codes are compared as text, and each apostrophe is doubled so that a code containing
            ' one stays inside the quoted literal.
            wh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' Tables("...") returns Nothing for a table not yet filled, so Clear throws on first use;
        ' the empty Catch lets the first load go ahead.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAP_ TAP_DataChie").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        W = ""
        ' A salary-type filter is added only when exactly one box is ticked; with both ticked or
        ' neither, W stays "" and all types are listed.
        If Me.CheckBox1.Checked <> Me.CheckBox2.Checked Then
            If Me.CheckBox1.Checked = True Then
                W = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If Me.CheckBox2.Checked = True Then
                W = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If

        ' The inner join keeps only people who already have a TAP_DataChie row for this period,
        ' year and month, so the grid stays empty for them until Cal_Week has run.
        sqlStr = sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataChie.* " & sqlForm & "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and   TAP_DataChie.Period_ =" & Val(ccmPeriod.Text & "") & " and   TAP_DataChie.Year_=" & ccmYear.Value.Year & " and TAP_DataChie.Month_ =" & Val(mccMonth.Value & "") & ")   " & L_Wh & "  " & wh & W & "   Order by PNT_Person.PersonCode "
        ' This table name must match the one cleared above and the one bound to gexPerson on the
        ' next line.
        da_.GetDataset(ds_Table, sqlStr, "TAP_ TAP_DataChie")
        gexPerson.SetDataBinding(ds_Table, "TAP_ TAP_DataChie")
    End Sub
    ''' <summary>
    ''' Fills each lookup the scope options need; the Load handler calls it once, after
    ''' setOptinClick.
    ''' </summary>
    Public Sub Load_DataSelect()


        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' Employee codes for the two code-range combos; SetEmp binds them later, on first click.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & sqlForm & L_Wh & "  Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = sqlDistinctCm1 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1")
        ' Only CM1 is bound at start; mcc_SelectGroup_CloseUp rebinds both range combos to "CM"
        ' plus the chosen group number, so the six tables must keep the names CM1 to CM6.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = sqlDistinctCm2 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2")

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = sqlDistinctCm3 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3")

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = sqlDistinctCm4 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4")

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = sqlDistinctCm5 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5")

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = sqlDistinctCm6 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6")

        ' Loads the group choices that decide which CM table and which Cmb column the range filter
        ' uses.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        Diligent()
    End Sub

    ''''''''Function Datamaster''''''''

    Public Sub Diligent()

        Try
            ds_Table.Tables("Diligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & ID_Company & " Order by Diligent_Name"

        da_Table.GetDataset(ds_Table, sqlStr, "Diligent")
        ' Supplies the list for the grid's first drop-down, so gexPerson must already have that
        ' drop-down in its layout.
        gexPerson.DropDowns(0).SetDataBinding(ds_Table, "Diligent")
    End Sub

    ''''''function navigation''''''
    Public Sub LoadNavigation()

        ' Clearing the whole DataSet before refilling resets the list the toolbar moves through.
        ds_Navigation.Clear()
        FileSystem.Reset()
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & ID_Company & " Order by Diligent_Name"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation")
        ' Shows how many records were loaded for navigation.
        Me.StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub

    Public Sub CkloadData()
        ' Reads ID_Diligent at the current navigation position; with an empty list LoadData gets
        ' "", which Val turns into 0.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            LoadData("")
        End If
    End Sub
    Public Sub LoadData(ByVal ID As String)

        ds_DataLoad.Clear()
        FileSystem.Reset()
        ' Val turns a blank or non-numeric ID into 0.
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)

        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad")

        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then

        End If
        ' Kept for the toolbar delete, which acts on tmpID instead of re-reading the position.
        Me.tmpID = ID
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Tags 4, 10, 11 and 12 lead to no action here.
        Select Case e.Button.Tag
            Case 1 '' ' เพิ่ม
                ToolsBarADE(tlbMenubar, mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case 2 '' แก้ไข
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 3 '' ลบ
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter
                    ' keeps the record.
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                    '------------Call procdure Delete----------------
                    If Data_Delete(Me.tmpID) = True Then
                        ' Removes the deleted row at the current binding position, so the
                        ' navigation list stays in step without a reload from the database.
                        Me.BindingContext.Item(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext.Item(ds_Navigation, "Navigation").Position)
                        ' AcceptChanges drops the row marked as deleted, so later Rows.Count
                        ' checks no longer include it; CkloadData then loads whichever row the
                        ' position now points at.
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                    '------------Call procdure Delete----------------
                End If
            Case 4 '-------บันทึก
            Case 5 ' ' ยกเลิก
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                ' Reloads the navigation list from the database and discards the add or edit
                ' state.
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6 ' '  แรก
                ' Each move is followed by CkloadData so that tmpID follows the new position.
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7 ' '  ก่อน
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8 ' ' ต่อไป
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 9 ' ' สุดท้าย
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 10 ' ค้นหา
            Case 11 '
            Case 12 '
            Case 13 ' ' ออก
                Me.Close()
        End Select
    End Sub
    Public Function Data_Delete(ByVal id As String) As Boolean
        cExecute = New connExecute
        ' Val turns a non-numeric id into 0.
        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=" & Val(id)
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()

        Return True
    End Function
    Public Function Data_SaveEdit(ByVal id As String) As Boolean

    End Function
    Public Function Data_SaveAdd() As Boolean

    End Function

    ''' <summary>
    ''' Binds the employee-code combos once, on first click, with ckcomboEmp as the guard;
    ''' Load_DataSelect must already have filled Rdb_IDEmp.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            ' DoEvents lets pending window messages run before the binding fills the combos.
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    Private Sub frmHoliday_Month_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ckcomboEmp = False

        ' LoadNavigation must run before CkloadData, which reads the Navigation table it fills.
        LoadNavigation()
        CkloadData()
        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now
        ' TAM_Month is filled before mccMonth is bound to it.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        ' setOptinClick is called only here, so the radio and range-combo handlers are attached
        ' once per form.
        setOptinClick()
        Load_DataSelect()
        LoadConfig()

        ' These captions need the columns Cmb1NameT to Cmb6NameT in gexPerson's layout; the text
        ' comes from LoginTime.L_Cmb1 to L_Cmb6.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6

    End Sub


    ''' <summary>
    ''' Asks for confirmation, checks the month, the period and the three day fields, then runs
    ''' Cal_Week with the form disabled and reloads the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If Me.mccMonth.Text.Trim = "" Then
            Exit Sub
        End If
        If Me.ccmPeriod.Text.Trim = "" Then
            Exit Sub
        End If
        ' The xgp panels are shown before the long calculation and hidden after the grid reloads;
        ' Refresh paints them immediately.
        xgp1.Visible = True
        xgp2.Visible = True
        Refresh()
        ' TextBox1 to TextBox3 give the working days, holidays and maximum paid days that Cal_Week
        ' uses for people who neither start nor resign inside the date range.
        If TextBox1.Text = "" Then
            MessageBox.Show("กรุณากำหนดช่วงวันทำงาน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        If TextBox2.Text = "" Then
            MessageBox.Show("วันหยุดในรอบ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        If TextBox3.Text = "" Then
            MessageBox.Show("วันสูงสุดที่ได้รับเงิน", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        ' Disabling the form blocks further clicks while Cal_Week calls DoEvents in its loop;
        ' Finally re-enables it even if Cal_Week throws.
        Me.Enabled = False
        Try
            Cal_Week()
        Finally
            Me.Enabled = True
        End Try
        ' Reloads the grid so the new TAP_DataChie rows appear.
        Load_DataOption()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Deletes the stored rows for the period, then for each selected person works out the day
    ''' counts over ccb1 to ccb2 (narrowed to the start or resign date), the late, early, leave and
    ''' absent totals, the paid amount and the money, and inserts one TAP_DataChie row.
    ''' </summary>
    Public Sub Cal_Week()
        Dim drP, drC, drGraph As DataRow
        Dim BIn, BOut, OIn, OOt As Date
        Dim D1, D2 As Date
        Dim LE As String
        Dim sql As String
        ' D_(0) holds the person count and D_(1) the number processed so far, for the progress
        ' bar.
        Dim D_() As Long = New Long(2) {}
        Dim P() As Date = New Date(3) {}
        ' Working values per person: 1 late, 2 early, 5 leave, 6 absent, 0 their sum; 7 days in
        ' range, 8 holiday days, 9 maximum paid days; 10 the LoginTime.HP_M or HP_D factor; 11
        ' holiday count plus half-day additions, 12 that count before the additions; 3 rate, 4
        ' paid amount, 13 money.
        Dim Val_() As Double = New Double(13) {}
        Dim C, CC, CC1, W, W1, LW, W2, W3, W4, W5, W6, W7 As String
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        W = ""
        If Me.CheckBox1.Checked <> Me.CheckBox2.Checked Then
            If Me.CheckBox1.Checked = True Then
                W = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If Me.CheckBox2.Checked = True Then
                W = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If
        ' Selects people of the logged-in company with Resignstatus=1 and chkDeletePerson=1 who
        ' have a TAP_DataTime row with ck3G2S=1, filtered by salary type in the same way as
        ' Load_DataOption.
        sqlStr = "  Where ( TAP_DataTime.ck3G2S=1 ) " & W & "   and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "

        sqlStr = sqlPersonName & " ,PNT_Person.StartDate, PNT_Person.TypeProcessSalary , PNT_Person.Salary  " & sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person")
        D_(0) = 0
        D_(1) = 0
        D_(2) = 0
        XtraProgressBar1.BarValue = 0
        D_(0) = ds_Table.Tables("Person").Rows.Count
        '-----------------ลบค่าที่เคยประมวลผล----------------
        cExecute = New connExecute
        Try

            ' This removes every stored result of the ticked salary type for the year, month and
            ' period, not only the employees in the scope options, so a rerun replaces the whole
            ' period for that type. The Person query above ignores the scope options and filters
            ' only by the salary-type boxes.
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =" & Val(ccmPeriod.Text & "") & " and   Year_=" & ccmYear.Value.Year & " and Month_ =" & mccMonth.Value & "  "
            If W <> "" Then cmdsqlStr = cmdsqlStr & " and PersonID IN (SELECT PNT_Person.PersonID FROM PNT_Person WHERE 1=1 " & W & ") "

            ' The delete is committed on its own before the loop starts; if it throws, it is
            ' rolled back and the method returns without inserting anything.
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Exit Sub
        End Try
        '-----------------ลบค่าที่เคยประมวลผล----------------
        Dim Inn As Boolean
        C = ""
        For Each drP In ds_Table.Tables("Person").Rows
            D_(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' For example, the 3rd of 8 people gives Int(0.375 * 100) = 37; with no people the
                ' loop never runs, so D_(0) = 0 is never divided by.
                XtraProgressBar1.BarValue = Int((D_(1) / D_(0)) * 100)
                XtraProgressBar1.TextBegin = drP("NName") & "... "
                XtraProgressBar1.BarPerformStep()
            End If
            ' W is reused from here on as the Note_ value written for each person, and it is empty
            ' at insert time.
            W = ""


            ' P(1) and P(2) start as the chosen range and are narrowed below to the start date or
            ' the resign date.
            P(1) = ccb1.Value
            P(2) = ccb2.Value

            ' Three cases: started inside the range, started before it and resigned inside it, or
            ' neither; each case sets Val_(7), Val_(8), Val_(9) and Val_(11).
            If (drP("StartDate") >= ccb1.Value.Date) And (drP("StartDate") <= ccb2.Value.Date) Then
                P(1) = drP("StartDate")
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                W1 = " and ( TAM_TimeDay.TypeOT = 'HD' ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
                sqlStr = "SELECT Count(WorkDay) as H  From TAM_TimeDay Where Personid=" & drP("personID") & W1
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")
                Try
                    ' Count returns one row; the Catch gives 0 if the value cannot be read.
                    Val_(8) = ds_Table.Tables("ckLeave").Rows(0)("H")
                Catch ex As Exception
                    Val_(8) = 0
                End Try
                Try
                    ds_Table.Tables("Resign").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try
                sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & drP("personID") & " and  (Resigndate   between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
                da_Table.GetDataset(ds_Table, sqlStr, "Resign")
                ' A resign date inside the range ends the period early; Val_(8) above was already
                ' counted up to the original end date.
                If ds_Table.Tables("Resign").Rows.Count > 0 Then
                    P(2) = ds_Table.Tables("Resign").Rows(0)("Resigndate")
                End If
                ' Inclusive day count, plus one extra rest day per full week; for example a start
                ' on the 10th and an end on the 30th give Val_(7) = 21 and Val_(9) = 21 \ 7 = 3,
                ' and with 2 HD days Val_(8) becomes 5. Val_(9) also serves as the maximum paid
                ' days.
                Val_(7) = DateDiff(DateInterval.Day, P(1), P(2)) + 1

                Val_(9) = Val_(7) \ 7
                Val_(8) += Val_(9)


                'วันหยุดในรอบ
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception

                End Try
                ' Counts HD days, plus H days missing a clock-in or a clock-out.
                W3 = " and (((TimeIN IS NULL  OR  TimeOut IS NULL) and TAM_TimeDay.TypeOT = 'H') or TAM_TimeDay.TypeOT = 'HD' ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
                sqlStr = "SELECT Count(WorkDay) as H  From TAM_TimeDay Where Personid=" & drP("personID") & W3
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")
                Try
                    Val_(11) = ds_Table.Tables("ckLeave").Rows(0)("H")
                Catch ex As Exception
                    Val_(11) = 0
                End Try
            Else
                '----------------------------พนักงานออก-----------------------

                Try
                    ds_Table.Tables("Resign").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try
                ' Reached for people who started before the range; if they resigned within it, the
                ' same counts run from P(1) to the resign date.
                sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & drP("personID") & " and  (Resigndate   between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
                da_Table.GetDataset(ds_Table, sqlStr, "Resign")
                If ds_Table.Tables("Resign").Rows.Count > 0 Then
                    P(2) = ds_Table.Tables("Resign").Rows(0)("Resigndate")
                    'วันหยุด
                    Try
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception

                    End Try
                    W1 = " and (  TAM_TimeDay.TypeOT = 'HD' ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
                    sqlStr = "SELECT Count(WorkDay) as H  From TAM_TimeDay Where Personid=" & drP("personID") & W1
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")
                    Try
                        Val_(8) = ds_Table.Tables("ckLeave").Rows(0)("H")
                    Catch ex As Exception
                        Val_(8) = 0
                    End Try
                    Val_(7) = DateDiff(DateInterval.Day, P(1), P(2)) + 1

                    Val_(9) = Val_(7) \ 7
                    Val_(8) += Val_(9)


                    'วันหยุดในรอบ
                    Try
                        ds_Table.Tables("ckLeave").Clear()
                    Catch ex As Exception

                    End Try
                    W3 = " and (((TimeIN IS NULL  OR  TimeOut IS NULL) and TAM_TimeDay.TypeOT = 'H') or TAM_TimeDay.TypeOT = 'HD' ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
                    sqlStr = "SELECT Count(WorkDay) as H  From TAM_TimeDay Where Personid=" & drP("personID") & W3
                    da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")
                    Try
                        Val_(11) = ds_Table.Tables("ckLeave").Rows(0)("H")
                    Catch ex As Exception
                        Val_(11) = 0
                    End Try
                Else
                    'คำนวณจาวัน-ถึงวัน
                    'หาวันทำงาน
                    Try
                        ds_Table.Tables("ckDI").Clear()
                    Catch ex As Exception

                    End Try
                    ' People with no day where C_DayInc_D is above zero get all four counts set to
                    ' 0, so their paid amount ends at 0.
                    W1 = " and  C_DayInc_D >0 and  (TAM_TimeDay.WorkDay between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
                    sqlStr = "SELECT Count(WorkDay) as C  From TAM_TimeDay Where Personid=" & drP("personID") & W1
                    da_Table.GetDataset(ds_Table, sqlStr, "ckDI")
                    If ds_Table.Tables("ckDI").Rows(0)("C") = 0 Then
                        Val_(7) = 0
                        Val_(8) = 0
                        Val_(9) = 0
                        Val_(11) = 0

                    Else
                        ' Otherwise the day figures come from the typed fields, not from the
                        ' dates.
                        Val_(7) = Val(TextBox1.Text & "")
                        Val_(8) = Val(TextBox2.Text & "")
                        Val_(9) = Val(TextBox3.Text & "")
                        Try
                            ds_Table.Tables("ckLeave").Clear()
                        Catch ex As Exception

                        End Try
                        W3 = " and (((TimeIN IS NULL  OR  TimeOut IS NULL) and TAM_TimeDay.TypeOT = 'H') or TAM_TimeDay.TypeOT = 'HD' ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
                        sqlStr = "SELECT Count(WorkDay) as H  From TAM_TimeDay Where Personid=" & drP("personID") & W3
                        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")
                        Try
                            Val_(11) = ds_Table.Tables("ckLeave").Rows(0)("H")
                        Catch ex As Exception
                            Val_(11) = 0
                        End Try
                    End If
                End If


            End If
            ' Snapshot taken before the half-day additions, so Val_(11) - Val_(12) later gives
            ' only those additions, stored as fL6.
            Val_(12) = Val_(11)
            'วันหยุด
            Try
                ds_Table.Tables("TAM_TimeDay").Clear()
            Catch ex As Exception

            End Try
            W1 = " and (  TAM_TimeDay.TypeOT = 'HD' ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
            sqlStr = "SELECT TimeIN,TimeOut  From TAM_TimeDay Where Personid=" & drP("personID") & W1
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay")

            'ตามเวลา
            For Each drC In ds_Table.Tables("TAM_TimeDay").Rows
                ' Each HD row missing a clock-in or a clock-out adds 0.5; a row missing both adds
                ' 1.
                If drC("TimeIN") & "" = "" Then

                    Val_(11) += 0.5


                End If
                If drC("TimeOut") & "" = "" Then
                    Val_(11) += 0.5
                End If
            Next
            'รับเงิน
            '------------พนักงานเข้า-ออก----------
            'วันลา
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            W1 = " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(P(1)) & "' and '" & ConvertDate(P(2)) & "') "
            ' SUM over no rows returns NULL, and assigning DBNull to a Double throws, so each
            ' Catch below falls back to 0.
            sqlStr = "SELECT  sum(Late_TimeIn) as Late , sum(Beforce_TimeOut) as Early , sum(TLeaveI+TLeaveD) as Leave, sum(C_DayAbs_D) as Absent   From TAM_TimeDay Where Personid=" & drP("personID") & W1
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave")

            Try
                Val_(1) = ds_Table.Tables("ckLeave").Rows(0)("Late")
            Catch ex As Exception
                Val_(1) = 0
            End Try
            Try
                Val_(2) = ds_Table.Tables("ckLeave").Rows(0)("Early")
            Catch ex As Exception
                Val_(2) = 0
            End Try

            Try
                Val_(5) = ds_Table.Tables("ckLeave").Rows(0)("Leave")
            Catch ex As Exception
                Val_(5) = 0
            End Try
            Try
                Val_(6) = ds_Table.Tables("ckLeave").Rows(0)("Absent")
            Catch ex As Exception
                Val_(6) = 0
            End Try


            ' Val_(10) is LoginTime.HP_M for salary type M and LoginTime.HP_D for any other type.
            If drP("TypeProcessSalary") & "" = "M" Then
                Val_(10) = LoginTime.HP_M
            Else
                Val_(10) = LoginTime.HP_D
            End If

            '------------พนักงานเข้า-ออก----------
            '--------------------
            'ขาดงาน = ขาดงาน+สาย
            Val_(0) = Val_(1) + Val_(2) + Val_(5) + Val_(6)


            ' Leave and absence are summed into Val_(0) first and only then divided by Val_(10),
            ' so Val_(0) keeps the raw units while fL1 and fABsent are stored divided.
            Val_(5) = Val_(5) / Val_(10)
            Val_(6) = Val_(6) / Val_(10)


            '---------------รับเงิน-----------
            Val_(4) = Val_(7) * Val_(10)
            ' Val_(4) starts at Val_(7) * Val_(10), then loses the holiday-in-cycle days, the
            ' late, early, leave and absent total, and the non-holiday days.
            Val_(4) = Val_(4) - (Val_(11) * Val_(10))

            Val_(4) = Val_(4) - Val_(0)

            Val_(4) = Val_(4) - ((Val_(7) - Val_(8)) * Val_(10))


            ' Clamped between 0 and Val_(9) * Val_(10); with Val_(10) = 8, Val_(7) = 21, Val_(11)
            ' = 1, Val_(0) = 4 and Val_(8) = 5, the result is 168 - 8 - 4 - 128 = 28, capped at 3
            ' * 8 = 24.
            If Val_(4) < 0 Then
                Val_(4) = 0
            ElseIf Val_(4) > Val_(9) * Val_(10) Then
                Val_(4) = Val_(9) * Val_(10)
            End If

            '-------------ยอด---------------
            '
            '----------------สำหรับพนักงานรายเดือน------
            If drP("TypeProcessSalary") & "" = "M" Then
                ' Rate per unit: Salary / D_PM / HP_M for salary type M, Salary / HP_D otherwise;
                ' Val turns an empty salary into 0.
                Val_(3) = Val(drP("Salary") & "") / LoginTime.D_PM / LoginTime.HP_M
            Else
                Val_(3) = Val(drP("Salary") & "") / LoginTime.HP_D
            End If

            '--------------------------------

            cExecute = New connExecute
            ' Each person's insert runs in its own transaction, separate from the delete, so each
            ' committed row does not depend on the ones after it.
            cExecute.BeginTransaction()
            ' The ? placeholders are positional, so the parameter calls below must keep the column
            ' order; @p5 to @p8 fill fL1 to fL4 with leave, days in range, maximum paid days and
            ' holidays.
            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_,fL1, fL2, fL3, fL4, fL5, fABsent, Late, Early, Money_, Note_,fL6)  VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.sqlParameter_Value("@p1", "NM", drP("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "F", Val_(5))
            cExecute.sqlParameter_Value("@p6", "F", Val_(7))
            cExecute.sqlParameter_Value("@p7", "F", Val_(9))
            cExecute.sqlParameter_Value("@p8", "F", Val_(8))
            ' Money is taken from Val_(4) before it is divided below, so these steps must stay in
            ' this order; with the example's 24 and a rate of 50, Money_ becomes 1200.
            Val_(13) = Val_(3) * Val_(4)

            If drP("TypeProcessSalary") & "" = "M" Then
                ' fL5 stores the paid amount divided by the same factor as Val_(10), for example
                ' 24 / 8 = 3.
                Val_(4) = Val_(4) / LoginTime.HP_M
            Else
                Val_(4) = Val_(4) / LoginTime.HP_D
            End If
            ' CkDigi gives the number format applied to the stored figure.
            cExecute.sqlParameter_Value("@p9", "F", Format(Val_(4), CkDigi))
            cExecute.sqlParameter_Value("@p10", "F", Val_(6))
            cExecute.sqlParameter_Value("@p11", "I", Val_(1))
            cExecute.sqlParameter_Value("@p12", "I", Val_(2))
            cExecute.sqlParameter_Value("@p13", "F", Format(Val_(13), CkDigi))
            cExecute.sqlParameter_Value("@p14", "NV", W)
            ' fL6 receives only the half-day additions counted from HD rows.
            cExecute.sqlParameter_Value("@p15", "F", Val_(11) - Val_(12))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
            ' Lets the progress bar repaint between people.
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FrmSetGroupDiligent As New frmSetGroupDiligent
        FrmSetGroupDiligent.ShowDialog()
    End Sub
    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub


    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the same scope filter as Load_DataOption; with the group option ticked and no group
    ''' chosen it returns before WH_ is assigned, so the result is Nothing, which concatenates as an
    ''' empty string.
    ''' </summary>
    Function WH_() As String
        Dim WH As String
        WH = ""

        If rdb_All.Checked = True Then WH = ""

        ''''ช่วง กลุ่ม ถึง กลุ่ม''''
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Function
            If mcc_SelectGroup.Value > 0 Then
                WH = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        ''''ช่วง รหัส ถึง รหัส''''
        If rdb_IDEmp.Checked = True Then
            WH = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        WH_ = WH
    End Function
    ''' <summary>
    ''' Choosing a group also ticks the group option, then points both range combos at the matching
    ''' CM table and blanks their text, so a range from another group is not kept.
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
    Public Sub LoadConfig()

    End Sub

    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim F As New FrmSenTopayroll
        If Me.mccMonth.Text = "" Then
            Exit Sub
        End If
        If Me.ccmPeriod.Text = "" Then
            Exit Sub
        End If

        ' The payroll form receives the year, the month text, the period text and Case_ 26.
        F.Y_ = ccmYear.Value
        F.M_ = Me.mccMonth.Text
        F.P_ = Me.ccmPeriod.Text

        F.Case_ = 26
        F.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Frm As New FrmReport()
        Frm.rpt_Name = Report_Name.รายงานเงินจูงใจ
        Frm.ShowDialog()

    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim F As New frmsetSpecialBranelin
        F.ShowDialog()
    End Sub

    Private Sub ccb2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb2.CloseUp
        ' TextBox1 gets the inclusive day count; for example the 1st to the 15th gives 14 + 1 =
        ' 15.
        TextBox1.Text = DateDiff(DateInterval.Day, ccb1.Value.Date, ccb2.Value.Date) + 1
    End Sub

    Private Sub ccb1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb1.CloseUp
        TextBox1.Text = DateDiff(DateInterval.Day, ccb1.Value.Date, ccb2.Value.Date) + 1
    End Sub

    ''' <summary>
    ''' Ticking or clearing either salary-type box reloads the grid with the new filter.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Load_DataOption()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Load_DataOption()
    End Sub

    Private Sub ccb2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccb2.Click

    End Sub
End Class
