' A Windows form that reports leave totals per leave group and per month over a chosen date range.
' On load, Load_DataSelect fills ds_Table with the employee list, six distinct group lists and the
' group selector. The radio buttons and range combos then pick which people are counted. Pressing
' Button4 runs Process_, which builds an "Export" table with one column per month and fills each
' cell by calling Sum. That table is bound to the gexTime grid, and Button3 passes a copy of it to
' frmExportProcess for export.
Imports System.data.sqlclient
Imports Tiger
Public Class frmExportSickNA
    Inherits System.Windows.Forms.Form
    Dim ds_Navigation As New DataSet, da_Navigation As New Mydata(adoConn, "", "")
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Single in-memory store shared by the whole form: Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup,
    ''' TAM_GroupSick1 and Export all live here, so the combo bindings, Process_ and Button3 all
    ''' read the same tables.
    ''' </summary>
    Private ds_Table As New DataSet, da_Table As New Mydata(adoConn, "", "")
    Dim ds As New DataSet
    Dim ds_DataLoad As New DataSet, da_DataLoad As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim GNode As TreeNode
    Public tmpID As String
    Dim GroupBy As String '---ตัวแปรเก็บค่าของ Column Group By
    Dim dr As DataRow ' สร้าง DataRow 
    Dim ck_Loaddata As Integer
    Dim ck_loadFirst As Boolean
    Dim LabelTime(40) As String
    Dim InComeAutoTime(40) As String
    Dim i As Integer
    Public CkShow As Boolean = False
    Public CaseShow As Boolean = False
    Private PgBar(2) As Long
    ''' <summary>
    ''' Set True once the employee combos have been bound, so the employee list is bound lazily on
    ''' first click only; reset to False in the Load handler.
    ''' </summary>
    Private ckcomboEmp As Boolean
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    Dim V1, V2, V3 As Double

    Public Sub LoadLang()

    End Sub

    ''' <summary>
    ''' Each table is cleared before it is refilled so a repeated call does not append duplicate
    ''' rows; on the first call the table does not exist yet, the Clear throws and the empty Catch
    ''' lets loading continue.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " _
                 & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        'For combo M1
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' CM1 to CM6 each hold the distinct values of one grouping, restricted by LoginTime.L_Wh;
        ' only CM1 is bound at start, and the other five are bound later by
        ' mcc_SelectGroup_CloseUp.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        'For combo M2
        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        'For combo M3
        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        'For combo M4
        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        ''For combo M5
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
        ' The group selector's Value is later used as the number N in "CM" & N and in the
        ' PNT_Person.CmbNID column, so its values must line up with the six CM tables.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ''' <summary>
    ''' Call once after Load_DataSelect, because calling it again would attach the handlers a second
    ''' time.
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
    ''' Picking a value in a range combo also checks the radio button it belongs to, so a range the
    ''' user has just chosen is the one Sum filters on.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()

    End Sub
    ''' <summary>
    ''' Both employee combos share the Rdb_IDEmp table loaded in Load_DataSelect; binding is
    ''' deferred until the first click and guarded by ckcomboEmp.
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
    ''' <summary>
    ''' Choosing a grouping switches the group range combos to table CM plus the selected value, for
    ''' example Value 3 rebinds them to CM3, and clears their old text so no stale range remains
    ''' from the previous grouping.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp

        rdb_Cm1.Checked = True
        If Me.mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            Me.mccS_Cm1.Text = ""
            Me.mccE_Cm1.Text = ""

            Me.mccS_Cm1.DataBindings.Clear()
            Me.mccE_Cm1.DataBindings.Clear()
            Me.mccS_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)
            Me.mccE_Cm1.SetDataBinding(ds_Table, "CM" & Me.mcc_SelectGroup.Value)
        End If
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' The order matters here: the combos need the tables from Load_DataSelect before setOptinClick
    ''' hooks up their CloseUp handlers. Both date pickers start at the current time.
    ''' </summary>
    Private Sub frmPayroll_process_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckcomboEmp = False
        LoadLang()
        SetToolsBar(Me.tlbMenubar, False, False, False, False, False, False, False, False, False, False, False, False, True, "")
        Me.ccb2.Value = Now
        Me.ccb1.Value = Now
        Load_DataSelect()
        setOptinClick()

    End Sub
    Sub LoadData(ByVal ID As String)


    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        ' Only the button tagged 13 does anything, and it closes the form.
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

    ''' <summary>
    ''' On close, the main window's caption is set back to a fixed TMsg text.
    ''' </summary>
    Private Sub frmBeforeProcess_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
        Me.gexTime.DataSource = Nothing
        Try
            ' The loop runs Count + 1 times while always removing column 0, so the extra pass
            ' throws on an empty collection; the empty Catch ends the loop with every grid column
            ' removed, and Process_ then re-adds columns for the new range.
            For i = 0 To Me.gexTime.RootTable.Columns.Count
                Me.gexTime.RootTable.Columns.Remove(Me.gexTime.RootTable.Columns(0))
            Next
        Catch ex As Exception

        End Try
        Process_()


    End Sub
    ''' <summary>
    ''' Builds the Export table in four steps. First, one row per active leave group with a value
    ''' per month and a Total. Second, an all-leave row that sums those rows. Third, a row for leave
    ''' backed by a doctor's certificate. Fourth, a percentage row comparing the third row to the
    ''' second. The order is required because the later rows read the earlier ones.
    ''' </summary>
    Sub Process_()
        Dim twdt As Double()
        Dim CkDoc, CkTotal, CkSick, CkNoDoc, CkNo, CkParcent As Double
        Dim DataRowIDE, DataRowSick, DataRowParcent As DataRow
        Dim DataRowTime As DataRow
        Dim tmp(10), last As Double
        Dim cExecute As New connExecute("")
        M_Num.ckTE()
        ' This local array hides the form-level PgBar, so the progress counters start at zero on
        ' every run.
        Dim PgBar(2) As Long
        PgBar(0) = 0
        PgBar(1) = 0
        PgBar(2) = 0
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        ' The previous "Export" table is dropped so it is rebuilt with the new month columns.
        If ds_Table.Tables.Contains("Export") Then ds_Table.Tables.Remove("Export")
        Dim d As Date
        Try
            ds_Table.Tables("Export").Clear()
        Catch ex As Exception

        End Try
        Try
            Dim dt, DtTotal As New DataTable
            dt.Clear()
            dt.TableName = "Export"
            sqlStr = "Group"
            dt.Columns.Add(New DataColumn(sqlStr, GetType(String)))

            ' Looking up a grid column by a key that does not exist throws, so the Catch block
            ' serves as the "add the column if it is missing" path; the If inside the Try does
            ' nothing.
            Try

                If Me.gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

                End If
            Catch ex As Exception
                Me.gexTime.Tables(0).Columns.Add(sqlStr)
                Me.gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                Me.gexTime.Tables(0).Columns(sqlStr).Caption = "รหัส"
                Me.gexTime.Tables(0).Columns(sqlStr).EditType = Janus.Windows.GridEX.EditType.NoEdit
                Me.gexTime.Tables(0).Columns(sqlStr).Width = 80
                Me.gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush


            End Try


            sqlStr = "GroupSick"
            dt.Columns.Add(New DataColumn(sqlStr, GetType(String)))

            Try

                If Me.gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

                End If
            Catch ex As Exception
                Me.gexTime.Tables(0).Columns.Add(sqlStr)
                Me.gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                Me.gexTime.Tables(0).Columns(sqlStr).Caption = "ประเภทการลา"
                Me.gexTime.Tables(0).Columns(sqlStr).EditType = Janus.Windows.GridEX.EditType.NoEdit
                Me.gexTime.Tables(0).Columns(sqlStr).Width = 80
                Me.gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush

            End Try

            ' One Double column named MM_yyyy is added per step of one month from the start date
            ' while it is before the end date. If the start is the 15th, the columns cover the
            ' 15th to the 14th of the next month each, and an end on the 10th of the second month
            ' after the start gives two columns.
            d = Me.ccb1.Value.Date
            Do While d < Me.ccb2.Value
                sqlStr = Format(d, "MM_yyyy")
                dt.Columns.Add(New DataColumn(sqlStr, GetType(Double)))

                Try

                    If Me.gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

                    End If
                Catch ex As Exception
                    Me.gexTime.Tables(0).Columns.Add(sqlStr)
                    Me.gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                    Me.gexTime.Tables(0).Columns(sqlStr).Caption = Format(d, "MMM yy")
                    Me.gexTime.Tables(0).Columns(sqlStr).EditType = Janus.Windows.GridEX.EditType.NoEdit
                    Me.gexTime.Tables(0).Columns(sqlStr).Width = 80
                    Me.gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush


                End Try
                d = d.AddMonths(1)
            Loop
            sqlStr = "Total"
            dt.Columns.Add(New DataColumn(sqlStr, GetType(Double)))

            Try

                If Me.gexTime.Tables(0).Columns(sqlStr).Key <> sqlStr Then

                End If
            Catch ex As Exception
                Me.gexTime.Tables(0).Columns.Add(sqlStr)
                Me.gexTime.Tables(0).Columns(sqlStr).DataMember = sqlStr
                Me.gexTime.Tables(0).Columns(sqlStr).Caption = "Total"
                Me.gexTime.Tables(0).Columns(sqlStr).EditType = Janus.Windows.GridEX.EditType.NoEdit
                Me.gexTime.Tables(0).Columns(sqlStr).Width = 80
                Me.gexTime.Tables(0).Columns(sqlStr).CellStyle.BackColor = Color.LavenderBlush

            End Try
            ' The table is added only after all its columns exist; if any step above throws,
            ' Export is never added and the later Tables("Export") calls fail.
            ds_Table.Tables.Add(dt)
        Catch ex As Exception

        End Try


        ReDim twdt(20)
        Try
            ds_Table.Tables("TAM_GroupSick1").Clear()
        Catch ex As Exception

        End Try
        ' Only leave groups with Status=0 become rows, sorted by Name_.
        sqlStr = "select *  from TAM_GroupSick1 Where Status=0  order by Name_ "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupSick1", False)
        PgBar(0) = ds_Table.Tables("TAM_GroupSick1").Rows.Count
        For Each DataRowIDE In ds_Table.Tables("TAM_GroupSick1").Rows
            PgBar(1) += 1
            ' The bar shows processed/total as a percentage, for example the 3rd of 12 groups
            ' gives Int(0.25 * 100) = 25; it stops updating once BarMax is reached.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((PgBar(1) / PgBar(0)) * 100)
                XtraProgressBar1.TextBegin = DataRowIDE("Name_") & "..."
                XtraProgressBar1.BarPerformStep(False)

            End If
            DataRowTime = ds_Table.Tables("Export").NewRow
            DataRowTime("Group") = DataRowIDE("Code_")
            DataRowTime("GroupSick") = DataRowIDE("Name_") & ""
            d = Me.ccb1.Value.Date
            Do While d < Me.ccb2.Value
                ' Each month cell is the sum for that group within the month period, and Total
                ' keeps a running sum. The new row's Total starts as DBNull, so Val of the empty
                ' string makes the first addition start from 0.
                DataRowTime(Format(d, "MM_yyyy")) = Me.Sum(d, Me.ccb2.Value.Date, DataRowIDE("TAM_GroupSick1ID"), 0)
                DataRowTime("Total") = Val(DataRowTime("Total") & "") + Val(DataRowTime(Format(d, "MM_yyyy")) & "")
                d = d.AddMonths(1)
            Loop

            ds_Table.Tables("Export").Rows.Add(DataRowTime)
            Application.DoEvents()
        Next
        ' The all-leave row is built from the rows already in Export, which at this point are only
        ' the group rows, so it never counts itself.
        DataRowTime = ds_Table.Tables("Export").NewRow
        DataRowTime("GroupSick") = "ลาทั้งหมด "
        d = Me.ccb1.Value.Date
        Do While d < Me.ccb2.Value
            CkTotal = 0
            For Each DataRowIDE In ds_Table.Tables("Export").Rows
                CkTotal = CkTotal + Val(DataRowIDE(Format(d, "MM_yyyy")) & "")
            Next
            DataRowTime(Format(d, "MM_yyyy")) = CkTotal
            d = d.AddMonths(1)
        Loop
        CkTotal = 0
        For Each DataRowIDE In ds_Table.Tables("Export").Rows
            CkTotal = CkTotal + Val(DataRowIDE("Total") & "")
        Next
        DataRowTime("Total") = CkTotal
        ds_Table.Tables("Export").Rows.Add(DataRowTime)
        ' DataRowSick keeps the all-leave row and is used below as the divisor of the percentage.
        DataRowSick = DataRowTime


        'มีใบเเพทย์
        DataRowTime = ds_Table.Tables("Export").NewRow
        ' This row uses Sum with ckDoc = 1, which ignores the group ID and counts only days
        ' flagged Doc_Sick=1.
        DataRowTime("GroupSick") = "มีใบเเพทย์"
        d = Me.ccb1.Value.Date
        Do While d < Me.ccb2.Value
            DataRowTime(Format(d, "MM_yyyy")) = Me.Sum(d, Me.ccb2.Value.Date, 0, 1)
            DataRowTime("Total") = Val(DataRowTime("Total") & "") + Val(DataRowTime(Format(d, "MM_yyyy")) & "")
            d = d.AddMonths(1)
        Loop
        ds_Table.Tables("Export").Rows.Add(DataRowTime)
        DataRowParcent = DataRowTime
        'เปอเเซน
        DataRowTime = ds_Table.Tables("Export").NewRow
        ' Each cell is the certificate figure divided by the all-leave figure, using
        ' DataRowParcent as the numerator and DataRowSick as the divisor.
        DataRowTime("GroupSick") = "เปอร์เซ็น (%)"

        d = Me.ccb1.Value.Date
        Do While d < Me.ccb2.Value
            DataRowTime(Format(d, "MM_yyyy")) = Val(DataRowParcent(Format(d, "MM_yyyy")) & "") / Val(DataRowSick(Format(d, "MM_yyyy")) & "")
            ' The ratio is rounded with the ModulClass.CkDigi format before multiplying by 100, so
            ' precision is lost on the fraction: with a two-decimal format, 1 of 3 becomes 0.33
            ' and then 33.
            DataRowTime(Format(d, "MM_yyyy")) = CDbl(Format(Val(DataRowTime(Format(d, "MM_yyyy")) & ""), ModulClass.CkDigi)) * 100
            d = d.AddMonths(1)
        Loop
        ' The Total percentage divides the two Totals; it is not an average of the monthly
        ' percentages.
        DataRowTime("Total") = Val(DataRowParcent("Total") & "") / Val(DataRowSick("Total") & "")
        DataRowTime("Total") = CDbl(Format(Val(DataRowTime("Total") & ""), ModulClass.CkDigi)) * 100
        ds_Table.Tables("Export").Rows.Add(DataRowTime)

        xgp1.Visible = False
        xgp2.Visible = False
        ' Binding happens only after every row exists, so the grid shows the complete table at
        ' once.
        Me.gexTime.SetDataBinding(ds_Table, "Export")
        MessageBox.Show(TMsg.ประมวลผลวันทำงานเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns the leave amount for one period starting at T for the people selected on the form.
    ''' The end of the period is one month minus a day after T, capped at the form's end date. A
    ''' null query result, such as when no rows match, becomes 0 through Val. The tstop argument is
    ''' not read; the cap comes from ccb2 directly.
    ''' </summary>
    Public Function Sum(ByVal T As Date, ByVal tstop As Date, ByVal TAM_GroupSick1ID As Double, ByVal ckDoc As Integer) As Double

        Dim tmpEmp, tmpLeaveHT As String
        Dim T1 As Object
        ' Example: if T is the 15th, dateE is the 14th of the next month; if ccb2 falls earlier,
        ' dateE becomes ccb2's date.
        Dim dateE As Date = T.AddMonths(1).AddDays(-1)
        If dateE < Me.ccb2.Value.Date Then
        Else
            dateE = Me.ccb2.Value.Date
        End If
        cExecute = New connExecute("")
        Sum = 0
        ' The person filter appended to every query follows whichever radio button is checked: all
        ' people, a range in the chosen grouping column, or a PersonCode range.
        If Me.rdb_All.Checked = True Then
            tmpEmp = ""
        End If
        If Me.rdb_Cm1.Checked = True Then
            ' With group mode checked but no grouping chosen, the function returns 0 without
            ' querying, so every cell of the report is 0.
            If Trim("" & Me.mcc_SelectGroup.Text & "") = "" Then
                Exit Function
            End If
            If Me.mcc_SelectGroup.Value > 0 Then
                ' The range bounds come from the combos' values through Val, so an empty combo
                ' turns into 0.
                tmpEmp = " and (PNT_Person.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") "
            End If

        End If
        If Me.rdb_IDEmp.Checked = True Then
            ' Single quotes in the typed codes are doubled, so a quote inside a code does not end
            ' the SQL string literal.
            tmpEmp = " and (PNT_Person.PersonCode between '" & Trim("" & Me.mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim("" & Me.mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Dim tmpCkPersonType As String = ""
        ' The salary-type filter applies only when exactly one of the two boxes is checked; with
        ' both or neither checked, both types are included.
        If Me.CKMD1.Checked <> Me.CKMD2.Checked Then
            If Me.CKMD1.Checked = True Then
                tmpCkPersonType = "  and PNT_Person.TypeProcessSalary='D'  "
            ElseIf Me.CKMD2.Checked = True Then
                tmpCkPersonType = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If
        ' The certificate total adds all four amount columns tmp_2, tmp_4, tmp_6 and tmp_8 on days
        ' with Doc_Sick=1, for any leave group.
        If ckDoc = 1 Then
            sqlStr = " select sum(tmp_2 + tmp_4 +tmp_6 + tmp_8) as C " & " " & LoginTime.sqlForm & " INNER JOIN TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " _
                       & " " & LoginTime.L_Wh & tmpEmp & tmpCkPersonType & " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(T) & "' and '" & M_Num.ConvertDate(dateE) & "') " _
                       & " and TAM_TimeDay.Doc_Sick=1 "

            T1 = cExecute.ExecuteScalar(sqlStr, Nothing)
            Sum = Val(T1 & "")
        Else
            ' A day record holds up to four pairs of leave group and amount: tmp_1 with tmp_2,
            ' tmp_3 with tmp_4, tmp_5 with tmp_6, and tmp_7 with tmp_8. Each query sums the amount
            ' of one pair whose group matches, and the four results are added.
            sqlStr = " select sum(tmp_2) as C " & " " & LoginTime.sqlForm & " INNER JOIN TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " _
                      & " " & LoginTime.L_Wh & tmpEmp & tmpCkPersonType & " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(T) & "' and '" & M_Num.ConvertDate(dateE) & "') " _
                      & "and tmp_1 = " & TAM_GroupSick1ID & ""

            T1 = cExecute.ExecuteScalar(sqlStr, Nothing)
            Sum = Val(T1 & "")
            sqlStr = " select sum(tmp_4) as C " & " " & LoginTime.sqlForm & " INNER JOIN TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " _
          & " " & LoginTime.L_Wh & tmpEmp & tmpCkPersonType & " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(T) & "' and '" & M_Num.ConvertDate(dateE) & "') " _
          & "and tmp_3 = " & TAM_GroupSick1ID & ""

            T1 = cExecute.ExecuteScalar(sqlStr, Nothing)

            Sum = Sum + Val(T1 & "")
            sqlStr = " select sum(tmp_6) as C " & " " & LoginTime.sqlForm & " INNER JOIN TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " _
         & " " & LoginTime.L_Wh & tmpEmp & tmpCkPersonType & " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(T) & "' and '" & M_Num.ConvertDate(dateE) & "') " _
         & "and tmp_5 = " & TAM_GroupSick1ID & ""

            T1 = cExecute.ExecuteScalar(sqlStr, Nothing)

            Sum = Sum + Val(T1 & "")
            sqlStr = " select sum(tmp_8) as C " & " " & LoginTime.sqlForm & " INNER JOIN TAM_TimeDay ON  PNT_Person.PersonID = TAM_TimeDay.PersonID " _
         & " " & LoginTime.L_Wh & tmpEmp & tmpCkPersonType & " and  (TAM_TimeDay.WorkDay between '" & M_Num.ConvertDate(T) & "' and '" & M_Num.ConvertDate(dateE) & "') " _
         & "and tmp_7 = " & TAM_GroupSick1ID & ""

            T1 = cExecute.ExecuteScalar(sqlStr, Nothing)
            Sum = Sum + Val(T1 & "")
        End If
        Return Sum
    End Function

    ''' <summary>
    ''' The Export table is copied, so the export form cannot change the on-screen data; if no
    ''' processing has run yet, Export does not exist, the call throws, and the empty Catch means
    ''' nothing is shown.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim frm As New frmExportProcess
            frm.ds_.Tables.Add(ds_Table.Tables("Export").Copy)
            frm.gdxExport = Me.gexTime
            frm.ShowDialog()
            frm.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the leave group list as a modal dialog; changes made there show up in the next
    ''' processing run, because TAM_GroupSick1 is re-read each time.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New frmGroupSickListNA
        frm.ShowDialog()
    End Sub
End Class
