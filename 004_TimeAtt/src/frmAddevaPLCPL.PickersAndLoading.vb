' Loads the lookup lists and the evaluation pairs for an evaluation form, and re-queries the pairs
' whenever the range choice changes. On load, the form reads a site code into chkpl, fills the
' month and year pickers, and loads the pairs. It then fills the range pickers, wires the range
' controls to the reload handlers, and makes sure three numeric columns exist on
' EVM_PersonEvaluation. Every reload goes through LoadEva. LoadEva builds its WHERE clause from
' the checked range option, the group picker, the range pickers, chkpl and the CheckBox4 state.
' The toolbar switches between browse and edit states and hands saving to update_p1_3.
Imports Janus.Windows.GridEX.EditControls

Partial Public Class frmAddevaPLCPL
    Inherits System.Windows.Forms.Form

    Private Sub year()
        ' Sorting by yea_nameT is a text sort, so names that are the same length put the highest
        ' year first.
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "
        daCom.GetDataset(dsCOM, sqlStr, "year1", False)
        cmbYear.SetDataBinding(dsCOM, "year1")

    End Sub

    Private Sub mon()
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "
        daCom.GetDataset(dsCOM, sqlStr, "mon", False)
        ccmMonth.SetDataBinding(dsCOM, "mon")


    End Sub

    Public Sub Load_DataSelect()
        Try
            ' The first time this runs, Tables("Rdb_IDEmp") returns Nothing and Clear throws. The
            ' empty Catch swallows that, and Reset is then skipped too.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' The list holds only people reached through EVM_GroupDetail from an evaluation row. Both
        ' employee pickers bind to this one table, so the start and end lists are identical.
        sqlStr = "SELECT distinct  PNT_Person.PersonID ,PNT_Person.PersonCode FROM         PNT_Person AS PNT_Person_1 RIGHT OUTER JOIN                      EVM_SetEvolution RIGHT OUTER JOIN                      PNT_Person LEFT OUTER JOIN                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN                      EVM_PersonEvaluation LEFT OUTER JOIN                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON                       EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Every Cmb query uses the same aliases (ID, cmCode, cmName, CmCode_Name), so a picker
        ' bound to one table has the same columns as any other.
        sqlStr = "select DISTINCT PNM_Cmb1.Cmb1ID as ID, PNM_Cmb1.Cmb1Code as cmCode, PNM_Cmb1.Cmb1NameT as cmName , PNM_Cmb1.Cmb1Code + ' ' +  PNM_Cmb1.Cmb1NameT as CmCode_Name from PNM_Cmb1"
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb2.Cmb2ID as ID, PNM_Cmb2.Cmb2Code as cmCode, PNM_Cmb2.Cmb2NameT as cmName , PNM_Cmb2.Cmb2Code + ' ' +  PNM_Cmb2.Cmb2NameT as CmCode_Name  from PNM_Cmb2"
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "sELECT DISTINCT PNM_Cmb3.Cmb3ID as ID, PNM_Cmb3.Cmb3Code as cmCode, PNM_Cmb3.Cmb3NameT as cmName , PNM_Cmb3.Cmb3Code + ' ' +  PNM_Cmb3.Cmb3NameT as CmCode_Name from PNM_Cmb3"
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb4.Cmb4ID as ID, PNM_Cmb4.Cmb4Code as cmCode, PNM_Cmb4.Cmb4NameT as cmName , PNM_Cmb4.Cmb4Code + ' ' +  PNM_Cmb4.Cmb4NameT as CmCode_Name  from PNM_Cmb4"
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb5.Cmb5ID as ID, PNM_Cmb5.Cmb5Code as cmCode, PNM_Cmb5.Cmb5NameT as cmName , PNM_Cmb5.Cmb5Code + ' ' +  PNM_Cmb5.Cmb5NameT as CmCode_Name  from PNM_Cmb5"
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT DISTINCT PNM_Cmb6.Cmb6ID as ID, PNM_Cmb6.Cmb6Code as cmCode, PNM_Cmb6.Cmb6NameT as cmName , PNM_Cmb6.Cmb6Code + ' ' +  PNM_Cmb6.Cmb6NameT as CmCode_Name from PNM_Cmb6"
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' This fills the TAM_SelectGroup table that the next line binds. The value chosen in
        ' mcc_SelectGroup later picks which CmbNID column LoadEva filters on.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        ' These are the same arguments as the Cancel button uses, so the form starts in its browse
        ' state.
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CheckBox4 picks the reload that appends the ResignStatus = 1 condition.
        If CheckBox4.Checked = True Then
            Evadata4()
        Else
            Evadata()
        End If
    End Sub

    ''' <summary>
    ''' Each call attaches the handlers again, so calling this twice would run every reload twice
    ''' per click. Load calls it once.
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
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim mccTag As MultiColumnCombo = CType(sender, MultiColumnCombo)

        ' Choosing a value in either picker of a pair moves the range option to that pair, so the
        ' reload below filters on what was just picked.
        Select Case mccTag.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        If Me.CheckBox4.Checked Then
            Evadata4()
        Else
            Evadata()
        End If

    End Sub

    ''' <summary>
    ''' Reads the site from TN_Icom (one non-empty icom row names it), loads the evaluation pairs and
    ''' the range pickers, then adds the per1 to per3 columns on first run, as frmAddevarb does.
    ''' </summary>
    Private Sub frmAddevaPLCPL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dsIcom As New DataSet
        Try
            ' The site code is taken only when exactly one non-empty row exists. Otherwise chkpl
            ' keeps whatever value it already had. Appending "" turns a DBNull into an empty
            ' string.
            da.GetDataset(dsIcom, "SELECT icom FROM TN_Icom  WHERE icom <>''", "Casecus", False)
            If dsIcom.Tables("Casecus").Rows.Count = 1 Then chkpl = dsIcom.Tables("Casecus").Rows(0)("Icom") & ""
        Catch ex As Exception
        End Try
        ' PL and NC both relabel the evaluator captions, but only PL also adds the BlockOutPL
        ' filter in LoadEva.
        If chkpl = "PL" Or chkpl = "NC" Then
            GroupBox2.Text = "ผู้ประเมิน"
            Label4.Text = "ผู้ประเมินลำดับที่1"
            Label5.Text = "ผู้ประเมินลำดับที่2"
            Label6.Text = "ผู้ประเมินลำดับที่3"
        End If
        mon()
        year()
        ' This runs before Load_DataSelect binds the range pickers. If a range option is already
        ' checked, Val turns the empty picker values into 0.
        Evadata()
        Load_DataSelect()
        setOptinClick()
        ' The Try sits inside the loop so that a column the server rejects, for example one that
        ' already exists, does not stop the attempts at the others.
        For Each col As String In New String() {"per1", "per2", "per3"}
            Try
                cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation Add " & col & " numeric  (18)   NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        Next
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Adding 1 makes the button index 1-based, so Case 2 is the second toolbar button. Case 13
        ' closes the form.
        Select Case tlbMenubar.Buttons.IndexOf(e.Button) + 1
            Case 2  '"แก้ไข"
                ' Entering edit mode turns on the fourth and fifth buttons, which are Save and
                ' Cancel.
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
            Case 5  '"ยกเลิก"
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 4  '"บันทึก"
                ' After saving, the toolbar is left as it is. Only Cancel returns it to the browse
                ' state.
                update_p1_3()
            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>Every evaluation pair in the chosen range.</summary>
    Private Sub Evadata()
        LoadEva("")
    End Sub

    ''' <summary>Leaves out pairs whose assessed employee (the last in the chain) has resigned.</summary>
    Private Sub Evadata4()
        LoadEva(" and PNT_Person_1.ResignStatus = 1 ")
    End Sub
    ''' <summary>
    ''' Fills Person and GridEX4 with the evaluation pairs of the range the radio buttons choose.
    ''' The column order is the one the grid handlers read by position: 5 department, 7 grd_id,
    ''' 8 pev_id, 9 the assessed person, 11 and 12 the evaluator's code and id; pt is the copy tick.
    ''' </summary>
    Private Sub LoadEva(ByVal resign As String)
        Dim strSelect As String = ""
        If rdb_Cm1.Checked = True Then
            ' Example: group value 2, start 5, end 9 gives " and (PNT_Person_1.Cmb2ID between 5
            ' and 9) ". Val keeps only leading numbers, so empty or text values become 0.
            strSelect = " and (PNT_Person_1.Cmb" & Val(mcc_SelectGroup.Value & "") & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
        ElseIf rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled to keep the codes inside the SQL literals. BETWEEN here
            ' compares the codes as text, not as numbers.
            strSelect = " and (PNT_Person_1.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        If chkpl = "PL" Then
            ' Rows where BlockOutPL is 0 or null are kept, and rows with any other value are
            ' dropped.
            strSelect &= " and (EVM_PersonEvaluation.BlockOutPL = 0 or EVM_PersonEvaluation.BlockOutPL is null) "
        End If
        ' The IS NOT NULL tests on set_name and both PersonCodes drop the rows that the left joins
        ' left unmatched. The resign text is appended after the range filter, so it is always
        ' ANDed with it.
        Dim strCommand As String = "SELECT DISTINCT cast(0 as bit) as pt, PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, EVM_SetEvolution.set_name, " & _
            " PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, PNM_Cmb2.Cmb2NameT, PNT_PersonDetail.Email, " & _
            " EVM_PersonEvaluation.grd_id, EVM_PersonEvaluation.pev_id, PNT_Person_1.PersonID AS PersonIDEMP, PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS FnameTP, " & _
            " PNT_Person.PersonCode, PNT_Person.PersonID " & _
            " FROM EVM_PersonEvaluation LEFT OUTER JOIN EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id " & _
            " LEFT OUTER JOIN PNT_Person ON EVM_GroupDetail.PersonID = PNT_Person.PersonID " & _
            " LEFT OUTER JOIN PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID " & _
            " LEFT OUTER JOIN EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id " & _
            " LEFT OUTER JOIN PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
            " LEFT OUTER JOIN PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
            " where EVM_SetEvolution.set_name is not null and PNT_Person_1.PersonCode is not null and PNT_Person.PersonCode is not null " & strSelect & resign & _
            " ORDER BY autoid"
        Try
            ' Clearing first stops a refill from adding to the previous rows. On the first call
            ' the table does not exist yet, and the error is swallowed.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        Try
            ' If the query fails, the grid keeps its old DataSource, which the step above has just
            ' emptied.
            da_Table.GetDataset(ds_Table, strCommand, "Person", False)
            GridEX4.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception
        End Try
    End Sub
End Class
