' Saves one month's service results to three database tables, totals each person's budget from the
' daily columns, and handles the form's selection filters, grid layouts and exports. Cal_sumEmp
' fills TotalBudgetLorbetor on the Service rows first and then builds the ServicePerson totals
' from them, so it has to run before SaveToDB copies those tables. SaveToDB replaces the chosen
' year and month in each table in turn: it deletes the old rows, then bulk copies the in-memory
' table of the same name from ds_Table. Load_DataSelect fills the lookup tables that the combo and
' group handlers later bind to. Most selection changes end in Load_person_Show.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX

Partial Public Class frmCalService_3
    Inherits System.Windows.Forms.Form

#Region "View"
#End Region

    ''' <summary>
    ''' The delete keys on the form's year and month, while the copied rows carry their own Y_ and
    ''' M_ columns. The tables in ds_Table must therefore have been built for the same period, or
    ''' old rows stay and others are added.
    ''' </summary>
    Public Sub SaveToDB()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Each month is replaced: its rows are deleted, committed in their own transaction,
            ' and only then bulk copied. The bulk copy is not part of that transaction. If the
            ' delete fails, it is rolled back, the error is shown and nothing is copied. Only
            ' CompanyId 0 rows of the chosen year and month are removed.
            cmdsqlStr = " delete  from  TAP_Service_Branch" _
           & " Where CompanyId  =0 and  Y_  =" & ccmYear.Value.Year & _
           "  and M_=" & mccMonth.Value
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' All three bulk copies share one connection, which the Using block closes even when an
        ' Exit Sub leaves early. Bulk copy errors are not caught in this method, so they reach the
        ' caller and the later tables are left as they were.
        Dim bulkCopy As SqlBulkCopy
        Using connection As New SqlConnection(sqlcon)
        connection.Open()
        bulkCopy = New SqlBulkCopy(connection)
        ' Rows are sent in batches of 1000. NotifyAfter only takes effect through a SqlRowsCopied
        ' handler, and none is attached in this method.
        bulkCopy.BatchSize = 1000
        bulkCopy.NotifyAfter = 10000
        bulkCopy.DestinationTableName = "TAP_Service_Branch"
        ' Mappings pair source and destination columns by name. Together with the 62 daily D/B
        ' columns below, this table gets 70 mappings, and every mapped source column must exist in
        ' the Service table.
        bulkCopy.ColumnMappings.Add("PersonId", "PersonId")
        bulkCopy.ColumnMappings.Add("GroupID", "GroupID")
        bulkCopy.ColumnMappings.Add("Y_", "Y_")
        bulkCopy.ColumnMappings.Add("M_", "M_")
        bulkCopy.ColumnMappings.Add("CMBID", "CMBID")
        bulkCopy.ColumnMappings.Add("TotalBudgetLorbetor", "TotalBudgetLorbetor")
        bulkCopy.ColumnMappings.Add("CompanyId", "CompanyId")
        bulkCopy.ColumnMappings.Add("CMBName", "CMBName")

        ' Each day of a 31-day month gets a D and a B column. For example, i = 5 maps D5 and B5.
        For i As Int32 = 1 To 31
            bulkCopy.ColumnMappings.Add("D" & i, "D" & i)
            bulkCopy.ColumnMappings.Add("B" & i, "B" & i)
        Next i
        bulkCopy.WriteToServer(ds_Table.Tables("Service"))
        bulkCopy.Close()

        Try
            ' This delete runs only after TAP_Service_Branch has already been written. If it
            ' fails, that first table keeps its new rows while this table and the person table
            ' keep their old ones.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " delete  from  TAP_Service_BranchSUM" _
           & " Where CompanyId  =0 and  Y_  =" & ccmYear.Value.Year & _
           "  and M_=" & mccMonth.Value
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        bulkCopy = New SqlBulkCopy(connection)
        bulkCopy.BatchSize = 1000
        bulkCopy.NotifyAfter = 10000
        bulkCopy.DestinationTableName = "TAP_Service_BranchSUM"

        ' These 11 mappings plus the 62 daily columns give 73 mappings from the ServiceBranch
        ' table.
        bulkCopy.ColumnMappings.Add("CompanyId", "CompanyId")
        bulkCopy.ColumnMappings.Add("CMBID", "CMBID")
        bulkCopy.ColumnMappings.Add("GroupID", "GroupID")
        bulkCopy.ColumnMappings.Add("Y_", "Y_")
        bulkCopy.ColumnMappings.Add("M_", "M_")
        bulkCopy.ColumnMappings.Add("CMBName", "CMBName")
        bulkCopy.ColumnMappings.Add("GroupName", "GroupName")
        bulkCopy.ColumnMappings.Add("TotalBudget", "TotalBudget")
        bulkCopy.ColumnMappings.Add("TotalDay", "TotalDay")
        bulkCopy.ColumnMappings.Add("DayLorbetor", "DayLorbetor")
        bulkCopy.ColumnMappings.Add("TotalBudgetLorbetor", "TotalBudgetLorbetor")

        For i As Int32 = 1 To 31
            bulkCopy.ColumnMappings.Add("D" & i, "D" & i)
            bulkCopy.ColumnMappings.Add("B" & i, "B" & i)
        Next i

        bulkCopy.WriteToServer(ds_Table.Tables("ServiceBranch"))
        bulkCopy.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The person table is the last one replaced. Its 7 mappings carry no daily columns,
            ' only the rounded totals that Cal_sumEmp wrote.
            cmdsqlStr = " delete  from  TAP_Service_BranchPerson" _
           & " Where CompanyId  =0 and  Y_  =" & ccmYear.Value.Year & _
           "  and M_=" & mccMonth.Value
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        bulkCopy = New SqlBulkCopy(connection)
        bulkCopy.BatchSize = 1000
        bulkCopy.NotifyAfter = 10000
        bulkCopy.DestinationTableName = "TAP_Service_BranchPerson"

        bulkCopy.ColumnMappings.Add("CompanyId", "CompanyId")
        bulkCopy.ColumnMappings.Add("PersonId", "PersonId")
        bulkCopy.ColumnMappings.Add("Y_", "Y_")
        bulkCopy.ColumnMappings.Add("M_", "M_")
        bulkCopy.ColumnMappings.Add("JG", "JG")
        bulkCopy.ColumnMappings.Add("GroupID", "GroupID")
        bulkCopy.ColumnMappings.Add("TotalBudgetLorbetor", "TotalBudgetLorbetor")

        bulkCopy.WriteToServer(ds_Table.Tables("ServicePerson"))
        bulkCopy.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Runs in two passes: the first puts each Service row's daily budget sum into
    ''' TotalBudgetLorbetor, and the second rebuilds each ServicePerson total from those sums.
    ''' Reordering the passes would make the person totals read stale values.
    ''' </summary>
    Public Sub Cal_sumEmp()
        Dim r As DataRow
        M_Num.ckTE()
        Dim tt As Long() = {0, 0, 0}

        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True
        ' tt(0) holds the row count and tt(1) the rows done. With no rows the loop body never
        ' runs, so the division by tt(0) never meets zero.
        tt(0) = ds_Table.Tables("Service").Rows.Count
        For Each r In ds_Table.Tables("Service").Rows()
            tt(1) = tt(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The bar moves only on rows whose count is not a multiple of 10. With 200 rows,
                ' row 50 is skipped and row 51 sets Int(51 / 200 * 100) = 25.
                If tt(1) Mod 10 <> 0 Then
                    XtraProgressBar1.BarValue = Int(tt(1) / tt(0) * 100)
                End If
            End If
            ' Keeps the form repainting and responsive during the loop, which also lets other
            ' events run before it finishes.
            Application.DoEvents()

            For i As Int32 = 1 To 31
                ' Adds B1..B31 onto the value already in TotalBudgetLorbetor, so the column must start
                ' blank or 0, and a second run on the same rows doubles it. Val(x & "") turns
                ' DBNull into 0.
                r("TotalBudgetLorbetor") = Val(r("TotalBudgetLorbetor") & "") + Val(r("B" & i) & "")

            Next i
        Next

        tt(0) = 0
        tt(1) = 0
        tt(2) = 0

        XtraProgressBar1.BarValue = 0
        tt(0) = ds_Table.Tables("ServicePerson").Rows.Count
        For Each r In ds_Table.Tables("ServicePerson").Rows()
            ' The reset to 0 makes the second pass repeatable, unlike the first pass, which adds
            ' onto the existing value.
            r("TotalBudgetLorbetor") = 0
            tt(1) = tt(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If tt(1) Mod 10 <> 0 Then
                    XtraProgressBar1.BarValue = Int(tt(1) / tt(0) * 100)
                End If
            End If
            Application.DoEvents()

            Dim mDV As DataView
            mDV = New DataView(ds_Table.Tables("Service"))
            ' Only this person's Service rows with a positive total are added. For example, rows
            ' of 3.25 and 1.50 add up to 4.75, which the rounding step below turns into 5.
            mDV.RowFilter = "PersonID=" & r("PersonID") & " and TotalBudgetLorbetor >0 "
            For i As Int32 = 0 To mDV.Count - 1
                r("TotalBudgetLorbetor") += Val(mDV(i)("TotalBudgetLorbetor") & "")
            Next
            r("TotalBudgetLorbetor") = Cut_0_49_0_50(Val(r("TotalBudgetLorbetor") & ""))
        Next

        xgp1.Visible = False
        xgp2.Visible = False


        ' Binding happens after both passes, so the grid shows the finished totals.
        grdEmp.SetDataBinding(ds_Table, "ServicePerson")
    End Sub
    ''' <summary>
    ''' Rounds to a whole number on the hundredths digit: 12.49 gives 12 and 12.50 gives 13.
    ''' Hundredths between 49 and 50, such as 12.495 (hundredths = 49.5), also round up. If CLng overflows,
    ''' the Catch leaves the result at its default, so the function returns 0.
    ''' </summary>
    Public Function Cut_0_49_0_50(ByVal caseB As Double) As Double
        Dim _Cut_0_49_0_50 As Double
        Dim wholePart As Double
        Dim hundredths As Double
        Try
            ' Fix cuts toward zero and \ is integer division. For 12.49, Fix(1249) = 1249 and 1249
            ' \ 100 = 12. CLng is the step that can overflow for very large inputs.
            wholePart = CLng(Fix(caseB * 100)) \ 100
            ' Mod keeps the fraction, so 12.495 gives 49.5 here. A negative input gives a negative
            ' remainder and takes the Else branch: -12.30 gives -30 and returns -11.
            hundredths = (caseB * 100) Mod 100
            If hundredths >= 0 And hundredths <= 49 Then
                _Cut_0_49_0_50 = wholePart
            Else
                _Cut_0_49_0_50 = wholePart + 1
            End If
        Catch ex As Exception
            _Cut_0_49_0_50 = _Cut_0_49_0_50
        End Try
        Return _Cut_0_49_0_50
    End Function
    ''' <summary>
    ''' Each lookup table is cleared before it is refilled, so repeated calls do not pile up rows.
    ''' On the first call the named table does not exist yet, so Tables returns Nothing, the Clear
    ''' throws, and the empty Catch ignores it.
    ''' </summary>
    Public Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & _
                    " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & _
                    " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Only CM1 is bound here. CM2 to CM6 are loaded so that mcc_SelectGroup_CloseUp can rebind
        ' the same two combos to any of them by number.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & _
                    " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & _
                    " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & _
                    " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & _
                    " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & _
                    " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' The group list drives which CM table the range combos show.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' Each call adds another handler, so calling this twice runs mcc_CloseUp twice per close.
    ''' These combos also have Handles clauses that call Load_person_Show.
    ''' </summary>
    Public Sub setOptinClick()
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mccSS As Janus.Windows.GridEX.EditControls.MultiColumnCombo

        mccSS = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)

        ' Checking a radio raises its CheckedChanged, which calls Load_person_Show again if the
        ' radio was not already checked.
        Select Case mccSS.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Checking rdb_Cm1 first may already reload the person view through its CheckedChanged. An
    ''' empty selection stops after that.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            ' Value 101 switches both range combos to the Position table and returns without
            ' calling Load_person_Show. Any other positive value picks a CM table by number, for
            ' example 3 binds CM3. A value of 0 or less keeps the current binding.
            If mcc_SelectGroup.Value = 101 Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                ' The old bindings are cleared and the text emptied so that no start or end code
                ' from the previous table stays selected.
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "Position")
                mccE_Cm1.SetDataBinding(ds_Table, "Position")
                Exit Sub
            Else
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If
        End If
        Load_person_Show()
    End Sub

    Private Sub txtEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub

    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
        rdb_IDEmp.Checked = True
    End Sub
    ''' <summary>
    ''' Binds the employee combos only on first use, with ckcomboEmp recording that it is done, so
    ''' Rdb_IDEmp must already be loaded by Load_DataSelect.
    ''' </summary>
    Public Sub SetEmp()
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

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fr As New frmSetWorkCenter
        fr.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fr As New frmImportServiceFu
        fr.ShowDialog()
    End Sub
    ''' <summary>
    ''' Removes this form's saved layout file from the Layout folder. Errors such as a missing file
    ''' are ignored.
    ''' </summary>
    Public Sub DELGX()
        Try
            Kill(Application.StartupPath & "\Layout\" & Me.Name)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub T1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1.Click
        EXGrid.SaveLayout(grd_Detail, Me.Name)
    End Sub

    Private Sub T2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2.Click
        DELGX()
    End Sub

    ''' <summary>
    ''' After the dialog closes, LoadGx reapplies the column settings file for this form's name.
    ''' </summary>
    Private Sub T3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T3.Click

        Dim fr As New frmShowGridAfDay
        fr.Gx = grd_Detail
        fr.Fromname = Me.Name
        fr.ShowDialog()
        LoadGx()
    End Sub
    ''' <summary>
    ''' Each line of the file is read as column,visible,format. Because commas separate the fields,
    ''' a format holding # stores its commas as |. For example, "Amount,True,#|##0.00" shows Amount
    ''' with format "#,##0.00".
    ''' </summary>
    Public Sub LoadGx()
        Try
            Using fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\GX" & Me.Name & ".txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(fs)
            Do While sr.Peek > -1
                Dim parts() As String
                parts = Split(sr.ReadLine, ",", , CompareMethod.Binary)
                ' A missing file, an unknown column name, a bad Boolean, or a line with fewer than
                ' three fields throws to the outer Catch. Loading then stops at that line, and the
                ' lines before it stay applied.
                grd_Detail.Tables(0).Columns(parts(0)).Visible = CBool(parts(1))

                If parts(2).Trim <> "" Then
                    ' A format the grid rejects is skipped for that column only, and the remaining
                    ' lines still load.
                    Try
                        If InStr(parts(2), "#") > 0 Then
                            parts(2) = parts(2).Replace("|", ",")
                        End If
                        grd_Detail.Tables(0).Columns(parts(0)).FormatString = parts(2)
                    Catch ex As Exception

                    End Try
                End If
            Loop
            sr.Close()
            fs.Close()
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like LoadGx but for grdEmp, using the file name with the _grdEmp suffix that
    ''' ToolStripMenuItem3 passes to the dialog.
    ''' </summary>
    Public Sub LoadGxEmp()
        Try
            Using fs As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\GX" & Me.Name & "_grdEmp.txt", IO.FileMode.Open, IO.FileAccess.Read)
            Dim sr As New System.IO.StreamReader(fs)
            Do While sr.Peek > -1
                Dim parts() As String
                parts = Split(sr.ReadLine, ",", , CompareMethod.Binary)
                grdEmp.Tables(0).Columns(parts(0)).Visible = CBool(parts(1))

                If parts(2).Trim <> "" Then
                    Try
                        If InStr(parts(2), "#") > 0 Then
                            parts(2) = parts(2).Replace("|", ",")
                        End If
                        grdEmp.Tables(0).Columns(parts(0)).FormatString = parts(2)
                    Catch ex As Exception

                    End Try
                End If
            Loop
            sr.Close()
            fs.Close()
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        EXGrid.SaveLayout(grdEmp, Me.Name & "_grdEmp")
    End Sub

    ''' <summary>
    ''' Deletes the grdEmp layout saved by ToolStripMenuItem1 under the same _grdEmp name, and
    ''' ignores errors.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Kill(Application.StartupPath & "\Layout\" & Me.Name & "_grdEmp")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim fr As New frmShowGridAfDay
        fr.Gx = grdEmp
        fr.Fromname = Me.Name & "_grdEmp"
        fr.ShowDialog()
        LoadGxEmp()
    End Sub

    ''' <summary>
    ''' Tables returns Nothing until the Service table exists, so nothing is exported before a
    ''' calculation. A copy is passed because a DataTable can belong to only one DataSet, and adding
    ''' the original would throw.
    ''' </summary>
    Private Sub T4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T4.Click
        If ds_Table.Tables("Service") Is Nothing Then Exit Sub

        Dim fr As New frmExportProcess
        fr.ds_.Tables.Add(ds_Table.Tables("Service").Copy)
        fr.gdxExport = grd_Detail
        fr.ShowDialog()
        fr.Dispose()

    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        If ds_Table.Tables("ServicePerson") Is Nothing Then Exit Sub
        Dim fr As New frmExportProcess
        fr.ds_.Tables.Add(ds_Table.Tables("ServicePerson").Copy)
        fr.gdxExport = grdEmp
        fr.ShowDialog()
        fr.Dispose()
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        If ds_Table.Tables("ServiceBranch") Is Nothing Then Exit Sub
        Dim fr As New frmExportProcess
        fr.ds_.Tables.Add(ds_Table.Tables("ServiceBranch").Copy)
        fr.gdxExport = grdBranch
        fr.ShowDialog()
        fr.Dispose()
    End Sub
    Private Sub mccMonth_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Load_person_Show()
    End Sub

    Private Sub mccS_Emp_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.CloseUp
        Load_person_Show()
    End Sub

    Private Sub mccE_Emp_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.CloseUp
        Load_person_Show()
    End Sub

    Private Sub mccS_Cm1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Cm1.CloseUp
        Load_person_Show()
    End Sub

    Private Sub mccE_Cm1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Cm1.CloseUp
        Load_person_Show()
    End Sub

    ''' <summary>
    ''' The dialog takes the whole ccmYear value, unlike SaveToDB, which uses only its Year,
    ''' together with the month text. An empty month stops here before the dialog is shown.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fr As New FrmSenTopayroll
        If mccMonth.Text = "" Then
            Exit Sub
        End If
        fr.Y_ = ccmYear.Value
        fr.M_ = mccMonth.Text
        fr.Case_ = 110
        fr.ShowDialog()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the radio that gets checked and for the one that gets
    ''' unchecked, so switching radios runs Load_person_Show twice.
    ''' </summary>
    Private Sub rdb_All_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_All.CheckedChanged
        Load_person_Show()
    End Sub

    Private Sub rdb_IDEmp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_IDEmp.CheckedChanged
        Load_person_Show()
    End Sub

    Private Sub rdb_Cm1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_Cm1.CheckedChanged
        Load_person_Show()
    End Sub
End Class
