' Keeps a per-shift rate table and uses it to price each selected person's shortfall of credited
' hours against the shift's set hours for one year, month and period. On load, Load_DataSelect
' fills the filter combos and calls TAM_ConfigGalravan. That call seeds 61 zero-rate rows,
' WorkingH 0 to 60, for any shift template that has none, so LoadNavigation finds them when it
' binds every rate row to GridEX1. Button1 runs Cal, which replaces the Tmp_WorkLoss rows for the
' chosen year, month and period, looking rates up in ds_Navigation rather than the database.
' Load_DataOption then reads those rows back through the same person filter that Cal used.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports System.Drawing.Printing
Imports System.Math
''' <summary>
''' This screen calculates target money per person for a year, month and period from hours worked
''' against the shift's required hours. The first tab shows results stored in Tmp_WorkLoss. The
''' second tab edits the per-shift rate table TAM_ConfigGalravan, which is also the source of rates for
''' Cal.
''' </summary>
Public Class frmCal_galravan
    ''' <summary>
    ''' Holds the rate rows shown in GridEX1. da_Navigation fills it and writes grid edits back
    ''' through Update, and Cal reads its rates from this same table.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared dataset holding many named tables: Person, Tmp_WorkLoss, Rdb_IDEmp, CM1 to CM6,
    ''' TAM_SelectGroup, TAM_Month, TAM_Shifttemplate, TAM_ConfigGalravan and T. Several controls
    ''' bind to these tables at once.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    Dim ds_TAM_ConfigGalravan As New DataSet
    Dim da_TAM_ConfigGalravan As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' The toolbar sets this to "A", "E" or "". Save acts only on "E".
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    Dim tmpID As String
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Stays False until SetEmp binds the employee range combos, so they are bound once, on first
    ''' click.
    ''' </summary>
    Dim ckcomboEmp As Boolean

#Region "button optin"

    ''' <summary>
    ''' Routes every filter radio button and range-combo close-up to one refresh path. Load calls it
    ''' once; calling it again would attach each handler a second time and refresh twice per event.
    ''' </summary>
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub
    ''' <summary>
    ''' Picks the filter mode from the combo's name, so choosing a range endpoint also selects its
    ''' mode. Any other name leaves the mode as it is. Either way the results are reloaded.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim rdb_Cm As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        rdb_Cm = sender
        Select Case rdb_Cm.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
            Case Else
        End Select
        Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the person filter fragment, then reloads Tmp_WorkLoss for the selected year, month
    ''' and period. For group mode, a group value of 3 with a range of 10 to 20 gives " and
    ''' (PNT_Person.Cmb3ID between 10 and 20) ". Val turns an empty endpoint into 0.
    ''' </summary>
    Sub Load_DataOption()
        Dim sqlOption As String
        Dim sqlExit As Boolean
        If rdb_All.Checked = True Then sqlOption = ""
        If rdb_Cm1.Checked = True Then
            sqlExit = False
            ' With group mode and no group chosen, this exits before anything is cleared, so the
            ' grid keeps its previous results.
            If Trim(Me.mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If Me.mcc_SelectGroup.Value > 0 Then
                sqlOption = " and (PNT_Person.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") "
            End If
        End If
        ' Quotes are doubled so a code holding an apostrophe stays inside the literal. BETWEEN
        ' compares text here, so "A10" sorts before "A9".
        If rdb_IDEmp.Checked = True Then sqlOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "

        ' On the first call the table does not exist yet, so Tables returns Nothing and the empty
        ' Catch absorbs the exception.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Tmp_WorkLoss").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' The inner join on P, Y and M restricts rows to the period, year and month in the
        ' controls. sqlOption begins with "and", so it is appended after the LoginTime.L_Wh
        ' fragment.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,Tmp_WorkLoss.*  ,1 as ck  " & LoginTime.sqlForm & _
                 "  INNER JOIN  Tmp_WorkLoss ON (PNT_Person.PersonID =  Tmp_WorkLoss.PersonID and   Tmp_WorkLoss.P =" & Val(Me.ccmPeriod.Text & "") & " and   Tmp_WorkLoss.Y=" & Me.ccmYear.Value.Year & "" & _
                 " and Tmp_WorkLoss.M =" & Val(Me.mccMonth.Value & "") & ")   " & LoginTime.L_Wh & _
                 "  " & sqlOption & _
                 "   Order by PNT_Person.PersonCode "
        da_.GetDataset(ds_Table, sqlStr, "Tmp_WorkLoss", False)
        gexPerson.SetDataBinding(ds_Table, "Tmp_WorkLoss")

    End Sub
    ''' <summary>
    ''' Loads the person list used by the code-range combos and one distinct-value table for each
    ''' grouping level CM1 to CM6. Only CM1 is bound at first; mcc_SelectGroup_CloseUp rebinds the
    ''' range combos to the level chosen. It finishes by seeding the rate table, so this must run
    ''' before LoadNavigation.
    ''' </summary>
    Sub Load_DataSelect()

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        'Startcm1
        '--------------------------------
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        '--------------------------------
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        '--------------------------------
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '--------------------------------
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        '--------------------------------
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '--------------------------------
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        '--------------------------------
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        TAM_ConfigGalravan()
    End Sub
    ''' <summary>
    ''' Both grids use this company's shift templates as the lookup source for their
    ''' ID_Shifttemplate dropdowns.
    ''' </summary>
    Sub Load_TAM_Shifttemplate()

        Try
            ds_Table.Tables("TAM_Shifttemplate").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_Shifttemplate Where Id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shifttemplate", False)
    End Sub
    ''' <summary>
    ''' Queries each template's rate rows and inserts a full 0 to 60 set only when none exist, so a
    ''' template that already has even one row is not topped up. The TAM_ConfigGalravan table in
    ''' ds_Table is refilled per template and is only used for this count.
    ''' </summary>
    Sub TAM_ConfigGalravan()
        Load_TAM_Shifttemplate()
        CType(GridEX1.DropDowns(0), GridEX).SetDataBinding(ds_Table, "TAM_Shifttemplate")
        CType(gexPerson.DropDowns(0), GridEX).SetDataBinding(ds_Table, "TAM_Shifttemplate")
        For Each dr0 As DataRow In ds_Table.Tables("TAM_Shifttemplate").Rows
            Try
                ds_Table.Tables("TAM_ConfigGalravan").Clear()
            Catch ex As Exception
            End Try
            sqlStr = " Select *  From TAM_ConfigGalravan Where   ID_company =" & LoginTime.ID_Company & "" & _
                                             "   and ID_Shifttemplate = " & dr0.Item("ID_Shifttemplate")

            da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigGalravan", False)

            If ds_Table.Tables("TAM_ConfigGalravan").Rows.Count = 0 Then
                ' 0 To 60 inclusive gives 61 rows. This matches the WorkingH limit Cal checks
                ' before it looks up a rate.
                For i As Integer = 0 To 60
                    Try

                        ' Each hour is inserted in its own transaction. When an insert throws, the
                        ' Catch skips that hour and the loop carries on with the next.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The ? placeholders are positional, so the three parameters must be added
                        ' in column order: company, hours, template.
                        cmdsqlStr = " INSERT INTO  TAM_ConfigGalravan(ID_company,WorkingH,StandBaht,MaxBaht,ID_Shifttemplate)  VALUES(?,?,0,0,?)"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                        cExecute.sqlParameter_Value("@p2", "F", i)
                        cExecute.sqlParameter_Value("@p3", "NM", dr0.Item("ID_Shifttemplate"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                        cExecute = Nothing

                    Catch ex As Exception
                    End Try
                Next i
            End If

        Next dr0

    End Sub
    ''' <summary>
    ''' Loads every template's rates for the company in one table, ordered only by WorkingH. The
    ''' rows therefore interleave: WorkingH 0 for each template comes first, then WorkingH 1 for
    ''' each template, and so on.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()

        sqlStr = " Select *  From TAM_ConfigGalravan Where  ID_company =" & LoginTime.ID_Company & "  Order by WorkingH"


        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)


        ' The status bar shows the total rate rows across all templates, for example 122 for two
        ' seeded templates.
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
        GridEX1.SetDataBinding(ds_Navigation, "Navigation")

    End Sub
    Sub CkloadData()

    End Sub
    Sub LoadData(ByVal ID As String)


    End Sub
    ''' <summary>
    ''' The buttons are told apart by Tag: 1 add, 2 edit, 3 delete, 4 save, 5 cancel, 6 to 9
    ''' navigation and 13 close. Tags 10 to 12 do nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            '************************ Add
            Case 1
                ToolsBarADE(tlbMenubar, mDBType.Add, "")
                CkAED = "A"
                ckAdd = False : StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
                '************************ Edit
            Case 2
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                ' Only the two rate columns become editable; WorkingH and the template stay
                ' read-only.
                GridEX1.Tables(0).Columns("StandBaht").EditType = EditType.TextBox
                GridEX1.Tables(0).Columns("MaxBaht").EditType = EditType.TextBox
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
                '************************ delete
            Case 3
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                    If Data_Delete(tmpID) = True Then
                        Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                End If
                '*********************** Save
            Case 4
                ' Only edit mode saves anything. The completion message appears unless that save fails.
                If CkAED = "E" Then
                    If Data_SaveEdit() = False Then Exit Sub
                    ckEdit = False
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                '*********************** Cancel
            Case 5
                ' Cancel makes the rate columns read-only again and reloads from the database. Any
                ' grid edits not yet saved are dropped, because LoadNavigation clears
                ' ds_Navigation.
                SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = "" : ckEdit = False : ckAdd = False
                GridEX1.Tables(0).Columns("StandBaht").EditType = EditType.NoEdit
                GridEX1.Tables(0).Columns("MaxBaht").EditType = EditType.NoEdit
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ
                '**************** Move First 
            Case 6
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
                '**************** Move Previous 
            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
                '**************** Move Next 
            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
                '************** Move Last
            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
            Case Else
        End Select
    End Sub

    Function Data_Delete(ByVal id As String) As Boolean
    End Function
    Sub ClearTextBox()
    End Sub
    Sub ConVText_Shift(ByVal dr As DataRow)


    End Sub
    ''' <summary>
    ''' UpdateData first commits the cell still being edited into ds_Navigation, so the last change
    ''' is included in the Update. Any exception during Update returns False, which leaves the form
    ''' in edit mode without the completion message.
    ''' </summary>
    Function Data_SaveEdit() As Boolean
        GridEX1.UpdateData()
        Try
            da_Navigation.Update(ds_Navigation, "Navigation")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Function Data_SaveAdd() As Boolean


    End Function
    ''' <summary>
    ''' Binds the employee combos on first click instead of at load. DoEvents lets pending window
    ''' messages run before the bind.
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
        SetEmp()
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
    ''' <summary>
    ''' Order matters here. TAM_Month must be loaded before mccMonth binds to it, and
    ''' Load_DataSelect seeds the rate rows before LoadNavigation reads them, so a new template's 61
    ''' rows appear on first display.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False

        CkloadData()

        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ

        setOptinClick()
        Load_DataSelect()

        LoadNavigation()

        ' The group column captions come from the company's label settings in LoginTime.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3


    End Sub

#End Region
    ''' <summary>
    ''' Year, month and period must all be chosen before Cal runs. The form is disabled during Cal,
    ''' and Finally re-enables it even when Cal throws; in that case the exception propagates and
    ''' the reload and panel hiding below are skipped.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ccmYear.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
            Exit Sub
        End If
        If Me.mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน,
                                MessageBoxButtons.YesNo, MessageBoxIcon.Stop,
                                MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()

        Me.Enabled = False
        Try
            Cal()
        Finally
            Me.Enabled = True
        End Try

        Load_DataOption()
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' For each matching person, Cal sums attendance in the ccb1 to ccb2 range and turns it into
    ''' hours. It subtracts those hours from the template's setHour, looks up the rate for the
    ''' whole-hour shortfall and inserts one Tmp_WorkLoss row. First it deletes the rows for the
    ''' same company, year, month and period.
    ''' </summary>
    Sub Cal()

        Dim CkOption As Boolean
        Dim lent, lenrw(2) As Long
        Dim DateTmp(3) As Date
        DateTmp(1) = ccb1.Value
        DateTmp(2) = ccb2.Value
        Dim dblTmp(10) As Double
        Dim MoneyValue As Double
        Dim TmpWHR As String

        Dim dr, dr2 As DataRow


        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = ""
        ' Period n selects people whose PRT_DataPay.Periodn flag is 1. Any other period text adds
        ' no period condition at all.
        If ccmPeriod.Text = "1" Then sqlStr = " (PRT_DataPay.Period1 = 1) and "
        If ccmPeriod.Text = "2" Then sqlStr = " (PRT_DataPay.Period2 = 1) and "
        If ccmPeriod.Text = "3" Then sqlStr = " (PRT_DataPay.Period3 = 1) and "
        If ccmPeriod.Text = "4" Then sqlStr = " (PRT_DataPay.Period4 = 1) and "
        If ccmPeriod.Text = "5" Then sqlStr = " (PRT_DataPay.Period5 = 1) and "

        Dim sqlOption As String
        Dim sqlExit As Boolean
        If rdb_All.Checked = True Then sqlOption = ""
        If rdb_Cm1.Checked = True Then
            sqlExit = False
            ' With group mode and no group chosen, Cal exits before the delete below, so the
            ' stored results stay unchanged.
            If Trim(Me.mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If Me.mcc_SelectGroup.Value > 0 Then
                sqlOption = " and (PNT_Person.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then sqlOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "

        ' Only people with Resignstatus = 1 and chkDeletePerson = 1 in the current company are
        ' kept, plus the option filter.
        sqlStr = "  Where " & sqlStr & _
                          " (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")  " & sqlOption

        '-------------------------------------------------------
        sqlStr = LoginTime.sqlPersonName & " , PNM_Cmb3.Cmb3ID , PNT_Person.StartDate ,TAP_DataTime.ID_Shifttemplate ,TAM_Shifttemplate.setHour  " & LoginTime.sqlForm & _
                 " INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID  " & _
                 "INNER JOIN TAM_SETService ON PNT_Person.PersonID = TAM_SETService.PersonID  " & _
                 "  INNER Join TAP_DataTime ON  PNT_Person.PersonID = TAP_DataTime.PersonID" & _
                 " INNER JOIN  TAM_Shifttemplate ON TAP_DataTime.ID_Shifttemplate = TAM_Shifttemplate.ID_Shifttemplate " & _
                 sqlStr & "  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        lenrw(0) = 0
        lenrw(1) = 0
        lenrw(2) = 0
        XtraProgressBar1.BarValue = 0
        lenrw(0) = ds_Table.Tables("Person").Rows.Count
        cExecute = New connExecute("")

        Try
            ' The delete ignores the person filter, so a run limited to a group or code range also
            ' removes stored results for people outside it. When the delete fails it is rolled
            ' back and the inserts still go ahead.
            cmdsqlStr = "Delete  Tmp_WorkLoss  Where  ID_Company=" & LoginTime.ID_Company & " and    P=" & Val(Me.ccmPeriod.Text & "") & " and   Y=" & Me.ccmYear.Value.Year & "" & _
                        " and M =" & Me.mccMonth.Value & "  "

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' vDt is a view over the rate grid's data; its RowFilter is reset for each person.
        Dim vDt As New DataView(ds_Navigation.Tables("Navigation"))

        For Each dr In ds_Table.Tables("Person").Rows

            ' MoneyValue carries the template's setHour, the hours the shift requires, which is
            ' stored in H1.
            MoneyValue = Val(dr.Item("setHour") & "")
            lenrw(1) = lenrw(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' With 8 people, the third gives Int(3 / 8 * 100) = 37. The division only runs
                ' inside the loop, so lenrw(0) is at least 1.
                XtraProgressBar1.BarValue = (Int(lenrw(1) / lenrw(0) * 100))
                XtraProgressBar1.TextBegin = dr.Item("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Try
                ds_Table.Tables("T").Clear()
            Catch ex As Exception
            End Try
            ' Sums only rows with TypeOT 'N' whose WorkDay falls in the inclusive range. An
            ' aggregate without GROUP BY always returns one row, with NULL sums when nothing
            ' matches; Val turns those into 0.
            sqlStr = "Select sum(Late_TimeIn) as LT,Sum(Beforce_TimeOut) as LB ,Sum(OTH1+OTH2+OTH3+OTH4+OTH5+OTH6) as OT, Sum(TLeaveI) as TLI , Sum(C_DayInc_D) as CDI" & _
                     "     From  TAM_TimeDay  Where  PersonID =" & dr.Item("PersonID") & " and TAM_TimeDay.TypeOT='N'" & _
                     " and  TAM_TimeDay.WorkDay Between '" & ConvertDate(ccb1.Value) & "' AND '" & ConvertDate(ccb2.Value) & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "T", False)


            dblTmp(1) = 0
            dblTmp(2) = 0
            dblTmp(3) = 0
            dblTmp(4) = 0
            dblTmp(5) = 0
            If ds_Table.Tables("T").Rows.Count > 0 Then
                ' Credited time is CDI minus LT, LB and TLI, divided by 60 and rounded by the
                ' CkDigi format. For example, 9600 - 30 - 15 - 120 = 9435, and 9435 / 60 = 157.25.
                dblTmp(2) = Val(ds_Table.Tables("T").Rows(0).Item("CDI") & "")
                dblTmp(2) = dblTmp(2) - Val(ds_Table.Tables("T").Rows(0).Item("LT") & "")
                dblTmp(2) = dblTmp(2) - Val(ds_Table.Tables("T").Rows(0).Item("LB") & "")
                dblTmp(2) = dblTmp(2) - Val(ds_Table.Tables("T").Rows(0).Item("TLI") & "")
                dblTmp(2) = Format(Val(dblTmp(2) & "") / 60, CkDigi)

                ' The six OT columns are summed the same way, and H4 is credited hours plus
                ' overtime, so overtime reduces the shortfall.
                dblTmp(3) = Format(Val(ds_Table.Tables("T").Rows(0).Item("OT") & "") / 60, CkDigi)
                dblTmp(4) = dblTmp(2) + dblTmp(3)

            End If
            ' The shortfall is setHour minus H4, and it never goes below 0. With setHour 160 and
            ' H4 158.75 it is 1.25; with H4 above 160 it is 0.
            dblTmp(5) = Val(MoneyValue & "") - dblTmp(4)
            If dblTmp(5) < 0 Then dblTmp(5) = 0

            ' The rate table only holds WorkingH 0 to 60, seeded by TAM_ConfigGalravan. A shortfall
            ' above 60 keeps a rate of 0.
            If dblTmp(5) <= 60 Then
                ' Floor puts 1.25 and 1.9 on the same WorkingH 1 row for this person's template.
                ' When no row matches, Money_ stays 0 because dblTmp(1) was reset above.
                vDt.RowFilter = "WorkingH=" & Floor(dblTmp(5)) & " and ID_Shifttemplate = " & dr.Item("ID_Shifttemplate")
                If vDt.Count > 0 Then
                    If R1.Checked = True Then dblTmp(1) = Val(vDt(0)("StandBaht") & "")
                    If R2.Checked = True Then dblTmp(1) = Val(vDt(0)("MaxBaht") & "")
                End If
            End If
            '_____________________
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Columns H1 to H5 take setHour, credited hours, overtime, their total and the
            ' shortfall. Money_ takes the rate looked up, and Rate_ records which rate column was
            ' used. Each person is committed separately.
            cmdsqlStr = " INSERT INTO  [Tmp_WorkLoss] (PersonID, Y, M, P,Money_,H1,H2,H3,H4,H5,ID_Company,ID_Shifttemplate,Rate_) " & _
                         " VALUES( ?,?,?,?,?,?,?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NM", dr.Item("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", Me.ccmYear.Value.Year)
            cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
            cExecute.sqlParameter_Value("@p4", "I", Val(Me.ccmPeriod.Text & ""))
            cExecute.sqlParameter_Value("@p5", "F", dblTmp(1))
            cExecute.sqlParameter_Value("@p6", "F", Val(MoneyValue & ""))
            cExecute.sqlParameter_Value("@p7", "F", dblTmp(2))
            cExecute.sqlParameter_Value("@p8", "F", dblTmp(3))
            cExecute.sqlParameter_Value("@p9", "F", dblTmp(4))
            cExecute.sqlParameter_Value("@p10", "F", dblTmp(5))
            cExecute.sqlParameter_Value("@p11", "NM", LoginTime.ID_Company)
            cExecute.sqlParameter_Value("@p12", "NM", dr.Item("ID_Shifttemplate"))
            If Me.R1.Checked = True Then cExecute.sqlParameter_Value("@p13", "NV", "Stand")
            If Me.R2.Checked = True Then cExecute.sqlParameter_Value("@p13", "NV", "Max")

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
            ' This lets the progress bar repaint between people. The form is disabled while Cal
            ' runs, so no click or edit reaches it at this point.
            Application.DoEvents()
        Next dr
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the same filter fragment as Load_DataOption and Cal, but returns it. With group mode
    ''' and an empty group it exits before the assignment, so it returns Nothing.
    ''' </summary>
    Function WH_() As String
        Dim sqlOption As String = ""
        Dim sqlExit As Boolean
        If rdb_All.Checked = True Then sqlOption = ""
        If rdb_Cm1.Checked = True Then
            sqlExit = False
            If Me.mcc_SelectGroup.Text = "" Then Exit Function
            If Me.mcc_SelectGroup.Value > 0 Then
                sqlOption = " and (PNT_Person.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then sqlOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "

        WH_ = sqlOption
    End Function


    ''' <summary>
    ''' Switches both range combos to the chosen level's table; a group value of 2 binds them to
    ''' "CM2". Their text is cleared first, so a range from the previous level is not carried over.
    ''' The results are not reloaded here.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If Me.mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If

        If Me.mcc_SelectGroup.Value > 0 Then

            Me.mccS_Cm1.Text = ""
            Me.mccE_Cm1.Text = ""
            Me.mccS_Cm1.DataBindings.Clear()
            Me.mccE_Cm1.DataBindings.Clear()
            Me.mccS_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)
            Me.mccE_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)

        End If

    End Sub

    Private Sub ccmPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Hands the chosen year, period and month text, not the month value, to FrmSenTopayroll under
    ''' Case_ 103, after the same three checks as Button1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New FrmSenTopayroll
        If ccmYear.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.ปี, TMsg.คำเตือน)
            Exit Sub
        End If
        If Me.mccMonth.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.เดือน, TMsg.คำเตือน)
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            MessageBox.Show(TMsg.เลือกรายการข้อมูลก่อน & " --> " & TMsg.งวด, TMsg.คำเตือน)
            Exit Sub
        End If

        frm.Y_ = ccmYear.Value
        frm.M_ = Me.mccMonth.Text
        frm.P_ = Me.ccmPeriod.Text
        frm.Case_ = 103
        frm.ShowDialog()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub

    Private Sub GridEX1_SelectionChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        CkloadData()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmSetGroupDiligent
        frm.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Tmp_WorkLoss exists only after Load_DataOption has run once.
        If ds_Table.Tables("Tmp_WorkLoss") Is Nothing Then Exit Sub
        Dim ef As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is added to the export form rather
        ' than the bound table.
        ef.ds_.Tables.Add(ds_Table.Tables("Tmp_WorkLoss").Copy)
        ef.gdxExport = gexPerson
        ckTE()
        ef.Old_DaTA_ = "Export Excel"
        ef.New_DaTA_ = Me.Name
        ef.ShowDialog()
        ef.Dispose()
        ckTh()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frm As New FrmSetServeice()
        frm.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New frmShifttemplate
        frm._Case = "4"
        frm.ShowDialog()
        ' Only the template table is reloaded. Rate rows for a new shift are seeded by
        ' TAM_ConfigGalravan, which is not called here.
        Load_TAM_Shifttemplate()
    End Sub
End Class
