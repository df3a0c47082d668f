' Builds a per-person summary of leave, absence, late or early days and disciplinary records for a
' date range, turns each into a weighted score, and shows the rows in gexTime. On load,
' Load_DataSelect fills the filter lists. Button4 then runs Process_, which reads the chosen
' people, reads the rates, and runs aggregate queries per person into an in-memory Export table.
' Button3 passes a copy of that table to frmExportProcess. Every table lives in ds_Table and is
' filled through da_Table. The Processing flag blocks a second run and blocks closing while
' Process_ is working.
Imports Janus.Windows.GridEX
Public Class frmExportRoyal
    Inherits System.Windows.Forms.Form
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")

    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Single DataSet that holds every table this form uses: Rdb_IDEmp, CM1 to CM6,
    ''' TAM_SelectGroup, PNT_Person, TAM_ConfigRoyal, tmp, ck and the locally built Export table.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim ds As New DataSet

    Dim ds_DataLoad As New DataSet
    Dim da_DataLoad As New Mydata(adoConn, "", "")

    Private CkAED As String
    Dim GNode As TreeNode

    Public tmpID As String

    Dim GroupBy As String
    Dim dr As DataRow

    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    ''' <summary>
    ''' Form-level counter shared by every For loop in Process_, so those loops must not be nested
    ''' around each other.
    ''' </summary>
    Dim i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    Dim PgBar(2) As Long
    ''' <summary>
    ''' False until SetEmp has bound the two employee combos, so the binding happens only once per
    ''' form load.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim V1 As Double = 0
    Dim V2 As Double = 0
    Dim V3 As Double = 0
    ''' <summary>
    ''' True only while Process_ runs from Button4. The Closing handler and Button4 both check it.
    ''' </summary>
    Dim Processing As Boolean = False

    Sub LoadLang()

    End Sub

    ' *****************************  Variable Dataset in query  
    Public Sub Load_DataSelect()

        ' On the first call a named table does not exist yet, so Tables(name) returns Nothing and
        ' Clear throws; the empty Catch swallows that. On later calls it empties the old rows
        ' before the reload.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Person IDs and codes are loaded here but are only bound to the employee combos later, on
        ' their first click, in SetEmp.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Only CM1 is bound at start. mcc_SelectGroup_CloseUp later rebinds both range combos to
        ' the CM table that matches the chosen group.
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

        ' The numeric Value of each TAM_SelectGroup row is used as n, both in the table name "CM"
        ' & n and in the filter column PNT_Person.Cmb n ID in Process_.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")


    End Sub
    ''' <summary>
    ''' Wires the filter radio buttons and range combos at runtime. Closing any range combo then
    ''' checks its matching filter mode, so the user does not have to pick it by hand.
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
    ''' Dispatches on the control's Name, so renaming a combo in the designer silently stops it from
    ''' selecting its radio button.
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
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        Call SetEmp()
    End Sub
    ''' <summary>
    ''' Defers binding the employee list until the user first opens a combo. DoEvents lets pending
    ''' UI messages run before the two bindings are made.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            System.Windows.Forms.Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        Call SetEmp()
    End Sub

    ''' <summary>
    ''' Picking a group always switches to group-range mode, even when nothing is selected.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        ' For example, a Value of 3 rebinds both range combos to table CM3. The old start and end
        ' text is cleared first because those values belong to the previous group's list.
        If mcc_SelectGroup.Value > 0 Then

            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If

    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Load_DataSelect must run before the dependent steps, because it creates the CM tables the
    ''' range combos bind to. The grid captions for Cm1 to Cm6 come from the labels held in
    ''' LoginTime.
    ''' </summary>
    Private Sub frmExportRoyal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        Call LoadLang()
        Call SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")

        ' Both ends of the date range start at the current date and time. Process_ uses only their
        ' Date part.
        ccb2.Value = Now
        ccb1.Value = Now

        Call Load_DataSelect()
        Call setOptinClick()
        gexTime.Tables(0).Columns("Cm1").Caption = LoginTime.L_Cmb1
        gexTime.Tables(0).Columns("Cm2").Caption = LoginTime.L_Cmb2
        gexTime.Tables(0).Columns("Cm3").Caption = LoginTime.L_Cmb3
        gexTime.Tables(0).Columns("Cm4").Caption = LoginTime.L_Cmb4
        gexTime.Tables(0).Columns("Cm5").Caption = LoginTime.L_Cmb5
        gexTime.Tables(0).Columns("Cm6").Caption = LoginTime.L_Cmb6

    End Sub
    Sub LoadData(ByVal ID As String)

    End Sub

    ''' <summary>
    ''' Only the button tagged 13 does anything: it closes the form, which the Closing handler
    ''' cancels while processing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        Select Case e.Button.Tag
            Case 1

            Case 2

            Case 3

            Case 4

            Case 5

            Case 6

            Case 7

            Case 8

            Case 9

            Case 10

            Case 11

            Case 12

            Case 13
                Me.Close()
        End Select

    End Sub

    Private Sub frmExportRoyal_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing is refused during a run, because the per-row DoEvents in Process_ keeps the form
        ' responsive to close requests.
        If Processing Then e.Cancel = True
    End Sub

    Private Sub frmExportRoyal_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' DoEvents inside Process_ lets this button be clicked again mid-run, so the flag stops a
        ' nested run.
        If Processing Then Exit Sub
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Processing = True
        Try
            Call Process_()
        Finally
            Processing = False
        End Try
    End Sub
    ''' <summary>
    ''' Reads the selected people and the rates, makes sure the grid has its score columns, then
    ''' runs one leave/absence query plus five count queries per person. Each result is multiplied
    ''' by its rate and added to the row's TotalP before the row goes into Export.
    ''' </summary>
    Sub Process_()
        Dim L_ As New connExecute("")
        Dim drP As DataRow
        Dim LateAll As Double
        Dim PL1 As Double
        Dim HourP1, HourP2 As Double
        Dim dr2 As DataRow
        Dim Plabel1 As Double
        Dim tmpl As String
        Dim Plabel3 As Double
        Dim LateAll1 As Object
        Dim Hp_D As Double
        Dim PgBar(2) As Long

        Call M_Num.ckTE()

        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0

        Try
            ds_Table.Tables("PNT_Person").Clear()

        Catch ex As Exception

        End Try
        ' tmpl is the extra WHERE clause for the chosen filter mode. If no radio button is checked
        ' it stays Nothing, which concatenates as an empty string, so every person matching L_Wh
        ' is included.
        If rdb_All.Checked Then
            tmpl = ""
        End If

        If rdb_Cm1.Checked = True Then
            ' With no group chosen the run stops here, before any query and before the progress
            ' panels appear.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                ' For example, group 2 with range values 5 and 9 gives " and (PNT_Person.Cmb2ID
                ' between 5 and 9) ". An empty combo value goes through Val and becomes 0.
                tmpl = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "

            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' Apostrophes in the typed codes are doubled so each code stays inside its SQL string
            ' literal.
            tmpl = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "

        End If

        Dim SQL_Sal As String = ""

        ' The salary-type filter applies only when exactly one box is checked. With both or
        ' neither checked, every type is included.
        If CKMD1.Checked <> CKMD2.Checked Then
            If CKMD1.Checked = True Then
                SQL_Sal = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CKMD2.Checked = True Then
                SQL_Sal = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If

        sqlStr = LoginTime.sqlPersonName & "  ,PNT_Person.TypeProcessSalary   ,PNT_Person.StartDate, PNT_Person.PassDate " & LoginTime.sqlForm & LoginTime.L_Wh & " " & tmpl & SQL_Sal & _
       "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "PNT_Person", False)

        XtraProgressBar1.BarValue = 0

        ' PgBar(0) holds the person count and PgBar(1) counts processed people, which together
        ' give the percentage shown on the progress bar.
        PgBar(0) = ds_Table.Tables("PNT_Person").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True
        Try
            ds_Table.Tables("Export").Clear()
        Catch ex As Exception

        End Try
        ' On the first run this creates Export. On later runs the earlier Clear has emptied the
        ' existing table, Tables.Add throws because the name is taken, and the Catch lets the old
        ' schema be reused.
        Try

            Dim dt As New DataTable
            dt.Clear()
            dt.TableName = "Export"

            dt.Columns.Add(New DataColumn("DateS", GetType(String)))
            dt.Columns.Add(New DataColumn("DateE", GetType(String)))
            dt.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            dt.Columns.Add(New DataColumn("Name", GetType(String)))

            dt.Columns.Add(New DataColumn("CM1", GetType(String)))
            dt.Columns.Add(New DataColumn("CM2", GetType(String)))
            dt.Columns.Add(New DataColumn("CM3", GetType(String)))
            dt.Columns.Add(New DataColumn("CM4", GetType(String)))
            dt.Columns.Add(New DataColumn("CM5", GetType(String)))
            dt.Columns.Add(New DataColumn("CM6", GetType(String)))

            dt.Columns.Add(New DataColumn("PositionNameT", GetType(String)))

            ' Creates L1 to L20 for per-type leave amounts and Lp1 to Lp20 for their weighted
            ' scores. Later code writes "LP" & i, which DataTable column lookup still resolves
            ' because it is case-insensitive when the name is unique.
            For i = 1 To 20
                sqlStr = "L" & i
                dt.Columns.Add(New DataColumn(sqlStr, GetType(Double)))
                sqlStr = "Lp" & i
                dt.Columns.Add(New DataColumn(sqlStr, GetType(Double)))
            Next

            dt.Columns.Add(New DataColumn("LateAll", GetType(Double)))
            dt.Columns.Add(New DataColumn("Absent", GetType(Double)))
            dt.Columns.Add(New DataColumn("Behave", GetType(Double)))

            dt.Columns.Add(New DataColumn("LateAllP", GetType(Double)))
            dt.Columns.Add(New DataColumn("AbsentP", GetType(Double)))
            dt.Columns.Add(New DataColumn("BehaveP", GetType(Double)))

            dt.Columns.Add(New DataColumn("TotalP", GetType(Double)))
            ds_Table.Tables.Add(dt)
        Catch ex As Exception

        End Try


        ' Holds the rate for each leave type in indexes 1 to 20. Index 0 is never used.
        Dim iLeave(20) As Double

        Try

            ds_Table.Tables("TAM_ConfigRoyal").Clear()
        Catch ex As Exception

        End Try
        ' Reads one config row for the company. L1 is the absence rate, L2 the late-arrival rate,
        ' L3 the early-leave rate, L4 the behave rate and L6 the rate for leave type 1. If there
        ' is no row, or reading one column fails, all five stay 0.
        sqlStr = " SELECT   *   FROM  TAM_ConfigRoyal   Where ID_Company =" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConfigRoyal", False)

        If ds_Table.Tables("TAM_ConfigRoyal").Rows.Count > 0 Then
            Try
                PL1 = Val(ds_Table.Tables("TAM_ConfigRoyal").Rows(0)("L1") & "")
                HourP1 = Val(ds_Table.Tables("TAM_ConfigRoyal").Rows(0)("L2") & "")
                HourP2 = Val(ds_Table.Tables("TAM_ConfigRoyal").Rows(0)("L3") & "")
                Plabel1 = Val(ds_Table.Tables("TAM_ConfigRoyal").Rows(0)("L4") & "")
                Plabel3 = Val(ds_Table.Tables("TAM_ConfigRoyal").Rows(0)("L6") & "")

            Catch ex As Exception
                HourP1 = 0
                HourP2 = 0
                PL1 = 0
                Plabel1 = 0

                Plabel3 = 0
            End Try

        End If

        ' Reading a column that is not in the grid throws, and the Catch then adds and styles it.
        ' Columns that already exist are left alone, so captions that include a rate are written
        ' only when the column is first created.
        sqlStr = "Absent"
        Try
            If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

            End If

        Catch ex As Exception
            gexTime.Tables(0).Columns.Add(sqlStr)
            gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
            gexTime.Tables(0).Columns(sqlStr).Caption = "ขาดงาน"
            gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
            gexTime.Tables(0).Columns(sqlStr).Width = 80
            gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
            gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
        End Try

        sqlStr = "AbsentP"
        Try
            If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

            End If

        Catch ex As Exception
            gexTime.Tables(0).Columns.Add(sqlStr)
            gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
            gexTime.Tables(0).Columns(sqlStr).Caption = "ขาดงาน (" & PL1 & " %)"

            gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
            gexTime.Tables(0).Columns(sqlStr).Width = 80
            gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
            gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
        End Try

        '*********************************** Late
        sqlStr = "LateAll"
        Try
            If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

            End If

        Catch ex As Exception
            gexTime.Tables(0).Columns.Add(sqlStr)
            gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
            gexTime.Tables(0).Columns(sqlStr).Caption = "สาย ออกก่อน ออกก่อนพัก สายพัก "
            gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
            gexTime.Tables(0).Columns(sqlStr).Width = 80
            gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
            gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
        End Try

        sqlStr = "LateAllP"
        Try
            If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

            End If

        Catch ex As Exception
            gexTime.Tables(0).Columns.Add(sqlStr)
            gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
            gexTime.Tables(0).Columns(sqlStr).Caption = "สาย ออกก่อน ออกก่อนพัก สายพัก (" & HourP1 & " %)"

            gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
            gexTime.Tables(0).Columns(sqlStr).Width = 80
            gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
            gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
        End Try

        '  *********************                        bEHAVE
        sqlStr = "Behave"
        Try
            If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

            End If

        Catch ex As Exception
            gexTime.Tables(0).Columns.Add(sqlStr)
            gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
            gexTime.Tables(0).Columns(sqlStr).Caption = "ใบเตือน"
            gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
            gexTime.Tables(0).Columns(sqlStr).Width = 80
            gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
            gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
        End Try

        sqlStr = "BehaveP"
        Try
            If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

            End If

        Catch ex As Exception
            gexTime.Tables(0).Columns.Add(sqlStr)
            gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
            gexTime.Tables(0).Columns(sqlStr).Caption = "ใบเตือน (" & Plabel1 & ")"
            gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
            gexTime.Tables(0).Columns(sqlStr).Width = 80
            gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
            gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
        End Try

        ' For each leave type this loads its rate, then makes sure the grid has both the amount
        ' column and the score column for it.
        For i = 1 To 20
            Try

                ds_Table.Tables("tmp").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT Royal_Per FROM TAM_ConfigLeave Where Leave_Level=1 and ID_Leave= " & i & "  and ID_Company= " & LoginTime.ID_Company & " order by ID_Leave "
            da_Table.GetDataset(ds_Table, sqlStr, "tmp", False)
            sqlStr = "L" & i
            ' Leave type 1 always takes its rate from the config row's L6 value, even though the
            ' TAM_ConfigLeave query above still runs for it.
            If i = 1 Then
                iLeave(i) = Plabel3
            ElseIf ds_Table.Tables("tmp").Rows.Count > 0 Then
                ' Leave types 2 to 20 take their rate from a TAM_ConfigLeave row at level 1. If
                ' one is missing, the rate stays 0.
                iLeave(i) = Val(ds_Table.Tables("tmp").Rows(0)("Royal_Per") & "")
            End If

            Try
                If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add(sqlStr)
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).Caption = LoginTime.Leave(i) & " (วัน)"
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 80
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
                gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
            End Try

            sqlStr = "LP" & i
            Try
                If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

                End If

            Catch ex As Exception
                gexTime.Tables(0).Columns.Add(sqlStr)
                gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                gexTime.Tables(0).Columns(sqlStr).Caption = LoginTime.Leave(i) & " (" & iLeave(i) & " %)"
                gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
                gexTime.Tables(0).Columns(sqlStr).Width = 80
                gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
                gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
            End Try
        Next
        sqlStr = "TotalP"
        Try
            If gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

            End If

        Catch ex As Exception
            gexTime.Tables(0).Columns.Add(sqlStr)
            gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
            gexTime.Tables(0).Columns(sqlStr).Caption = " Total % "
            gexTime.Tables(0).Columns(sqlStr).EditType = EditType.NoEdit
            gexTime.Tables(0).Columns(sqlStr).Width = 80

            gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush
            gexTime.Tables(0).Columns(sqlStr).CellStyle.TextAlignment = TextAlignment.Far
        End Try
        ' Hp_D is the divisor that turns each summed leave or absence amount into the shown
        ' figure. TypeProcessSalary "D" uses LoginTime.HP_D, and every other value uses
        ' LoginTime.HP_M.
        For Each drP In ds_Table.Tables("PNT_Person").Rows
            LateAll = 0
            Hp_D = 0
            If drP.Item("TypeProcessSalary") = "D" Then
                Hp_D = LoginTime.HP_D
            Else
                Hp_D = LoginTime.HP_M
            End If
            PgBar(1) = PgBar(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' For example, the 3rd of 12 people gives Int(0.25 * 100) = 25.
                XtraProgressBar1.BarValue = Int((PgBar(1) / PgBar(0)) * 100)
                XtraProgressBar1.TextBegin = drP.Item("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If
            dr2 = ds_Table.Tables("Export").NewRow()
            dr2("PersonCode") = drP.Item("PersonCode") & ""
            dr2("Name") = drP.Item("NName") & ""
            dr2("CM1") = drP.Item("Cmb1NameT") & ""
            dr2("CM2") = drP.Item("Cmb2NameT") & ""
            dr2("CM3") = drP.Item("Cmb3NameT") & ""
            dr2("CM4") = drP.Item("Cmb4NameT") & ""
            dr2("CM5") = drP.Item("Cmb5NameT") & ""
            dr2("CM6") = drP.Item("Cmb6NameT") & ""
            dr2("PositionNameT") = drP.Item("PositionNameT") & ""
            ' Both dates are written in the dd/MM/yyyy pattern using the CITH culture.
            dr2("DateS") = ccb1.Value.Date.ToString("dd/MM/yyyy", CITH)
            dr2("DateE") = ccb2.Value.Date.ToString("dd/MM/yyyy", CITH)
            dr2("TotalP") = 0
            Try

                ds_Table.Tables("ck").Clear()
            Catch ex As Exception

            End Try
            ' Builds one aggregate row for this person over the date range: each leave type's
            ' summed LeaveI and LeaveD values as L1 to L20, plus the summed absence as AB.
            tmpl = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "')  "
            sqlStr = " SELECT  sum(LeaveI1 + LeaveD1) as L1  , sum(C_DayAbs_D) as AB   "
            For i = 1 To 20
                sqlStr &= "  ,sum(LeaveI" & i & " + LeaveD" & i & ") as L" & i & ""
            Next
            sqlStr &= "  From TAM_TimeDay Where Personid=" & (drP.Item("Personid") & tmpl)
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)
            For i = 1 To 20
                ' For example, a sum of 12 with Hp_D 8 is formatted "1.50" and stored as 1.5. With
                ' iLeave 2 that gives LP 3, which is added to TotalP. A NULL sum goes through Val
                ' and becomes 0.
                dr2("L" & i & "") = Format(Val(ds_Table.Tables("ck").Rows(0)("L" & i & "") & "") / Hp_D, "0.00")

                dr2("LP" & i & "") = dr2("L" & i & "") * iLeave(i)

                dr2("TotalP") = dr2("TotalP") + dr2("LP" & i & "")
                ' Zero results are turned into DBNull only after they have been added to TotalP,
                ' because DBNull cannot take part in arithmetic. The grid then shows a blank
                ' instead of 0.
                If dr2("L" & i & "") = 0 Then
                    dr2("L" & i & "") = DBNull.Value
                End If
                If dr2("LP" & i & "") = 0 Then
                    dr2("LP" & i & "") = DBNull.Value
                End If

            Next

            ' Absence uses the same Hp_D divisor and two-decimal rounding as leave, then is
            ' weighted by the absence rate PL1.
            dr2("Absent") = Format(Val(ds_Table.Tables("ck").Rows(0)("AB") & "") / Hp_D, "0.00")

            dr2("AbsentP") = dr2("Absent") * PL1

            dr2("TotalP") = dr2("TotalP") + dr2("AbsentP")

            If dr2("Absent") = 0 Then
                dr2("Absent") = DBNull.Value
            End If
            If dr2("AbsentP") = 0 Then
                dr2("AbsentP") = DBNull.Value
            End If
            '************LATE
            tmpl = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "') and Late_TimeIn >0 "
            sqlStr = " SELECT    COUNT(*) AS C     "
            sqlStr &= "  From TAM_TimeDay Where Personid=" & (drP.Item("Personid") & tmpl)
            LateAll1 = L_.ExecuteScalar(sqlStr, Nothing)

            dr2("LateAll") = Val(LateAll1 & "")

            tmpl = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "') and Late_TimeIn_Break >0 "
            sqlStr = " SELECT    COUNT(*) AS C     "
            sqlStr &= "  From TAM_TimeDay Where Personid=" & (drP.Item("Personid") & tmpl)
            LateAll1 = L_.ExecuteScalar(sqlStr, Nothing)
            dr2("LateAll") = dr2("LateAll") + Val(LateAll1 & "")
            dr2("LateAllP") = dr2("LateAll") * HourP1


            tmpl = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "') and Beforce_TimeOut_Break >0 "
            sqlStr = " SELECT    COUNT(*) AS C     "
            sqlStr &= "  From TAM_TimeDay Where Personid=" & (drP.Item("Personid") & tmpl)
            LateAll1 = L_.ExecuteScalar(sqlStr, Nothing)
            LateAll = Val(LateAll1 & "")

            tmpl = " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and '" & M_Num.ConvertDate(ccb2.Value.Date) & "') and Beforce_TimeOut >0 "
            sqlStr = " SELECT    COUNT(*) AS C     "
            sqlStr &= "  From TAM_TimeDay Where Personid=" & (drP.Item("Personid") & tmpl)
            LateAll1 = L_.ExecuteScalar(sqlStr, Nothing)

            LateAll = LateAll + Val(LateAll1 & "")
            ' For example, 2 late days, 1 late-from-break day and 3 early days give LateAll 6 and
            ' LateAllP = 3 * HourP1 + 3 * HourP2.
            dr2("LateAll") = dr2("LateAll") + (LateAll)
            dr2("LateAllP") = dr2("LateAllP") + (LateAll * HourP2)

            dr2("TotalP") = dr2("TotalP") + dr2("LateAllP")
            If dr2("LateAll") = 0 Then
                dr2("LateAll") = DBNull.Value
            End If
            If dr2("LateAllP") = 0 Then
                dr2("LateAllP") = DBNull.Value
            End If


            'BEHAVE

            sqlStr = "  SELECT  COUNT(*) AS tcount  "
            sqlStr = sqlStr & " FROM   PNT_Behave INNER JOIN PNM_BehaveNote ON PNT_Behave.BehaveNoteID = PNM_BehaveNote.BehaveNoteID "
            ' Counts this person's behave records in the date range whose note type has RoyalCk =
            ' 1. Each one is weighted by Plabel1.
            sqlStr = sqlStr & " Where  PNM_BehaveNote.RoyalCk=1 and   PNT_Behave.personid = " & drP.Item("PersonID") & _
                            " and   BehaveDate between '" & M_Num.ConvertDate(ccb1.Value.Date) & "' and   '" & M_Num.ConvertDate(ccb2.Value.Date) & "' "

            LateAll1 = L_.ExecuteScalar(sqlStr, Nothing)
            dr2("Behave") = Val(LateAll1)

            dr2("BehaveP") = dr2("Behave") * Plabel1

            dr2("TotalP") = dr2("TotalP") + dr2("BehaveP")
            If dr2("Behave") = 0 Then
                dr2("Behave") = DBNull.Value
            End If
            If dr2("BehaveP") = 0 Then
                dr2("BehaveP") = DBNull.Value
            End If
            ds_Table.Tables("Export").Rows.Add(dr2)

            ' Keeps the progress bar repainting during long runs. It is also why the Processing
            ' guard exists.
            System.Windows.Forms.Application.DoEvents()

        Next
        xgp1.Visible = False
        xgp2.Visible = False
        ' Leave types whose rate is 0 have both their amount and score columns hidden. Nothing in
        ' this form makes a hidden column visible again.
        For i = 1 To 20
            If iLeave(i) = 0 Then
                sqlStr = "L" & i
                gexTime.Tables(0).Columns(sqlStr).Visible = False
                sqlStr = "LP" & i
                gexTime.Tables(0).Columns(sqlStr).Visible = False
            End If

        Next

        ' Binding happens after every row has been added, so the grid shows the finished table.
        gexTime.SetDataBinding(ds_Table, "Export")

        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Tables("Export") is Nothing until Process_ has reached table creation at least once.
        If ds_Table.Tables("Export") Is Nothing Then Exit Sub
        Dim ExportFrm As New frmExportProcess
        ' The export form gets its own copy of the table plus a reference to the grid itself.
        ExportFrm.ds_.Tables.Add(ds_Table.Tables("Export").Copy)

        ExportFrm.gdxExport = gexTime
        ExportFrm.ShowDialog()
        ExportFrm.Dispose()

        ' Called after the export dialog closes, just as M_Num.ckTE is called at the start of
        ' Process_.
        Call M_Num.ckTh()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens frmpointRoyal as a modal dialog and disposes it when it closes. The rates it may
        ' change are read only on the next Process_ run.
        Dim frm As New frmpointRoyal
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
