Partial Public Class frmAddevaPL_Fn
    Inherits System.Windows.Forms.Form

    Sub Load_DataSelect()
        ' On the first load the table does not exist yet, so Clear fails and the error is ignored.
        ' The same pattern is used for each table below.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try


        ' Distinct is needed because the joins to evaluations and group details return a person
        ' once per matching row.
        sqlStr = "SELECT distinct  PNT_Person.PersonID ,PNT_Person.PersonCode " & _
          "FROM         PNT_Person AS PNT_Person_1 RIGHT OUTER JOIN" & _
                           "                      EVM_SetEvolution RIGHT OUTER JOIN" & _
                           "                      PNT_Person LEFT OUTER JOIN" & _
                           "                      PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN" & _
                           "                      EVM_PersonEvaluation LEFT OUTER JOIN" & _
                           "                      EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON" & _
                            "                       EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID" & _
                            " order by PNT_Person.PersonCode "


        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' The start and end combos share one table, so both ends of the range offer the same list.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp") 'Thông tin nhân viên
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp") 'Thông tin nhân viên



        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' CmCode_Name joins code and name with a space, e.g. "A1" and "Sales" give "A1 Sales".
        sqlStr = "select DISTINCT PNM_Cmb1.Cmb1ID as ID, PNM_Cmb1.Cmb1Code as cmCode, PNM_Cmb1.Cmb1NameT as cmName , PNM_Cmb1.Cmb1Code + ' ' +  PNM_Cmb1.Cmb1NameT as CmCode_Name from PNM_Cmb1"
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try

        'load du lieu ve CM2
        sqlStr = "SELECT DISTINCT PNM_Cmb2.Cmb2ID as ID, PNM_Cmb2.Cmb2Code as cmCode, PNM_Cmb2.Cmb2NameT as cmName , PNM_Cmb2.Cmb2Code + ' ' +  PNM_Cmb2.Cmb2NameT as CmCode_Name  from PNM_Cmb2"
        ' CM2 to CM6 are only loaded into ds_Table here. No control in this method is bound to
        ' them.
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)


        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try

        'load du lieu ve CM3
        sqlStr = "sELECT DISTINCT PNM_Cmb3.Cmb3ID as ID, PNM_Cmb3.Cmb3Code as cmCode, PNM_Cmb3.Cmb3NameT as cmName , PNM_Cmb3.Cmb3Code + ' ' +  PNM_Cmb3.Cmb3NameT as CmCode_Name from PNM_Cmb3"
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)


        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try

        'load du lieu ve CM4
        sqlStr = "SELECT DISTINCT PNM_Cmb4.Cmb4ID as ID, PNM_Cmb4.Cmb4Code as cmCode, PNM_Cmb4.Cmb4NameT as cmName , PNM_Cmb4.Cmb4Code + ' ' +  PNM_Cmb4.Cmb4NameT as CmCode_Name  from PNM_Cmb4"
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try


        'load du lieu ve CM5
        sqlStr = "SELECT DISTINCT PNM_Cmb5.Cmb5ID as ID, PNM_Cmb5.Cmb5Code as cmCode, PNM_Cmb5.Cmb5NameT as cmName , PNM_Cmb5.Cmb5Code + ' ' +  PNM_Cmb5.Cmb5NameT as CmCode_Name  from PNM_Cmb5"
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)


        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try

        'load du lieu ve CM6
        sqlStr = " SELECT DISTINCT PNM_Cmb6.Cmb6ID as ID, PNM_Cmb6.Cmb6Code as cmCode, PNM_Cmb6.Cmb6NameT as cmName , PNM_Cmb6.Cmb6Code + ' ' +  PNM_Cmb6.Cmb6NameT as CmCode_Name from PNM_Cmb6"
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' This must run before the binding below, which expects a table named "TAM_SelectGroup".
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
    End Sub
    ''' <summary>
    ''' When chkpl is "AKE", this adds the UserAcepttoAll column to EVP_MainEvolution before
    ''' EvadataAKE runs. Any failure is swallowed, for example when the column already exists, so
    ''' every later click repeats the attempt harmlessly.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkpl = "AKE" Then
            Try
                cmdsqlStr = " ALTER TABLE  EVP_MainEvolution  Add UserAcepttoAll   bit  NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            EvadataAKE()
        Else
            Evadata()
        End If

    End Sub
    ''' <summary>
    ''' Each call attaches the handlers again. Calling it twice makes every click or close-up reload
    ''' the data twice.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf Me.rdb_Click 'Mã PL
        AddHandler rdb_Cm1.Click, AddressOf Me.rdb_Click 'Mã PL
        AddHandler rdb_IDEmp.Click, AddressOf Me.rdb_Click 'Mã PL

        AddHandler mccE_Cm1.CloseUp, AddressOf Me.mcc_CloseUp 'Mã PL CumboBox
        AddHandler mccS_Cm1.CloseUp, AddressOf Me.mcc_CloseUp 'Mã PL CumboBox

        AddHandler mccS_Emp.CloseUp, AddressOf Me.mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf Me.mcc_CloseUp

    End Sub
    ''' <summary>
    ''' sender is cast to MultiColumnCombo, so only combos may be wired to this handler.
    ''' setOptinClick wires exactly four.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = sender
        ' The data is refreshed before the option button is switched. Setting Checked from code
        ' does not raise Click, so rdb_Click does not reload a second time.
        If chkpl = "AKE" Then
            EvadataAKE()
        Else
            Evadata()
        End If

        ' The match is on control names, so renaming any of these combos silently stops the option
        ' button from following the pick.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub
End Class
