' Computes a per-period service-money deduction for each employee, stores it in Tmp_Evvivo, then
' shows the stored rows and lets users adjust them. Form load fills the month list and the filter
' lists (employee codes, the CM1 to CM6 group tables and the group selector) in the shared
' ds_Table. The radio buttons and range combos then choose which employees Load_DataOption shows
' for the selected year, month and period. Button1_Click validates month and period and runs
' Call_Evvivo, which deletes that period's rows, sums leave, absence and work values from
' TAM_TimeDay between ccb1 and ccb2, and inserts one row per paid employee. Button5_Click writes
' edited Total_ values back, and other buttons open export, payroll and setup dialogs.
Imports TimeAtt.M_Num
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports TimeAtt.ModulClass

Public Class frmEvvivo
    Private ds_Navigation As DataSet = New DataSet()
    Private da_Navigation As Mydata = New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' ds_Table is the DataSet the methods here read and bind to. Each query fills a named table
    ''' inside it (Person, Tmp_Evvivo, Rdb_IDEmp, CM1 to CM6, ckLeave, CountDay, Resign), and the
    ''' code clears a table before refilling it.
    ''' </summary>
    Private ds_Table As DataSet = New DataSet()
    Private da_Table As Mydata = New Mydata(adoConn, "", "")
    Private ds_DataLoad As DataSet = New DataSet()
    Private da_DataLoad As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Toolbar mode is "A" after Add, "E" after Edit and empty after Cancel; Save reads it to
    ''' decide which flag to set.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim tmpID As String
    ''' <summary>
    ''' da_ fills only Tmp_Evvivo for the grid, while da_Table runs the other queries.
    ''' </summary>
    Private da_ As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Stays False until SetEmp binds the two employee range combos, so that binding happens on the
    ''' first click and not again.
    ''' </summary>
    Dim ckcomboEmp As Boolean  '//เช็คครั้งเดียว

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Wires the radio clicks and range-combo CloseUp events to reload the grid. It is called from
    ''' form load; a second call would attach every handler again, so each click would reload twice.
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
    ''' Choosing from a range combo also checks that range's radio button, so the filter
    ''' Load_DataOption applies matches the combo just used.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MCC As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case MCC.Name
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
    ''' Rebuilds the grid from Tmp_Evvivo for the chosen period, year and month, narrowed by
    ''' LoginTime.L_Wh and one radio filter. With no radio checked, Wh stays Nothing, which
    ''' concatenates as an empty string.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim Wh As String
        If rdb_All.Checked = True Then
            Wh = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' If the group range is selected but no group is chosen, the method exits and leaves
            ' the grid as it was.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' The group value picks the column. For example, group 3 with range values 5 and 9
                ' gives "and (PNT_Person.Cmb3ID between 5 and 9)"; Val turns an empty combo into
                ' 0.
                Wh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Employee codes are compared as text; doubling each single quote keeps a code that
            ' contains a quote inside its literal.
            Wh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' Clear throws when the table is not in the DataSet yet, as on the first load; the empty
        ' catch lets the load continue.
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Tmp_Evvivo").Clear()
        Catch ex As Exception
        End Try
        ' The INNER JOIN keeps only employees who already have a Tmp_Evvivo row for this period,
        ' year and month.
        ModulClass.sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,Tmp_Evvivo.* " & _
        LoginTime.sqlForm & _
        "  INNER JOIN  Tmp_Evvivo ON (PNT_Person.PersonID =  Tmp_Evvivo.PersonID and   Tmp_Evvivo.Period_ =" & Val(ccmPeriod.Text & "") & " and   Tmp_Evvivo.Year_=" & ccmYear.Value.Year & " and Tmp_Evvivo.Month_ =" & Val(mccMonth.Value & "") & ")   " & LoginTime.L_Wh & _
        "  " & Wh & _
        "   Order by PNT_Person.PersonCode "
        da_.GetDataset(ds_Table, ModulClass.sqlStr, "Tmp_Evvivo", False)
        gexPerson.SetDataBinding(ds_Table, "Tmp_Evvivo")
    End Sub
    ''' <summary>
    ''' Loads the filter sources when called from form load: employee codes for the code range, the
    ''' distinct group tables CM1 to CM6 and the group selector list. Each query uses
    ''' LoginTime.L_Wh, so the lists match the employees Load_DataOption can show.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & _
             "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM1", False)
        ' The range combos start bound to CM1; mcc_SelectGroup_CloseUp rebinds them to the chosen
        ' group's table.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception
        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM6", False)
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ''' <summary>
    ''' The button Tag selects the action. Tags 3 and 6 to 12 return without doing anything, and 13
    ''' closes the form.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case Val(e.Button.Tag & "")
            Case 1  '//เพิ่ม
                ModuleToolBar.ToolsBarADE(tlbMenubar, M_Num.mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case 2  '/แก้ไข
                ModuleToolBar.SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 3  '//ลบ
                Exit Sub
            ' Saving here only updates the mode flags and shows the completion message; grid edits
            ' are written by Button5_Click.
            Case 4  '//บันทึก

                If CkAED = "A" Then
                    ckAdd = True
                End If

                If CkAED = "E" Then
                    ckEdit = False
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5  '//ยกเลิก

                ModuleToolBar.SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6  '//แรก
                Exit Sub
            Case 7  '/ก่อน
                Exit Sub
            Case 8  '//ต่อไป
                Exit Sub
            Case 9  '//สุดท้าย
                Exit Sub
            Case 10 '//ค้นหา
                Exit Sub
            Case 11 '//บน
                Exit Sub
            Case 12 '///ล่าง
                Exit Sub
            Case 13 '/ออก
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Deletes one TAM_SetDiligent row, passing the id as a numeric parameter (Val turns
    ''' non-numeric text into 0). It returns True whenever ExecuteNonQuery returns, and an exception
    ''' reaches the caller.
    ''' </summary>
    Public Function Data_Delete(ByVal id As String) As Boolean
        ModulClass.cExecute = New connExecute("")
        ModulClass.cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=?"
        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.sqlParameter_Value("@p1", "NM", Val(id & ""))
        ModulClass.cExecute.ExecuteNonQuery()
        Return True
    End Function
    ''' <summary>
    ''' The employee lists are bound on the first click rather than at load; DoEvents lets pending
    ''' painting run before the binding.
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
    ''' Sets the counting window (ccb1, ccb2) and the year to today, binds the month list, puts the
    ''' toolbar in normal mode, attaches the filter handlers and loads the filter lists. The grid is
    ''' first filled when a month or period event calls Load_DataOption.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ModuleToolBar.SetToolsBar(tlbMenubar, True, True, True, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ ''//สถานะ
        setOptinClick()
        Call Load_DataSelect()
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Month and period are part of the delete key and of every inserted row, so the run does
        ' not start without them.
        If mccMonth.Text.Trim = "" Then
            MsgBox("กรุณาเลือกเดือน", MsgBoxStyle.Exclamation)
            mccMonth.DroppedDown = True
            Exit Sub
        End If
        If ccmPeriod.Text.Trim = "" Then
            MsgBox("กรุณาเลือกงวด", MsgBoxStyle.Exclamation)
            ccmPeriod.DroppedDown = True
            Exit Sub
        End If
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        xgp1.Visible = True
        xgp2.Visible = True
        Refresh()
        ' Disabling the form keeps users out of the other buttons during the run; the Finally
        ' re-enables it even when Call_Evvivo throws.
        Me.Enabled = False
        Try
            Call Call_Evvivo()
        Finally
            Me.Enabled = True
        End Try
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Runs in three steps. First it selects employees with positive service money who are paid in
    ''' the chosen period. Next it deletes this period's Tmp_Evvivo rows in a committed transaction.
    ''' Finally it inserts one computed row per employee inside a second transaction, which is
    ''' rolled back and rethrown on any error.
    ''' </summary>
    Sub Call_Evvivo()
        Dim R As DataRow
        Dim Total_Salary, Cnt_DayWork As Double
        Dim ICNave(2) As Long
        Dim WP() As Date
        ' Only indexes 1 and 2 are used: WP(1) is the start and WP(2) the end of the window summed
        ' from TAM_TimeDay.
        ReDim WP(2)
        Dim stralert, ckAbs, ckOT, TCount As String
        TCount = ""
        WP(1) = ccb1.Value : WP(2) = ccb2.Value
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' Periods 1 to 5 require the matching PRT_DataPay PeriodN flag to be 1; any other period
        ' text adds no period filter.
        If ccmPeriod.Text = "1" Then TCount = " and PRT_DataPay.Period1=1 "
        If ccmPeriod.Text = "2" Then TCount = " and PRT_DataPay.Period2=1 "
        If ccmPeriod.Text = "3" Then TCount = " and PRT_DataPay.Period3=1 "
        If ccmPeriod.Text = "4" Then TCount = " and PRT_DataPay.Period4=1 "
        If ccmPeriod.Text = "5" Then TCount = " and PRT_DataPay.Period5=1 "
        ModulClass.sqlStr = LoginTime.L_Wh & " and TAM_SETService.Money_Service > 0  " & TCount
        ModulClass.sqlStr = LoginTime.sqlPersonName & _
        "  ,PNT_Person.TypeProcessSalary  , PNT_Person.StartDate,TAM_SETService.Money_Service" & _
        LoginTime.sqlForm & _
        " INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID INNER JOIN  TAM_SETService on PNT_Person.PersonID =  TAM_SETService.PersonID  INNER Join PRT_DataPay ON dbo.PNT_Person.PersonID = dbo.PRT_DataPay.PersonID " & ModulClass.sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Person", False)  '//ข้อมูลพนักงาน
        ' ICNave(0) holds the employee count and ICNave(1) the running position used for the
        ' progress bar.
        ICNave(0) = 0
        ICNave(1) = 0
        ICNave(2) = 0
        XtraProgressBar1.BarValue = 0
        ICNave(0) = ds_Table.Tables("Person").Rows.Count
        Dim Salery_ As Integer
        Dim WorkDay As Double
        Dim DayWork As Integer
        Dim DayAbsen As Double
        Dim TimeDECEXC As Double
        Dim TimeLeaveI, TimeLeaveD As Double


        ModulClass.cExecute = New connExecute("")  '//creact Class
        Try
            ' Rerunning replaces rows instead of adding to them. All rows for this period, year
            ' and month are removed in their own committed transaction before any insert starts.
            ' If the delete fails it is rolled back, its error shown, and the run stops.
            ModulClass.cmdsqlStr = "Delete Tmp_Evvivo  Where  Period_ =" & Val(ccmPeriod.Text & "") & " and   Year_=" & ccmYear.Value.Year & " and Month_ =" & mccMonth.Value
            ModulClass.cExecute.BeginTransaction()
            ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
            ModulClass.cExecute.cmdConnection()
            ModulClass.cExecute.Transaction()
            ModulClass.cExecute.ExecuteNonQuery()
            ModulClass.cExecute.Commit()
        Catch ex As Exception
            ModulClass.cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' A fresh connExecute carries the insert transaction; the command text and connection are
        ' set once, and each loop pass only supplies the twelve parameters before ExecuteNonQuery.
        ModulClass.cExecute = New connExecute("")  '//creact Class
        ModulClass.cExecute.BeginTransaction()
        ModulClass.cmdsqlStr = " INSERT INTO Tmp_Evvivo(PersonID , Year_ , Month_ , Period_ , Money_ , De_Money , Total_ , Leave_I ,Leave_D , Note_ ,DayDEC ,Absent) " & _
            " VALUES(?,?,?,?,?,?,?,?,?,?,?,?) "
        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
        ModulClass.cExecute.cmdConnection()
        ModulClass.cExecute.Transaction()
        Try
            For Each R In ds_Table.Tables("Person").Rows
                ICNave(1) += 1
                If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                    ' For example, row 3 of 12 gives Int(0.25*100) = 25. With zero employees the
                    ' loop body never runs, so this division is not reached.
                    Me.XtraProgressBar1.BarValue = Int((ICNave(1) / ICNave(0)) * 100)
                    Me.XtraProgressBar1.TextBegin = R("NName") & "... "
                    Me.XtraProgressBar1.BarPerformStep(False)
                End If
                ' DoEvents keeps the form painting during the loop. The form is disabled meanwhile,
                ' so no other click runs while the transaction is open.
                Application.DoEvents()
                ' Money_Service is stored in an Integer, so fractions are rounded; employees with
                ' zero or less get no Tmp_Evvivo row.
                Salery_ = Val(R("Money_Service") & "")
                If Salery_ <= 0 Then GoTo Next_
                ' WorkDay is the divisor that turns the summed leave and absence values into days;
                ' salary type "M" uses HP_M and any other type uses HP_D.
                If R("TypeProcessSalary") = "M" Then
                    WorkDay = LoginTime.HP_M
                Else
                    WorkDay = LoginTime.HP_D
                End If
                ' The totals are reset for each employee because the variables are reused across
                ' loop passes.
                Total_Salary = 0
                TimeDECEXC = 0
                TimeLeaveD = 0
                TimeLeaveI = 0
                Cnt_DayWork = 0
                DayAbsen = 0
                stralert = ""
                ' ckLeave is reused for three sums, so it is cleared before each one and Rows(0)
                ' holds the current query's result; a SUM over no rows gives NULL, which Val turns
                ' into 0.
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                ckAbs = " and (C_DayAbs_D>0 ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(WP(1)) & "' and '" & ConvertDate(WP(2)) & "') "  '//สาย
                ModulClass.sqlStr = "SELECT  sum(C_DayAbs_D) as C1 From TAM_TimeDay Where Personid=" & R("personID") & ckAbs
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)  '//ข้อมูลพนักงาน
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                        DayAbsen = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "")
                    End If
                End If


                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                ckAbs = " and (TleaveD > 0 ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(WP(1)) & "' and '" & ConvertDate(WP(2)) & "')   "  '//สาย
                ModulClass.sqlStr = "SELECT  sum(TleaveD) as C1 From TAM_TimeDay Where Personid=" & R("personID") & ckAbs
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)  '//ข้อมูลพนักงาน
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                        TimeLeaveD = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "")
                    End If
                End If

                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try
                ckAbs = " and (TleaveI > 0 ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(WP(1)) & "' and '" & ConvertDate(WP(2)) & "')   "  '//สาย
                ModulClass.sqlStr = "SELECT  sum(TleaveI) as C1 From TAM_TimeDay Where Personid=" & R("personID") & ckAbs
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "ckLeave", False)  '//ข้อมูลพนักงาน
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                        TimeLeaveI = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "")
                    End If
                End If
                ' DayWork is the sum of C_DayInc_D in the window; when it is 0, the net amount and
                ' the note are overwritten below.
                DayWork = 0
                Try
                    ds_Table.Tables("CountDay").Clear()
                Catch ex As Exception
                End Try
                ckOT = " and (C_DayInc_D>0 ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(WP(1)) & "' and '" & ConvertDate(WP(2)) & "') "  '//OT
                ModulClass.sqlStr = "SELECT  sum(C_DayInc_D) as C1 From TAM_TimeDay Where Personid=" & R("personID") & ckOT
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CountDay", False)  '//ข้อมูลพนักงาน
                If ds_Table.Tables("CountDay").Rows.Count > 0 Then
                    DayWork = Val(ds_Table.Tables("CountDay").Rows(0)("C1") & "")
                End If
                Try
                    ' Days before hiring are deducted, not the start day itself. Example: ccb1 on the
                    ' 1st and StartDate on the 10th give 9. A StartDate that cannot be compared is
                    ' ignored by the catch.
                    If R("StartDate") > ccb1.Value And R("StartDate") <= ccb2.Value Then
                        Cnt_DayWork = DateDiff(DateInterval.Day, ccb1.Value.Date, R("StartDate"))
                    End If
                Catch ex As Exception
                End Try
                Try
                    ds_Table.Tables("Resign").Clear()
                    Reset()
                Catch ex As Exception
                End Try
                '//ลาออก
                ModulClass.sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and  PersonID=" & R("PersonID") & " and  (Resigndate   between '" & ConvertDate(ccb1.Value.Date) & "' and '" & ConvertDate(ccb2.Value.Date) & "')"
                da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Resign", False)  '//ลาออก
                ' Only a resignation with ResignStatus 0 inside ccb1..ccb2 counts, and only its
                ' first row is read. The days from the resign date to ccb2 are added inclusively:
                ' resigning on the 25th with ccb2 on the 30th adds 5+1 = 6 days.
                If ds_Table.Tables("Resign").Rows.Count > 0 Then
                    Cnt_DayWork = Cnt_DayWork + DateDiff(DateInterval.Day, ds_Table.Tables("Resign").Rows(0)("Resigndate"), ccb2.Value) + 1
                End If


                ' Parameters follow the INSERT column order. @p5 (Money_) gets the service money,
                ' @p6 (De_Money) the computed deduction, and @p7 (Total_) the net amount left
                ' after it.
                ModulClass.cExecute.sqlParameter_Value("@p1", "NM", R("Personid"))
                ModulClass.cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                ModulClass.cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                ModulClass.cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
                ModulClass.cExecute.sqlParameter_Value("@p5", "F", Salery_)
                ' TimeLeaveD is joined to the Boolean tests by a numeric Or, so the condition
                ' holds when TimeLeaveD, rounded to a whole number, or either of the other values
                ' is nonzero. For example, with Salery_ 9000, WorkDay 480, Cnt_DayWork 2,
                ' TimeLeaveD 480 and DayAbsen 0, the deduction is 9000/30 × (2 + 480/480) = 900.
                If (TimeLeaveD Or Cnt_DayWork > 0 Or DayAbsen > 0) Then
                    Total_Salary = (Salery_ / 30) * (Cnt_DayWork + ((TimeLeaveD + DayAbsen) / WorkDay))
                End If
                ModulClass.cExecute.sqlParameter_Value("@p6", "F", Format(Total_Salary, CkDigi))
                ' The net amount is floored at 0, so a deduction larger than the service money
                ' stores 0; for example, 9000 - 900 = 8100.
                TimeDECEXC = Salery_ - Total_Salary
                If TimeDECEXC <= 0 Then TimeDECEXC = 0
                ' Employees with no C_DayInc_D in the window get a net amount of 0.
                If DayWork = 0 Then
                    TimeDECEXC = 0
                End If
                ModulClass.cExecute.sqlParameter_Value("@p7", "F", Format(TimeDECEXC, CkDigi))

                stralert = ""
                ' The value is split as minutes, with WorkDay minutes per day, into
                ' days-hours:minutes. For example, 1000 with WorkDay 480 gives 2-0:40. The \
                ' operator rounds its operands to whole numbers first.
                stralert = (TimeLeaveI \ WorkDay) & "-" & ((TimeLeaveI Mod WorkDay) \ 60) & ":" & ((TimeLeaveI Mod WorkDay) Mod 60)
                ModulClass.cExecute.sqlParameter_Value("@p8", "NV", stralert)
                stralert = (TimeLeaveD \ WorkDay) & "-" & ((TimeLeaveD Mod WorkDay) \ 60) & ":" & ((TimeLeaveD Mod WorkDay) Mod 60)
                ModulClass.cExecute.sqlParameter_Value("@p9", "NV", stralert)
                stralert = ""
                If (TimeLeaveD Or Cnt_DayWork > 0 Or DayAbsen > 0) Then
                    ' Note_ records the formula with its numbers, such as 9000/30 X 2+1+0=
                    ' followed by 900 formatted with CkDigi. When DayWork is 0, the fixed message
                    ' replaces it.
                    stralert = Salery_ & "/30 X " & Cnt_DayWork & "+" & TimeLeaveD / WorkDay & "+" & DayAbsen / WorkDay & "=" & Format(Total_Salary, CkDigi)
                End If
                If DayWork = 0 Then stralert = "ไม่มีการทำงานในรอบวันที่คำนวน"
                ModulClass.cExecute.sqlParameter_Value("@p10", "NV", stralert & "")
                ' DayDEC stores Cnt_DayWork, the days before hiring plus the days after
                ' resignation, as text.
                ModulClass.cExecute.sqlParameter_Value("@p11", "NV", Cnt_DayWork & "")
                stralert = ""
                stralert = (DayAbsen \ WorkDay) & "-" & ((DayAbsen Mod WorkDay) \ 60) & ":" & ((DayAbsen Mod WorkDay) Mod 60)
                ModulClass.cExecute.sqlParameter_Value("@p12", "NV", stralert & "")
                ModulClass.cExecute.ExecuteNonQuery()
Next_:
            Next
            ' All inserts commit together. On failure the rollback removes them, but the earlier
            ' delete has already committed, so the period has no rows until the next successful
            ' run.
            ModulClass.cExecute.Commit()
        Catch ex As Exception
            ModulClass.cExecute.Rollback()
            Throw
        End Try
        ' The grid is reloaded from the newly inserted rows for the same period.
        Call Load_DataOption()
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmS As New frmSetGroupDiligent
        frmS.ShowDialog()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the same employee filter as Load_DataOption without reloading anything. It starts
    ''' from an empty string and returns "" when the group range is selected with no group chosen.
    ''' </summary>
    Function WH_() As String
        Dim Wh As String
        Wh = ""
        If rdb_All.Checked = True Then
            Wh = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Return ""
            If mcc_SelectGroup.Value > 0 Then
                Wh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            Wh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Return Wh
    End Function
    ''' <summary>
    ''' Picking a group checks the group radio and rebinds both range combos to table "CM" &amp; N;
    ''' for example, group 4 uses CM4, filled by Load_DataSelect. Their text is cleared first so a
    ''' range from the previous group is not kept. The grid is not reloaded here.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = "" : mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub
    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Passes the chosen year, month text and period text to the payroll transfer dialog with Case_
    ''' 30; the dialog opens only when both month and period are chosen.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim FrmSenTopayroll As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        FrmSenTopayroll.Y_ = ccmYear.Value
        FrmSenTopayroll.M_ = mccMonth.Text
        FrmSenTopayroll.P_ = ccmPeriod.Text
        FrmSenTopayroll.Case_ = 30
        FrmSenTopayroll.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim SetServeice As New FrmSetServeice
        SetServeice.ShowDialog()
    End Sub

    ''' <summary>
    ''' The export form gets its own copy of Tmp_Evvivo. The grid is bound to that copy while the
    ''' dialog runs, then rebound to ds_Table afterwards, including in the catch. Before any load
    ''' Tmp_Evvivo is missing, and the resulting error is shown in the message box.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim exportForm As frmExportProcess
            exportForm = New frmExportProcess
            exportForm.ds_.Tables.Add(ds_Table.Tables("Tmp_Evvivo").Copy())
            gexPerson.DataSource = exportForm.ds_
            exportForm.gdxExport = gexPerson
            exportForm.Old_DaTA_ = "Export Excel"
            exportForm.New_DaTA_ = Me.Name
            exportForm.ShowDialog()
            exportForm.Dispose()
            gexPerson.SetDataBinding(ds_Table, "Tmp_Evvivo")
        Catch ex As Exception
            If ds_Table.Tables("Tmp_Evvivo") IsNot Nothing Then gexPerson.SetDataBinding(ds_Table, "Tmp_Evvivo")
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes grid edits back. UpdateData pushes the cell being edited into the DataTable, and a
    ''' DataView with ModifiedCurrent keeps only rows changed since the last AcceptChanges.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim i As Integer
        gexPerson.UpdateData()
        Dim dv As New DataView(ds_Table.Tables("Tmp_Evvivo"))
        dv.RowStateFilter = DataViewRowState.ModifiedCurrent
        If dv.Count = 0 Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, _
                             MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

        For i = 0 To dv.Count - 1

            ModulClass.cExecute = New connExecute("")
            ModulClass.cExecute.BeginTransaction()
            ' Each row is updated in its own transaction and appends the new Total_ in brackets to
            ' Note_. The key uses the period, year and month selected now, which must still be the
            ' ones the grid was loaded with.
            ModulClass.cmdsqlStr = " Update Tmp_Evvivo set   Total_=? , Note_ = Note_ + '[แก้ไข " & dv.Item(i)("Total_") & "" & "]'     Where  PersonID = " & _
                dv.Item(i)("PersonID") & "  and  Period_ =" & Val(ccmPeriod.Text & "") & " and   Year_=" & ccmYear.Value.Year & " and Month_ =" & mccMonth.Value & "  "
            ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
            ModulClass.cExecute.cmdConnection()
            ModulClass.cExecute.sqlParameter_Value("@p1", "F", Val(dv.Item(i)("Total_") & ""))
            ModulClass.cExecute.Transaction()
            ModulClass.cExecute.ExecuteNonQuery()
            ModulClass.cExecute.Commit()
            ModulClass.cExecute = Nothing
        Next

        ' AcceptChanges clears the modified state so the same edits are not sent again on the next
        ' click; the reload then shows the stored notes.
        ds_Table.Tables("Tmp_Evvivo").AcceptChanges()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Load_DataOption()
    End Sub
End Class
