' Loads lookup tables (employee codes, six grouping levels and the group selector) into the shared
' ds_Table, then loads the selected year and month's service rows into the person grid, filtered
' by whichever radio option is checked. SaveData writes edited monthly amounts from
' TAM_BrilanixService and the settings text boxes back in two separate transactions. Add_Month
' seeds missing month rows, and Button1 runs CalService before reloading the grid. All methods
' share ds_Table, da_Table, sqlStr, cmdsqlStr and cExecute. Load_DataSelect must run before
' Load_DataOption, because the group selector and the CM1 combos it reads are bound there.
Imports System.drawing.Color
Imports excel = Microsoft.Office.Interop.Excel
Partial Public Class FrmCalServiceBrilanix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each lookup table is cleared before it is refilled, so a repeat call replaces rows instead
    ''' of adding to them. The empty Catch covers the first call, when the table is not in the
    ''' dataset yet and Tables(name) returns Nothing.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            Call ds_Table.Tables("Rdb_IDEmp").Clear()
            Call FileSystem.Reset()
        Catch ex As Exception
        End Try

        '-------------Employee-----------------
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            Call ds_Table.Tables("CM1").Clear()
            Call FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & "  Order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' The start and end combos share the one CM1 table, so both ends of a range are picked
        ' from the same list.
        Me.mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        Me.mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            Call ds_Table.Tables("CM2").Clear()
            Call FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & "  Order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            Call ds_Table.Tables("CM3").Clear()
            Call FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & "  Order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            Call ds_Table.Tables("CM4").Clear()
            Call FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & "  Order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)


        Try
            Call ds_Table.Tables("CM5").Clear()
            Call FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & "  Order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)


        Try
            Call ds_Table.Tables("CM6").Clear()
            Call FileSystem.Reset()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & "  Order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        '----------------Bind Data-Combo----------------------
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        ' The Value chosen here is the group level number that Load_DataOption puts into the
        ' PNM_CmbN table and column names.
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")


    End Sub
    ''' <summary>
    ''' sqlOption is an extra AND clause chosen by the radio buttons. When none matches, it stays
    ''' Nothing and joins the query as an empty string, so only the fixed year, month and company
    ''' filter applies.
    ''' </summary>
    Sub Load_DataOption()
        Dim sqlOption,txtsql_M As String
        If rdb_All.Checked = True Then
            sqlOption = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With no group chosen the method returns before querying, so the grid keeps its
            ' previous rows.
            If Trim(mcc_SelectGroup.Value & "") = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                If mccS_Cm1.Text = mccE_Cm1.Text Then
                    ' Table and column names come from the group number, e.g. group 3 with start
                    ' and end both "A01" gives " and (PNM_Cmb3.Cmb3Code = 'A01') ". The code is
                    ' read from the dropdown grid's cmCode column, and any quote in it is doubled.
                    sqlOption = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & Replace(CType(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "'   ) "
                Else
                    ' Different start and end texts give a range, e.g. " and (PNM_Cmb3.Cmb3Code
                    ' between 'A01' and 'A05') ".
                    sqlOption = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & Replace(CType(mccS_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "' and '" & Replace(CType(mccE_Cm1.DropDownList, Janus.Windows.GridEX.GridEX).GetValue("cmCode") & "", "'", "''") & "') "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' A blank end code means a single-employee match on the start code; otherwise both
            ' codes bound a range.
            If Trim(Me.mccE_Emp.Text & "") <> "" Then
                sqlOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "
            Else
                sqlOption = " and (PNT_Person.PersonCode = '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "')  "
            End If
        End If
        Try
            Call ds_Table.Tables("TAM_SETService").Clear()
            Call FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Fixed filter: the service year comes from the Year of the ccmYear date, the month from
        ' mccMonth. Only people with Resignstatus=1 and chkDeletePerson=1 in the login company are
        ' included.
        txtsql_M = "  Where  (TMP_Service.Y_Service='" & Me.ccmYear.Value.Year & "' and TMP_Service.M_Service='" & mccMonth.Value _
                  & "') and (PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1 and PNT_Person.CompanyID=" & LoginTime.ID_Company & ")"

        ' "1 as ck1" adds a column holding 1 on every returned row.
        sqlStr = LoginTime.sqlPersonName & "  ,PNT_Person.StartDate ,TMP_Service.*  ,1 as ck1 " _
                & LoginTime.sqlForm & "  INNER JOIN TMP_Service ON PNT_Person.PersonID = TMP_Service.PersonID " _
                    & txtsql_M & sqlOption & "  Order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETService", False)

        gexPerson.SetDataBinding(ds_Table, "TAM_SETService")

    End Sub
    ''' <summary>
    ''' The grid reloads each time the month dropdown closes, so it always shows the chosen month.
    ''' </summary>
    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call Load_DataOption()
    End Sub
    Sub SaveData()
        ' Update pushes any pending grid edit into the bound table, so the edit counts as a
        ' modified row below.
        Me.gex.Update()
        Dim row As DataRow

        Dim tb As DataView

        Dim i As Integer
        cExecute = Nothing
        Try
            tb = New DataView
            tb = New DataView(ds_Table.Tables("TAM_BrilanixService"))
            ' Only modified rows are written. Added or deleted rows in the table are not sent.
            tb.RowStateFilter = DataViewRowState.ModifiedCurrent
            If tb.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                For i = 0 To tb.Count - 1
                    ' One UPDATE per row, keyed on company and Month_. Val turns a blank or
                    ' non-numeric cell into 0, e.g. "" becomes 0 and "150x" becomes 150.
                    cmdsqlStr = "Update TAM_BrilanixService set  Service_MoneyM =" & Val(tb(i).Item("Service_MoneyM") & "") & " ,Service_MoneyD=" & Val(tb(i).Item("Service_MoneyD") & "") _
                              & "  Where    Id_company=" & LoginTime.ID_Company _
                              & "       and   Month_=" & tb(i).Item("Month_")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                Next
                cExecute.Commit()
            End If
        Catch ex As Exception
            ' On failure the batch is rolled back and the method exits before AcceptChanges. The
            ' rows stay marked modified for the next save, and the settings update below is
            ' skipped.
            If cExecute IsNot Nothing Then cExecute.Rollback()
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            If cExecute IsNot Nothing Then cExecute.Close()
        End Try
        ' Clearing the modified state after commit stops the next save from resending the same
        ' rows.
        ds_Table.Tables("TAM_BrilanixService").AcceptChanges()


        cExecute = Nothing
        Try
            ' This second transaction is independent, so if it fails, the monthly amounts
            ' committed above stay saved.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The 25 "?" markers are positional, so each is filled by the parameter added in the
            ' same place. @p1 to @p25 must stay in this order to match the columns.
            cmdsqlStr = " update  TAM_BrilanixServiceConfig set Config_M=?,Config_D=?, LeaveAB_tel_Normal=?, LeaveAB_noTel_Normal=?,  LeaveSick_Tel=?, LeaveSick_noTel=?, LeaveBisiness=? ,CO=?,CX=?,FA=?,ST=?,SN=?,SD=?,mCO=?,mCX=?,mFA=?,mST=?,mSN=?,mSD=? ,dCO=?,dCX=?,dFA=?,dST=?,dSN=?,dSD=? Where Id_company =" & LoginTime.ID_Company
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            ' Config_M is stored as one comma-joined string of 16 text box values. An empty box
            ' leaves an empty slot, e.g. "100,,50,...", so later values keep their positions.
            cExecute.sqlParameter_Value("@p1", "NV", TXT1MT.Text & "," & TXT1ML.Text & "," & TXT2MT.Text & "," & TXT2ML.Text & "," & TXT3MT.Text & "," & TXT3ML.Text & "," & TXT4M.Text & "," & TXT5M.Text & "," & TXT6M.Text & "," & TXT7M.Text & "," & TXT8M.Text _
                                                      & "," & txt9M.Text & "," & TXT10M.Text & "," & TXTMachine.Text & "," & txtDM.Text & "," & txtBisinessB.Text)
            ' Config_D holds 12 values joined the same way.
            cExecute.sqlParameter_Value("@p2", "NV", TXT1DT.Text & "," & TXT1DL.Text & "," & TXT2DT.Text & "," & TXT2DL.Text & "," & TXT3DT.Text & "," & TXT3DL.Text & "," & TXT4D.Text & "," & TXT5D.Text & "," & TXT6D.Text & "," & TXT7D.Text & "," & TXT8D.Text & "," & TXT9D.Text)
            ' Val reads the leading number of the text, so an empty box is saved as 0.
            cExecute.sqlParameter_Value("@p3", "F", Val(txtABT.Text & ""))
            cExecute.sqlParameter_Value("@p4", "F", Val(txtABNoT.Text & ""))
            cExecute.sqlParameter_Value("@p5", "F", Val(txtSeckTel.Text & ""))
            cExecute.sqlParameter_Value("@p6", "F", Val(txtSeckNo.Text & ""))
            cExecute.sqlParameter_Value("@p7", "F", Val(txtBisiness.Text & ""))

            ' These are declared as text but receive Val's number, so the stored text is the
            ' numeric form, e.g. "abc" is stored as 0.
            cExecute.sqlParameter_Value("@p8", "NV", Val(txtCO.Text & ""))
            cExecute.sqlParameter_Value("@p9", "NV", Val(txtCX.Text & ""))
            cExecute.sqlParameter_Value("@p10", "NV", Val(txtFA.Text & ""))
            cExecute.sqlParameter_Value("@p11", "NV", Val(txtST.Text & ""))
            cExecute.sqlParameter_Value("@p12", "NV", Val(txtSN.Text & ""))
            cExecute.sqlParameter_Value("@p13", "NV", Val(TXTSD.Text & ""))
            cExecute.sqlParameter_Value("@p14", "NV", Val(MCO.Text & ""))
            cExecute.sqlParameter_Value("@p15", "NV", Val(MCX.Text & ""))
            cExecute.sqlParameter_Value("@p16", "NV", Val(MFA.Text & ""))
            cExecute.sqlParameter_Value("@p17", "NV", Val(MST.Text & ""))
            cExecute.sqlParameter_Value("@p18", "NV", Val(MSN.Text & ""))
            cExecute.sqlParameter_Value("@p19", "NV", Val(MSD.Text & ""))
            cExecute.sqlParameter_Value("@p20", "NV", Val(DCO.Text & ""))
            cExecute.sqlParameter_Value("@p21", "NV", Val(DCX.Text & ""))
            cExecute.sqlParameter_Value("@p22", "NV", Val(DFA.Text & ""))
            cExecute.sqlParameter_Value("@p23", "NV", Val(DST.Text & ""))
            cExecute.sqlParameter_Value("@p24", "NV", Val(DSN.Text & ""))
            cExecute.sqlParameter_Value("@p25", "NV", Val(DSD.Text & ""))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            If cExecute IsNot Nothing Then cExecute.Rollback()
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            If cExecute IsNot Nothing Then cExecute.Close()
        End Try

        ' Reached only when both steps succeed, because each Catch exits first.
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim TestF2 As FrmSetServeice = New FrmSetServeice()
        ' The dialog is modal, so this form waits until FrmSetServeice closes.
        TestF2.ShowDialog()
    End Sub
    ''' <summary>
    ''' Makes sure TAM_BrilanixService has a row for every Month_ from 1 to 20 for the current
    ''' company. Existing rows are left alone, so running it repeatedly adds nothing.
    ''' </summary>
    Sub Add_Month()
        Dim i As Integer = 1
        ' Months 1 to 20 are checked one by one, each with its own query and, when needed, its own
        ' insert transaction.
        Do Until i > 20
            Try
                Call ds_Table.Tables("M").Clear()
                Call FileSystem.Reset()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT TAM_BrilanixService.*  " _
                 & "FROM TAM_BrilanixService  Where Month_ =" & i & " and Id_company=  " & LoginTime.ID_Company

            da_Table.GetDataset(ds_Table, sqlStr, "M", False)

            ' A row is inserted only when none exists for this month and company, so one failed
            ' insert does not stop the later months.
            If ds_Table.Tables("M").Rows.Count <= 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into  TAM_BrilanixService( Month_,Id_company) values(" & i & "," & LoginTime.ID_Company & " )"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' A failed insert is rolled back without a message, and the loop continues.
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            End If
            i = i + 1
        Loop


    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Tag is compared with integer cases. Tags 2 and 5 switch toolbar button states, 4 saves,
        ' 13 closes the form, and the other tags do nothing here.
        Select Case e.Button.Tag
            Case 1
            Case 2
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
            Case 3
            Case 4
                SaveData()
            Case 5
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 6
            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The panels are shown, and Refresh repaints them before CalService runs on the UI thread.
        ' They are hidden again after the grid reloads with the calculated rows.
        Me.xgp1.Visible = True
        Me.xgp2.Visible = True
        Me.Refresh()
        CalService()
        Call Load_DataOption()
        Me.xgp1.Visible = False
        Me.xgp2.Visible = False
    End Sub

End Class
