''' <summary>
''' Recalculates each selected employee's stored overtime balance against the leave recorded in a
''' date range, shows the result in the gexPerson grid, and on request writes the remainders back to
''' the database. Load fills the filter combos through Load_DataSelect, binds the employee combos
''' lazily in SetEmp, and wires CloseUp handlers so that choosing a range selects the matching radio
''' button. Cal21 builds the person filter from the radio buttons, runs one leave-sum query per
''' employee, and fills the in-memory "Data" table whose T and L columns Button2 then reads. Button2
''' and the export therefore depend on Cal21 having run first. Every method shares ds_Table and
''' da_Table, so tables loaded once stay in place between calculations and are found again by name.
''' </summary>
Public Class frmCutOTTranfer
    ''' <summary>
    ''' ds_Table holds every table the form uses: the lookups, "CalL21", "Leave_Process" and "Data".
    ''' Each load clears and refills a table by name, so the table names are the keys that connect
    ''' the methods.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' False until SetEmp has bound the employee combos; Load resets it to False before loading
    ''' data.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Binds both employee range combos to "Rdb_IDEmp" only on the first call, so the lists are
    ''' filled only when a user opens one. The flag stops the binding from being repeated.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            ' DoEvents lets pending UI messages run before the binding fills the dropdowns.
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
    ''' Each block clears its named table if the table exists. On the first load the table is
    ''' absent, so Clear throws and the empty Catch lets GetDataset create it.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            ' Reset closes files opened through the VB FileSystem functions, and it is reached
            ' only when Clear succeeded.
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Employees are ordered by PersonCode, so the range combos list codes in the same order
        ' that Cal21's between filter compares them.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        '------------- โหลด CM1s ---------------
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Only CM1 is bound here. CM2 to CM6 stay in ds_Table so mcc_SelectGroup_CloseUp can
        ' rebind the same combos to another level without running a query.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        '-------------โหลด Cm2---------------
        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        ''-------------โหลด Cm3s---------------
        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        ''-------------โหลด Cm4s---------------
        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        ''-------------โหลด Cm5s---------------
        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        ''-------------โหลด Cm6---------------
        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' The group list feeds mcc_SelectGroup. Its numeric value picks both the CM table and the
        ' PNT_Person.CmbNID column used in Cal21.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' Load calls this once, after Load_DataSelect. Calling it again would attach each handler a
    ''' second time, so every event would run twice.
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
    ''' Closing either combo of a range checks the radio button that makes Cal21 filter by that
    ''' range. The match is made on the control's Name, so renaming a combo breaks the link without
    ''' any error.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcb As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Dim st As String = mcb.Name
        Select Case st
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Only English ("E") changes any text; otherwise the designer captions stay. Captions are read
    ''' in two batches, one after LoadLabel("G") and one after LoadLabel(Me.Name), so keep each
    ''' caption in its batch when editing.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")

            GroupBox3.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            ' Columns are addressed by position here but by name in Load, so the grid's designed
            ' column order must stay as it is.
            gexPerson.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)

            LoginTime.LoadLabel(Me.Name)
            Button1.Text = "Calculate"
            gexPerson.Tables(0).Columns(3).Caption = "Old (year)"
            gexPerson.Tables(0).Columns(4).Caption = "Old statutory"
            gexPerson.Tables(0).Columns(5).Caption = "take of balance"
            gexPerson.Tables(0).Columns(6).Caption = "Used"
            gexPerson.Tables(0).Columns(7).Caption = "Remainder"
            gexPerson.Tables(0).Columns(8).Caption = LoginTime.Ck_Label(Me.Name, 8)
            gexPerson.Tables(0).Columns(10).Caption = LoginTime.Ck_Label(Me.Name, 9)
            gexPerson.Tables(0).Columns(2).Caption = "Name - Surname"
            Button2.Text = "Transfer OT"
            Label7.Text = "You get check or validation data beforce tranfer the Compensate leave employee but the system can tranfer once time  so you can process a meny time"
            gexPerson.Tables(0).Columns(9).Caption = LoginTime.Ck_Label(Me.Name, 22)
            Label4.Text = "Choose date of Processing"
        End If
    End Sub
    ''' <summary>
    ''' Taken from the company setup row only when Type_LeaveOT is 1; otherwise it stays False.
    ''' </summary>
    Dim CKSumOT_LeaveOT As Boolean
    ''' <summary>
    ''' Order: captions, company setting, lookup data, handlers, default dates, level captions and
    ''' toolbar.
    ''' </summary>
    Private Sub frmOTTranfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadLang()

        CKSumOT_LeaveOT = False
        sqlStr = "SELECT   ShowStartLeave,Year_SumHistory  ,CKSumOT_LeaveOT FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Table.GetDataset(ds_Table, sqlStr, "N", False)
        ' A null or unconvertible CKSumOT_LeaveOT throws into the empty Catch, so the flag stays
        ' False.
        If ds_Table.Tables("N").Rows.Count > 0 Then
            If LoginTime.Type_LeaveOT = 1 Then
                Try
                    CKSumOT_LeaveOT = ds_Table.Tables("N").Rows(0).Item("CKSumOT_LeaveOT")
                Catch ex As Exception
                End Try
            End If
        End If
        ckcomboEmp = False
        Load_DataSelect()
        setOptinClick()

        ' Both ends of the range default to today, so Calculate with no changes sums only the
        ' current day's leave.
        ccbLeave_DateS.Value = Now
        ccbLeave_DateE.Value = Now
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6
        ModuleToolBar.SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")

        ' Cal21 fills the L1 to L4 columns only when TypeProcess is 257, and they are shown only
        ' in that mode.
        If LoginTime.TypeProcess = 257 Then
            gexPerson.Tables(0).Columns("L1").Visible = True
            gexPerson.Tables(0).Columns("L2").Visible = True
            gexPerson.Tables(0).Columns("L3").Visible = True
            gexPerson.Tables(0).Columns("L4").Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Picking a group forces the group filter and rebinds both range combos to that level's table;
    ''' for example, Value 3 binds them to "CM3". The text is cleared first so an ID from the
    ''' previous level is not kept as the range. An empty selection leaves the old binding in place.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
        ElseIf mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Cal21()
    End Sub
    ''' <summary>
    ''' For each filtered employee, converts OTSum_Year to minutes, subtracts the leave minutes in
    ''' TAM_TimeDay between the two dates, and stores the old balance, the amount used, the
    ''' remainder and the value to write back in a "Data" row. Button2 saves T0 and L4 from these
    ''' rows.
    ''' </summary>
    Sub Cal21()
        Try
            ds_Table.Tables("Age").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        Dim ckStr As String
        ' If no radio button is checked, ckStr stays Nothing, which concatenates as an empty
        ' string, so every employee under L_Wh is read.
        If rdb_All.Checked Then
            ckStr = ""
        End If
        If rdb_Cm1.Checked Then
            ' When the group filter is chosen but no group is picked, the method stops before
            ' running any query.
            If mcc_SelectGroup.Text = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                ' Example: group 2 with range 5 to 9 gives " and (PNT_Person.Cmb2ID between 5 and
                ' 9) ". Val turns an empty combo value into 0. A group Value of 0 or less adds no
                ' filter.
                ckStr = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked Then
            ' Codes are compared as strings. Single quotes are doubled so a code cannot end the
            ' SQL literal.
            ckStr = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ds_Table.Tables("CalL21").Clear()
        Catch ex As Exception
        End Try
        ' The join to TAP_DataTime brings the stored balance OTSum_Year, its year label
        ' Year_OTSum, Year_Leave4, and the ck3G2S flag read in mode 257.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.TypeProcessSalary,PNT_Person.StartDate , TAP_DataTime.LeaveLevel, TAP_DataTime.Year_OTSum, TAP_DataTime.OTSum_Year ,  TAP_DataTime.Year_Leave4  ,TAP_DataTime.ck3G2S " &
            LoginTime.sqlForm &
                 " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  " & LoginTime.L_Wh & ckStr & " Order by PNT_Person.PersonCode"

        da_Table.GetDataset(ds_Table, sqlStr, "CalL21", False)
        '--------------------------------

        Dim MaxWorkday(2) As Long
        Dim CountDay As Double
        ckTE()
        MaxWorkday(0) = 0
        MaxWorkday(1) = 0
        MaxWorkday(2) = 0

        XtraProgressBar1.BarValue = 0
        ' MaxWorkday(0) is the row total and MaxWorkday(1) counts the rows done; only these two
        ' slots drive the progress bar.
        MaxWorkday(0) = ds_Table.Tables("CalL21").Rows.Count()
        xgp1.Visible = True : xgp2.Visible = True

        '----------------

        Dim aofArray As String() = New String(10) {}
        '-----------------

        '-----------------Create TA_Process---------------------------
        Dim ags As String()
        Dim dtTmp As DateTime() = New DateTime(2) {}
        Dim dtStart As DateTime
        '------------------------END -------------------------------------
        Dim TimeOT As Double


        ' Tables.Add throws when "Data" already exists from an earlier run. The Catch keeps the
        ' old table, which the next block empties.
        Try
            Dim dtTmp1 As DataTable
            dtTmp1 = New DataTable()
            dtTmp1.TableName = "Data"
            dtTmp1.Columns.Add(New DataColumn("PersonID", GetType(Double)))
            dtTmp1.Columns.Add(New DataColumn("Personcode", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("Name", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("T0", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("T1", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("T2", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("T3", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("T4", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("T5", GetType(Double)))
            dtTmp1.Columns.Add(New DataColumn("Cmb1NameT", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("Cmb3NameT", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("Cmb4NameT", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("Cmb5NameT", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("Cmb6NameT", GetType(String)))

            dtTmp1.Columns.Add(New DataColumn("L1", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("L2", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("L3", GetType(String)))
            dtTmp1.Columns.Add(New DataColumn("L4", GetType(String)))
            ds_Table.Tables.Add(dtTmp1)
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("Data").Clear()
        Catch ex As Exception
        End Try
        ' The grid is unbound while rows are added and rebound at the end, so it shows the new
        ' rows only after the loop finishes.
        gexPerson.DataBindings.Clear()

        For Each row1 As DataRow In ds_Table.Tables("CalL21").Rows

            '------------------------------------------------------
            Dim dtNewRow As DataRow = ds_Table.Tables("Data").NewRow()
            dtNewRow("PersonID") = row1.Item("PersonID")
            dtNewRow("Personcode") = row1.Item("PersonCode")
            dtNewRow("Name") = row1.Item("NName")
            dtNewRow("Cmb1NameT") = row1.Item("Cmb1NameT")
            dtNewRow("Cmb2NameT") = row1.Item("Cmb2NameT")
            dtNewRow("Cmb3NameT") = row1.Item("Cmb3NameT")
            dtNewRow("Cmb4NameT") = row1.Item("Cmb4NameT")
            dtNewRow("Cmb5NameT") = row1.Item("Cmb5NameT")
            dtNewRow("Cmb6NameT") = row1.Item("Cmb6NameT")
            Dim ags1 As String()

            Try
                ' OTSum_Year is "h:mm", so "12:30" becomes 12*60+30 = 750 minutes. A null value or
                ' one without a colon throws, and the balance then counts as 0.
                ags1 = Split(row1.Item("OTSum_Year"), ":") 'hour OTSum_Year
                TimeOT = Val(ags1(0)) * 60 + Val(ags1(1))
            Catch ex As Exception
                TimeOT = 0
            End Try

            ' T3 and T4 keep the stored year and balance text unchanged, for the log row that
            ' Button2 writes.
            dtNewRow("T3") = row1.Item("Year_OTSum") & ""
            dtNewRow("T4") = row1.Item("OTSum_Year") & ""

            '======================================
            '-------------------Cut L2-L4--------------------------------

            Try
                ds_Table.Tables("L21").Clear()
            Catch ex As Exception
            End Try
            Try
                ds_Table.Tables("Leave_Process").Clear()
            Catch ex As Exception
            End Try

            '------------------Cut Leave------------------------
            CountDay = 0
            ' Sums the person's leave columns over the inclusive date range. L1 and D1 feed the
            ' overtime deduction, and L4 and D4 feed the mode-257 balance. BF is added only in
            ' mode 257.
            sqlStr = "SELECT  sum(LeaveI4) as L4,sum(LeaveD4) as D4 ,sum(Leavei21) as L1,sum(LeaveD21) as D1  ,sum(Beforce_TimeOut_Cut) as BF   FROM TAM_TimeDay Where  (WorkDay>='" & ConvertDate(ccbLeave_DateS.Value.Date) & "'  and   WorkDay<='" & ConvertDate(ccbLeave_DateE.Value.Date) & "') and  PersonID = " & row1.Item("PersonID")
            da_Table.GetDataset(ds_Table, sqlStr, "Leave_Process", False)
            If ds_Table.Tables("Leave_Process").Rows.Count > 0 Then
                ' The sums are treated as minutes. Null sums from a range with no rows become 0
                ' through Val of "".
                CountDay = Val(ds_Table.Tables("Leave_Process").Rows(0).Item("L1") & "") + Val(ds_Table.Tables("Leave_Process").Rows(0).Item("D1") & "")
                If LoginTime.TypeProcess = 257 Then
                    Try
                        ' A null ck3G2S makes the comparison throw; the exception is caught and BF
                        ' is not added.
                        If row1.Item("ck3G2S") = True Then
                            CountDay = CountDay + Val(ds_Table.Tables("Leave_Process").Rows(0).Item("BF") & "")
                        End If
                    Catch ex As Exception

                    End Try
                End If
                If CountDay > 0 Then
                    ' \ is integer division, so 90 minutes gives "01:30". With no leave, T1 is
                    ' blank.
                    dtNewRow("T1") = Format(CountDay \ 60, "00") & ":" & Format(CountDay Mod 60, "00")
                Else
                    dtNewRow("T1") = ""
                End If
            End If
            'end cut Leave---------------------------
            TimeOT = TimeOT - CountDay

            If TimeOT > 0 Then
                dtNewRow("T2") = Format(TimeOT \ 60, "00") & ":" & Format(TimeOT Mod 60, "00")
            Else
                dtNewRow("T2") = ""
            End If
            If TimeOT > 0 Then
                ' T0 is the value Button2 writes into OTSum_Year. It repeats T2 only while the
                ' remainder is positive.
                dtNewRow("T0") = dtNewRow("T2")
            Else
                dtNewRow("T0") = ""
            End If
            '---------------------------------LeaveCut----------------------------
            If LoginTime.TypeProcess = 257 Then
                ' Mode 257 reuses TimeOT and CountDay for the leave balance, so the overtime
                ' values must already be stored in the row before this point.
                TimeOT = 0 : CountDay = 0
                Dim HPX As Integer
                ' HPX is the number of minutes in one day of this balance. It is HP_M for salary
                ' type "M" and HP_D otherwise, and is overridden by an "h:mm" HperUser value when
                ' one is present. Any read or parse error keeps the default.
                If row1.Item("TypeProcessSalary") = "M" Then
                    HPX = LoginTime.HP_M
                Else
                    HPX = LoginTime.HP_D
                End If
                Try
                    If row1.Item("HperUser") & "" <> "" Then
                        ags = Split(row1.Item("HperUser"), ":")
                        HPX = Val(ags(0)) * 60 + Val(ags(1))
                    End If
                Catch ex As Exception
                End Try

                dtStart = row1.Item("StartDate")
                ' An employee who started in the end date's year has no carried balance, so L1
                ' stays blank and TimeOT stays 0.
                If dtStart.Year = ccbLeave_DateE.Value.Year Then
                    dtNewRow("L1") = ""
                Else
                    Try
                        If row1.Item("Year_Leave4") & "" <> "" Then
                            dtNewRow("L1") = row1.Item("Year_Leave4") & ""
                            ' Year_Leave4 is "d-h:mm". With HPX 480, "2-3:15" is 2*480+3*60+15 =
                            ' 1155 minutes. Text that does not parse leaves TimeOT at 0.
                            ags = CStr(row1.Item("Year_Leave4") & "").Trim.Split("-"c)
                            Dim agss As String() = ags(1).Trim.Split(":"c)
                            TimeOT = Val(ags(0)) * HPX + Val(agss(0)) * 60 + CDbl(agss(1))
                        End If
                    Catch ex As Exception
                    End Try
                End If
                CountDay = 0
                If ds_Table.Tables("Leave_Process").Rows.Count > 0 Then
                    CountDay = Val(ds_Table.Tables("Leave_Process").Rows(0).Item("L4") & "") + Val(ds_Table.Tables("Leave_Process").Rows(0).Item("D4") & "")
                End If

                If CountDay > 0 Then
                    ' Uses the same d-h:mm format: 500 minutes with HPX 480 gives "1-0:20".
                    dtNewRow("L2") = (CountDay \ HPX) & "-" & ((CountDay Mod HPX) \ 60) & ":" & Format(CountDay Mod HPX Mod 60, "00")
                End If

                TimeOT = TimeOT - CountDay

                If TimeOT > 0 Then
                    ' Example: 1155 minus 500 is 655, which gives "1-2:55". A balance that is used
                    ' up leaves L3 and L4 blank.
                    dtNewRow("L3") = (TimeOT \ HPX) & "-" & ((TimeOT Mod HPX) \ 60) & ":" & Format(TimeOT Mod HPX Mod 60, "00")
                Else
                    dtNewRow("L3") = ""
                End If

                If TimeOT > 0 Then
                    dtNewRow("L4") = dtNewRow("L3")
                Else
                    dtNewRow("L4") = ""
                End If
            End If


            ds_Table.Tables("Data").Rows.Add(dtNewRow)

            '-------------------------------------

            MaxWorkday(1) = MaxWorkday(1) + 1
            ' The bar shows the percentage done; for example, row 5 of 25 gives 20. The update is
            ' skipped on every tenth row.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If MaxWorkday(1) Mod 10 <> 0 Then
                    XtraProgressBar1.BarValue = Int((MaxWorkday(1) / MaxWorkday(0)) * 100)
                End If
            End If
            ' DoEvents keeps the form painting during the per-employee queries.
            Application.DoEvents()
        Next

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        xgp1.Visible = False : xgp2.Visible = False
        gexPerson.SetDataBinding(ds_Table, "Data")
    End Sub
    ''' <summary>
    ''' Writes Cal21's results back for each employee: OTSum_Year gets T0 and a log row goes to
    ''' Tmp_CutOTTranfer. In mode 257, Year_Leave4 also gets L4 and a log row goes to
    ''' tmp_TransferL4. After a transfer OTSum_Year holds the remainder, so calculating and
    ''' transferring the same range again deducts the same leave a second time.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Before the first Calculate there is no "Data" table, so nothing is done.
        If ds_Table.Tables("Data") Is Nothing Then Exit Sub
        ' Only the answer No stops here; any other answer continues to the write-back.
        If MessageBox.Show("คุณต้องการที่จะตัดยอการลาสะสมคงเหลือใช่หรือไม่", "คำเตือน", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim MaxWorkday(2) As Long
        MaxWorkday(0) = 0
        MaxWorkday(1) = 0
        MaxWorkday(2) = 0

        XtraProgressBar1.BarValue = 0
        MaxWorkday(0) = ds_Table.Tables("Data").Rows.Count()
        xgp1.Visible = True : xgp2.Visible = True

        Dim sqlTransfer As String() = New String(2) {}
        For Each row1 As DataRow In ds_Table.Tables("Data").Rows
            ' Only rows with a non-empty T0 are written. T0 copies T2, the balance left after the
            ' range, and is blank when the time used meets or passes the balance, so those
            ' employees keep their OTSum_Year as it was.
            If row1.Item("T0") & "" <> "" Then
                ' Each statement runs in its own transaction and is committed before the next one
                ' starts, so rows already processed stay written if a later row fails.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "update TAP_DataTime set  OTSum_Year=?   Where personid=?"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NV", row1.Item("T0") & "")
                cExecute.sqlParameter_Value("@p2", "NM", row1.Item("PersonID"))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                'save Table Tranfer
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The log stores year T3, the range as "dd/MM/yy-dd/MM/yy", old balance T4, used
                ' T1, remainder T2, and the user with today's date.
                cmdsqlStr = "insert into Tmp_CutOTTranfer  ([PersonID],[Year_], [tmpDay],[Old_hour],[Used]," & vbTab & "[Avg_] ,userUpdate_) values(?,?,?,?,?,?,?)   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", row1.Item("PersonID"))
                cExecute.sqlParameter_Value("@p2", "NV", row1.Item("T3") & "")
                cExecute.sqlParameter_Value("@p3", "NV", Format(ccbLeave_DateS.Value.Date, "dd/MM/yy") & "-" & Format(ccbLeave_DateE.Value.Date, "dd/MM/yy"))
                cExecute.sqlParameter_Value("@p4", "NV", row1.Item("T4") & "")
                cExecute.sqlParameter_Value("@p5", "NV", row1.Item("T1") & "")
                cExecute.sqlParameter_Value("@p6", "NV", row1.Item("T2") & "")
                cExecute.sqlParameter_Value("@p7", "NV", LoginTime.L_User & " - " & Format(Now, "dd/MM/yy"))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            End If
            ' create tmp_TransferL4
            If LoginTime.TypeProcess = 257 Then
                ' L4 holds a copy of L3, the remaining leave balance, only while that balance
                ' is positive. Year_Leave4 is overwritten with it.
                If row1.Item("L4") & "" <> "" Then
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "update TAP_DataTime set  Year_Leave4=?   Where personid=?"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NV", row1.Item("L4") & "")
                    cExecute.sqlParameter_Value("@p2", "NM", row1.Item("PersonID"))
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                    'save Table

                    cExecute = New connExecute("")
                    Try
                        sqlTransfer(1) = "" : sqlTransfer(2) = ""
                        ' L1 to L4 are stored comma-joined in a single field. This range uses
                        ' four-digit years, unlike the overtime log.
                        sqlTransfer(1) = row1.Item("L1") & "," & row1.Item("L2") & "," & row1.Item("L3") & "," & row1.Item("L4")
                        sqlTransfer(2) = Format(ccbLeave_DateS.Value.Date, "dd/MM/yyyy") & "-" & Format(ccbLeave_DateE.Value.Date, "dd/MM/yyyy")
                        cExecute.BeginTransaction()
                        cExecute.sqlStr = "Insert into tmp_TransferL4 (PersonID,DateTran,L4,RangDate) values(?,getdate(),?,? )   "
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", row1.Item("PersonID"))
                        cExecute.sqlParameter_Value("@p2", "NV", sqlTransfer(1))
                        cExecute.sqlParameter_Value("@p3", "NV", sqlTransfer(2))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        ' A failed log insert is rolled back and skipped. The Year_Leave4 update
                        ' above has already been committed.
                        cExecute.Rollback()
                    End Try
                End If
            End If
            ' The progress bar uses the same percentage rule as in Cal21.
            MaxWorkday(1) = MaxWorkday(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If MaxWorkday(1) Mod 10 <> 0 Then
                    XtraProgressBar1.BarValue = Int((MaxWorkday(1) / MaxWorkday(0)) * 100)
                End If
            End If
        Next
        MessageBox.Show("ตัดข้อมูลการลาสะสมคงเหลือเสร็จเรียบร้อย", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        xgp1.Visible = False : xgp2.Visible = False
    End Sub

    ''' <summary>
    ''' Hands frmExportProcess a copy of "Data" together with the grid, so the export cannot change
    ''' the table that Button2 reads.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Any error, including a missing Data table before Calculate, is shown in a message, and no
        ' export form appears.
        Dim langSwitched As Boolean = False
        Try
            Dim fm As New frmExportProcess
            fm.ds_.Tables.Add(ds_Table.Tables("Data").Copy)
            fm.gdxExport = gexPerson
            ckTE()
            ' The flag is set only after ckTE returns, so Finally calls ckTh only when ckTE has
            ' run.
            langSwitched = True
            fm.Old_DaTA_ = "Export Excel"
            fm.New_DaTA_ = Me.Name
            fm.ShowDialog()
            fm.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then Call ckTh()
        End Try
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Only tag 13 is handled, and it closes the form; other buttons do nothing here.
        Dim key As Object = e.Button.Tag
        Select Case key
            Case 13
                Close()
        End Select
    End Sub
End Class
