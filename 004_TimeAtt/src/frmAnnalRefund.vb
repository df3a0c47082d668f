''' <summary>
''' Builds, reviews and applies per-person TAP_RefundAnnal rows for a chosen year, month and period.
''' On load the form wires the filter controls, fills the lookup tables and sets up the period
''' fields. After that, Load_DataOption is the single path that rebuilds the filter and rebinds
''' gexPerson. Button1 opens a processing panel, and Button7 runs Call_Refund from that panel's
''' period: it deletes and re-inserts Status 0 rows from leave totals, the previous month's
''' carry-over and a 20-day cap. Button3, once FrmSenTopayroll sets ckTr, writes each unsent row's
''' fL6 into TAP_DataTime as days, hours and minutes and marks the row Status 1. Every step shares
''' ds_Table, whose named tables are cleared and refilled on each query.
''' </summary>
Public Class frmAnnalRefund

    ''' <summary>
    ''' ds_Navigation holds the TAM_SetDiligent list in table "Navigation", and da_Navigation keeps
    ''' the current position that CkloadData reads.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Fills the TAM_SelectGroup and TAM_Month tables into ds_Table for the group and month combos.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared by every grid, combo and scratch lookup on the form. Each table name is cleared
    ''' before it is refilled so that repeated loads replace rows instead of appending them.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Toolbar mode: "A" after Tag 1, "E" after Tag 2 and "" after Tag 5. Tag 4 reads it to decide
    ''' which flag to set.
    ''' </summary>
    Dim CkAED As String
    Dim ckEdit As Boolean
    Dim ckAdd As Boolean
    ''' <summary>
    ''' Holds the last ID passed to LoadData.
    ''' </summary>
    Dim tmpID As String
    ''' <summary>
    ''' Used for the grid load and for the per-person "ck" and "oldMonth" lookups in Call_Refund.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Makes SetEmp bind the two employee combos only on the first click on either of them.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    Public Sub New()
        MyBase.New()

        'Required for Windows Form Designer support
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, so O'Neil
    ''' becomes O''Neil. The &amp; "" turns Nothing or DBNull into an empty string first.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(CStr(value & ""), "'", "''")
    End Function

    ''' <summary>
    ''' Called once from Load. A second call would attach every handler again, and each click or
    ''' close-up would then run Load_DataOption twice.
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
    ''' Closing a range combo checks the radio that matches it by control Name, so the range just
    ''' picked is the filter that applies. Then the grid reloads.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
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
    ''' Builds a filter fragment Wh from the checked radio and loads the existing rows for the main
    ''' view's year, month and period into the "TAP_RefundAnnal" table behind gexPerson. In group
    ''' mode with no group chosen it exits before touching the grid.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim Wh As String
        ' The three checks are independent Ifs, so if more than one radio were checked the later
        ' branch would overwrite Wh.
        If rdb_All.Checked = True Then
            Wh = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            ' Value 7 and 8 are the two rows Load appends to TAM_SelectGroup and map to Position
            ' and Level codes. Any other value N maps to PNM_CmbN.CmbNCode, so group 3 filters on
            ' PNM_Cmb3.Cmb3Code.
            If mcc_SelectGroup.Value > 0 Then
                Select Case mcc_SelectGroup.Value
                    Case 7
                        Wh = " and (PNM_Position.PositionCode between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case 8
                        Wh = " and (PNM_Level.LevelCode between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case Else
                        ' When both combos show the same text, an equality test is used instead of
                        ' a between range.
                        If mccS_Cm1.Text = mccE_Cm1.Text Then
                            Wh = " and (PNM_Cmb" & CStr(mcc_SelectGroup.Value) & ".Cmb" & CStr(mcc_SelectGroup.Value) & "Code    =  '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "" & "'   ) "
                        Else
                            Wh = " and (PNM_Cmb" & CStr(mcc_SelectGroup.Value) & ".Cmb" & CStr(mcc_SelectGroup.Value) & "Code    between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "" & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "" & "') "
                        End If
                End Select
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Compares PersonCode as a string range over the trimmed combo texts, so codes sort as
            ' text, not as numbers.
            Wh = " and (PNT_Person.PersonCode between '" & SqlText(Trim(mccS_Emp.Text & "")) & "' and '" & SqlText(Trim(mccE_Emp.Text & "")) & "') "
        End If
        ' On the first call the table does not exist yet and Tables(name) returns Nothing. The
        ' resulting exception is swallowed on purpose, as in the other Clear calls on this form.
        Try
            ds_Table.Tables("Person").Clear()
        Catch : End Try
        Try
            ds_Table.Tables("TAP_RefundAnnal").Clear()
        Catch : End Try

        Dim Y, M, P As Integer
        Y = ccmYear.Value.Year

        M = mccMonth.Value

        ' Val turns an empty or non-numeric period into 0, which matches no stored period, so the
        ' grid comes back empty.
        P = Val(ccmPeriod.Text & "")

        ' The period, year and month sit in the INNER JOIN condition, so only persons who already
        ' have a row for that period are listed. Wh starts with " and", so LoginTime.L_Wh must end
        ' inside an open WHERE for the statement to parse.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate ,PNT_Person.TypeProcessSalary  , PNT_Person.PassDate,TAP_RefundAnnal.* " & LoginTime.sqlForm & "   INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID   " & _
                " INNER JOIN  TAP_RefundAnnal ON (PNT_Person.PersonID =  TAP_RefundAnnal.PersonID and   TAP_RefundAnnal.Period_ =" & P & " and   TAP_RefundAnnal.Year_=" & Y & " and TAP_RefundAnnal.Month_ =" & M & ")   " & _
                LoginTime.L_Wh & "  " & Wh & "   Order by PNT_Person.PersonCode "
        ' Button3 and Button6 read this "TAP_RefundAnnal" table, so they see exactly the rows
        ' currently shown.
        da_.GetDataset(ds_Table, sqlStr, "TAP_RefundAnnal", False)
        gexPerson.SetDataBinding(ds_Table, "TAP_RefundAnnal")

    End Sub

    ''' <summary>
    ''' Returns the same filter fragment as Load_DataOption without running a query, for Button3 to
    ''' hand to FrmSenTopayroll. In group mode with no group chosen it jumps to er and returns sqlSt
    ''' while it is still unassigned.
    ''' </summary>
    Function Whsql_() As String
        Dim sqlSt As String
        Dim Wh As String
        If rdb_All.Checked = True Then
            Wh = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                GoTo er
            End If
            If mcc_SelectGroup.Value > 0 Then
                Select Case mcc_SelectGroup.Value
                    Case 7
                        Wh = " and (PNM_Position.PositionCode between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case 8
                        Wh = " and (PNM_Level.LevelCode between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case Else
                        If mccS_Cm1.Text = mccE_Cm1.Text Then
                            Wh = " and (PNM_Cmb" & CStr(mcc_SelectGroup.Value) & ".Cmb" & CStr(mcc_SelectGroup.Value) & "Code    =  '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "" & "'   ) "
                        Else
                            Wh = " and (PNM_Cmb" & CStr(mcc_SelectGroup.Value) & ".Cmb" & CStr(mcc_SelectGroup.Value) & "Code    between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "" & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "" & "') "
                        End If
                End Select
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            Wh = " and (PNT_Person.PersonCode between '" & SqlText(Trim(mccS_Emp.Text & "")) & "' and '" & SqlText(Trim(mccE_Emp.Text & "")) & "') "
        End If
        sqlSt = Wh
er:     Whsql_ = sqlSt
    End Function
    ''' <summary>
    ''' Fills every lookup table the filters use. CM1 is bound to the range combos right away.
    ''' CM2–CM6, PNM_Level and Position are bound later by mcc_SelectGroup_CloseUp, and Rdb_IDEmp is
    ''' bound later by SetEmp.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' TAM_SelectGroup must exist before Load appends the ID 7 and 8 rows, so Load calls this
        ' method before adding them.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        Try
            ds_Table.Tables("PNM_Level").Clear()
            Reset()
        Catch ex As Exception
        End Try


        sqlStr = LoginTime.sqlLevel & LoginTime.L_Wh & " order by  PNM_Level.LevelCode "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Level", False)

        Try
            ds_Table.Tables("Position").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlPosition & LoginTime.L_Wh & " order by  PNM_Position.PositionNameT"
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)

    End Sub
    ''' <summary>
    ''' Reloads the TAM_SetDiligent list for the logged-in company, ordered by name, and shows its
    ''' row count in StatusBarPanel5.
    ''' </summary>
    Public Sub LoadNavigation()
        ds_Navigation.Clear()
        sqlStr = "SELECT   Diligent_Name,ID_Diligent " & _
               " FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & _
               " Order by Diligent_Name"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub
    ''' <summary>
    ''' Needs the "Navigation" table that LoadNavigation creates. With no rows it calls
    ''' LoadData("").
    ''' </summary>
    Public Sub CkloadData()
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else
            LoadData("")
        End If
    End Sub

    ''' <summary>
    ''' Val("") is 0, so an empty ID queries ID_Diligent=0. The ID is still kept in tmpID.
    ''' </summary>
    Public Sub LoadData(ByVal ID As String)
        ds_DataLoad.Clear()
        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then

        End If
        tmpID = ID
    End Sub

    ''' <summary>
    ''' Dispatches on the button's numeric Tag. A missing Tag gives Val("") = 0, which matches no
    ''' case.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Dim ckTag As Double = Val(e.Button.Tag & "")
        Select Case ckTag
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

                Exit Sub

            ' Only updates the mode flags and shows a completion message. No data is written here.
            Case 4
                If CkAED = "A" Then
                    ckAdd = True
                End If
                If CkAED = "E" Then
                    ckEdit = False
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Cancels the current mode, restores the default toolbar state and reloads the
            ' navigation list.
            Case 5
                Call SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                Call LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ

            ' Moves the navigation position first and then reloads the record at the new position.
            Case 6, 7, 8, 9
                Select Case ckTag
                    Case 6
                        da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                    Case 7
                        da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                    Case 8
                        da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                    Case 9
                        da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                End Select
                CkloadData()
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
    ''' Val(id) turns a non-numeric id into 0. There is no Try, so an exception from ExecuteNonQuery
    ''' reaches the caller; otherwise the function returns True.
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
    ''' Binding is deferred to the first click on either employee combo and then latched by
    ''' ckcomboEmp.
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
        Call SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub

    ''' <summary>
    ''' Order matters here. LoadNavigation must run before CkloadData, TAM_Month must be loaded
    ''' before mccMonth and CCMN2 bind to it, and Load_DataSelect must run before rows 7 and 8 are
    ''' appended.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Paints rows with Status = 1, the rows Button3 has already applied, with a red
        ' background.
        Dim G1 As New Janus.Windows.GridEX.GridEXFormatCondition(Me.gexPerson.RootTable.Columns("Status"), Janus.Windows.GridEX.ConditionOperator.Equal, 1)
        G1.FormatStyle.BackColor = Color.FromArgb(255, 50, 50)
        gexPerson.RootTable.FormatConditions.Add(G1)

        ckcomboEmp = False
        Call LoadNavigation()
        CkloadData()
        ccb2.Value = Now
        ccb1.Value = Now
        ccmYear.Value = Now

        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")

        CCMN1.Value = Now
        CCMN2.SetDataBinding(ds_Table, "TAM_Month")
        ' CCMN2 starts blank, so Button7 makes the user pick the processing month.
        CCMN2.Text = ""

        Call SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        Call setOptinClick()


        Call Load_DataSelect()

        Dim drSelect As DataRow
        ' Adds the two fixed group choices. Load_DataOption and mcc_SelectGroup_CloseUp treat ID 7
        ' as Position and ID 8 as Level.
        drSelect = ds_Table.Tables("TAM_SelectGroup").NewRow
        drSelect("ID") = 7
        drSelect("P_Name") = TMsg.ตำแหน่ง
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(drSelect)

        drSelect = ds_Table.Tables("TAM_SelectGroup").NewRow
        drSelect("ID") = 8
        drSelect("P_Name") = TMsg.ระดับพนักงาน
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(drSelect)

        ' Sets the captions of the six Cmb name columns from LoginTime labels.
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6


    End Sub

    ''' <summary>
    ''' Opens the processing panel, seeded from the main view's year and month with period 1. ccb1
    ''' becomes the first day of the month and ccb2 the last: for month 2 of a leap year,
    ''' AddMonths(1) gives the first of month 3 and AddDays(-1) gives the 29th.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GroupBox2.Visible = True
        XpGradientPanel2.Visible = True
        CCMN1.Value = ccmYear.Value
        CCMN2.Value = mccMonth.Value
        CCMN3.Text = 1
        ' If CCMN2 has no month, CInt fails and the exception is swallowed, so ccb1 and ccb2 keep
        ' their old values.
        Try
            Dim d As Date
            d = CCMN1.Value
            Dim d2 As Date = New Date(d.Year, CInt(CCMN2.Value), 1)
            ccb1.Value = d2
            d2 = d2.AddMonths(1)
            d2 = d2.AddDays(-1)
            ccb2.Value = d2
        Catch ex As Exception
        End Try

        Button1.Visible = False
        Button3.Visible = False
        Button6.Visible = False
    End Sub

    ''' <summary>
    ''' Recomputes the rows for every filtered person in the panel's period. It skips persons who
    ''' already have a Status 1 row, and for everyone else it replaces any Status 0 row. Running it
    ''' again therefore overwrites only rows that have not been applied.
    ''' </summary>
    Public Sub Call_Refund()
        ' Index 0 is unused. Index 1 and 2 hold the panel's start and end dates, which bound the
        ' leave sum and the previous-month lookup.
        Dim TimeS(2) As Date
        TimeS(1) = ccb1.Value
        TimeS(2) = ccb2.Value
        Dim Wh As String

        If rdb_All.Checked = True Then
            Wh = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                Select Case mcc_SelectGroup.Value
                    Case 7
                        Wh = " and (PNM_Position.PositionCode between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case 8
                        Wh = " and (PNM_Level.LevelCode between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "') "
                    Case Else
                        If mccS_Cm1.Text = mccE_Cm1.Text Then
                            Wh = " and (PNM_Cmb" & CStr(mcc_SelectGroup.Value) & ".Cmb" & CStr(mcc_SelectGroup.Value) & "Code    =  '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "" & "'   ) "
                        Else
                            Wh = " and (PNM_Cmb" & CStr(mcc_SelectGroup.Value) & ".Cmb" & CStr(mcc_SelectGroup.Value) & "Code    between '" & SqlText(mccS_Cm1.DropDownList.GetValue("cmCode")) & "" & "' and '" & SqlText(mccE_Cm1.DropDownList.GetValue("cmCode")) & "" & "') "
                        End If
                End Select
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            Wh = " and (PNT_Person.PersonCode between '" & SqlText(Trim(mccS_Emp.Text & "")) & "' and '" & SqlText(Trim(mccE_Emp.Text & "")) & "') "
        End If
        ' The target year, month and period come from the panel (CCMN1, CCMN2, CCMN3), not from
        ' the main view's fields.
        Dim d_ As Date
        d_ = CCMN1.Value
        Dim Y, M, P As Integer
        Y = d_.Year

        M = CCMN2.Value
        P = Val(CCMN3.Text & "")

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.L_Wh & "  " & Wh & "   Order by PNT_Person.PersonCode "
        ' The ORDER/filter tail is built first and then prefixed with the select and joins. The
        ' TAP_DataTime join supplies New_Annal_D, and the row also carries Salary.
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.StartDate ,PNT_Person.PassDate ,PNT_Person.TypeProcessSalary   , PNT_Person.Salary  , TAP_DataTime.New_Annal_D    " & LoginTime.sqlForm & "    INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID   INNER JOIN  TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID   " & sqlStr & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        Dim ValueArray(2) As Long
        ValueArray(0) = 0
        ValueArray(1) = 0
        ValueArray(2) = 0
        XtraProgressBar1.BarValue = 0
        ' The bar percentage is processed / total × 100, so the 3rd of 12 persons shows 25. With
        ' zero persons the loop never runs, so there is no division by zero.
        ValueArray(0) = ds_Table.Tables("Person").Rows.Count

        Dim mc As New Micro_Annal
        For Each dr As DataRow In ds_Table.Tables("Person").Rows
            Dim salary_day As Double = 0

            Dim SQL, O9, O6, O7, Fl8, FL10, salary_month, FL6, Newday As String
            SQL = "" : O9 = "" : O6 = "" : O7 = "" : Fl8 = "" : FL10 = ""
            salary_month = "" : FL6 = "" : Newday = ""


            ValueArray(1) += 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(ValueArray(1) / ValueArray(0) * 100)
                XtraProgressBar1.TextBegin = dr("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            System.Windows.Forms.Application.DoEvents()
            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception
            End Try

            ' Looks up an already-applied (Status 1) row for this person and period. If one
            ' exists, the person is skipped entirely.
            sqlStr = "select * from TAP_RefundAnnal  Where  " & _
 "Period_ =" & P & " and   Year_=" & Y & " and Month_ =" & M & " and Status = 1  and PersonID =" & dr("PersonID")
            da_.GetDataset(ds_Table, sqlStr, "ck", False)
            If ds_Table.Tables("ck").Rows.Count = 0 Then
                cExecute = New connExecute("")
                Try
                    cmdsqlStr = "Delete TAP_RefundAnnal  Where  " & _
                     "Period_ =" & P & " and   Year_=" & Y & " and Month_ =" & M & " and  Status = 0   and PersonID =" & dr("PersonID")
                    ' The delete commits in its own transaction. If it fails it is rolled back and
                    ' the insert below still runs.
                    cExecute.BeginTransaction()
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                ' A positive stored New_Annal_D is used as is. Otherwise mc.CalSummer_ is called
                ' with a cutoff of ccb1 + 2 months − 1 day; when ccb1 is the first of month 3,
                ' that is the last day of month 4.
                If Val(dr("New_Annal_D") & "") > 0 Then
                    Newday = Val(dr("New_Annal_D") & "")
                Else
                    Newday = mc.CalSummer_(dr("PersonID"), dr("StartDate"), If(IsDBNull(dr("PassDate")), Nothing, dr("PassDate")), (ccb1.Value.AddMonths(2).AddDays(-1)).Date)
                End If

                ' A PassDate on or after that same cutoff forces Newday to 0.
                If Not IsDBNull(dr("PassDate")) AndAlso dr("PassDate") >= (ccb1.Value.AddMonths(2).AddDays(-1)).Date Then
                    Newday = 0
                End If
                ' Monthly share of Newday, formatted to two decimals; Newday 15 gives "1.25".
                salary_month = Format(Val(Newday & "") / 12, "#0.00")
                ' O9 is read from mc.AgeY whether or not CalSummer_ ran for this person.
                O9 = mc.AgeY

                'First Month
                Try
                    ds_Table.Tables("oldMonth").Clear()
                Catch ex As Exception
                End Try
                ' TimeS(1).AddDays(-1) is the last day of the previous month, so a start in month
                ' 1 looks up month 12 of the previous year. Only an applied (Status 1) period-1
                ' row counts, and its FL6 becomes the carry-over; with no such row the carry-over
                ' is 0.
                sqlStr = "select * from TAP_RefundAnnal  Where  " & _
     "Period_ =1  and   Year_=" & TimeS(1).AddDays(-1).Year & " and Month_ =" & TimeS(1).AddDays(-1).Month & " and Status = 1  and PersonID =" & dr("PersonID")
                da_.GetDataset(ds_Table, sqlStr, "oldMonth", False)

                If ds_Table.Tables("oldMonth").Rows.Count > 0 Then
                    FL6 = Val(ds_Table.Tables("oldMonth").Rows(0)("FL6") & "")
                Else
                    FL6 = 0
                End If
                ' When PassDate falls from ccb1 + 1 month through ccb1 + 2 months − 1 day, the
                ' carry-over is replaced by Newday / 12 × C. C counts the month boundaries between
                ' StartDate and PassDate, so Newday 12 and C = 4 give 4.00.
                If Not IsDBNull(dr("PassDate")) AndAlso (dr("PassDate") <= (ccb1.Value.AddMonths(2).AddDays(-1)).Date And dr("PassDate") >= (ccb1.Value.AddMonths(1)).Date) Then
                    Dim C As Integer
                    C = DateDiff(DateInterval.Month, dr("StartDate").Date, dr("PassDate").Date)
                    FL6 = Format(Val(Newday & "") / 12 * C, "#0.00")
                End If

                'ckLeave
                Try
                    ds_Table.Tables("ckLeave").Clear()
                Catch ex As Exception
                End Try


                ' Wh is reused here because the person query has already run. It restricts the
                ' leave sum to days with leave inside the panel's start-to-end dates.
                Wh = " and (LeaveI1 +LeaveD1  > 0 ) and  (TAM_TimeDay.WorkDay between '" & ConvertDate(TimeS(1)) & "' and '" & ConvertDate(TimeS(2)) & "')   "
                sqlStr = "SELECT  Sum(LeaveI1 +LeaveD1) as C1 From TAM_TimeDay Where Personid=" & dr("personID") & Wh ''' ตัดยอด Leave
                da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
                If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                    If Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") > 0 Then
                        ' The leave total is divided by LoginTime.HP_M for "M" persons and by HP_D
                        ' for all others, then formatted to two decimals. If C1 is 6 and the
                        ' divisor is 3, O6 becomes 2.00.
                        If dr("TypeProcessSalary") & "" = "M" Then
                            O6 = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") / LoginTime.HP_M
                        Else
                            O6 = Val(ds_Table.Tables("ckLeave").Rows(0)("C1") & "") / LoginTime.HP_D
                        End If
                        O6 = Format(Val(O6 & ""), "#0.00")
                    End If
                End If

                ' O7 = carry-over − leave, and Fl8 = monthly share + O7, capped at 20 with the
                ' excess in FL10. For a share of 1.25, carry-over 22 and leave 2: O7 = 20, Fl8 =
                ' 21.25, so FL10 = 1.25 and Fl8 = 20. The string Fl8 converts to a number for the
                ' > 20 test.
                O7 = Val(FL6 & "") - Val(O6 & "")
                Fl8 = Val(salary_month & "") + Val(O7 & "")
                If Fl8 > 20 Then
                    FL10 = Fl8 - 20 : Fl8 = 20
                    FL10 = Format(Val(FL10 & ""), "#0.00")
                Else
                    FL10 = 0
                End If

                ' The money is the per-day rate × FL10. The rate is Salary / LoginTime.D_PM for
                ' "M" persons and Salary itself otherwise, so FL10 1.25 at rate 400 gives 500.00.
                ' The arithmetic is also written into SQL, which is stored in Note_.
                If FL10 > 0 Then
                    If dr("TypeProcessSalary") & "" = "M" Then
                        salary_day = Val(dr("Salary") & "") / LoginTime.D_PM
                    Else
                        salary_day = Val(dr("Salary") & "")
                    End If

                    SQL = SQL & "  = " & FL10 & " X " & salary_day & "  = "
                    salary_day = salary_day * FL10

                    salary_day = Format(salary_day, "#0.00")
                    SQL = SQL & salary_day
                Else
                    salary_day = 0
                End If
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    ' The ? markers are positional, so the sqlParameter_Value calls must stay in
                    ' column order. Column fL6 receives the capped Fl8, which is the value Button3
                    ' applies and the next month's lookup reads back as its carry-over.
                    cmdsqlStr = " INSERT INTO TAP_RefundAnnal(PersonID, Year_, Month_, Period_ , Status   , Money_Refund, fL1, fL2, fL3, fL4, fL5, fL6, fL7, fL8, Note_ ) " & _
                                " VALUES(?,?,?,?,0 , ?, ?, ?, ?, ?, ?, ?, ?, ?, ? ) "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter_Value("@p1", "NM", dr("Personid"))
                    cExecute.sqlParameter_Value("@p2", "I", Y)
                    cExecute.sqlParameter_Value("@p3", "I", M)
                    cExecute.sqlParameter_Value("@p4", "I", P)
                    cExecute.sqlParameter_Value("@p5", "F", salary_day)
                    cExecute.sqlParameter_Value("@p6", "NV", O9)
                    cExecute.sqlParameter_Value("@p7", "NV", FL6)
                    cExecute.sqlParameter_Value("@p8", "NV", O6)
                    cExecute.sqlParameter_Value("@p9", "NV", O7)
                    cExecute.sqlParameter_Value("@p10", "NV", salary_month)
                    cExecute.sqlParameter_Value("@p11", "NV", Fl8)
                    cExecute.sqlParameter_Value("@p12", "NV", FL10)
                    cExecute.sqlParameter_Value("@p13", "NV", Newday)
                    cExecute.sqlParameter_Value("@p14", "NV", SQL & "")

                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            Else

            End If
        Next
        ' Reloads using the main view's fields. Button7 then copies the panel's period into those
        ' fields and reloads again.
        Call Load_DataOption()
        MessageBox.Show(TMsg.ประมวลผลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CkloadData()
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Call Load_DataOption()
    End Sub
    ''' <summary>
    ''' Unlike the other filter builders, this one filters on the numeric PNT_Person.CmbNID between
    ''' the two combos' Value fields. It has no special case for groups 7 and 8.
    ''' </summary>
    Function WH_() As String
        Dim Wh As String = ""
        If rdb_All.Checked = True Then
            Wh = ""
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then
                Return ""
            End If
            If mcc_SelectGroup.Value > 0 Then
                Wh = " and (PNT_Person.Cmb" & CStr(mcc_SelectGroup.Value) & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            Wh = " and (PNT_Person.PersonCode between '" & SqlText(Trim(mccS_Emp.Text & "")) & "' and '" & SqlText(Trim(mccE_Emp.Text & "")) & "') "
        End If
        Return Wh
    End Function

    ''' <summary>
    ''' Checks the group radio and rebinds both range combos to the table for the chosen group:
    ''' Position for 7, PNM_Level for 8, CMn for any other positive value. Their text is cleared
    ''' first so that a code from the previous group is not carried over.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value = 7 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "Position")
            mccE_Cm1.SetDataBinding(ds_Table, "Position")
        ElseIf mcc_SelectGroup.Value = 8 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "PNM_Level")
            mccE_Cm1.SetDataBinding(ds_Table, "PNM_Level")
        ElseIf mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & CStr(mcc_SelectGroup.Value))
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & CStr(mcc_SelectGroup.Value))
        End If
    End Sub


    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccmPeriod.Click
        Call Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Needs a month and a period. The updates run only when FrmSenTopayroll leaves ckTr True. Each
    ''' row of the grid's table with Status False is applied, and rows already at Status 1 are
    ''' passed over.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dlg As New FrmSenTopayroll
        If mccMonth.Text & "" = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text & "" = "" Then
            Exit Sub
        End If
        dlg.Y_ = ccmYear.Value
        dlg.M_ = mccMonth.Text & ""
        dlg.P_ = ccmPeriod.Text & ""


        dlg.Case_ = 115
        dlg.Wh = Whsql_()
        dlg.ckTr = False
        dlg.ShowDialog()


        If dlg.ckTr = True Then
            Dim ValueArray(2) As Long
            ValueArray(0) = 0
            ValueArray(1) = 0
            ValueArray(2) = 0
            XtraProgressBar1.BarValue = 0
            ' The denominator counts all grid rows, including rows that are already applied, so
            ' with applied rows present the bar stays short of 100.
            ValueArray(0) = ds_Table.Tables("TAP_RefundAnnal").Rows.Count
            Dim Y, M, P As Integer
            Y = ccmYear.Value.Year
            M = mccMonth.Value
            P = Val(ccmPeriod.Text & "")

            Me.Enabled = False
            Try
                For Each dr As DataRow In ds_Table.Tables("TAP_RefundAnnal").Rows

                    If dr("Status") = False Then
                        Dim salary_d As Double = 0

                        ValueArray(1) += 1

                        If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                            XtraProgressBar1.BarValue = Int(ValueArray(1) / ValueArray(0) * 100)
                            XtraProgressBar1.TextBegin = dr("NName") & "... "
                            XtraProgressBar1.BarPerformStep(False)
                        End If
                        System.Windows.Forms.Application.DoEvents()

                        Dim H, D, M1 As Integer
                        Dim Salary_D_H_M As Integer


                        ' Converts fL6 days into units by multiplying by HP_M or HP_D. The units
                        ' are then split into whole days and a remainder of hours (\ 60) and
                        ' minutes (Mod 60). With fL6 2.5 and 480 units per day: 1200 gives D 2,
                        ' the remainder 240 gives H 4 and M1 0.
                        If dr("TypeProcessSalary") & "" = "M" Then
                            Salary_D_H_M = LoginTime.HP_M
                            salary_d = Val(dr("fL6") & "") * Salary_D_H_M
                        Else
                            Salary_D_H_M = LoginTime.HP_D
                            salary_d = Val(dr("fL6") & "") * Salary_D_H_M
                        End If

                        D = 0
                        H = 0
                        M1 = 0

                        ' Fix drops any fraction before the day division. The remainder keeps its
                        ' fraction, and assigning it to the Integer M1 rounds that fraction.
                        D = (Fix(salary_d) \ Salary_D_H_M)
                        salary_d = salary_d Mod Salary_D_H_M

                        H = (Fix(salary_d) \ 60)
                        M1 = (salary_d Mod 60)

                        cExecute = New connExecute("")

                        ' The TAP_DataTime update and the status update commit in separate
                        ' transactions. A failed balance update leaves the row unsent.
                        Try
                            ' Overwrites the Move_Annal day, hour and minute columns rather than
                            ' adding to them, and stamps UserObmevik with the user and the current
                            ' day.
                            cmdsqlStr = " Update TAP_DataTime set " & _
                                   "   UserObmevik='" & SqlText(LoginTime.L_User) & "-" & Format(Now, "dd/MMM/yy") & "' " & _
                                   ",  Year_Annal='" & Y & "'  " & _
                                   ", Move_Annal_D =" & D & _
                                   " , Move_Annal_H =" & H & _
                                   " , Move_Annal_M =" & M1 & _
                                   "    Where PersonID=" & dr("PersonID")
                            cExecute.BeginTransaction()
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                            Continue For
                        End Try

                        Try
                            ' Matches this person's rows for the period whatever their status, so
                            ' every matching row becomes Status 1.
                            cmdsqlStr = " Update   TAP_RefundAnnal set  Status = 1   Where  " & _
                                     "Period_ =" & P & " and   Year_=" & Y & " and Month_ =" & M & "     and PersonID =" & dr("PersonID")
                            cExecute.BeginTransaction()
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()
                        Catch ex As Exception
                            cExecute.Rollback()
                        End Try


                    End If

                Next
            Finally
                ' Re-enables the form even when the loop throws.
                Me.Enabled = True
            End Try
            Call Load_DataOption()
        End If

    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Checks the panel's month and period, then asks for confirmation with No as the default
    ''' button. The form is disabled while Call_Refund runs. Afterwards the panel's period is copied
    ''' into the main view so that the grid shows what was just processed.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If CCMN2.Text.Trim = "" Then
            MsgBox("กรุณาเลือกเดือน  ปัจจุบัน", MsgBoxStyle.Exclamation)
            CCMN2.DroppedDown = True
            Exit Sub
        End If
        If CCMN3.Text.Trim = "" Then
            MsgBox("กรุณาเลือกงวด  ปัจจุบัน", MsgBoxStyle.Exclamation)
            CCMN3.DroppedDown = True
            Exit Sub
        End If
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่ & "      " & CCMN1.Value.Year & " / " & CCMN2.Text.Trim & " / " & CCMN3.Text.Trim, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()
        Me.Enabled = False
        Try
            Call Call_Refund()
        Finally
            Me.Enabled = True
        End Try

        xgp1.Visible = False
        xgp2.Visible = False

        GroupBox2.Visible = False
        XpGradientPanel2.Visible = False
        Button1.Visible = True
        Button3.Visible = True
        Button6.Visible = True


        ccmYear.Value = CCMN1.Value
        mccMonth.Value = CCMN2.Value
        ccmPeriod.Text = CCMN3.Text
        Call Load_DataOption()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        GroupBox2.Visible = False
        XpGradientPanel2.Visible = False
        Button1.Visible = True
        Button3.Visible = True
        Button6.Visible = True
    End Sub

    ''' <summary>
    ''' The table is copied because a DataTable can belong to only one DataSet, and adding the
    ''' original to the dialog's dataset would throw. Errors, such as the table not existing before
    ''' the first load, are swallowed.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dlg As New frmExportProcess
        Try
            dlg.ds_.Tables.Add(ds_Table.Tables("TAP_RefundAnnal").Copy)
            dlg.gdxExport = gexPerson
            dlg.ShowDialog()
            dlg.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets ccb1 and ccb2 to the first and last day of the chosen month within CCMN1's year, the
    ''' same derivation Button1 uses.
    ''' </summary>
    Private Sub CCMN2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles CCMN2.CloseUp
        If CCMN2.Text.Trim = "" Then
            Exit Sub
        End If
        Dim d As Date
        d = CCMN1.Value
        Dim d2 As Date = New Date(d.Year, CInt(CCMN2.Value), 1)
        ccb1.Value = d2
        d2 = d2.AddMonths(1)
        d2 = d2.AddDays(-1)
        ccb2.Value = d2
    End Sub

    Private Sub CCMN2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CCMN2.Click

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dlg As New FrmLoadAnnualMic
        dlg.ShowDialog()


    End Sub

    Private Sub rdb_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_All.CheckedChanged

    End Sub
End Class
