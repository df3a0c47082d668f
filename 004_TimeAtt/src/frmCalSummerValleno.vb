' Builds a per-employee table of leave days and their money value across sixteen date-slot columns
' (M1–M16 for days, B1–B16 for money) and shows it in gexTime. Loading the form fills the shared
' ds_Table with the employee list, the six group-code lists and the month and group pickers.
' Button1 then runs Process_2 when R3 is checked, which totals the leave recorded in TAM_TimeDay
' for each slot; otherwise it runs Process_, which spreads the day count returned by
' CalSummer_Next over the slots. Both runs turn the checked radio (rdb_All, rdb_Cm1 or rdb_IDEmp)
' into an extra SQL condition, reload PNT_Person, rebuild the CalSummer table row by row and bind
' it to the grid only after the loop. Button2 hands a copy of that CalSummer table to the export
' form, so an export has data only after a run.
Imports TimeAtt.M_Num
Public Class frmCalSummerValleno

    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared store for every lookup and result table on this form. Rdb_IDEmp, CM1–CM6, TAM_Month,
    ''' TAM_SelectGroup, PNT_Person, L, TAP_LeaveHistory and CalSummer all live here, and the combos
    ''' and the grid bind to it directly. Each loader clears its named table before refilling it, so
    ''' repeated loads or runs replace rows instead of appending them.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String
    Dim dr As DataRow
    Dim i As Integer

    Dim ck_Loaddata As Integer

    Dim ck_loadFirst As Boolean

    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String

    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False

    ''' <summary>
    ''' Both processing methods declare a local PgBar of their own, which hides this field inside
    ''' them; the progress counters are kept in those locals.
    ''' </summary>
    Dim PgBar(2) As Long

    ''' <summary>
    ''' Set once SetEmp has bound the two employee combos, so later clicks skip the rebinding and
    ''' keep the user's current selection.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' TAM_Month is loaded into ds_Table before mccMonth is bound to it. The event handlers are
    ''' attached before Load_DataSelect fills the lists. Load_DataSelect leaves the employee combos
    ''' unbound; SetEmp binds them on the first click.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call LoadLang()

        Call SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")


        ckcomboEmp = False

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ' Default cut-off for Process_ is 15 December of the current year. It is used both as the
        ' date the service age is measured to and as the year whose slots are shown.
        stopAge.Value = New DateTime(Now.Year, 12, 15)

        setOptinClick()
        'เรียกข้อมูลรายชื่อ
        Call Load_DataSelect()

        ' Picks the most recent 15 December not after today as Process_2's start date. From 15 to
        ' 31 December of year Y it is 15 December Y; on any earlier day of Y it is 15 December of
        ' Y-1. Process_2 begins slot M1 at this date.
        If Now.Month = 12 And Now.Day >= 15 Then
            st1.Value = New DateTime(Now.Year, 12, 15)
        Else
            st1.Value = New DateTime(Now.Year, 12, 15).AddYears(-1)
        End If
    End Sub

    ''' <summary>
    ''' Choosing a group level always switches the filter to rdb_Cm1, even when the text is blank
    ''' and nothing else changes.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        ' The level number N picks the table "CMN" filled by Load_DataSelect, so level 3 rebinds
        ' both range combos to CM3. Their old text and bindings are cleared first, so a code from
        ' the previous level is not left selected. Process_ and Process_2 later build the column
        ' name PNM_CmbN.CmbNCode from the same value, so the list shown and the column filtered
        ' stay in step.
        If mcc_SelectGroup.Value > 0 Then

            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub
    ''' <summary>
    ''' Binds the from/to employee combos on the first click of either one, not at load. DoEvents
    ''' lets pending UI messages run before the binding. ckcomboEmp then stops every later click
    ''' from rebinding, which would reset the selection.
    ''' </summary>
    Sub SetEmp()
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

    '********************************************************************************
    '**** Load data Tree  และรายชื่อทั้งหมด
    '********************************************************************************
    Sub Load_DataSelect()
        ' On the first load Rdb_IDEmp does not exist yet, so Tables returns Nothing and Clear
        ' throws; the empty Catch lets loading carry on. The same clear-then-query pattern repeats
        ' for CM1–CM6. Every list is limited by LoginTime.L_Wh, the same condition the processing
        ' queries use, so the choices offered match the people a run can return.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        '------------------------------------------------------------------
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Only CM1 is bound to the range combos here. CM2–CM6 are loaded now but bound only when
        ' mcc_SelectGroup picks that level.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        '------------------------------------------------------------------
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        '------------------------------------------------------------------
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        '------------------------------------------------------------------
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        '------------------------------------------------------------------
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '------------------------------------------------------------------
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' Fills the list of group levels. Their numeric Value selects which CM table and which
        ' PNM_Cmb column are used.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub


    ''' <summary>
    ''' Wires the radio and range-combo events in code. It must run once per form instance:
    ''' AddHandler attaches another copy of the handler each time it is called, so a second call
    ''' would make every event fire twice. The load handler calls it once.
    ''' </summary>
    Private Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub

    ''' <summary>
    ''' Picking a value in a from/to combo checks the matching radio, so the next run filters by
    ''' what was just chosen. The sender is matched by control name and the Select Case has no Case
    ''' Else, so a renamed combo would no longer switch any radio.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim mcc_Name As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc_Name = sender

        Select Case mcc_Name.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub


    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The button's Tag is matched against numbers. Tags 6 to 9 move through the "Navigation" table
    ''' of ds_Navigation via da_Navigation, and tag 13 closes the form. Every other tag returns
    ''' without doing anything.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag

            Case 1
                Exit Sub
            Case 2
                Exit Sub

            Case 3
                Exit Sub


            Case 4
                Exit Sub


            Case 5
                Exit Sub

            Case 6
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")

            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")


            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")

            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")

            Case 10
                Exit Sub


            Case 11
                Exit Sub


            Case 12
                Exit Sub


            Case 13
                Me.Close()


        End Select

    End Sub

    ''' <summary>
    ''' Puts the main window's caption back to the system title text when this form closes.
    ''' </summary>
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    ''' <summary>
    ''' Mode used when R3 is checked. For each employee it takes the Move_Annal and New_Annal
    ''' amounts read with the person as the Summer total. It then sums the leave recorded in
    ''' TAM_TimeDay within each of the sixteen slots starting at st1, prices it at the daily rate
    ''' and reports what remains. Day figures are amounts divided by HP, the per-person length of
    ''' one day.
    ''' </summary>
    Public Sub Process_2()

        ' These three column sets are shown only in this mode; Process_ hides them, so switching
        ' modes toggles them on each run.
        gexTime.Tables(0).ColumnSets("E31").Visible = True
        gexTime.Tables(0).ColumnSets("E32").Visible = True
        gexTime.Tables(0).ColumnSets("E5").Visible = True
        Dim Sum_Money As Double
        Dim OTGrop As Integer
        Dim dr As DataRow
        Dim HP As Integer
        Dim strSQL As String
        Dim PgBar() As Long
        Dim Age() As String


        Dim str1, Ending_date As Date
        ' fi, taken from st1, is the reference date for the whole run. It sets the service age
        ' from dbo.date1, the year count in Arr(0), the start of slot M1 and the year of slots
        ' M2–M16 (fi's year plus one).
        Dim fi As Date = st1.Value.Date

        ' strSQL becomes an extra AND condition for the person query. If rdb_Cm1 is checked and no
        ' level is chosen, the method returns before the person table is reloaded. When the from
        ' and to group texts match it filters on equality, otherwise on BETWEEN the two cmCode
        ' values. Single quotes are doubled so a code containing one stays inside the literal.
        If rdb_All.Checked = True Then
            strSQL = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    strSQL = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    strSQL = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                End If
            End If


        End If

        If rdb_IDEmp.Checked = True Then
            ' With only the from employee filled, the filter is an exact PersonCode match. In
            ' every other case it is a BETWEEN, so both boxes blank gives BETWEEN '' AND '', and
            ' an end code below the start code gives an empty range.
            If Not (mccS_Emp.Text = "") And mccE_Emp.Text = "" Then
                strSQL = " and PNT_Person.PersonCode = '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "'   "
            Else
                strSQL = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
            End If
        End If

        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try

        ' PWorkOLD is split on "/" in the loop into the workY, workM and workD columns. The INNER
        ' JOINs mean a person with no TAP_DataTime row or no PRT_DataPay row is left out of the
        ' run entirely. Results go into PNT_Person, which the loop below walks in PersonCode
        ' order.
        sqlStr = LoginTime.sqlPersonName & ", PNT_Person.StartDate,PNT_Person.salary ,PNT_Person.TypeProcessSalary , PNT_Person.IdentityID ,TAP_DataTime.*, dbo.date1(PNT_Person.StartDate,'" & ConvertDate(fi.Date) & "') as PWorkOLD   ,   PRT_DataPay.MonthProcessOT,  PRT_DataPay.HourMProcess   " & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID = TAP_DataTime.PersonID    INNER JOIN PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID   " & LoginTime.L_Wh & strSQL & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        Dim iii As Double
        ReDim PgBar(2)
        strSQL = ""

        ckTE()

        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        XtraProgressBar1.BarValue = 0
        ' PgBar(0) holds the row count and is the divisor for the progress percentage. With no
        ' rows the loop body never runs, so it is never divided by zero.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True

        gexTime.Tables(0).ColumnSets("E1").Caption = "Employee Database"
        gexTime.Tables(0).ColumnSets("E2").Caption = "WYS.As On " & Format(fi.Date, "dd/MMM/yyyy")
        gexTime.Tables(0).ColumnSets("E3").Caption = "Beginning"
        gexTime.Tables(0).ColumnSets("E5").Caption = "Remaining"

        ' Slot captions must agree with the date ranges built in the loop below. M1 runs from fi's
        ' day and month to 31 December of fi's year, and M2–M16 cover 1 January to 14 December of
        ' the next year. That gives eight short slots (M1, M2, M5, M6, M9, M10, M13, M14) around
        ' each quarter end and eight slots running from the 15th of one month to the 14th of the
        ' next.
        Dim Fi_Year = New DateTime(fi.Year, 1, 1)
        Dim La_Year = Fi_Year.AddYears(1)
        gexTime.Tables(0).ColumnSets("M1").Caption = Format(fi.Date.AddYears(-1).Date, "dd MMM") & "-" & Format(La_Year.AddDays(-1), "dd MMM/yy")

        gexTime.Tables(0).ColumnSets("M2").Caption = Format(La_Year, "dd MMM") & "-" & Format(La_Year.AddDays(13), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M3").Caption = Format(New DateTime(La_Year.Year, 1, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 2, 14), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M4").Caption = Format(New DateTime(La_Year.Year, 2, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 3, 14), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M5").Caption = Format(New DateTime(La_Year.Year, 3, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 4, 1).AddDays(-1), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M6").Caption = Format(New DateTime(La_Year.Year, 4, 1), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 4, 14), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M7").Caption = Format(New DateTime(La_Year.Year, 4, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 5, 14), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M8").Caption = Format(New DateTime(La_Year.Year, 5, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 6, 14), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M9").Caption = Format(New DateTime(La_Year.Year, 6, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 7, 1).AddDays(-1), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M10").Caption = Format(New DateTime(La_Year.Year, 7, 1), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 7, 14), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M11").Caption = Format(New DateTime(La_Year.Year, 7, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 8, 14), "dd MMM/yy")  '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M12").Caption = Format(New DateTime(La_Year.Year, 8, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 9, 14), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M13").Caption = Format(New DateTime(La_Year.Year, 9, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 10, 1).AddDays(-1), "dd MMM/yy")  '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M14").Caption = Format(New DateTime(La_Year.Year, 10, 1), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 10, 14), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M15").Caption = Format(New DateTime(La_Year.Year, 10, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 11, 14), "dd MMM/yy")  '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M16").Caption = Format(New DateTime(La_Year.Year, 11, 15), "dd MMM") & "-" & Format(New DateTime(La_Year.Year, 12, 14), "dd MMM/yy")


        ' On the first run CalSummer is created and added. On later runs Tables.Add throws
        ' DuplicateNameException because the name already exists; the empty Catch swallows it and
        ' the existing table is reused after the Clear below. Process_ builds the same columns
        ' into the same table, so whichever mode runs first defines it for both, and their layouts
        ' must stay identical.
        Dim LoTable As DataTable
        Try
            LoTable = New DataTable
            LoTable.TableName = "CalSummer"
            '************************************************
            LoTable.Columns.Add(New DataColumn("PersonCode", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("Name", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("Surname", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("Position", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("Dep", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("IDCard", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("startDate", Type.GetType("System.DateTime")))

            LoTable.Columns.Add(New DataColumn("workY", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("WorkM", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("WorkD", Type.GetType("System.Int32")))

            LoTable.Columns.Add(New DataColumn("Move_Annal_D", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("Move_Annal_H", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("Move_Annal_M", Type.GetType("System.Int32")))


            LoTable.Columns.Add(New DataColumn("New_Annal_D", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("New_Annal_H", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("New_Annal_M", Type.GetType("System.Int32")))

            LoTable.Columns.Add(New DataColumn("AgeWork", Type.GetType("System.Double")))
            LoTable.Columns.Add(New DataColumn("Summer", Type.GetType("System.Double")))

            ' The loop stops when iii reaches 17, so it adds M1/B1 through M16/B16: sixteen day
            ' and money column pairs, the same count every slot loop walks.
            iii = 1
            Do
                LoTable.Columns.Add(New DataColumn("M" & iii, Type.GetType("System.Double")))
                LoTable.Columns.Add(New DataColumn("B" & iii, Type.GetType("System.Double")))
                iii += 1
            Loop Until iii = 17
            LoTable.Columns.Add(New DataColumn("TotalDay", Type.GetType("System.Double")))
            LoTable.Columns.Add(New DataColumn("TotalMoney", Type.GetType("System.Double")))
            LoTable.Columns.Add(New DataColumn("Total_balance", Type.GetType("System.Double")))
            LoTable.Columns.Add(New DataColumn("TotalMoney_balance", Type.GetType("System.Double")))

            ds_Table.Tables.Add(LoTable)
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("CalSummer").Clear()
        Catch ex As Exception
        End Try


        ' Arr is a String array, so the numbers stored in it are converted to text and back each
        ' time they are compared or used in arithmetic. Only Arr(0) and Arr(1) are used.
        Dim Arr(12) As String

        For Each drr As DataRow In ds_Table.Tables("PNT_Person").Rows

            Arr(0) = 0
            Arr(1) = 1

            ' Percentage of rows processed, truncated by Int: the 3rd of 8 rows gives Int(37.5) =
            ' 37. Updates stop once BarValue reaches BarMax.
            PgBar(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                XtraProgressBar1.TextBegin = drr("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If


            dr = ds_Table.Tables("CalSummer").NewRow
            dr("PersonCode") = drr("PersonCode")
            dr("Name") = drr("FnameT")
            dr("Surname") = drr("LnameT")
            dr("Position") = drr("PositionNameT")
            dr("Dep") = drr("Cmb2NameT")
            dr("IDCard") = drr("IdentityID")
            dr("startDate") = drr("StartDate")
            ' PWorkOLD of "3/4/10" gives 3 years, 4 months and 10 days. A null value, or a text
            ' with fewer than three parts, throws, and all three columns are left null instead.
            Try
                Age = Split(drr("PWorkOLD"), "/")
                dr("workY") = Val(Age(0) & "")
                dr("workM") = Val(Age(1) & "")
                dr("workD") = Val(Age(2) & "")
            Catch ex As Exception
                dr("workY") = System.DBNull.Value
                dr("workM") = System.DBNull.Value
                dr("workD") = System.DBNull.Value
            End Try


            ' A start on or before the 14th counts from its own month, and a later start from the
            ' next month. Starting 20 March gives month 4, starting 10 March gives 3, and starting
            ' 20 December rolls into January, giving 1.
            Dim staT As Date = drr("StartDate")
            If drr("StartDate").day <= 14 Then
            Else
                staT = staT.AddMonths(1)
            End If


            ' DateDiff by year counts calendar-year boundaries only, so a start on 1 November of
            ' Y-1 with fi on 15 December Y gives 1. A start after 15 December is pushed into the
            ' next year's count: starting 20 December Y-1 with fi on 15 December Y gives 1 - 1 =
            ' 0, the same as someone who started during year Y.
            Arr(0) = DateDiff(DateInterval.Year, drr("StartDate"), fi.Date)
            Arr(1) = Month(staT)

            If Month(drr("StartDate")) = 12 And drr("StartDate").Day > 15 Then Arr(0) -= 1


            dr("AgeWork") = Arr(0)

            ' HP is one working day expressed in minutes, so an HourMProcess of 8 hours gives 480.
            ' With no positive HourMProcess it falls back to LoginTime.HP_M for salary type "M"
            ' and to LoginTime.HP_D for every other type.
            If Val(drr("HourMProcess") & "") > 0 Then
                HP = Val(drr("HourMProcess") & "") * 60
            Else
                If drr("TypeProcessSalary") = "M" Then
                    HP = LoginTime.HP_M
                Else
                    HP = LoginTime.HP_D
                End If
            End If


            ' A per-person "hours:minutes" value in HperUser overrides HP, so "7:30" gives 7*60+30
            ' = 450. If the column is missing, or the text has no colon so the second part does
            ' not exist, the exception is swallowed and HP keeps the value chosen above.
            Try
                If drr("HperUser") & "" <> "" Then
                    Dim arr_Hper() As String

                    arr_Hper = Split(drr("HperUser"), ":")
                    HP = Val(arr_Hper(0)) * 60 + Val(arr_Hper(1))
                End If
            Catch ex As Exception
            End Try

            ' OTGrop is the number of days a monthly salary is divided by to get one day's pay. A
            ' missing or zero MonthProcessOT falls back to LoginTime.D_PM.
            If Val(drr("MonthProcessOT") & "") > 0 Then
                OTGrop = Val(drr("MonthProcessOT") & "")
            Else
                OTGrop = LoginTime.D_PM
            End If


            Sum_Money = 0
            ' Leave held is turned into minutes and back into days. With HP = 480, Move_Annal of 2
            ' days 4 hours 0 minutes and New_Annal of 6 days give 2*480 + 4*60 + 6*480 = 4080
            ' minutes, and 4080 / 480 = 8.5 days for the Summer column.
            iii = Val(drr("Move_Annal_D")) * HP + Val(drr("Move_Annal_H")) * 60 + Val(drr("Move_Annal_M"))
            iii = iii + (Val(drr("New_Annal_D")) * HP + Val(drr("New_Annal_H")) * 60 + Val(drr("New_Annal_M")))
            Sum_Money = iii / HP

            ' The raw parts are copied for display; Val of the value joined with "" turns a null
            ' into 0.
            dr("Move_Annal_D") = Val(drr("Move_Annal_D") & "")
            dr("Move_Annal_H") = Val(drr("Move_Annal_H") & "")
            dr("Move_Annal_M") = Val(drr("Move_Annal_M") & "")


            dr("New_Annal_D") = Val(drr("New_Annal_D") & "")
            dr("New_Annal_H") = Val(drr("New_Annal_H") & "")
            dr("New_Annal_M") = Val(drr("New_Annal_M") & "")


            '***********************************
            dr("Summer") = Format(Sum_Money, CkDigi)

            Dim moneyDay, TmoneyDay As Double

            '"************************************************
            Dim Day_Stop As Integer = 12

            moneyDay = 0
            TmoneyDay = 0

            'หาผลลัพธ์ของเดือน
            If Arr(0) = 0 Then  'เข้าปีเดียวกัน
                If Arr(1) <> 12 Then
                    Day_Stop = 12 - Arr(1)
                End If
            End If


            TmoneyDay = Format(Sum_Money / Day_Stop, "#.00000")

            If drr("TypeProcessSalary") = "M" Then
                moneyDay = TmoneyDay * (Val(drr("salary") & "") / OTGrop)
            Else
                moneyDay = TmoneyDay * Val(drr("salary") & "")
            End If
            moneyDay = Format(moneyDay, "#.00")

            dr("TotalDay") = 0
            dr("TotalMoney") = 0
            '"************************************************

            iii = 1
            Dim dfiStr As Date
            ' StDateLast is 1 January of the year after fi. Slot 1 therefore runs from fi itself
            ' to 31 December, and slots 2–16 fall in the following year, matching the captions set
            ' above.
            Do
                dfiStr = New DateTime(fi.Year, 1, 1)
                Dim StDateLast As Date = dfiStr.AddYears(1)


                Select Case iii
                    Case 1
                        str1 = fi.Date
                        Ending_date = StDateLast.AddDays(-1)
                    Case 2
                        str1 = StDateLast
                        Ending_date = StDateLast.AddDays(13)

                    Case 3
                        str1 = New DateTime(StDateLast.Year, 1, 15)
                        Ending_date = New DateTime(StDateLast.Year, 2, 14)

                    Case 4
                        str1 = New DateTime(StDateLast.Year, 2, 15)
                        Ending_date = New DateTime(StDateLast.Year, 3, 14)

                    Case 5
                        str1 = New DateTime(StDateLast.Year, 3, 15)
                        Ending_date = New DateTime(StDateLast.Year, 4, 1).AddDays(-1)

                    Case 6
                        str1 = New DateTime(StDateLast.Year, 4, 1)
                        Ending_date = New DateTime(StDateLast.Year, 4, 14)

                    Case 7
                        str1 = New DateTime(StDateLast.Year, 4, 15)
                        Ending_date = New DateTime(StDateLast.Year, 5, 14)

                    Case 8
                        str1 = New DateTime(StDateLast.Year, 5, 15)
                        Ending_date = New DateTime(StDateLast.Year, 6, 14)

                    Case 9
                        str1 = New DateTime(StDateLast.Year, 6, 15)
                        Ending_date = New DateTime(StDateLast.Year, 7, 1).AddDays(-1)

                    Case 10
                        str1 = New DateTime(StDateLast.Year, 7, 1)
                        Ending_date = New DateTime(StDateLast.Year, 7, 14)

                    Case 11
                        str1 = New DateTime(StDateLast.Year, 7, 15)
                        Ending_date = New DateTime(StDateLast.Year, 8, 14)

                    Case 12
                        str1 = New DateTime(StDateLast.Year, 8, 15)
                        Ending_date = New DateTime(StDateLast.Year, 9, 14)

                    Case 13
                        str1 = New DateTime(StDateLast.Year, 9, 15)
                        Ending_date = New DateTime(StDateLast.Year, 10, 1).AddDays(-1)

                    Case 14
                        str1 = New DateTime(StDateLast.Year, 10, 1)
                        Ending_date = New DateTime(StDateLast.Year, 10, 14)

                    Case 15
                        str1 = New DateTime(StDateLast.Year, 10, 15)
                        Ending_date = New DateTime(StDateLast.Year, 11, 14)

                    Case 16
                        str1 = New DateTime(StDateLast.Year, 11, 15)
                        Ending_date = New DateTime(StDateLast.Year, 12, 14)
                End Select
                ' L holds one sum per query; it is cleared so each slot reads only its own result.
                Try
                    ds_Table.Tables("L").Clear()
                Catch ex As Exception
                End Try

                ' Sums LeaveI1 + LeaveD1 on TAM_TimeDay between the slot's first and last day
                ' inclusive. When nothing is recorded SUM returns NULL, which becomes "" and then
                ' 0 through Val, so the slot shows 0 rather than null. The total is divided by HP
                ' to give days.
                sqlStr = "  select sum([LeaveI1]+[LeaveD1]) as SumL  From TAM_TimeDay   Where  [PersonID] =" & drr("PersonID") & _
                                "   and [WorkDay]  between '" & ConvertDate(str1.Date) & "' and  '" & ConvertDate(Ending_date.Date) & "' "
                da_Table.GetDataset(ds_Table, sqlStr, "L", False)
                dr("M" & iii) = Format(Val(ds_Table.Tables("L").Rows(0)("SumL") & "") / HP, CkDigi)
                dr("B" & iii) = 0



                ' When TextBox1 holds a year, leave stored in TAP_LeaveHistory for that year is
                ' added to slot M1 only, converted with the same HP. The other slots never include
                ' history.
                If iii = 1 And TextBox1.Text <> "" Then

                    '****************************************
                    Try
                        ds_Table.Tables("TAP_LeaveHistory").Clear()
                    Catch ex As Exception
                    End Try
                    sqlStr = "SELECT  sum([LeaveI1]+[LeaveD1]) as SumL   FROM TAP_LeaveHistory Where year_ ='" & _
                                                    Val(TextBox1.Text & "") & "' and    TAP_LeaveHistory.PersonID = " & drr("PersonID")
                    da_Table.GetDataset(ds_Table, sqlStr, "TAP_LeaveHistory", False)
                    dr("M" & iii) = Val(dr("M" & iii) & "") + Format(Val(ds_Table.Tables("TAP_LeaveHistory").Rows(0)("SumL") & "") / HP, CkDigi)

                End If
                iii += 1
            Loop Until iii = 17

            Dim SumL As Double = 0
            ''''************************************************
            iii = 1
            Do
                If Val(dr("M" & iii) & "") > 0 Then
                    SumL = SumL + dr("M" & iii)
                End If
                iii += 1
            Loop Until iii = 17

            ' Sets the daily rate. A monthly salary (type "M") is divided by OTGrop; any other
            ' type takes the salary as it is. A monthly salary of 30000 with OTGrop 30 gives
            ' 1000.00, and Format rounds the rate to two decimals.
            TmoneyDay = 0
            If drr("TypeProcessSalary") = "M" Then
                moneyDay = Val(drr("salary") & "") / OTGrop
            Else
                moneyDay = Val(drr("salary") & "")
            End If
            moneyDay = Format(moneyDay, "#.00")

            dr("TotalDay") = 0
            dr("TotalMoney") = 0
            '*************************START Summer***************************
            iii = 1
            ' Money is filled only for slots with leave above zero, each as days times the daily
            ' rate. TotalDay and TotalMoney add every slot's values, with empty ones counting as 0
            ' through Val.
            Do

                If Val(dr("M" & iii) & "") > 0 Then


                    dr("B" & iii) = Format((dr("M" & iii) * moneyDay), CkDigi)

                End If

                dr("TotalDay") += Val(dr("M" & iii) & "")
                dr("TotalMoney") += Val(dr("B" & iii) & "")

                iii += 1
            Loop Until iii = 17

            '*************************STOP Summer***************************
            dr("Total_balance") = dr("Summer") - dr("TotalDay")
            ' The balance is Summer minus leave taken, priced at the same daily rate. Summer 8.5
            ' and TotalDay 3 give 5.5 days, which at 1000.00 a day is 5500.
            dr("TotalMoney_balance") = Format((dr("Total_balance") * moneyDay), CkDigi)

            ds_Table.Tables("CalSummer").Rows.Add(dr)
            ' DoEvents after each row keeps the form repainting and the progress bar moving during
            ' a long run.
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
        ckTh()
        ' The grid is bound only after every row is added, so it shows the complete table at once.
        ' ckTh is called just before, pairing with the ckTE call made before the loop.
        gexTime.SetDataBinding(ds_Table, "CalSummer")

    End Sub

    '***************************************************************************
    Public Sub Process_()

        ' Mode used when R3 is not checked. The day count from CalSummer_Next for each employee's
        ' service years is spread over the sixteen slots of stopAge's year. It fills either all
        ' slots (R1) or the slots up to the month chosen in mccMonth (R2), and first-year staff
        ' are limited to slots ending on or after their start date. The three column sets hidden
        ' here are shown only by Process_2.
        gexTime.Tables(0).ColumnSets("E31").Visible = False
        gexTime.Tables(0).ColumnSets("E32").Visible = False
        gexTime.Tables(0).ColumnSets("E5").Visible = False


        Dim Sum_Money As Double
        Dim OTGrop As Integer
        Dim dr As DataRow
        Dim HP As Integer
        Dim PgBar() As Long
        Dim strSQL As String

        Dim Age() As String

        ' vacMonth_ is set only in the R2 branch and starts at 0. A month value outside 1–12
        ' leaves it 0, which blanks every slot.
        Dim vacMonth_ As Integer

        If rdb_All.Checked = True Then
            strSQL = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    strSQL = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    strSQL = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                End If
            End If

        End If

        If rdb_IDEmp.Checked = True Then
            If Not (mccS_Emp.Text = "") And mccE_Emp.Text = "" Then
                strSQL = " and PNT_Person.PersonCode = '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "'   "
            Else
                strSQL = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
            End If
        End If

        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try

        ' The service age and year count are measured to stopAge here rather than to st1. The
        ' filter in strSQL is built exactly as in Process_2.
        sqlStr = LoginTime.sqlPersonName & ", PNT_Person.StartDate,PNT_Person.salary ,PNT_Person.TypeProcessSalary , PNT_Person.IdentityID ,TAP_DataTime.*, dbo.date1(PNT_Person.StartDate,'" & ConvertDate(stopAge.Value.Date) & "') as PWorkOLD  ,   PRT_DataPay.MonthProcessOT,  PRT_DataPay.HourMProcess    " & LoginTime.sqlForm & " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID = TAP_DataTime.PersonID  INNER JOIN PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " & LoginTime.L_Wh & strSQL & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)
        Dim ColumnNo As Double
        ReDim PgBar(2)
        strSQL = ""

        ckTE()
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        XtraProgressBar1.BarValue = 0
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True

        gexTime.Tables(0).ColumnSets("E5").Caption = "Remaining"
        gexTime.Tables(0).ColumnSets("E1").Caption = "Employee Database"
        gexTime.Tables(0).ColumnSets("E2").Caption = "WYS.As On " & Format(stopAge.Value.Date, "dd/MMM/yyyy")
        ' E3 names the cut-off year and the year that follows it.
        gexTime.Tables(0).ColumnSets("E3").Caption = "This Year " & stopAge.Value.Year & " For " & stopAge.Value.AddYears(1).Year

        ' Slots here fall in stopAge's own year. M1 runs from stopAge's day and month to 31
        ' December of the previous year, and M2–M16 from 1 January to 14 December. These ranges
        ' must match the end dates checked in the first-year block below.
        Dim Fi_Year = New DateTime(stopAge.Value.Year, 1, 1)
        gexTime.Tables(0).ColumnSets("M1").Caption = Format(stopAge.Value.AddYears(-1).Date, "dd MMM") & "-" & Format(Fi_Year.AddDays(-1), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M2").Caption = Format(Fi_Year, "dd MMM") & "-" & Format(Fi_Year.AddDays(13), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M3").Caption = Format(New DateTime(Fi_Year.Year, 1, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 2, 14), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M4").Caption = Format(New DateTime(Fi_Year.Year, 2, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 3, 14), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M5").Caption = Format(New DateTime(Fi_Year.Year, 3, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 4, 1).AddDays(-1), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M6").Caption = Format(New DateTime(Fi_Year.Year, 4, 1), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 4, 14), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M7").Caption = Format(New DateTime(Fi_Year.Year, 4, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 5, 14), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M8").Caption = Format(New DateTime(Fi_Year.Year, 5, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 6, 14), "dd MMM/yy")
        gexTime.Tables(0).ColumnSets("M9").Caption = Format(New DateTime(Fi_Year.Year, 6, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 7, 1).AddDays(-1), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M10").Caption = Format(New DateTime(Fi_Year.Year, 7, 1), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 7, 14), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M11").Caption = Format(New DateTime(Fi_Year.Year, 7, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 8, 14), "dd MMM/yy")  '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M12").Caption = Format(New DateTime(Fi_Year.Year, 8, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 9, 14), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M13").Caption = Format(New DateTime(Fi_Year.Year, 9, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 10, 1).AddDays(-1), "dd MMM/yy")  '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M14").Caption = Format(New DateTime(Fi_Year.Year, 10, 1), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 10, 14), "dd MMM/yy") '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M15").Caption = Format(New DateTime(Fi_Year.Year, 10, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 11, 14), "dd MMM/yy")  '### สึคเรื่องพักร้อน###
        gexTime.Tables(0).ColumnSets("M16").Caption = Format(New DateTime(Fi_Year.Year, 11, 15), "dd MMM") & "-" & Format(New DateTime(Fi_Year.Year, 12, 14), "dd MMM/yy")


        Dim LoTable As DataTable
        Try
            LoTable = New DataTable
            LoTable.TableName = "CalSummer"
            '************************************************
            LoTable.Columns.Add(New DataColumn("PersonCode", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("Name", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("Surname", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("Position", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("Dep", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("IDCard", Type.GetType("System.String")))
            LoTable.Columns.Add(New DataColumn("startDate", Type.GetType("System.DateTime")))

            LoTable.Columns.Add(New DataColumn("workY", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("WorkM", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("WorkD", Type.GetType("System.Int32")))

            LoTable.Columns.Add(New DataColumn("Move_Annal_D", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("Move_Annal_H", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("Move_Annal_M", Type.GetType("System.Int32")))


            LoTable.Columns.Add(New DataColumn("New_Annal_D", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("New_Annal_H", Type.GetType("System.Int32")))
            LoTable.Columns.Add(New DataColumn("New_Annal_M", Type.GetType("System.Int32")))


            LoTable.Columns.Add(New DataColumn("AgeWork", Type.GetType("System.Double")))
            LoTable.Columns.Add(New DataColumn("Summer", Type.GetType("System.Double")))

            ColumnNo = 1
            Do
                LoTable.Columns.Add(New DataColumn("M" & ColumnNo, Type.GetType("System.Double")))
                LoTable.Columns.Add(New DataColumn("B" & ColumnNo, Type.GetType("System.Double")))
                ColumnNo += 1
            Loop Until ColumnNo = 17
            LoTable.Columns.Add(New DataColumn("TotalDay", Type.GetType("System.Double")))
            LoTable.Columns.Add(New DataColumn("TotalMoney", Type.GetType("System.Double")))
            LoTable.Columns.Add(New DataColumn("Total_balance", Type.GetType("System.Double")))
            LoTable.Columns.Add(New DataColumn("TotalMoney_balance", Type.GetType("System.Double")))

            ds_Table.Tables.Add(LoTable)
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("CalSummer").Clear()
        Catch ex As Exception
        End Try


        Dim Arr(12) As String

        For Each drr As DataRow In ds_Table.Tables("PNT_Person").Rows

            Arr(0) = 0
            Arr(1) = 1

            PgBar(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(PgBar(1) / PgBar(0) * 100)
                XtraProgressBar1.TextBegin = drr("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If


            dr = ds_Table.Tables("CalSummer").NewRow
            dr("PersonCode") = drr("PersonCode")
            dr("Name") = drr("FnameT")
            dr("Surname") = drr("LnameT")
            dr("Position") = drr("PositionNameT")
            dr("Dep") = drr("Cmb2NameT")
            dr("IDCard") = drr("IdentityID")
            dr("startDate") = drr("StartDate")
            Try
                Age = Split(drr("PWorkOLD"), "/")
                dr("workY") = Val(Age(0) & "")
                dr("workM") = Val(Age(1) & "")
                dr("workD") = Val(Age(2) & "")
            Catch ex As Exception
                dr("workY") = System.DBNull.Value
                dr("workM") = System.DBNull.Value
                dr("workD") = System.DBNull.Value
            End Try


            Dim staT As Date = drr("StartDate")
            If drr("StartDate").day <= 14 Then
            Else
                staT = staT.AddMonths(1)
            End If


            ' Same start-month and year-count rules as in Process_2, measured to stopAge. A start
            ' on 20 December of the previous year still counts as year 0 here.
            Arr(0) = DateDiff(DateInterval.Year, drr("StartDate"), stopAge.Value.Date)
            Arr(1) = Month(staT)

            If Month(drr("StartDate")) = 12 And drr("StartDate").Day > 15 Then Arr(0) -= 1

            dr("AgeWork") = Arr(0)

            ' HourMProcess is taken as it stands in this mode and may then be replaced by
            ' HperUser, as in Process_2.
            If Val(drr("HourMProcess") & "") > 0 Then
                HP = Val(drr("HourMProcess") & "")
            Else
                If drr("TypeProcessSalary") = "M" Then
                    HP = LoginTime.HP_M
                Else
                    HP = LoginTime.HP_D
                End If
            End If

            Dim DM() As String
            Try
                If drr("HperUser") & "" <> "" Then
                    DM = Split(drr("HperUser"), ":")
                    HP = Val(DM(0)) * 60 + Val(DM(1))
                End If
            Catch ex As Exception
            End Try

            If Val(drr("MonthProcessOT") & "") > 0 Then
                OTGrop = Val(drr("MonthProcessOT") & "")
            Else
                OTGrop = LoginTime.D_PM
            End If


            Sum_Money = 0

            ' The entitled day count comes from the configured service-year bands. Arr(0) is the
            ' year count and Arr(1) the start month; CalSummer_Next uses the month only when the
            ' year count equals a band's lower bound.
            Sum_Money = CalSummer_Next(drr("PersonID"), Arr(0), Arr(1))

            '***********************************

            dr("Summer") = Format(Sum_Money, CkDigi)

            Dim moneyDay, TmoneyDay As Double

            '"************************************************
            Dim Day_Stop As Integer = 12

            moneyDay = 0
            TmoneyDay = 0

            ' Day_Stop is the number of monthly shares the entitlement is split into: 12, or for
            ' someone in year 0 the months left after the start month. Starting 20 March gives
            ' month 4 and Day_Stop 8, so an entitlement of 8 days gives TmoneyDay 1. A start month
            ' of 12 keeps 12.
            If Arr(0) = 0 Then  'เข้าปีเดียวกัน
                If Arr(1) <> 12 Then
                    Day_Stop = 12 - Arr(1)
                End If
            End If


            ' TmoneyDay is the day share for one full slot, rounded to five decimals through
            ' Format. moneyDay is its value at the daily pay rate, rounded to two.
            TmoneyDay = Format(Sum_Money / Day_Stop, "#.00000")

            If drr("TypeProcessSalary") = "M" Then
                moneyDay = TmoneyDay * (Val(drr("salary")) / OTGrop)
            Else
                moneyDay = TmoneyDay * Val(drr("salary"))
            End If
            moneyDay = Format(moneyDay, "#.00")

            dr("TotalDay") = 0
            dr("TotalMoney") = 0

            '"*****************************คำนวณรับครั้งละเดือน*************************************

            If R1.Checked = True Then
                ' R1 fills all sixteen slots. The eight short slots get half a share and the
                ' others a full share, so TotalDay is 8 * 0.5 + 8 = 12 shares. With TmoneyDay 0.5
                ' that is 6 days, matching an entitlement of 6 split over 12.
                ColumnNo = 1
                Do

                    Select Case ColumnNo
                        Case 1, 2, 5, 6, 9, 10, 13, 14
                            dr("M" & ColumnNo) = Format((TmoneyDay / 2), CkDigi)
                            dr("B" & ColumnNo) = Format((moneyDay / 2), CkDigi)
                        Case Else
                            dr("M" & ColumnNo) = Format(TmoneyDay, CkDigi)
                            dr("B" & ColumnNo) = Format(moneyDay, CkDigi)
                    End Select

                    dr("TotalDay") += Val(dr("M" & ColumnNo) & "")
                    dr("TotalMoney") += Val(dr("B" & ColumnNo) & "")

                    ColumnNo += 1
                Loop Until ColumnNo = 17

            End If

            '"*****************************คำนวณรับครั้งละ 2 อาทิตย์*************************************

            If R2.Checked = True Then
                ' Maps the chosen month to the last slot that ends on the 14th of that month.
                ' January is M2 (to 14 January), April is M6, July is M10, October is M14 and
                ' December is M16; slots after it are set to null below.
                Select Case mccMonth.Value
                    Case 1
                        vacMonth_ = 2
                    Case 2
                        vacMonth_ = 3
                    Case 3
                        vacMonth_ = 4
                    Case 4
                        vacMonth_ = 6
                    Case 5
                        vacMonth_ = 7
                    Case 6
                        vacMonth_ = 8
                    Case 7
                        vacMonth_ = 10
                    Case 8
                        vacMonth_ = 11
                    Case 9
                        vacMonth_ = 12
                    Case 10
                        vacMonth_ = 14
                    Case 11
                        vacMonth_ = 15
                    Case 12
                        vacMonth_ = 16
                End Select

                ColumnNo = 1
                Do

                    ' Slots after the cut-off are set to null and count as 0 in the totals through
                    ' Val, so TotalDay covers only the slots that are paid.
                    If ColumnNo <= vacMonth_ Then
                        Select Case ColumnNo
                            Case 1, 2, 5, 6, 9, 10, 13, 14
                                dr("M" & ColumnNo) = Format((TmoneyDay / 2), CkDigi)
                                dr("B" & ColumnNo) = Format((moneyDay / 2), CkDigi)
                            Case Else
                                dr("M" & ColumnNo) = Format(TmoneyDay, CkDigi)
                                dr("B" & ColumnNo) = Format(moneyDay, CkDigi)
                        End Select
                    Else
                        dr("M" & ColumnNo) = DBNull.Value
                        dr("B" & ColumnNo) = DBNull.Value
                    End If


                    dr("TotalDay") += Val(dr("M" & ColumnNo) & "")
                    dr("TotalMoney") += Val(dr("B" & ColumnNo) & "")

                    ColumnNo += 1
                Loop Until ColumnNo = 17

            End If

            '"************************************************
            If Arr(0) = 0 Then

                ' First-year staff: every slot whose last day falls before the start date is
                ' blanked, then the entitlement is spread again over the slots still holding a
                ' value.
                ColumnNo = 1
                Dim dfiStr As Date
                Do
                    ' dfiStr becomes the slot's last day in stopAge's year, matching the captions:
                    ' 31 December of the previous year for M1, 14 January for M2, 31 March for M5
                    ' and so on.
                    dfiStr = New DateTime(stopAge.Value.Year, 1, 1)

                    Select Case ColumnNo
                        Case 1
                            dfiStr = dfiStr.AddDays(-1)
                        Case 2
                            dfiStr = dfiStr.AddDays(13)

                        Case 3
                            dfiStr = New DateTime(dfiStr.Year, 2, 14)

                        Case 4
                            dfiStr = New DateTime(dfiStr.Year, 3, 14)

                        Case 5
                            dfiStr = New DateTime(stopAge.Value.Year, 4, 1).AddDays(-1)

                        Case 6
                            dfiStr = New DateTime(dfiStr.Year, 4, 14)

                        Case 7
                            dfiStr = New DateTime(dfiStr.Year, 5, 14)

                        Case 8
                            dfiStr = New DateTime(dfiStr.Year, 6, 14)

                        Case 9
                            dfiStr = New DateTime(stopAge.Value.Year, 7, 1).AddDays(-1)

                        Case 10
                            dfiStr = New DateTime(dfiStr.Year, 7, 14)

                        Case 11
                            dfiStr = New DateTime(dfiStr.Year, 8, 14)

                        Case 12
                            dfiStr = New DateTime(dfiStr.Year, 9, 14)

                        Case 13
                            dfiStr = New DateTime(stopAge.Value.Year, 10, 1).AddDays(-1)

                        Case 14
                            dfiStr = New DateTime(dfiStr.Year, 10, 14)

                        Case 15
                            dfiStr = New DateTime(dfiStr.Year, 11, 14)

                        Case 16
                            dfiStr = New DateTime(dfiStr.Year, 12, 14)
                    End Select


                    ' A slot ending on or after the start date keeps its value, so a start on 10
                    ' June keeps M8, which ends 14 June.
                    If dfiStr < drr("StartDate") Then

                        dr("M" & ColumnNo) = DBNull.Value
                        dr("B" & ColumnNo) = DBNull.Value

                    End If

                    ColumnNo += 1
                Loop Until ColumnNo = 17

                ' SD counts the remaining slots as shares, with half a share for short slots.
                ' Starting 10 June with R1 leaves M8–M16: 1 + 0.5 + 0.5 + 1 + 1 + 0.5 + 0.5 + 1 +
                ' 1 = 7 shares, so an entitlement of 7 gives TmoneyDay 1.
                Dim SD As Double = 0
                ColumnNo = 1
                Do
                    If Val(dr("M" & ColumnNo) & "") > 0 Then


                        Select Case ColumnNo
                            Case 1, 2, 5, 6, 9, 10, 13, 14
                                SD += 0.5
                            Case Else
                                SD += 1
                        End Select
                    End If

                    ColumnNo += 1
                Loop Until ColumnNo = 17

                ' The new share replaces the one from Day_Stop. Only slots still above zero are
                ' refilled with it, so slots blanked by R2 or by the start date stay blank, and
                ' the totals are rebuilt from zero.
                TmoneyDay = Format(Sum_Money / SD, "#.00000")

                If drr("TypeProcessSalary") = "M" Then
                    moneyDay = TmoneyDay * (Val(drr("salary")) / OTGrop)
                Else
                    moneyDay = TmoneyDay * Val(drr("salary"))
                End If
                moneyDay = Format(moneyDay, "#.00")

                dr("TotalDay") = 0
                dr("TotalMoney") = 0

                ColumnNo = 1
                Do

                    If Val(dr("M" & ColumnNo) & "") > 0 Then


                        Select Case ColumnNo
                            Case 1, 2, 5, 6, 9, 10, 13, 14
                                dr("M" & ColumnNo) = Format((TmoneyDay / 2), CkDigi)
                                dr("B" & ColumnNo) = Format((moneyDay / 2), CkDigi)
                            Case Else
                                dr("M" & ColumnNo) = Format(TmoneyDay, CkDigi)
                                dr("B" & ColumnNo) = Format(moneyDay, CkDigi)
                        End Select
                    End If
                    dr("TotalDay") += Val(dr("M" & ColumnNo) & "")
                    dr("TotalMoney") += Val(dr("B" & ColumnNo) & "")

                    ColumnNo += 1
                Loop Until ColumnNo = 17
            End If

            '************************************************
            If Arr(0) <= -1 Then
                ' A negative year count means the start date lies after the cut-off year, or after
                ' 15 December within it, so every slot is cleared.
                ColumnNo = 1
                Do
                    dr("M" & ColumnNo) = DBNull.Value
                    dr("B" & ColumnNo) = DBNull.Value

                    ColumnNo += 1
                Loop Until ColumnNo = 17
            End If

            ' The AgeWork shown is one more than the year count used for the band lookup, so year
            ' 0 appears as 1.
            dr("AgeWork") += 1

            ds_Table.Tables("CalSummer").Rows.Add(dr)
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
        ckTh()

        ' As in Process_2, the grid is rebound to CalSummer only after all rows are in.
        gexTime.SetDataBinding(ds_Table, "CalSummer")
    End Sub

    '******************************หาพักร้อนที่รับ**********************************
    Public Function CalSummer_Next(ByVal tmpID As String, ByVal AgeY As Integer, ByVal CountM As Integer) As Double
        ' Returns the entitled day count for one person. If the company setting summerClass names
        ' a grouping (1–6 for the Cmb levels, 7 for employee type, 8 for level, 9 for position),
        ' the bands come from TAM_ConfigSummerClass for that person's group. Otherwise they come
        ' from the company-wide TAM_ConfigSummer. Errors are swallowed, and when no band matches
        ' the result is 0.
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        Dim Result, ID_class As Integer
        Dim ID_Emp As String
        Dim Value_Sum As String = ""
        ID_class = 0
        ID_Emp = ""

        Try
            ' Result stays 0 when the company has no setup row or the value is blank, which
            ' selects the company-wide table.
            sqlStr = "Select  summerClass  FROM    TAM_SETUPCompany  Where   ID_Company= " & LoginTime.ID_Company

            da.GetDataset(ds, sqlStr, "ShiftClass", False)

            If ds.Tables("ShiftClass").Rows.Count > 0 Then
                Result = Val(ds.Tables("ShiftClass").Rows(0)("summerClass") & "")
            End If
        Catch ex As Exception
        End Try


        If Result > 0 Then

            Try
                ' The person is read with a parameter, so tmpID must convert to a Decimal. If it
                ' does not, or no row is found, the exception is swallowed and ID_class stays 0; a
                ' summerClass value outside 1–9 also leaves it 0.
                Dim dr As DataRow = da.GetDataTable("Select * FROM PNT_Person Where PersonID = @id", "Emp", {New System.Data.SqlClient.SqlParameter("@id", CDec(tmpID))}).Rows(0)
                Select Case Result
                    Case 1
                        ID_class = dr("Cmb1ID")
                    Case 2
                        ID_class = dr("Cmb2ID")
                    Case 3
                        ID_class = dr("Cmb3ID")
                    Case 4
                        ID_class = dr("Cmb4ID")
                    Case 5
                        ID_class = dr("Cmb5ID")
                    Case 6
                        ID_class = dr("Cmb6ID")
                    Case 7
                        ID_class = dr("EmpTypeID")
                    Case 8
                        ID_class = dr("LevelID")
                    Case 9
                        ID_class = dr("PositionID")
                End Select
            Catch ex As Exception
            End Try

            Try
                ds.Tables("TAM_ConfigSummerClass").Clear()

            Catch ex As Exception
            End Try
            Try
                ' Only the first row for this company and class is read. Its band fields
                ' Sum1–Sum12 are comma-separated texts.
                sqlStr = "Select * FROM TAM_ConfigSummerClass Where ID_Company= " & LoginTime.ID_Company & " and ID_Class=" & ID_class
                da.GetDataset(ds, sqlStr, "TAM_ConfigSummerClass", False)

                Dim Tmp_Value() As String

                ' Bands Sum1 to Sum12 are tried in order, and the first whose range holds AgeY
                ' wins. Part 0 is the lower year bound (included) and part 1 the upper bound
                ' (excluded). The amount comes from part 2, or from part 1 + CountM when AgeY
                ' equals the lower bound. With AgeY 2 in a band from 1 to 3 part 2 is used; with
                ' AgeY 1 and CountM 4, part 5.
                Dim BandNo As Integer = 1
                Do
                    Tmp_Value = Split(ds.Tables("TAM_ConfigSummerClass").Rows(0)("Sum" & BandNo), ",")

                    ' A band text too short for the part needed throws, which ends the search
                    ' through the Catch with no amount, so the result is 0.
                    If AgeY >= Val(Tmp_Value(0)) And AgeY < Val(Tmp_Value(1)) Then

                        If AgeY = Val(Tmp_Value(0)) Then
                            Value_Sum = Val(Tmp_Value(1 + CountM))
                        Else
                            Value_Sum = Val(Tmp_Value(2))
                        End If

                        Exit Do
                    End If
                    BandNo = BandNo + 1
                Loop Until BandNo = 13

            Catch ex As Exception
            End Try
        Else

            ' Company-wide fallback, read the same way as the class table. With no setup row no
            ' band is tried and the result is 0.
            Try
                ds.Tables("SummerClass").Clear()
            Catch ex As Exception
            End Try
            Try
                sqlStr = "Select * FROM TAM_ConfigSummer  Where  ID_Company = " & LoginTime.ID_Company
                da.GetDataset(ds, sqlStr, "SummerClass", False)
            Catch ex As Exception
            End Try


            Dim CountAllRecord As Double = 0
            Dim CountAllDayDiscontinued As Double = 0
            Dim AllDayDiscontinued As Double = 0
            Dim Tmp_Value() As String

            Try
            If ds.Tables("SummerClass").Rows.Count > 0 Then

                Dim BandNo As Integer = 1
                Do
                    Tmp_Value = Split(ds.Tables("SummerClass").Rows(0)("Sum" & BandNo), ",")


                    If AgeY >= Val(Tmp_Value(0)) And AgeY < Val(Tmp_Value(1)) Then

                        If AgeY = Val(Tmp_Value(0)) Then
                            Value_Sum = Val(Tmp_Value(1 + CountM))
                        Else
                            Value_Sum = Val(Tmp_Value(2))
                        End If

                        Exit Do
                    End If
                    BandNo = BandNo + 1
                Loop Until BandNo = 13

            End If
            Catch ex As Exception
            End Try
        End If
        ' Val turns the chosen part into a number. With no matching band Value_Sum is still "" and
        ' the result is 0.
        CalSummer_Next = Val(Value_Sum & "")

    End Function

    ''' <summary>
    ''' Asks for confirmation, then runs Process_2 when R3 is checked and Process_ otherwise.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The form is disabled during the run, so its controls cannot start a second run or change
        ' the filters midway. Finally re-enables it even if processing throws.
        Me.Enabled = False
        Try
            If R3.Checked = True Then
                Call Process_2()
            Else
                Call Process_()
            End If
        Finally
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Exports the last result: a copy of CalSummer goes to frmExportProcess together with the
    ''' grid. The header name follows the current state of R3, not the mode of the last run. Before
    ''' any run CalSummer does not exist, Copy is called on Nothing, and the empty Catch means no
    ''' dialog appears.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Objfrm As New frmExportProcess
        Try
            Objfrm.ds_.Tables.Add(ds_Table.Tables("CalSummer").Copy)
            Objfrm.gdxExport = gexTime
            If R3.Checked = True Then
                Objfrm.StrToHeadFile = "Valleno1"
            Else
                Objfrm.StrToHeadFile = "Valleno"
            End If
            Objfrm.Old_DaTA_ = "Export Excel"
            Objfrm.New_DaTA_ = Me.Name
            Objfrm.ShowDialog()
            ' Dispose runs only when ShowDialog returns normally; an exception from the dialog
            ' skips it.
            Objfrm.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow

    End Sub
End Class
