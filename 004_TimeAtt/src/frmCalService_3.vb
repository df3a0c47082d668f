' Loads a month's service records into three grids and highlights grouped rows in the branch
' summary. Load_person_Show is the main path: it reads the month, year and filter controls, builds
' one WHERE fragment from them, and fills the "Service", "ServiceBranch" and "ServicePerson"
' tables of the shared ds_Table through da_Table. Each table is then bound to grd_Detail,
' grdBranch and grdEmp. Load_personProcess separately fills a "PNT_Person" table with staff in two
' JG categories, and AddConditionalFormatting colours grdBranch rows once that grid has columns.
Partial Public Class frmCalService_3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every load method; each result table is found in it by name.
    ''' </summary>
    Public ds_Table As DataSet
    ''' <summary>
    ''' Its GetDataset runs a query and fills the named table of ds_Table.
    ''' </summary>
    Private da_Table As Mydata

    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents grd_Detail As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdBranch As Janus.Windows.GridEX.GridEX
    Friend WithEvents mccMonth As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents ccmYear As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents grdEmp As Janus.Windows.GridEX.GridEX

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes the form; no data is saved here.
        Me.Close()
    End Sub

    Public Sub Load_person_Show()
        ' With no month chosen, the queries below could not be built, so nothing is cleared or
        ' loaded.
        If mccMonth.Text = "" Then Exit Sub
        grd_Detail.DataBindings.Clear()

        Try
            ' On the first load these tables may not exist yet, so any error from clearing them is
            ' ignored.
            Me.ds_Table.Tables("Service").Clear()
        Catch ex As Exception

        End Try

        Try
            Me.ds_Table.Tables("ServicePerson").Rows.Clear()
        Catch ex As Exception

        End Try

        Try
            Me.ds_Table.Tables("ServiceBranch").Rows.Clear()
        Catch ex As Exception

        End Try


        CrateTable()

        ''Cm1 เริ่ม
        Dim CmSelect As String
        ' Holds the extra WHERE condition shared by the detail and per-person queries; it stays
        ' empty when "all" is chosen or no group is selected.
        CmSelect = ""
        If rdb_All.Checked Then
            CmSelect = ""
        End If
        If rdb_Cm1.Checked Then

            ' The group number picks the column, e.g. group 3 filters on PNM_Cmb3.Cmb3Code.
            ' Identical start and end text gives an equality test; otherwise a BETWEEN on the two
            ' codes.
            If mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    CmSelect = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    CmSelect = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(mccS_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(mccE_Cm1.DropDownList.GetValue("cmCode") & "", "'", "''") & "') "
                End If

            End If
        End If
        If rdb_IDEmp.Checked Then
            ' A typed list takes priority over the start/end combos. For example "A01,A02" becomes
            ' IN ('A01','A02'). Items are not trimmed, so a space after a comma stays part of the
            ' code. Any single quotes are doubled.
            If txtEmp.Text <> "" Then
                Dim i As Integer
                Dim Value As String
                Value = ""
                Dim rr() As String = txtEmp.Text.Split(",")

                For i = 0 To rr.Length - 1
                    If Value = "" Then
                        Value = "'" & Replace(rr(i), "'", "''") & "'"
                    Else
                        Value = Value & "," & "'" & Replace(rr(i), "'", "''") & "'"
                    End If
                Next
                CmSelect = " and (PNT_Person.PersonCode in (" & Value & "))"
            Else
                ' With an end code, the filter is a range from start to end; with only a start
                ' code, it is an exact match.
                If Trim(mccE_Emp.Text$ & "") <> "" Then
                    CmSelect = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
                Else
                    CmSelect = " and (PNT_Person.PersonCode = '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "')  "

                End If
            End If
        End If




        Try
            Me.ds_Table.Tables("Service").Clear()
        Catch ex As Exception

        End Try
        Dim Exps As String
        Exps = ""
        ' Ticking both boxes or neither applies no salary-type filter; only a single ticked box
        ' restricts to D or M.
        If CheckBox1.Checked = CheckBox2.Checked Then
        Else
            If CheckBox1.Checked Then
                Exps = "  and PNT_Person.TypeProcessSalary='D'  "
            End If
            If CheckBox2.Checked Then
                Exps = "  and PNT_Person.TypeProcessSalary='M'  "
            End If
        End If
        ' Detail rows: active, non-deleted people joined to their branch service rows for company
        ' 0 and the chosen year and month. Both the group/employee filter and the salary-type
        ' filter apply. sqlStr is built here and reused for the next two queries.
        sqlStr = "SELECT  COM_Company.Company_NameT,  TAP_Service_Branch.*, PNM_JG.JG, PNM_JG.JGID, PNT_Person.PersonCardID,  PNM_Position.PositionNameT,PNM_EmpType.EmpTypeNameT, " & _
                " PNM_Level.LevelT , PNT_Person.TypeProcessSalary, PNT_Person.StartDate, " & _
                "   PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_Surname,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  " & _
                 LoginTime.sqlForm & _
                "   INNER JOIN " & _
                " TAP_Service_Branch ON PNT_Person.PersonID = TAP_Service_Branch.PersonID " & _
                "  INNER JOIN PNM_JG ON " & _
                " PNT_Person.JGID =  PNM_JG.JGID " & _
                " INNER JOIN " & _
                " PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID INNER JOIN " & _
                "PNM_Level ON " & _
                " PNT_Person.LevelID =  PNM_Level.LevelID" & _
                " INNER JOIN COM_Company ON " & _
                " PNT_Person.CompanyID =  COM_Company.ID_Company " & _
                "  Where " & _
                 " PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 " & CmSelect & Exps & _
                " and TAP_Service_Branch.CompanyId  =0 and " & _
                " TAP_Service_Branch.Y_  =" & ccmYear.Value.Year & "  and TAP_Service_Branch.M_=" & mccMonth.Value & " Order by PNT_Person.PersonCode"

        ' The rows go into "Service" and are shown in grd_Detail.
        da_Table.GetDataset(Me.ds_Table, sqlStr, "Service", False)
        grd_Detail.SetDataBinding(ds_Table, "Service")

        Try
            Me.ds_Table.Tables("ServiceBranch").Clear()
        Catch ex As Exception

        End Try
        ' The summary query uses neither CmSelect nor Exps, so grdBranch always shows the whole
        ' month's totals for company 0, whatever filter is chosen.
        sqlStr = "SELECT   TAP_Service_BranchSUM.* " & _
              "From TAP_Service_BranchSUM Where TAP_Service_BranchSUM.CompanyId  =" & _
              " 0 " & " and " & _
               " TAP_Service_BranchSUM.Y_  =" & ccmYear.Value.Year & "  and TAP_Service_BranchSUM.M_=" & mccMonth.Value & "  "

        ' The rows go into "ServiceBranch", the table that AddConditionalFormatting colours
        ' through grdBranch.
        da_Table.GetDataset(Me.ds_Table, sqlStr, "ServiceBranch", False)
        grdBranch.SetDataBinding(ds_Table, "ServiceBranch")

        Try
            Me.ds_Table.Tables("ServicePerson").Clear()
        Catch ex As Exception

        End Try
        ' Per-person service rows, with the same joins and filters as the detail query but read
        ' from TAP_Service_BranchPerson.
        sqlStr = "SELECT   COM_Company.Company_NameT,  TAP_Service_BranchPerson.*,  PNM_Position.PositionNameT,PNM_EmpType.EmpTypeNameT, " & _
                " PNM_Level.LevelT , PNT_Person.TypeProcessSalary, PNT_Person.StartDate, " & _
                "   PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_Surname,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT  " & _
                 LoginTime.sqlForm & _
                "   INNER JOIN " & _
                " TAP_Service_BranchPerson ON PNT_Person.PersonID = TAP_Service_BranchPerson.PersonID   INNER JOIN PNM_JG ON " & _
                " PNT_Person.JGID =  PNM_JG.JGID " & _
                " INNER JOIN " & _
                " PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID INNER JOIN " & _
                "PNM_Level ON " & _
                " PNT_Person.LevelID =  PNM_Level.LevelID " & _
                "  INNER JOIN COM_Company ON " & _
                " PNT_Person.CompanyID =  COM_Company.ID_Company " & _
                "  Where " & _
                 " PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 " & CmSelect & Exps & _
                " and TAP_Service_BranchPerson.CompanyId  =0 and " & _
                " TAP_Service_BranchPerson.Y_  =" & ccmYear.Value.Year & "  and TAP_Service_BranchPerson.M_=" & mccMonth.Value & _
                " Order by PNT_Person.PersonCode"

        ' The rows go into "ServicePerson" and are shown in grdEmp.
        da_Table.GetDataset(Me.ds_Table, sqlStr, "ServicePerson", False)
        grdEmp.SetDataBinding(ds_Table, "ServicePerson")

    End Sub

    ''' <summary>
    ''' Loads every active, non-deleted person whose JG is one of the two service categories, sorted
    ''' by JG and then code. Unlike the other loads, this query has no month, year or company
    ''' filter. The result is left in ds_Table without being bound to a grid.
    ''' </summary>
    Public Sub Load_personProcess()
        Dim Exps As String = ""
        Exps = " and (PNM_JG.JG = 'Service(ตำแหน่งเล็ก)' OR  PNM_JG.JG = 'Service(ตำแหน่งใหญ่)')"
        sqlStr = "" & _
          "SELECT   PNM_JG.JG, PNM_JG.JGID, PNT_Person.PersonCardID,  PNM_Position.PositionNameT,PNM_EmpType.EmpTypeNameT, " & _
                " PNM_Level.LevelT , PNT_Person.TypeProcessSalary, PNT_Person.StartDate,  " & _
                " PNT_Person.PersonID ,PNT_Person.PersonCode,PNT_Person.FnameT + '   ' + PNT_Person.LnameT AS  Name_Surname,PNM_Cmb1.Cmb1NameT ,PNM_Cmb2.Cmb2NameT ,PNM_Cmb3.Cmb3NameT ,PNM_Cmb4.Cmb4NameT ,PNM_Cmb5.Cmb5NameT ,PNM_Cmb6.Cmb6NameT ,PNT_Person.Cmb4ID " & _
               LoginTime.sqlForm & _
               "  INNER JOIN PNM_JG ON " & _
               " PNT_Person.JGID =  PNM_JG.JGID " & _
               " INNER JOIN " & _
               " PNM_EmpType ON PNT_Person.EmpTypeID = PNM_EmpType.EmpTypeID INNER JOIN " & _
               "PNM_Level ON " & _
               " PNT_Person.LevelID =  PNM_Level.LevelID " & _
               "  Where " & _
                " PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 " & Exps & _
                " Order by PNM_JG.JG, PNT_Person.PersonCode"


        Try
            ' The previous contents are cleared first; if the table does not exist yet, the error
            ' is ignored.
            Me.ds_Table.Tables("PNT_Person").Clear()
        Catch ex As Exception

        End Try

        da_Table.GetDataset(Me.ds_Table, sqlStr, "PNT_Person", False)

    End Sub

    ''' <summary>
    ''' Rows of grdBranch whose Group value equals 2 get a light green background. grdBranch must
    ''' already have a root table with a "Group" column, so this must run after ServiceBranch has
    ''' been bound.
    ''' </summary>
    Public Sub AddConditionalFormatting()
        'สีเขียว ที่เบิกไปแล้ว
        Dim fc1 As New Janus.Windows.GridEX.GridEXFormatCondition(grdBranch.RootTable.Columns("Group"), Janus.Windows.GridEX.ConditionOperator.Equal, 2)
        fc1.FormatStyle.BackColor = Color.LightGreen
        grdBranch.RootTable.FormatConditions.Add(fc1)

    End Sub
End Class
