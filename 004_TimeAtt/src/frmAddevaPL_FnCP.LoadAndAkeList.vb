' Loads the lookup lists and the evaluation list on this form, and handles its toolbar, export,
' tick-all and time-point rebuild buttons. On load, the site value read from TN_Icom goes into
' chkpl, which then picks EvadataAKE or Evadata at each refresh, and column 19 or 15 when ticking
' rows. Load_DataSelect fills ds_Table with the employee and Cmb1 to Cmb6 lookup tables.
' setOptinClick then hooks the radio buttons and range combos so that each change refreshes the
' list. All lists share ds_Table, and each named table is cleared before it is filled again.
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
            ' On the first call the table does not exist yet, so Tables returns Nothing and Clear
            ' throws. The empty Catch lets loading go on, and Reset is skipped in that case.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' EVM_PersonEvaluation is the kept side of the outer joins, and the columns come from the
        ' person reached through EVM_GroupDetail. A row with no match there gives NULLs, which
        ' DISTINCT folds into one row.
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
        ' Both employee combos use the same table, so they offer the same codes; EvadataAKE reads
        ' their Text as the two ends of a PersonCode range.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        ' Nguon dự liệu
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' CmCode_Name joins code and name with a space, so code A01 and name Sales show as "A01
        ' Sales".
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
        ' CM2 to CM6 are only loaded into ds_Table here; no control in this file is bound to them.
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

        ' The group picked from TAM_SelectGroup decides which CmbN column EvadataAKE filters on.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        ' Same flags as the cancel case in tlbMenubar_ButtonClick, so the form opens in the state
        ' that button returns to.
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")

    End Sub
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chkpl = "AKE" Then
            Try

                ' Runs before each AKE refresh. Once the column exists the ALTER fails and the
                ' empty Catch ignores it, so EvadataAKE can filter on UserAcepttoAll either way.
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

    Public Sub setOptinClick()
        ' Handlers are attached with AddHandler, so each call adds another copy; the load handler
        ' calls this once.
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The cast needs a MultiColumnCombo sender, and its Name decides which radio option to
        ' select.
        Dim mccName As MultiColumnCombo = sender
        ' Setting Checked below raises CheckedChanged, not Click, so rdb_Click does not run a
        ' second refresh. The data is reloaded after the option changes.
        Select Case mccName.Name

            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        If chkpl = "AKE" Then
            EvadataAKE()
        Else
            Evadata()
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Reads the site from TN_Icom (one non-empty icom row names it), fills the year and month of the
    ''' evaluation round and the range pickers, then loads the list for the site.
    ''' </summary>
    Private Sub frmAddevaPL_FnCP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' chkpl is set only when exactly one non-empty row comes back. With no rows, several rows
        ' or a failing query, it keeps whatever value it already had.
        Dim dsIcom As New DataSet
        Try
            da.GetDataset(dsIcom, "SELECT icom FROM TN_Icom  WHERE icom <>''", "Casecus", False)
            ' The column is selected as icom but read as Icom; a DataRow lookup by name ignores
            ' case when only one column matches.
            If dsIcom.Tables("Casecus").Rows.Count = 1 Then chkpl = dsIcom.Tables("Casecus").Rows(0)("Icom") & ""
        Catch ex As Exception
        End Try
        ' These lookups use da, while the other lists use da_Table. Sorting on the name descending
        ' puts the highest year and month names first.
        da.GetDataset(ds_Table, "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc ", "year1", False)
        cmbYear.SetDataBinding(ds_Table, "year1")
        da.GetDataset(ds_Table, "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc ", "mon", False)
        ccmMonth.SetDataBinding(ds_Table, "mon")
        LoadConfig()
        ' Both range ends start at today, so Button9 works on a one-day range until the user
        ' changes them.
        ccb1.Value = Now
        ccb2.Value = Now
        da.GetDataset(ds_Table, "select Cmb1ID, Cmb1Code, Cmb1NameT from PNM_Cmb1", "PNM_Cmb1", False)
        MultiColumnCombo1.SetDataBinding(ds_Table, "PNM_Cmb1")
        ' The combos must be bound before setOptinClick and the first refresh, which reads
        ' cmbYear, ccmMonth and Txtno filled above.
        Load_DataSelect()
        setOptinClick()
        If chkpl = "AKE" Then
            EvadataAKE()
        Else
            Evadata()
        End If
    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' IndexOf is zero-based, so adding 1 gives button positions: the second button (index 1)
        ' matches Case 2. Positions with no Case do nothing.
        Select Case tlbMenubar.Buttons.IndexOf(e.Button) + 1
            Case 2  '"แก้ไข"
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
            Case 5  '"ยกเลิก"
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 4  '"บันทึก"
                ' Save leaves the toolbar state as it is.
                update_p1_3()
            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' The AKE approval list: the round's evaluations the employee has accepted (UserAcepttoAll = 1),
    ''' in the range the radio buttons choose. HRProve (the approval tick, column 19) and HRReason
    ''' are what the confirm button reads back, keyed by mev_code.
    ''' </summary>
    Private Sub EvadataAKE()
        Dim strSelect As String = ""
        If rdb_Cm1.Checked = True Then
            ' Val turns each value into a number in the SQL text. Group 2 with range 3 to 7 gives
            ' " and (PNT_Person_1.Cmb2ID between 3 and 7) ".
            strSelect = " and (PNT_Person_1.Cmb" & Val(mcc_SelectGroup.Value & "") & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
        ElseIf rdb_IDEmp.Checked = True Then
            ' Codes compare as strings, so E10 falls between E1 and E9. Doubling single quotes
            ' keeps a quote inside a code from ending the literal.
            strSelect = " and (PNT_Person_1.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        ' PNT_Person_1 is the evaluated employee (PersonID), and PNT_Person is the evaluator
        ' (mev_evl), whose Email is returned. Rows are limited to the chosen month, year and round
        ' number, and a null PersonCodeEMP drops rows with no matching employee.
        Dim cmdText As String = "SELECT DISTINCT PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
            " PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVP_MainEvolution.PersonID, CAST(1 AS bit) AS pt, " & _
            " EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.fn_point1, EVP_MainEvolution.fn_point2, EVP_MainEvolution.fn_point3, EVP_MainEvolution.mev_code, " & _
            " EVM_PersonEvaluation.per1, EVM_PersonEvaluation.per2, EVM_PersonEvaluation.per3, EVP_MainEvolution.UserAcepttoAll, EVP_MainEvolution.HRProve, EVP_MainEvolution.HRReason " & _
            " FROM EVP_MainEvolution LEFT OUTER JOIN PNT_Person AS PNT_Person_1 ON EVP_MainEvolution.PersonID = PNT_Person_1.PersonID " & _
            " LEFT OUTER JOIN PNT_Person ON EVP_MainEvolution.mev_evl = PNT_Person.PersonID " & _
            " LEFT OUTER JOIN PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID " & _
            " LEFT OUTER JOIN PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
            " LEFT OUTER JOIN EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
            " LEFT OUTER JOIN EVM_GroupDetail ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND EVM_GroupDetail.set_id = EVP_MainEvolution.set_id " & _
            " LEFT OUTER JOIN EVM_PersonEvaluation ON EVM_PersonEvaluation.PersonID = EVP_MainEvolution.PersonID AND EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id " & _
            " WHERE (EVP_MainEvolution.mon_id = " & Val(ccmMonth.Value & "") & ") AND (EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "') AND (EVP_MainEvolution.yea_id = " & Val(cmbYear.Value & "") & ") " & _
            " and EVP_MainEvolution.UserAcepttoAll = 1 and PNT_Person_1.PersonCode is not null " & strSelect & " ORDER BY autoid"
        Try
            ' Guarded for the first call, when the Person table does not exist yet.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        Try
            ' If the query fails, the grid keeps its previous data source and no message is shown.
            da_Table.GetDataset(ds_Table, cmdText, "Person", False)
            GridEX4.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The OK button reloads the list for the site, as Button1 of frmAddevaPL_Fn does.</summary>
    Private Sub EvadataCP()
        ' Same choice as on load and in rdb_Click, but without the ALTER step.
        If chkpl = "AKE" Then
            EvadataAKE()
        Else
            Evadata()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the discipline and time points (EVP_TIMEPIGEON_CP) for the ccb1 to ccb2 range, for every
    ''' active person of the unit picked in MultiColumnCombo1, or of the whole company when none is picked.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Each matching person goes through CAlautotimeCP one at a time, in the order the query
        ' returns them. The message shows once after the loop, even when no rows match.
        Dim sSQl As String = "SELECT PersonID FROM PNT_Person Where ResignStatus = 1 and ChkDeletePerson = 1 and CompanyID = " & LoginTime.ID_Company
        ' Picking unit 4 appends " and Cmb1ID = 4"; an empty combo leaves the whole company.
        If Trim(MultiColumnCombo1.Value & "") <> "" Then sSQl &= " and Cmb1ID = " & Val(MultiColumnCombo1.Value & "")
        For Each dr As DataRow In LoadCpTable("CPPerson", sSQl).Rows
            CAlautotimeCP(CInt(dr("PersonID")), LoginTime.ID_Company)
        Next
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim frm As New frmExportProcess
        ' A DataTable can belong to only one DataSet, so a copy is added rather than ds_Table's
        ' own Person table.
        frm.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
        frm.gdxExport = GridEX4
        Dim cultureName As String = System.Globalization.CultureInfo.CurrentCulture.Name
        ' Only a th-TH thread is switched, so dates and numbers format under en-US while the
        ' export dialog is open.
        If cultureName = "th-TH" Then
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        End If
        frm.ShowDialog()
        ' Restores the culture by its saved name whether or not it was switched.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(cultureName)
        frm.Dispose()
    End Sub

    ''' <summary>Ticks (or clears) the approval column of every row: 19 in the AKE list, 15 otherwise.</summary>
    Private Sub เลอกทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles เลอกทงหมดToolStripMenuItem.Click
        SetAllTicks(True)
    End Sub

    Private Sub ไมเลอกทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ไมเลอกทงหมดToolStripMenuItem.Click
        SetAllTicks(False)
    End Sub

    Private Sub SetAllTicks(ByVal value As Boolean)
        ' Column 19 is HRProve, counting the query columns from Email as 0.
        Dim col As Integer = If(chkpl = "AKE", 19, 15)
        ' SetValue writes to the current row, so MoveFirst and MoveNext walk every row in turn;
        ' with no rows the loop does not run.
        GridEX4.MoveFirst()
        For row As Integer = 0 To GridEX4.RowCount - 1
            GridEX4.SetValue(col, value)
            GridEX4.MoveNext()
        Next
        ' Commits the pending edit, so the value set on the last row reaches the data source.
        GridEX4.UpdateData()
    End Sub
End Class
