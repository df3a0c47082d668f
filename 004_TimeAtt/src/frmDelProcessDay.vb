' Lets the user choose a set of employees and a date range, then, for each chosen person, deletes
' their TAP_TimeInOut rows in that range and calls Process_ on a frmProcessDay instance for that
' person. Form load fills the lookup tables in ds_Table and builds the condition grid in ds_, with
' the S_W table mapping each grid column choice to SQL text. Button1_Click calls Load_DataOption
' to fill the "Person" table, asks for confirmation and a password, and then loops over the
' people. Load_DataOption takes its filter from the checked radio button, and in condition mode it
' uses _Wh and Ckcol to turn the grid rows into a WHERE fragment.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports Janus.Windows.GridEX
Imports System.Drawing.Printing

Public Class frmDelProcessDay
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Fills named tables into ds_Table through GetDataset; every query on this form goes through
    ''' it.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Holds the lookup tables (Rdb_IDEmp, CM1–CM6, Position, TAM_SelectGroup, DataLoadN) and the
    ''' "Person" result that the delete loop walks.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim dr As DataRow
    Public ckShowMsg As Integer = 0
    ''' <summary>
    ''' Set once SetEmp has bound the employee combos, so they are bound lazily on the first click
    ''' and only once.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Holds TmpSelect, the rows of the condition grid, and Tcol, the list of column choices shown
    ''' in that grid.
    ''' </summary>
    Public ds_ As New DataSet
    ''' <summary>
    ''' ck(i) is set once the values for condition column i are loaded into DataLoad i, so get_Col
    ''' rebinds the cached table instead of querying again.
    ''' </summary>
    Public ck(20) As Boolean
    ''' <summary>
    ''' S_W(col, k) per condition column: k=0 is the SQL column, k=1 its table, k=2 the quote
    ''' wrapped around values, k=3 is empty; col_Name fills rows 1 to 7.
    ''' </summary>
    Dim S_W(30, 3) As String

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' P_ID auto-increments from 1, so the first grid row gets P_ID 1, which _Wh treats as the
    ''' start of the expression.
    ''' </summary>
    Public Sub NewTable()
        Dim dt As New DataTable
        Try
            dt.TableName = "TmpSelect"
            dt.Columns.Add(New DataColumn("P_ID", GetType(Long)))
            dt.Columns.Item(0).AutoIncrement = True
            dt.Columns.Item(0).AutoIncrementStep = 1
            dt.Columns.Item(0).AutoIncrementSeed = 1

            dt.Columns.Add(New DataColumn("Col", GetType(Long)))
            dt.Columns.Add(New DataColumn("Select1", GetType(String)))
            dt.Columns.Add(New DataColumn("Select2", GetType(String)))
            dt.Columns.Add(New DataColumn("Begin", GetType(String)))
            dt.Columns.Add(New DataColumn("End", GetType(String)))
            ' Adding a table name that already exists throws, and the Catch swallows it; the
            ' binding and col_Name still run after that.
            ds_.Tables.Add(dt)
        Catch ex As Exception
        End Try
        gexLoanDetail.SetDataBinding(ds_, "TmpSelect")
        col_Name()
    End Sub
    ''' <summary>
    ''' Each Tcol row's P_ID equals the S_W row filled beside it, so the Col value picked in the
    ''' grid indexes S_W directly; this is not inside a Try, so a second call throws on the
    ''' duplicate Tcol.
    ''' </summary>
    Public Sub col_Name()
        'col
        Dim dt As New DataTable
        Dim dr As DataRow
        dt.TableName = "Tcol"
        dt.Columns.Add(New DataColumn("P_ID", GetType(Long)))
        dt.Columns.Add(New DataColumn("ColumnName", GetType(String)))
        ds_.Tables.Add(dt)
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 1
        dr("ColumnName") = TMsg.รหัสพนักงาน
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(1, 0) = " PNT_Person.PersonCode "
        S_W(1, 1) = " PNT_Person "
        ' A single quote here makes Ckcol wrap this column's values as SQL string literals.
        S_W(1, 2) = "'"
        S_W(1, 3) = ""

        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 2
        dr("ColumnName") = LoginTime.L_Cmb1
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(2, 0) = "  PNM_Cmb1.Cmb1Code  "
        S_W(2, 1) = " PNM_Cmb1 "
        S_W(2, 2) = "'"
        S_W(2, 3) = ""

        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 3
        dr("ColumnName") = LoginTime.L_Cmb2
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(3, 0) = "  PNM_Cmb2.Cmb2Code  "
        S_W(3, 1) = " PNM_Cmb2 "
        S_W(3, 2) = "'"
        S_W(3, 3) = ""

        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 4
        dr("ColumnName") = LoginTime.L_Cmb3
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(4, 0) = "  PNM_Cmb3.Cmb3Code  "
        S_W(4, 1) = " PNM_Cmb3 "
        S_W(4, 2) = "'"
        S_W(4, 3) = ""
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 5
        dr("ColumnName") = LoginTime.L_Cmb4
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(5, 0) = "  PNM_Cmb4.Cmb4Code  "
        S_W(5, 1) = " PNM_Cmb4 "
        S_W(5, 2) = "'"
        S_W(5, 3) = ""
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 6
        dr("ColumnName") = LoginTime.L_Cmb5
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(6, 0) = "  PNM_Cmb5.Cmb5Code  "
        S_W(6, 1) = " PNM_Cmb5 "
        S_W(6, 2) = "'"
        S_W(6, 3) = ""
        dr = ds_.Tables("Tcol").NewRow
        dr("P_ID") = 7
        dr("ColumnName") = LoginTime.L_Cmb6
        ds_.Tables("Tcol").Rows.Add(dr)
        S_W(7, 0) = "  PNM_Cmb6.Cmb6Code  "
        S_W(7, 1) = " PNM_Cmb6 "
        S_W(7, 2) = "'"
        S_W(7, 3) = ""
        ' Dropdown 0 lists Tcol, so the grid's Col cell shows a name but stores the P_ID from 1 to
        ' 7.
        CType(gexLoanDetail.DropDowns.Item(0), GridEX).SetDataBinding(ds_, "Tcol")
    End Sub
    Public Sub LoadLang()
        ' Relabels the form only for language "E"; otherwise the designer texts stay. The labels
        ' are taken first from set "G", then from this form's own set.
        If ModulClass.Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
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
            CheckBox2.Text = "Monthly"
            CheckBox1.Text = "Daily"


            ' Captions are set by column position, so the grid layout's column order must match.
            gexLoanDetail.Tables(0).Columns(0).Caption = "Condition"
            gexLoanDetail.Tables(0).Columns(1).Caption = "Case"
            gexLoanDetail.Tables(0).Columns(2).Caption = "From"
            gexLoanDetail.Tables(0).Columns(3).Caption = "To"
            gexLoanDetail.Tables(0).Columns(4).Caption = "And/Or"

            RadioButton1.Text = "Choose any Condition"
        End If
    End Sub

    ''' <summary>
    ''' Dates default to today, which makes a one-day range; NewTable runs before the data load, and
    ''' the combo handlers are attached after it.
    ''' </summary>
    Private Sub frmProcessDay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ckcomboEmp = False
        ccb_S1.Value = Now
        ccb_S2.Value = Now

        NewTable()
        Load_DataSelect()
        setOptinClick()
    End Sub
    Public Sub Load_DataSelect()
        Try
            ' Each block clears an existing table and refills it; on the first load the table is
            ' missing and the Catch absorbs that.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " + LoginTime.sqlForm + LoginTime.L_Wh + " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 + LoginTime.L_Wh + " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        ' Only CM1 is bound to the range combos at start; the other CM tables are bound when a
        ' group is picked.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 + LoginTime.L_Wh + " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 + LoginTime.L_Wh + " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 + LoginTime.L_Wh + " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 + LoginTime.L_Wh + " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 + LoginTime.L_Wh + " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' TAM_SelectGroup lists the groups; its ID picks the CMn table in mcc_SelectGroup_CloseUp
        ' and the PNM_Cmbn column in Load_DataOption.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        Try
            ds_Table.Tables("Position").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlPosition + LoginTime.L_Wh + " order by PNM_Position.PositionCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)
        ' Adds a Position entry with ID 101 to the group list; both the CloseUp handler and
        ' Load_DataOption test for 101 to switch to PNM_Position.
        dr = ds_Table.Tables("TAM_SelectGroup").NewRow
        dr("ID") = 101
        dr("P_Name") = TMsg.ตำแหน่ง
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(dr)

    End Sub
    Public Sub setOptinClick()
        ' Closing any range combo checks its matching radio button, so Load_DataOption uses the
        ' filter the user just touched.
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub
    ''' <summary>
    ''' Picking a group clears both range texts before rebinding them, so codes left from the
    ''' previous group are not reused; a value of 0 keeps the current binding.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        Else
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 101 Then
                    mccS_Cm1.Text = ""
                    mccE_Cm1.Text = ""
                    mccS_Cm1.DataBindings.Clear()
                    mccE_Cm1.DataBindings.Clear()

                    mccS_Cm1.SetDataBinding(ds_Table, "Position")
                    mccE_Cm1.SetDataBinding(ds_Table, "Position")

                Else
                    mccS_Cm1.Text = ""
                    mccE_Cm1.Text = ""
                    mccS_Cm1.DataBindings.Clear()
                    mccE_Cm1.DataBindings.Clear()
                    mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                    mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                End If

            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A reversed date range exits whatever button the user presses.
        If ccb_S1.Value > ccb_S2.Value Then
            MessageBox.Show("ช่วงวันที่ไม่ถูกต้อง", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' ckcon(0) holds the person count and ckcon(1) the number done; together they give the
        ' progress percentage.
        Dim ckcon(2) As Long
        ckcon(0) = 0
        ckcon(1) = 0
        ckcon(2) = 0
        XtraProgressBar1.BarValue = 0

        ' Any exception while building or running the person query is shown as a condition-check
        ' warning, and nothing is deleted.
        Try
            Load_DataOption()
        Catch
            MessageBox.Show(TMsg.ตรวจสอบการเลือกเงื่อนไข, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        ckcon(0) = ds_Table.Tables("Person").Rows.Count

        ' sqlStr is reused here as message text, not as SQL.
        sqlStr = "จำนวนพนักงาน ทั้งหมด " + ds_Table.Tables("Person").Rows.Count.ToString + " คน " + vbCr + "ระหว่างวันที่   " + ccb_S1.Value.Date + " - " + ccb_S2.Value.Date + "  "
        If MessageBox.Show("คุณต้องการที่จะลบข้อมูลข้อมูลหลังการประมวลผลวันทำงานใช่หรือไม่" + vbCr + sqlStr, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim pass As frmShowInpout = New frmShowInpout
        pass.Text = TMsg.ข้อความ + "......."
        pass.lblDefal.Text = TMsg.รหัสผ่าน + "......."
        ' The dialog is modal, so the check below reads the text once the dialog is closed.
        pass.ShowDialog()

        ' An empty entry exits silently; any other non-matching entry shows an error; both stop
        ' before anything is deleted.
        If pass.txtInput.Text <> "YOUR_PASSWORD_HERE" Then
            If pass.txtInput.Text + "" = "" Then
                Exit Sub
            End If
            MessageBox.Show(TMsg.รหัสผ่านไม่ถูกต้อง, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The progress panels stay visible for the whole loop and are hidden again on error or on
        ' completion.
        xgp1.Visible = True
        xgp2.Visible = True

        ' One frmProcessDay instance is created once and reused for every person.
        Dim cls As frmProcessDay = New frmProcessDay
        For Each dr In ds_Table.Tables("Person").Rows
            ' A log entry is written for each person before their rows are deleted.
            UpdateLogfile("Delete Data After Process Day  " & dr("NName"), ccb_S1.Value.Date + "", ccb_S2.Value.Date + "", "")
            ckcon(1) += 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percentage of people done, e.g. 3 of 12 gives Int(0.25*100) = 25; once BarValue
                ' reaches BarMax only the caption changes. With no people the loop body never
                ' runs, so there is no division by zero.
                XtraProgressBar1.BarValue = Int((ckcon(1) / ckcon(0)) * 100)

                XtraProgressBar1.TextBegin = dr("NName") & "   " & "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = dr("NName") & "   " & "... "
            End If

            Try
                ' Each person's delete runs in its own transaction; a failure rolls back only that
                ' person and ends the loop, while earlier people stay deleted and processed.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' BETWEEN includes both end dates; rows are matched by the person's card ID, not
                ' by their code.
                cmdsqlStr = "  DELETE FROM TAP_TimeInOut  " + _
                     "WHERE " + _
                      " TAP_TimeInOut.DateI   Between '" + ConvertDate(ccb_S1.Value.Date) + "'  and  '" _
                      + ConvertDate(ccb_S2.Value.Date) + "'     and   TAP_TimeInOut.ID_Card = '" & dr("PersonCardID") & "'"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                xgp1.Visible = False
                xgp2.Visible = False
                Exit Sub
            End Try

            ' Sets up the frmProcessDay instance as a single-employee run, with the same code at
            ' both ends and the same dates, and sets its ckShowMsg to 1 before calling Process_;
            ' DoEvents lets the form repaint between people.
            cls.ckShowMsg = 1
            cls.ccb_S1.Value = ccb_S1.Value
            cls.ccb_S2.Value = ccb_S2.Value
            cls.rdb_IDEmp.Checked = True
            cls.mccS_Emp.Text = dr("Personcode")
            cls.mccE_Emp.Text = dr("Personcode")
            cls.Process_()
            Application.DoEvents()
        Next
        MessageBox.Show(TMsg.ลบ + TMsg.เสร็จเรียบร้อย + " หลังการประมวล  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Each radio block assigns the whole fragment, so if several applied the later one would win;
    ''' if none sets it, the fragment stays Nothing and adds no filter.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim CmdWherePosition As String
        If rdb_All.Checked = True Then
            CmdWherePosition = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' A group value of 0 leaves no group filter; the same text in both combos gives an
            ' equality test, otherwise a BETWEEN on each combo's selected cmCode.
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 101 Then
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        CmdWherePosition = " and (PNM_Position.PositionCode  =  '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "'   ) "
                    Else
                        CmdWherePosition = " and (PNM_Position.PositionCode   between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "" & "') "
                    End If
                Else
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        CmdWherePosition = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "'   ) "
                    Else
                        CmdWherePosition = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "" & "') "
                    End If
                End If
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' A comma list in txtEmp takes precedence over the combos: "A01,A02" becomes
            ' 'A01','A02', with quotes doubled; spaces are not trimmed.
            If txtEmp.Text <> "" Then
                Dim s As String
                s = ""
                Dim i As Integer
                Dim arr_ As String() = txtEmp.Text.Split(",")
                For i = 0 To arr_.Length - 1
                    If s = "" Then
                        s = "'" + arr_(i).Replace("'", "''") + "'"
                    Else
                        s += ",'" + arr_(i).Replace("'", "''") + "'"
                    End If
                Next
                CmdWherePosition = " and (PNT_Person.PersonCode in (" + s + "))"

            Else
                ' An empty end code gives an equality test on the start code.
                If Trim(mccE_Emp.Text + "") <> "" Then
                    CmdWherePosition = " and (PNT_Person.PersonCode between '" + Trim(mccS_Emp.Text + "").Replace("'", "''") + "' and '" + Trim(mccE_Emp.Text + "").Replace("'", "''") + "') "
                Else
                    CmdWherePosition = " and (PNT_Person.PersonCode = '" + Trim(mccS_Emp.Text + "").Replace("'", "''") + "')  "
                End If
            End If
        End If

        ' Condition mode replaces any earlier fragment with the grid expression; an empty grid
        ' gives Nothing and so adds no filter.
        If RadioButton1.Checked = True Then
            CmdWherePosition = _Wh()
        End If


        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch
        End Try
        Dim ckType As String
        ckType = ""
        ' The salary-type filter is added only when exactly one box is checked; both checked or
        ' neither means no filter.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then
                ckType = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked = True Then
                ckType = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If

        ' NName joins code, initial and names in Thai or English; it appears in the progress
        ' caption and the log text.
        If ModulClass.Lang = "T" Then
            sqlStr = "Select PNT_Person.PersonCardID ,PNT_Person.PersonCode, " + _
                           "PNT_Person.PersonCode + '  ' +  " + _
                           "PNM_Initial.InitialT + ' ' +  " + _
                           "PNT_Person.FnameT + ' ' +  " + _
                           "PNT_Person.LnameT AS NName,PNT_Person.PersonID ,PNT_Person.TypeProcessSalary ,PNT_Person.CompanyID " + LoginTime.sqlForm + LoginTime.L_Wh + " " + CmdWherePosition + ckType
        Else
            sqlStr = "Select PNT_Person.PersonCardID ,PNT_Person.PersonCode," + _
                           "PNT_Person.PersonCode + '  ' +  " + _
                          "PNM_Initial.InitialE + ' ' +  " + _
                          "PNT_Person.FnameE + ' ' +  " + _
                          "PNT_Person.LnameE AS NName,PNT_Person.PersonID ,PNT_Person.TypeProcessSalary ,PNT_Person.CompanyID " + LoginTime.sqlForm + LoginTime.L_Wh + " " + CmdWherePosition + ckType
        End If
        ' This order is the order in which people are deleted and processed.
        sqlStr += " order by PNT_Person.CompanyID, PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

    End Sub
    ''' <summary>
    ''' Walks the grid rows in order. Each row's Select1 is the connector to the next row's
    ''' condition, and a blank connector defaults to OR. For example, rows (col 1, A01–A05,
    ''' connector c) and (col 2, 01) give " and ( PersonCode Between 'A01' And 'A05' c Cmb1Code =
    ''' '01' )".
    ''' </summary>
    Public Function _Wh() As String

        Dim S_W1, s As String
        Dim dr As DataRow
        s = ""

        For Each dr In ds_.Tables("TmpSelect").Rows
            If dr("P_ID") = 1 Then
                S_W1 = S_W(dr("col"), 0) + Ckcol(dr)
                ' With a single row no connector is needed, so s stays empty.
                If ds_.Tables("TmpSelect").Rows.Count > 1 Then
                    s = SqlWord(dr, "Select1", SqlConnectors)
                    If s.Trim = "" Then
                        s = " OR "
                    End If
                End If
            Else
                ' This branch starts the expression when no P_ID 1 row is present, for example
                ' after the first grid row was deleted.
                If S_W1 = "" Then
                    S_W1 = S_W(dr("col"), 0) + Ckcol(dr)
                    s = SqlWord(dr, "Select1", SqlConnectors)
                    If s.Trim = "" Then
                        s = " OR "
                    End If
                Else
                    ' A row with a blank Select1 joins with the previous connector and leaves it
                    ' unchanged for the next row.
                    If dr("Select1") & "" = "" Then
                        S_W1 = S_W1 + " " + s + "  " + S_W(dr("col"), 0) + Ckcol(dr)
                    Else
                        S_W1 = S_W1 + " " + s + " " + S_W(dr("col"), 0) + Ckcol(dr)
                        s = SqlWord(dr, "Select1", SqlConnectors)
                        If s.Trim = "" Then
                            s = " OR "
                        End If
                    End If
                End If
            End If
        Next

        If S_W1 <> "" Then
            _Wh = " and ( " + S_W1 + " )"
        End If
    End Function

    ''' <summary>
    ''' Both Begin and End filled gives BETWEEN; only Begin gives "=", or the operator SqlWord
    ''' returns for Select2. Example: col 1, Begin A01, End A05 gives " Between 'A01' And  'A05'".
    ''' Quotes in values are doubled first.
    ''' </summary>
    Public Function Ckcol(ByVal dr As DataRow) As String
        Dim sBegin As String = (dr("Begin") & "").Replace("'", "''")
        Dim sEnd As String = (dr("End") & "").Replace("'", "''")
        If dr("Begin") & "" <> "" And dr("End") & "" <> "" Then
            Ckcol = " Between " + S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2) & " And  " & S_W(dr("col"), 2) & sEnd & S_W(dr("col"), 2)
        Else
            If dr("Select2") & "" = "" Then
                Ckcol = " = " + S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2)
            Else
                Ckcol = " " & SqlWord(dr, "Select2", SqlOperators) & " " & S_W(dr("col"), 2) & sBegin & S_W(dr("col"), 2)
            End If
        End If

        'ประกาศเงื่อนไข
        If dr("Col") = 8 Then
            ' For column 8, True/False text becomes 1/0.
            Ckcol = Ckcol.Replace("True", "1")
            Ckcol = Ckcol.Replace("False", "0")
        End If
    End Function
    Private Sub frmProcessDay_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ckTh()
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    ''' <summary>
    ''' DoEvents runs before the first binding, and the flag then keeps the binding from being
    ''' repeated.
    ''' </summary>
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            Me.mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            Me.mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    Private Sub gexLoanDetail_DropDown(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexLoanDetail.DropDown

        ' Does nothing until the row has a column chosen in column 0.
        If Trim(gexLoanDetail.GetValue(0) & "") = "" Then
            Exit Sub
        End If

        RadioButton1.Checked = True
        ' Only grid columns 2 and 3, the From and To values, load value lists for the chosen
        ' condition column.
        Select Case e.Column.Index - 2
            Case 0, 1
                get_Col(gexLoanDetail.GetValue(0))
        End Select
    End Sub
    ''' <summary>
    ''' Queries distinct values for column i into DataLoad i once, then binds dropdowns 1 and 2 to
    ''' that table.
    ''' </summary>
    Public Sub get_Col(ByVal i As Integer)
        If ck(i) = False Then
            If i = 2 Or i = 3 Or i = 4 Or i = 5 Or i = 6 Or i = 7 Then
                ' For columns 2 to 7 it also fetches the name as Code, e.g. i=3 gives Cmb2NameT
                ' from PNM_Cmb2, and shows that second dropdown column.
                sqlStr = "SELECT Distinct " + S_W(i, 0) + " as Tname  ,  Cmb" + CStr(i - 1) + "NameT  as Code FROM " + S_W(i, 1) + "  order by  " + S_W(i, 0)
                gexLoanDetail.DropDowns(1).Columns(1).Visible = True
                gexLoanDetail.DropDowns(2).Columns(1).Visible = True
            ElseIf i = 1 Then
                ' Employee codes use the shared person query with L_Wh, so the list matches the
                ' people the other filters can return.
                sqlStr = "SELECT Distinct " + S_W(i, 0) + " as Tname " + LoginTime.sqlForm + LoginTime.L_Wh + " order by PNT_Person.PersonCode "
                gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            Else
                sqlStr = "SELECT Distinct " + S_W(i, 0) + " as Tname FROM " + S_W(i, 1) + "  order by  " + S_W(i, 0)
                gexLoanDetail.DropDowns(1).Columns(1).Visible = False
                gexLoanDetail.DropDowns(2).Columns(1).Visible = False
            End If

            da_Table.GetDataset(ds_Table, sqlStr, "DataLoad" + CStr(i), False)
            CType(gexLoanDetail.DropDowns.Item(1), Janus.Windows.GridEX.GridEX).DataBindings.Clear()
            CType(gexLoanDetail.DropDowns.Item(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoad" + CStr(i))
            CType(gexLoanDetail.DropDowns.Item(2), Janus.Windows.GridEX.GridEX).DataBindings.Clear()
            CType(gexLoanDetail.DropDowns.Item(2), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoad" + CStr(i))
            ck(i) = True
        Else
            ' For a column already loaded, only the rebinding is done, and no query runs.
            CType(gexLoanDetail.DropDowns.Item(1), Janus.Windows.GridEX.GridEX).DataBindings.Clear()
            CType(gexLoanDetail.DropDowns.Item(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoad" + CStr(i))
            CType(gexLoanDetail.DropDowns.Item(2), Janus.Windows.GridEX.GridEX).DataBindings.Clear()
            CType(gexLoanDetail.DropDowns.Item(2), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "DataLoad" + CStr(i))
        End If

    End Sub

    ''' <summary>
    ''' Clicking the code list also switches the filter to employee mode and binds the employee
    ''' combos.
    ''' </summary>
    Private Sub txtEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
End Class
