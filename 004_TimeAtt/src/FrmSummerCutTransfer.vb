' Computes, reviews and transfers the cut of each employee's carried-over annual leave for one cut
' date, the one picked in ccb_S1. Load_DataSelect fills the filter lookups. Each change of filter,
' date or CheckBox1 calls Load_DataOption, which reads the Tmp_SummerCutMove rows for that date
' into ds_Table's "Person" table, bound to gexPerson. CalAGE (Button1) replaces the Status 0 rows
' for the date with newly computed balances. MovData (Button2) writes each stored UserSumer back
' into TAP_DataTime and sets Status to 1. CheckSummer compares the grid against TAP_DataTime, and
' Button4 deletes every row for the date.
Imports System.IO
Imports Janus.Windows.GridEX
Public Class FrmSummerCutTransfer
    Inherits System.Windows.Forms.Form

    Private M() As String
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' One DataSet for every table this form loads: the grid's "Person" table, the filter lookups,
    ''' and the scratch tables that CalAGE, MovData, CheckSummer and AmountFix refill on each call.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Adapter for the lookup queries and for the per-person queries in CalAGE, AmountFix and
    ''' CheckSummer.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Adapter for the grid query in Load_DataOption and the transfer query in MovData.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Fills the month and select-group master tables into ds_Table.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster

    Dim AGS As New ArrayList
    Dim AGE As New ArrayList
    Dim T_1 As New ArrayList
    Dim T_2 As New ArrayList
    Dim T_3 As New ArrayList
    Dim T_4 As New ArrayList
    Dim T_5 As New ArrayList
    Dim T_6 As New ArrayList
    Dim T_7 As New ArrayList
    Dim T_8 As New ArrayList
    Dim T_9 As New ArrayList
    Dim T_10 As New ArrayList
    Dim T_111 As New ArrayList
    Dim T_112 As New ArrayList
    Dim CkShiftClass As Integer = 0
    Dim IDClass As Integer = 0
    Dim ck_sumAdd As Integer
    Dim ML As New ArrayList
    ''' <summary>
    ''' Set once the employee range combos are bound, so SetEmp binds them only on the first click.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Menu code passed to every SetToolsBar call on this form.
    ''' </summary>
    Dim Ck_codeMenu As String = "140"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Sets up the grid and the filters. Rows whose Status equals True are painted yellow; MovData
    ''' sets Status to 1. The six Cmb columns take their captions from LoginTime, and the cut date
    ''' starts at today. The grid stays empty until a filter, the date or CheckBox1 triggers
    ''' Load_DataOption.
    ''' </summary>
    Private Sub FrmSummerCutTransfer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _row As DataRow
        Dim StripeFormat As GridEXFormatCondition
        StripeFormat = New GridEXFormatCondition(gexPerson.RootTable.Columns("Status"), ConditionOperator.Equal, True)
        StripeFormat.FormatStyle.BackColor = Color.FromArgb(255, 250, 50)
        gexPerson.RootTable.FormatConditions.Add(StripeFormat)
        ckcomboEmp = False
        LoadTableMaster.TAM_Month(ds_Table)
        SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
        StatusBarPanel3.Text = "คลิ๊กเม้าขวาที่ตาราง Export Excel"
        StatusBarPanel2.Text = TMsg.สถานะปกติ
        Load_DataSelect()
        setOptinClick()
        gexPerson.Tables(0).Columns("Cmb1NameT").Caption = LoginTime.L_Cmb1
        gexPerson.Tables(0).Columns("Cmb2NameT").Caption = LoginTime.L_Cmb2
        gexPerson.Tables(0).Columns("Cmb3NameT").Caption = LoginTime.L_Cmb3
        gexPerson.Tables(0).Columns("Cmb4NameT").Caption = LoginTime.L_Cmb4
        gexPerson.Tables(0).Columns("Cmb5NameT").Caption = LoginTime.L_Cmb5
        gexPerson.Tables(0).Columns("Cmb6NameT").Caption = LoginTime.L_Cmb6
        ccb_S1.Value = Now

        ' TypeProcess switches on extras: 147 shows the clear button (Button4) and 238 adds a
        ' Salary column. 256 shows Money_ and the payroll button only for users that CkEditMoney
        ' approves.
        If LoginTime.TypeProcess = 147 Then
            Button4.Visible = True
        End If
        If LoginTime.TypeProcess = 238 Then
            Try
                ' If looking up the Salary column fails, the catch adds it. Its DataMember
                ' "Salary" binds it to the Salary field that Load_DataOption selects under
                ' TypeProcess 238. When the column already exists, nothing happens.
                If gexPerson.Tables(0).Columns("Salary").Key <> "Salary" Then
                End If
            Catch ex As Exception
                gexPerson.Tables(0).Columns.Add("Salary")
                gexPerson.Tables(0).Columns("Salary").Caption = "Salary"
                gexPerson.Tables(0).Columns("Salary").DataMember = "Salary"
                gexPerson.Tables(0).Columns("Salary").EditType = EditType.NoEdit
                gexPerson.Tables(0).Columns("Salary").Width = 200
                gexPerson.Tables(0).Columns("Salary").CellStyle.BackColor = Color.PeachPuff
            End Try
        End If
        If LoginTime.TypeProcess = 256 Then
            If CkEditMoney() = True Then
                gexPerson.Tables(0).Columns("Money_").Visible = True
                Button6.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when ADM_CkProgram has a row for program code ZVSA and the logged-in user
    ''' ID. With no rows it keeps the False set at the start.
    ''' </summary>
    Function CkEditMoney() As Boolean
        Dim Ds_ As New DataSet
        Dim da_ As New Mydata(adoConn, "", "")
        CkEditMoney = False
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE  ProCode='ZVSA'  and  UserID = " & LoginTime.L_IDUser
        da_.GetDataset(Ds_, sqlStr, "ADM_CkProgram", False)
        If Ds_.Tables("ADM_CkProgram").Rows.Count > 0 Then
            CkEditMoney = True
        End If
    End Function
    ''' <summary>
    ''' Routes the three filter radios and the four range combos to shared handlers, so a click on a
    ''' radio or the closing of a combo reloads the grid.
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
    ''' Closing a range combo also checks the radio for that kind of filter. The chosen range is
    ''' then applied even if the user never clicked the radio.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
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
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from Tmp_SummerCutMove for the cut date and the active filter. strCmbWh
    ''' holds an extra WHERE fragment and stays empty when no fragment is set, because an unset
    ''' string concatenates as empty. CalAGE and MovData build the same fragment again, so a change
    ''' to the filter here must be repeated there.
    ''' </summary>
    Sub Load_DataOption()
        Dim strCmbWh As String
        If rdb_All.Checked = True Then
            strCmbWh = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With no group chosen the method returns before the grid is cleared, so the previous
            ' rows stay on screen.
            If mcc_SelectGroup.Text = "" Then Exit Sub

            ' Group 7 is the level row that Load_DataSelect adds to TAM_SelectGroup; values 1 to 6
            ' name the Cmb1ID to Cmb6ID columns. Val turns an empty combo into 0, so an unset end
            ' gives BETWEEN x AND 0.
            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then
                    strCmbWh = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    strCmbWh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so that a code containing one stays inside the SQL
            ' literal.
            strCmbWh = " and (PNT_Person.PersonCode between '" & Trim$(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim$(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Try
            ' Clearing throws when the table does not exist yet, as on the first load, and the
            ' empty catch lets the following query create it.
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' CheckBox1 hides persons whose remaining balance TotalMoveSummer is exactly '00-00:00',
        ' the value CalAGE stores when nothing is left.
        If CheckBox1.Checked = True Then
            sqlStr = LoginTime.sqlPersonName & _
            ",PNM_Level.LevelT, PNT_Person.StartDate ,Tmp_SummerCutMove.Status  , Tmp_SummerCutMove.UserSumer ," & vbTab & _
            "Tmp_SummerCutMove.MoveSummer ," & vbTab & "Tmp_SummerCutMove.TotalMoveSummer ,Tmp_SummerCutMove.Money_ " & _
            LoginTime.sqlForm & _
            "  INNER JOIN Tmp_SummerCutMove ON PNT_Person.PersonID = Tmp_SummerCutMove.PersonID " & _
            " INNER JOIN PNM_Level ON " & _
            " PNT_Person.LevelID =  PNM_Level.LevelID " & _
            LoginTime.L_Wh & _
            "  " & strCmbWh & " and Tmp_SummerCutMove.TotalMoveSummer <> '00-00:00' and Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccb_S1.Value) & "'" & _
            " Order by PNT_Person.PersonCode"
        Else
            sqlStr = LoginTime.sqlPersonName & _
            ",PNM_Level.LevelT, PNT_Person.StartDate ,Tmp_SummerCutMove.Status  , Tmp_SummerCutMove.UserSumer ," & vbTab & _
            "Tmp_SummerCutMove.MoveSummer ," & vbTab & "Tmp_SummerCutMove.TotalMoveSummer ,Tmp_SummerCutMove.Money_   " & _
            LoginTime.sqlForm & _
            "  INNER JOIN Tmp_SummerCutMove ON PNT_Person.PersonID = Tmp_SummerCutMove.PersonID " & _
            " INNER JOIN PNM_Level ON " & _
            " PNT_Person.LevelID =  PNM_Level.LevelID " & _
            LoginTime.L_Wh & _
            "  " & strCmbWh & " and  Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccb_S1.Value) & "'" & _
            " Order by PNT_Person.PersonCode"
        End If
        ' Under TypeProcess 238 the query is rebuilt with a Salary column in place of Money_.
        ' Salary comes from the database only when LoginTime.S_ckMoney is set; otherwise every row
        ' shows 0.
        If LoginTime.TypeProcess = 238 Then
            Dim ckM$ = ""
            If LoginTime.S_ckMoney = True Then
                ckM$ = ",Salary "
            Else
                ckM$ = ",0 as Salary "
            End If
            If CheckBox1.Checked = True Then
                sqlStr = LoginTime.sqlPersonName & _
                ",PNM_Level.LevelT, PNT_Person.StartDate ,Tmp_SummerCutMove.Status  , Tmp_SummerCutMove.UserSumer ," & vbTab & _
                "Tmp_SummerCutMove.MoveSummer ," & vbTab & "Tmp_SummerCutMove.TotalMoveSummer  " & ckM$ & _
                LoginTime.sqlForm & _
                "  INNER JOIN Tmp_SummerCutMove ON PNT_Person.PersonID = Tmp_SummerCutMove.PersonID " & _
                " INNER JOIN PNM_Level ON " & _
                " PNT_Person.LevelID =  PNM_Level.LevelID " & _
                LoginTime.L_Wh & _
                "  " & strCmbWh & " and Tmp_SummerCutMove.TotalMoveSummer <> '00-00:00' and Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccb_S1.Value) & "'" & _
                " Order by PNT_Person.PersonCode"
            Else
                sqlStr = LoginTime.sqlPersonName & _
                ",PNM_Level.LevelT, PNT_Person.StartDate ,Tmp_SummerCutMove.Status  , Tmp_SummerCutMove.UserSumer ," & vbTab & _
                "Tmp_SummerCutMove.MoveSummer ," & vbTab & "Tmp_SummerCutMove.TotalMoveSummer  " & ckM$ & _
                LoginTime.sqlForm & _
                "  INNER JOIN Tmp_SummerCutMove ON PNT_Person.PersonID = Tmp_SummerCutMove.PersonID " & _
                " INNER JOIN PNM_Level ON " & _
                " PNT_Person.LevelID =  PNM_Level.LevelID " & _
                LoginTime.L_Wh & _
                "  " & strCmbWh & " and  Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccb_S1.Value) & "'" & _
                " Order by PNT_Person.PersonCode"
            End If

        End If
        ' The cleared "Person" table is refilled and the grid is rebound to it. CheckSummer and
        ' both export handlers read this same table later.
        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")

    End Sub
    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp on the first click only. DoEvents runs first and
    ''' lets pending UI messages be handled.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            System.Windows.Forms.Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mccE_Emp.Click
        SetEmp()

    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
    ''' <summary>
    ''' Loads the filter lookups: Rdb_IDEmp for employee codes, CM1 to CM6 for the six group lists
    ''' and PNM_Level for levels. All of them except PNM_Level are limited by LoginTime.L_Wh. Only
    ''' CM1 is bound to the range combos here; mcc_SelectGroup_CloseUp rebinds them to the table the
    ''' chosen group needs.
    ''' </summary>
    Sub Load_DataSelect()
        Dim _row As DataRow
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        ' DATATABLE Load Code Company

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)


        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)


        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)


        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)


        Try
            ds_Table.Tables("PNM_Level").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Columns are aliased to cmCode, ID, cmName and CmCode_Name so the level table can be
        ' bound to the same range combos as the CM tables.
        sqlStr = "Select LevelCode as cmCode, LevelID as ID,LevelT as cmName , LevelCode + ' ' + LevelT as CmCode_Name  from PNM_Level"
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Level", False)
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        ' An extra group row with ID 7 is added for the level filter. Load_DataOption, CalAGE and
        ' MovData treat value 7 as a LevelID range.
        _row = ds_Table.Tables("TAM_SelectGroup").NewRow()
        _row("ID") = 7
        _row("P_Name") = "ระดับพนักงาน"
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(_row)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ''' <summary>
    ''' Toolbar buttons are told apart by their Tag. Tag 13 closes the form, 2 and 5 reset the
    ''' toolbar and the status text, 1 changes only the status text, and 4 shows a done message.
    ''' Every other tag does nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case 2
                SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 3
            Case 4
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5
                SetToolsBar(tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
                Close()
        End Select
    End Sub

    ''' <summary>
    ''' After confirmation the run is logged with the cut date, CalAGE recomputes the rows, and the
    ''' grid is reloaded to show them.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        Old_DaTA = "วันที่ตัดพักร้อน" & Format(ccb_S1.Value, "dd/MM/yy")
        New_DaTA = "คำนวนสิทธิ์"
        UpdateLogfile("ตัดสิทธิ์พักร้อนสะสม", Old_DaTA, New_DaTA, "")
        CalAGE()
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Builds one cut row for each person the filter matches. MoveSummer is the carried balance
    ''' from TAP_DataTime, and UserSumer is the leave taken from the setup start date up to the cut
    ''' date. TotalMoveSummer is carried minus taken. Each is stored as "DD-HH:MM". The work is done
    ''' in minutes and turned into days with the person's dayMinutes. Status 0 rows for the date are
    ''' deleted first, so a rerun replaces earlier untransferred results while Status 1 rows remain.
    ''' </summary>
    Sub CalAGE()
        ' A(3), A(4) and A(5) hold the remaining, carried and used values of the current person,
        ' first as numbers and then as "DD-HH:MM" strings.
        Dim A(10) As String
        Dim Datein(2) As Date
        Dim _row As DataRow
        Dim w, p, Nhour As Integer
        Dim Q, DD1 As Double
        Dim ckSumleaveI As Integer
        Try
            ds_Table.Tables("N").Clear()
        Catch ex As Exception
        End Try

        Try
            ' SumLeave1 from the company setup row gives the first day of the leave window that is
            ' summed below.
            sqlStr = "SELECT  SumLeave1  FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "N", False)
            If ds_Table.Tables("N").Rows.Count > 0 Then
                ' This is the start of the leave window. It falls back to Now when the query
                ' throws or finds no setup row.
                Datein(1) = ds_Table.Tables("N").Rows(0)("SumLeave1")
            Else
                Datein(1) = Now
            End If
        Catch ex As Exception
            Datein(1) = Now
        End Try
        Try
            ds_Table.Tables("Age").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        Dim strCmbWh As String

        ' Same filter as Load_DataOption. With no group chosen the method stops before deleting or
        ' inserting anything.
        If rdb_All.Checked = True Then
            strCmbWh = ""
        End If

        If rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Text = "" Then Exit Sub

            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then
                    strCmbWh = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    strCmbWh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            strCmbWh = " and (PNT_Person.PersonCode between '" & Trim$(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim$(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If

        ' TAP_DataTime supplies the carried balance Move_Annal_D/H/M and HperUser. Because of the
        ' inner join, persons without a TAP_DataTime row get no cut row.
        sqlStr = "SELECT   PNT_Person.Salary, PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName,PNT_Person.PersonID,PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataTime.New_Annal_D,TAP_DataTime.New_Annal_H, TAP_DataTime.New_Annal_M, TAP_DataTime.Move_Annal_D, TAP_DataTime.Move_Annal_H, TAP_DataTime.Move_Annal_M,PNT_Person.TypeProcessSalary,TAP_DataTime.ck_SummerAuto "
        sqlStr &= ",PNT_Person.Cmb1ID,PNT_Person.Cmb2ID, PNT_Person.Cmb3ID, PNT_Person.Cmb4ID, PNT_Person.Cmb5ID, "
        sqlStr &= " PNT_Person.cmb6ID, PNT_Person.EmpTypeID, PNT_Person.LevelID , PNT_Person.PositionID  ,TAP_DataTime.HperUser  "
        sqlStr &= LoginTime.sqlForm
        sqlStr &= " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID  "
        sqlStr &= LoginTime.L_Wh
        sqlStr &= strCmbWh
        sqlStr &= " Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Age", False)
        cExecute = New connExecute("")
        ' All the deletes share one transaction and are committed together before any insert. Only
        ' Status 0 rows for the cut date are removed, so rows MovData has already transferred are
        ' kept.
        cExecute.BeginTransaction()
        For Each _row In ds_Table.Tables("Age").Rows
            cmdsqlStr = "Delete From Tmp_SummerCutMove  Where PersonID=" & _row("PersonID") & " and Status =0 and Date_cut= '" & ConvertDate(ccb_S1.Value) & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
        Next
        cExecute.Commit()
        Dim T(2) As Long
        ckTE()
        T(0) = 0
        T(1) = 0
        T(2) = 0
        XtraProgressBar1.BarValue = 0

        ' T(0) is the row count behind the progress percentage. The loop body runs only when it is
        ' at least 1, so the division in the loop never divides by 0.
        T(0) = ds_Table.Tables("Age").Rows.Count()
        xgp1.Visible = True
        xgp2.Visible = True
        ' A new connExecute is used for the inserts, and each insert gets a transaction of its
        ' own.
        cExecute = Nothing
        cExecute = New connExecute("")

        For Each _row In ds_Table.Tables("Age").Rows
            Dim s As String = ""
            Dim dayMinutes As Integer

            ' dayMinutes is the length of one leave day in minutes and must not be 0, because the \ and Mod
            ' below divide by it. HperUser "H:M" gives H*60+M, so "8:00" gives 480. Without
            ' HperUser, monthly staff (TypeProcessSalary "M") use HP_M and everyone else uses
            ' HP_D. A value that Split cannot index falls into the catch and uses the same
            ' defaults.
            Try
                If _row("HperUser") & "" <> "" Then
                    Dim Ck_Annal As String() = Split(_row("HperUser"), ":")
                    dayMinutes = Val(Ck_Annal(0)) * 60 + Val(Ck_Annal(1))
                    If dayMinutes = 0 Then dayMinutes = If(Trim(_row("TypeProcessSalary") & "") = "M", LoginTime.HP_M, LoginTime.HP_D)
                ElseIf Trim(_row("TypeProcessSalary") & "") = "M" Then
                    dayMinutes = LoginTime.HP_M
                Else
                    dayMinutes = LoginTime.HP_D
                End If
            Catch ex As Exception
                If Trim(_row("TypeProcessSalary") & "") = "M" Then
                    dayMinutes = LoginTime.HP_M
                Else
                    dayMinutes = LoginTime.HP_D
                End If
            End Try


            w = 0
            p = 0
            Nhour = 0
            ' A(4) first holds the carried days as a number so they can be multiplied by
            ' dayMinutes.
            A(4) = Val(_row("Move_Annal_D") & "")
            w = Val(_row("Move_Annal_H") & "") * 60
            w = w + Val(_row("Move_Annal_M") & "")
            ' p is the carried balance in minutes: days times dayMinutes, plus hours and minutes. With dayMinutes =
            ' 480, a stored 5 days 2 h 30 m gives 5*480 + 150 = 2550.
            p = w + Val(A(4) * dayMinutes)
            ' Cstring pads each part to two digits, so 5 days, 2 h and 30 m become "05-02:30".
            A(4) = Cstring(Val(_row("Move_Annal_D") & "") & "", 2) & "-" & Cstring(Val(_row("Move_Annal_H") & "") & "", 2) & ":" & Cstring(Val(_row("Move_Annal_M") & "") & "", 2)
            ' ------------------- หักการลา
            Try
                ds_Table.Tables("CKLSum").Clear()
                FileSystem.Reset()
            Catch ex As Exception
            End Try
            ' L1 and D1 are summed over the TAP_ALLLEAVE rows whose WorkDay lies between the
            ' window start and the cut date, both ends included. Their total is treated as minutes
            ' below.
            sqlStr = "SELECT sum(LeaveI1) as L1,sum(LeaveD1) as D1 " & _
            " FRom TAP_ALLLEAVE Where PersonID=" & _row("personid") & _
            " and  (TAP_ALLLEAVE.WorkDay BETWEEN '" & ConvertDate(Datein(1)) & "' AND '" & ConvertDate(ccb_S1.Value) & "' ) "
            da_Table.GetDataset(ds_Table, sqlStr, "CKLSum", False)
            ' The aggregate returns one row. With no leave its sums are NULL, and & "" followed by
            ' Val turns them into 0.
            If ds_Table.Tables("CKLSum").Rows.Count > 0 Then
                A(5) = Val(ds_Table.Tables("CKLSum").Rows(0)("L1") & "") + Val(ds_Table.Tables("CKLSum").Rows(0)("D1") & "")
            End If
            ' ckSumleaveI keeps the raw leave minutes for the subtraction below, because A(5) is
            ' turned into a "DD-HH:MM" string next. With dayMinutes = 480, 1000 minutes becomes "02-00:40".
            ckSumleaveI = Val(A(5) & "")
            w = ckSumleaveI
            ' \ is integer division. With dayMinutes 480, 1000 minutes gives 2 days, and w keeps
            ' the 40 minutes left over.
            A(5) = Val(A(5)) \ dayMinutes
            w = w Mod dayMinutes
            A(5) = Cstring(A(5) & "", 2) & "-" & Cstring(w \ 60, 2) & ":" & Cstring(w Mod 60, 2)
            ' ------------------------------------
            Q = 0
            DD1 = 0
            ' Only a positive carried balance produces a remaining value or money. A zero or
            ' negative carry is stored as "00-00:00" and Q stays 0.
            If p > 0 Then
                ' w is the remaining balance in minutes. With p = 2550 and 1000 minutes of leave,
                ' w = 1550, which is 3 days and 110 minutes, so A(3) becomes "03-01:50". When
                ' leave exceeds the carry, A(3) is "00-00:00", but DD1 keeps the negative value.
                w = p - ckSumleaveI
                DD1 = w
                If w < 0 Then
                    A(3) = "00-00:00"
                Else
                    A(3) = w \ dayMinutes
                    w = w Mod dayMinutes
                    A(3) = Cstring(A(3) & "", 2) & "-" & Cstring(w \ 60, 2) & ":" & Cstring(w Mod 60, 2)
                End If
                ' Money_ is priced only when TypeProcess is 256; otherwise Q stays 0. Monthly
                ' staff get a daily rate of (Salary + the EXP fixed amount) / D_PM, and others use
                ' Salary itself as the daily rate. With Salary 30000, EXP 0, D_PM 30 and dayMinutes 480,
                ' 1550 minutes gives 1550 * 1000 / 480 = 3229.17 before CkDigi formatting.
                If LoginTime.TypeProcess = 256 Then
                    If Trim(_row("TypeProcessSalary") & "") = "M" Then
                        'ถ้าประมวลผลรายเดือน
                        Q = ((Val(_row("Salary") & "") + AmountFix(_row("PersonID"), "EXP")) / LoginTime.D_PM)
                    Else
                        Q = Val(_row("Salary") & "")
                    End If
                    Q = Format(DD1 * (Q / dayMinutes), CkDigi)

                End If
            Else
                A(3) = "00-00:00"
            End If
            ' ---------------------------------
            Try
                ' Each person's insert is committed on its own. If the insert throws, only that
                ' insert is rolled back and the loop goes on to the next person.
                cExecute.BeginTransaction()
                ' The six ? placeholders are filled in order by the parameters below. Status is
                ' inserted as the literal 0, which MovData selects and later sets to 1.
                cmdsqlStr = " INSERT INTO Tmp_SummerCutMove ( " & _
                            "[PersonID] ," & _
                            "[UserSumer] ," & vbTab & _
                            "[MoveSummer] " & " ," & vbTab & "[TotalMoveSummer] " & " ,Status ,Date_cut,Money_) " & _
                            "VALUES(?,?,?,?,0,?,?)  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", _row("PersonID"))
                cExecute.sqlParameter_Value("@p2", "NV", A(5))
                cExecute.sqlParameter_Value("@p3", "NV", A(4))
                cExecute.sqlParameter_Value("@p4", "NV", A(3))
                ' @p5 stores only the date part of the cut date.
                cExecute.sqlParameter_Value("@p5", "D", ccb_S1.Value.Date)
                cExecute.sqlParameter_Value("@p6", "F", Q)
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            T(1) = T(1) + 1
            ' The bar gets the share of rows done as a percentage, so 3 of 12 rows gives 25.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax() Then
                XtraProgressBar1.BarValue() = Int(T(1) / T(0) * 100)
                XtraProgressBar1.TextBegin = _row("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' DoEvents keeps the form painting and the bar moving during the long loop.
            System.Windows.Forms.Application.DoEvents()
        Next
        cExecute = Nothing
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        xgp1.Visible = False
        xgp2.Visible = False
    End Sub
    ''' <summary>
    ''' Returns the fixed AmountMoney a person has for the given income code, joining
    ''' PR_ConfigIncome to match the code. It returns 0 when no row matches, and otherwise the first
    ''' row's value converted to Integer. CalAGE calls it with "EXP" when pricing monthly staff. It
    ''' uses "ckLeave" as its scratch table.
    ''' </summary>
    Function AmountFix(ByVal Personid As Double, ByVal IncomeCode As String) As Integer
        Dim _row As DataRow
        AmountFix = 0
        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "  SELECT " & _
              " AmountMoney " & _
              " FROM   PRT_AmountFix INNER JOIN " & _
              " PR_ConfigIncome ON  PRT_AmountFix.IncomeAuto =  PR_ConfigIncome.IncomeAuto" & _
                 " Where  IncomeCode='" & IncomeCode & "' and Personid=" & Personid
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            AmountFix = Val(ds_Table.Tables("ckLeave").Rows(0)("AmountMoney") & "")
        End If
    End Function
    ''' <summary>
    ''' Pads Ts on the left with zeros to i characters and keeps only the first i, so Cstring("5",
    ''' 2) gives "05" and Cstring("123", 2) gives "12".
    ''' </summary>
    Function Cstring(ByVal Ts As String, ByVal i As Integer)
        Return Mid(Ts.PadLeft(i, "0"c), 1, i)
    End Function
    ''' <summary>
    ''' Transfers the computed cut. It selects each Status 0 row for the cut date whose remaining
    ''' balance is not '00-00:00' and that the filter matches. The UserSumer value is written into
    ''' TAP_DataTime's Move_Annal_D/H/M, and the row is set to Status 1. Both updates for one person
    ''' share a transaction, committed after the second. Status 1 rows are not selected, so a later
    ''' run skips them.
    ''' </summary>
    Sub MovData()
        Dim NN(), NV(), NhperU(), NMhperu() As String
        Dim PP, NVhour, NVMin, Nhour, NMin, Swage As Integer
        Dim _row As DataRow
        Dim T(2) As Long
        ' A text file with a unique GUID name is created under TmpFileProcess for the run. It is
        ' opened in Notepad at the end only when it is not empty.
        Dim filename$ = "" & Guid.NewGuid.ToString.ToUpper & ""
        filename = Application.StartupPath & "\TmpFileProcess\" & filename & ".txt"
        Dim fs As FileStream = New FileStream(filename, FileMode.Create, FileAccess.ReadWrite, FileShare.Read)
        Dim SW As StreamWriter = New StreamWriter(fs)
        Dim strCmbWh As String
        Try
            ds_Table.Tables("S").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        If rdb_All.Checked = True Then
            strCmbWh = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' The writer and the file stream are closed before this early exit.
            If mcc_SelectGroup.Text = "" Then SW.Close() : fs.Close() : Exit Sub

            If mcc_SelectGroup.Value > 0 Then
                If mcc_SelectGroup.Value = 7 Then
                    strCmbWh = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    strCmbWh = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            strCmbWh = " and (PNT_Person.PersonCode between '" & Trim$(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim$(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If

        ' Rows whose remaining balance is '00-00:00' are left out, so their TAP_DataTime values
        ' stay unchanged.
        sqlStr = LoginTime.sqlPersonName & " , PNT_Person.TypeProcessSalary ,  TAP_DataTime.HperUser," & " Tmp_SummerCutMove.[UserSumer] ," & " Tmp_SummerCutMove.[MoveSummer] " & " ," & vbTab & "Tmp_SummerCutMove.[TotalMoveSummer]  " & LoginTime.sqlForm & "  INNER JOIN Tmp_SummerCutMove ON PNT_Person.PersonID = Tmp_SummerCutMove.PersonID" & " INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & " " & LoginTime.L_Wh & strCmbWh & " and Tmp_SummerCutMove.TotalMoveSummer <>  '00-00:00' and Tmp_SummerCutMove.Status=0   and  Tmp_SummerCutMove.Date_cut='" & ConvertDate(ccb_S1.Value) & "'"
        da_.GetDataset(ds_Table, sqlStr, "S", False)
        cExecute = New connExecute("")
        T(0) = 0
        T(1) = 0
        T(2) = 0

        XtraProgressBar1.BarValue = 0

        T(0) = ds_Table.Tables("S").Rows.Count()
        xgp1.Visible = True
        xgp2.Visible = True
        For Each _row In ds_Table.Tables("S").Rows
            Try
                If _row("HperUser") & "" <> "" Then
                    Dim Ck_Annal As String() = Split(_row("HperUser"), ":")
                    PP = Val(Ck_Annal(0)) * 60 + Val(Ck_Annal(1))
                ElseIf Trim(_row("TypeProcessSalary") & "") = "M" Then
                    PP = LoginTime.HP_M
                Else
                    PP = LoginTime.HP_D
                End If
            Catch ex As Exception
                If Trim(_row("TypeProcessSalary") & "") = "M" Then
                    PP = LoginTime.HP_M
                Else
                    PP = LoginTime.HP_D
                End If
            End Try

            cExecute.BeginTransaction()
            Nhour = 0
            NMin = 0
            NVMin = 0
            T(1) = T(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax() Then
                XtraProgressBar1.BarValue() = Int(T(1) / T(0) * 100)
                XtraProgressBar1.TextBegin = _row("Personcode") & "    ..."
                XtraProgressBar1.BarPerformStep(False)
            End If
            Try
                ' UserSumer is split as "DD-HH:MM" into days, then into hours and minutes. A
                ' missing or malformed value falls back to "0-0:0", which writes zeros.
                NN = Split(_row("UserSumer"), "-")
                NMhperu = Split(NN(1), ":")
            Catch ex As Exception
                NN = Split("0-0:0", "-")
                NMhperu = Split(NN(1), ":")
            End Try
            ' The carried balance is replaced by the stored UserSumer value, not added to it.
            cmdsqlStr = " Update TAP_DataTime set Move_Annal_D=" & Val(NN(0)) & ", Move_Annal_H=" & Val(NMhperu(0)) & ", Move_Annal_M=" & Val(NMhperu(1)) & "  Where PersonID=" & _row("PersonID")
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            ' Setting Status to 1 for this person and date keeps the row out of later MovData runs
            ' and out of CalAGE's delete.
            cmdsqlStr = "Update Tmp_SummerCutMove set Status =1  Where PersonID=" & _row("PersonID") & "  and Date_cut= '" & ConvertDate(ccb_S1.Value) & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            System.Windows.Forms.Application.DoEvents()
        Next
        cExecute = Nothing
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        SW.Close()
        fs.Close()
        Dim Mydoc As New IO.FileInfo(filename)
        If Mydoc.Length > 0 Then
            Process.Start("notepad.exe", filename)
        End If

    End Sub
    ''' <summary>
    ''' The prompt warns that the transfer can be done only once and suggests an Excel export first.
    ''' The action is logged before MovData runs, and the grid is reloaded afterwards.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show("คุณต้องการที่จะตัดสิทธิ์การลาพักร้อนสะสมใช่หรือไม่ " & vbCr & "*** การตัดจะสามารถโอนการตัดได้ครั้งเดียว *** " & vbCr & "แนะนำให้ Export Excel เก็บข้อมูลก่อนการโอนย้าย", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        Old_DaTA = ""
        New_DaTA = "ตัดสิทธิ์"
        UpdateLogfile("ตัดสิทธิ์พักร้อนสะสม", Old_DaTA, New_DaTA, "")
        MovData()
        Load_DataOption()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' The group radio is checked even when the choice is empty. Choosing a group clears both range
    ''' combos and rebinds them: 1 to 6 go to the CM1 to CM6 tables and 7 goes to PNM_Level.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = "" : mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear() : mccE_Cm1.DataBindings.Clear()
            If mcc_SelectGroup.Value <= 6 Then
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value) : mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            ElseIf mcc_SelectGroup.Value = 7 Then
                mccS_Cm1.SetDataBinding(ds_Table, "PNM_Level") : mccE_Cm1.SetDataBinding(ds_Table, "PNM_Level")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes a copy of the grid's Person table and the grid itself to the export dialog. Any
    ''' exception, such as when Person has not been loaded yet, is swallowed.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Try
            Dim t As New frmExportProcess
            t.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
            t.gdxExport = gexPerson
            ckTE()
            t.Old_DaTA_ = "Export Excel" : t.New_DaTA_ = Name
            t.ShowDialog()
            t.Dispose()
            ckTh()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Picking a new cut date reloads the grid for that date.
    ''' </summary>
    Private Sub ccb_S1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccb_S1.CloseUp
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Opens the cut report with the current cut date already set.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim _frmint As New FrmReport
        _frmint.rpt_Name = Report_Name.รายงานการตัดสิทธิ์พักร้อนสะสม
        _frmint.ccb1.Value = ccb_S1.Value
        _frmint.ShowDialog()

    End Sub

    Private Sub rdb_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_All.CheckedChanged

    End Sub

    ''' <summary>
    ''' Deletes every Tmp_SummerCutMove row for the cut date, whatever its Status, in one
    ''' transaction. TAP_DataTime values that MovData has already written are not changed here.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show("คุณต้องการที่จะทำการล้างข้อมูลที่ได้ทำการประมวลผลหรือมีการโอนไปแล้วทั้งหมดใช่หรือไม่", TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        Old_DaTA = "วันที่ตัดพักร้อน" & Format(ccb_S1.Value, "dd/MM/yy")
        New_DaTA = "ล้างข้อมูลการคำนวนสิทธิ์"
        UpdateLogfile("ตัดสิทธิ์พักร้อนสะสม", Old_DaTA, New_DaTA, "")
        cExecute = New connExecute("")
        cExecute.BeginTransaction()
        cmdsqlStr = "Delete From Tmp_SummerCutMove  Where  Date_cut= '" & ConvertDate(ccb_S1.Value) & "'"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Switching the zero-balance filter on or off reloads the grid.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Runs the same export as MenuItem25, swallowing any exception in the same way.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            Dim t As New frmExportProcess
            t.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
            t.gdxExport = gexPerson
            ckTE()
            t.Old_DaTA_ = "Export Excel" : t.New_DaTA_ = Name
            t.ShowDialog()
            t.Dispose()
            ckTh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the payroll transfer form with Case_ 104 and the cut date as its year, with the period
    ''' selectors hidden. Nothing happens when the grid is empty.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If gexPerson.RowCount = 0 Then Exit Sub
        Dim _frmint As New FrmSenTopayroll
        _frmint.Y_ = ccb_S1.Value
        _frmint.ccmYear.Value = ccb_S1.Value
        _frmint.ccmYear.Visible = False
        _frmint.mccMonth.Visible = False
        _frmint.ccmPeriod.Visible = False
        _frmint.Case_ = 104
        _frmint.Wh = ""
        _frmint.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs CheckSummer; any exception it throws is swallowed.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Try
            CheckSummer()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Compares each row shown in the grid with the person's current TAP_DataTime balance. A row
    ''' with a remaining balance is expected to match UserSumer, the value MovData writes. A row at
    ''' "00-00:00" is expected to still match MoveSummer. Each mismatch is written as one line to a
    ''' temporary file that is opened in Notepad; an empty file brings a no-errors message instead.
    ''' </summary>
    Sub CheckSummer()
        Dim N(), M() As String
        Dim _row As DataRow
        Dim filename$ = "" & Guid.NewGuid.ToString.ToUpper & ""
        filename = Application.StartupPath & "\TmpFileProcess\" & filename & ".txt"
        Dim fs As New FileStream(filename, FileMode.Create, FileAccess.Write, FileShare.ReadWrite)
        Dim T(2) As Long
        Dim sw As New StreamWriter(fs)
        T(0) = 0
        T(1) = 0
        T(2) = 0
        XtraProgressBar1.BarValue = 0
        T(0) = ds_Table.Tables("Person").Rows.Count()
        xgp1.Visible = True
        xgp2.Visible = True
        cExecute = New connExecute("")
        For Each _row In ds_Table.Tables("Person").Rows
            Try
                ds_Table.Tables("ck").Clear()
            Catch ex As Exception
            End Try
            ' ck is refilled for each person with the current TAP_DataTime balance, and the
            ' comparison below reads its first row.
            sqlStr = "Select Move_Annal_D,Move_Annal_M,Move_Annal_H  from TAP_DataTime " & "   Where PersonID=" & _row("PersonID")
            da_Table.GetDataset(ds_Table, sqlStr, "ck", False)

            If _row("TotalMoveSummer") <> "00-00:00" Then
                Try
                    N = Split(_row("UserSumer"), "-")
                    M = Split(N(1), ":")
                Catch ex As Exception
                    N = Split("0-0:0", "-")
                    M = Split(N(1), ":")
                End Try
                ' วัน
                If Val(N(0)) <> Val(ds_Table.Tables("ck").Rows(0)("Move_Annal_D") & "") Or _
                Val(M(0)) <> Val(ds_Table.Tables("ck").Rows(0)("Move_Annal_H") & "") Or _
                Val(M(1)) <> Val(ds_Table.Tables("ck").Rows(0)("Move_Annal_M") & "") Then
                    sw.WriteLine("มีการตัดสิทธิ์ พักร้อน ค่าไม่ตรง  | " & _row("PersonCode") & "  " & _row("NName") & "  " & _row("UserSumer") & " | " & ds_Table.Tables("ck").Rows(0)("Move_Annal_D") & "-" & ds_Table.Tables("ck").Rows(0)("Move_Annal_H") & ":" & ds_Table.Tables("ck").Rows(0)("Move_Annal_M"))
                End If
            Else
                Try
                    N = Split(_row("MoveSummer"), "-")
                    M = Split(N(1), ":")
                Catch ex As Exception
                    N = Split("0-0:0", "-")
                    M = Split(N(1), ":")
                End Try
                ' วัน
                If Val(N(0)) <> Val(ds_Table.Tables("ck").Rows(0)("Move_Annal_D") & "") Or _
                Val(M(0)) <> Val(ds_Table.Tables("ck").Rows(0)("Move_Annal_H") & "") Or _
                Val(M(1)) <> Val(ds_Table.Tables("ck").Rows(0)("Move_Annal_M") & "") Then
                    sw.WriteLine("ไม่มีการตัดสิทธิ์พักร้อน  ค่าไม่ตรง  | " & _row("PersonCode") & "  " & _row("NName") & "  " & _row("MoveSummer") & " | " & ds_Table.Tables("ck").Rows(0)("Move_Annal_D") & "-" & ds_Table.Tables("ck").Rows(0)("Move_Annal_H") & ":" & ds_Table.Tables("ck").Rows(0)("Move_Annal_M"))
                End If
            End If
            T(1) = T(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax() Then
                XtraProgressBar1.BarValue() = Int(T(1) / T(0) * 100)
                XtraProgressBar1.TextBegin = _row("NName") & "..."
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' --------------------------------
            System.Windows.Forms.Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        sw.Close()
        fs.Close()
        ' The writer is closed before the length check so that the buffered lines are in the file
        ' when its size is read.
        Dim Mydoc As New IO.FileInfo(filename)
        If Mydoc.Length > 0 Then
            Process.Start("notepad.exe", filename)
        Else
            MessageBox.Show("ไม่พบข้อมูลผิดพลาด", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub
End Class
