' Lets the user pick employees (all of them, a range of codes within one organisation group, or
' employee codes), a date range and a salary-processing type, then builds a flat table of approved
' leave records with one column per leave type, for display and export. BtnShow_Click runs Cal,
' which calls Load_person to fill PNT_Person and CrateTable to create or empty tmpExport. Cal then
' queries TAP_LeaveForm for each person and adds one tmpExport row for each leave record. Every
' table lives in the shared ds_Table under a fixed name, and each table is cleared before it is
' filled again, so a new run replaces the last one. The combo sources are loaded when the form
' loads, but the employee combos are bound only on their first click.
Imports System.Data.OleDb

Public Class frmExportExcel_Asia
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds every table the form works with: the combo sources, PNT_Person, TAP_LeaveForm and
    ''' tmpExport. The grid and the combos bind to these tables by name.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster

    ''' <summary>
    ''' Turns True once SetEmp has bound the two employee combos, so later clicks skip binding them
    ''' again. The Load handler sets it back to False.
    ''' </summary>
    Private ckcomboEmp As Boolean

    ''' <summary>
    ''' Every query in this form goes through this object's GetDataset, using ModulClass.adoConn.
    ''' </summary>
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")

    Dim dr As DataRow

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Turns the checked radio button into an " and ..." fragment that is added after
    ''' LoginTime.L_Wh, then reloads PNT_Person. rdb_All adds no filter, so everyone matched by L_Wh
    ''' is loaded.
    ''' </summary>
    Sub Load_person()
        Dim sqlStr As String = ""
        Dim i As Integer
        Dim arEmp() As String
        Dim Emp As String

        If rdb_All.Checked = True Then
            sqlStr = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Me.mcc_SelectGroup.Value > 0 Then
                ' The group number is part of the table and column name: value 3 gives
                ' PNM_Cmb3.Cmb3Code; value 101 is the position, PNM_Position.PositionCode. Equal
                ' start and end text uses '=' instead of BETWEEN.
                Dim col As String = "PNM_Cmb" & Me.mcc_SelectGroup.Value & ".Cmb" & Me.mcc_SelectGroup.Value & "Code"
                If Me.mcc_SelectGroup.Value = 101 Then col = "PNM_Position.PositionCode"
                ' When the start and end combos show the same text, the query uses '=' instead of
                ' BETWEEN. The cmCode values are taken from the combos' dropdown lists, not from
                ' their display text.
                If Me.mccS_Cm1.Text = Me.mccE_Cm1.Text Then
                    sqlStr = " and (" & col & "    =  '" & Me.mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "'   ) "
                Else
                    sqlStr = " and (" & col & "    between '" & Me.mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "' and '" & Me.mccE_Cm1.DropDownList.GetValue("cmCode") & "" & "') "
                End If
            End If
        End If
        ' A comma list in txtEmp becomes an IN list, with single quotes doubled. For example,
        ' A01,B'2 becomes 'A01','B''2'.
        If rdb_IDEmp.Checked = True Then
            If txtEmp.Text <> "" Then
                Emp = ""
                arEmp = txtEmp.Text.Split(",")
                For i = 0 To arEmp.Length - 1
                    If Emp = "" Then
                        Emp = "'" + arEmp(i).Replace("'", "''") + "'"
                    Else
                        Emp = Emp + ",'" + arEmp(i).Replace("'", "''") + "'"
                    End If
                Next
                sqlStr = " and (PNT_Person.PersonCode in (" & Emp & "))"
            Else
                ' If the end employee box is blank, only the start code is matched exactly. If it
                ' has text, the two codes are used as a BETWEEN range.
                If Trim(Me.mccE_Emp.Text & "") <> "" Then
                    sqlStr = " and (PNT_Person.PersonCode between '" + Trim(Me.mccS_Emp.Text & "").Replace("'", "''") + "' and '" + Trim(Me.mccE_Emp.Text & "").Replace("'", "''") + "') "
                Else
                    sqlStr = " and (PNT_Person.PersonCode = '" + Trim(Me.mccS_Emp.Text & "").Replace("'", "''") + "')  "
                End If
            End If
        End If
        ' The Try is needed because on the first run PNT_Person does not exist yet. Tables()
        ' returns Nothing for it, and calling Clear on Nothing would throw.
        Try
            ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception
        End Try

        Dim Sql_TypeProcessSalary As String = ""
        ' The salary-type filter applies only when exactly one box is ticked: CheckBox1 gives 'D'
        ' and CheckBox2 gives 'M'. With both boxes ticked or neither, every type is included.
        If CheckBox1.Checked <> CheckBox2.Checked Then
            If CheckBox1.Checked = True Then Sql_TypeProcessSalary = "  and PNT_Person.TypeProcessSalary='D'  "
            If CheckBox2.Checked = True Then Sql_TypeProcessSalary = "  and PNT_Person.TypeProcessSalary='M'  "
        End If
        ' LoginTime.sqlForm supplies the FROM part and L_Wh the base WHERE, which is why each
        ' filter fragment starts with " and". Rows are sorted by PersonCode.
        ModulClass.sqlStr = "SELECT   PNT_Person.TypeProcessSalary,  PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_Surname,PNM_Cmb1.Cmb1NameE ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameE ,PNM_Cmb4.Cmb4NameE ,PNM_Cmb5.Cmb5NameE ,PNM_Cmb6.Cmb6NameE ,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_SurnameT,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2Code  ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT   " & LoginTime.sqlForm & "    " & LoginTime.L_Wh & sqlStr & Sql_TypeProcessSalary & " Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "PNT_Person", False)

    End Sub
    ''' <summary>
    ''' Creates tmpExport with person columns, Y, M, Date, DateE, L1 to L20 (one column per leave
    ''' ID) and Note. On later runs Tables.Add throws a duplicate-name error, which is caught. The
    ''' new table is then dropped, the existing one is kept, and the second Try empties its rows.
    ''' </summary>
    Sub CrateTable()

        Try
            Dim dtbtmpExport As New DataTable
            dtbtmpExport.TableName = "tmpExport"
            dtbtmpExport.Columns.Add(New DataColumn("PersonId", GetType(System.Double)))
            dtbtmpExport.Columns.Add(New DataColumn("PersonCode", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("Name_Surname", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("Cmb2NameT", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("Y", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("M", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("Date", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("DateE", GetType(System.String)))

            ' Cal writes to the column "L" plus ID_Leave, so only leave IDs 1 to 20 have a column
            ' to write into.
            dtbtmpExport.Columns.Add(New DataColumn("L1", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L2", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L3", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L4", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L5", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L6", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L7", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L8", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L9", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L10", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L11", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L12", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L13", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L14", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L15", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L16", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L17", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L18", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L19", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("L20", GetType(System.String)))
            dtbtmpExport.Columns.Add(New DataColumn("Note", GetType(System.String)))

            ds_Table.Tables.Add(dtbtmpExport)
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("tmpExport").Rows.Clear()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Loads the selected people and prepares tmpExport, then, for each person, fetches that
    ''' person's approved leave in the date range and turns each leave into one export row.
    ''' </summary>
    Sub Cal()
        Load_person()


        CrateTable()
        Dim ArSTr() As String
        Dim drS, drt, dr As DataRow

        ' tCount(0) holds the number of people and tCount(1) the running count, both used for the
        ' progress bar.
        Dim tCount(2) As Long
        Dim TimeMinute As Integer
        Dim WorkHourDay As Integer
        Call ckTE()
        tCount(0) = 0
        tCount(1) = 0
        tCount(2) = 0
        XtraProgressBar1.BarValue = 0
        tCount(0) = ds_Table.Tables("PNT_Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        WorkHourDay = 480
        For Each drS In ds_Table.Tables("PNT_Person").Rows
            tCount(1) += 1
            ' The bar is set to a whole percentage, but the update is skipped on every tenth
            ' person. For example, person 25 of 200 gives Int(12.5) = 12.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then If tCount(1) Mod 10 <> 0 Then XtraProgressBar1.BarValue = Int(tCount(1) / tCount(0) * 100)
            ' DoEvents lets the form repaint, and handle clicks, while the loop runs.
            System.Windows.Forms.Application.DoEvents()
            ' WorkHourDay is the number of minutes in a working day, used to turn timed leave into
            ' days. It is chosen for each person from LoginTime.HP_M or HP_D, so the starting
            ' value of 480 is always overwritten.
            If drS("TypeProcessSalary") = "M" Then
                WorkHourDay = LoginTime.HP_M
            Else
                WorkHourDay = LoginTime.HP_D
            End If

            Try

                ds_Table.Tables("TAP_LeaveForm").Clear()
            Catch ex As Exception
            End Try
            ' Selects leave that is approved ('A') and not deleted, whose start date is on or
            ' after ccb1's date and before the day after ccb2. This includes all of ccb2's day.
            ' Only Leave_DateS is tested against the range.
            ModulClass.sqlStr = "SELECT  TAP_LeaveForm.* FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  Where  TAP_LeaveForm.PersonID=" & drS("Personid") & " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and  Leave_DateS>='" & ConvertDate(Me.ccb1.Value.Date) & "' and Leave_DateS < '" & ConvertDate(Me.ccb2.Value.AddDays(1)) & "'    "
            da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "TAP_LeaveForm", False)
            ' A person gets one tmpExport row per leave record, so the same person can appear on
            ' several rows.
            For Each drt In ds_Table.Tables("TAP_LeaveForm").Rows
                dr = ds_Table.Tables("tmpExport").NewRow
                dr("PersonId") = drS("PersonId")
                dr("PersonCode") = drS("PersonCode")
                dr("Name_Surname") = drS("Name_Surname")
                dr("Cmb2NameT") = drS("Cmb2NameT")
                Dim DS, DE As Date
                DS = CDate(drt("Leave_DateS"))
                DE = CDate(drt("Leave_DateE"))
                ' Y, M and the two date columns are text formatted with the CITH culture, for
                ' example dd-MMM-yy.
                dr("Y") = DS.ToString("yyyy", CITH)
                dr("M") = DS.ToString("MMM", CITH)
                dr("Date") = DS.ToString("dd-MMM-yy", CITH)
                dr("DateE") = DE.ToString("dd-MMM-yy", CITH)
                ' Leave_type 1 stores Leave_DateTotal days. Type 2 turns an hours:minutes value
                ' into a fraction of a day. Types 3 and 4 store a half day. Any other type leaves
                ' the L column empty.
                Select Case drt("Leave_type")
                    Case 1
                        dr("L" & drt("ID_Leave")) = Val(drt("Leave_DateTotal") & "")
                    Case 2
                        ' The change is written back into the loaded TAP_LeaveForm row, so "2.30"
                        ' and "2:30" are both read as 2 hours 30 minutes.
                        drt("Leave_TimeTotal") = drt("Leave_TimeTotal").Replace(".", ":") 'เปลี่ยนจากจุดเป็น :
                        Dim mm_Time As Integer
                        Try
                            ArSTr = Split(drt("Leave_TimeTotal"), ":")
                            ' For example, "2:30" gives 150 minutes, and 150 / 480 is stored as
                            ' "0.31". A value with no minutes part, such as "2", throws on
                            ' ArSTr(1), is caught, and gives 0.
                            mm_Time = Val(ArSTr(0)) * 60 + Val(ArSTr(1))
                        Catch ex As Exception
                            mm_Time = 0
                        End Try
                        dr("L" & drt("ID_Leave")) = Format(mm_Time / WorkHourDay, "0.00")
                    Case 3
                        dr("L" & drt("ID_Leave")) = "0.5"
                    Case 4
                        dr("L" & drt("ID_Leave")) = "0.5"
                    Case Else
                End Select

                ' Appending "" turns a DBNull memo into an empty string.
                dr("Note") = drt("Leave_Memo") & ""
                ds_Table.Tables("tmpExport").Rows.Add(dr)
            Next

        Next
        xgp1.Visible = False
        xgp2.Visible = False


    End Sub

    ''' <summary>
    ''' Both date pickers start at today. The grid captions are set before any data is bound, so the
    ''' grid layout must already contain the Cmb2NameE and L1 to L20 columns. The L captions come
    ''' from LoginTime.Leave(1 to 20).
    ''' </summary>
    Private Sub frmExportExcel_SolleVik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ccb1.Value = Now
        Me.ccb2.Value = Now
        ckcomboEmp = False

        LoadTableMaster.TAM_Month(Me.ds_Table)

        Load_DataSelect()

        grd_Detail.Tables(0).Columns("Cmb2NameE").Caption = LoginTime.L_Cmb2
        For i As Integer = 1 To 20
            grd_Detail.Tables(0).Columns("L" & i).Caption = LoginTime.Leave(i)
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Nothing to export until Show has created tmpExport.
        If Me.ds_Table.Tables("tmpExport") Is Nothing Then Exit Sub
        Dim frm As New frmExportProcess    '------------------ Add Form Manage  
        ' A DataTable can belong to only one DataSet, so a copy is added to the export form's set
        ' instead of the original table.
        frm.ds_.Tables.Add(Me.ds_Table.Tables("tmpExport").Copy)    ' ------------- Add DataSet
        frm.gdxExport = grd_Detail     ' ------------------- Add GridEx 
        frm.Old_DaTA_ = "Export Excel"    '  ระบบการเก็บ Data
        frm.New_DaTA_ = Me.Name  '  ระบบการเก็บ Data
        frm.ShowDialog()  '--------------------- เรียก 
        frm.Dispose()
    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        ' The grid is unbound while Cal clears and refills tmpExport, then bound again to show the
        ' result.
        grd_Detail.DataSource = Nothing
        Cal()
        grd_Detail.SetDataBinding(Me.ds_Table, "tmpExport")
    End Sub

#Region "Load data to Combo"

    ''' <summary>
    ''' Fills Rdb_IDEmp with employee IDs and codes, CM1 to CM6 with the distinct values of each
    ''' group ordered by code, and TAM_SelectGroup. The range combos start on CM1. Other groups are
    ''' bound by the name "CM" plus the group value, so the table names must match values 1 to 6.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception

        End Try
        ModulClass.sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception

        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(Me.ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(Me.ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception

        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM2", False)
        '---------
        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception

        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception

        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception

        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception

        End Try
        ModulClass.sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, ModulClass.sqlStr, "CM6", False)
        LoadTableMaster.TAM_SelectGroup(Me.ds_Table)
        mcc_SelectGroup.SetDataBinding(Me.ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' Once these handlers are attached, closing any range combo selects the radio button that
    ''' matches it.
    ''' </summary>
    Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUP
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUP
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUP
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUP
    End Sub
    ''' <summary>
    ''' Picks the radio button by the control's Name, so renaming these combos would stop the
    ''' switch.
    ''' </summary>
    Private Sub mcc_CloseUP(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub
    ''' <summary>
    ''' Choosing a group selects the group-range option and points both range combos at that group's
    ''' table. Value 101 uses the "Position" table, and any other positive value uses "CM" plus the
    ''' value. Both texts are cleared first so a code left from the previous group is not carried
    ''' over.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp

        Me.rdb_Cm1.Checked = True
        If Me.mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If

        If Me.mcc_SelectGroup.Value > 0 Then
            If Me.mcc_SelectGroup.Value = 101 Then
                Me.mccS_Cm1.Text = ""
                Me.mccE_Cm1.Text = ""
                Me.mccS_Cm1.DataBindings.Clear()
                Me.mccE_Cm1.DataBindings.Clear()
                Me.mccS_Cm1.SetDataBinding(Me.ds_Table, "Position")
                Me.mccE_Cm1.SetDataBinding(Me.ds_Table, "Position")
                Exit Sub
            End If


            Me.mccS_Cm1.Text = ""
            Me.mccE_Cm1.Text = ""
            Me.mccS_Cm1.DataBindings.Clear()
            Me.mccE_Cm1.DataBindings.Clear()
            Me.mccS_Cm1.SetDataBinding(Me.ds_Table, "CM" & Me.mcc_SelectGroup.Value)
            Me.mccE_Cm1.SetDataBinding(Me.ds_Table, "CM" & Me.mcc_SelectGroup.Value)
        End If


    End Sub

    Private Sub txtEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' Binds both employee combos to Rdb_IDEmp on the first click only. The ckcomboEmp flag makes
    ''' every later call return at once.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = True Then Exit Sub
        System.Windows.Forms.Application.DoEvents()
        Me.mccE_Emp.SetDataBinding(Me.ds_Table, "Rdb_IDEmp")
        Me.mccS_Emp.SetDataBinding(Me.ds_Table, "Rdb_IDEmp")
        ckcomboEmp = True

    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
#End Region

End Class
