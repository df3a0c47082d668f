''' <summary>
''' Shows leave records for a date range and exports them to Excel. On load, Load_DataSelect fills
''' the employee and group lookup tables into the shared ds_Table. Ck_ then builds a filter from
''' whichever radio button is checked, queries leave forms into the Leave table, turns each row's
''' duration into a total, and places that total in one of five per-type columns. It also appends a
''' totals row. The grid is bound to the Leave table once, so BtnShow just reruns Ck_ and the export
''' button writes that same table out. The ckEvent flag stops Ck_ from querying until loading has
''' finished.
''' </summary>
Public Class frmLeave_Gartenix
    ''' <summary>
    ''' Holds every table the form uses: Leave, Rdb_IDEmp, CM1 to CM6 and TAM_SelectGroup. The
    ''' combos and the grid bind to these tables by name.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim LoadTableMaster As New ConnLoadTableMaster


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Set once SetEmp has bound the two employee combos, so later clicks do not rebind them.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Public Sub Ck_()
        ' xSearch is appended as-is after the fixed WHERE conditions, so every branch must start
        ' with " and ". Any branch that leaves it unset adds nothing, because concatenating
        ' Nothing yields an empty string.
        Dim xSearch As String
        If rdb_All.Checked = True Then
            xSearch = ""
        ElseIf rdb_Cm1.Checked = True Then
            If mcc_SelectGroup.Value > 0 Then
                ' A group value of 101 filters on position code. Any other positive value n builds
                ' the column name PNM_Cmbn.CmbnCode. That name only matches the joins below when n
                ' is 1 to 6.
                If mcc_SelectGroup.Value = 101 Then
                    ' Equal start and end texts give an exact match. Otherwise both ends go into
                    ' BETWEEN, so the range is inclusive.
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        xSearch = " and (PNM_Position.PositionCode  =  '" & mccS_Cm1.Value & "" & "'   ) "
                    Else
                        xSearch = " and (PNM_Position.PositionCode   between '" & mccS_Cm1.Value & "" & "' and '" & mccE_Cm1.Value & "" & "') "
                    End If
                Else
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        xSearch = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & mccS_Cm1.Value & "" & "'   ) "
                    Else
                        xSearch = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & mccS_Cm1.Value & "" & "' and '" & mccE_Cm1.Value & "" & "') "
                    End If
                End If
            End If
        ElseIf rdb_IDEmp.Checked = True Then
            ' For example, "A1,B2" becomes " and (PNT_Person.PersonCode in ('A1','B2'))". Doubling
            ' each single quote keeps a code from ending the SQL literal early.
            If txtEmp.Text <> "" Then
                Dim xNo As String = ""
                ' Codes are split on commas only. Surrounding spaces are removed, so "1234, 456"
                ' looks for "456".
                Dim sp() As String = txtEmp.Text.Split(",")
                For i As Integer = 0 To sp.Length - 1
                    If xNo = "" Then
                        xNo = "'" & sp(i).Trim.Replace("'", "''") & "'"
                    Else
                        xNo = xNo & ",'" & sp(i).Trim.Replace("'", "''") & "'"
                    End If
                Next
                xSearch = " and (PNT_Person.PersonCode in (" & xNo & "))"
            Else
                ' With no comma list, the two combos give an inclusive range. If the end combo is
                ' empty, only the start code is matched exactly.
                If Trim(mccE_Emp.Text & "") <> "" Then
                    xSearch = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
                Else
                    xSearch = " and (PNT_Person.PersonCode = '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "')  "
                End If
            End If
        End If
        ' The filter is built first, but no query runs while the form is still loading.
        ' Load_DataSelect fills the combos during that time, and their events could otherwise call
        ' this method.
        If ckEvent = True Then Exit Sub
        Try
            ' On the first call the Leave table does not exist yet, so Tables returns Nothing and
            ' the exception is swallowed. Clearing also removes the totals row added by the
            ' previous run.
            ds_Table.Tables("Leave").Clear()
        Catch ex As Exception
        End Try

        ' The start date and the end date are both inclusive (leave_dates < day after end).
        Dim dtmS1 As Date = ccb_S1.Value
        Dim dtmS2 As Date = ccb_S2.Value

        ' LoginTime.L_Wh comes right before conditions that start with "and", so it must open the
        ' WHERE clause. DeptCode, Department and Remark are empty placeholders. Formula is filled
        ' in per row below.
        sqlStr = "SELECT PersonCardID,PersonCode,PNT_Person.FnameE + '  ' + PNT_Person.LnameE as NameE,Cmb2NameE,'' as DeptCode,'' as Department,StartDate," & _
                        "'' as Formula, TAP_LeaveForm.Data_Save, Leave_NameE,Leave_NameT,Leave_DateS,Leave_DateE,Leave_TimeS," & _
                        "Leave_TimeE,Leave_DateTotal ,Leave_TimeTotal ,Leave_Memo,TAP_LeaveForm.approve,'' as Remark ,TAP_LeaveForm.id_leave" & _
                        " FROM TAP_LeaveForm Left JOIN TAM_Leave" & _
                        " ON TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave " & _
                        " Left join PNT_Person" & _
                        " on TAP_LeaveForm.PersonID = PNT_Person.PersonID " & _
                        " Left join PNT_PersonDetail" & _
                        " on PNT_Person.PersonID = PNT_PersonDetail.PersonID " & _
                        " inner join com_company on pnt_person.companyid = com_company.id_company " & _
                        " Left join PNM_Cmb1 with(nolock) ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID" & _
                        " Left JOIN PNM_Cmb2 with(nolock) ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID" & _
                        " Left JOIN PNM_Cmb3 with(nolock) ON  PNT_Person.Cmb3ID = PNM_Cmb3.Cmb3ID" & _
                        " Left JOIN PNM_Cmb4 with(nolock) ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID" & _
                        " Left JOIN PNM_Cmb5 with(nolock) ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID" & _
                        " Left JOIN PNM_Cmb6 with(nolock) ON PNT_Person.cmb6ID =PNM_Cmb6.cmb6ID " & _
                        " Left JOIN PNM_Initial with(nolock) ON PNT_Person.InitialID = PNM_Initial.InitialID " & _
                        " Left JOIN PNM_Position with(nolock) ON PNT_Person.PositionID = PNM_Position.PositionID " & _
                        LoginTime.L_Wh & "" & _
                        " and TAP_LeaveForm.StatusDel=0" & _
                        " and PNT_Person.companyid = " & LoginTime.ID_Company & "" & _
                        xSearch & " and leave_dates >= '" & ConvertDate(dtmS1) & "' and leave_dates < '" & ConvertDate(dtmS2.Date.AddDays(1)) & "' order by PersonCardID asc"

        da_Table.GetDataset(ds_Table, sqlStr, "Leave", False)

        Try
            ' On later runs these columns may already exist. The first Add then throws, and the
            ' rest are skipped together.
            ds_Table.Tables("leave").Columns.Add("total", GetType(Double))
            ds_Table.Tables("leave").Columns.Add("anl", GetType(String))
            ds_Table.Tables("leave").Columns.Add("sld", GetType(String))
            ds_Table.Tables("leave").Columns.Add("slo", GetType(String))
            ds_Table.Tables("leave").Columns.Add("upl1", GetType(String))
            ds_Table.Tables("leave").Columns.Add("upl2", GetType(String))
        Catch ex As Exception
        End Try
        ' Index 0 of both arrays is not used. Slots 1 to 5 line up with id_leave values 1 to 5.
        Dim arrTotal(5) As Double
        Dim arrLeaveType(5) As String
        arrLeaveType(1) = "anl" 'ลาพักร้อน
        arrLeaveType(2) = "sld" 'ลาป่วย
        arrLeaveType(3) = "slo" 'ลากิจ
        arrLeaveType(4) = "upl1" 'ขาด
        arrLeaveType(5) = "upl2" 'ขาด
        For Each dc As DataRow In ds_Table.Tables("leave").Rows
            Try
                ' LoginTime.Lang picks the column suffix, so Leave_NameE ends up holding the name
                ' in the user's language for the grid.
                dc("Formula") = dc("Leave_Name" & LoginTime.Lang) & "" & dc("PersonCardID")
                dc("Leave_NameE") = dc("Leave_Name" & LoginTime.Lang) & ""

                dc("Approve") = getApporveLeaveTextE(dc("Approve") & "")
                ' The day count is multiplied by 8 and hours and minutes are added on top. For
                ' example, Leave_DateTotal "1.5" and Leave_TimeTotal "2:30" give 1.5*8 + 2 + 30/60
                ' = 14.5.
                dc("total") = Val(dc("Leave_DateTotal") & "") * 8
                ' If Leave_TimeTotal has no ":", only its hours part is added and the row still
                ' reaches the per-type columns and arrTotal.
                Dim sTT() As String = (dc("Leave_TimeTotal") & "").Split(":")
                dc("total") += Val(sTT(0) & "")
                If sTT.Length > 1 AndAlso Val(sTT(1) & "") > 0 Then
                    dc("total") += Val(sTT(1) & "") / 60
                End If
                dc("anl") = ""
                dc("sld") = ""
                dc("slo") = ""
                dc("upl1") = ""
                dc("upl2") = ""
                ' Only the column for this row's leave type gets a value; the other four stay
                ' blank. An id_leave above 5 throws in the array lookup. The empty Catch then
                ' leaves that row's type columns blank and keeps it out of arrTotal.
                Dim xFieldLeave As String = arrLeaveType(dc("id_leave"))
                dc(xFieldLeave) = Val(dc("total") & "").ToString("0.00")

                arrTotal(dc("id_leave")) += dc("total")
            Catch ex As Exception
            End Try
        Next

        ' The totals row carries only the five per-type sums. Its other columns stay null, and it
        ' is always added, even when the query returned no rows.
        Dim dr As DataRow = ds_Table.Tables("leave").NewRow
        dr("anl") = arrTotal(1).ToString("0.00")
        dr("sld") = arrTotal(2).ToString("0.00")
        dr("slo") = arrTotal(3).ToString("0.00")
        dr("upl1") = arrTotal(4).ToString("0.00")
        dr("upl2") = arrTotal(5).ToString("0.00")
        ds_Table.Tables("leave").Rows.Add(dr)

    End Sub
    ''' <summary>
    ''' Starts as True so Ck_ does nothing until Load clears it.
    ''' </summary>
    Dim ckEvent As Boolean = True
    Private Sub frmckLeaveWEB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckEvent = True
        ckcomboEmp = False


        ' Both dates default to today, so the first query covers only the current day.
        ccb_S1.Value = Now
        ccb_S2.Value = Now
        Load_DataSelect()
        ckEvent = False
        Ck_()
        ' Binding happens after the first Ck_, so the Leave table already exists. Later runs
        ' refill that same table in place.
        grd_Detail.SetDataBinding(ds_Table, "Leave")

    End Sub

    ''' <summary>
    ''' Lang "E" gives English text; any other Lang gives Thai. A status code not listed returns an
    ''' empty string.
    ''' </summary>
    Private Function getApporveLeaveTextE(ByVal xStatus As String) As String
        Dim txtApprove As String = ""
        If LoginTime.Lang = "E" Then

            If xStatus = "A" Then
                txtApprove = "Approved"
            ElseIf xStatus = "N" Then
                txtApprove = "Not Approved"
            ElseIf xStatus = "R" Then
                txtApprove = "Waiting"
            ElseIf xStatus = "P" Then
                txtApprove = "Waiting for HR"
            ElseIf xStatus = "1" Then
                txtApprove = "Waiting no.1"
            ElseIf xStatus = "2" Then
                txtApprove = "Waiting no.2"
            ElseIf xStatus = "3" Then
                txtApprove = "Waiting no.3"
            ElseIf xStatus = "4" Then
                txtApprove = "Waiting no.4"
            ElseIf xStatus = "5" Then
                txtApprove = "Waiting no.5"
            ElseIf xStatus = "6" Then
                txtApprove = "Waiting no.6"
            End If
        Else
            If xStatus = "A" Then
                txtApprove = "อนุมัติ"
            ElseIf xStatus = "N" Then
                txtApprove = "ไม่อนุมัติ"
            ElseIf xStatus = "R" Then
                txtApprove = "รออนุมัติ"
            ElseIf xStatus = "P" Then
                txtApprove = "รออนุมัติจากฝ่ายบุคคล"
            ElseIf xStatus = "1" Then
                txtApprove = "รอผู้อนุมัติ คนที่ 1"
            ElseIf xStatus = "2" Then
                txtApprove = "รอผู้อนุมัติ คนที่ 2"
            ElseIf xStatus = "3" Then
                txtApprove = "รอผู้อนุมัติ คนที่ 3"
            ElseIf xStatus = "4" Then
                txtApprove = "รอผู้อนุมัติ คนที่ 4"
            ElseIf xStatus = "5" Then
                txtApprove = "รอผู้อนุมัติ คนที่ 5"
            ElseIf xStatus = "6" Then
                txtApprove = "รอผู้อนุมัติ คนที่ 6"
            End If
        End If
        Return txtApprove
    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The count includes the totals row that Ck_ appends, so one row means no leave records.
        If ds_Table.Tables("Leave").Rows.Count <= 1 Then
            MsgBox("Empty data please choose month & year.")
            Exit Sub
        End If
        ' The StringWriter's XML declaration says utf-16. It is changed to utf-8 so it matches the
        ' UTF8 encoding used when the file is saved. The TmpFileTime folder must already exist
        ' under the startup path, and each export overwrites the same file.
        Dim writer As New System.IO.StringWriter
        Dim et As New ExportExcel_Gartenix
        et.Excel_RptLeaveForm_Gartenix2(ds_Table.Tables("Leave"), writer)
        Dim path As String = Application.StartupPath & "\TmpFileTime\SummaryLeave.xml"
        My.Computer.FileSystem.WriteAllText(path, writer.ToString.Replace("utf-16", "utf-8"), False, System.Text.Encoding.UTF8)
        Process.Start("excel.exe", """" & path & """")
    End Sub

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        Ck_()
    End Sub

    ''' <summary>
    ''' Each lookup table is cleared before refilling. On the first call the table is missing, and
    ''' the Catch absorbs the null reference. The CM tables use the same L_Wh condition as the leave
    ''' query.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        ' The range combos start out bound to CM1. mcc_SelectGroup_CloseUp rebinds them when
        ' another group is picked.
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

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    Sub setOptinClick()
        ' These combos are wired here with AddHandler rather than Handles, so the shared handler
        ' fires only after this method has run.
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' Uses the control's Name to check the radio button that matches the picked combo. That way
    ''' Ck_ reads the filter the user just changed.
    ''' </summary>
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
    ''' Both range combos are emptied before rebinding, so a code from the previous group is not
    ''' carried into the new filter. The CM table picked here matches the PNM_Cmb join that Ck_
    ''' filters on.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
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
    ''' Binding is done on first use, not at load. DoEvents lets pending UI messages run before the
    ''' rebinding.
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
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
End Class
