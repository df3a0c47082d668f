' Calculates a per-period allowance from time-attendance data and lets the user maintain the
' date-range settings it uses. The top grid edits TAM_ConfigAlmezo rows for the current company;
' each row holds a year, month, period, an amount and up to four date ranges. Cal_ reads the
' settings row for the chosen year, month and period, picks the people who are paid in that period
' and match the filter, and replaces each person's TAP_DiligentEvtelor row. For each range,
' CalRang returns either the amount or zero and leaves a note in the shared Note_ field. The lower
' grid shows the stored results through the same filter, and Button4 writes hand edits back and
' marks those rows OldGrad = 'N' so later runs skip them.
Imports System.Windows.Forms
Imports Janus.Windows.GridEX

Public Class frmCalAlmezo
    ''' <summary>
    ''' Holds the settings rows shown in GridEX1; the same adapter fills the table in LoadNavigation
    ''' and writes it back on Save.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared store for many named tables (Person, TAP_DiligentEvtelor, Rdb_IDEmp, CM1 to CM6,
    ''' TAM_SelectGroup, TAM_Month, TAM_ConfigAlmezo, CkDel, Resign, CkAll); each loader clears its
    ''' own table before refilling so rows do not pile up.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Edit and add state flags; in the shown code they are only set by the toolbar handler.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    Dim tmpID As String
    ''' <summary>
    ''' Adapter used only by Load_DataOption to fill the result grid table.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Guard for SetEmp so the employee combos are bound once per form load; frmDiligent_Load
    ''' resets it to False.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Written by CalRang on every call (reset to empty first) and read by Cal_ straight after each
    ''' call, so it must be copied before the next CalRang call overwrites it.
    ''' </summary>
    Dim Note_ As String

    ''' <summary>
    ''' Handlers are attached at run time from frmDiligent_Load; calling this again would attach
    ''' them twice and make each click reload the grid twice.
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
    ''' Picking a value in either group combo or either employee combo switches the filter to the
    ''' matching option and reloads the results.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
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
    ''' Builds a filter fragment from the selected option, then reloads TAP_DiligentEvtelor rows for
    ''' the chosen period, year and month into gexPerson. When several options are set in code, the
    ''' employee-range branch runs last and replaces any earlier fragment.
    ''' </summary>
    Sub Load_DataOption()
        Dim stt As String
        stt = ""
        If rdb_All.Checked Then
            stt = ""
        End If
        If rdb_Cm1.Checked Then

            ' With no group chosen the method returns before the reload, so the grid keeps
            ' whatever rows it showed before.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If


            ' The group number selects both table and column; for example, value 3 gives
            ' PNM_Cmb3.Cmb3Code. Equal start and end text gives an exact match, otherwise an
            ' inclusive BETWEEN on the cmCode values.
            If mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    stt = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    stt = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                End If
            End If
        End If


        If rdb_IDEmp.Checked = True Then
            ' Person codes are compared as text, so the range follows string order; single quotes
            ' are doubled before being placed in the literal.
            stt = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        ' Tables("Person") is Nothing until it has been filled once, so Clear throws on first use;
        ' the empty Catch absorbs that.
        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TAP_DiligentEvtelor").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try


        ' Results are restricted to people with TypeProcessSalary 'D'. The constant column ck = 1
        ' is what Button4 tests before writing a row back, so every row loaded here qualifies.
        sqlStr = M_Declared.LoginTime.sqlPersonName & ",PNT_Person.StartDate, " & _
                                  "PNT_Person.PassDate" & _
                                  ",TAP_DiligentEvtelor.*  ,1 as ck  " & _
                                   M_Declared.LoginTime.sqlForm & _
                                  "  INNER JOIN  TAP_DiligentEvtelor ON (PNT_Person.PersonID =  TAP_DiligentEvtelor.PersonID and   TAP_DiligentEvtelor.P_ =" & Val(ccmPeriod.Text & "") & " and   TAP_DiligentEvtelor.Y_=" & ccmYear.Value.Year & " and TAP_DiligentEvtelor.M_ =" & Val(mccMonth.Value & "") & ")   " & _
                                 M_Declared.LoginTime.L_Wh & "  " & stt & "  and PNT_Person.TypeProcessSalary ='D'  Order by PNT_Person.PersonCode "
        da_.GetDataset(ds_Table, sqlStr, "TAP_DiligentEvtelor", False)
        ' Rebinding after each fill makes the grid reflect the latest query; the grid's column
        ' captions set in Load apply to this table's columns.
        gexPerson.SetDataBinding(ds_Table, "TAP_DiligentEvtelor")

    End Sub
    ''' <summary>
    ''' Loads the lookup tables for the filter combos: all person codes, then distinct group codes
    ''' for six group levels as CM1 to CM6, and the list of group levels.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Rdb_IDEmp is only filled here; binding it to the employee combos is deferred to SetEmp.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & M_Declared.LoginTime.sqlForm & M_Declared.LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm1 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Start and end group combos show level 1 until a level is picked in
        ' mcc_SelectGroup_CloseUp.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm2 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm3 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm4 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm5 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = M_Declared.LoginTime.sqlDistinctCm6 & M_Declared.LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' mcc_SelectGroup.Value later selects one of CM1 to CM6 by number, so the values in this
        ' list are expected to fall in 1 to 6.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub
    ''' <summary>
    ''' Unbinds the grid before clearing so it does not react to the emptied table, then reloads
    ''' this company's settings, newest year first and then by month and period.
    ''' </summary>
    Sub LoadNavigation()
        GridEX1.DataSource = Nothing
        ds_Navigation.Clear()
        FileSystem.Reset()
        sqlStr = "SELECT   *  FROM  TAM_ConfigAlmezo  Where ID_Company=" & M_Declared.LoginTime.ID_Company & "  order by Y_ Desc, M_ , P_  "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        ' The row count goes to the status bar as the record total.
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
        GridEX1.SetDataBinding(ds_Navigation, "Navigation")

    End Sub
    Sub CkloadData()

    End Sub
    Sub LoadData(ByVal ID As String)

    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        ' Button tags map to actions by number. Tag 1 has no action, and tags 10 to 12 fall
        ' through with no effect.
        Select Case e.Button.Tag
            Case 1 'New
            Case 2 'Edit
                ModuleToolBar.SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                ' Edit mode only changes toolbar state and flags; grid edits are written when Save
                ' is pressed.
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 3 'Delete
                ' Delete needs at least one settings row. The confirmation defaults to No, and the
                ' current GridEX1 row's year, month and period identify what Data_Delete removes.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub

                    Data_Delete(GridEX1.GetValue("Y_"), GridEX1.GetValue("M_"), GridEX1.GetValue("P_"))
                    LoadNavigation()
                End If

            Case 4 'Save
                ' UpdateData pushes any pending cell edit into ds_Navigation before the adapter
                ' writes inserts, updates and deletes back to the database.
                GridEX1.UpdateData()
                da_Navigation.Update(ds_Navigation, "Navigation")
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5 'Cancel
                ' Cancel discards unsaved grid edits by reloading from the database.
                ModuleToolBar.SetToolsBar(tlbMenubar, False, True, True, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ

            Case 6 'First
                ' Moves the current position in ds_Navigation; each move is followed by
                ' CkloadData.
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7 'Back
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8 'Next
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 9 'Last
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
    ''' Removes only the date range configuration for this company. Calculated results in
    ''' TAP_DiligentEvtelor are kept.
    ''' </summary>
    Function Data_Delete(ByVal y As Integer, ByVal M As Integer, ByVal p As Integer) As Boolean
        ' The delete runs in its own transaction. On failure it is rolled back and the error is
        ' swallowed, so the toolbar handler reloads the grid either way.
        cExecute = New connExecute("")
        Try
            cmdsqlStr = "Delete  TAM_ConfigAlmezo  Where ID_Company=" & M_Declared.LoginTime.ID_Company & " and   P_=" & p & " and   Y_=" & y & " and M_ =" & M & "  "

            cExecute.BeginTransaction()
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Function
    Sub ClearTextBox()
    End Sub


    Sub ConVText_Shift(ByVal dr As DataRow)

    End Sub

    ''' <summary>
    ''' Binding is deferred to the first click on either employee combo and guarded so it happens
    ''' once; DoEvents lets the click repaint before binding.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Windows.Forms.Application.DoEvents()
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
    ''' Order matters: the settings grid and month list load first, handlers are wired before the
    ''' lookup tables are loaded, and the column captions and format condition are applied to the
    ''' result grid last.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False

        LoadNavigation()
        CkloadData()

        ccmYear.Value = Now
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")
        ModuleToolBar.SetToolsBar(tlbMenubar, False, True, True, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        setOptinClick()
        Load_DataSelect()
        LoadConfig()
        ' Column captions for the six group-name columns come from the login settings, so headers
        ' follow the configured group labels.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = M_Declared.LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = M_Declared.LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = M_Declared.LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = M_Declared.LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = M_Declared.LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = M_Declared.LoginTime.L_Cmb6

        ' Rows whose OldGrad is 'N' are highlighted; Button4 sets that flag when a result is
        ' edited by hand.
        Dim Fc As New GridEXFormatCondition(gexPerson.RootTable.Columns("OldGrad"), ConditionOperator.Equal, "N")
        Fc.FormatStyle.BackColor = Color.FromArgb(5, 255, 255)
        gexPerson.RootTable.FormatConditions.Add(Fc)
    End Sub

    ''' <summary>
    ''' Processing needs confirmation (default No), a month and a period; the progress panels are
    ''' shown and the form is disabled while Cal_ runs.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        If mccMonth.Text.Trim = "" Then Exit Sub
        If ccmPeriod.Text.Trim = "" Then Exit Sub
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()
        ' The Finally block re-enables the form even when Cal_ exits early or throws.
        Me.Enabled = False
        Try
            Cal_()
        Finally
            Me.Enabled = True
        End Try

        xgp1.Visible = False
        xgp2.Visible = False
        ' Reloads the result grid so it shows the rows just written.
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Recomputes the allowance for every person in scope for the chosen year, month and period.
    ''' Each person's TAP_DiligentEvtelor row is replaced by one holding an amount and a note per
    ''' configured range.
    ''' </summary>
    Sub Cal_()
        ' The four per-range results are held in DataB (range 1), Beforce_TimeOut (range 2),
        ' tmpWorkDayStandar (range 3) and Beforce_TimeIn (range 4), and are saved as L1 to L4.
        Dim TSTR, Wh, Wh1, Wh2, Wh3, Wh4, Wh_ As String

        Dim SumPerc(2), Tsum As Long
        Dim Percen, DataB As Double
        Dim drPerson, drTmp, drPercen, ckdt As DataRow

        Dim dsTmpBoy, dsTmpGirl As DataView
        Dim countRec, RowNo As Integer

        Dim dTime(4) As Date
        Dim dTime_(4) As Date

        Dim BeginDay, EndDay As Date
        Dim tmp As Date

        Dim Beforce_TimeIn, Beforce_TimeOut As Double
        Dim tmpWorkDayStandar As Double
        Dim Note1, Note2, Note3, Note4 As String

        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = ""

        ' The period text chooses which pay-period flag in PRT_DataPay must be 1; for example,
        ' period "3" requires Period3 = 1.
        If ccmPeriod.Text = "1" Then
            sqlStr = " (PRT_DataPay.Period1 = 1)   "
        End If

        If ccmPeriod.Text = "2" Then
            sqlStr = " (PRT_DataPay.Period2 = 1)   "
        End If

        If ccmPeriod.Text = "3" Then
            sqlStr = " (PRT_DataPay.Period3 = 1)   "
        End If
        If ccmPeriod.Text = "4" Then
            sqlStr = " (PRT_DataPay.Period4 = 1)   "
        End If
        If ccmPeriod.Text = "5" Then
            sqlStr = " (PRT_DataPay.Period5 = 1)   "
        End If

        Dim stt As String
        stt = ""
        If rdb_All.Checked Then
            stt = ""
        End If

        If rdb_Cm1.Checked Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If

            If mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    stt = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    stt = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                End If
            End If
        End If


        If rdb_IDEmp.Checked Then
            stt = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If


        ' sqlStr first holds only the WHERE part (login scope, period flag, filter,
        ' TypeProcessSalary 'D'), then is wrapped into the full person query below.
        sqlStr = M_Declared.LoginTime.L_Wh & " and " & sqlStr & stt & _
                "    and PNT_Person.TypeProcessSalary ='D'    "
        sqlStr = M_Declared.LoginTime.sqlPersonName & " ,PNT_Person.StartDate, PNM_Cmb3.Cmb3ID , PNT_Person.StartDate  " & _
                    M_Declared.LoginTime.sqlForm & " INNER JOIN  PRT_DataPay ON  PNT_Person.PersonID =  PRT_DataPay.PersonID " & sqlStr & "  Order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        countRec = 0
        SumPerc(0) = 0
        SumPerc(1) = 0
        SumPerc(2) = 0
        Me.XtraProgressBar1.BarValue = 0
        ' SumPerc(0) holds the person count used as the divisor for the progress bar; the loop
        ' runs only when it is above zero.
        SumPerc(0) = ds_Table.Tables("Person").Rows.Count

        Percen = 0

        Try
            ds_Table.Tables("TAM_ConfigAlmezo").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        '*1.ค้นหาช่วงวันทีคำนวณประเดือนนั้น Table  'TAM_ConfigAlmezo'
        sqlStr = "SELECT   *  FROM  TAM_ConfigAlmezo  Where ID_Company=" & M_Declared.LoginTime.ID_Company & "   and   P_=" & Val(ccmPeriod.Text & "") & " and   Y_=" & ccmYear.Value.Year & " and M_ =" & mccMonth.Value
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigAlmezo", False)
        If ds_Table.Tables("TAM_ConfigAlmezo").Rows.Count = 0 Then
            MessageBox.Show("กรุณากำหนดช่วงวันที่ก่อนทำการประมวล", TMsg.ข้อความ, MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim tStart(4), tEnd(4) As Date


        ' Money_ is the amount paid for each range that qualifies; an empty value gives Val("") =
        ' 0, so every range then yields 0.
        Try : Percen = Val(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("Money_") & "") : Catch ex As Exception : End Try


        ' A range bound that is missing or not a date becomes Nothing (Date.MinValue). CalRang
        ' then sees StartDate >= TE and returns 0 for that range with a not-started note.
        Try : tStart(1) = CDate(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("S1_S")) : Catch ex As Exception : tStart(1) = Nothing : End Try
        Try : tEnd(1) = CDate(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("S1_E")) : Catch ex As Exception : tEnd(1) = Nothing : End Try


        Try : tStart(2) = CDate(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("S2_S")) : Catch ex As Exception : tStart(2) = Nothing : End Try
        Try : tEnd(2) = CDate(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("S2_E")) : Catch ex As Exception : tEnd(2) = Nothing : End Try


        Try : tStart(3) = CDate(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("S3_S")) : Catch ex As Exception : tStart(3) = Nothing : End Try
        Try : tEnd(3) = CDate(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("S3_E")) : Catch ex As Exception : tEnd(3) = Nothing : End Try


        Try : tStart(4) = CDate(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("S4_S")) : Catch ex As Exception : tStart(4) = Nothing : End Try
        Try : tEnd(4) = CDate(ds_Table.Tables("TAM_ConfigAlmezo").Rows(0)("S4_E")) : Catch ex As Exception : tEnd(4) = Nothing : End Try

        ' Each person is processed on their own: skip check, resign lookup, delete old result,
        ' compute four ranges, insert.
        For Each drPerson In ds_Table.Tables("Person").Rows
            Try
                ds_Table.Tables("CkDel").Clear()
            Catch ex As Exception
            End Try
            ' checkผู้ลงรายได้ ทำการคำนวณ เปลี่ยนเป็น = 'N'
            sqlStr = " Select * from  TAP_DiligentEvtelor  Where    OldGrad = 'N'  and  PersonID= " & drPerson("PersonID") & "  and   P_=" & Val(ccmPeriod.Text & "") & " and   Y_=" & ccmYear.Value.Year & " and M_ =" & mccMonth.Value & "  "

            da_Table.GetDataset(ds_Table, sqlStr, "CkDel", False)

            If ds_Table.Tables("CkDel").Rows.Count > 0 Then
                Windows.Forms.Application.DoEvents()
                Continue For
            End If


            Try
                ds_Table.Tables("Resign").Clear()
            Catch ex As Exception
            End Try

            ' Looks for a resignation with ResignStatus 0 dated from the start of range 1 to the
            ' end of range 4; the first row found is used, and Nothing means no resignation in the
            ' window.
            sqlStr = " Select  Resigndate  FROM  PNT_Resign  Where  ResignStatus=0 and   PersonID=" & drPerson("PersonID") & " and  (Resigndate   between '" & ConvertDate(tStart(1)) & "' and '" & ConvertDate(tEnd(4)) & "') "
            da_Table.GetDataset(ds_Table, sqlStr, "Resign", False)
            If ds_Table.Tables("Resign").Rows.Count = 0 Then
                tmp = Nothing
            Else
                tmp = CDate(ds_Table.Tables("Resign").Rows(0)("Resigndate"))
            End If


            countRec = countRec + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Example: with 8 people, the third person sets the bar to Int(3 / 8 * 100) = 37;
                ' updates stop once the bar reaches its maximum.
                Me.XtraProgressBar1.BarValue = Int(countRec / SumPerc(0) * 100)
                Me.XtraProgressBar1.TextBegin = drPerson("NName") & "... "
                Me.XtraProgressBar1.BarPerformStep(False)



            End If


            ' The old result for this person and period is deleted in its own transaction before
            ' the new row is inserted; a failed delete is rolled back without stopping the run.
            cExecute = New connExecute("")

            Try

                cmdsqlStr = "Delete  TAP_DiligentEvtelor  Where    PersonID= " & drPerson("PersonID") & "  and   P_=" & Val(ccmPeriod.Text & "") & " and   Y_=" & ccmYear.Value.Year & " and M_ =" & mccMonth.Value & "  "

                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Dim trA, trB, trC, trD As String
            trA = ""
            trB = ""
            trC = ""
            trD = ""

            '*เช็คว่าถ้าวันเริ่มงามมากกว่าวันสิ้นสุด P4
            If drPerson("StartDate") > tEnd(4) Then
                trA = "ยังไม่เริ่มงาน"
                trB = "ยังไม่เริ่มงาน"
                trC = "ยังไม่เริ่มงาน"
                trD = "ยังไม่เริ่มงาน"
                DataB = 0
                Beforce_TimeIn = 0
                Beforce_TimeOut = 0
                tmpWorkDayStandar = 0
            Else
                ' Each CalRang call sets Note_, which is copied into trA to trD before the next
                ' call replaces it.
                DataB = CalRang(tStart(1), tEnd(1), Percen, drPerson("Personid"), drPerson("StartDate"), tmp)
                trA = Note_

                Beforce_TimeOut = CalRang(tStart(2), tEnd(2), Percen, drPerson("Personid"), drPerson("StartDate"), tmp)
                trB = Note_

                tmpWorkDayStandar = CalRang(tStart(3), tEnd(3), Percen, drPerson("Personid"), drPerson("StartDate"), tmp)
                trC = Note_

                Beforce_TimeIn = CalRang(tStart(4), tEnd(4), Percen, drPerson("Personid"), drPerson("StartDate"), tmp)
                trD = Note_


            End If

            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                ' The statement uses positional ? markers, so the parameters below are added in
                ' column order: PersonID, Y_, M_, P_, B_diligent, L1 to L4, Note1 to Note4.
                cmdsqlStr = " INSERT INTO  [TAP_DiligentEvtelor] (PersonID, Y_, M_, P_,B_diligent,L1,L2,L3,L4,Note1,Note2,Note3,Note4 )  " & _
                     "VALUES( ?,?,? ,?,?,? ,?,?,?,? ,?,?,?) "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.sqlParameter_Value("@p1", "NM", drPerson("Personid"))
                cExecute.sqlParameter_Value("@p2", "I", ccmYear.Value.Year)
                cExecute.sqlParameter_Value("@p3", "I", mccMonth.Value)
                cExecute.sqlParameter_Value("@p4", "I", Val(ccmPeriod.Text & ""))

                ' B_diligent is the sum of the four ranges. For example, with an amount of 500 and
                ' only range 2 zeroed, it is 500 + 0 + 500 + 500 = 1500.
                cExecute.sqlParameter_Value("@p5", "F", (DataB) + (Beforce_TimeOut) + (tmpWorkDayStandar) + (Beforce_TimeIn))

                cExecute.sqlParameter_Value("@p6", "F", (DataB))
                cExecute.sqlParameter_Value("@p7", "F", (Beforce_TimeOut))
                cExecute.sqlParameter_Value("@p8", "F", (tmpWorkDayStandar))
                cExecute.sqlParameter_Value("@p9", "F", (Beforce_TimeIn))
                '--- SETup Type:  Vwchar=VC , Vnchar=VC , int=I , Decimal=F , bit=B , Datetime =d
                cExecute.sqlParameter_Value("@p10", "NV", trA)
                cExecute.sqlParameter_Value("@p11", "NV", trB)
                cExecute.sqlParameter_Value("@p12", "NV", trC)
                cExecute.sqlParameter_Value("@p13", "NV", trD)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
                ' An insert failure stops the whole run after the message. People already
                ' processed keep their new rows, and the current person is left with their old row
                ' deleted.
                MessageBox.Show(drPerson("PersonCode") & " : " & ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            cExecute = Nothing

            Windows.Forms.Application.DoEvents()

        Next

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Returns B when the person qualifies for the range Ts to TE, otherwise 0, and records the
    ''' reasons in Note_. EndDate is the resignation date, or Nothing when there is none.
    ''' </summary>
    Function CalRang(ByVal Ts As Date, ByVal TE As Date, ByVal B As Double, ByVal TmpPersonID As Double, ByVal StartDate As Date, ByVal EndDate As Date) As Double
        Dim TmpCalRang As Double

        Note_ = ""
        TmpCalRang = B

        ' When an early check fails, Exit Function returns the function's own unassigned value,
        ' which is 0, matching TmpCalRang.
        If StartDate >= TE Then
            Note_ += "ยังไม่เริ่มงาน"
            TmpCalRang = 0
            Exit Function
        End If

        ' Together with the check above, only people who started on or before Ts qualify. Example:
        ' for a range from the 1st to the 15th, someone starting on the 1st passes, while someone
        ' starting on the 2nd gets 0.
        If StartDate > Ts And StartDate <= TE Then
            Note_ += "ยังไม่เริ่มงาน"
            TmpCalRang = 0
            Exit Function
        End If


        ' Resigning on or before the range end zeroes this range and every later one. Example:
        ' resigning on the 20th keeps a range ending on the 15th but zeroes one ending on the
        ' 31st.
        If EndDate <> Nothing Then
            If EndDate <= TE Then
                Note_ += "ลาออก"
                TmpCalRang = 0
                Exit Function
            End If
        End If
        Try
            ds_Table.Tables("CkAll").Clear()
        Catch ex As Exception
        End Try
        ' Sums one person's normal (TypeOT 'N') attendance days in the range: C for absence, B for
        ' early leaving, L for all leave, L1 for the leave types subtracted from it, and LB from
        ' tmp_1, tested below as late arrival.
        sqlStr = "  SELECT  Sum(tmp_1) as LB ,   SUM(C_DayAbs_D) AS C   ,Sum(Beforce_TimeOut) as B, Sum(TLeaveD +  TLeaveI) as L , Sum(LeaveI1 +  LeaveD1) as L1  FROM TAM_TimeDay Where   TAM_TimeDay.PersonID=" & TmpPersonID & "  and  TAM_TimeDay.WorkDay Between '" & ConvertDate(Ts) & "' AND '" & ConvertDate(TE) & "' and TypeOT='N'  "
        da_Table.GetDataset(ds_Table, sqlStr, "CkAll", False)

        ' With no matching days the sums come back as NULL; & "" with Val turns them into 0, so
        ' the full amount stands.
        If ds_Table.Tables("CkAll").Rows.Count > 0 Then
            ' Every test below runs independently, so several reasons can be appended to Note_
            ' while the result stays 0.
            If Val(ds_Table.Tables("CkAll").Rows(0)("C") & "") > 0 Then
                Note_ += "ขาดงาน"
                TmpCalRang = 0 ' ขาดงาน
            End If

            If Val(ds_Table.Tables("CkAll").Rows(0)("B") & "") > 0 Then
                Note_ += " ออกก่อน "
                TmpCalRang = 0 ' ออกก่อน
            End If

            ' Leave counts only beyond LeaveI1 + LeaveD1. Example: L = 2 and L1 = 2 gives 0 and
            ' keeps the amount, while L = 3 and L1 = 2 zeroes it.
            If Val(ds_Table.Tables("CkAll").Rows(0)("L") & "") - Val(ds_Table.Tables("CkAll").Rows(0)("L1") & "") > 0 Then

                Note_ += " ลา"
                TmpCalRang = 0 ' ลา
            End If

            If Val(ds_Table.Tables("CkAll").Rows(0)("LB") & "") > 0 Then

                Note_ += " สายก่อนเริ่มงานที่กำหนด"
                TmpCalRang = 0 ' สาย
            End If
        End If
        Return TmpCalRang
    End Function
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
    ''' Builds a filter like Load_DataOption's, but the group option compares PNT_Person.CmbNID
    ''' numerically between the start and end combo values. With no group chosen it returns Nothing.
    ''' </summary>
    Function WH_() As String
        Dim stt As String
        stt = ""
        If rdb_All.Checked Then
            stt = ""
        End If
        If rdb_Cm1.Checked Then

            If mcc_SelectGroup.Text = "" Then
                Exit Function
            End If

            If mcc_SelectGroup.Value > 0 Then
                stt = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If


        If rdb_IDEmp.Checked = True Then
            stt = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Return stt
    End Function
    ''' <summary>
    ''' Choosing a group level switches to the group option and rebinds both range combos to that
    ''' level's table; for example, level 4 binds CM4. Clearing their text first drops the previous
    ''' level's selection.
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

    Sub LoadConfig()

    End Sub

    Private Sub ccmPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Month and period must be set. The dialog receives the year as a date and the month and
    ''' period as their display text.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim s As New FrmSenTopayroll
        If mccMonth.Text = "" Then
            Return
        End If

        If ccmPeriod.Text = "" Then
            Return
        End If

        s.Y_ = ccmYear.Value
        s.M_ = mccMonth.Text
        s.P_ = ccmPeriod.Text

        s.Case_ = 111
        s.ShowDialog()

    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Load_DataOption()
    End Sub

    Private Sub GridEX1_SelectionChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        CkloadData()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim P As New frmSetGroupDiligent
        P.ShowDialog()

    End Sub

    ''' <summary>
    ''' Writes hand-edited amounts back. UpdateData commits the grid edit into the table, and the
    ''' DataView keeps only rows whose state is Modified.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        gexPerson.UpdateData()
        Dim ChangedRows As New DataView(ds_Table.Tables("TAP_DiligentEvtelor"))

        ChangedRows.RowStateFilter = DataViewRowState.ModifiedCurrent

        Dim drPercen As DataRowView

        If ChangedRows.Count = 0 Then
            Exit Sub
        End If

        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        For RowNo As Integer = 0 To ChangedRows.Count - 1
            ' Each changed row is updated by its year, period, month and person in its own
            ' transaction. OldGrad is set to 'N' so Cal_ skips the row later, and the first
            ' failure stops the loop.
            If ChangedRows(RowNo)("ck") = 1 Then
                cExecute = New connExecute("")
                Try
                cExecute.BeginTransaction()
                cmdsqlStr = " Update [TAP_DiligentEvtelor]  set    OldGrad='N' ,  B_diligent=?   " & _
                             "Where    Y_ =" & ChangedRows(RowNo)("Y_") & "  and    P_  =" & ChangedRows(RowNo)("P_") & "  and    M_  =" & ChangedRows(RowNo)("M_") & "   and  PersonID=" & ChangedRows(RowNo)("PersonID")

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "F", ChangedRows(RowNo)("B_diligent"))
                ' ----- NV=nvarchar แบบส่งค่าจำนวน S=Short,I=Int, L=Long C=Currency,DB=Double,F=Float OBJ=Object,  V=varcharแบบส่งค่าจำนวน 50 ตัว,L=Long ตัวเลขหลายหลัก, VM=varchar is Mark Type, NM is NVarchar is Mark type  
                ' ----------------- กรณี มี () แบกเพิ่ม A=without ( ) Is Numeric for comma 1,000.00 ,  n= Format For 000000,  t= Time to hh:mm tt/ 1:39 PM,  ts = Short Time to hh:mm:ss tt/ 1:39 PM, 
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                cExecute = Nothing
            End If

        Next

        ' AcceptChanges runs only after every row is written, so pressing the button again does
        ' not resend the same edits; after a failure the rows stay modified.
        ds_Table.Tables("TAP_DiligentEvtelor").AcceptChanges()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Load_DataOption()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ds_Table.Tables("TAP_DiligentEvtelor") Is Nothing Then Exit Sub
        Dim s As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is handed to the export form,
        ' which then works on a snapshot.
        s.ds_.Tables.Add(ds_Table.Tables("TAP_DiligentEvtelor").Copy)
        s.gdxExport = gexPerson
        ckTE()
        s.Old_DaTA_ = "Export Excel"
        s.New_DaTA_ = Me.Name
        s.ShowDialog()
        s.Dispose()
        ckTh()
    End Sub

    Private Sub GridEX1_AddingRecord(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridEX1.AddingRecord
        ' New settings rows are stamped with the current company so they match LoadNavigation's
        ' company filter after saving.
        GridEX1.SetValue("ID_Company", M_Declared.LoginTime.ID_Company)
    End Sub

    Private Sub mccMonth_Click(sender As Object, e As EventArgs) Handles mccMonth.Click

    End Sub
End Class
