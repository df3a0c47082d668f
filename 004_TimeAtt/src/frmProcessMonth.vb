''' <summary>
''' Runs the per-period work-time summary for a chosen set of employees and sends it toward payroll.
''' On load the form fills lookup tables into the shared ds_Table and shows, hides or presets option
''' controls according to LoginTime.TypeProcess. Choosing a month and a period calls Load_DATA,
''' which fills the eight daily and monthly date pickers from TAM_SETPayMent. Button1_Click checks
''' the inputs, builds the Person table through Load_DataOption and writes log entries. It then sets
''' up a C_Process_Month from the form's values, lets frmCheckForProcess confirm the run, and calls
''' ProcessMonth once per person. Some process types then run extra steps: a payroll pass, saving a
''' company date, a second check, or a missing-timesheet report.
''' </summary>
Public Class frmProcessMonth
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' One DataSet shared by every method on the form. Each query refills a table by name
    ''' (Rdb_IDEmp, CM1 to CM6, Person, ckPerson and others), so a later load replaces what an
    ''' earlier one left under the same name.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Adapter on the shared adoConn that every query writing into ds_Table goes through.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Form-level row variable used as the loop variable over the Person rows in Button1_Click;
    ''' Load_DATA declares its own local dr instead.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Guards SetEmp so the two employee combos are bound to Rdb_IDEmp once, on the first click,
    ''' not at load.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Changes captions only when Lang is "E"; in every other case the designer text stays. The
    ''' group label set is loaded first, then the form's own set, and the same index numbers are
    ''' read again after the second LoadLabel call.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)

            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)

            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)

            Label1.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 7)
            LoginTime.LoadLabel(Me.Name)

            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 2)

            Button1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label11.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label10.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label12.Text = LoginTime.Ck_Label(Me.Name, 7)

            Label6.Text = LoginTime.Ck_Label(Me.Name, 8)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 9)

            Label8.Text = LoginTime.Ck_Label(Me.Name, 10)
            Label9.Text = LoginTime.Ck_Label(Me.Name, 11)
            ' Label4 was already set from the group set above; this later assignment is the one
            ' that stays.
            Label4.Text = LoginTime.Ck_Label(Me.Name, 12)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 13)
            CheckBox1.Text = LoginTime.Ck_Label(Me.Name, 14)
            mccMonth.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 6)
        End If
    End Sub

    ''' <summary>
    ''' The order matters: LoadLang first, then the lookup tables, then the CloseUp handlers that
    ''' depend on the bound combos, then the month list. After that come the per-process-type
    ''' adjustments to the option controls.
    ''' </summary>
    Private Sub frmProcessMonth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()


        ' False until the user first clicks an employee control, so Rdb_IDEmp is loaded here but
        ' bound only later by SetEmp.
        ckcomboEmp = False
        ccmYear.Value = Now()
        Call Load_DataSelect()
        ' Must run only once and after Load_DataSelect, because each call attaches another CloseUp
        ' handler to the four range combos.
        Call setOptinClick()
        LoadTableMaster.TAM_Month(ds_Table)
        mccMonth.SetDataBinding(ds_Table, "TAM_Month")


        ' All eight period dates start empty. They stay empty until Load_DATA finds a
        ' TAM_SETPayMent row, and Button1_Click passes Nothing for any picker still empty.
        ccb_D1.IsNullDate = True
        ccb_D2.IsNullDate = True
        ccb_D3.IsNullDate = True
        ccb_D4.IsNullDate = True

        ccb_M1.IsNullDate = True
        ccb_M2.IsNullDate = True
        ccb_M3.IsNullDate = True
        ccb_M4.IsNullDate = True

        If LoginTime.TypeProcess <> EmName_VB.P18_BELMETEC Then
            ck_processAllIncombyDateOT.Visible = False
        End If
        ' The Else here hides and unchecks CheckBox2 for every type other than 42. The type 43
        ' block must therefore come after it, or 43 would be hidden again.
        If LoginTime.TypeProcess = 42 Then
            CheckBox2.Visible = True
            CheckBox2.Checked = True
        Else
            CheckBox2.Visible = False
            CheckBox2.Checked = False
        End If
        If LoginTime.TypeProcess = 43 Then
            CheckBox2.Visible = True
            CheckBox2.Checked = True
        End If
        If LoginTime.TypeProcess = 55 Then
            ck_processAllIncombyDateOT.Visible = True
            ck_processAllIncombyDateOT.Checked = True
        End If
        If LoginTime.TypeProcess = 56 Then
            ck_processAllIncombyDateOT.Visible = True
            ck_processAllIncombyDateOT.Checked = True
        End If

        ' The Else only hides w0, w1 and w2 for every type except 53. It does not touch the
        ' checkbox that types 55 and 56 made visible above.
        If LoginTime.TypeProcess = 53 Then
            ck_processAllIncombyDateOT.Visible = True
            ck_processAllIncombyDateOT.Checked = True
        Else
            w0.Visible = False
            w1.Visible = False
            w2.Visible = False

        End If

        ' Button3, which opens the OTG dialog, is shown only for process type 60.
        If LoginTime.TypeProcess <> 60 Then
            Button3.Visible = False
        End If

        'เลือกไปทุกตัว  เชค ลา
        If LoginTime.TypeProcess = 93 Then
            ' For type 93 the option is forced on and disabled so it cannot be cleared, and its
            ' caption is replaced rather than appended to.
            ck_processAllIncombyDateOT.Visible = True
            ck_processAllIncombyDateOT.Checked = True
            ck_processAllIncombyDateOT.Enabled = False
            ck_processAllIncombyDateOT.Text = "ลา,ขาด,สาย,รายการได้ ทุกรายการตามวันโอที"

        End If
        ' Row variable shared by the two period-list loops below.
        Dim dv As DataRow

        If LoginTime.TypeProcess = 132 Then
            Try
                ' DataTableCollection returns Nothing for a table that does not exist yet. On the
                ' first load Clear therefore throws, and the empty Catch lets the query below
                ' create the table.
                ds_Table.Tables("TAM_SETPayMent").Rows.Clear()
            Catch ex As Exception

            End Try
            ' Gets the distinct Period_Spical values of this company's time data; they become
            ' extra choices in the period combo.
            sqlStr = " SELECT DISTINCT TAP_DataTime.Period_Spical as P FROM  TAP_DataTime INNER JOIN  PNT_Person ON TAP_DataTime.PersonID = PNT_Person.PersonID" & _
                     " Where   CompanyID = " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETPayMent", False)
            If ds_Table.Tables("TAM_SETPayMent").Rows.Count > 0 Then
                For Each dv In ds_Table.Tables("TAM_SETPayMent").Rows
                    ' Appending "" turns a DBNull into an empty string, so rows with no value add
                    ' no empty item to the combo.
                    If dv("P") & "" <> "" Then
                        ccmPeriod.Items.Add(dv("P") & "")
                    End If

                Next
            End If
            CheckBox1.Text = "ประมวลผลเฉพาะโอที"
        End If

        If LoginTime.TypeProcess = 141 Then
            ' Defaults to today. It is then overwritten by the company's stored
            ' DateSumLateperYear. If there is no setup row, or the value will not convert, the
            ' empty Catch keeps today's date.
            CalendarCombo1.Value = Now()
            Label14.Visible = True
            CalendarCombo1.Visible = True

            Try
                ds_Table.Tables("TAM_SETUPCompany").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  DateSumLateperYear FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
            Try

                CalendarCombo1.Value = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("DateSumLateperYear")
            Catch ex As Exception

            End Try
        End If

        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            CheckBox3.Visible = True
        End If

        ' For type 183 the period combo gets every configured period above 6. CkNa then ticks
        ' CheckBox1 whenever such a period is chosen.
        If LoginTime.TypeProcess = 183 Then
            Label15.Visible = True
            Label15.Text = "งวดปกติจะมี วันทำงาน  ขาด ลา สาย ออกก่อน เท่านั้น (1-6)"
            Label15.Left = CheckBox1.Left

            Try
                ds_Table.Tables("PR_ConfigSetPeriod").Clear()
            Catch ex As Exception

            End Try
            ' Only periods greater than 6 are listed; periods 1 to 6 are typed or picked from the
            ' designer list.
            sqlStr = "Select DISTINCT SetPeriodPeriod FROM PR_ConfigSetPeriod Where SetPeriodPeriod > 6 and ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "PR_ConfigSetPeriod", False)
            If ds_Table.Tables("PR_ConfigSetPeriod").Rows.Count > 0 Then
                For Each dv In ds_Table.Tables("PR_ConfigSetPeriod").Rows
                    If dv("SetPeriodPeriod") & "" <> "" Then
                        ccmPeriod.Items.Add(dv("SetPeriodPeriod") & "")
                    End If

                Next
            End If
        End If

        If LoginTime.TypeProcess = 211 Then
            ck_processAllIncombyDateOT.Visible = True
            ck_processAllIncombyDateOT.Checked = True
        End If

        If LoginTime.TypeProcess = 219 Then
            ck_processAllIncombyDateOT.Visible = True
            ck_processAllIncombyDateOT.Checked = True

        End If

        ' This check reads the E_Tiger database case, not TypeProcess. Button1_Click reads it the
        ' same way when it copies the checkbox.
        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 38 Then
            ck_processAllIncombyDateOT.Visible = True
            ck_processAllIncombyDateOT.Checked = True
        End If

        ' These types get periods 11 and 12. CheckBox1 is hidden; for type 274 Button1_Click sets
        ' it from the chosen period instead.
        If LoginTime.TypeProcess = 274 Or LoginTime.TypeProcess = 52 Or LoginTime.TypeProcess = 289 Then
            ccmPeriod.Items.Add("11")
            ccmPeriod.Items.Add("12")
            CheckBox1.Visible = False
        End If
        If LoginTime.TypeProcess = 256 Then
            ck_processAllIncombyDateOT.Visible = True
            ck_processAllIncombyDateOT.Checked = True
            ck_processAllIncombyDateOT.Enabled = False
            ' Uses &= so this text is added to the existing caption; type 93 above replaces it
            ' instead.
            ck_processAllIncombyDateOT.Text &= "รายการได้ทุกตัว ยกเว้น ค่า Class และ วันทำงานคิดตามวันโอที"
        End If


    End Sub
    ''' <summary>
    ''' Returns True when TAP_LogProcessSentTopayroll already has a row for the chosen year, month,
    ''' period and company. A user with a 'TAPS' entry in ADM_ckProgram leaves early with the
    ''' default False, so for that user the check never blocks.
    ''' </summary>
    Function CkTimeProcess() As Boolean
        Dim ds As New DataSet
        Dim daADM As New Mydata(adoConn, "", "")
        sqlStr = "SELECT  ADM_ckProgram.UserID  FROM  ADM_User INNER JOIN ADM_ckProgram ON  ADM_User.ID_User = ADM_ckProgram.UserID  " & _
            " Where ADM_ckProgram.ProCode='TAPS' " & _
            " and  ADM_User.UserName ='" & Replace(LoginTime.L_User, "'", "''") & "'"
        daADM.GetDataset(ds, sqlStr, "ADM_Program", False)
        If ds.Tables("ADM_Program").Rows.Count > 0 Then
            ' Exit Function without a value returns False for a Boolean function, so Button1_Click
            ' goes on for these users.
            Exit Function
        End If
        ' Val turns the period text into a number: "3" gives 3 and text that is not numeric gives
        ' 0. Both queries fill the same local DataSet under different table names.
        sqlStr = "SELECT * FROM  TAP_LogProcessSentTopayroll  Where Year_=" & ccmYear.Value.Year & _
                " and  Month_ =" & mccMonth.Value & "  and Period =" & Val(ccmPeriod.Text) & _
                " and   IDCompany = " & LoginTime.ID_Company
        daADM.GetDataset(ds, sqlStr, "TAP_LogProcessSentTopayroll", False)
        If ds.Tables("TAP_LogProcessSentTopayroll").Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Loads employee codes into Rdb_IDEmp and the distinct group codes into CM1 to CM6, each
    ''' limited by LoginTime.L_Wh. At first only CM1 is bound to the range combos; mcc_SelectGroup
    ''' rebinds them to another CM table later.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ' Reset sits inside the same Try, so when Clear throws on a table that does not exist
            ' yet, Reset is skipped for that step.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' sqlDistinctCm1 supplies the SELECT and FROM parts, and L_Wh the WHERE part that the
        ' ORDER BY follows.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        ' The start and end combos share one table, so either can pick any code in the list.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' Fills the group selector whose Value (1 to 6) chooses which CM table the range combos
        ' show.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ''' <summary>
    ''' Attaches the handlers by code instead of Handles clauses; the four combos share one handler.
    ''' </summary>
    Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
  
    ''' <summary>
    ''' Picking in a range combo also selects the radio button that goes with it. The choice is made
    ''' by control Name, so renaming any of these combos silently breaks it.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim CloseUp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        CloseUp = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case CloseUp.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub
    ''' <summary>
    ''' Choosing group n rebinds both range combos to table "CM" &amp; n. For example, Value 3 binds
    ''' them to CM3, which Load_DataSelect filled from PNM_Cmb3. The old texts are cleared first so
    ''' a code from the previous group is not kept.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        ' An empty selection still leaves the group radio checked but keeps the current binding.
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


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Year, month and period must all be set, and the user must confirm, before any work or
        ' logging starts.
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
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' For type 17 a period that already has a send-to-payroll log row cannot be run again. The
        ' log row is written further down in this method.
        If LoginTime.TypeProcess = 17 Then

            If CkTimeProcess() = True Then
                MessageBox.Show("มีการประมวลผลไปแล้ว คุณไม่สามารถที่จะประมวลผลได้", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        End If
        ' For type 274 CheckBox1 follows the period: "11" or "12" turns it on, and any other
        ' period turns it off.
        If LoginTime.TypeProcess = 274 Then
            If ccmPeriod.Text.Trim = "11" Or ccmPeriod.Text.Trim = "12" Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
        End If

        ' c carries every setting that ProcessMonth reads. oic(0) holds the number of people and
        ' oic(1) the number done so far, for the progress bar.
        Dim c As New C_Process_Month
        Dim oic(2) As Long

        ' Only ever set to True here; a fresh C_Process_Month is created for each run.
        If CheckBox1.Checked = True Then
            c.ckProcessOTNoDay = True
        End If

        oic(0) = 0
        oic(1) = 0
        oic(2) = 0
        Me.XtraProgressBar1.BarValue = 0

        ' Rebuilds the Person table from the current selection. Its row count sizes the progress
        ' bar.
        Call Load_DataOption()
        oic(0) = ds_Table.Tables("Person").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True

        ' Empty pickers are passed as Nothing, so the class gets each of the four daily and four
        ' monthly dates only when the user or Load_DATA supplied it.
        If ccb_D1.IsNullDate = False Then c.DateD(1) = ccb_D1.Value Else c.DateD(1) = Nothing
        If ccb_D2.IsNullDate = False Then c.DateD(2) = ccb_D2.Value Else c.DateD(2) = Nothing
        If ccb_D3.IsNullDate = False Then c.DateD(3) = ccb_D3.Value Else c.DateD(3) = Nothing
        If ccb_D4.IsNullDate = False Then c.DateD(4) = ccb_D4.Value Else c.DateD(4) = Nothing

        If ccb_M1.IsNullDate = False Then c.DateM(1) = ccb_M1.Value Else c.DateM(1) = Nothing
        If ccb_M2.IsNullDate = False Then c.DateM(2) = ccb_M2.Value Else c.DateM(2) = Nothing
        If ccb_M3.IsNullDate = False Then c.DateM(3) = ccb_M3.Value Else c.DateM(3) = Nothing
        If ccb_M4.IsNullDate = False Then c.DateM(4) = ccb_M4.Value Else c.DateM(4) = Nothing

        c.tmpMoth = mccMonth.Value

        c.tmpPeriod = ccmPeriod.Text
        c.tmpYear = ccmYear.Value.Year
        ' Describes the selection for the log. With employee codes A001 to A050 and txtEmp empty
        ' this gives "A001-A050[]". It stays Nothing when the group radio is checked but no group
        ' is chosen.
        Dim AllData_Sql As String

        If rdb_All.Checked = True Then
            AllData_Sql = "All"
        End If
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                AllData_Sql = mccS_Cm1.Text & "-" & mccE_Cm1.Text
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            AllData_Sql = mccS_Emp.Text & "-" & mccE_Emp.Text & "[" & txtEmp.Text & "]"
        End If
        ' Old_DaTA records year/month/period and the eight date texts, and New_DaTA the selection.
        ' The log entry is written before the company setup checks, so a run stopped by those
        ' checks is still logged.
        Old_DaTA = ccmYear.Value.Year & "/" & c.tmpMoth & "/" & c.tmpPeriod & "[D:" & ccb_D1.Text & "-" & ccb_D2.Text & "-" & ccb_D3.Text & "-" & ccb_D4.Text & "][M:" & ccb_M1.Text & "-" & ccb_M2.Text & "-" & ccb_M3.Text & "-" & ccb_M4.Text & "]"
        New_DaTA = AllData_Sql
        Call UpdateLogfile("ส่งระบบเงินเดือน", Old_DaTA, New_DaTA, "")

        ' Missing company setup or rounding setup stops the run with a warning before any person
        ' is processed.
        Try
            c.TAM_SETUPCompany()
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่มีการตั้งค่าบริษัท, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        Try
            c.TAM_CutTime()
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่มีการตั้งค่าบริษัท_เรื่องการปัดเศษ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        ' Leave totals are read only for these types or when CheckBox2 is on. With no setup row
        ' both fall back to the date part of the daily start picker.
        If LoginTime.TypeProcess = 23 Or CheckBox2.Checked = True Or LoginTime.TypeProcess = 154 Or LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            Try
                ds_Table.Tables("L").Clear()
                Reset()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT  SumLeave1,SumleaveOther FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "L", False)
            If ds_Table.Tables("L").Rows.Count > 0 Then
                c.TSummer = ds_Table.Tables("L").Rows(0).Item("SumLeave1")
                c.TOther = ds_Table.Tables("L").Rows(0).Item("SumleaveOther")
            Else
                c.TSummer = ccb_D1.Value.Date
                c.TOther = ccb_D1.Value.Date
            End If
        End If
        If CheckBox2.Checked = True Then
            c.ck_SumAllLeave = True
        Else
            c.ck_SumAllLeave = False
        End If
        ' Reset to False first. Only the listed types, or E_Tiger case 38, copy the checkbox, so
        ' for other types its state is ignored even when it is visible.
        c.ck_processAllIncombyDateOT = False
        If LoginTime.TypeProcess = EmName_VB.P18_BELMETEC Or LoginTime.TypeProcess = 55 Or LoginTime.TypeProcess = 56 Or LoginTime.TypeProcess = 53 Then
            c.ck_processAllIncombyDateOT = ck_processAllIncombyDateOT.Checked
        End If


        If LoginTime.TypeProcess = 93 Then
            c.ck_processAllIncombyDateOT = ck_processAllIncombyDateOT.Checked
        End If

        If LoginTime.TypeProcess = 211 Then
            c.ck_processAllIncombyDateOT = ck_processAllIncombyDateOT.Checked
        End If

        If LoginTime.TypeProcess = 219 Then
            c.ck_processAllIncombyDateOT = ck_processAllIncombyDateOT.Checked
        End If

        If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 38 Then
            c.ck_processAllIncombyDateOT = ck_processAllIncombyDateOT.Checked
        End If

        If LoginTime.TypeProcess = 256 Then
            c.ck_processAllIncombyDateOT = ck_processAllIncombyDateOT.Checked
        End If

        ' Always passed, even when CalendarCombo1 is hidden; ProcessMonth decides whether it
        ' matters.
        c.DateSumLateperYear = CalendarCombo1.Value.Date
        Dim frmCk As New frmCheckForProcess
        ' A DataTable can belong to only one DataSet, so the dialog gets a copy of Person.
        frmCk.ds_Table.Tables.Add(ds_Table.Tables("Person").Copy)
        If ccb_D1.IsNullDate = False Then frmCk.DateD(1) = ccb_D1.Value Else frmCk.DateD(1) = Nothing
        If ccb_D2.IsNullDate = False Then frmCk.DateD(2) = ccb_D2.Value Else frmCk.DateD(2) = Nothing
        If ccb_D3.IsNullDate = False Then frmCk.DateD(3) = ccb_D3.Value Else frmCk.DateD(3) = Nothing
        If ccb_D4.IsNullDate = False Then frmCk.DateD(4) = ccb_D4.Value Else frmCk.DateD(4) = Nothing

        If ccb_M1.IsNullDate = False Then frmCk.DateM(1) = ccb_M1.Value Else frmCk.DateM(1) = Nothing
        If ccb_M2.IsNullDate = False Then frmCk.DateM(2) = ccb_M2.Value Else frmCk.DateM(2) = Nothing
        If ccb_M3.IsNullDate = False Then frmCk.DateM(3) = ccb_M3.Value Else frmCk.DateM(3) = Nothing
        If ccb_M4.IsNullDate = False Then frmCk.DateM(4) = ccb_M4.Value Else frmCk.DateM(4) = Nothing

        frmCk.tmpMoth = mccMonth.Value

        frmCk.tmpPeriod = ccmPeriod.Text
        frmCk.tmpYear = ccmYear.Value.Year

        frmCk.CkData()
        ' The check dialog appears only when CkData found rows to show. The run continues only if
        ' Ckprocess is non-zero afterwards; otherwise the progress panels are hidden and nothing
        ' is processed.
        If frmCk.CkRowCount > 0 Then
            frmCk.ShowDialog()
        End If
        If frmCk.Ckprocess = 0 Then
            xgp1.Visible = False
            xgp2.Visible = False
            Exit Sub
        End If

        ' For type 17 the run is recorded in TAP_LogProcessSentTopayroll before processing starts.
        ' The note holds the selection and both date ranges on separate lines, and CkTimeProcess
        ' uses this row to block a repeat.
        If LoginTime.TypeProcess = 17 Then
            sqlStr = ""
            If rdb_All.Checked = True Then
                sqlStr = "All"
            End If
            If rdb_Cm1.Checked = True Then
                If mcc_SelectGroup.Value > 0 Then
                    sqlStr = mcc_SelectGroup.Text & "=" & mccS_Cm1.Text & "-" & mccE_Cm1.Text
                End If
            End If

            If rdb_IDEmp.Checked = True Then
                sqlStr = "รหัส " & mccS_Emp.Text & "-" & mccE_Emp.Text & "[" & Trim(txtEmp.Text) & "]"
            End If
            sqlStr = sqlStr & vbCrLf & "รายวัน " & ccb_D1.Text & "|" & ccb_D2.Text & "|" & ccb_D3.Text & "|" & ccb_D4.Text
            sqlStr = sqlStr & vbCrLf & "รายเดือน " & ccb_M1.Text & "|" & ccb_M2.Text & "|" & ccb_M3.Text & "|" & ccb_M4.Text
            Call UpdateLogfileProcessSendTopayroll(ccmYear.Value.Year, mccMonth.Value, ccmPeriod.Text, sqlStr)
        End If

        ' Processes each selected person in turn. The bar shows percent done, so the 10th of 40
        ' people sets Int(10 / 40 * 100) = 25. Once the bar reaches BarMax only the caption
        ' changes. DoEvents keeps the form responsive during the loop.
        For Each dr In ds_Table.Tables("Person").Rows


            oic(1) = oic(1) + 1
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                Me.XtraProgressBar1.BarValue = Int((oic(1) / oic(0)) * 100)
                Me.XtraProgressBar1.TextBegin = dr("NName") & "... "
                Me.XtraProgressBar1.BarPerformStep(False)
            Else
                Me.XtraProgressBar1.TextBegin = dr("NName") & "... "
            End If

            ' ProcessMonth works on the person whose ID is set just before it; every other setting
            ' stays as set above.
            c.TmpPersonID = dr("PersonID")
            c.ProcessMonth()

            Application.DoEvents()

        Next
        ' For type 141 the date from CalendarCombo1 is saved back as the company's
        ' DateSumLateperYear, passed as a parameter. The next load then starts from it.
        If LoginTime.TypeProcess = 141 Then
            cExecute = New connExecute("")
            cmdsqlStr = " Update  TAM_SETUPCompany set  DateSumLateperYear=?  Where  ID_Company=" & LoginTime.ID_Company
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "D", CalendarCombo1.Value)
            cExecute.ExecuteNonQuery()
            cExecute.Close()
        End If
        ' For type 195 a payroll pass follows, with zero-padded values. For example month 3
        ' becomes "03" and period "2" becomes "02"; text that is not numeric becomes "00".
        If LoginTime.TypeProcess = 195 Then
            Dim c1 As New C_ProcessPayrollSys
            c1.V_Year = Format(ccmYear.Value.Year, "0000")
            c1.V_Month = Format(mccMonth.Value, "00")
            c1.V_Period = Format(Val(ccmPeriod.Text & ""), "00")

            For Each dr In ds_Table.Tables("Person").Rows
                c1.Process_Paryoll(dr("PersonID"))

                oic(1) = oic(1) + 1
                If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                    Me.XtraProgressBar1.BarValue = Int((oic(1) / oic(0)) * 100)
                    Me.XtraProgressBar1.TextBegin = dr("NName") & "... "
                    Me.XtraProgressBar1.BarPerformStep(False)
                Else
                    Me.XtraProgressBar1.TextBegin = dr("NName") & "... "
                End If

                Application.DoEvents()
            Next
        End If
    
        MessageBox.Show(TMsg.ประมวลผลวันทำงานสรุปต่องวดเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False

        ''ทำเพิ่มเมื่อ 09/02/2012 เรื่อง แจ้งเตือนการ process มากน้อย
        If LoginTime.TypeProcess = 173 Then
            ' For type 173 a second check runs after processing with LastProcess = 1, and its
            ' dialog opens only when it finds rows.
            Dim frmCk1 As New frmCheckForProcess
            frmCk1.ds_Table.Tables.Add(ds_Table.Tables("Person").Copy)
            If ccb_D1.IsNullDate = False Then frmCk1.DateD(1) = ccb_D1.Value Else frmCk1.DateD(1) = Nothing
            If ccb_D2.IsNullDate = False Then frmCk1.DateD(2) = ccb_D2.Value Else frmCk1.DateD(2) = Nothing
            If ccb_D3.IsNullDate = False Then frmCk1.DateD(3) = ccb_D3.Value Else frmCk1.DateD(3) = Nothing
            If ccb_D4.IsNullDate = False Then frmCk1.DateD(4) = ccb_D4.Value Else frmCk1.DateD(4) = Nothing

            If ccb_M1.IsNullDate = False Then frmCk1.DateM(1) = ccb_M1.Value Else frmCk1.DateM(1) = Nothing
            If ccb_M2.IsNullDate = False Then frmCk1.DateM(2) = ccb_M2.Value Else frmCk1.DateM(2) = Nothing
            If ccb_M3.IsNullDate = False Then frmCk1.DateM(3) = ccb_M3.Value Else frmCk1.DateM(3) = Nothing
            If ccb_M4.IsNullDate = False Then frmCk1.DateM(4) = ccb_M4.Value Else frmCk1.DateM(4) = Nothing

            frmCk1.tmpMoth = mccMonth.Value

            frmCk1.tmpPeriod = ccmPeriod.Text
            frmCk1.tmpYear = ccmYear.Value.Year

            frmCk1.LastProcess = 1
            frmCk1.CkData()
            If frmCk1.CkRowCount > 0 Then
                frmCk1.ShowDialog()
            End If

        End If
        ' After processing, this type writes a report of people who have no summarised timesheet
        ' for the period.
        If LoginTime.TypeProcess = EmName_VB.P275_LANLENEX_OTON Then
            Call Check_AfterProcesstoPayroll()
        End If
    End Sub
    ''' <summary>
    ''' Builds the filter a from the chosen radio button, then fills Person with TypeProcessSalary,
    ''' a display name NName and PersonID. When the filter is left unset, &amp; treats the Nothing
    ''' as an empty string and everyone allowed by L_Wh is selected.
    ''' </summary>
    Sub Load_DataOption()
        Dim a As String
        If rdb_All.Checked = True Then

            a = ""

        End If

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value > 0 Then


                    ' The same text at both ends gives an equality test; otherwise a BETWEEN on
                    ' the cmCode column of the selected rows. Column and table names come from the
                    ' group number, so group 2 uses PNM_Cmb2.Cmb2Code.
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        a = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "'   ) "

                    Else
                        a = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "" & "') "
                    End If
                End If
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            
            ' A comma list in txtEmp wins over the range combos. Each part is quoted with single
            ' quotes doubled, so "A01,A02" becomes 'A01','A02'. Parts are not trimmed, so "A01,
            ' A02" gives ' A02'.
            If txtEmp.Text <> "" Then
                Dim s As String
                Dim i As Integer
                s = ""
                Dim parts() As String = txtEmp.Text.Split(","c)
                For i = 0 To parts.Length - 1
                    If s = "" Then
                        s = "'" & Replace(parts(i), "'", "''") & "'"
                    Else
                        s = s & ",'" & Replace(parts(i), "'", "''") & "'"
                    End If
                Next
                a = " and (PNT_Person.PersonCode in (" & s & "))"

            Else
                ' With no end code only the start code is matched; with both, an inclusive BETWEEN
                ' on PersonCode.
                If Trim(mccE_Emp.Text & "") <> "" Then
                    a = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
                Else
                    a = " and (PNT_Person.PersonCode = '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "')  "
                End If
            End If


          
        End If

        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' NName is the person code, two spaces, then title, first and last name. It is shown as
        ' the progress caption for each person.
        sqlStr = "Select TypeProcessSalary, PNT_Person.PersonCode + '  ' + " & _
            " PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  " & _
            "PNT_Person.LnameT AS NName,PNT_Person.PersonID" & _
            LoginTime.sqlForm & LoginTime.L_Wh & " " & a
        ' For this type, with CheckBox3 on, an inner join keeps only people whose Cmb2 group has
        ' an approved TAM_WorkApprove_Family row (Complete3 = 1) for the chosen year and month.
        ' The join goes between sqlForm and L_Wh, so it depends on those two splitting at the
        ' WHERE.
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan And CheckBox3.Checked = True Then
            sqlStr = "Select TypeProcessSalary, PNT_Person.PersonCode + '  ' + " & _
                        " PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  " & _
                        "PNT_Person.LnameT AS NName,PNT_Person.PersonID" & _
                        LoginTime.sqlForm & "   INNER JOIN  TAM_WorkApprove_Family ON PNT_Person.Cmb2ID = TAM_WorkApprove_Family.Cmb2ID AND" & _
                        " TAM_WorkApprove_Family.Year = " & ccmYear.Value.Year & "  AND  TAM_WorkApprove_Family.Month = " & mccMonth.Value & "  and  TAM_WorkApprove_Family.Complete3=1  " & _
                        LoginTime.L_Wh & " " & a
        End If
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
    End Sub

    ''' <summary>
    ''' Reloads the period dates only when a period is already chosen;
    ''' ccmPeriod_SelectedIndexChanged covers the other order.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If
        Load_DATA()
    End Sub
    ''' <summary>
    ''' For type 195 Button1 is disabled when TMP_ClosePeriod has an undeleted row for this user,
    ''' company, year, month and period. The eight date pickers are then filled from this company's
    ''' TAM_SETPayMent row for that period.
    ''' </summary>
    Sub Load_DATA()
        If LoginTime.TypeProcess = 195 Then
            Try
                ds_Table.Tables("Ck").Clear()
            Catch ex As Exception

            End Try
            sqlStr = " select * from  TMP_ClosePeriod  Where statusDel = 0 and  ID_User =" & LoginTime.L_IDUser & "  and   ID_Company= " & LoginTime.ID_Company & " and  Y_ = " & ccmYear.Value.Year & "  and  M_ = " & mccMonth.Value & "   and P_  = " & Val(ccmPeriod.Text) & ""

            da_Table.GetDataset(ds_Table, sqlStr, "Ck", False)
            If ds_Table.Tables("Ck").Rows.Count > 0 Then
                Button1.Enabled = False
            Else
                Button1.Enabled = True
            End If
        End If
        ' A local DataSet is used here, so the shared ds_Table is not touched.
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        ds.Clear()
        Reset()
        sqlStr = "SELECT * FROM TAM_SETPayMent Where  ID_Company= " & LoginTime.ID_Company & "  and  TAM_SETPayMent.Pay_Year=" & ccmYear.Value.Year & _
            " and TAM_SETPayMent.Pay_Month= " & mccMonth.Value & " and TAM_SETPayMent.Pay_Period = " & Val(ccmPeriod.Text)

        da.GetDataset(ds, sqlStr, "TAM_SETPayMent", False)
        If ds.Tables("TAM_SETPayMent").Rows.Count > 0 Then
            Dim dr As DataRow
            dr = ds.Tables("TAM_SETPayMent").Rows(0)
            ' All eight pickers are first made non-null so a value can be set. Each one whose
            ' column is empty or DBNull is then set back to null.
            ccb_D1.IsNullDate = False
            ccb_D2.IsNullDate = False
            ccb_D3.IsNullDate = False
            ccb_D4.IsNullDate = False

            ccb_M1.IsNullDate = False
            ccb_M2.IsNullDate = False
            ccb_M3.IsNullDate = False
            ccb_M4.IsNullDate = False

            If Trim(dr("Start_Date_D") & "") <> "" Then ccb_D1.Value = dr("Start_Date_D") Else ccb_D1.IsNullDate = True
            If Trim(dr("End_Date_D") & "") <> "" Then ccb_D2.Value = dr("End_Date_D") Else ccb_D2.IsNullDate = True
            If Trim(dr("Start_OTDate_D") & "") <> "" Then ccb_D3.Value = dr("Start_OTDate_D") Else ccb_D3.IsNullDate = True
            If Trim(dr("End_OTDate_D") & "") <> "" Then ccb_D4.Value = dr("End_OTDate_D") Else ccb_D4.IsNullDate = True

            If Trim(dr("Start_Date_M") & "") <> "" Then ccb_M1.Value = dr("Start_Date_M") Else ccb_M1.IsNullDate = True
            If Trim(dr("End_Date_M") & "") <> "" Then ccb_M2.Value = dr("End_Date_M") Else ccb_M2.IsNullDate = True
            If Trim(dr("Start_OTDate_M") & "") <> "" Then ccb_M3.Value = dr("Start_OTDate_M") Else ccb_M3.IsNullDate = True
            If Trim(dr("End_OTDate_M") & "") <> "" Then ccb_M4.Value = dr("End_OTDate_M") Else ccb_M4.IsNullDate = True
        Else
            ' With no payment setup row for the period, all dates are cleared so old values from
            ' another period are not reused.
            ccb_D1.IsNullDate = True
            ccb_D2.IsNullDate = True
            ccb_D3.IsNullDate = True
            ccb_D4.IsNullDate = True

            ccb_M1.IsNullDate = True
            ccb_M2.IsNullDate = True
            ccb_M3.IsNullDate = True
            ccb_M4.IsNullDate = True
        End If
    End Sub

    Private Sub ccmPeriod_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ccmPeriod.KeyUp
        CkNa()
    End Sub
    ''' <summary>
    ''' For types 145 and 183 a period above 6 turns CheckBox1 on. "7" checks it, while "6" or an
    ''' empty period (Val gives 0) clears it.
    ''' </summary>
    Sub CkNa()
        If LoginTime.TypeProcess = 145 Or LoginTime.TypeProcess = 183 Then
            If Val(ccmPeriod.Text) > 6 Then
                CheckBox1.Checked = True
            Else
                CheckBox1.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' CkNa runs before the guards, so the checkbox follows the period even before a month is
    ''' chosen.
    ''' </summary>
    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccmPeriod.SelectedIndexChanged
        CkNa()
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        If ccmPeriod.Text = "" Then
            Exit Sub
        End If
        Call Load_DATA()
    End Sub
    ''' <summary>
    ''' Writes a text file that lists each selected person who has a PRT_DataPay row flagged for the
    ''' period but no TAP_TimeSheet row for that year, month and period. Notepad opens the file only
    ''' when at least one line was written.
    ''' </summary>
    Sub Check_AfterProcesstoPayroll()

        Dim x(2) As Long
        xgp1.Visible = True
        xgp2.Visible = True

        Dim strSQLcomp As String
        Dim pathRptName As String

        Dim pathDestination As String = ""
        ' MkDir throws when the folder already exists; the empty Catch lets later runs reuse it.
        Try
            MkDir(Application.StartupPath & "\TmpFileProcess")
        Catch ex As Exception
        End Try

        ' A new GUID names the file, so each run writes a separate report and none is overwritten.
        pathDestination = "" & Guid.NewGuid.ToString.ToUpper & ""

        pathRptName = Application.StartupPath & "\TmpFileProcess\" & pathDestination & ".txt"

        Dim fs As New System.IO.FileStream(pathRptName, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)
        Dim sw As New System.IO.StreamWriter(fs)

        Me.XtraProgressBar1.BarValue = 0

        If rdb_All.Checked = True Then
            strSQLcomp = ""
        End If

        ' This rebuilds the same selection filter that Load_DataOption makes, so the check covers
        ' the same people who were processed.
        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value > 0 Then

                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        strSQLcomp = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "'   ) "

                    Else
                        strSQLcomp = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "" & "') "
                    End If
                End If
            End If
        End If


        If rdb_IDEmp.Checked = True Then
            
            If txtEmp.Text <> "" Then
                Dim s As String
                Dim i As Integer
                s = ""
                Dim parts() As String = txtEmp.Text.Split(","c)
                For i = 0 To parts.Length - 1
                    If s = "" Then
                        s = "'" & Replace(parts(i), "'", "''") & "'"
                    Else
                        s = s & ",'" & Replace(parts(i), "'", "''") & "'"
                    End If
                Next
                strSQLcomp = " and (PNT_Person.PersonCode in (" & s & "))"

            Else
                If Trim(mccE_Emp.Text & "") <> "" Then
                    strSQLcomp = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
                Else
                    strSQLcomp = " and (PNT_Person.PersonCode = '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "')  "
                End If
            End If
         
        End If
      
        ' Periods "1" to "5" test the matching PRT_DataPay PeriodN flag; any other text, such as
        ' "11", tests PeriodSP.
        Select Case ccmPeriod.Text
            Case "1"
                strSQLcomp = strSQLcomp & " and PRT_DataPay.Period1=1 "
            Case "2"
                strSQLcomp = strSQLcomp & " and PRT_DataPay.Period2=1 "
            Case "3"
                strSQLcomp = strSQLcomp & " and PRT_DataPay.Period3=1 "
            Case "4"
                strSQLcomp = strSQLcomp & " and PRT_DataPay.Period4=1 "
            Case "5"
                strSQLcomp = strSQLcomp & " and PRT_DataPay.Period5=1 "
            Case Else
                strSQLcomp = strSQLcomp & " and PRT_DataPay.PeriodSP=1 "
        End Select

        Try
            ds_Table.Tables("ckPerson").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select PNT_Person.PersonID " & _
                    " , " & _
                    " PNM_Initial.InitialT + ' ' +  " & _
                   "PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName" & _
                   LoginTime.sqlForm & " INNER JOIN  PRT_DataPay ON " & _
                   " PNT_Person.PersonID =  PRT_DataPay.PersonID   " & _
                   LoginTime.L_Wh & " " & strSQLcomp
        da_Table.GetDataset(ds_Table, sqlStr, "ckPerson", False)
        x(0) = ds_Table.Tables("ckPerson").Rows.Count
        Me.XtraProgressBar1.BarValue = 0
        Dim dv As DataRow
        For Each dv In ds_Table.Tables("ckPerson").Rows


            x(1) = x(1) + 1
            If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                Me.XtraProgressBar1.BarValue = Int((x(1) / x(0)) * 100)
                Me.XtraProgressBar1.TextBegin = "ตรวจสอบ ข้อมูล ... " & dv("NName")
                Me.XtraProgressBar1.BarPerformStep(False)
            Else
                Me.XtraProgressBar1.TextBegin = "ตรวจสอบ ข้อมูล ... " & dv("NName")
            End If
            Try
                ds_Table.Tables("ckTAP_TimeSheet").Clear()
            Catch ex As Exception

            End Try
            ' Year, month and period are compared as quoted strings, one query per person.
            sqlStr = "select PersonID  From TAP_TimeSheet Where TAP_TimeSheet.PersonID=" & dv("PersonID") & " " & _
                     " and TAP_TimeSheet.TSYear='" & ccmYear.Value.Year & "' and TAP_TimeSheet.TSMonth='" & mccMonth.Value & "' and TAP_TimeSheet.TSPeriod='" & Replace(ccmPeriod.Text, "'", "''") & "' "
            da_Table.GetDataset(ds_Table, sqlStr, "ckTAP_TimeSheet", False)
            If ds_Table.Tables("ckTAP_TimeSheet").Rows.Count = 0 Then
                sw.WriteLine("กรุณาตรวจสอบตรวจสอบ ข้อมูล ... " & dv("NName") & "     ------- ไม่พบข้อมูลในการสรุปเวลาทำงานส่งระบบเงินเดือน  ")
            End If

            Application.DoEvents()
        Next

        ' The writer is closed before FileInfo reads the length, so the buffered lines are on disk
        ' and the length is correct.
        sw.Close()
        fs.Close()
        xgp1.Visible = False
        xgp2.Visible = False

        Dim f As New System.IO.FileInfo(pathRptName)
        If f.Length > 0 Then
            System.Diagnostics.Process.Start("notepad.exe", pathRptName)
        End If
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
   
    ''' <summary>
    ''' Binds both employee combos the first time any employee control is clicked; later calls do
    ''' nothing because of ckcomboEmp.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then

            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Uses the same selection as a processing run, then opens the OTG dialog with the daily
        ' start and end dates as DT(1) and DT(2) and the monthly ones as DT(3) and DT(4). The
        ' picker Values are passed even when a picker is null.
        Call Load_DataOption()

        Dim otg As New OTG
        otg.DT(1) = ccb_D1.Value
        otg.DT(2) = ccb_D2.Value

        otg.DT(3) = ccb_M1.Value
        otg.DT(4) = ccb_M2.Value
        otg.ds_Table.Tables.Add(ds_Table.Tables("Person").Copy)
        otg.ShowDialog()
    End Sub
    Private Sub txtEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        Call SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub mccMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.Click
    End Sub

   
    Private Sub rdb_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_All.CheckedChanged

    End Sub

    Private Sub rdb_IDEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_IDEmp.CheckedChanged

    End Sub

    ''' <summary>
    ''' Records a send-to-payroll run in TAP_LogProcessSentTopayroll (read back by the duplicate-run
    ''' check above and by frmReportLock): company, time, period, company name, user and what was
    ''' chosen.
    ''' </summary>
    Sub UpdateLogfileProcessSendTopayroll(ByVal Y As Integer, ByVal M As Integer, ByVal P As String, ByVal Note As String)
        Dim Conn As New connExecute("")
        Try
            Conn.sqlStr = "INSERT INTO TAP_LogProcessSentTopayroll(IDCompany, DateProcess, Year_, Month_, Period, Com_Name, UserProcess, Note_) VALUES(?,?,?,?,?,?,?,?)"
            Conn.cmdConnection()
            ' The type string lists one type per placeholder, in the order of the eight parameters
            ' that follow.
            Conn.sqlParameter("NM;D;I;I;I;NV;NV;NV")
            Conn.parameter("@p1", LoginTime.ID_Company)
            Conn.parameter("@p2", Now)
            Conn.parameter("@p3", Y)
            Conn.parameter("@p4", M)
            ' The period is stored as a number: "3" gives 3, and text that is not numeric gives 0.
            Conn.parameter("@p5", CInt(Val(P)))
            ' Texts are cut to 50, 10 and 250 characters before they are stored.
            Conn.parameter("@p6", Strings.Left(LoginTime.Company_Name & "", 50))
            Conn.parameter("@p7", Strings.Left(LoginTime.L_User & "", 10))
            Conn.parameter("@p8", Strings.Left(Note & "", 250))
            Conn.ExecuteNonQuery()
        Finally
            Conn.Close()
        End Try
    End Sub
End Class
