' Assigns up to three persons to the evaluation group of a selected row and saves their IDs into
' EVM_PersonEvaluation columns per1, per2 and per3. On load the form reads TN_Icom to choose a
' label mode in chkpl, fills the GridEX4 list through Evadata, loads the lookup tables for the
' range filters through Load_DataSelect, wires the filter events, then tries to add the per
' columns. Selecting a grid row stores its grd_id and puts the linked person codes into TextBox1
' to TextBox3. Each box's TextChanged handler then turns its code into a name label and a person
' ID, and saving writes those three IDs for the stored grd_id. All query results share the one
' DataSet ds_Table, each under its own table name.
Imports System.Data.OleDb
Imports System.Security.Principal
Imports System.DirectoryServices
Imports System.Data.Common
Public Class frmAddevarb
    ''' <summary>
    ''' Adapter used only for the TN_Icom checks in frmAddevarb_Load; every other query goes through
    ''' da_Table.
    ''' </summary>
    Dim da As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Shared DataSet for every table on the form: Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup, Person,
    ''' Person1 to Person3 and Label3. Each loader clears its own table before refilling it, so
    ''' these names must stay distinct.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Column key that SetGroup groups GridEX4 by; each group menu handler sets it just before
    ''' calling SetGroup.
    ''' </summary>
    Dim GroupBy As String

    ''' <summary>
    ''' Fills the lookup tables behind the filter combos and binds the first ones; frmAddevarb_Load
    ''' calls it after the first Evadata. Every refill is preceded by a Clear, so a repeat call does
    ''' not append duplicate rows.
    ''' </summary>
    Public Sub Load_DataSelect()
        ' On the first call the table does not exist yet, Tables(...) returns Nothing and Clear
        ' throws; the empty Catch absorbs that, and Reset is then skipped.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Distinct person IDs and codes of people linked to evaluation groups, sorted by code,
        ' feeding the start and end employee combos for a PersonCode range filter.
        sqlStr = "SELECT distinct  PNT_Person.PersonID ,PNT_Person.PersonCode " & _
                  "FROM         PNT_Person AS PNT_Person_1 RIGHT OUTER JOIN " & _
                  "                     EVM_SetEvolution RIGHT OUTER JOIN " & _
                  "                     PNT_Person LEFT OUTER JOIN " & _
                  "                     PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                  "                     EVM_PersonEvaluation LEFT OUTER JOIN " & _
                  "                     EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON  " & _
                  "                     EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' Both range ends bind to the same table, so start and end offer the same list.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' All six CM queries alias their columns to ID, cmCode, cmName and CmCode_Name, so
        ' mcc_SelectGroup_CloseUp can rebind the range combos to any CMn table and the combos
        ' still find the same columns.
        sqlStr = "select DISTINCT PNM_Cmb1.Cmb1ID as ID, PNM_Cmb1.Cmb1Code as cmCode, PNM_Cmb1.Cmb1NameT as cmName , PNM_Cmb1.Cmb1Code + ' ' +  PNM_Cmb1.Cmb1NameT as CmCode_Name from PNM_Cmb1"
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        ' Only CM1 is bound here; CM2 to CM6 are loaded but stay unbound in ds_Table until a
        ' grouping is picked in mcc_SelectGroup.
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


        ' The TAM_SelectGroup table lists the groupings to filter on. Its selected Value later
        ' picks both the CMn lookup table and the PNT_Person.Cmb<n>ID column that Evadata filters
        ' on.
        Call LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        ' Initial toolbar state; the cancel button in tlbMenubar_ButtonClick restores this same
        ' flag pattern.
        Call SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
    End Sub

    ''' <summary>
    ''' Shared Click handler for the three filter radio buttons; any change reloads the grid.
    ''' </summary>
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Evadata()
    End Sub

    ''' <summary>
    ''' Wires the filter events by hand; it runs at the end of frmAddevarb_Load, after the first
    ''' Evadata and Load_DataSelect.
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

    ''' <summary>
    ''' A closed range combo checks the radio button for its filter kind before reloading, so
    ''' picking a value applies that filter. Example: closing mccS_Emp checks rdb_IDEmp, and Evadata
    ''' then filters by PersonCode.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Evadata()
    End Sub

    ''' <summary>
    ''' Rebuilds the GridEX4 list of evaluation rows. Both queries keep only rows whose evaluation
    ''' set has a name and whose set_unup is not 1, and they sort by autoid, which is the code
    ''' followed by the names.
    ''' </summary>
    Private Sub Evadata()
        Dim strOption As String, sql As String
        If rdb_All.Checked Then
            ' Same columns and joins as the filtered query below, but with no filter slot.
            sql = "SELECT DISTINCT         PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                  "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                  "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, EVM_PersonEvaluation.PersonID, CAST(1 AS bit)  " & _
                  "                     AS pt FROM         EVM_PersonEvaluation LEFT OUTER JOIN "

            sql = sql & "                     EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                  "                     PNT_PersonDetail RIGHT OUTER JOIN " & _
                  "                     PNM_Cmb3 RIGHT OUTER JOIN " & _
                  "                     PNM_Cmb4 RIGHT OUTER JOIN " & _
                 "                    PNT_Person LEFT OUTER JOIN " & _
                  "                     PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                  "                     PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON  " & _
                  "                     PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                  "                     PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID LEFT OUTER JOIN " & _
                  "                     PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID ON PNT_PersonDetail.PersonID = PNT_Person.PersonID ON  " & _
                  "                     EVM_GroupDetail.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                  "                    EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                  "                     PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID where EVM_SetEvolution.set_name is not null and  EVM_SetEvolution.set_unup  <> 1 ORDER BY autoid"
        Else
            ' Cm1 filter example: grouping 3 with start 2 and end 5 gives " and (PNT_Person.Cmb3ID
            ' between 2 and 5) ". Val turns an empty combo into 0.
            If rdb_Cm1.Checked Then
                strOption = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            ElseIf rdb_IDEmp.Checked Then
                ' Codes are compared as text, so the range follows string order; apostrophes are
                ' doubled so the codes stay inside the SQL quotes.
                strOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
            End If
            ' Both filters test PNT_Person, which is reached through EVM_GroupDetail, not
            ' PNT_Person_1, the evaluation's own PersonID. If neither option is checked, strOption
            ' stays Nothing, joins as empty text, and the result matches the unfiltered query.
            sql = "SELECT DISTINCT       PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                  "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                  "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, EVM_PersonEvaluation.PersonID, CAST(1 AS bit)  " & _
                  "                     AS pt FROM         EVM_PersonEvaluation LEFT OUTER JOIN " & _
                  "                     EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                  "                     PNT_PersonDetail RIGHT OUTER JOIN " & _
                  "                     PNM_Cmb3 RIGHT OUTER JOIN " & _
                  "                     PNM_Cmb4 RIGHT OUTER JOIN " & _
                  "                    PNT_Person LEFT OUTER JOIN " & _
                  "                     PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                  "                     PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON  " & _
                  "                     PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                  "                     PNM_Cmb2 ON PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID LEFT OUTER JOIN " & _
                  "                     PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID ON PNT_PersonDetail.PersonID = PNT_Person.PersonID ON  " & _
                  "                     EVM_GroupDetail.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
                  "                    EVM_SetEvolution ON EVM_GroupDetail.set_id = EVM_SetEvolution.set_id LEFT OUTER JOIN " & _
                  "                     PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID  where EVM_SetEvolution.set_name is not null " & strOption & "  and  EVM_SetEvolution.set_unup  <> 1 ORDER BY autoid"
        End If
        ' The grid shows this same table, so clearing it first means a failed query below leaves
        ' the grid empty instead of showing the previous rows.
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try

        Try
            da_Table.GetDataset(ds_Table, sql, "Person", False)
            GridEX4.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception
        End Try
    End Sub
    Public ds_ As New DataSet
    Public ck(20) As Boolean
    Dim S_W(30, 3) As String
    ''' <summary>
    ''' Label mode set in frmAddevarb_Load: "PL", "NC" or Nothing. The TextChanged and
    ''' SelectionChanged handlers pick their label wording from it.
    ''' </summary>
    Dim chkpl As String
    ''' <summary>
    ''' Person IDs resolved from TextBox1 to TextBox3 by their TextChanged handlers; 0 means no
    ''' person. update_p1_3 writes them as per1 to per3.
    ''' </summary>
    Dim per1 As Double
    Dim per2 As Double
    Dim per3 As Double
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' chkpl is settled first so that later label wording matches the mode. Evadata runs before
    ''' Load_DataSelect binds the combos and before setOptinClick wires the events, so the first
    ''' grid load uses whichever radio button starts checked.
    ''' </summary>
    Private Sub frmAddevarb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DSall As New DataSet
        ' Any single non-empty icom row sets chkpl to "PL" whatever its value, but the labels
        ' change only when that value is "PL". Zero rows or several rows set chkpl to Nothing.
        Dim sql = "SELECT icom FROM TN_Icom  WHERE icom <>''"
        Try
            DSall.Tables("Casecus").Clear()
        Catch ex As Exception
        End Try
        Try
            da.GetDataset(DSall, sql, "Casecus", False)
            If DSall.Tables("Casecus").Rows.Count = 1 Then
                chkpl = "PL"
                Select Case DSall.Tables("Casecus").Rows(0)("Icom")
                    Case "PL"
                        GroupBox2.Text = "ผู้ประเมิน"
                        Label4.Text = "ผู้ประเมินลำดับที่1"
                        Label5.Text = "ผู้ประเมินลำดับที่2"
                        Label6.Text = "ผู้ประเมินลำดับที่3"
                End Select
            Else
                chkpl = Nothing
            End If

        Catch ex As Exception

        End Try

        ' The Casecus table is cleared and reused, so DSall holds only the result of this second
        ' query.
        sql = "SELECT icom FROM TN_Icom  WHERE icom = 'NC'"
        Try
            DSall.Tables("Casecus").Clear()
        Catch ex As Exception
        End Try
        Try
            da.GetDataset(DSall, sql, "Casecus", False)
            ' Runs after the PL check; sets chkpl to "NC" when found, and otherwise keeps a "PL" result.
            If DSall.Tables("Casecus").Rows.Count = 1 Then
                chkpl = "NC"
                Select Case DSall.Tables("Casecus").Rows(0)("Icom")
                    Case "NC"
                        GroupBox2.Text = "ผู้ประเมิน"
                        Label4.Text = "ผู้ประเมินลำดับที่1"
                        Label5.Text = "ผู้ประเมินลำดับที่2"
                        Label6.Text = "ผู้ประเมินลำดับที่3"
                End Select
            ElseIf chkpl <> "PL" Then
                chkpl = Nothing
            End If

        Catch ex As Exception

        End Try


        Call Evadata()
        Call Load_DataSelect()
        setOptinClick()

        Try
            ' Tries to add per1, per3 and per2 one at a time. Each ALTER has its own Try, so a
            ' failure on one, such as a column that already exists, does not stop the others.
            cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation Add per1 numeric  (18)   NULL"
            cExecute.sqlStr = cmdsqlStr
            Call cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation Add per3  numeric (18)  NULL"
            cExecute.sqlStr = cmdsqlStr
            Call cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            cmdsqlStr = " ALTER TABLE  EVM_PersonEvaluation Add per2  numeric (18)  NULL"
            cExecute.sqlStr = cmdsqlStr
            Call cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Buttons are matched by 1-based position: 2 edits, 4 saves, 5 cancels and 13 closes. The edit
    ''' case passes True in the fourth and fifth flags, the same positions as the save and cancel
    ''' buttons. Cancel restores the pattern set in Load_DataSelect.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case tlbMenubar.Buttons.IndexOf(e.Button) + 1
            Case 2  '"แก้ไข"
                Call SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
            Case 5  '"ยกเลิก"
                Call SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 4  '"บันทึก"
                update_p1_3()
            Case 13
                Me.Close()

        End Select
    End Sub
    ''' <summary>
    ''' Adds one group on the column named by GroupBy. Groups are added and never replaced, so each
    ''' menu pick nests under the earlier ones until ClearToolStripMenuItem_Click empties the list.
    ''' </summary>
    Private Sub SetGroup()
        ' Create new group and add it to GridEX
        Dim group As New Janus.Windows.GridEX.GridEXGroup
        group.Column = GridEX4.RootTable.Columns(GroupBy)
        group.GroupPrefix = "" 'คำนำหน้ากลุ่ม
        GridEX4.RootTable.Groups.Add(group)
    End Sub

    Private Sub GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GToolStripMenuItem.Click
        ' Column3, Column1 and Column5 are keys in the grid's own column set, while autoid matches
        ' the alias in the Evadata query.
        GroupBy = "Column3"
        SetGroup()
        GridEX4.Refetch()
        GridEX4.Refresh()
    End Sub

    Private Sub GroupByผประเมนToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupByผประเมนToolStripMenuItem.Click
        GroupBy = "autoid"
        SetGroup()
        GridEX4.Refetch()
        GridEX4.Refresh()
    End Sub

    Private Sub GroupByผถกประเมนToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupByผถกประเมนToolStripMenuItem.Click
        GroupBy = "Column1"
        SetGroup()
        GridEX4.Refetch()
        GridEX4.Refresh()
    End Sub

    Private Sub GroupByผToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupByผToolStripMenuItem.Click
        GroupBy = "Column5"
        SetGroup()
        GridEX4.Refetch()
        GridEX4.Refresh()
    End Sub

    ''' <summary>
    ''' Removes every grouping added by SetGroup and refetches the rows.
    ''' </summary>
    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click
        GridEX4.RootTable.Groups.Clear()
        GridEX4.Refetch()
    End Sub

    ''' <summary>
    ''' Looks up the typed PersonCode and shows that person's code and name in Label4. It runs on
    ''' each keystroke and also when GridEX4_SelectionChanged fills the box, so per1 follows the
    ''' current text.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim sql As String
        per1 = 0
        ' per1 is reset above, so an unknown code leaves it at 0. Rows(0) then throws and the
        ' Catch clears the label.
        sql = "SELECT DISTINCT    personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & Replace(TextBox1.Text, "'", "''") & "'"
        Try
            ds_Table.Tables("Person1").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sql, "Person1", False)
            ' PL and NC give the same wording and any other mode uses a different prefix; all
            ' three branches store the same personid.
            If chkpl = "PL" Then
                Label4.Text = "ผู้ประเมินลำดับ 1 คือ " & ds_Table.Tables("Person1").Rows(0)("aname") & " "
                per1 = ds_Table.Tables("Person1").Rows(0)("personid")
            ElseIf chkpl = "NC" Then
                Label4.Text = "ผู้ประเมินลำดับ 1 คือ " & ds_Table.Tables("Person1").Rows(0)("aname") & " "
                per1 = ds_Table.Tables("Person1").Rows(0)("personid")
            Else
                Label4.Text = "ผู้ดูผลการประเมิน1" & " คือ " & ds_Table.Tables("Person1").Rows(0)("aname") & " "
                per1 = ds_Table.Tables("Person1").Rows(0)("personid")
            End If
        Catch ex As Exception
            Label4.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Same lookup as TextBox1_TextChanged for the second slot: an unknown or empty code leaves
    ''' per2 at 0 and empties Label5.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim sql As String
        per2 = 0
        sql = "SELECT DISTINCT    personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & Replace(TextBox2.Text, "'", "''") & "'"
        Try
            ds_Table.Tables("Person2").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sql, "Person2", False)
            If chkpl = "PL" Then
                Label5.Text = "ผู้ประเมินลำดับ 2 คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")
            ElseIf chkpl = "NC" Then
                Label5.Text = "ผู้ประเมินลำดับ 2 คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")
            Else
                Label5.Text = "ผู้ดูผลการประเมิน2" & " คือ " & ds_Table.Tables("Person2").Rows(0)("aname") & " "
                per2 = ds_Table.Tables("Person2").Rows(0)("personid")
            End If
        Catch ex As Exception
            Label5.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup for the third slot, driving per3 and Label6.
    ''' </summary>
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Dim sql As String
        per3 = 0
        sql = "SELECT DISTINCT   personid,    PersonCode +' '+ fnamet+' '+ lnamet as aname from PNT_Person where PersonCode =  '" & Replace(TextBox3.Text, "'", "''") & "'"
        Try
            ds_Table.Tables("Person3").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sql, "Person3", False)
            If chkpl = "PL" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")
            ElseIf chkpl = "NC" Then
                Label6.Text = "ผู้ประเมินลำดับ 3 คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")
            Else
                Label6.Text = "ผู้ดูผลการประเมิน3" & " คือ " & ds_Table.Tables("Person3").Rows(0)("aname") & " "
                per3 = ds_Table.Tables("Person3").Rows(0)("personid")
            End If

        Catch ex As Exception
            Label6.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Saves the three slots for the grd_id of the last selected grid row; before any selection
    ''' grd_id is 0. An empty box forces its slot to 0 even if an earlier lookup set it. Example:
    ''' per1 = 15 with the other boxes blank and grd_id 7 gives "update EVM_PersonEvaluation set
    ''' per1 = 15, per2 = 0, per3 = 0 where grd_id = 7", which updates every row that carries that
    ''' grd_id.
    ''' </summary>
    Private Sub update_p1_3()
        If TextBox1.Text = "" Then
            per1 = 0
        End If
        If TextBox2.Text = "" Then
            per2 = 0
        End If
        If TextBox3.Text = "" Then
            per3 = 0
        End If
        Try

            cmdsqlStr = " update EVM_PersonEvaluation set per1 = " & per1 & ",  per2 = " & per2 & ", per3 = " & per3 & "  where grd_id = " & grd_id & " "
            cExecute.sqlStr = cmdsqlStr
            Call cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            ' Success is reported once ExecuteNonQuery returns, with no check on how many rows
            ' matched.
            MsgBox("บันทึกสำเร็จ")
        Catch ex As Exception
            MsgBox("ไม่สามารถบันทึกได้")
        End Try


    End Sub
    ''' <summary>
    ''' Picking a grouping checks the Cm1 radio and rebinds both range combos to the matching CMn
    ''' table; for example, value 4 binds CM4. Texts and bindings are cleared first, so no value
    ''' from the previous grouping survives. The grid is not reloaded here; that happens when a
    ''' range combo closes.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If
    End Sub

    ''' <summary>
    ''' Group ID of the selected grid row; GridEX4_SelectionChanged sets it and update_p1_3 reads
    ''' it.
    ''' </summary>
    Dim grd_id As Double
    ''' <summary>
    ''' Reads grd_id from column index 6 of the current row and loads the three linked persons into
    ''' Label3. It then puts their codes into TextBox1 to TextBox3, which fires the lookups that
    ''' refresh per1 to per3 and the labels.
    ''' </summary>
    Private Sub GridEX4_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX4.SelectionChanged

        grd_id = GridEX4.GetValue(6)

        Dim sql As String
        ' per1, per2 and per3 are each LEFT JOINed to their own PNT_Person alias, so an empty slot
        ' gives DBNull in its columns instead of dropping the row.
        sql = "SELECT  distinct  PNT_Person_1.PersonCode as PersonCode1 ,   PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT  + ' ' + PNT_Person_1.LnameT AS per11 , PNT_Person_1.PersonID,  PNT_Person_2.PersonCode as PersonCode2 ,   PNT_Person_2.PersonCode + ' ' + PNT_Person_2.FnameT  + ' ' + PNT_Person_2.LnameT AS per22 , PNT_Person_2.PersonID as PersonID2, PNT_Person_3.PersonCode as PersonCode3 ,   PNT_Person_3.PersonCode + ' ' + PNT_Person_3.FnameT  + ' ' + PNT_Person_3.LnameT AS per33 , PNT_Person_3.PersonID as PersonID3 " & _
        "FROM         EVM_PersonEvaluation INNER JOIN " & _
        "                     PNT_Person ON EVM_PersonEvaluation.PersonID = PNT_Person.PersonID LEFT OUTER JOIN " & _
        "                     PNT_Person AS PNT_Person_2 ON EVM_PersonEvaluation.per2 = PNT_Person_2.PersonID LEFT OUTER JOIN " & _
        "                     PNT_Person AS PNT_Person_3 ON EVM_PersonEvaluation.per3 = PNT_Person_3.PersonID LEFT OUTER JOIN " & _
        "                     PNT_Person AS PNT_Person_1 ON EVM_PersonEvaluation.per1 = PNT_Person_1.PersonID where grd_id  =  '" & grd_id & "'"
        Try
            ds_Table.Tables("Label3").Clear()
        Catch ex As Exception
        End Try
        Try
            da_Table.GetDataset(ds_Table, sql, "Label3", False)

        Catch ex As Exception
        End Try
        ' Blanking the boxes first fires each TextChanged and resets per1 to per3 to 0, so a row
        ' with no assignments cannot keep the previous row's persons. If several rows come back,
        ' the codes of the last row stay.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        If chkpl = "PL" Then
            For Each dr As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    ' A DBNull code from the LEFT JOIN makes this comparison throw, and the Catch
                    ' then does the same reset as the Else branch.
                    If dr("PersonCode1") <> "" Then
                        TextBox1.Text = dr("PersonCode1")
                    Else
                        Label4.Text = "ผู้ประเมินลำดับ 1" & " คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "ผู้ประเมินลำดับ 1" & " คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If dr("PersonCode2") <> "" Then
                        TextBox2.Text = dr("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ประเมินลำดับ 2" & " คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ประเมินลำดับ 2" & " คือ "
                End Try
                Try
                    If dr("PersonCode3") <> "" Then
                        TextBox3.Text = dr("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3" & " คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3" & " คือ "
                    TextBox3.Text = ""
                End Try

            Next
        ElseIf chkpl = "NC" Then
            ' Same handling as the PL branch, with the same label wording.
            For Each dr As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If dr("PersonCode1") <> "" Then
                        TextBox1.Text = dr("PersonCode1")
                    Else
                        Label4.Text = "ผู้ประเมินลำดับ 1" & " คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "ผู้ประเมินลำดับ 1" & " คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If dr("PersonCode2") <> "" Then
                        TextBox2.Text = dr("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ประเมินลำดับ 2" & " คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ประเมินลำดับ 2" & " คือ "
                End Try
                Try
                    If dr("PersonCode3") <> "" Then
                        TextBox3.Text = dr("PersonCode3")
                    Else
                        Label6.Text = "ผู้ประเมินลำดับ 3" & " คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ประเมินลำดับ 3" & " คือ "
                    TextBox3.Text = ""
                End Try

            Next

        Else

            ' Same handling again, but the labels use the prefix for any mode other than PL and
            ' NC.
            For Each dr As DataRow In ds_Table.Tables("Label3").Rows
                Try
                    If dr("PersonCode1") <> "" Then
                        TextBox1.Text = dr("PersonCode1")
                    Else
                        Label4.Text = "ผู้ดูผลการประเมิน1" & " คือ "
                        TextBox1.Text = ""
                    End If
                Catch ex As Exception
                    Label4.Text = "ผู้ดูผลการประเมิน1" & " คือ "
                    TextBox1.Text = ""
                End Try
                Try
                    If dr("PersonCode2") <> "" Then
                        TextBox2.Text = dr("PersonCode2")
                    Else
                        TextBox2.Text = ""
                        Label5.Text = "ผู้ดูผลการประเมิน2" & " คือ "
                    End If
                Catch ex As Exception
                    TextBox2.Text = ""
                    Label5.Text = "ผู้ดูผลการประเมิน2" & " คือ "
                End Try
                Try
                    If dr("PersonCode3") <> "" Then
                        TextBox3.Text = dr("PersonCode3")
                    Else
                        Label6.Text = "ผู้ดูผลการประเมิน3" & " คือ "
                        TextBox3.Text = ""
                    End If
                Catch ex As Exception
                    Label6.Text = "ผู้ดูผลการประเมิน3" & " คือ "
                    TextBox3.Text = ""
                End Try
            Next
        End If

    End Sub


End Class
