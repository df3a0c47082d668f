' Fills a shared DataSet with lookup lists, binds them to the form's multi-column pickers, and
' sends the user's choices to one of two reload routines. Load_DataSelect empties and refills each
' named table through one data adapter, so every picker reads from ds_Table. setOptinClick
' attaches one click handler to the three option buttons and one close-up handler to the four
' pickers. Both handlers choose EvadataAKE or Evadata by the value of chkpl alone. setOptinClick
' must run before a pick or an option click can trigger any reload.
Imports System.Data.SqlClient
Imports Janus.Windows.ButtonBar
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Partial Public Class frmAddevaPL_FnPHL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds every lookup table by name (Rdb_IDEmp, CM1 to CM6 and TAM_SelectGroup), and the
    ''' pickers bind to those names, so renaming a table breaks its binding.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' One adapter over the shared connection runs every query in Load_DataSelect.
    ''' </summary>
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim LoadTableMaster As ConnLoadTableMaster
    ''' <summary>
    ''' Chooses the reload routine that both handlers call: only the exact value "AKE" selects
    ''' EvadataAKE, and any other value, including Nothing, selects Evadata.
    ''' </summary>
    Dim chkpl As String
    Dim grd_id As Double

    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents tlbMenubar As Tiger.ToolBar

    ''' <summary>
    ''' Can be called again to refresh the lists, since each table is emptied before its query runs
    ''' again.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ' On the first call this table does not exist yet, so Tables returns Nothing and Clear
            ' throws. The empty Catch swallows that, and Reset is skipped for this table.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' DISTINCT keeps one row per person even where the outer joins reach a person through
        ' several group or evaluation rows, and the rows come back sorted by PersonCode.
        sqlStr = "SELECT distinct  PNT_Person.PersonID ,PNT_Person.PersonCode " & _
"FROM         PNT_Person AS PNT_Person_1 RIGHT OUTER JOIN " & _
"                     EVM_SetEvolution RIGHT OUTER JOIN " & _
"                     PNT_Person LEFT OUTER JOIN " & _
"                     PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
"                     EVM_PersonEvaluation LEFT OUTER JOIN " & _
"                     EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON " & _
"PNT_Person.PersonID = EVM_GroupDetail.PersonID ON " & _
"                      EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
"PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID" & _
" order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' Both employee pickers bind to the same table, so they list the same rows.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' CmCode_Name joins code and name with a space, so code A1 and name X give "A1 X".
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
        ' CM2 to CM6 are filled in the same shape as CM1, but no picker is bound to them in this
        ' method.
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

        ' TAM_SelectGroup must fill its table before the binding below, which names that table.
        Call LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        Call SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
    End Sub
    ''' <summary>
    ''' The sender is not read, so every option button reloads the same way.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkpl = "AKE" Then
            Call EvadataAKE()
        Else
            Call Evadata()
        End If
    End Sub
    ''' <summary>
    ''' Each call attaches the handlers again, so calling it twice would run every reload twice per
    ''' click or pick.
    ''' </summary>
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp

        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The cast throws unless sender is a MultiColumnCombo, which holds for the four pickers
        ' wired in setOptinClick.
        Dim MC As MultiColumnCombo = CType(sender, MultiColumnCombo)
        ' The data reloads after the matching option is marked. Setting Checked raises
        ' CheckedChanged, not Click, so it does not reload a second time.
        ' This matches on the control's Name, so renaming a picker stops its option from being
        ' marked.
        Select Case CType(MC, Control).Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        ' Uses the same dispatch as rdb_Click, so a pick and an option click reload alike.
        If chkpl = "AKE" Then
            Call EvadataAKE()
        Else
            Call Evadata()
        End If
    End Sub
End Class
