' Builds a list of chosen people in the TAP_Emp table and, through CkSave, reports whether the
' user confirmed it. On load it wires the filter events, fills the combo source tables and creates
' an empty TAP_Emp bound to GridEX1. Radio clicks and range-combo close-ups call Load_DataOption,
' which rebuilds the Person table from the active filter and leaves out anyone already chosen.
' btt1 moves the current Person row into TAP_Emp, and Button3 removes the current TAP_Emp row. All
' tables live in the public ds_Table, so a caller can read TAP_Emp after the form closes.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX

Public Class frmSaveShift
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds every table the form binds: Person, TAP_Emp, Rdb_IDEmp, CM1 to CM6 and
    ''' TAM_SelectGroup.
    ''' </summary>
    Public ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Dim ds_DataWork As New DataSet
    Dim da_Datawork As New Mydata(adoConn, "", "")
   
    Public ckuser As Boolean
    Public userid As Integer
    ''' <summary>
    ''' Set once SetEmp has bound the employee combos, so that binding happens on the first click
    ''' only.
    ''' </summary>
    Dim ckcomboEmp As Boolean

    ''' <summary>
    ''' Reset to False on load and set to True only by Button1, so closing through Button2 or the
    ''' window leaves it False.
    ''' </summary>
    Public CkSave As Boolean
    Private Sub frmSaveShift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ckcomboEmp = False
        Call setOptinClick()
        Call Load_DataSelect()
        CkSave = False
        '*************************************
        Dim tb As New DataTable
        tb.TableName = "TAP_Emp"

        tb.Columns.Add(New DataColumn("PersonID", GetType(Double)))
        tb.Columns.Add(New DataColumn("NName", GetType(String)))
        ' Load_DataOption checks for this table and filters against it, so it must exist before
        ' the first filter event runs.
        ds_Table.Tables.Add(tb)
        Try
            ds_Table.Tables("TAP_Emp").Clear()
        Catch ex As Exception
        End Try
        GridEX1.SetDataBinding(ds_Table, "TAP_Emp")
        '*************************
    End Sub
    ''' <summary>
    ''' Called once from Load; a second call would attach each handler again, and every event would
    ''' then reload Person twice.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        '**********************
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' Picks the radio button by the control's Name string, so a renamed combo checks no radio
    ''' button but still reloads the list.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub

    ''' <summary>
    ''' Only one filter applies. If no radio is checked, strCon stays Nothing and concatenates as
    ''' empty, so all people load. Example: group value 2 with range 3 to 7 gives " and
    ''' (PNT_Person.Cmb2ID between 3 and 7) ". An empty range combo becomes 0 through Val.
    ''' </summary>
    Public Sub Load_DataOption()
        Dim strCon As String 'เลือกตามกลุ่ม
        If rdb_All.Checked = True Then
            strCon = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim((mcc_SelectGroup.Text) & "") = "" Then
                ' With no group chosen the method returns before clearing, so the current Person
                ' list stays.
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                strCon = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val((mccS_Cm1.Value & "")) & " and " & Val((mccE_Cm1.Value & "")) & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Employee codes are compared as text, and each single quote is doubled.
            strCon = " and (PNT_Person.PersonCode between '" & Trim((mccS_Emp.Text) & "").Replace("'", "''") & "' and '" & Trim((mccE_Emp.Text) & "").Replace("'", "''") & "') "
        End If

        Try
            ' On the first call Person does not exist yet, so Clear throws and the catch ignores
            ' it.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        Try
            ds_Table.Tables("TAP_OTAuto").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' People already in TAP_Emp are removed from the reloaded list so they cannot be added
        ' twice.
        sqlStr = LoginTime.sqlPersonName & LoginTime.sqlForm & LoginTime.L_Wh & "  " & strCon & "   Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables.Contains("TAP_Emp") Then
            Dim tbPerson As DataTable = ds_Table.Tables("Person")
            ' Each Person row is compared by PersonID with every TAP_Emp row. Delete only marks
            ' the row, and AcceptChanges then removes the marked rows so table indices match the
            ' grid positions btt1 relies on.
            For i As Integer = tbPerson.Rows.Count - 1 To 0 Step -1
                For Each r As DataRow In ds_Table.Tables("TAP_Emp").Rows
                    If CDbl(tbPerson.Rows(i)("PersonID")) = CDbl(r("PersonID")) Then
                        tbPerson.Rows(i).Delete()
                        Exit For
                    End If
                Next
            Next
            tbPerson.AcceptChanges()
        End If
        gexPerson.SetDataBinding(ds_Table, "Person")

    End Sub
    Public Sub SetEmp()
        If ckcomboEmp = False Then
            ' Binding is deferred until the first click on either employee combo, and that click
            ' binds both.
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub

    ''' <summary>
    ''' Each block clears its table and then reloads it. CM1 starts bound to the range combos, while
    ''' CM2 to CM6 are loaded so mcc_SelectGroup_CloseUp can swap them in.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        'Set parameter
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")


        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        'Set parameter
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        'Set parameter
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        'Set parameter
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        'Set parameter
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        'Set parameter
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        '*************************************
        Call LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub btt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt1.Click
        ' The binding position is used directly as a row index. This works only while Person rows
        ' have no pending deletions. With no rows the position is -1 and nothing happens.
        Dim position_i As Integer = Me.BindingContext.Item(ds_Table, "Person").Position
        If position_i > -1 Then

            dr = ds_Table.Tables("TAP_Emp").NewRow
            dr("PersonID") = ds_Table.Tables("Person").Rows.Item(position_i).Item("PersonID")
            ' The display text joins the code and the name with three spaces.
            dr("NName") = ds_Table.Tables("Person").Rows.Item(position_i).Item("PersonCode") & "   " & ds_Table.Tables("Person").Rows.Item(position_i).Item("NName")
            ds_Table.Tables("TAP_Emp").Rows.Add(dr)

            ds_Table.Tables("Person").Rows.Item(position_i).Delete()
            ' Removing the row from Person keeps the same person from being added twice.
            ds_Table.Tables("Person").AcceptChanges()
            
        End If

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        CkSave = True
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        
        Dim position_i As Integer = Me.BindingContext.Item(ds_Table, "TAP_Emp").Position
        If position_i > -1 Then
            ' The removed person does not return to Person until Load_DataOption runs again. By
            ' then the person is absent from TAP_Emp, so the filter keeps them.
            ds_Table.Tables("TAP_Emp").Rows.Item(position_i).Delete()
            ds_Table.Tables("TAP_Emp").AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Group value N rebinds both range combos to table "CMN", so value 3 uses CM3; tables exist
    ''' for 1 to 6. Setting Checked in code raises no Click, so Person is not reloaded until a range
    ''' combo closes. The old range texts are cleared so they are not used with the new group.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True ' กลุ่ม
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""

            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub mccS_Emp_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub
End Class
