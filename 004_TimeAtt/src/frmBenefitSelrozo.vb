' Windows form that works out a benefit amount per person for a chosen year, month and period,
' stores it in TAP_BenefitSelrozo, and lets the user view, edit, export and send the results. On
' load it fills the shared ds_Table with month, filter, position and TAM_ConfigBonusSelrozo data.
' Button1 then runs _CalBenefitSelrozo, which clears the period's stored rows and inserts a row
' per selected person from the salary found by _FindRateSalary, the position flags and the config
' rates. Load_DataOption reloads the grid from TAP_BenefitSelrozo when the period, month or filter
' controls change, and Button4 writes edited Benefit values back. A separate toolbar pages through
' and deletes TAM_SetDiligent records through ds_Navigation, with tmpID holding the current
' record's ID.
Option Strict Off
Option Explicit On

Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Imports System.Drawing.Printing


Public Class frmBenefitSelrozo

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the TAM_SetDiligent list in table Navigation; the toolbar's move, delete and cancel
    ''' buttons work on its current binding position.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared by most of the form: it holds Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup, TAM_Month,
    ''' PNM_Position, TAM_ConfigBonusSelrozo, Person, Sal and the grid's TAP_BonusSelrozo table, so
    ''' clearing one of them affects every control bound to it.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
 
    ''' <summary>
    ''' Toolbar mode: "A" after Add, "E" after Edit, "" after Cancel; Save reads it to set ckAdd or
    ''' ckEdit.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    ''' <summary>
    ''' ID_Diligent of the record last passed to LoadData; the toolbar's delete passes it to
    ''' Data_Delete.
    ''' </summary>
    Dim tmpID As String
    ''' <summary>
    ''' Used for the grid query in Load_DataOption.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' True once SetEmp has bound the employee range combos; reset to False in
    ''' frmBenefitSelrozo_Load.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    'คำนวณปรับตำแหน่งงาน
    Dim dt As New DataTable
    ''' <summary>
    ''' Separate adapter for PNM_Position, used to load it in _LoadSettingBenefitSelrozo and to
    ''' write it back in btnSave_Click.
    ''' </summary>
    Dim daPosition As New Mydata(adoConn, "", "")

    Dim Str_Topic As String


    Dim DB_PersentBonus As Double

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Wires the filter controls at run time, so each radio click and each range combo CloseUp
    ''' reloads the grid through Load_DataOption. AddHandler does not check for an existing handler,
    ''' so a second call would attach each one again and reload twice per event.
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

    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tmpStr As String
        ' The cast needs sender to be a MultiColumnCombo, which holds for the four combos wired in
        ' setOptinClick.
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender

        tmpStr = mcc.Name
        ' Picking a range end switches on the matching radio first, so Load_DataOption builds its
        ' filter from the range just picked.
        Select Case tmpStr
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from TAP_BenefitSelrozo for the selected year, month and period, narrowed
    ''' by L_Wh and by the filter WH chosen through the radios. With no radio checked WH stays
    ''' Nothing, which adds nothing to the query.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim WH As String
        Dim tmp As DateTime

        If rdb_All.Checked = True Then
            WH = ""

        End If
        If rdb_Cm1.Checked Then
            'เลือกกลุ่มข้อมูล รายกลุ่มงาน/เลือกสถาะพนักงาน/เลือกประเภทพนักงาน 
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            ' The group value picks the column: group 2 with a range of 5 to 9 gives " and
            ' (PNT_Person.Cmb2ID between 5 and 9) ". Val turns an empty range end into 0.
            If mcc_SelectGroup.Value > 0 Then
                WH = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes in the codes are doubled, so a code O'K becomes 'O''K' inside the
            ' literal.
            WH = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' Tables(name) returns Nothing while the table does not exist yet, so the first Clear
        ' throws and the empty Catch skips it; later calls empty the table before it is refilled.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TAP_BonusSelrozo").Clear()
            Reset()
        Catch ex As Exception
        End Try
        tmp = ccb2.Value.Date
        ' Only people who already have a TAP_BenefitSelrozo row for the chosen year, month and
        ' period are listed. WorkLife is worked out as of the cut-off date in ccb2.
        sqlStr = sqlPersonName & ",dbo.date1(StartDate, '" & ConvertDate(ccb2.Value.Date) & "') AS WorkLife " & _
                 ",PNT_Person.Positionid ,PNT_Person.StartDate, PNT_Person.Salary, PNT_Person.PassDate" & _
                 ",TAP_BenefitSelrozo.* " & _
                 sqlForm & _
                 "  INNER JOIN  TAP_BenefitSelrozo ON (PNT_Person.PersonID =  TAP_BenefitSelrozo.PersonID " & _
                 "and   TAP_BenefitSelrozo.Period_ =" & Val(ccmPeriod.Text & "") & " and   TAP_BenefitSelrozo.Year_=" & ccmYear.Value.Year & _
                 " and TAP_BenefitSelrozo.Month_ =" & Val(mccMonth.Value & "") & ")   " & _
                 L_Wh & "  " & WH & "   Order by PNT_Person.PersonCode "
        ' The result is named TAP_BonusSelrozo in ds_Table, not TAP_BenefitSelrozo; Button4_Click
        ' and Button2_Click_1 look it up by this name.
        da_.GetDataset(ds_Table, sqlStr, "TAP_BonusSelrozo", False)
        gexPerson.SetDataBinding(ds_Table, "TAP_BonusSelrozo")

    End Sub

    ''' <summary>
    ''' Fills the lookup lists behind the filter controls: every person code for the employee range,
    ''' the distinct values of each of the six groups and the group list itself. mccS_Cm1 and
    ''' mccE_Cm1 start on CM1 until mcc_SelectGroup_CloseUp rebinds them.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' This list is bound to the employee combos only when SetEmp first runs.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & sqlForm & L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        'รายกลุ่มงาน
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm1 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm2 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm3 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm4 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm5 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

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

    ''' <summary>
    ''' Reloads the TAM_SetDiligent names for the current company and shows how many there are in
    ''' StatusBarPanel5.
    ''' </summary>
    Public Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & ID_Company & " Order by Diligent_Name"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count

    End Sub

    ''' <summary>
    ''' Loads the record at the navigation's current position. When the list is empty it passes an
    ''' empty ID, and since Val of an empty string is 0, LoadData then asks for ID_Diligent 0.
    ''' </summary>
    Public Sub CkloadData()
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            LoadData("")
        End If

    End Sub
    Public Sub LoadData(ByVal ID As String)

        ds_DataLoad.Clear()
        Reset()
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then

        End If

        ' Rows read into DataLoad are not shown by this method; the ID is kept in tmpID for the
        ' delete button.
        tmpID = ID
    End Sub

#Region "ToolBar"

    ''' <summary>
    ''' Button Tag values drive the toolbar: 1 and 2 enter add or edit mode, 3 deletes, 4 saves, 5
    ''' cancels, 6 to 9 move through Navigation and 13 closes, while 10 to 12 do nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
                ToolsBarADE(tlbMenubar, mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case 2
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 3
                'Code Part for Delete Function
                If ds_Navigation.Tables("Navigation").Rows.Count <= 0 Then Exit Sub
                ' Button2 is the default, so pressing Enter answers No.
                If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                ' The current navigation row is removed and accepted only after Data_Delete
                ' returns, so it is not left marked as deleted; CkloadData then loads whatever row
                ' the binding moves to.
                If Data_Delete(tmpID) = True Then
                    Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                    ds_Navigation.AcceptChanges()
                    CkloadData()
                End If


            Case 4
                'Code Part for Save Function
                If CkAED = "A" Then ckAdd = True
                If CkAED = "E" Then ckEdit = False
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5
                ' Same button state as at load, which returns the form to browsing.
                SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6
                ' Each move changes the binding position first, then CkloadData loads the record
                ' that is now current.
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Deletes one TAM_SetDiligent row by numeric ID, and Val turns a non-numeric ID into 0. It
    ''' returns True once the statement has run; an exception goes up to the toolbar handler
    ''' instead.
    ''' </summary>
    Public Function Data_Delete(ByVal id As String) As Boolean
        cExecute = New connExecute("")
        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=" & Val(id)
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        Return True
    End Function
    ''' <summary>
    ''' Binds both employee range combos to Rdb_IDEmp on the first click only, so the list is
    ''' attached when needed rather than at load. Load_DataSelect must have filled Rdb_IDEmp first.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = True Then Exit Sub
        Application.DoEvents()
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        ckcomboEmp = True
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()

    End Sub
    ''' <summary>
    ''' The order matters: the month table must exist before mccMonth is bound, and Load_DataSelect
    ''' fills the filter lists before a range can be picked. ccb2 is set to today last, which gives
    ''' the default cut-off for WorkLife and the 12-month test.
    ''' </summary>
    Private Sub frmBenefitSelrozo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False

        LoadNavigation()
        CkloadData()
        ' Both year pickers default to the current date; only their Year is read later.
        ccmYear.Value = Now
        ccmYearSalary.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        mccMonthSalary.SetDataBinding(ds_Table, "TAM_Month")

        SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()

        Load_DataSelect()

        ' PNM_Position must be loaded here before any calculation, because _CalBenefitSelrozo
        ' looks up positions in it.
        Call _LoadSettingBenefitSelrozo()
        ccb2.Value = Now.Date
    End Sub

#Region "ประมวลผล"
    ''' <summary>
    ''' Runs the calculation for the chosen month and period after a confirmation; an empty month or
    ''' period cancels without a message. The form is re-enabled in Finally even if the run throws,
    ''' but the panels then stay visible and the grid is not reloaded.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        If Me.mccMonth.Text.Trim = "" Then Exit Sub
        If Me.ccmPeriod.Text.Trim = "" Then Exit Sub
        xgp1.Visible = True
        xgp2.Visible = True

        ' Refresh paints the panels before the long run blocks the UI thread.
        Me.Refresh()

        Me.Enabled = False
        Try
            Call _CalBenefitSelrozo()
        Finally
            Me.Enabled = True
        End Try
        xgp1.Visible = False
        xgp2.Visible = False
        ' Reloads the grid so it shows the rows just inserted.
        Call Load_DataOption()
    End Sub
#End Region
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
    ''' Builds the same person filter as Load_DataOption and returns it. In group mode with no group
    ''' text, Exit Function leaves before Return and gives Nothing, which concatenates as an empty
    ''' string.
    ''' </summary>
    Public Function WH_() As String
        Dim WH As String

        WH = ""
        If rdb_All.Checked = True Then
            WH = ""
        End If
        If rdb_Cm1.Checked Then
            'เลือกกลุ่มข้อมูล รายกลุ่มงาน/เลือกสถาะพนักงาน/เลือกประเภทพนักงาน 
            If Me.mcc_SelectGroup.Text = "" Then
                Exit Function
            End If

            If mcc_SelectGroup.Value > 0 Then
                WH = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            WH = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Return WH
    End Function

    ''' <summary>
    ''' Picking a group switches to group mode, clears the old range picks and rebinds both range
    ''' combos to CM1 to CM6 by the group's value. A value outside 1 to 6 names a table that
    ''' Load_DataSelect did not create.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If Me.mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If

        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If

    End Sub

    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Passes the selected year as a full DateTime, the month's display text and the period text to
    ''' FrmSenTopayroll in BenefitSelrozo mode; an empty month or period cancels.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Dim frm As New FrmSenTopayroll
        If Me.mccMonth.Text = "" Then Exit Sub
        If Me.ccmPeriod.Text = "" Then Exit Sub
        frm.Y_ = ccmYear.Value
        frm.M_ = mccMonth.Text
        frm.P_ = ccmPeriod.Text
        frm.Case_ = FrmSenTopayroll.ReportIndex.BenefitSelrozo
        frm.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

#Region " ประมวลผลโบนัส "
    ''' <summary>
    ''' Replaces the stored results for the selected year, month and period with a fresh row for
    ''' each person row from the Person query. Benefit is the sum of a salary part and a fixed part,
    ''' each paid only when the position's flag for it is on and the person passes the date tests.
    ''' </summary>
    Private Sub _CalBenefitSelrozo()

        ' LCount(0) is the total number of people and LCount(1) the count done so far; LCount(2)
        ' is not read.
        Dim LCount(2) As Long

        Dim rowPerson As DataRow
        Dim rowfind() As DataRow

        Dim tmpReasonCode As String

        Dim CmCode3 As String

        Dim BenefitBath As Double
        Dim BeNefitRate As Double

        Dim rateSalary As Double

        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try


        ' Only people with Ck_BonusSelrozo 0 or null, Resignstatus 1 and chkDeletePerson 1 in the
        ' current company are taken. Because of the join, a person appears once for each matching
        ' TAP_DataTime row.
        sqlStr = "  Where ( TAP_DataTime.Ck_BonusSelrozo=0 or  TAP_DataTime.Ck_BonusSelrozo is null    )  and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & ID_Company & ")  "
        sqlStr = sqlPersonName & " ,PNT_Person.Positionid , PNT_Person.StartDate ,PNT_Person.Salary ,PNT_Person.PassDate " & sqlForm & " INNER JOIN  TAP_DataTime ON dbo.PNT_Person.PersonID = dbo.TAP_DataTime.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        'Load Rate
        Try
            ds_Table.Tables("TAM_ConfigBonusSelrozo").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select * From TAM_ConfigBonusSelrozo Where Companyid = " & ID_Company & " "
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigBonusSelrozo", False)


        LCount(0) = 0
        LCount(1) = 0
        LCount(2) = 0
        XtraProgressBar1.BarValue = 0

        ' With zero people the loop never runs, so the progress division below never sees a zero
        ' total.
        LCount(0) = ds_Table.Tables("Person").Rows.Count

        'delete all
        cExecute = New connExecute("")
        ' This removes earlier results for the same year, month, period and company, so a rerun
        ' replaces them. If the delete fails it is rolled back and the run stops before any insert.
        Try
            cmdsqlStr = "Delete TAP_BenefitSelrozo " & _
                        " Where  Period_ =" & Val(ccmPeriod.Text & "") & _
                        " and   Year_=" & ccmYear.Value.Year & _
                        " and Month_ =" & mccMonth.Value & _
                        "  And Companyid = " & ID_Company & " "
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

        'create TAP_Benefit
        tmpReasonCode = ""
        BeNefitRate = 0
        BenefitBath = 0
        For Each rowPerson In ds_Table.Tables("Person").Rows
            CmCode3 = ""

            LCount(1) = LCount(1) + 1

            ' The bar shows the percentage done: the 3rd of 8 people gives Int(3 / 8 * 100) = 37.
            ' Updates stop once BarValue has reached BarMax.
            If Me.XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((CDbl(LCount(1)) / CDbl(LCount(0))) * 100)
                XtraProgressBar1.TextBegin = rowPerson("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            'Find rate Salary ย้อนหลัง
            BeNefitRate = 0
            BenefitBath = 0
            rateSalary = 0
            ' The salary base comes from PRT_Payment for the year and month in ccmYearSalary and
            ' mccMonthSalary with period "01", not from the bonus period; with no payment row the
            ' base is 0.
            rateSalary = _FindRateSalary(rowPerson("PersonCode"), ccmYearSalary.Value.Year, mccMonthSalary.Value, "01")


            '1.ชื่อตำแหน่ง
            rowfind = ds_Table.Tables("PNM_Position").Select("Positionid = " & rowPerson("Positionid") & " ")
            If rowfind.Length > 0 Then

                '2.คำนวณ อันนี้สำคัญ
                If IsDBNull(rowPerson("StartDate")) Then
                    BeNefitRate = 0
                    BenefitBath = 0
                Else
                    ' A missing PassDate is set to today in the in-memory row, so it passes the
                    ' next test only when ccb2 is later than today.
                    If IsDBNull(rowPerson("PassDate")) Then
                        rowPerson("PassDate") = Now.Date()
                    End If
                    If rowPerson("PassDate") < ccb2.Value Then
                        '/*อายุงานขั้นต่ำที่จะได้ Bonus*/
                        If (DateDiff(DateInterval.Month, rowPerson("StartDate"), ccb2.Value.Date()) >= 12) Then

                            '/*อายุงานเต็มจำนวน 1 ปี อัตรา Bonus เต็ม Bonus(ปกติ) * อัตรา Bonus*/
                            If IsDBNull(rowfind(0)("StatusBenefitRateSelrozo")) Then
                                rowfind(0)("StatusBenefitRateSelrozo") = False
                            End If
                            If IsDBNull(rowfind(0)("StatusBenefitBathSelrozo")) Then
                                rowfind(0)("StatusBenefitBathSelrozo") = False
                            End If



                            ' Worked case: a salary of 15000 with BenefitRate 0.5 gives 7500, and
                            ' with the fixed flag also on and BenefitBath 1000 the stored Benefit
                            ' is 8500. Reading Rows(0) requires a TAM_ConfigBonusSelrozo row for
                            ' the company.
                            If rowfind(0)("StatusBenefitRateSelrozo") = True Then
                                BeNefitRate = rateSalary * ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0)("BenefitRate")
                            End If
                            If rowfind(0)("StatusBenefitBathSelrozo") = True Then
                                BenefitBath = ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0)("BenefitBath")
                            End If


                        Else
                            BeNefitRate = 0
                            BenefitBath = 0
                        End If
                    Else
                        'ccb2.Value เป็นวันตัดอายุงาน ไม่ถึงรอบเท่านี้ถือว่าไม่ได้รับโบนัส

                    End If
                End If
            End If
            ' Each person is inserted in a separate transaction, so a failure partway through
            ' leaves the earlier people's rows in place after the delete above has already
            ' committed.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_BenefitSelrozo "
            cmdsqlStr = cmdsqlStr & " (PersonID, Year_, Month_, Period_, " & _
                        " Benefit "
            cmdsqlStr = cmdsqlStr & " , Companyid)"
            ' The ? markers are positional, so the six parameters must be added in column order;
            ' the @p names only label them.
            cmdsqlStr = cmdsqlStr & " VALUES(?,?,?,?,?"
            cmdsqlStr = cmdsqlStr & ",?)"


            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", rowPerson("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "DB", BeNefitRate + BenefitBath)
            cExecute.sqlParameter_Value("@p6", "NM", ID_Company)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
            ' DoEvents lets the progress bar repaint between rows while the form stays disabled.
            Application.DoEvents()

        Next


        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

    ''' <summary>
    ''' Loads every PNM_Position row into the position grid. When the company has a
    ''' TAM_ConfigBonusSelrozo row, its three values are copied into the numeric controls; with no
    ''' row the controls keep their current values.
    ''' </summary>
    Private Sub _LoadSettingBenefitSelrozo()
        Try
            ds_Table.Tables("PNM_Position").Clear()
        Catch ex As Exception
        End Try
        ds_Table = daPosition.GetDataset(ds_Table, "Select * From PNM_Position", "PNM_Position", False)
        GridEX_Position.SetDataBinding(ds_Table, "PNM_Position")

        Try
            ds_Table.Tables("TAM_ConfigBonusSelrozo").Clear()
        Catch ex As Exception
        End Try
        ds_Table = da_Table.GetDataset(ds_Table, "Select * from TAM_ConfigBonusSelrozo Where Companyid = " & ID_Company & " ", "TAM_ConfigBonusSelrozo", False)

        If ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows.Count = 0 Then Exit Sub

        Dim row_ As System.Data.DataRow = ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0)

        ' Appending "" before Val turns a null BenefitRate or BenefitBath into 0, while WorkLife
        ' is assigned as stored.
        nudBenefitRate.Value = Val(row_("BenefitRate") & "")
        nudWorkLife.Value = row_("WorkLife")

        nudBenefitBath.Value = Val(row_("BenefitBath") & "")
    End Sub

    ''' <summary>
    ''' Re-reads the company's config, then either adds a new row or changes the first row from the
    ''' three numeric controls, and writes it through da_Table.Update. It then writes PNM_Position
    ''' through daPosition, including any changes made to its bound rows, such as flags set to False
    ''' during a calculation.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim row_, row_insert As System.Data.DataRow
        Try
            ds_Table.Tables("TAM_ConfigBonusSelrozo").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * From TAM_ConfigBonusSelrozo Where Companyid = " & ID_Company & " "
        ds_Table = da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigBonusSelrozo", False)

        If ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows.Count = 0 Then
            row_insert = ds_Table.Tables("TAM_ConfigBonusSelrozo").NewRow()
            row_insert("Companyid") = ID_Company
            row_insert("WorkLife") = nudWorkLife.Value
            row_insert("BenefitRate") = nudBenefitRate.Value
            row_insert("BenefitBath") = nudBenefitBath.Value
            'add out table
            ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows.Add(row_insert)
        Else
            row_ = ds_Table.Tables("TAM_ConfigBonusSelrozo").Rows(0)
            row_("WorkLife") = nudWorkLife.Value
            row_("BenefitRate") = nudBenefitRate.Value
            row_("BenefitBath") = nudBenefitBath.Value
        End If

        If da_Table.Update(ds_Table, "TAM_ConfigBonusSelrozo") = False Then
            MsgBox("TAM_ConfigBonusSelrozo Complete")
        Else
            MsgBox("Not Complete")
        End If

        If daPosition.Update(ds_Table, "PNM_Position") = False Then
            MsgBox("PNM_Position Complete")
        Else
            MsgBox("Not Complete")
        End If


    End Sub

    ''' <summary>
    ''' Saves grid edits. The view keeps only rows in the ModifiedCurrent state, so untouched rows
    ''' are skipped. Each update keys on the row's PersonID but takes year, month and period from
    ''' the controls, so these must still match the values the grid was loaded with. Rows are not
    ''' accepted afterwards, so a second click sends the same rows again.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Dim view1 As New DataView(ds_Table.Tables("TAP_BonusSelrozo"))
        view1.RowStateFilter = DataViewRowState.ModifiedCurrent

        For Each tmp As DataRowView In view1
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update TAP_BenefitSelrozo "
            cmdsqlStr = cmdsqlStr & " Set Benefit = ? "
            cmdsqlStr = cmdsqlStr & " Where PersonID = ? And Year_ = ? And Month_ = ? And Period_ = ? And Companyid = ? "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "DB", tmp("Benefit"))
            cExecute.sqlParameter_Value("@p2", "NM", tmp("Personid"))
            cExecute.sqlParameter_Value("@p3", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p4", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p5", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p6", "NM", ID_Company)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        Next
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns the Salary of the first PRT_Payment row with IncomeAuto 'A1' for the person code,
    ''' year, month and period, all compared as strings. No matching row, or any query error, gives
    ''' 0. The lookup goes through table Sal in ds_Table, which is cleared before each call.
    ''' </summary>
    Public Function _FindRateSalary(ByVal TmpPersonCode As String, ByVal TmpYear As String, ByVal TmpMonth As String, ByVal TmpPeriod As String) As Double
        sqlStr = " Select Salary from PRT_Payment where Payyear = '" & TmpYear & "' and PayMonth = '" & TmpMonth & "'  and PayPeriod = '" & TmpPeriod & "'  and  IncomeAuto = 'A1' and Personid  in (Select PersonID from PNT_Person Where PersonCode = '" & Replace(TmpPersonCode & "", "'", "''") & "' )   "
        Try
            ds_Table.Tables("Sal").Clear()
        Catch ex As Exception
        End Try

        Try
            da_Table.GetDataset(ds_Table, sqlStr, "Sal", False)
            If ds_Table.Tables("Sal").Rows.Count > 0 Then
                Return ds_Table.Tables("Sal").Rows(0)("Salary")
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Exports a copy of the grid's table, so the export cannot change the rows shown; nothing
    ''' happens before Load_DataOption has created the table.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        If ds_Table.Tables("TAP_BonusSelrozo") Is Nothing Then Exit Sub
        Dim frmE As frmExportProcess
        frmE = New frmExportProcess
        frmE.ds_.Tables.Add(ds_Table.Tables("TAP_BonusSelrozo").Copy)
        frmE.gdxExport = gexPerson
        ckTE()
        frmE.Old_DaTA_ = "Export Excel"
        frmE.New_DaTA_ = Me.Name
        frmE.ShowDialog()
        frmE.Dispose()
        ckTh()
    End Sub

    ''' <summary>
    ''' Shows one message for each loaded grid row, with its StartDate and the ccb2 cut-off date.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim row_ As DataRow

        For Each row_ In ds_Table.Tables("TAP_BonusSelrozo").Rows

            MsgBox("วันเริ่มงาน  " & row_("StartDate") & "วันตัดอายุงาน  " & ccb2.Value.Date())


        Next
    End Sub
End Class
