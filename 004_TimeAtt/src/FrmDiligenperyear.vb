' Computes a half-year diligence bonus for each employee and shows the stored results in the
' gexPerson grid. Load fills the settings fields from Compart.txt, wires the filter controls and
' fills the lookup tables. Load_DataOption then rebuilds the grid from TAP_DataChie for the chosen
' year, half and person filter. Processing (Button1 to Call_) replaces each filtered person's
' TAP_DataChie row, awarding the typed amount only when all six monthly B_Diligent values in
' TAP_Diligent are positive. It then writes the settings back to the file. Other buttons pass the
' year and half to export, report and payroll forms.
Imports System.Data.SqlClient
Imports TimeAtt.M_Declared
Public Class FrmDiligenperyear
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Button3_Click has no Handles clause, so this AddHandler is the only thing in this class that
    ''' connects it to Button3.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AddHandler Button3.Click, AddressOf Button3_Click
    End Sub

    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Supplies the TAM_SelectGroup lookup table in Load_DataSelect and the TAM_Month table in
    ''' Button3_Click.
    ''' </summary>
    Private LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared store for every table the form uses: "TAP_ TAP_DataChie" (grid), "Rdb_IDEmp", "CM1"
    ''' to "CM6", "Person", "CkDiligi" and "TAM_SelectGroup". The grid table's name contains a space
    ''' and must be spelled the same in Load_DataOption and Button4_Click.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds_DataLoad As DataSet = New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Used only by Load_DataOption to fill the grid table.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")

    Dim CkAED As String
    Dim ckEdit, ckAdd As Boolean
    Dim tmpID As String
    ''' <summary>
    ''' Set True once the employee-code combos have been bound, so SetEmp binds them only on the
    ''' first click; Load resets it to False.
    ''' </summary>
    Dim ckcomboEmp As Boolean
#End Region
    ''' <summary>
    ''' Called once from Load; every option button and range combo ends in Load_DataOption, so
    ''' calling this again would add duplicate handlers and reload the grid twice per event.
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
    ''' Selects the option that matches the combo that was closed, then reloads the grid.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cbmp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        cbmp = sender
        ' Matches the designer control names; any other sender just reloads without changing the
        ' option.
        Select Case cbmp.Name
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
    ''' Builds the person filter and reloads the grid with the TAP_DataChie rows for the year and
    ''' half. For example, group option with group value 3 and range 5 to 9 gives " and
    ''' (PNT_Person.Cmb3ID between 5 and 9) ". Half 1 is RadioButton1, half 2 anything else.
    ''' </summary>
    Sub Load_DataOption()
        Dim ckPeriod As Integer
        Dim wh_ As String
        If RadioButton1.Checked = True Then
            ckPeriod = 1
        Else
            ckPeriod = 2
        End If

        ' When the group option has a value of 0 or less, wh_ is never assigned, and concatenating
        ' it adds no filter, so all persons are loaded.
        If rdb_All.Checked = True Then  'All Option
            wh_ = ""
        End If
        If rdb_Cm1.Checked = True Then       'CM1-8
            ' Leaves without reloading, so the grid keeps its previous rows while no group is
            ' chosen.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                wh_ = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then        'EmpCodeOption
            ' Doubling single quotes keeps a code such as O'K inside the literal as 'O''K'.
            wh_ = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        Try
            ' Clear throws on the first call because the table does not exist yet, which is
            ' ignored; clearing stops rows from piling up across reloads.
            ds_Table.Tables("TAP_ TAP_DataChie").Clear()
        Catch ex As Exception

        End Try

        ' Month_ is fixed at 1 because Call_ stores each half-year result under Month_ 1. A
        ' non-numeric year gives Val 0 and so an empty grid.
        sqlStr = sqlPersonName + ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataChie.* " + sqlForm + _
        "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and   TAP_DataChie.Period_ =" & ckPeriod & " and   TAP_DataChie.Year_=" & Val(txtYear.Text) & " and TAP_DataChie.Month_ =1 )" + L_Wh & _
        "  " & wh_ & "   Order by PNT_Person.PersonCode "
        da_.GetDataset(ds_Table, sqlStr, "TAP_ TAP_DataChie", False)
        gexPerson.SetDataBinding(ds_Table, "TAP_ TAP_DataChie")
    End Sub
    ''' <summary>
    ''' Fills the lookup tables, clearing each before refilling. CM1 is bound to the range combos
    ''' here, CM2 to CM6 only when a group is picked, and Rdb_IDEmp only on the first click of an
    ''' employee combo.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " + sqlForm + L_Wh + _
        "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm1 + L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm2 + L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm3 + L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm4 + L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm5 + L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception

        End Try
        sqlStr = sqlDistinctCm6 + L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' The Value of the chosen row in this table picks both the CMn table and the
        ' PNT_Person.CmbnID column used by the filters.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' The button Tag goes through Val; only the exit button does anything.
        Select Case Val(e.Button.Tag & "")
            Case TButton.ButtonExit
                Me.Close()
        End Select
    End Sub

    Sub SetEmp()
        If ckcomboEmp = False Then
            ' Lets pending window messages run before the combos are bound.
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
    ''' loadData runs first, so year, amount and period fields hold the saved values before anything
    ''' queries. Nothing here calls Load_DataOption directly; the grid fills on the first option,
    ''' combo or half-year change.
    ''' </summary>
    Private Sub frmDiligent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = L_Cmb3
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        StatusBarPanel2.Text = TMsg.สถานะปกติ

        loadData()
        setOptinClick()
        Load_DataSelect()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Val returns 0 for blank or non-numeric text, so both are rejected here along with an
        ' actual 0.
        If Val(txtDayInPeriod.Text) = 0 Then
            MsgBox("กรุณาใส่จำนวนเงินที่จะได้รับ", 48)
            txtDayInPeriod.Focus()
            Exit Sub
        End If

        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, _
        MessageBoxButtons.YesNo, MessageBoxIcon.Information, _
                        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Refresh paints the progress panels before the blocking Call_ loop starts. SAveData runs
        ' afterwards even if Call_ exited early without processing.
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()
        Call_()
        xgp1.Visible = False
        xgp2.Visible = False
        SAveData()
    End Sub
    ''' <summary>
    ''' For each filtered person: delete the existing half-year row, read the six monthly values,
    ''' decide the award and insert a new row. The filter code repeats Load_DataOption and WH_, so a
    ''' change to one must be copied to the others.
    ''' </summary>
    Sub Call_()
        Dim sql_wh As String
        Dim i As DataRow
        Dim ckBarMax(2) As Long
        Dim vDiliMoney(6) As Double
        Dim nPeriod As Integer
        Dim ck2 As Integer
        Dim ck1 As Integer
        '--------------------Select by Option 
        If rdb_All.Checked = True Then  'All Option
            sql_wh = ""
        End If
        If rdb_Cm1.Checked = True Then       'CM1-8
            ' Exits without touching any data or showing the completion message.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                sql_wh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then        'EmpCodeOption
            sql_wh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        If RadioButton1.Checked = True Then
            nPeriod = 1
        Else
            nPeriod = 2
        End If
        '--------------------Query
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "Select PNT_Person.PersonCode + '  ' +  PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName, PNT_Person.PersonID,PNT_Person.TypeProcessSalary  " + sqlForm + L_Wh + _
                   sql_wh + "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        ' Slot 0 holds the person count and slot 1 the running index. For example, the 3rd of 8
        ' people gives Int(3 / 8 * 100) = 37 percent. The loop body runs only when the count is
        ' above 0, so the division is never by zero.
        ckBarMax(0) = 0
        ckBarMax(1) = 0
        ckBarMax(2) = 0

        XtraProgressBar1.BarValue = 0

        ckBarMax(0) = ds_Table.Tables("Person").Rows.Count
        For Each i In ds_Table.Tables("Person").Rows

            ckBarMax(1) = ckBarMax(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((ckBarMax(1) / ckBarMax(0)) * 100)
                XtraProgressBar1.TextBegin = i("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' Keeps the form repainting and responsive between people.
            Application.DoEvents()
            ' Cleared per person so a previous person's month values cannot carry over; slot 0 is
            ' the award and slots 1 to 6 are the months.
            vDiliMoney(0) = 0
            vDiliMoney(1) = 0
            vDiliMoney(2) = 0
            vDiliMoney(3) = 0
            vDiliMoney(4) = 0
            vDiliMoney(5) = 0
            vDiliMoney(6) = 0
            ' The delete is committed in its own transaction before the insert's separate
            ' transaction begins.
            cExecute = New connExecute("")
            Try
                ' If this delete fails it is rolled back and this person is skipped.
                cmdsqlStr = "Delete TAP_DataChie  Where  personid= " & i("personid") & "  and   Period_ =" & nPeriod & " and   Year_=" & Val(txtYear.Text & "") & " and Month_ =1 "
                cExecute.BeginTransaction()
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MsgBox(ex.Message, 48)
                Continue For
            End Try
            ' Month offset: the first half reads months 1 to 6 and the second half 7 to 12. For
            ' example, second half with ck1 = 3 queries Diligent_Month 9.
            ck2 = 0
            If RadioButton1.Checked = True Then
                ck2 = 0
            Else
                ck2 = 6
            End If
            For ck1 = 1 To 6
                Try
                    ds_Table.Tables("CkDiligi").Clear()
                Catch ex As Exception

                End Try

                ' Persons with TypeProcessSalary "M" use the Diligent_Period from TextBox1, all
                ' others the one from TextBox2; both values persist in Compart.txt.
                If i("TypeProcessSalary") = "M" Then
                    sqlStr = "select  B_Diligent from   TAP_Diligent Where personid= " & i("personid") & "  and  Diligent_Year =" & Val(txtYear.Text & "") & " and  Diligent_Month = " & ck1 + ck2 & " and Diligent_Period=" & Val(TextBox1.Text)
                Else
                    sqlStr = "select  B_Diligent from   TAP_Diligent Where personid= " & i("personid") & "  and Diligent_Year =" & Val(txtYear.Text & "") & " and  Diligent_Month  = " & ck1 + ck2 & "  and Diligent_Period=" & Val(TextBox2.Text)
                End If
                da_Table.GetDataset(ds_Table, sqlStr, "CkDiligi", False)
                ' A month with no row keeps 0, which alone blocks the award.
                If ds_Table.Tables("CkDiligi").Rows.Count > 0 Then
                    vDiliMoney(ck1) = Val(ds_Table.Tables("CkDiligi").Rows(0)("B_Diligent") & "")
                End If
            Next
            ' All six months must be above 0. The award is the fixed amount typed in
            ' txtDayInPeriod, not a sum of the months. For example, months 100,100,0,100,100,100
            ' give Money_ 0.
            If (vDiliMoney(1) > 0 And vDiliMoney(2) > 0 And vDiliMoney(3) > 0 And vDiliMoney(4) > 0 And vDiliMoney(5) > 0 And vDiliMoney(6) > 0) Then
                vDiliMoney(0) = Val(txtDayInPeriod.Text & "")

            End If

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The eleven ? placeholders are positional, so the @p1 to @p11 calls below must stay
            ' in the same order as this column list.
            cmdsqlStr = " INSERT INTO TAP_DataChie(PersonID, Year_, Month_, Period_,Money_,FL1,FL2,FL3,FL4,FL5,FL6) " & _
                          " VALUES(?,?,?,?,?,?,?,?,?,?,? ) "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter_Value("@p1", "NM", i("Personid"))
            cExecute.sqlParameter_Value("@p2", "I", Val(txtYear.Text & ""))
            ' Month_ is always 1; the half is carried by Period_ alone.
            cExecute.sqlParameter_Value("@p3", "I", 1)
            cExecute.sqlParameter_Value("@p4", "I", nPeriod)
            cExecute.sqlParameter_Value("@p5", "F", vDiliMoney(0))
            cExecute.sqlParameter_Value("@p6", "F", vDiliMoney(1))
            cExecute.sqlParameter_Value("@p7", "F", vDiliMoney(2))
            cExecute.sqlParameter_Value("@p8", "F", vDiliMoney(3))
            cExecute.sqlParameter_Value("@p9", "F", vDiliMoney(4))
            cExecute.sqlParameter_Value("@p10", "F", vDiliMoney(5))
            cExecute.sqlParameter_Value("@p11", "F", vDiliMoney(6))
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Next
        ' Reloads the grid so it shows the rows just written.
        Load_DataOption()
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frm As New frmSetGroupDiligent

        frm.ShowDialog()

    End Sub



    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds the same filter as Load_DataOption, but starts from "" and returns "" instead of
    ''' exiting when no group text is set.
    ''' </summary>
    Function WH_() As String
        Dim strWh As String = ""
        If rdb_All.Checked = True Then  'All Option
            strWh = ""
        End If
        If rdb_Cm1.Checked = True Then       'CM1-8
            If mcc_SelectGroup.Text = "" Then Return ""
            If mcc_SelectGroup.Value > 0 Then
                strWh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then        'EmpCodeOption
            strWh = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Return strWh
    End Function


    ''' <summary>
    ''' Switches to the group option and rebinds both range combos to the table for the chosen
    ''' group. For example, value 4 binds "CM4". Only CM1 to CM6 are filled by Load_DataSelect. The
    ''' texts are cleared first so bounds from the previous group are not kept.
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

    Private Sub ccmPeriod_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub mccMonth_CloseUp1(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    Private Sub ccmPeriod_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' ckTh runs in Finally only once ckTE has been reached, so the pair stays balanced even when
    ''' the export dialog throws.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim langSwitched As Boolean = False
        Try
            Dim frm As New frmExportProcess()
            ' Passes a copy of the grid table, so the export form works on its own rows. Errors
            ' from the export are shown in a message.
            frm.ds_.Tables.Add(ds_Table.Tables("TAP_ TAP_DataChie").Copy)
            frm.gdxExport = gexPerson
            frm.StrToHeadFile = "การคิดเบี้ยขยันประจำปี"
            Call ckTE()
            langSwitched = True
            frm.Old_DaTA_ = "Export Excel"
            frm.New_DaTA_ = Me.Name
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then Call ckTh()
        End Try

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on uncheck, so switching halves runs both handlers and reloads the
    ''' grid twice; these captions label FL1 to FL6 as the first half-year months.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        gexPerson.Tables(0).Columns("FL1").Caption = "มกราคม"
        gexPerson.Tables(0).Columns("FL2").Caption = "กุมภาพันธ์"
        gexPerson.Tables(0).Columns("FL3").Caption = "มีนาคม"
        gexPerson.Tables(0).Columns("FL4").Caption = "เมษายน"
        gexPerson.Tables(0).Columns("FL5").Caption = "พฤษภาคม"
        gexPerson.Tables(0).Columns("FL6").Caption = "มิถุนายน"
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Captions for the second half-year months, matching the month offset of 6 in Call_.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        gexPerson.Tables(0).Columns("FL1").Caption = "กรกฏาคม"
        gexPerson.Tables(0).Columns("FL2").Caption = "สิงหาคม"
        gexPerson.Tables(0).Columns("FL3").Caption = "กันยายน"
        gexPerson.Tables(0).Columns("FL4").Caption = "ตุลาคม"
        gexPerson.Tables(0).Columns("FL5").Caption = "พฤศจิกายน"
        gexPerson.Tables(0).Columns("FL6").Caption = "ธันวาคม"
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Reads four lines in the order SAveData writes them: TextBox1, TextBox2, amount, year. If the
    ''' file is missing, errors are swallowed and the fields keep their designer values. A missing
    ''' line sets that field to empty.
    ''' </summary>
    Sub loadData()
        Try
            Dim fs As New System.IO.FileStream(Application.StartupPath + "\Compart.txt", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim s As New System.IO.StreamReader(fs)
            TextBox1.Text = s.ReadLine
            TextBox2.Text = s.ReadLine
            txtDayInPeriod.Text = s.ReadLine
            txtYear.Text = s.ReadLine
            fs.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rewrites Compart.txt with the same four-line order loadData expects; a failed delete is
    ''' ignored because FileMode.Create would truncate the file anyway.
    ''' </summary>
    Sub SAveData()
        Try
            If System.IO.File.Exists(Application.StartupPath + "\Compart.txt") = True Then
                System.IO.File.Delete(Application.StartupPath + "\Compart.txt")
            End If
        Catch ex As Exception

        End Try
        Dim fs As New System.IO.FileStream(Application.StartupPath + "\Compart.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
        Dim s As New System.IO.StreamWriter(fs)
        s.WriteLine(TextBox1.Text)
        s.WriteLine(TextBox2.Text)
        s.WriteLine(txtDayInPeriod.Text)
        s.WriteLine(txtYear.Text)
        s.Close()
        fs.Close()

    End Sub

    ''' <summary>
    ''' The report date carries the year in its year part and the half (1 or 2) in its day part,
    ''' with the month fixed at January.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New FrmReport2
        If RadioButton1.Checked = True Then
            frm.ccb1.Value = New Date(Val(txtYear.Text), 1, 1)
        Else
            frm.ccb1.Value = New Date(Val(txtYear.Text), 1, 2)
        End If
        frm.rpt_Name = "รายงานเงินเบี้ยขยันประจำปี"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sends the half-year amounts to payroll as the annual diligence income. Call_ stores them
    ''' under Month_ 1 and Period_ 1 (January-June) or 2 (July-December).
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Does nothing when the year is blank or 0. M_ takes M_Name from the first row of a
        ' freshly loaded TAM_Month table.
        If Val(txtYear.Text) = 0 Then Exit Sub
        Dim Fr As New FrmSenTopayroll
        Fr.Y_ = New Date(Val(txtYear.Text), 1, 1)
        Fr.M_ = LoadTableMaster.TAM_Month(New DataSet).Tables("TAM_Month").Rows(0)("M_Name")
        If RadioButton1.Checked = True Then
            Fr.P_ = "1"
        Else
            Fr.P_ = "2"
        End If
        Fr.Case_ = 27
        Fr.ShowDialog()
    End Sub
End Class
