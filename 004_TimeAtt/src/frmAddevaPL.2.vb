Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports DichVuTinhLuong


Partial Public Class frmAddevaPL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the employee, category and selection-group tables and rebinds their pickers. Each
    ''' table is cleared first so a repeated call does not keep rows from the previous load.
    ''' </summary>
    Public Sub Load_DataSelect()

        ' On the first call the table does not exist yet, so Clear fails and the empty Catch skips
        ' it. FileSystem.Reset is skipped too whenever Clear throws.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' With "CPL" the employee list only includes evaluated people in the logged-in company.
        ' Any other value lists evaluated people from every company.
        If chkpl = "CPL" Then
            sqlStr = "SELECT distinct  PNT_Person.PersonID ,PNT_Person.PersonCode FROM         PNT_Person AS PNT_Person_1 RIGHT OUTER JOIN" & _
            "                      EVM_SetEvolution RIGHT OUTER JOIN" & _
            "                      PNT_Person LEFT OUTER JOIN" & _
            "                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN" & _
            "                      EVM_PersonEvaluation LEFT OUTER JOIN" & _
            "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON " & _
            "                      EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where  (PNT_Person_1.CompanyID = " & LoginTime.ID_Company & ")    order by PNT_Person.PersonCode "
        Else
            sqlStr = "SELECT distinct  PNT_Person.PersonID ,PNT_Person.PersonCode FROM         PNT_Person AS PNT_Person_1 RIGHT OUTER JOIN" & _
            "                      EVM_SetEvolution RIGHT OUTER JOIN" & _
            "                      PNT_Person LEFT OUTER JOIN" & _
            "                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN" & _
            "                      EVM_PersonEvaluation LEFT OUTER JOIN" & _
            "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON " & _
            "                      EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID order by PNT_Person.PersonCode "

        End If
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' The start and end pickers share one table, so both offer the same employee codes.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' The CmCode_Name column joins the code and name with a space, for example "A01 Sales".
        sqlStr = "select DISTINCT PNM_Cmb1.Cmb1ID as ID, PNM_Cmb1.Cmb1Code as cmCode, PNM_Cmb1.Cmb1NameT as cmName , PNM_Cmb1.Cmb1Code + ' ' +  PNM_Cmb1.Cmb1NameT as CmCode_Name from PNM_Cmb1"
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' CM2 to CM6 are only loaded into the dataset here. No picker on this form is bound to
        ' them.
        sqlStr = "SELECT DISTINCT PNM_Cmb2.Cmb2ID as ID, PNM_Cmb2.Cmb2Code as cmCode, PNM_Cmb2.Cmb2NameT as cmName , PNM_Cmb2.Cmb2Code + ' ' +  PNM_Cmb2.Cmb2NameT as CmCode_Name  from PNM_Cmb2"
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "sELECT DISTINCT PNM_Cmb3.Cmb3ID as ID, PNM_Cmb3.Cmb3Code as cmCode, PNM_Cmb3.Cmb3NameT as cmName , PNM_Cmb3.Cmb3Code + ' ' +  PNM_Cmb3.Cmb3NameT as CmCode_Name from PNM_Cmb3"
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb4.Cmb4ID as ID, PNM_Cmb4.Cmb4Code as cmCode, PNM_Cmb4.Cmb4NameT as cmName , PNM_Cmb4.Cmb4Code + ' ' +  PNM_Cmb4.Cmb4NameT as CmCode_Name  from PNM_Cmb4"
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb5.Cmb5ID as ID, PNM_Cmb5.Cmb5Code as cmCode, PNM_Cmb5.Cmb5NameT as cmName , PNM_Cmb5.Cmb5Code + ' ' +  PNM_Cmb5.Cmb5NameT as CmCode_Name  from PNM_Cmb5"
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = " SELECT DISTINCT PNM_Cmb6.Cmb6ID as ID, PNM_Cmb6.Cmb6Code as cmCode, PNM_Cmb6.Cmb6NameT as cmName , PNM_Cmb6.Cmb6Code + ' ' +  PNM_Cmb6.Cmb6NameT as CmCode_Name from PNM_Cmb6"
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        ModuleToolBar.SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")

    End Sub

    ''' <summary>
    ''' Shared by all three mode radio buttons. CheckBox4 chooses whether the reload uses Evadata4
    ''' or Evadata.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If CheckBox4.Checked Then
            Evadata4()
        Else
            Evadata()
        End If

    End Sub
    ''' <summary>
    ''' AddHandler adds a new subscription on every call. Calling this twice makes each click reload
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

    ''' <summary>
    ''' Handlers are chosen by control name, so renaming a picker stops it from switching the mode.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        ' DirectCast throws if this handler is attached to anything other than a MultiColumnCombo.
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                ' Setting Checked does not raise Click, so the data reloads only once, below, in
                ' the newly chosen mode.
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        If CheckBox4.Checked Then
            Evadata4()
        Else
            Evadata()
        End If

    End Sub
End Class
