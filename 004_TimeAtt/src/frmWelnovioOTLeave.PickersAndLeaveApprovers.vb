' Loads lookup tables into the form's shared DataSet for the employee and group range pickers and
' the leave and overtime grid drop-downs, and makes each picker select its own radio option when
' used. Load_DataSelect refills every table by name before binding it, so it must run before any
' picker or drop-down is used. The employee pickers are bound only on their first click, guarded
' by the ckcomboEmp flag. The group selector rebinds the group-range pickers to "CM" plus its
' value, or to "Position" for 101, so those tables must already be in ds_Table.
' TAP_LeaveFormByIdLeave looks up the approver chain of one leave form and either shows every
' approver name or returns one of them.
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form

#Region "Load"
    ''' <summary>
    ''' Each Clear is wrapped in a Try because the named table does not exist on the first load; the
    ''' exception is swallowed, Reset is then skipped, and the query that follows creates the table.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        'Rdb_IDEmp
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        'mccs&mccE 
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        ' Only CM1 is bound at load; CM2 to CM6 are filled so that mcc_SelectGroup_CloseUp can
        ' switch the same two pickers to them later.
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


        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        ' These loaders return a DataSet that replaces ds_Table, while TAM_SelectGroup and
        ' TAM_JobOT are called without using a return value. The DropDowns indexes are positional,
        ' so each table must go to the index its grid column expects.
        ds_Table = LoadTableMaster.TAM_TimeShift(ds_Table)
        CType(gexLeaveForm.DropDowns(3), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_TimeShift")

        ds_Table = LoadTableMaster.TAM_Leave(ds_Table, da_Table)
        CType(gexLeaveForm.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_Leave")

        ds_Table = LoadTableMaster.TAM_TypeLeave(ds_Table)
        CType(gexLeaveForm.DropDowns(1), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_TypeLeave")

        ds_Table = LoadTableMaster.TAM_TypeMoney(ds_Table)
        CType(gexLeaveForm.DropDowns(2), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_TypeMoney")


        LoadTableMaster.TAM_JobOT(ds_Table, da_Table)
        CType(GridEX1.DropDowns(0), Janus.Windows.GridEX.GridEX).SetDataBinding(ds_Table, "TAM_JobOT")
    End Sub
#End Region

#Region "Radio"
    ''' <summary>
    ''' Attaches one shared handler to four pickers. Calling this twice attaches it twice; the
    ''' handler then runs twice per close-up, which only sets the same radio button again.
    ''' </summary>
    Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    ''' <summary>
    ''' Dispatch is by control Name, so renaming any of these pickers in the designer silently stops
    ''' it from selecting its radio option.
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
#End Region

#Region "mcc_SelectGroup_CloseUp"

    ''' <summary>
    ''' Every close-up selects rdb_Cm1, even when the text is empty and the bindings are left as
    ''' they were. A value of 3, for example, binds both pickers to "CM3". Values 1 to 6 match the
    ''' tables Load_DataSelect fills. Zero or negative values change nothing else.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then

        ElseIf mcc_SelectGroup.Value > 0 Then
            If mcc_SelectGroup.Value = 101 Then
                ' Text is cleared before rebinding so that a code picked from the previous table
                ' does not stay in the box.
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
#End Region

