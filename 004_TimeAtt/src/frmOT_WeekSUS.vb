''' <summary>
''' Calculates and shows a per-person incentive for a chosen year, month and period, based on runs
''' of consecutive "N" workdays whose overtime reaches a configured threshold. Cal_Week deletes that
''' period's TAP_DataChie rows. It then scans each listed person's TAM_TimeDay rows between the two
''' date pickers and inserts one result row per person holding an award count, an amount and a text
''' note. Load_DataOption reads those rows back into gexPerson, filtered by the all, group-range or
''' employee-code radio button. The threshold and the five-day and six-day amounts are stored in
''' TAM_ConfigChie: LoadConfig fills the text boxes from it, and the toolbar save in edit mode
''' writes them back. ds_Table is shared state holding lookup lists, grid data and scratch tables,
''' so each loader clears only its own named table before refilling it.
''' </summary>
Public Class frmOT_WeekSUS
    ''' <summary>
    ''' Holds the toolbar's record list in the "Navigation" table. It is kept in its own DataSet so
    ''' the whole-set Clear in LoadNavigation cannot wipe the lookup or grid tables in ds_Table.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Fills the month list and the select-group list into ds_Table.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Shared by the lookup loaders, the grid load and Cal_Week. Each of them writes to its own
    ''' table name inside it.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    '******
    Dim ds_DataLoad As New DataSet
    ''' <summary>
    ''' Receives the single TAM_SetDiligent record fetched by LoadData.
    ''' </summary>
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Toolbar mode: "A" after add, "E" after edit, "" after cancel. The save button chooses its
    ''' action from this value.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    ''' <summary>
    ''' The ID last passed to LoadData. Delete and save-edit use it as the current record.
    ''' </summary>
    Dim tmpID As String

    ''' <summary>
    ''' Used only by Load_DataOption for the grid query.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Stays False until SetEmp has bound the two employee-code combos. frmDiligent_Load resets it.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Attaches one shared handler to the three radio buttons and the four range combos, so any
    ''' change reloads the grid. frmDiligent_Load calls it once. A second call would attach the
    ''' handlers again and reload twice per event.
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
        ' Closing a range combo also checks the radio button for that range, so the reload applies
        ' the chosen range without a separate click on the radio.
        Dim c As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case c.Name
            Case "mccE_Cm1", "mccS_Cm1" : rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp" : rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Rebuilds the gexPerson grid from the stored TAP_DataChie results for the selected period,
    ''' year and month, adding the extra filter chosen by the radio buttons.
    ''' </summary>
    Sub Load_DataOption()
        ' F is the extra WHERE fragment. If no radio is checked it stays Nothing, which VB
        ' concatenates as an empty string, so the query is then unfiltered.
        Dim F As String
        If rdb_All.Checked = True Then F = ""

        If rdb_Cm1.Checked = True Then
            ' When the group range is chosen but no group is picked, the routine exits and leaves
            ' the grid unchanged.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' The group value picks which PNT_Person.CmbNID column gets the range. For
                ' example, group 3 with start 10 and end 20 gives " and (PNT_Person.Cmb3ID between
                ' 10 and 20) ". Val turns an empty combo into 0.
                F = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Codes are compared as text. Single quotes are doubled so that a code containing one
            ' stays inside the SQL literal.
            F = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        ' Tables(name) returns Nothing until that table has been loaded once, so Clear throws on
        ' first use and the empty Catch ignores it. FileSystem.Reset closes files opened through
        ' the VB FileOpen functions and does not touch the DataSet.
        Try
            ds_Table.Tables("Person").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TAP_ TAP_DataChie").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' The period, year and month sit in the ON clause, so only people with a result row for
        ' that period appear. LoginTime.L_Wh comes before F because F starts with " and ".
        sqlStr = "SELECT " & LoginTime.sqlPersonName & ",PNT_Person.StartDate," & _
        " PNT_Person.PassDate,TAP_DataChie.* " & LoginTime.sqlForm & _
        "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID" & _
         " and   TAP_DataChie.Period_ =" & Val(ccmPeriod.Text & "") & _
         " and   TAP_DataChie.Year_=" & ccmYear.Value.Year & _
         " and TAP_DataChie.Month_ =" & Val(mccMonth.Value & "") & _
         ")   " & LoginTime.L_Wh & "  " & F & "   Order by PNT_Person.PersonCode "
        ' This table name must match the one used by SetDataBinding below.
        da_.GetDataset(ds_Table, sqlStr, "TAP_ TAP_DataChie", False)

        gexPerson.SetDataBinding(ds_Table, "TAP_ TAP_DataChie")

    End Sub

    ''' <summary>
    ''' Fills the filter lookups: employee codes into Rdb_IDEmp (bound later by SetEmp) and distinct
    ''' values into CM1 to CM6. Only CM1 is bound here. mcc_SelectGroup_CloseUp later rebinds the
    ''' range combos to "CM" plus the group value, so only values 1 to 6 name a loaded table.
    ''' </summary>
    Sub Load_DataSelect()

        '*********************************รหัสพนักงาน*****************
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        '************************cm1 cm*****************
        Try
            ds_Table.Tables("CM1").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        '*************************************************
        Try
            ds_Table.Tables("CM3").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)



        ' The group selector is bound after the CM tables exist. Diligent runs last so the grid
        ' drop-down gets its list.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        Diligent()


    End Sub

    ''' <summary>
    ''' Loads the company's TAM_SetDiligent names and IDs into "Diligent" and binds them to the
    ''' first drop-down of gexPerson.
    ''' </summary>
    Sub Diligent()

        Try
            ds_Table.Tables("Diligent").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try


        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & " Order by Diligent_Name"
        da_Table.GetDataset(ds_Table, sqlStr, "Diligent", False)
        '********************************************************
        CType(gexPerson.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "Diligent")
    End Sub

    ''' <summary>
    ''' Reloads the company's TAM_SetDiligent list for toolbar navigation and shows its row count in
    ''' StatusBarPanel5.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & " Order by Diligent_Name"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        '********************************************************
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub

    ''' <summary>
    ''' Loads the record at the current navigation position. When the list is empty it passes "",
    ''' which Val turns into 0, so LoadData then queries ID_Diligent=0 and tmpID becomes "".
    ''' </summary>
    Sub CkloadData()
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            LoadData("")
        End If
    End Sub

    ''' <summary>
    ''' Fetches one TAM_SetDiligent record into ds_DataLoad and remembers its ID in tmpID. No field
    ''' is copied to a control.
    ''' </summary>
    Sub LoadData(ByVal ID As String)
        ds_DataLoad.Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)

        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
        End If
        tmpID = ID

    End Sub

    ''' <summary>
    ''' Dispatches by button Tag: 1 add, 2 edit, 3 delete, 4 save, 5 cancel, 6 to 9 first, previous,
    ''' next and last, 13 close. Tags 10 to 12 do nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        Select Case e.Button.Tag
            Case 1
                ' Add mode: ToolsBarADE sets the toolbar state, and CkAED "A" makes the next save
                ' call Data_SaveAdd.
                ToolsBarADE(tlbMenubar, mDBType.Add, "")
                CkAED = "A" : ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม

            Case 2
                ' Edit mode: the toolbar flags are switched and CkAED becomes "E", so the next
                ' save writes the three text boxes back through Data_SaveEdit.
                SetToolsBar(tlbMenubar, False, False, False, _
         True, True, False, False, False, _
        False, False, False, False, True, "")

                CkAED = "E" : ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข

            Case 3

                ' Delete needs at least one navigation row, and its confirmation defaults to No.
                ' After a successful delete, the current row is removed from the bound list and
                ' AcceptChanges stops it counting as a pending change. The record now at that
                ' position is then loaded.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

                    If Data_Delete(tmpID) Then
                        BindingContext(ds_Navigation, "Navigation").RemoveAt(BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                End If

            Case 4
                ' The completion message shows after either save, and also when CkAED is "" and
                ' nothing was saved.
                If CkAED = "A" Then Data_SaveAdd() : Me.ckAdd = True
                If CkAED = "E" Then Data_SaveEdit(tmpID) : Me.ckEdit = False
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Case 5
                ' Cancel restores the normal toolbar, clears the mode flags and reloads the
                ' navigation list from the database.
                SetToolsBar(tlbMenubar, False, True, _
                False, False, False, False, False, False, _
               False, False, False, False, True, "")
                CkAED = "" : Me.ckEdit = False : Me.ckAdd = False
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ

            Case 6
                ' Each move shifts the binding position of "Navigation", then CkloadData loads the
                ' record now current.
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

    ''' <summary>
    ''' Deletes the TAM_SetDiligent row with the given ID and returns True, which lets the toolbar
    ''' drop the row from the navigation list.
    ''' </summary>
    Function Data_Delete(ByVal id As String) As Boolean
        cExecute = New connExecute("")
        '---Delete-----
        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=" & id

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Updates the company's TAM_ConfigChie row: L1 from txtot (the OT threshold Cal_Week compares
    ''' against), L2 from txt5week and L3 from txt6week, inside one transaction.
    ''' </summary>
    Function Data_SaveEdit(ByVal id As String) As Boolean
        cExecute = New connExecute("")
        cExecute.BeginTransaction()

        '---Update-----

        cmdsqlStr = "UPdate TAM_ConfigChie SET   L1=?   ,L2=?  ,L3=? " & _
        "  Where  CompanyID=" & LoginTime.ID_Company
        cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()

        ' The ? placeholders are positional, so the parameters must be added in L1, L2, L3 order.
        ' Val turns a blank box into 0.
        cExecute.sqlParameter_Value("@p1", "I", Val(txtot.Text))
        cExecute.sqlParameter_Value("@p2", "I", Val(txt5week.Text))
        cExecute.sqlParameter_Value("@p3", "I", Val(txt6week.Text))

        cExecute.Transaction()

        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing
    End Function

    Function Data_SaveAdd() As Boolean

    End Function

    ''' <summary>
    ''' Binds both employee-code combos to Rdb_IDEmp the first time either combo is clicked, then
    ''' sets ckcomboEmp so later clicks skip the rebinding. Load_DataSelect must already have loaded
    ''' Rdb_IDEmp.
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
        SetEmp()

    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()

    End Sub

    ''' <summary>
    ''' Runs in this order: navigation list and current record, date pickers and year set to today,
    ''' month list, normal toolbar, handlers, lookup lists, and finally LoadConfig, which fills the
    ''' boxes Cal_Week reads.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadNavigation()
        CkloadData()
        ccb2.Value = Now : ccb1.Value = Now
        ccmYear.Value = Now
        ' The month selected here becomes Month_ in both the grid query and the calculation.
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        SetToolsBar(tlbMenubar, False, True, _
             False, False, False, False, False, False, _
            False, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ

        setOptinClick()
        Load_DataSelect()
        LoadConfig()
    End Sub

    ''' <summary>
    ''' Starts the calculation after a confirmation that defaults to No, and only when month and
    ''' period are filled. Finally re-enables the form even if Cal_Week throws. The grid reload and
    ''' the hiding of xgp1 and xgp2 happen only when it returns normally.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        If mccMonth.Text.Trim = "" Then Exit Sub
        If ccmPeriod.Text.Trim = "" Then Exit Sub
        xgp1.Visible = True : xgp2.Visible = True
        ' Refresh paints the newly shown panels before the form is disabled for the long loop.
        Me.Refresh()
        Me.Enabled = False
        Try
            Cal_Week()
        Finally
            Me.Enabled = True
        End Try
        Load_DataOption()
        xgp1.Visible = False : xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Counts, per person, runs of consecutive "N" days whose OTH1 to OTH5 total reaches txtot. A
    ''' run ending at exactly five pays txt5week, and each run reaching six pays txt6week. Sum(1)
    ''' counts awards, Sum(2) totals the amount, and m collects one note per award.
    ''' </summary>
    Sub Cal_Week()
        Dim StartDate, EndDate As Date
        Dim R_Person, R_DataTime As DataRow
        Dim day As Integer
        Dim Sum(2) As Double
        Try
            ds_Table.Tables("Person").Clear() : Microsoft.VisualBasic.FileSystem.Reset()
        Catch ex As Exception
        End Try

        ' Selects people who have TAP_DataTime rows with CutOTAgility=1, Resignstatus and
        ' chkDeletePerson equal to 1, and the login company.
        sqlStr = "  Where ( TAP_DataTime.CutOTAgility=1 )  and    (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  "
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.StartDate" & LoginTime.sqlForm & "" & _
                " INNER JOIN  TAP_DataTime ON " & _
                 " PNT_Person.PersonID =  TAP_DataTime.PersonID " & sqlStr & "" & _
                "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Dim Data(2) As Long
        Data(0) = 0 : Data(1) = 0 : Data(2) = 0
        XtraProgressBar1.BarValue = 0
        ' Data(0) is the person count and Data(1) the running index. For example, the 3rd of 12
        ' people sets the bar to Int(3/12*100)=25. The loop body only runs when rows exist, so
        ' Data(0) is never 0 there.
        Data(0) = ds_Table.Tables("Person").Rows.Count

        cExecute = New connExecute("")
        Try
            ' Old results for this period, year and month are deleted in their own committed
            ' transaction. If that fails, the error is shown and the routine leaves before any
            ' insert.
            cmdsqlStr = "Delete TAP_DataChie  Where  Period_ =" & Val(ccmPeriod.Text & "") & _
            " and   Year_=" & ccmYear.Value.Year & _
            " and Month_ =" & mccMonth.Value & "  "
            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim sql, dfSql As String
        sql = ""
        For Each R_Person In ds_Table.Tables("Person").Rows
            Data(1) += 1
            '**********************
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Data(1) / Data(0) * 100)
                XtraProgressBar1.TextBegin = R_Person("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            '***********************

            Sum(2) = 0
            ' Sum(1) and the note m start empty for each person, as Sum(2) does.
            Sum(1) = 0
            Dim m As String = ""
            ' Every person uses the same range from ccb1 to ccb2. ckR(1) starts at ccb1 as the run
            ' start for the note until a first qualifying day replaces it.
            StartDate = ccb1.Value
            EndDate = ccb2.Value
            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception
            End Try
            dfSql = " and  (TAM_TimeDay.WorkDay between '" & ConvertDate(StartDate) & "' and '" & ConvertDate(EndDate) & "') "
            ' Loads this person's TAM_TimeDay rows in the range. The run counting below follows
            ' the order in which these rows are returned.
            sqlStr = "SELECT  *  From TAM_TimeDay Where Personid=" & R_Person("personID") & "" & dfSql & ""
            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
            day = 0
            Dim ckR(2) As String
            ckR(1) = Format(ccb1.Value, "dd/MMM/yyyy")
            For Each R_DataTime In ds_Table.Tables("ckLeave").Rows
                ' A day whose TypeOT is not "N" ends the current run. A run of exactly five pays
                ' txt5week, noted from the run start to this day. Any other length is dropped.
                If R_DataTime("TypeOT") <> "N" Then
                    If day = 5 Then
                        Sum(1) += 1
                        Sum(2) += Val(txt5week.Text & "")
                        m = m & "(" & ckR(1) & "-" & Format(R_DataTime("WorkDay"), "dd/MMM/yyyy") & "=5 วัน ," & Val(txt5week.Text & "") & " บาท)"
                    End If
                    day = 0
                End If

                If R_DataTime("TypeOT") = "N" Then
                    ' An "N" day extends the run only when its five OT columns reach txtot. A
                    ' short "N" day ends the run exactly as a non-"N" day does.
                    If (R_DataTime("OTH1") + R_DataTime("OTH2") + R_DataTime("OTH3") + R_DataTime("OTH4") + R_DataTime("OTH5")) >= Val(txtot.Text) Then
                        day += 1
                        ' The first day of a run becomes the start date shown in the note.
                        If day = 1 Then ckR(1) = Format(R_DataTime("WorkDay"), "dd/MMM/yyyy")
                    Else
                        If day = 5 Then
                            Sum(1) += 1
                            Sum(2) += Val(txt5week.Text & "")
                            m = m & "(" & ckR(1) & "-" & Format(R_DataTime("WorkDay"), "dd/MMM/yyyy") & "=5 วัน ," & Val(txt5week.Text & "") & " บาท)"
                        End If
                        day = 0
                    End If
                End If


                ' Six days pay txt6week at once and start a new run, so no run counts past six.
                ' Example with txtot 2, txt5week 100 and txt6week 200: twelve qualifying days in a
                ' row give Sum(1)=2 and Sum(2)=400, while five qualifying days then a short one
                ' give 1 and 100.
                If day = 6 Then
                    Sum(1) += 1
                    Sum(2) += Val(txt6week.Text & "")
                    m = m & "(" & ckR(1) & "-" & Format(R_DataTime("WorkDay"), "dd/MMM/yyyy") & "=6 วัน ," & Val(txt6week.Text & "") & " บาท)"
                    day = 0
                End If

                ' Reaching the ccb2 date pays a five-day run that is still open. This check comes
                ' after the six-day check, so a sixth day falling on ccb2 pays the six-day amount.
                ' A shorter run at the end pays nothing.
                If ccb2.Value.Date = R_DataTime("WorkDay") Then
                    If day = 5 Then
                        Sum(1) += 1
                        Sum(2) += Val(txt5week.Text & "")
                        m = m & "(" & ckR(1) & "-" & Format(R_DataTime("WorkDay"), "dd/MMM/yyyy") & "=5 วัน ," & Val(txt5week.Text & "") & " บาท)"
                    End If
                    day = 0
                End If

            Next
            '*******************************************************************
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            Try
            ' A result row is inserted for every person, even with no award (0, 0 and an empty
            ' note). Each insert has its own transaction, so a failure rolls back only that person
            ' and the loop moves on without a message.
            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_,Total_,DisCount_total,Note_)  " & _
           "VALUES(?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' The values fill the ? placeholders in column order: PersonID, Year_, Month_,
            ' Period_, then Total_ = Sum(2), DisCount_total = Sum(1) and Note_ = m.
            cExecute.sqlParameter_Value("@p1", "NM", R_Person("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "F", Sum(2))
            cExecute.sqlParameter_Value("@p6", "I", Sum(1))
            cExecute.sqlParameter_Value("@p7", "NV", m)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' DoEvents lets the progress bar repaint between people while the form is disabled.
            Application.DoEvents()
            '*****************************************************************
        Next
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New frmSetGroupDiligent
        f.ShowDialog()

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
    ''' Builds the same filter fragment as Load_DataOption and returns it. It returns "" with no
    ''' radio checked, and Nothing when the group range is chosen without a group.
    ''' </summary>
    Function WH_() As String
        Dim F As String : F = ""
        If rdb_All.Checked = True Then F = ""

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Function
            If mcc_SelectGroup.Value > 0 Then
                F = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "

            End If
        End If
        If rdb_IDEmp.Checked = True Then
            F = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Return F
    End Function
    ''' <summary>
    ''' Closing the group selector switches to the group-range filter. A positive value clears both
    ''' range combos and rebinds them to the matching table; for example, value 4 binds both to
    ''' "CM4".
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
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
    ''' Loads the company's TAM_ConfigChie row into txtot, txt5week and txt6week. Errors while
    ''' reading are swallowed, which can leave the boxes partly filled. If the company has no row,
    ''' one holding only CompanyID is inserted so Data_SaveEdit's UPDATE has a row to change, and
    ''' the boxes keep their current text.
    ''' </summary>
    Sub LoadConfig()

        Dim R As DataRow
        Try
            ds_Table.Tables("TAM_ConfigChie").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT   *  From TAM_ConfigChie  Where CompanyID= " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigChie", False)
        '***************************************
        If ds_Table.Tables("TAM_ConfigChie").Rows.Count > 0 Then

            R = ds_Table.Tables("TAM_ConfigChie").Rows(0)
            Try
                txtot.Text = R("L1") & ""
                txt5week.Text = R("L2") & ""
                txt6week.Text = R("L3") & ""

            Catch ex As Exception
            End Try

        Else
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO  TAM_ConfigChie(CompanyID)  " & _
            "VALUES(?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Changing the period or the month reloads the grid for the new selection.
    ''' </summary>
    Private Sub ccmPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Opens FrmSenTopayroll for the selected year, month text and period with Case_ 25. Nothing
    ''' opens unless month and period are filled.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim F As New FrmSenTopayroll
        If mccMonth.Text = "" Then Exit Sub
        If ccmPeriod.Text = "" Then Exit Sub
        F.Y_ = ccmYear.Value : F.M_ = mccMonth.Text : F.P_ = ccmPeriod.Text : F.Case_ = 25
        F.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens FrmReport with the report name set in rpt_Name.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim F As New FrmReport
        F.rpt_Name = Report_Name.รายงานเงินจูงใจ

        F.ShowDialog()

    End Sub
End Class
