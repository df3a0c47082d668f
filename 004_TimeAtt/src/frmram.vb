''' <summary>
''' Computes a money amount per person for a chosen year, month and period from summed daily time
''' records, stores it in TAP_CalRam, and lets the user review and hand-edit those amounts. On load
''' the form fills the shared ds_Table with the month list, the group lookups (CM1–CM6, Rdb_IDEmp,
''' TAM_SelectGroup) and the Diligent drop-down, then wires the filter radio buttons and range
''' combos. Those combos and the "Person" grid all bind to ds_Table tables, so Load_DataSelect must
''' have run before the range combos are rebound or clicked. Any filter change calls Load_DataOption
''' to rebuild the grid. Button1 runs CallRam, which deletes and re-inserts one TAP_CalRam row per
''' matching person, and Button4 writes edited grid amounts back with UPDATE or INSERT according to
''' each row's ck flag.
''' </summary>
Public Class frmram
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds every table the form binds to: Person, Rdb_IDEmp, CM1–CM6, TAM_SelectGroup, TAM_Month,
    ''' Diligent and the per-person AllDay sums, so clearing or refilling a table here changes what
    ''' the bound controls show.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Toolbar mode flag: "E" after the edit button, "A" for add, and "" after cancel. The save
    ''' button uses it to pick which save routine to call.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim tmpID As String

    ''' <summary>
    ''' Adapter used only by Load_DataOption. The other loads go through da_Table.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' False until the employee range combos are first bound by SetEmp. frmram_Load resets it.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim L As New ArrayList
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Attaches handlers in code rather than with Handles, so it must be called once after the
    ''' controls exist. frmram_Load does this, and calling it again would attach duplicate handlers
    ''' and reload the grid more than once per click.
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
    ''' Closing a range combo also selects the radio button for that filter type, so picking a start
    ''' or end value switches the filter without a separate click, then reloads the grid.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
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
    ''' Rebuilds the "Person" grid for the selected year, month and period, and does nothing until
    ''' both month and period have text. Where_ stays Nothing when no radio button is checked, and
    ''' Nothing concatenates as an empty string, so the query is then unfiltered.
    ''' </summary>
    Sub Load_DataOption()

        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        Dim Where_ As String
        If rdb_All.Checked = True Then Where_ = ""

        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            ' The group value picks the column name. For example, group 2 with range values 3 and
            ' 7 gives " and (PNT_Person.Cmb2ID between 3 and 7) ". Val turns an empty combo value
            ' into 0.
            If mcc_SelectGroup.Value > 0 Then
                Where_ = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' Single quotes in the typed codes are doubled so that the text stays inside the SQL
            ' string literal.
            Where_ = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ' Clear throws when the table does not exist yet (the indexer returns Nothing on the first
        ' load). The empty Catch lets that first call pass.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try


        ' The first query returns persons who already have a TAP_CalRam row for the period, with
        ' all its columns and ck = 1.
        sqlStr = sqlPersonName & _
                  ",PNT_Person.StartDate,PNT_Person.TypeProcessSalary,PNM_Position.PositionNameT, PNT_Person.PassDate," & _
                  "TAP_CalRam.* ,1 as ck " & _
                  sqlForm & _
                  "  INNER JOIN  TAP_CalRam ON (PNT_Person.PersonID =  TAP_CalRam.PersonID and TAP_CalRam.Year_=" & ccmYear.Value.Year & " and TAP_CalRam.Period_=" & Val(ccmPeriod.Text) & " and TAP_CalRam.Month_=" & mccMonth.Value & ")" & _
                  L_Wh & " " & _
                  " " & _
                  Where_ & _
                  "   Order by PNT_Person.PersonCode"
        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")


        ' The second query returns the remaining persons with ck = 0, through the NOT IN subquery
        ' on the same year, month and period. Both target the "Person" table, and Button4_Click
        ' relies on ck to choose UPDATE or INSERT.
        sqlStr = sqlPersonName & " ,0 as ck " & _
                ",PNT_Person.StartDate,PNT_Person.TypeProcessSalary" & _
                ", PNT_Person.PassDate ,PNM_Position.PositionNameT " & _
                 sqlForm & _
                 L_Wh & _
                 " " & _
                 " " & _
                 Where_ & _
                 "  and PNT_Person.PersonID not in ( Select Personid from TAP_CalRam where  TAP_CalRam.Year_=" & ccmYear.Value.Year & " and  TAP_CalRam.Period_=" & Val(ccmPeriod.Text) & " and  TAP_CalRam.Month_=" & mccMonth.Value & ")" & _
                 "    Order by PNT_Person.PersonCode"

        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")

    End Sub

    ''' <summary>
    ''' Loads the lookup tables that the filter combos bind to: person codes for the employee range,
    ''' distinct values for the six group columns, and the group selector. It ends by loading the
    ''' Diligent drop-down. Only CM1 is bound here, and mcc_SelectGroup_CloseUp rebinds the range
    ''' combos to another CM table later.
    ''' </summary>
    Sub Load_DataSelect()

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Rdb_IDEmp is loaded here but bound lazily by SetEmp on the first click on an employee
        ' combo.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & sqlForm & L_Wh & _
                     "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm1 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm2 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm3 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm4 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm5 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm6 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)


        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        Diligent()

    End Sub

    ''' <summary>
    ''' Loads the TAM_SetDiligent names for the logged-in company and binds them to the grid's first
    ''' drop-down column.
    ''' </summary>
    Sub Diligent()

        Try
            ds_Table.Tables("Diligent").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT   Diligent_Name,ID_Diligent " & _
            " FROM TAM_SetDiligent " & _
            "Where ID_Company=" & ID_Company & _
            " Order by Diligent_Name"
        da_Table.GetDataset(ds_Table, sqlStr, "Diligent", False)
        gexPerson.DropDowns(0).SetDataBinding(ds_Table, "Diligent")


    End Sub
    Sub LoadNavigation()

    End Sub


    Sub CkloadData()

    End Sub

    Sub LoadData(ByVal ID As String)


    End Sub

    ''' <summary>
    ''' Dispatches on the toolbar button Tag. Tag 2 enters edit mode, 4 saves according to CkAED, 5
    ''' returns to normal mode, and 13 closes the form. The other tags do nothing here.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1

            Case 2
                ' The boolean pattern sets which toolbar buttons are enabled in edit mode. Case 5
                ' and frmram_Load pass the inverse pattern for normal mode.
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข

            Case 3

            Case 4
                ' With CkAED "", neither save routine runs, but the completion message is still
                ' shown.
                If CkAED = "A" Then
                    Data_SaveAdd()
                    ckAdd = True
                End If

                If CkAED = "E" Then
                    Data_SaveEdit(tmpID)
                    ckEdit = False
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Case 5
                SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = "" : ckEdit = False : ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case 13

                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes one TAM_SetDiligent row by ID and returns True whatever the result. The id is
    ''' concatenated into the SQL text, so it must be numeric.
    ''' </summary>
    Function Data_Delete(ByVal id As String) As Boolean

        cExecute = New connExecute("")
        cmdsqlStr = "Delete From TAM_SetDiligent" & _
            " Where ID_Diligent=" & id
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()

        Return (True)
    End Function

    Function Data_SaveEdit(ByVal id As String) As Boolean


    End Function

    Function Data_SaveAdd() As Boolean


    End Function


    ''' <summary>
    ''' Binds both employee range combos to Rdb_IDEmp only on the first click after load, and
    ''' ckcomboEmp prevents rebinding later. DoEvents lets pending UI messages run before the
    ''' binding.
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
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    ''' <summary>
    ''' Order matters here. The year and date pickers and the month list are set before any filter
    ''' handler can fire, the handlers are attached, and then Load_DataSelect fills the tables those
    ''' combos bind to.
    ''' </summary>
    Private Sub frmram_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False

        LoadNavigation()
        CkloadData()

        ' ccb1/ccb2 bound the date range for monthly-paid persons and CalendarCombo1/2 the range
        ' for others. CallRam reads them per person.
        ccb2.Value = Now
        ccb1.Value = Now
        CalendarCombo1.Value = Now
        CalendarCombo2.Value = Now
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ

        setOptinClick()
        Load_DataSelect()
        LoadConfig()

    End Sub
    ''' <summary>
    ''' Runs the calculation only after a Yes answer (No is the default button) and only when month
    ''' and period are filled. The progress controls are shown, and Refresh paints them before the
    ''' long-running CallRam.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If mccMonth.Text.Trim = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text.Trim = "" Then
            Exit Sub
        End If
        xgp1.Visible = True 'begin progressbar
        xgp2.Visible = True 'begin progressbar
        Me.Refresh()

        CallRam()

        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
    ''' <summary>
    ''' Removes one person's TAP_CalRam row for the given year, month and period inside its own
    ''' transaction. CallRam calls it before each insert so that a rerun replaces rather than
    ''' duplicates rows.
    ''' </summary>
    Sub DeleteData_inDataBase(ByVal TmpPersonID As String, _
                            ByVal Y_2 As Integer, ByVal M_2 As Integer, ByVal P_2 As Integer _
                            )
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        cmdsqlStr = "Delete From  TAP_CalRam  " & _
            " Where  TAP_CalRam.PersonID=" & TmpPersonID & _
            " and   TAP_CalRam.Year_ =" & Y_2 & _
            " and   TAP_CalRam.Month_ =" & M_2 & _
            " and   TAP_CalRam.Period_ =" & P_2

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing
    End Sub

    Function SaveData_inDataBase(ByVal TmpPersonID As String, _
                               ByVal Y_2 As Integer, ByVal M_2 As Integer, ByVal P_2 As Integer, _
                               ByVal Baht_ As Double _
                               , ByVal L1 As String _
                               , ByVal L2 As String _
                               , ByVal L3 As String _
                               , ByVal L4 As String _
                               ) As Boolean

        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        cmdsqlStr = " INSERT INTO  TAP_CalRam" & _
                    "(PersonID,Year_,Month_,Period_,Baht_,L1,L2,L3,L4)" & _
                    "  VALUES(?,?,?,?,?,?,?,?,?) "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", TmpPersonID)
        cExecute.sqlParameter_Value("@p2", "I", Y_2)
        cExecute.sqlParameter_Value("@p3", "I", M_2)
        cExecute.sqlParameter_Value("@p4", "I", P_2)
        cExecute.sqlParameter_Value("@p5", "F", Baht_)
        cExecute.sqlParameter_Value("@p6", "NV", L1)
        cExecute.sqlParameter_Value("@p7", "NV", L2)
        cExecute.sqlParameter_Value("@p8", "NV", L3)
        cExecute.sqlParameter_Value("@p9", "NV", L4)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing


    End Function
    ''' <summary>
    ''' Calculates and stores the amount for every person matching the filter and the
    ''' TAP_PositionGroup rates for the period. For each person it sums TAM_TimeDay over that
    ''' person's date range, derives an amount from the salary type and the per-hour flag, clamps
    ''' and floors it, and saves it with four text details. It finishes by reloading the grid.
    ''' </summary>
    Sub CallRam()
        Dim Where_ As String
        Dim dr As System.Data.DataRow

        Dim i%, J%
        Dim BTween_day(2) As Date
        Dim Valu_Count(2) As Long
        Dim Valu_end As String
        Dim Value_WorkTime(11) As Double
        Dim Value_Money(5) As String

        ' LL_ and LL_M are the login-level divisors for daily-paid and monthly-paid persons. They
        ' convert summed values into whole units below and must not be zero.
        Dim LL_ As Integer = M_Declared.LoginTime.HP_D
        Dim LL_M As Integer = M_Declared.LoginTime.HP_M


        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Same filter rules as Load_DataOption, except that an empty group selection does not stop
        ' the run here.
        If rdb_All.Checked = True Then Where_ = ""

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                Where_ = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            Where_ = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ' sqlStr first holds only the WHERE clause: rates for the selected year, month and period,
        ' the status flags, and the logged-in company. It is then embedded in the full query on
        ' the next statement.
        sqlStr = "  Where (dbo.TAP_PositionGroup.Y_='" & ccmYear.Value.Year & "'" & _
                                " and TAP_PositionGroup.M_='" & mccMonth.Value & "'" & _
                                " and TAP_PositionGroup.P_ ='" & Val(ccmPeriod.Text) & "'" & _
                                " ) and " & _
                                " (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & M_Declared.LoginTime.ID_Company & ")" & _
                                "  " & Where_

        sqlStr = sqlPersonName & " ,TAP_DataTime.ck_PerHour, " & _
                  "PNT_Person.StartDate ,PNT_Person.TypeProcessSalary, " & _
                  "TAP_PositionGroup.RateM,  TAP_PositionGroup.RateMSp,  TAP_PositionGroup.RateD,  TAP_PositionGroup.RateH " & _
                  " " & _
                  sqlForm & _
                  " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                  "  INNER Join TAP_PositionGroup ON  PNM_Position.PositionID = TAP_PositionGroup.PositionID " & _
                  " " & _
                  sqlStr & _
                  "  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)


        Valu_Count(0) = 0
        Valu_Count(1) = 0
        Valu_Count(2) = 0

        XtraProgressBar1.BarValue = 0
        ' Valu_Count(0) is the total row count and Valu_Count(1) the running count. Division
        ' happens only inside the loop, so zero rows never divide by zero. For example, row 3 of 8
        ' gives Int(37.5) = 37 percent.
        Valu_Count(0) = ds_Table.Tables("Person").Rows.Count

        For Each dr In ds_Table.Tables("Person").Rows
            Valu_Count(1) = Valu_Count(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Valu_Count(1) / Valu_Count(0) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            ' The old row is deleted before the new amount is computed, so if a later step throws,
            ' this person has no row for the period until the next run.
            DeleteData_inDataBase(dr("personID"), ccmYear.Value.Year, mccMonth.Value, ccmPeriod.Text)

            ' "M" persons use the ccb1–ccb2 date range and everyone else uses CalendarCombo1–2.
            ' The same range is used for the day count in the monthly deduction below.
            If dr("TypeProcessSalary") = "M" Then
                BTween_day(1) = ccb1.Value
                BTween_day(2) = ccb2.Value
            Else
                BTween_day(1) = CalendarCombo1.Value
                BTween_day(2) = CalendarCombo2.Value
            End If

            Try
                ds_Table.Tables("AllDay").Clear()
            Catch ex As Exception
            End Try


            Where_ = "  and  (TAM_TimeDay.WorkDay between '" & ConvertDate(BTween_day(1)) & "' and '" & ConvertDate(BTween_day(2)) & "') "


            ' The sums always return one row, even when no days match, with nulls then. The & ""
            ' and Val below turn those nulls into 0.
            sqlStr = "SELECT Sum(C_DayInc_D) as C_DayInc_D,sum(Late_TimeIn) as Late_TimeIn ,Sum(Beforce_TimeOut) as Beforce_TimeOut  " & _
                      " , sum(TLeaveD) as TLeaveD  , sum(TLeaveI) as TLeaveI   " & _
                      "     From TAM_TimeDay Where Personid=" & dr("personID") & _
                      "" & Where_


            da_Table.GetDataset(ds_Table, sqlStr, "AllDay", False)

            Try
                If dr("ck_PerHour") = True Then

                Else
                    dr("ck_PerHour") = False
                End If
            Catch Er As Exception
                dr("ck_PerHour") = False
            End Try


            Value_WorkTime(1) = 0 'จำนวนวันเเรต
            Value_WorkTime(2) = 0 'จำนวนสาย
            Value_WorkTime(3) = 0 'จำนวนลา
            Value_WorkTime(4) = 0 'จำนวนชั่วโมง

            Value_WorkTime(1) = Val(ds_Table.Tables("AllDay").Rows(0)("C_DayInc_D") & "")

            Value_WorkTime(2) = Val(ds_Table.Tables("AllDay").Rows(0)("Late_TimeIn") & "") + Val(ds_Table.Tables("AllDay").Rows(0)("Beforce_TimeOut") & "")
            Value_WorkTime(3) = Val(ds_Table.Tables("AllDay").Rows(0)("TLeaveD") & "") + _
                                Val(ds_Table.Tables("AllDay").Rows(0)("TLeaveI") & "")

            ' Rounds the leave total up to whole units of LL_M or LL_. For example, 500 with LL_M
            ' = 480 gives 500 \ 480 = 1, and the remainder 20 adds one, giving 2. The text result
            ' is stored in Value_Money(3) and later saved as L3.
            If dr("TypeProcessSalary") = "M" Then
                Value_Money(3) = Value_WorkTime(3) \ LL_M
                If Value_WorkTime(3) Mod LL_M > 0 Then Value_Money(3) = Val(Value_Money(3)) + 1
            Else
                Value_Money(3) = Value_WorkTime(3) \ LL_
                If Value_WorkTime(3) Mod LL_ > 0 Then Value_Money(3) = Val(Value_Money(3)) + 1
            End If


            ' Per-hour persons get RateH as L1 and the C_DayInc_D sum split by 60 into "h:m" as
            ' L4. For example, 130 gives "2:10". The amount is (RateH \ 60) × sum, so RateH 120
            ' with sum 130 gives 2 × 130 = 260.
            If dr("ck_PerHour") = True Then
                Value_Money(1) = Val(dr("RateH") & "")
                Value_Money(2) = CLng(Value_WorkTime(1)) \ 60 & ":" & Value_WorkTime(1) Mod 60

                Value_WorkTime(4) = (CLng(Value_Money(1)) \ 60) * Value_WorkTime(1)

            Else
                If dr("TypeProcessSalary") = "M" Then
                    ' Monthly persons get RateM + RateMSp. L4 shows whole units, then the
                    ' remainder as hours:minutes. For example, 1000 with LL_M = 480 gives
                    ' "2-0:40".
                    Value_Money(1) = Val(dr("RateM") & "") + Val(dr("RateMSP") & "")
                    Value_Money(2) = CLng(Value_WorkTime(1)) \ CLng(LL_M) & "-" & CLng(Value_WorkTime(1) Mod LL_M) \ 60 & ":" & Value_WorkTime(1) Mod LL_M Mod 60
                    Value_WorkTime(4) = Value_Money(1)
                    If Val(Value_Money(3)) > 0 Then
                        ' Each leave unit deducts the amount divided by (days in range + 1 − 8).
                        ' For example, a 30-day range gives 29 + 1 − 8 = 22, so 11000 with 2 units
                        ' gives 11000 − 11000 / 22 × 2 = 10000.
                        Value_WorkTime(4) = Value_WorkTime(4) - Value_WorkTime(4) / (DateDiff(DateInterval.Day, BTween_day(1), BTween_day(2)) + 1 - 8) * Val(Value_Money(3))
                    End If
                Else
                    Value_Money(1) = Val(dr("RateD") & "")
                    Value_Money(2) = CLng(Value_WorkTime(1)) \ CLng(LL_) & "-" & CLng(Value_WorkTime(1) Mod LL_) \ 60 & ":" & Value_WorkTime(1) Mod LL_ Mod 60
                    ' Daily persons are paid RateD for each whole unit of LL_. For example, RateD
                    ' 300 with sum 2400 and LL_ = 480 gives 300 × 5 = 1500.
                    Value_WorkTime(4) = CDbl(Value_Money(1)) * (CLng(Value_WorkTime(1)) \ CLng(LL_))
                End If
            End If

            ' Deductions can push the amount below zero, so it is clamped to 0 and then floored to
            ' a whole amount before saving.
            If Value_WorkTime(4) < 0 Then Value_WorkTime(4) = 0
            Value_WorkTime(4) = Math.Floor(Value_WorkTime(4))
            ' The L1–L4 columns receive the rate, the late plus early-leave sum, the rounded leave
            ' units and the formatted time text. The period text is converted to the Integer
            ' parameter implicitly.
            SaveData_inDataBase(dr("personID"), ccmYear.Value.Year, mccMonth.Value, ccmPeriod.Text, Value_WorkTime(4) _
                               , Value_Money(1), Value_WorkTime(2), Value_Money(3), Value_Money(2))
        Next

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Load_DataOption()
    End Sub


    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim f As New frmSetGroupDiligent
        f.ShowDialog()
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Builds the same filter clause as Load_DataOption. When the group filter is chosen but no
    ''' group is selected, Exit Function returns Nothing, which concatenates as an empty string.
    ''' </summary>
    Function WH_() As String

        Dim Where_ As String = ""

        If rdb_All.Checked = True Then Where_ = ""

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                Exit Function
            Else
                If mcc_SelectGroup.Value > 0 Then
                    Where_ = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "

                End If
            End If

        End If

        If rdb_IDEmp.Checked = True Then
            Where_ = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Return (Where_)
    End Function
    ''' <summary>
    ''' Choosing a group switches to the group filter, clears the range combos and rebinds both to
    ''' the CM table with the group's number. For example, group 3 uses "CM3". That table exists
    ''' only for values 1 to 6 loaded by Load_DataSelect.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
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
    Sub LoadConfig()

    End Sub
    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Opens FrmSenTopayroll for the selected year, month and period, with Case_ set to 5, and only
    ''' when month and period are filled.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim f As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub

        f.Y_ = ccmYear.Value
        f.M_ = mccMonth.Text
        f.P_ = ccmPeriod.Text

        f.Case_ = 5
        f.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim f As New frmSetRam

        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Saves hand-edited amounts. UpdateData pushes pending grid edits into the DataTable, and the
    ''' view then keeps only rows modified since the last load or AcceptChanges, so the method exits
    ''' when nothing changed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        gexPerson.UpdateData()

        Dim DS_Person_Data1 As New DataView(ds_Table.Tables("Person"))
        DS_Person_Data1.RowStateFilter = DataViewRowState.ModifiedCurrent

        If DS_Person_Data1.Count = 0 Then
            Exit Sub
        End If


        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim i%
        For i = 0 To DS_Person_Data1.Count - 1
            ' Rows with ck 1 already have a TAP_CalRam row, so only Baht_ is updated. Their L1–L4
            ' values from CallRam are kept.
            If DS_Person_Data1(i)("ck") = 1 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Update  TAP_CalRam set  Baht_=?  Where PersonID=" & DS_Person_Data1(i)("PersonID") & _
                            " and   Year_=" & ccmYear.Value.Year & _
                            " and Month_=" & mccMonth.Value & _
                            " and Period_=" & Val(ccmPeriod.Text)

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "F", DS_Person_Data1(i)("Baht_"))

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
            End If
            ' Rows with ck 0 have no TAP_CalRam row yet, so one is inserted with empty L1–L4.
            ' Setting ck to 1 afterwards makes a later save update that row instead of inserting
            ' it again.
            If DS_Person_Data1(i)("ck") = 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " INSERT INTO  TAP_CalRam" & _
                            "(PersonID,Year_,Month_,Period_,Baht_,L1,L2,L3,L4)" & _
                            "  VALUES(?,?,?,?,?,?,?,?,?) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", DS_Person_Data1(i)("PersonID"))
                cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                cExecute.sqlParameter_Value("@p4", "I", ccmPeriod.Text)
                cExecute.sqlParameter_Value("@p5", "F", DS_Person_Data1(i)("Baht_"))
                cExecute.sqlParameter_Value("@p6", "NV", "")
                cExecute.sqlParameter_Value("@p7", "NV", "")
                cExecute.sqlParameter_Value("@p8", "NV", "")
                cExecute.sqlParameter_Value("@p9", "NV", "")
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
                DS_Person_Data1(i)("ck") = 1
            End If

        Next

        ' Marks every row unmodified, so the next save sends only edits made after this one.
        ds_Table.Tables("Person").AcceptChanges()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
End Class