#Region "txtEmp_Click && mccE_Emp_Click"
    Private Sub txtEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' Binding happens only once, when ckcomboEmp is still False; later clicks do nothing. DoEvents
    ''' lets pending UI messages run before the pickers are bound to the person table.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()

            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub


    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

#End Region

#Region "TAP_LeaveFormByIdLeave"
    Function TAP_LeaveFormByIdLeave(ByVal xID As String, ByVal I As Integer) As String
        Dim sqlStr As String
        Dim sqltable As String
        ' Thai names are not wrapped in isnull, so a missing part makes the whole name NULL.
        ' English names become "  " instead, so an English name is trimmed before it is tested
        ' below.
        sqlStr = "SELECT TAP_LeaveForm.* ,p1.FnameT + '  ' + p1.LnameT as P1NameT , isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE " & _
        ",p2.FnameT + '  ' + p2.LnameT as P2NameT , isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE " & _
        ",p3.FnameT + '  ' + p3.LnameT as p3NameT , isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE " & _
        ",p4.FnameT + '  ' + p4.LnameT as p4NameT , isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE " & _
        ",p5.FnameT + '  ' + p5.LnameT as p5NameT , isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE " & _
        ",p6.FnameT + '  ' + p6.LnameT as p6NameT , isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "

        sqltable = " FROM TAP_LeaveForm left outer join pnt_person on tap_leaveform.personid = pnt_person.personid "

        ' Group 7 links approval groups straight to the person. Any other value picks the level
        ' table by number: with 3, String.Format produces "pnm_cmb3 on pnt_person.cmb3id =
        ' pnm_cmb3.cmb3id".
        Dim ApproveGroup = LoginTime.ApproveGrop
        If ApproveGroup = 7 Then
            sqltable &= " left outer join TAM_ApproveLeaveCmb on pnt_person.personid = TAM_ApproveLeaveCmb.cmbid "
        Else
            sqltable &= " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id " _
                & " left outer join TAM_ApproveLeaveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveLeaveCmb.cmbid "
            sqltable = String.Format(sqltable, ApproveGroup)
        End If

        ' The companyid test in the WHERE clause drops rows with no approval group, so such a form
        ' returns no row. Single quotes in xID are doubled, and xID & "" turns Nothing into an
        ' empty string.
        sqltable &= " left outer join TAM_ApproveLeaveGroup on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid " & _
                    " Left join PNT_Person as p1 on TAM_ApproveLeaveGroup.personid1 = p1.PersonID " & _
                    " Left join PNT_Person as p2 on TAM_ApproveLeaveGroup.personid2 = p2.PersonID " & _
                    " Left join PNT_Person as p3 on TAM_ApproveLeaveGroup.personid3 = p3.PersonID " & _
                    " Left join PNT_Person as p4 on TAM_ApproveLeaveGroup.personid4 = p4.PersonID " & _
                    " Left join PNT_Person as p5 on TAM_ApproveLeaveGroup.personid5 = p5.PersonID " & _
                    " Left join PNT_Person as p6 on TAM_ApproveLeaveGroup.personid6 = p6.PersonID " & _
                    " where TAM_ApproveLeaveGroup.companyid = PNT_Person.CompanyID and ID_LeaveForm = '" & Replace(xID & "", "'", "''") & "'"
        'for unAPP
        Try
            ' The Try covers the first call, when UserApp does not exist yet.
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, sqlStr & " " & sqltable, "UserApp", False)
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            Dim ro = ds_Table.Tables("UserApp").Rows(0)
            If I = 0 Then
                If Lang = "T" Then
                    ' sqltable is reused to build the message text. Approver 1 is always written,
                    ' even when the name is empty. Each later approver is added only when
                    ' non-empty, with a vbCr ending every line except the sixth.
                    sqltable = คนอนุมัติที่1 & ro("P1NameT") & vbCr
                    If ro("P2NameT") & "" <> "" Then sqltable &= คนอนุมัติที่2 & ro("P2NameT") & vbCr
                    If ro("P3NameT") & "" <> "" Then sqltable &= คนอนุมัติที่3 & ro("P3NameT") & vbCr
                    If ro("P4NameT") & "" <> "" Then sqltable &= คนอนุมัติที่4 & ro("P4NameT") & vbCr
                    If ro("P5NameT") & "" <> "" Then sqltable &= คนอนุมัติที่5 & ro("P5NameT") & vbCr
                    If ro("P6NameT") & "" <> "" Then sqltable &= คนอนุมัติที่6 & ro("P6NameT")
                Else
                    sqltable = คนอนุมัติที่1 & ro("P1NameE") & vbCr
                    If Trim(ro("P2NameE") & "") <> "" Then sqltable &= คนอนุมัติที่2 & ro("P2NameE") & vbCr
                    If Trim(ro("P3NameE") & "") <> "" Then sqltable &= คนอนุมัติที่3 & ro("P3NameE") & vbCr
                    If Trim(ro("P4NameE") & "") <> "" Then sqltable &= คนอนุมัติที่4 & ro("P4NameE") & vbCr
                    If Trim(ro("P5NameE") & "") <> "" Then sqltable &= คนอนุมัติที่5 & ro("P5NameE") & vbCr
                    If Trim(ro("P6NameE") & "") <> "" Then sqltable &= คนอนุมัติที่6 & ro("P6NameE")
                End If
                MessageBox.Show(sqltable, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If Lang = "T" Then
                    Select Case I
                        Case 1
                            ' & "" turns a NULL Thai name, caused by any missing part, into an
                            ' empty string.
                            Return ro("P1NameT") & ""
                        Case 2
                            Return ro("P2NameT") & ""
                        Case 3
                            Return ro("P3NameT") & ""
                        Case 4
                            Return ro("P4NameT") & ""
                        Case 5
                            Return ro("P5NameT") & ""
                        Case 6
                            Return ro("P6NameT") & ""
                    End Select
                Else
                    Select Case I
                        Case 1
                            Return ro("P1NameE") & ""
                        Case 2
                            Return ro("P2NameE") & ""
                        Case 3
                            Return ro("P3NameE") & ""
                        Case 4
                            Return ro("P4NameE") & ""
                        Case 5
                            Return ro("P5NameE") & ""
                        Case 6
                            Return ro("P6NameE") & ""
                    End Select
                End If
            End If
        End If
        Return Nothing
    End Function
#End Region

End Class
