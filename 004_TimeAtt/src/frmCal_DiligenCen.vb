''' <summary>
''' Computes a per-employee payment for a chosen year, month and period, stores one row per employee
''' in tmp_WorkDiligentYear, and shows those stored rows in the gexPerson grid. On load it fills
''' lookup tables for months, company setup, group ranges and employee codes, and reads four rates
''' into Money1–Money4 from tmp_ComfigGalravan, creating the company's row there when none exists.
''' The scope radio buttons and range combos build the same extra WHERE fragment in Load_DataOption
''' and Cal, so the grid and the calculation cover the same people. Button1 runs Cal, then saves the
''' four rates and reloads the grid.
''' </summary>
Public Class frmCal_DiligenCen
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the Navigation table used by the toolbar's move and delete buttons; LoadNavigation
    ''' only empties it.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared DataSet for every lookup and result table the form uses (Person, CM1–CM6, Rdb_IDEmp,
    ''' T, tmp_WorkDiligentYear and others). Grid and combos bind to tables in it, so methods clear
    ''' a named table and refill it rather than replace the set.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set by the toolbar to "A", "E" or ""; only "E" makes the Save button call Data_SaveEdit.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    Dim tmpID As String
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' True once SetEmp has bound the employee combos; the Load handler resets it to False.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Created on load and filled from the company's TAM_SETUPCompany row with values converted to
    ''' minutes.
    ''' </summary>
    Dim Companysetup As Company_setup

    ''' <summary>
    ''' Attaches the three scope radio buttons and four range combos to shared handlers. It is
    ''' called once from the Load handler; calling it again would attach each handler a second time,
    ''' so every click would reload the grid twice.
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
    ''' Picking a range bound switches the scope radio to the matching mode, so the chosen range
    ''' applies at once, then reloads the grid. The choice depends on the control's Name, so
    ''' renaming these combos would make this skip the switch.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim _MCC As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case _MCC.Name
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
    ''' Builds the scope fragment W_Else, then loads the stored results for the selected period,
    ''' year and month and binds them to the grid. Example: group scope with mcc_SelectGroup.Value 2
    ''' and range values 3 and 7 gives " and (PNT_Person.Cmb2ID between 3 and 7) ".
    ''' </summary>
    Public Sub Load_DataOption()
        ' When no radio applies, or the group value is not above 0, W_Else stays Nothing, which
        ' string concatenation treats as an empty string, so no extra filter is added.
        Dim W_Else As String
        If rdb_All.Checked = True Then

            W_Else = ""

        End If
        If rdb_Cm1.Checked = True Then
            ' Group scope with no group chosen returns early, so the grid keeps whatever rows it
            ' showed before.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                W_Else = (" and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") ")
            End If

        End If
        If rdb_IDEmp.Checked = True Then

            ' The employee range compares PersonCode as text; single quotes are doubled so a quote
            ' inside a code stays within the SQL literal.
            W_Else = (" and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') ")

        End If

        ' The Try swallows the error raised when the table is not yet in ds_Table, as on the first
        ' call. FileSystem.Reset closes files opened with Visual Basic's FileOpen and does not
        ' touch the DataSet.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("tmp_WorkDiligentYear").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        ' The join keeps only result rows whose P, Y and M match the selected period, year and
        ' month; Val turns empty period or month text into 0, which matches no stored row.
        sqlStr = (LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,tmp_WorkDiligentYear.*  ,1 as ck  " & LoginTime.sqlForm & _
        "  INNER JOIN  tmp_WorkDiligentYear ON (PNT_Person.PersonID =  tmp_WorkDiligentYear.PersonID and   tmp_WorkDiligentYear.P =" & Val(ccmPeriod.Text & "") & _
        " and   tmp_WorkDiligentYear.Y=" & ccmYear.Value.Year & " and tmp_WorkDiligentYear.M =" & Val(mccMonth.Value & "") & ")   " & _
        LoginTime.L_Wh & "  " & W_Else & "   Order by PNT_Person.PersonCode ")
        Dim ST_ = da_.GetDataset(ds_Table, sqlStr, "tmp_WorkDiligentYear", False)
        gexPerson.SetDataBinding(ds_Table, "tmp_WorkDiligentYear")


    End Sub
    ''' <summary>
    ''' Loads the employee code list and the six distinct group tables CM1–CM6, each filtered by
    ''' LoginTime.L_Wh, plus the group chooser table. Only CM1 is bound to the range combos here;
    ''' mcc_SelectGroup_CloseUp later rebinds them to CM plus the chosen group value. Employee
    ''' combos are not bound here but on first click, through SetEmp.
    ''' </summary>
    Public Sub Load_DataSelect()

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        Dim ST = da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        '--------1
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        ST = da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Both range combos share the CM1 table until a group is picked.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")


        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        '------2
        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        ST = da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        '------3
        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        ST = da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '-------4
        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        ST = da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        '-------5
        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        ST = da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '-------6
        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        ST = da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' TAM_SelectGroup supplies the group values that mcc_SelectGroup_CloseUp appends to "CM"
        ' to name a table.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' DataSet.Clear removes the rows of every table in ds_Navigation while keeping the tables.
    ''' </summary>
    Public Sub LoadNavigation()
        ds_Navigation.Clear()
    End Sub
    Public Sub CkloadData()
  
    End Sub
    Public Sub LoadData(ByVal ID As String)
     
    End Sub
    ''' <summary>
    ''' Acts on the clicked button's Tag: 1 enters add mode, 2 edit mode, 3 deletes after
    ''' confirmation, 4 saves, 5 cancels to normal state, 6–9 move within the Navigation table, 13
    ''' closes the form; 10 to 12 do nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        With e.Button
            Select Case .Tag
                Case 1
                    ToolsBarADE(Me.tlbMenubar, mDBType.Add, "")
                    CkAED = "A"
                    ckAdd = False
                    StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
                Case 2
                    SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                    CkAED = "E"
                    ckEdit = False
                    StatusBarPanel2.Text = TMsg.สถานะแก้ไข
                Case 3
                    If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                        ' Button2, the No button, is the default, so pressing Enter does not
                        ' delete.
                        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                        ' The row leaves the binding only when Data_Delete returns True;
                        ' AcceptChanges then commits the removal so it is not left as a pending
                        ' deletion.
                        If Data_Delete(tmpID) = True Then
                            Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                            ds_Navigation.AcceptChanges()
                            CkloadData()
                        End If
                    End If

                Case 4
                    ' Save acts only in edit mode; in add mode it goes straight to the completion
                    ' message, which is shown whatever Data_SaveEdit returns.
                    If CkAED = "E" Then
                        Data_SaveEdit()
                        ckEdit = False
                    End If
                   
                    MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)


                Case 5
                    SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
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
                Case 11
                Case 12

                Case 13
                    Me.Close()
            End Select
        End With
    End Sub

    Public Function Data_Delete(ByVal id As String) As Boolean

    End Function
    Public Sub ClearTextBox()


    End Sub

    Public Sub ConVText_Shift(ByVal dr As DataRow)
  
    End Sub
    Public Function Data_SaveEdit() As Boolean

    End Function
    Public Function Data_SaveAdd() As Boolean
     
    End Function

    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp the first time either is clicked; the ckcomboEmp
    ''' guard keeps later clicks from rebinding and losing the current selection. DoEvents lets
    ''' pending window messages run before the binding.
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
    ''' Order matters here: the month table is bound before anything reads mccMonth, handlers are
    ''' attached before Load_DataSelect fills the combos, and LoadConfig runs last so the rate boxes
    ''' come from the database.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        CkloadData()

        ' Both date pickers start at today, so the counting window Cal uses is a single day until
        ' the user changes it.
        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        SetToolsBar(Me.tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        Me.StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()
        Load_DataSelect()

        LoadNavigation()
        ' The caption changes rely on the grid layout already holding columns Cmb1NameT to
        ' Cmb3NameT.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception

        End Try

        Dim ddr As DataRow
        Dim Xd() As String
        Companysetup = New Company_setup
        ' Reads only the first setup row for the logged-in company; with no row, Companysetup
        ' keeps its defaults.
        sqlStr = "SELECT  TAM_SETUPCompany.*  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        Dim STS = da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            ddr = ds_Table.Tables("TAM_SETUPCompany").Rows(0)
            ' HP_D and HP_M are stored as "h:m" text and must contain a colon; "08:30" becomes 8 *
            ' 60 + 30 = 510.
            Xd = Split(ddr("HP_D"), ":")
            Companysetup.HP_D = Val(Xd(0)) * 60 + Val(Xd(1))
            Xd = Split(ddr("HP_M"), ":")
            Companysetup.HP_M = Val(Xd(0)) * 60 + Val(Xd(1))

            Companysetup.Dayper_Month = Val(ddr("DperMonth") & "")
            ' HP_PersonID takes the same minute value as HP_D.
            Companysetup.HP_PersonID = Companysetup.HP_D

        End If


        LoadConfig()

    End Sub
    ''' <summary>
    ''' Copies H5–H8 of the company's tmp_ComfigGalravan row into Money1–Money4, with Val turning
    ''' null or empty values into 0. With no row it inserts one holding only ID_Company, so the
    ''' Update in Button1_Click has a row to change; the boxes then keep their current text.
    ''' </summary>
    Public Sub LoadConfig()

        Try
            ds_Table.Tables("tmp_ComfigGalravan").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT  tmp_ComfigGalravan.*  FROM tmp_ComfigGalravan Where ID_Company=" & LoginTime.ID_Company & "  "
        Dim STS = da_Table.GetDataset(ds_Table, sqlStr, "tmp_ComfigGalravan", False)
        If ds_Table.Tables("tmp_ComfigGalravan").Rows.Count > 0 Then
            Money1.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0)("H5") & "")
            Money2.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0)("H6") & "")
            Money3.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0)("H7") & "")
            Money4.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0)("H8") & "")
        Else
            Try
                ' Every write in this form uses the same order: BeginTransaction, set sqlStr,
                ' cmdConnection, Transaction, ExecuteNonQuery, Commit, and Rollback when any step
                ' throws.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into tmp_ComfigGalravan(ID_Company )  Values (" & LoginTime.ID_Company & "  ) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If


    End Sub
    ''' <summary>
    ''' Checks that year, month and period are chosen, asks for confirmation, runs Cal, saves the
    ''' four rates and reloads the grid. Each missing choice shows a warning naming that field and
    ''' stops before anything is written.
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
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The progress panels are shown and Refresh forces them to paint before the long loop in
        ' Cal starts.
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()

        ' Cal reads the rates straight from the text boxes. They are saved to tmp_ComfigGalravan only
        ' afterwards, and that save also runs when Cal exits early.
        Me.Enabled = False
        Try
            Cal()
        Finally
            Me.Enabled = True
        End Try

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Val turns non-numeric text in a rate box into 0 before it is saved.
            cmdsqlStr = " Update tmp_ComfigGalravan  set H5=" & Val(Money1.Text & "") & ", H6=" & Val(Money2.Text & "") & ",H7=" & Val(Money3.Text & "") & ", H8=" & Val(Money4.Text & "") & _
            "  Where   ID_Company =" & LoginTime.ID_Company

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()

        End Try

        ' Reloads the grid so it shows the rows Cal has just written.
        Load_DataOption()

        ' The panels are hidden again only when Cal returns normally.
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Selects the people in scope who are paid in the chosen period and have a non-empty
    ''' Period_Spical, deletes the stored results for the period, then rebuilds one row per person
    ''' coded RN, PN or PA. For each such person it counts qualifying days from TAM_TimeDay between
    ''' the two date pickers, sorts the OTH6 values into two band counts, and computes the payment D
    ''' from the four rate boxes.
    ''' </summary>
    Sub Cal()
        ' Diligent
        Dim Dr As DataRow
        ' I(1) counts days with lateness or early leaving, I(2) days with C_DayAbs_D above 0, I(3)
        ' days whose leave sum exceeds LeaveI1 + LeaveD1, and I(4) and I(5) the OTH6 band counts;
        ' indexes 0 and 6 to 10 are not used.
        Dim I() As Double
        Dim D As Double
        ' CO(0) holds the number of people loaded and CO(1) the number processed so far, for the
        ' progress bar.
        Dim CO() As Long
        ReDim CO(2)
        Dim Ck As Boolean
        ReDim I(10)
        Dim CCK As String
        Dim DD() As Date
        ReDim DD(3)
        DD(1) = ccb1.Value
        DD(2) = ccb2.Value

        Dim wh_Else As String
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = ""
        ' Period text "1" to "5" adds the matching PRT_DataPay.PeriodN = 1 condition ending in
        ' "and"; any other text adds no period condition.
        If ccmPeriod.Text = "1" Then
            sqlStr = " (PRT_DataPay.Period1 = 1) and "
        End If
        If ccmPeriod.Text = "2" Then
            sqlStr = " (PRT_DataPay.Period2 = 1) and "
        End If

        If ccmPeriod.Text = "3" Then
            sqlStr = " (PRT_DataPay.Period3 = 1) and "
        End If
        If ccmPeriod.Text = "4" Then
            sqlStr = " (PRT_DataPay.Period4 = 1) and "
        End If
        If ccmPeriod.Text = "5" Then
            sqlStr = " (PRT_DataPay.Period5 = 1) and "

        End If

        If rdb_All.Checked = True Then

            wh_Else = ""

        End If

        If rdb_Cm1.Checked = True Then
            ' Group scope with no group chosen leaves Cal before anything is deleted or inserted;
            ' Button1_Click still saves the rates and reloads the grid.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                wh_Else = (" and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") ")
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            wh_Else = (" and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') ")
        End If

        ' Example with period "2" and all-employee scope: " Where  (PRT_DataPay.Period2 = 1) and
        ' (PNT_Person.Resignstatus=1 and ... CompanyID=<company>) and TAP_DataTime.Period_Spical
        ' <> '' ".
        sqlStr = "  Where " & sqlStr & " (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & CStr(LoginTime.ID_Company) & ")  and TAP_DataTime.Period_Spical <> '' " & wh_Else

        sqlStr = LoginTime.sqlPersonName & " , TAP_DataTime.Period_Spical, PNT_Person.TypeProcessSalary , PNT_Person.StartDate  " & LoginTime.sqlForm & _
        " INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID " & _
        " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & sqlStr & "  Order by PNT_Person.PersonCode "
        Dim S = da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        CO(0) = 0 : CO(1) = 0 : CO(2) = 0

        XtraProgressBar1.BarValue = 0
        CO(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")

        Try
            ' Removes the stored results for this company, year, month and period before the rows
            ' are rebuilt, so a rerun does not add duplicates. The employee-scope filter limits
            ' this delete to the people in scope.
            cmdsqlStr = "Delete  tmp_WorkDiligentYear  Where ID_Company=" & LoginTime.ID_Company & " and    P=" & Val(ccmPeriod.Text & "") & " and   Y=" & ccmYear.Value.Year & " and M =" & mccMonth.Value & "  "
            ' With group scope 1, range 3 to 7, the delete gains " and PersonID in (Select
            ' PNT_Person.PersonID From PNT_Person Where 1=1  and (PNT_Person.Cmb1ID between 3 and
            ' 7) ) ".
            If (wh_Else & "") <> "" Then cmdsqlStr = cmdsqlStr & " and PersonID in (Select PNT_Person.PersonID From PNT_Person Where 1=1 " & wh_Else & ") "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()

        End Try

        Dim Dv As DataView = New DataView(ds_Navigation.Tables("Navigation"))

        Dim dda As DataRow
        For Each Dr In ds_Table.Tables("Person").Rows
            CO(1) = CO(1) + 1
            ' Inside the loop CO(0) is at least 1, so the division is defined; the 3rd of 8 people
            ' gives Int(37.5) = 37. Updates stop once BarValue reaches BarMax.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(CO(1) / CO(0) * 100)
                XtraProgressBar1.TextBegin = Dr("NName") & "... "

                XtraProgressBar1.BarPerformStep(False)
            End If
            ' The upper-cased code is written back to the row so that "rn" matches "RN" below.
            Dr("Period_Spical") = CStr(Dr("Period_Spical") & "").ToUpper

            ' Only RN, PN and PA are processed; people with any other code get no new row, even
            ' though their old row for the period was deleted above.
            If Dr("Period_Spical") = "RN" Or Dr("Period_Spical") = "PN" Or Dr("Period_Spical") = "PA" Then
                D = 0

                ' The note starts as the bracketed code, for example "[RN]", and the formula is
                ' appended when a payment is computed.
                CCK = "[" & Dr("Period_Spical") & "]"

                ' Counters and D are reset for each person so values never carry over from the
                ' previous row.
                I(1) = 0

                I(2) = 0
                I(3) = 0
                I(4) = 0
                I(5) = 0

                Try
                    ds_Table.Tables("T").Clear()
                Catch ex As Exception

                End Try
                ' ConvertDate turns both picker values into the text used in the date literals;
                ' the window includes both end days.
                sqlStr = "Select   Count(*) as C   From  TAM_TimeDay  Where  PersonID =" & Dr("PersonID") & " and  ( TAM_TimeDay.Late_TimeIn >0  or TAM_TimeDay.tmp_1 >0  )  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' "

                S = da_Table.GetDataset(ds_Table, sqlStr, "T", False)
                If ds_Table.Tables("T").Rows.Count > 0 Then I(1) = Val(ds_Table.Tables("T").Rows(0)("C") & "")

                Try
                    ds_Table.Tables("T").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "Select   Count(*) as C   From  TAM_TimeDay  Where  PersonID =" & Dr("PersonID") & " and (TAM_TimeDay.Beforce_TimeOut >0 or TAM_TimeDay.tmp_2 >0   )   and  TAM_TimeDay.WorkDay Between '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' "
                S = da_Table.GetDataset(ds_Table, sqlStr, "T", False)
                ' The early-leaving count is added to I(1), so a day that is both late and early
                ' counts twice.
                If ds_Table.Tables("T").Rows.Count > 0 Then I(1) = I(1) + Val(ds_Table.Tables("T").Rows(0)("C") & "")

                Try
                    ds_Table.Tables("T").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "Select   Count(*) as C   From  TAM_TimeDay  Where  PersonID =" & Dr("PersonID") & " and TAM_TimeDay.C_DayAbs_D >0 and  TAM_TimeDay.WorkDay Between '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' "

                S = da_Table.GetDataset(ds_Table, sqlStr, "T", False)
                If ds_Table.Tables("T").Rows.Count > 0 Then I(2) = Val(ds_Table.Tables("T").Rows(0)("C") & "")

                Try
                    ds_Table.Tables("T").Clear()
                Catch ex As Exception

                End Try
                sqlStr = "Select   Count(*) as C   From  TAM_TimeDay  Where  PersonID =" & Dr("PersonID") & " and ((TLeaveD +TLeaveI) - (LeaveI1+LeaveD1) >0 ) and  TAM_TimeDay.WorkDay Between '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' "
                S = da_Table.GetDataset(ds_Table, sqlStr, "T", False)
                If ds_Table.Tables("T").Rows.Count > 0 Then I(3) = Val(ds_Table.Tables("T").Rows(0)("C") & "")

                '-----------------โอที-------------------------

                Try
                    ds_Table.Tables("T").Clear()
                Catch ex As Exception

                End Try
                ' Reads each day's OTH6 value above 0 in the window, to sort it into bands.
                sqlStr = "Select    OTH6   From  TAM_TimeDay  Where  PersonID =" & Dr("PersonID") & " and (OTH6 >0 ) and  TAM_TimeDay.WorkDay Between '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' "

                S = da_Table.GetDataset(ds_Table, sqlStr, "T", False)
                If ds_Table.Tables("T").Rows.Count > 0 Then
                    For Each dda In ds_Table.Tables("T").Rows
                        ' Val writes a numeric value back so the comparisons below are numeric,
                        ' not text.
                        dda("OTH6") = Val(dda("OTH6") & "")
                        ' Each day adds by band: 240–479 gives I(4)+1, 480–719 gives I(5)+1,
                        ' 720–959 gives both +1, 960–1199 gives I(5)+2, 1200–1439 gives I(4)+1 and
                        ' I(5)+2, and 1440 or more gives I(5)+3. Days with values 300, 500 and
                        ' 1000 give I(4)=1 and I(5)=3.
                        If dda("OTH6") >= 240 Then
                            If dda("OTH6") >= 240 And dda("OTH6") < 480 Then I(4) = I(4) + 1
                            If dda("OTH6") >= 480 And dda("OTH6") < 720 Then I(5) = I(5) + 1
                            If dda("OTH6") >= 720 And dda("OTH6") < 960 Then I(4) = I(4) + 1 : I(5) = I(5) + 1
                            If dda("OTH6") >= 960 And dda("OTH6") < 1200 Then I(5) = I(5) + 2
                            If dda("OTH6") >= 1200 And dda("OTH6") < 1440 Then I(4) = I(4) + 1 : I(5) = I(5) + 2
                            If dda("OTH6") >= 1440 Then I(5) = I(5) + 3
                        End If

                    Next
                End If


                '-----------------หัก หาย ------------------------
                If I(1) = 0 And I(2) = 0 And I(3) = 0 Then


                    ' With I(5) of 10 or more, RN pays I(4) at Money2 and I(5) at Money1: I(4)=2,
                    ' I(5)=10, Money2=100, Money1=150 give 1700 and note "[RN] 2X100+10X150=1700".
                    ' PN and PA use Money4 and Money3 instead.
                    If I(5) + I(4) >= 10 Then
                        If I(5) >= 10 Then

                            '-------เบี้ยขยัน -------------------

                            If Dr("Period_Spical") = "RN" Then
                                D = I(4) * Val(Money2.Text & "") + I(5) * Val(Money1.Text & "")
                                CCK = CCK & " " & I(4) & "X" & Val(Money2.Text & "") & "+" & I(5) & "X" & Val(Money1.Text & "") & "=" & D
                            Else

                                D = I(4) * Val(Money4.Text & "") + I(5) * Val(Money3.Text & "")
                                CCK = CCK & " " & I(4) & "X" & Val(Money4.Text & "") & "+" & I(5) & "X" & Val(Money3.Text & "") & "=" & D
                            End If
                        Else
                            ' Below 10 in I(5), both counts are paid at the I(4) rate: RN with
                            ' I(4)=4, I(5)=7 and Money2=100 gives 11 × 100 = 1100.
                            If Dr("Period_Spical") = "RN" Then
                                D = I(4) * Val(Money2.Text & "") + I(5) * Val(Money2.Text & "")
                                CCK = CCK & " " & I(4) & "X" & Val(Money2.Text & "") & "+" & I(5) & "X" & Val(Money2.Text & "") & "=" & D
                            Else
                                D = I(4) * Val(Money4.Text & "") + I(5) * Val(Money4.Text & "")
                                CCK = CCK & " " & I(4) & "X" & Val(Money4.Text & "") & "+" & I(5) & "X" & Val(Money4.Text & "") & "=" & D
                            End If

                        End If
                    End If

                End If


                ' Each person's row is committed in its own transaction, so rows written earlier
                ' stay if a later insert fails.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
              
                ' The ? markers are positional, so the sqlParameter_Value calls below must stay in
                ' the same order as the column list.
                cmdsqlStr = " INSERT INTO  [tmp_WorkDiligentYear] (PersonID, Y, M, P,Money_,H1,H2,H3,H4,H5,ID_Company,Note_) " & _
                " VALUES( ?,?,?,?,?,?,?,?,?,?,?,?) "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()


                cExecute.sqlParameter_Value("@p1", "NM", Dr("Personid"))
                cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
                cExecute.sqlParameter_Value("@p5", "F", D)
                ' Zero counts are stored as NULL rather than 0, while Money_ is always stored,
                ' even when D is 0.
                If I(1) = 0 Then
                    cExecute.sqlParameter_Value("@p6", "F", DBNull.Value)
                Else
                    cExecute.sqlParameter_Value("@p6", "F", I(1))
                End If
                If I(2) = 0 Then
                    cExecute.sqlParameter_Value("@p7", "F", DBNull.Value)
                Else
                    cExecute.sqlParameter_Value("@p7", "F", I(2))
                End If
                If I(3) = 0 Then
                    cExecute.sqlParameter_Value("@p8", "F", DBNull.Value)
                Else
                    cExecute.sqlParameter_Value("@p8", "F", I(3))
                End If
                '----------------------------
                If I(4) = 0 Then
                    cExecute.sqlParameter_Value("@p9", "F", DBNull.Value)
                Else
                    cExecute.sqlParameter_Value("@p9", "F", I(4))
                End If
                If I(5) = 0 Then
                    cExecute.sqlParameter_Value("@p10", "F", DBNull.Value)
                Else
                    cExecute.sqlParameter_Value("@p10", "F", I(5))
                End If
                cExecute.sqlParameter_Value("@p11", "NM", LoginTime.ID_Company)
                cExecute.sqlParameter_Value("@p12", "NV", CCK)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing

            End If

            ' DoEvents keeps the progress bar painting; the caller has disabled the form, so
            ' clicks cannot start a second run meanwhile.
            Application.DoEvents()
        Next

        ' The completion message appears even when no person matched.
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the same scope fragment as Load_DataOption and Cal, starting from an empty string;
    ''' with group scope and no group text it exits before assigning, so it returns Nothing.
    ''' </summary>
    Function WH_() As String
        Dim W_Else As String
        W_Else = ""

        If rdb_All.Checked = True Then
            W_Else = ""
        End If

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Function
            If mcc_SelectGroup.Value > 0 Then
                W_Else = (" and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") ")
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            W_Else = (" and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') ")
        End If

        WH_ = W_Else
    End Function

    ''' <summary>
    ''' Choosing a group forces group scope, clears both range combos and rebinds them to "CM" plus
    ''' the group value, so value 3 binds table CM3. It relies on values 1 to 6, the only CM tables
    ''' Load_DataSelect loads.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True

        If mcc_SelectGroup.Text = "" Then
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

    ''' <summary>
    ''' Clicking the period selector reloads the grid so the rows shown match the chosen period.
    ''' </summary>
    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Checks the same three choices as Button1_Click, then opens FrmSenTopayroll with the year
    ''' date, month text and period text, and Case_ set to 106.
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
        Dim Fr As FrmSenTopayroll = New FrmSenTopayroll
        Fr.Y_ = ccmYear.Value
        Fr.M_ = mccMonth.Text
        Fr.P_ = ccmPeriod.Text
        Fr.Case_ = 106
        Fr.ShowDialog()
    End Sub

    ''' <summary>
    ''' Changing the period selection also reloads the grid, alongside the click handler above.
    ''' </summary>
    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub
    Private Sub GridEX1_SelectionChanged1(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Fr As frmSetGroupDiligent = New frmSetGroupDiligent
        Fr.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exits when no result table has been loaded yet; otherwise hands the export form a copy of
    ''' the results, so changes there do not alter the grid's source. ckTE runs before the dialog
    ''' and ckTh after it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ds_Table.Tables("tmp_WorkDiligentYear") Is Nothing Then Exit Sub
        Dim fr As frmExportProcess = New frmExportProcess
        fr.ds_.Tables.Add(ds_Table.Tables("tmp_WorkDiligentYear").Copy)
        fr.gdxExport = gexPerson
        Call ckTE()
        fr.Old_DaTA_ = "Export Excel"
        fr.New_DaTA_ = Me.Name

        fr.ShowDialog()
        fr.Dispose()
        Call ckTh()
    End Sub

    ''' <summary>
    ''' Opens frmsetSpecial modally with case_AddData set to 3.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Fr As frmsetSpecial = New frmsetSpecial
        Fr.case_AddData = 3
        Fr.ShowDialog()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens the day-detail form for the current grid row, passing cell values read by position 0
    ''' and 2 and the two picker dates, so reordering grid columns changes what is passed. Any error
    ''' while reading or opening is swallowed.
    ''' </summary>
    Private Sub gexPerson_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexPerson.LinkClicked
        Dim Fr As frmCkDataProcessDay = New frmCkDataProcessDay
        Try
            If ds_Table.Tables("tmp_WorkDiligentYear").Rows.Count <= 0 Then Exit Sub
            Fr.tmpID = gexPerson.GetValue(0) & ""
            Fr.Ts = ccb1.Value.Date
            Fr.Text = gexPerson.GetValue(2) & ""
            Fr.TE = ccb2.Value.Date
            Fr.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

End Class
