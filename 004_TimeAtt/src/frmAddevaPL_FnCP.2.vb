Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.Schedule
Imports Janus.Windows.CalendarCombo
Imports System.Windows.Forms.DataVisualization.Charting
Imports Janus.Windows.ExplorerBar
Imports System.Drawing


Partial Public Class frmAddevaPL_FnCP
    Inherits System.Windows.Forms.Form

#Region "Chọn 1 nhóm hoặc tất cả"
    Public Sub Load_DataSelect()
        ' Nguon dự liệu
        Try
            ' On the first load the table does not exist yet, so Clear throws and the empty Catch
            ' skips Reset.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Rows start from EVM_PersonEvaluation and reach PNT_Person through EVM_GroupDetail. An
        ' evaluation with no group match gives a NULL PersonID, so the list can hold one NULL row,
        ' and DISTINCT keeps a person listed once.
        sqlStr = "SELECT distinct  PNT_Person.PersonID ,PNT_Person.PersonCode " & _
         "FROM         PNT_Person AS PNT_Person_1 RIGHT OUTER JOIN " & _
         "                     EVM_SetEvolution RIGHT OUTER JOIN " & _
         "                     PNT_Person LEFT OUTER JOIN " & _
         "                     PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
         "                     EVM_PersonEvaluation LEFT OUTER JOIN " & _
         "                     EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON " & _
         "PNT_Person.PersonID = EVM_GroupDetail.PersonID ON  " & _
         "                     EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID" & _
         " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' Both combos share one table, so they always list the same people.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        ' Nguon dự liệu
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' CmCode_Name joins code and name with a space, e.g. code "A01" and name "X" give "A01 X".
        sqlStr = "select DISTINCT PNM_Cmb1.Cmb1ID as ID, PNM_Cmb1.Cmb1Code as cmCode, PNM_Cmb1.Cmb1NameT as cmName , PNM_Cmb1.Cmb1Code + ' ' +  PNM_Cmb1.Cmb1NameT as CmCode_Name from PNM_Cmb1"
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        ' Nguon dự liệu
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb2.Cmb2ID as ID, PNM_Cmb2.Cmb2Code as cmCode, PNM_Cmb2.Cmb2NameT as cmName , PNM_Cmb2.Cmb2Code + ' ' +  PNM_Cmb2.Cmb2NameT as CmCode_Name  from PNM_Cmb2"
        ' CM2 to CM6 are only filled into ds_Table here. No combo in this method binds to them.
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        ' Nguon dự liệu
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "sELECT DISTINCT PNM_Cmb3.Cmb3ID as ID, PNM_Cmb3.Cmb3Code as cmCode, PNM_Cmb3.Cmb3NameT as cmName , PNM_Cmb3.Cmb3Code + ' ' +  PNM_Cmb3.Cmb3NameT as CmCode_Name from PNM_Cmb3"
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        ' Nguon dự liệu
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb4.Cmb4ID as ID, PNM_Cmb4.Cmb4Code as cmCode, PNM_Cmb4.Cmb4NameT as cmName , PNM_Cmb4.Cmb4Code + ' ' +  PNM_Cmb4.Cmb4NameT as CmCode_Name  from PNM_Cmb4"
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        ' Nguon dự liệu
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT DISTINCT PNM_Cmb5.Cmb5ID as ID, PNM_Cmb5.Cmb5Code as cmCode, PNM_Cmb5.Cmb5NameT as cmName , PNM_Cmb5.Cmb5Code + ' ' +  PNM_Cmb5.Cmb5NameT as CmCode_Name  from PNM_Cmb5"
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        ' Nguon dự liệu
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT DISTINCT PNM_Cmb6.Cmb6ID as ID, PNM_Cmb6.Cmb6Code as cmCode, PNM_Cmb6.Cmb6NameT as cmName , PNM_Cmb6.Cmb6Code + ' ' +  PNM_Cmb6.Cmb6NameT as CmCode_Name from PNM_Cmb6"
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")

    End Sub
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkpl = "AKE" Then
            Try

                ' This runs on every click in the "AKE" mode. Once UserAcepttoAll exists the ALTER
                ' fails, and the empty Catch lets EvadataAKE still run, so the column must exist
                ' before EvadataAKE reads it.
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
    ''' Call this once only. Each call adds another handler, so a second call would make each click
    ''' or close-up reload the data twice.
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

    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only the four combos hooked in setOptinClick call this, so sender is always a
        ' MultiColumnCombo.
        Dim mccName As MultiColumnCombo = sender
        If chkpl = "AKE" Then
            EvadataAKE()
        Else
            Evadata()
        End If
        ' Setting Checked below raises CheckedChanged, not Click, so rdb_Click does not run a
        ' second refresh. The data has already been reloaded above, before the option changes.
        Dim ctlName As String = mccName.Name

        Select Case ctlName

            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub

#End Region
End Class
