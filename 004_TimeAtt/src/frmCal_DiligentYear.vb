''' <summary>
''' Calculates a per-person diligence allowance for one company, period, year and month, stores it
''' in tmp_WorkDiligentYear, and shows the stored rows in gexPerson. On load it turns the company's
''' "H:MM" hour settings into minute counts, reads four money tiers into Money1..Money4, and fills
''' the filter lookups. Radio buttons and range combos build a person WHERE fragment that is used
''' both to reload the grid (Load_DataOption) and to choose who is calculated (Cal). Button1 runs
''' Cal, then writes the tiers back and reloads the grid. Every lookup and result table lives in the
''' shared ds_Table, and each one is cleared before it is refilled.
''' </summary>
Public Class frmCal_DiligentYear
    ''' <summary>
    ''' Holds the "Navigation" table that the toolbar's delete and move buttons work on;
    ''' LoadNavigation only clears it.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared by every method: Person, T, tmp_WorkDiligentYear, Rdb_IDEmp, CM1..CM6,
    ''' TAM_SelectGroup, TAM_Month, TAM_SETUPCompany and tmp_ComfigGalravan all live here under
    ''' those table names.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Toolbar mode: "A" after Add, "E" after Edit, "" after Cancel; Save calls Data_SaveEdit only
    ''' when it is "E".
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    Dim tmpID As String
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set once SetEmp has bound the employee combos, so later clicks don't rebind them; the form
    ''' load resets it to False.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Created in the form load from TAM_SETUPCompany; Cal divides each person's leave sums by its
    ''' HP_D or HP_M.
    ''' </summary>
    Dim Companysetup As Company_setup
    ''' <summary>
    ''' Called once from the form load; each call adds another handler, so a second call would make
    ''' every click reload the grid twice.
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
    ''' Closing a start or end combo also checks the radio button for that filter, so the reload
    ''' uses the range the user just picked. The match is on the control's Name, so renaming a combo
    ''' breaks this.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case mcc.Name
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
    ''' Rebuilds the grid from stored results; nothing is recalculated. The same filter rules are
    ''' repeated in Cal and WH_, so a change must be made in all three.
    ''' </summary>
    Sub Load_DataOption()
        Dim Wh_Condi As String

        If rdb_All.Checked = True Then
            Wh_Condi = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With the group filter chosen but no group picked, the method returns and the grid
            ' keeps its previous rows.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            ' If the value is not above 0, Wh_Condi stays Nothing, which concatenates as empty
            ' text, so every person is shown. With group value 2 and range 5..9 the fragment reads
            ' "PNT_Person.Cmb2ID between 5 and 9".
            If (mcc_SelectGroup.Value) > 0 Then
                Wh_Condi = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Codes are compared as text and the range is inclusive; single quotes are doubled, so
            ' O'Neil becomes O''Neil inside the literal.
            Wh_Condi = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If


        ' Tables(name) returns Nothing before the table's first fill, and the empty Catch lets the
        ' first load go on past the failed Clear.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("tmp_WorkDiligentYear").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' The inner join keeps only persons who already have a result row for this P, Y and M, so
        ' before Cal runs for a period the grid is empty. The constant column ck is 1 on every
        ' row.
        sqlStr = "" & _
 LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,tmp_WorkDiligentYear.*  ,1 as ck  " & _
   LoginTime.sqlForm & _
  "  INNER JOIN  tmp_WorkDiligentYear ON (PNT_Person.PersonID =  tmp_WorkDiligentYear.PersonID and   tmp_WorkDiligentYear.P =" & Val(ccmPeriod.Text & "") & " and   tmp_WorkDiligentYear.Y=" & ccmYear.Value.Year & " and tmp_WorkDiligentYear.M =" & Val(mccMonth.Value & "") & ")   " & _
     LoginTime.L_Wh & "  " & _
 Wh_Condi & "   " & _
 "Order by PNT_Person.PersonCode "
        ' This is the table that gexPerson shows, and Button2 exports a copy of it.
        da_.GetDataset(ds_Table, sqlStr, "tmp_WorkDiligentYear", False)
        gexPerson.SetDataBinding(ds_Table, "tmp_WorkDiligentYear")
    End Sub
    ''' <summary>
    ''' Loads the employee-code list and six distinct group lists, CM1..CM6, all limited by
    ''' LoginTime.L_Wh, then the group selector. mcc_SelectGroup_CloseUp later rebinds the range
    ''' combos to "CM" plus the group value, so group values must be 1..6 to find a loaded table.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Not bound here; SetEmp binds the employee combos to this table the first time one of
        ' them is clicked.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' CM1 is the default range source until a group is chosen.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ''' <summary>
    ''' Called on load and on Cancel; this only empties the dataset and reads no rows.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear()
    End Sub
    Sub CkloadData()

    End Sub
    Sub LoadData(ByVal ID As String)

    End Sub


    ''' <summary>
    ''' Dispatches on the button's Tag: 1 and 2 set Add and Edit mode, 3 deletes, 4 saves, 5
    ''' cancels, 6 to 9 move through Navigation, 13 closes the form, and 10 to 12 do nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
                ToolsBarADE(tlbMenubar, M_Num.mDBType.Add, "")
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
                    ' Button2 is the default button, so pressing Enter answers No and keeps the
                    ' record.
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                    ' The current row leaves the bound list only when Data_Delete returns True.
                    ' AcceptChanges then commits the removal so it isn't left as a pending change.
                    If Data_Delete(tmpID) Then
                        Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                End If
            Case 4
                If CkAED = "E" Then
                    Data_SaveEdit()
                    ckEdit = False
                End If
                ' The completion message is shown in every mode, including when CkAED is not "E"
                ' and nothing was saved.
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5
                ' Returns the toolbar to browse state and clears both mode flags, so a following
                ' Save writes nothing.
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
    End Sub
    Function Data_Delete(ByVal id As String) As Boolean

    End Function
    Sub ClearTextBox()

    End Sub

    Sub ConVText_Shift(ByVal dr As DataRow)

    End Sub
    Function Data_SaveEdit() As Boolean

    End Function
    Function Data_SaveAdd() As Boolean

    End Function

    ''' <summary>
    ''' Binds both employee combos on the first click of either. DoEvents lets pending UI messages
    ''' run first, and the flag keeps it from binding again.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()

    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub
    ''' <summary>
    ''' Order matters: handlers are attached before Load_DataSelect fills the combos, and the month
    ''' table is bound before any reload reads mccMonth.Value. The grid must have
    ''' Cmb1NameT..Cmb3NameT columns for the captions to be set.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        CkloadData()
        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now

        LoadTableMaster.TAM_Month(ds_Table)

        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()

        Load_DataSelect()
        LoadNavigation()
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3

        Try
            ' Cleared so this company's setup row replaces any earlier one; the Catch covers the
            ' first load, when the table doesn't exist yet.
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception

        End Try


        Companysetup = New Company_setup
        sqlStr = "" & _
 "SELECT  TAM_SETUPCompany.*  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then


            Dim Row_ As DataRow
            Row_ = ds_Table.Tables("TAM_SETUPCompany").Rows(0)


            Dim Str1() As String
            ' HP_D and HP_M are stored as "H:MM" text and turned into minutes, for example "8:30"
            ' gives 8*60+30 = 510. The text must contain a colon, because Str1(1) is read.
            Str1 = Split(Row_("HP_D"), ":")
            Companysetup.HP_D = Val(Str1(0)) * 60 + Val(Str1(1))


            Str1 = Split(Row_("HP_M"), ":")
            Companysetup.HP_M = Val(Str1(0)) * 60 + Val(Str1(1))


            Companysetup.Dayper_Month = Val(Row_("DperMonth") & "")


            ' Set to the daily figure, the same value as HP_D.
            Companysetup.HP_PersonID = Companysetup.HP_D

        End If
        ' Runs after the setup row is read, so the money tiers are on screen before any
        ' calculation.
        LoadConfig()
    End Sub
    ''' <summary>
    ''' Reads the four tier amounts H5..H8 for the company into Money1..Money4, and Val turns a null
    ''' column into 0. When the company has no row, it inserts one with only ID_Company, so
    ''' Button1's later Update has a row to change; the text boxes then keep whatever they held.
    ''' </summary>
    Sub LoadConfig()
        Try
            ds_Table.Tables("tmp_ComfigGalravan").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "" & _
 "SELECT  tmp_ComfigGalravan.*  FROM tmp_ComfigGalravan Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "tmp_ComfigGalravan", False)
        If ds_Table.Tables("tmp_ComfigGalravan").Rows.Count > 0 Then
            Money1.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0)("H5") & "")
            Money2.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0)("H6") & "")
            Money3.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0)("H7") & "")
            Money4.Text = Val(ds_Table.Tables("tmp_ComfigGalravan").Rows(0)("H8") & "")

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
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Year, month and period must all be chosen before anything runs. The confirm box defaults to
    ''' No.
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

        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()


        ' Disabled during Cal so the user can't start a second run. The Finally re-enables the
        ' form even if Cal throws, but the exception still leaves this handler, so the tier save
        ' and the reload below are skipped.
        Me.Enabled = False
        Try
            Call Cal()
        Finally
            Me.Enabled = True
        End Try

        ' Saves the Money1..Money4 amounts used in this run back to H5..H8, so the next load shows
        ' the same tiers.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update tmp_ComfigGalravan  set " & _
   "H5=" & Val(Money1.Text & "") & "" & ", H6=" & Val(Money2.Text & "") & "" & ",H7=" & Val(Money3.Text & "") & "" & ", H8=" & Val(Money4.Text & "") & "" & "  Where   ID_Company =" & LoginTime.ID_Company
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Reloads the grid from the rows Cal just inserted.
        Call Load_DataOption()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Recalculates one period: it selects the persons to process, deletes this company's stored
    ''' rows for P, Y and M, and then inserts one newly calculated row per person. Each insert
    ''' commits on its own, so an error partway through leaves the rows already written.
    ''' </summary>
    Sub Cal()
        Dim WhPerson As String
        Dim DayofMonth() As Date = New Date(3) {}
        Dim rowPerson As DataRow
        Dim ML_num As Double
        Dim Num(2) As Long
        Dim num1(10) As Double

        DayofMonth(1) = ccb1.Value
        DayofMonth(2) = ccb2.Value
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = ""
        ' Period text "1" to "5" restricts to persons whose matching PRT_DataPay.PeriodN flag is
        ' 1; any other text adds no period condition.
        If ccmPeriod.Text = "1" Then sqlStr = " (PRT_DataPay.Period1 = 1) and "
        If ccmPeriod.Text = "2" Then sqlStr = " (PRT_DataPay.Period2 = 1) and "
        If ccmPeriod.Text = "3" Then sqlStr = " (PRT_DataPay.Period3 = 1) and "
        If ccmPeriod.Text = "4" Then sqlStr = " (PRT_DataPay.Period4 = 1) and "
        If ccmPeriod.Text = "5" Then sqlStr = " (PRT_DataPay.Period5 = 1) and "



        If rdb_All.Checked = True Then
            WhPerson = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' Returning here happens before the delete, so the stored rows for the period stay
            ' unchanged.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If (mcc_SelectGroup.Value) > 0 Then
                WhPerson = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            WhPerson = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        ' Only persons with Resignstatus, chkDeletePerson and TAP_DataTime.ckShift_Melrorel_Active
        ' equal to 1 in the login company are calculated, narrowed further by the radio-button
        ' filter.
        sqlStr = "" & _
   "  Where " & sqlStr & _
     " (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  and TAP_DataTime.ckShift_Melrorel_Active=1 " & _
    WhPerson

        sqlStr = "" & _
 LoginTime.sqlPersonName & " ,  PNT_Person.TypeProcessSalary , PNT_Person.StartDate  " & _
   LoginTime.sqlForm & _
  " INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & sqlStr & _
 "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        Num(0) = 0
        Num(1) = 0
        Num(2) = 0


        XtraProgressBar1.BarValue = 0
        Num(0) = ds_Table.Tables("Person").Rows.Count

        ' The old rows for this company, P, Y and M are deleted first, so a rerun replaces results
        ' instead of adding duplicates. A failed delete is written to the debug output and rolled
        ' back, and the loop still runs.
        cExecute = New connExecute("")
        Try
            cmdsqlStr = "" & _
             "Delete  tmp_WorkDiligentYear  Where ID_Company=" & LoginTime.ID_Company & _
             " and    P=" & Val(ccmPeriod.Text & "") & " and   Y=" & ccmYear.Value.Year & " and M =" & mccMonth.Value & "  "

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception

            Debug.WriteLine(ex.Message)
            cExecute.Rollback()
        End Try

        Dim DrNavigation As DataView

        DrNavigation = New DataView(ds_Navigation.Tables("Navigation"))


        For Each rowPerson In ds_Table.Tables("Person").Rows
            Num(1) = Num(1) + 1
            ' Shows progress as a percentage, for example person 3 of 40 gives Int(7.5) = 7. With
            ' no persons the loop body never runs, so Num(0) is never used as a divisor.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Num(1) / Num(0) * 100)
                XtraProgressBar1.TextBegin = rowPerson("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Dim j As Integer
            j = 0
            Dim SS_ As String
            SS_ = ""
            ' Resetting these for each person means a person with no time rows gets zeros, not the
            ' previous person's figures.
            num1(1) = 0
            num1(2) = 0
            num1(3) = 0
            num1(4) = 0
            num1(5) = 0
            Try
                ds_Table.Tables("T").Clear()
            Catch ex As Exception

            End Try

            ' Sums this person's TAM_TimeDay rows with TypeOT 'N' whose WorkDay lies between ccb1
            ' and ccb2 inclusive; the dates are formatted by M_Num.ConvertDate.
            sqlStr = "" & _
           "Select   Sum(LeaveI1 + LeaveD1 ) as Leave1 ,   Sum(TLeaveD) as TLD ,   Sum(TLeaveI) as TLI , Sum(C_DayInc_D) as CDI   From  TAM_TimeDay  Where  PersonID =" & rowPerson("PersonID") & " and TAM_TimeDay.TypeOT='N' and  TAM_TimeDay.WorkDay Between '" & M_Num.ConvertDate(ccb1.Value) & "' AND '" & M_Num.ConvertDate(ccb2.Value) & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "T", False)
            If ds_Table.Tables("T").Rows.Count > 0 Then

                ' num1(2) is TLD plus TLI minus Leave1, and num1(1) is Leave1. Both are divided by
                ' HP_D when TypeProcessSalary is "D", otherwise by HP_M. For example TLD 600, TLI
                ' 120, Leave1 480 and HP_D 480 give num1(2) = 0.5 and num1(1) = 1.
                num1(2) = Val(ds_Table.Tables("T").Rows(0)("TLD") & "") + Val(ds_Table.Tables("T").Rows(0)("TLI") & "")
                num1(2) = num1(2) - Val(ds_Table.Tables("T").Rows(0)("Leave1") & "")
                num1(1) = Val(ds_Table.Tables("T").Rows(0)("Leave1") & "")

                If rowPerson("TypeProcessSalary") = "D" Then
                    num1(2) = num1(2) / Companysetup.HP_D
                    num1(1) = num1(1) / Companysetup.HP_D
                Else
                    num1(2) = num1(2) / Companysetup.HP_M
                    num1(1) = num1(1) / Companysetup.HP_M
                End If
                ' Format rounds to the CkDigi pattern, and the text converts back to Double when
                ' stored.
                num1(1) = Format(num1(1), CkDigi)
                num1(2) = Format(num1(2), CkDigi)


            End If
            ' Any positive num1(2) leaves the amount at 0. Otherwise num1(1) picks the tier:
            ' exactly 0 gives Money1, above 0 up to 4 gives Money2, above 4 up to 7 gives Money3,
            ' and above 7 gives Money4. For example 1 gives Money2; a negative value matches no
            ' tier and stays 0.
            If num1(2) > 0 Then
            Else

                If num1(1) = 0 Then 'ไม่ลา
                    num1(3) = Val(Money1.Text & "")
                End If
                If num1(1) > 0 And num1(1) <= 4 Then
                    num1(3) = Val(Money2.Text & "")
                End If

                If num1(1) > 4 And num1(1) <= 7 Then
                    num1(3) = Val(Money3.Text & "")
                End If

                If num1(1) > 7 Then
                    num1(3) = Val(Money4.Text & "")
                End If
            End If

            ' Each person is inserted in a separate transaction. Any error here isn't caught, so
            ' it ends the loop and reaches Button1's Finally.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO  [tmp_WorkDiligentYear] " & _
                       "(PersonID, Y, M, P,Money_,H1,H2,H3,H4,H5,ID_Company,Note_) " & _
                       " VALUES( ?,?,?,?,?,?,?,?,?,?,?,?) "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The placeholders are positional ?, so the parameters must be added in column order:
            ' Money_ gets the tier amount, H1 gets num1(1), H2 gets num1(2), H3 to H5 get 0, and
            ' Note_ is null.
            cExecute.sqlParameter_Value("@p1", "NM", rowPerson("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))

            cExecute.sqlParameter_Value("@p5", "F", num1(3))
            cExecute.sqlParameter_Value("@p6", "F", num1(1))
            cExecute.sqlParameter_Value("@p7", "F", num1(2))

            cExecute.sqlParameter_Value("@p8", "F", 0)
            cExecute.sqlParameter_Value("@p9", "F", 0)
            cExecute.sqlParameter_Value("@p10", "F", 0)

            cExecute.sqlParameter_Value("@p11", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p12", "NV", DBNull.Value)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

            cExecute = Nothing
            ' Lets the progress bar repaint between persons while the form is disabled.
            Application.DoEvents()
        Next

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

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
    ''' Builds the same person filter as Load_DataOption. It returns "" for All, and Nothing when
    ''' the group filter is chosen with no group picked.
    ''' </summary>
    Function WH_() As String
        Dim WhPerson As String

        WhPerson = ""
        If rdb_All.Checked = True Then
            WhPerson = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Function
            If (mcc_SelectGroup.Value) > 0 Then
                WhPerson = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            WhPerson = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Return WhPerson
    End Function
    ''' <summary>
    ''' Picking a group selects the group radio, clears both range combos and rebinds them to that
    ''' group's table, for example value 3 binds to "CM3". The grid is not reloaded until a range
    ''' combo is closed.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True

        If (mcc_SelectGroup.Text = "") Then Exit Sub
        If (mcc_SelectGroup.Value) > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub ccmPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Changing the month, like changing the period, reloads the grid with the stored results for
    ''' the new selection.
    ''' </summary>
    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Applies the same year, month and period checks as Button1, then opens FrmSenTopayroll
    ''' modally with these values and Case_ 106.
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
        Dim Fr As New FrmSenTopayroll
        Fr.Y_ = ccmYear.Value
        Fr.M_ = mccMonth.Text
        Fr.P_ = ccmPeriod.Text
        Fr.Case_ = 106
        Fr.ShowDialog()


    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()

    End Sub

    Private Sub GridEX1_SelectionChanged1(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fr As New frmSetGroupDiligent
        fr.ShowDialog()

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' There is nothing to export until Load_DataOption has created this table.
        If ds_Table.Tables("tmp_WorkDiligentYear") Is Nothing Then Exit Sub
        Dim Fr As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is added to the dialog's dataset
        ' and the grid's own table stays in ds_Table.
        Fr.ds_.Tables.Add(ds_Table.Tables("tmp_WorkDiligentYear").Copy)
        Fr.gdxExport = gexPerson
        M_Num.ckTE()
        Fr.Old_DaTA_ = "Export Excel"
        Fr.New_DaTA_ = Me.Name
        Fr.ShowDialog()
        ' Disposed after the modal dialog closes; M_Num.ckTE and ckTh are called before and after
        ' it.
        Fr.Dispose()
        M_Num.ckTh()

    End Sub

    ''' <summary>
    ''' Opens frmsetSpecial modally with case_AddData set to 2.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Fr As New frmsetSpecial
        Fr.case_AddData = 2
        Fr.ShowDialog()

    End Sub
End Class
