Imports Janus.Windows.GridEX.EditControls

Partial Public Class frmAddevaPLCPL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Years are ordered by the text of yea_nameT, descending, so the order is by characters rather
    ''' than by number.
    ''' </summary>
    Private Sub year()
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "
        daCom.GetDataset(dsCOM, sqlStr, "year1", False)
        cmbYear.SetDataBinding(dsCOM, "year1")

    End Sub

    Private Sub mon()
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "
        daCom.GetDataset(dsCOM, sqlStr, "mon", False)
        ccmMonth.SetDataBinding(dsCOM, "mon")


    End Sub

    ''' <summary>
    ''' Rebuilds every picker list from the database and can be called again to refresh them.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ' On the first call this table does not exist yet, so Tables() gives Nothing and Clear
            ' throws. The empty Catch lets the first load continue.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' DISTINCT turns a person with several evaluation rows into one entry in the employee
        ' pickers.
        sqlStr = "SELECT distinct  PNT_Person.PersonID ,PNT_Person.PersonCode FROM         PNT_Person AS PNT_Person_1 RIGHT OUTER JOIN                      EVM_SetEvolution RIGHT OUTER JOIN                      PNT_Person LEFT OUTER JOIN                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN                      EVM_PersonEvaluation LEFT OUTER JOIN                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON                       EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' The start and end employee pickers are bound to the same table, so both offer the same
        ' list.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' In SQL Server, CmCode_Name is NULL if either the code or the name is NULL. Otherwise it
        ' reads as code, a space, then name, for example "A01 Sales".
        sqlStr = "select DISTINCT PNM_Cmb1.Cmb1ID as ID, PNM_Cmb1.Cmb1Code as cmCode, PNM_Cmb1.Cmb1NameT as cmName , PNM_Cmb1.Cmb1Code + ' ' +  PNM_Cmb1.Cmb1NameT as CmCode_Name from PNM_Cmb1"
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' CM2 to CM6 are loaded into ds_Table but no picker is bound to them here.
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
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        ' TAM_SelectGroup must create the "TAM_SelectGroup" table first, or this binding has no
        ' table to bind to.
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If CheckBox4.Checked = True Then
            Evadata4()
        Else
            Evadata()
        End If
    End Sub

    ''' <summary>
    ''' AddHandler adds another handler on every call, so calling this twice makes each click reload
    ''' the data twice.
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

        If Me.CheckBox4.Checked Then
            Evadata4()
        Else
            Evadata()
        End If

        ' This compares the control's Name text, so renaming a picker in the designer silently
        ' skips this step.
        Select Case mccTag.Name
            Case "mccE_Cm1", "mccS_Cm1"
                ' Setting Checked raises CheckedChanged, not Click, so rdb_Click does not reload
                ' the data a second time.
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub

End Class
