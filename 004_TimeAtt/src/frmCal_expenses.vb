''' <summary>
''' Calculates a per-employee expense amount for a chosen year, month and pay period, stores one row
''' per employee in tmp_WorkExpenses, and shows those rows in gexPerson. On Load the form attaches
''' the filter handlers, fills the lookup tables in the shared ds_Table, reads the company's
''' minutes-per-day settings into Companysetup, and loads the three config values (txtD, txtM,
''' MoneyM). Button1 checks the inputs and runs Cal, which deletes and rebuilds the period's rows.
''' It then writes the config values back and reloads the grid through Load_DataOption. Cal and
''' Load_DataOption build the same range filter from the radio buttons, and Cal reads WorkOut right
''' after each CK_Resign call.
''' </summary>
Public Class frmCal_expenses
    ''' <summary>
    ''' Holds the "Navigation" table that the toolbar delete and move cases use; LoadNavigation only
    ''' clears it.
    ''' </summary>
    Dim ds_Navigation As DataSet = New DataSet
    Dim da_Navigation As Mydata = New Mydata(adoConn, "", "")
    Private LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    ''' <summary>
    ''' Shared dataset with every named table the form uses (Person, tmp_WorkExpenses, Rdb_IDEmp,
    ''' CM1 to CM6, TAM_SelectGroup, TAM_Month, TAM_SETUPCompany, tmp_ComfigGalravan, T,
    ''' TAM_TimeDay, Resign). Reloads clear a table by name inside an empty Try. On the first load
    ''' the table does not exist yet, so the null reference this raises is swallowed.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim ds_DataLoad As DataSet = New DataSet
    Dim da_DataLoad As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set to "A" by toolbar Add, "E" by Edit and "" by Cancel; Save calls Data_SaveEdit only when
    ''' it is "E".
    ''' </summary>
    Dim CkAED As String
    Private ckEdit, ckAdd As Boolean
    Private tmpID As String
    ''' <summary>
    ''' Used only by Load_DataOption to fill tmp_WorkExpenses for the grid.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' False until SetEmp has bound the two employee-range combos, so they are bound once, on the
    ''' first click; Load resets it.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Filled on Load from TAM_SETUPCompany. HP_D and HP_M are minutes per day and are the divisors
    ''' Cal uses to turn leave totals into days. With no company row they keep whatever a new
    ''' Company_setup holds.
    ''' </summary>
    Dim Companysetup As Company_setup
    ''' <summary>
    ''' Resign date written by CK_Resign and reset to Nothing on every call; Cal reads it only right
    ''' after CK_Resign returns True, so it always belongs to the current person.
    ''' </summary>
    Dim WorkOut As Date
    ''' <summary>
    ''' Attaches one shared handler to the three radios and the four range combos; Load calls it
    ''' once, and a second call would attach each handler again and reload the grid twice per event.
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
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        ' Closing a range combo also checks its matching radio, so the range just picked is the
        ' one applied when the grid reloads.
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()

    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As EventArgs)
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the same range fragment as Cal and WH_, then joins persons to tmp_WorkExpenses for
    ''' the selected period, year and month and binds the result to gexPerson. For example, group 2
    ''' with range 5 to 9 gives " and (PNT_Person.Cmb2ID between 5 and 9) ". An empty range combo
    ''' passes through Val as 0.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim tmp_ch As String
        If rdb_All.Checked = True Then
            tmp_ch = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With the group radio checked but no group chosen, the grid is left unchanged. A
            ' group value of 0 or less leaves tmp_ch as Nothing, which concatenates as an empty
            ' string, so no range filter is applied.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                tmp_ch = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Doubling single quotes keeps an employee code that contains an apostrophe inside the
            ' SQL literal.
            tmp_ch = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("tmp_WorkExpenses").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' The P, Y and M conditions sit in the join, so only rows calculated for the selected
        ' period appear; "1 as ck" adds a constant column to every row.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,tmp_WorkExpenses.*  ,1 as ck  " & LoginTime.sqlForm & _
       "  INNER JOIN  tmp_WorkExpenses ON (PNT_Person.PersonID =  tmp_WorkExpenses.PersonID and   tmp_WorkExpenses.P =" & Val(ccmPeriod.Text & "") & " and   tmp_WorkExpenses.Y=" & ccmYear.Value.Year & " and tmp_WorkExpenses.M =" & Val(mccMonth.Value & "") & ")   " _
         & LoginTime.L_Wh & "  " & tmp_ch & "   Order by PNT_Person.PersonCode "
        da_.GetDataset(ds_Table, sqlStr, "tmp_WorkExpenses", False)
        gexPerson.SetDataBinding(ds_Table, "tmp_WorkExpenses")
    End Sub
    ''' <summary>
    ''' Loads the employee-code list and the distinct lists CM1 to CM6 for the group ranges, then
    ''' the group list. Only CM1 is bound to the range combos here. mcc_SelectGroup_CloseUp later
    ''' rebinds them to "CM" plus the chosen group value, so group values must line up with these
    ''' table names.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        ' Rdb_IDEmp is loaded here but bound only when SetEmp first runs.
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        '----------------
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        '----------------
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '----------------
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        '----------------
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '----------------
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        '----------------
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    Public Sub LoadNavigation()
        ds_Navigation.Clear()
    End Sub
    Public Sub CkloadData()
    End Sub
    Public Sub LoadData(ByVal ID As String)
    End Sub

    ''' <summary>
    ''' Toolbar buttons are told apart by Tag: 1 Add, 2 Edit, 3 Delete, 4 Save, 5 Cancel, 6 to 9
    ''' record moves, 10 to 12 nothing, 13 close.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
                ToolsBarADE(tlbMenubar, mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case 2
                Call SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 3
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    ' The default button is the second one (No), so pressing Enter keeps the data.
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                    If Data_Delete(tmpID) = True Then
                        ' Removes the current row through the binding manager, then AcceptChanges
                        ' so the removal is committed in the dataset and not left pending.
                        BindingContext(ds_Navigation, "Navigation").RemoveAt(BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                End If
            Case 4
                If CkAED = "E" Then
                    Data_SaveEdit()
                    ckEdit = False
                End If
                ' The completion message appears after Save whatever CkAED holds.
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5
                Call SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6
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
                Exit Select
            Case 11
                Exit Select
            Case 12
                Exit Select
            Case 13
                Me.Close()
        End Select
    End Sub
    Function Data_Delete(ByVal id As String) As Boolean
    End Function
    Public Sub ClearTextBox()
    End Sub
    Sub ConVText_Shift(ByVal dr As DataRow)
    End Sub
    Function Data_SaveEdit() As Boolean
    End Function
    Function Data_SaveAdd() As Boolean
    End Function
    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp once per form life; Load_DataSelect must already
    ''' have filled that table.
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

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub

    ''' <summary>
    ''' Order matters here. Month list and toolbar come first, then handlers and the filter lists,
    ''' then captions, then the company setup (which Cal's divisors need), and finally LoadConfig.
    ''' </summary>
    Private Sub frmCal_expenses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        CkloadData()
        ccb2.Value = Now()
        ccb1.Value = Now()
        ccmYear.Value = Now()
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        Call setOptinClick()
        Call Load_DataSelect()
        LoadNavigation()
        ' The caption for group columns 1 to 3 comes from the login settings; the gexPerson layout
        ' must already hold these columns.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        ' --- Company_setup
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        Companysetup = New Company_setup
        sqlStr = "SELECT  TAM_SETUPCompany.*  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            Dim r As DataRow = ds_Table.Tables("TAM_SETUPCompany").Rows(0)
            ' HP_D is stored as "hh:mm" and turned into minutes, e.g. "8:30" gives 8*60+30 = 510.
            ' A value without ':' has no second element, and indexing it throws.
            Dim hhmmA() As String = Split(r("HP_D"), ":")
            Companysetup.HP_D = Val(hhmmA(0)) * 60 + Val(hhmmA(1))
            hhmmA = Split(r("HP_M"), ":")
            Companysetup.HP_M = Val(hhmmA(0)) * 60 + Val(hhmmA(1))
            Companysetup.Dayper_Month = Val(r("DperMonth") & "")
            ' HP_PersonID gets the same daily minutes as HP_D.
            Companysetup.HP_PersonID = Companysetup.HP_D
        End If
        LoadConfig()
    End Sub
    ''' <summary>
    ''' tmp_ComfigGalravan H1/H2/H3 hold txtD, txtM and MoneyM; these are not the H columns of
    ''' tmp_WorkExpenses. When the company has no row yet, the designer values 26, 30 and 1650 stay
    ''' on screen.
    ''' </summary>
    Public Sub LoadConfig()
        ' When the company has no config row, a bare row holding only ID_Company is inserted and
        ' committed. This gives Button1's Update a row to change, since that Update matches by
        ' ID_Company only.
        Try
            ds_Table.Tables("tmp_ComfigGalravan").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  tmp_ComfigGalravan.*  FROM tmp_ComfigGalravan Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_ComfigGalravan", False)
        If ds_Table.Tables("tmp_ComfigGalravan").Rows.Count > 0 Then
            txtD.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0).Item("H1") & "")
            txtM.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0).Item("H2") & "")
            MoneyM.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0).Item("H3") & "")
        Else
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into tmp_ComfigGalravan(ID_Company )  Values (" & LoginTime.ID_Company & "  ) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex3 As Exception
                ' Any failure while inserting rolls the transaction back, and the screen keeps its
                ' current values.
                cExecute.Rollback()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Checks year, month and period, asks for confirmation (default No), then runs Cal with the
    ''' form disabled. The Finally re-enables the form even if Cal throws. Afterwards the three
    ''' config values are saved for the company and the grid is reloaded for the period.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ccmYear.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
            Exit Sub
        End If
        If mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        xgp1.Visible = True
        xgp2.Visible = True
        ' Repaints so the progress panels show before the long blocking loop starts.
        Refresh()
        Me.Enabled = False
        Try
            Call Cal()
        Finally
            Me.Enabled = True
        End Try
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Saves the values Cal just used, so LoadConfig shows them the next time the form
            ' opens.
            cmdsqlStr = " Update tmp_ComfigGalravan  set H1=" & Val(txtD.Text & "") & ", H2=" & Val(txtM.Text & "") & ",H3=" & Val(MoneyM.Text & "") & " " _
            & "  Where   ID_Company =" & LoginTime.ID_Company
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Call Load_DataOption()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Per person, TMP_L(1) is the pro-rated base amount, TMP_L(2) the leave days in the window and
    ''' TMP_L(5) the leave days kept for deduction. TMP_L(3) is the deduction and TMP_L(4) the net
    ''' amount written to Money_. StrD collects a readable trace of the arithmetic, stored in Note_.
    ''' ccb1 and ccb2 are the window start and end.
    ''' </summary>
    Public Sub Cal()
        Dim TmpST As String
        Dim TMP_L(10) As Double
        Dim Daysda(3) As Date
        Dim longaryA(2) As Long
        Dim TmpStartDate As DateTime
        Daysda(1) = ccb1.Value
        Daysda(2) = ccb2.Value
        Dim AbSentA As Double
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = ""
        ' Period text 1 to 5 restricts persons to those flagged for that period in PRT_DataPay;
        ' any other text adds no period condition.
        If ccmPeriod.Text = "1" Then sqlStr = " (PRT_DataPay.Period1 = 1) and "
        If ccmPeriod.Text = "2" Then sqlStr = " (PRT_DataPay.Period2 = 1) and "
        If ccmPeriod.Text = "3" Then sqlStr = " (PRT_DataPay.Period3 = 1) and "
        If ccmPeriod.Text = "4" Then sqlStr = " (PRT_DataPay.Period4 = 1) and "
        If ccmPeriod.Text = "5" Then sqlStr = " (PRT_DataPay.Period5 = 1) and "
        If rdb_All.Checked = True Then
            TmpST = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' Returns before anything is deleted when the group radio is checked but no group is
            ' chosen.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                TmpST = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            TmpST = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' Takes persons of the logged-in company with Resignstatus=1, chkDeletePerson=1 and
        ' TAP_DataTime.ckShift_Melrorel=1, plus the optional range fragment.
        sqlStr = "  Where " & sqlStr _
                 & " (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ") " _
                  & " and TAP_DataTime.ckShift_Melrorel=1 " & TmpST
        sqlStr = LoginTime.sqlPersonName & " ,  PNT_Person.TypeProcessSalary , PNT_Person.StartDate ,PNM_EmpType.EmpTypeCode  " & LoginTime.sqlForm & " INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " _
        & "INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " _
         & " INNER JOIN PNM_EmpType ON PNT_Person.EmpTypeID =  PNM_EmpType.EmpTypeID  " & sqlStr & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        longaryA(0) = 0
        longaryA(1) = 0
        longaryA(2) = 0
        XtraProgressBar1.BarValue = 0
        longaryA(0) = ds_Table.Tables("Person").Rows.Count
        Dim dr As DataRow
        cExecute = New connExecute("") '------ลบคำนวนก่อน
        Try
            ' Earlier results for the same company, period, year and month are deleted and
            ' committed on their own before any insert, so rerunning replaces them.
            cmdsqlStr = "Delete  tmp_WorkExpenses  Where ID_Company=" & LoginTime.ID_Company & " and    P=" & Val(ccmPeriod.Text & "") & " and   Y=" & ccmYear.Value.Year & " and M =" & mccMonth.Value & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch exC As Exception
            cExecute.Rollback()
        End Try
        Dim tmprc As DataView = New DataView(ds_Navigation.Tables("Navigation"))
        For Each dr In ds_Table.Tables("Person").Rows

            longaryA(1) = longaryA(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Progress is the percentage done, e.g. the 37th of 150 persons gives Int(24.67) =
                ' 24. It stops updating once BarValue reaches BarMax. With no persons the loop
                ' never runs, so the count of 0 is never divided by.
                XtraProgressBar1.BarValue = Int(longaryA(1) / longaryA(0) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            TMP_L(1) = 0
            Dim CkDayAB As Integer = 0
            Dim StrD As String = ""
            Dim co_ As Double = 0
            Dim dayWork As Integer = 0
            ' Employee types other than "01" and "02" get half of MoneyM as a base, pro-rated over
            ' txtD days. If they neither start in the window nor have a pending resignation, they
            ' keep the whole half.
            If dr("EmpTypeCode") <> "01" And dr("EmpTypeCode") <> "02" Then
                co_ = Val(MoneyM.Text & "") / 2
                TMP_L(1) = co_

                StrD = "(สัญญา)"
                dayWork = Val(txtD.Text & "")
                ' A start counts as in the window when it is on or after ccb1 and strictly before
                ' ccb2. Non-Sunday days from the start through ccb2 inclusive are then counted.
                ' Example: MoneyM 1650, txtD 26, start on a Monday with ccb2 the following
                ' Saturday gives 6 days and 825/26*6 = 190.38.
                If dr("StartDate") >= ccb1.Value.Date And dr("StartDate") < ccb2.Value.Date Then

                    CkDayAB = 0
                    TmpStartDate = dr("StartDate").date
                    Do Until TmpStartDate > ccb2.Value.Date
                        If Not TmpStartDate.DayOfWeek = DayOfWeek.Sunday Then CkDayAB = CkDayAB + 1
                        TmpStartDate = TmpStartDate.AddDays(1)
                    Loop
                    TMP_L(1) = TMP_L(1) / dayWork * CkDayAB
                    StrD = StrD & "เริ่มงาน =" & Format(dr("StartDate"), "dd/MM/yy") & "=" & CkDayAB & "=" & Val(co_ & "") & "/" & dayWork & "X" & CkDayAB & "=" & TMP_L(1)
                ElseIf CK_Resign(dr("PersonID")) = True Then
                    CkDayAB = 0
                    TmpStartDate = ccb1.Value.Date
                    Do Until TmpStartDate >= WorkOut.Date
                        If Not TmpStartDate.DayOfWeek = DayOfWeek.Sunday Then CkDayAB = CkDayAB + 1
                        TmpStartDate = TmpStartDate.AddDays(1)
                    Loop
                    TMP_L(1) = TMP_L(1) / dayWork * CkDayAB
                    StrD = StrD & "ลาออก =" & Format(WorkOut, "dd/MM/yy") & "=" & CkDayAB & "=" & Val(co_ & "") & "/" & dayWork & "X" & CkDayAB & "=" & TMP_L(1)
                End If
            Else
                ' Types "01" and "02" start from the full MoneyM. Salary type "M" divides by txtM;
                ' all others divide by txtD.
                TMP_L(1) = Val(MoneyM.Text & "")
                StrD = "(ประจำ)"
                If dr("TypeProcessSalary") = "M" Then
                    dayWork = Val(txtM.Text & "")
                Else
                    dayWork = Val(txtD.Text & "")
                End If
                If dr("StartDate") >= ccb1.Value.Date And dr("StartDate") < ccb2.Value.Date Then
                    co_ = Val(MoneyM.Text & "") / 2
                    TMP_L(1) = co_
                    ' The branch compares values, not salary type. Whenever dayWork equals txtD,
                    ' Sundays are skipped; otherwise calendar days are counted inclusive, e.g.
                    ' start on the 10th and ccb2 on the 25th gives 15+1 = 16 days, and 825/30*16 =
                    ' 440.
                    If dayWork = Val(txtD.Text & "") Then
                        CkDayAB = 0
                        TmpStartDate = dr("StartDate").date
                        Do Until TmpStartDate > ccb2.Value.Date
                            If Not TmpStartDate.DayOfWeek = DayOfWeek.Sunday Then CkDayAB = CkDayAB + 1
                            TmpStartDate = TmpStartDate.AddDays(1)
                        Loop

                    Else
                        CkDayAB = DateDiff(DateInterval.Day, dr("StartDate"), ccb2.Value.Date) + 1
                    End If
                    TMP_L(1) = TMP_L(1) / dayWork * CkDayAB
                    StrD = StrD & "เริ่มงาน =" & Format(dr("StartDate"), "dd/MM/yy") & "=" & CkDayAB & "=" & Val(co_ & "") & "/" & dayWork & "X" & CkDayAB & "=" & TMP_L(1)

                ElseIf Date.Compare(CDate(dr("StartDate")).AddDays(90).Date, ccb1.Value.Date) >= 0 And Date.Compare(CDate(dr("StartDate")).AddDays(90).Date, ccb2.Value.Date) < 0 Then
                    If CK_Resign(dr("PersonID")) = True Then
                        ' A resignation on or before the 90-day mark pays only half rate from ccb1
                        ' to WorkOut, e.g. ccb1 on the 1st and WorkOut on the 11th gives 10 days
                        ' and 825/30*10 = 275.
                        If CDate(dr("StartDate")).AddDays(90).Date >= WorkOut.Date Then

                            TMP_L(1) = Val(MoneyM.Text & "") / 2
                            CkDayAB = DateDiff(DateInterval.Day, ccb1.Value.Date, WorkOut.Date)
                            TMP_L(1) = TMP_L(1) / dayWork * CkDayAB
                            StrD = StrD & "90วัน=" & Format(CDate(dr("StartDate")).AddDays(90).Date, "dd/MM/yy") & ",ลาออก=" & Format(WorkOut.Date, "dd/MM/yy") & "=" & CkDayAB & "=" & TMP_L(1) & "/" & dayWork & "X" & CkDayAB & "=" & TMP_L(1)
                        Else
                            ' A resignation after the mark adds a full-rate part. Example: ccb1
                            ' the 1st, mark the 11th, WorkOut the 21st, MoneyM 1650, dayWork 30
                            ' gives 825/30*10 = 275 plus 1650/30*10 = 550, total 825.
                            TMP_L(1) = Val(MoneyM.Text & "") / 2
                            CkDayAB = DateDiff(DateInterval.Day, ccb1.Value.Date, CDate(dr("StartDate")).AddDays(90).Date)
                            TMP_L(1) = TMP_L(1) / dayWork * CkDayAB
                            StrD = StrD & "90วัน=" & Format(CDate(dr("StartDate")).AddDays(90).Date, "dd/MM/yy") & ",ลาออก=" & Format(WorkOut.Date, "dd/MM/yy") & "=" & CkDayAB & "=" & Val(MoneyM.Text & "") / 2 & "/" & dayWork & "X" & CkDayAB
                            CkDayAB = DateDiff(DateInterval.Day, CDate(dr("StartDate")).AddDays(90).Date, WorkOut.Date)
                            TMP_L(1) = TMP_L(1) + Val(MoneyM.Text & "") / dayWork * CkDayAB
                            StrD = StrD & " + " & Val(MoneyM.Text & "") & "/" & dayWork & "X" & CkDayAB & "=" & TMP_L(1)
                        End If
                    Else ' ยังไม่ออก 
                        ' Without a resignation, the full-rate part covers dayWork minus the
                        ' half-rate days, not the window length. With the mark on the 11th that is
                        ' 275 + 1650/30*20 = 1375.
                        TMP_L(1) = Val(MoneyM.Text & "") / 2
                        CkDayAB = DateDiff(DateInterval.Day, ccb1.Value.Date, CDate(dr("StartDate")).AddDays(90).Date)
                        TMP_L(1) = TMP_L(1) / dayWork * CkDayAB
                        StrD = StrD & "90วัน=" & Format(CDate(dr("StartDate")).AddDays(90).Date, "dd/MM/yy") & "=" & CkDayAB & "=" & Val(MoneyM.Text & "") / 2 & "/" & dayWork & "X" & CkDayAB
                        TMP_L(1) = TMP_L(1) + Val(MoneyM.Text & "") / dayWork * (dayWork - CkDayAB)
                        StrD = StrD & " + " & Val(MoneyM.Text & "") & "/" & dayWork & "X" & CkDayAB & "=" & TMP_L(1)
                    End If
                Else
                    ' Reached when the mark is before ccb1 or on or after ccb2. Before ccb1 keeps
                    ' the full MoneyM; otherwise the whole window is still at half rate.
                    If Date.Compare(CDate(dr("StartDate")).AddDays(90).Date, ccb1.Value.Date) < 0 Then
                    Else
                        TMP_L(1) = Val(MoneyM.Text & "") / 2
                        StrD = StrD & "90วัน=" & Format(CDate(dr("StartDate")).AddDays(90).Date, "dd/MM/yy")
                    End If
                    ' A pending resignation then pro-rates whichever base was chosen above,
                    ' counting days from ccb1 up to WorkOut. Sundays are skipped only on the txtD
                    ' path.
                    If CK_Resign(dr("PersonID")) = True Then ' เคส ลาออก
                        If dayWork = Val(txtD.Text & "") Then
                            CkDayAB = 0
                            TmpStartDate = ccb1.Value.Date
                            Do Until TmpStartDate >= WorkOut.Date
                                If Not TmpStartDate.DayOfWeek = DayOfWeek.Sunday Then CkDayAB = CkDayAB + 1
                                TmpStartDate = TmpStartDate.AddDays(1)
                            Loop
                        Else
                            CkDayAB = DateDiff(DateInterval.Day, ccb1.Value.Date, WorkOut.Date)
                        End If
                        StrD = StrD & " ลาออก=" & Format(WorkOut.Date, "dd/MM/yy") & "=" & CkDayAB & "=" & TMP_L(1) & "/" & dayWork & "X" & CkDayAB
                        TMP_L(1) = TMP_L(1) / dayWork * CkDayAB
                        StrD = StrD & "=" & TMP_L(1)
                    End If
                End If
            End If


            TMP_L(2) = 0
            TMP_L(3) = 0
            TMP_L(4) = 0
            TMP_L(5) = 0
            '  -----------หาจำนวนขาดงาน , ลา     
            Try
                ds_Table.Tables("T").Clear()
            Catch ex11 As Exception
            End Try
            ' One aggregate row always comes back, with nulls when no day matches, which Val turns
            ' into 0. The total of TLeaveD and TLeaveI, less the leave types summed into DELeave,
            ' is divided by the minutes per day. For example, 960 with HP_D 480 gives 2 days.
            sqlStr = "Select   Sum(LeaveI1 + LeaveD1 + LeaveI4 + LeaveD4 + LeaveI14 + LeaveD14 + LeaveI15 + LeaveD15 + LeaveI18 + LeaveD18 ) as DELeave ," _
            & "   Sum(TLeaveD) as TLD ,   Sum(TLeaveI) as TLI , Sum(C_DayInc_D) as CDI   From  TAM_TimeDay  Where  PersonID =" & dr("PersonID") & " and  TAM_TimeDay.WorkDay Between '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "T", False)
            If ds_Table.Tables("T").Rows.Count > 0 Then
                TMP_L(2) = Val(ds_Table.Tables("T").Rows(0).Item("TLD") & "") + Val(ds_Table.Tables("T").Rows(0).Item("TLI") & "")
                TMP_L(2) = TMP_L(2) - Val(ds_Table.Tables("T").Rows(0).Item("DELeave") & "")

                If dr("TypeProcessSalary") = "D" Then
                    TMP_L(2) = TMP_L(2) / Companysetup.HP_D
                Else
                    TMP_L(2) = TMP_L(2) / Companysetup.HP_M
                End If
                ' Format with CkDigi rounds the value to text, and assigning it back to a Double
                ' converts it again.
                TMP_L(2) = Format(TMP_L(2), CkDigi)

            End If
            ' Starts as the full leave-day total and is zeroed below unless a run of more than 3
            ' consecutive days is found.
            TMP_L(5) = TMP_L(2)
            '------------------------------------------------------------ลาต่อเนื่อง
            Try
                ds_Table.Tables("TAM_TimeDay").Clear()
            Catch ex11 As Exception
            End Try
            sqlStr = "Select  TAM_TimeDay.WorkDay ,  TAM_TimeDay.TypeOT,  (LeaveI2 + LeaveD2 + LeaveI3 + LeaveD3 " _
                             & "  +LeaveI5 + LeaveD5 + LeaveI6 + LeaveD6" _
                             & "+LeaveI7 + LeaveD7 + LeaveI8 + LeaveD8" _
                             & "+LeaveI9 + LeaveD9 + LeaveI10 + LeaveD10" _
                             & "+LeaveI11 + LeaveD11 + LeaveI12 + LeaveD12" _
                             & "+LeaveI13 + LeaveD13 + LeaveI16 + LeaveD16" _
                             & "+LeaveI17 + LeaveD17 " _
                             & "+LeaveI19 + LeaveD19 + LeaveI20 + LeaveD20 " _
                             & " ) as L " _
                             & "  From  TAM_TimeDay  Where  PersonID =" & dr("PersonID") & " and  " _
                             & " TAM_TimeDay.WorkDay Between '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' Order by TAM_TimeDay.WorkDay  "

            da_Table.GetDataset(ds_Table, sqlStr, "TAM_TimeDay", False)
            AbSentA = 0
            Dim dateS As String = ""
            ' Walks the window day by day. Days with TypeOT "N" and leave L above 0 add to a
            ' running day total. Any day without leave, or with another TypeOT, resets the total
            ' and the collected day numbers. The loop exits as soon as the total passes 3. Example
            ' with HP_D 480: four straight full-leave days give 1, 2, 3, 4 and it exits at 4.
            For Each DR2 As DataRow In ds_Table.Tables("TAM_TimeDay").Rows

                If Trim(DR2("TypeOT") & "") = "N" Then
                    If Val(DR2("L") & "") > 0 Then
                        If dr("TypeProcessSalary") = "D" Then
                            AbSentA = AbSentA + (Val(DR2("L") & "") / Companysetup.HP_D)
                        Else
                            AbSentA = AbSentA + (Val(DR2("L") & "") / Companysetup.HP_M)
                        End If
                        If dateS = "" Then
                            dateS = Format(DR2("WorkDay"), "dd")
                        Else
                            dateS = dateS & "," & Format(DR2("WorkDay"), "dd")
                        End If
                        If AbSentA > 3 Then
                            Exit For
                        End If
                    Else
                        AbSentA = 0   '---------------คำนวน คร่อมเดือน  ถ้ขาดคั่นมาไม่ต่อเนื่องไม่คิด
                        dateS = ""
                    End If
                Else
                    AbSentA = 0
                    dateS = ""
                End If
            Next
            ' After the loop AbSentA is either above 3 (early exit) or the last run's total. The
            ' deduction uses the full leave total from the first query, not the run length.
            If AbSentA <= 3 Then TMP_L(5) = 0
            If TMP_L(5) > 0 Then
                StrD = StrD & ",ลาต่อเนื่องเกิน(" & dateS & ")=" & TMP_L(5) & "X(" & TMP_L(1) & "/"
                If dr("TypeProcessSalary") = "D" Then
                    ' Both salary types use the same formula, e.g. base 1650, dayWork 30, 4 leave
                    ' days gives 220.
                    TMP_L(3) = TMP_L(1) / dayWork * TMP_L(5)
                    StrD = StrD & dayWork
                Else
                    TMP_L(3) = TMP_L(1) / dayWork * TMP_L(5)
                    StrD = StrD & dayWork
                End If
                TMP_L(3) = Format(TMP_L(3), CkDigi)
                StrD = StrD & ")=" & TMP_L(3)
            End If
            TMP_L(1) = Format(TMP_L(1), CkDigi)
            TMP_L(3) = Format(TMP_L(3), CkDigi)
            ' The net is the base less the deduction, floored at 0 and rounded with CkDigi.
            TMP_L(4) = TMP_L(1) - TMP_L(3)
            If TMP_L(4) < 0 Then TMP_L(4) = 0
            TMP_L(4) = Format(TMP_L(4), CkDigi)
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            ' The twelve ? markers are positional, so the sqlParameter_Value calls below must stay
            ' in the same order as the column list; the @p names are only labels.
            cmdsqlStr = " INSERT INTO  [tmp_WorkExpenses] (PersonID, Y, M, P,Money_,H1,H2,H3,H4,H5,ID_Company,Note_) " _
                      & " VALUES( ?,?,?,?,?,?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", dr("Personid")) '---------------Add
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
            ' Money_ gets the net amount, H1 the base, H2 the leave days, H3 the deduction; H4 and
            ' H5 are written as 0.
            cExecute.sqlParameter_Value("@p5", "F", TMP_L(4))
            cExecute.sqlParameter_Value("@p6", "F", TMP_L(1))
            cExecute.sqlParameter_Value("@p7", "F", TMP_L(2))
            cExecute.sqlParameter_Value("@p8", "F", TMP_L(3))
            cExecute.sqlParameter_Value("@p9", "F", 0)
            cExecute.sqlParameter_Value("@p10", "F", 0)
            cExecute.sqlParameter_Value("@p11", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p12", "NV", StrD)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            ' Each person's insert is committed separately, so rows for persons already processed
            ' remain if a later one fails.
            cExecute.Commit()
            cExecute = Nothing
            ' Lets the progress bar repaint while the form is disabled.
            Application.DoEvents()

        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Looks up a PNT_Resign row with ResignStatus=0 for the person and puts the first row's
    ''' Resigndate in WorkOut. With no row it returns False and WorkOut stays Nothing. Each call
    ''' queries again.
    ''' </summary>
    Function CK_Resign(ByVal TmpPersonID As Double) As Boolean
        CK_Resign = False
        WorkOut = Nothing
        Try
            ds_Table.Tables("Resign").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where    PersonID=" & TmpPersonID & " and ResignStatus=0  "
        da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
        If ds_Table.Tables("Resign").Rows.Count > 0 Then
            CK_Resign = True
            WorkOut = ds_Table.Tables("Resign").Rows(0)("Resigndate")
        End If
    End Function
    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Returns the same range fragment Load_DataOption and Cal build. When the group radio is
    ''' checked with no group text it exits early, returning Nothing, which concatenates as an empty
    ''' string.
    ''' </summary>
    Function WH_() As String
        Dim tmp_ch As String = ""
        If rdb_All.Checked = True Then
            tmp_ch = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Function
            If mcc_SelectGroup.Value > 0 Then
                tmp_ch = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            tmp_ch = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        WH_ = tmp_ch
    End Function
    ''' <summary>
    ''' Choosing a group checks the group radio, clears both range texts and rebinds them to that
    ''' group's list, e.g. value 3 binds "CM3".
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
    ''' Clicking the period reloads the grid for the period shown.
    ''' </summary>
    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Uses the same year, month and period checks as Button1 but asks no confirmation. The dialog
    ''' receives the year as a date, month and period as text, and case 105.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ccmYear.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
            Exit Sub
        End If
        If mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If
        Dim child As TimeAtt.FrmSenTopayroll
        child = New TimeAtt.FrmSenTopayroll()
        child.Y_ = ccmYear.Value
        child.M_ = mccMonth.Text
        child.P_ = ccmPeriod.Text
        child.Case_ = 105
        child.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

    Private Sub GridEX1_SelectionChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Child As TimeAtt.frmSetGroupDiligent
        Child = New TimeAtt.frmSetGroupDiligent
        Child.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Child As TimeAtt.frmExportProcess
        Child = New TimeAtt.frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is added; the export dialog's
        ' dataset never holds ds_Table's own tmp_WorkExpenses.
        Child.ds_.Tables.Add(ds_Table.Tables("tmp_WorkExpenses").Copy)
        Child.gdxExport = gexPerson
        Call ckTE()
        Child.Old_DaTA_ = "Export Excel"
        Child.New_DaTA_ = Me.Name
        Child.ShowDialog()
        Call ckTh()
    End Sub

    ''' <summary>
    ''' Opens frmsetSpecial with case_AddData set to 1 and waits for it to close.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frmMenu As frmsetSpecial
        frmMenu = New frmsetSpecial()
        frmMenu.case_AddData = 1
        frmMenu.ShowDialog()
    End Sub
End Class
