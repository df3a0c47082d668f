' Builds a filtered grid of persons joined to their TAP_DataChie rows, fills the lookup tables
' behind its filter combos, and runs a toolbar that browses, deletes and saves records.
' Load_DataSelect fills the combo sources and, through Diligent, the grid's first drop-down. Once
' setOptinClick wires the radio buttons and range combos, every filter change ends in
' Load_DataOption, which rebuilds the SQL from the checked option and rebinds gexPerson.
' LoadNavigation fills the Navigation table, and each move button repositions it and calls
' CkloadData, which passes the current ID_Diligent to LoadData to store in tmpID for delete and
' edit-save. CkAED, set by the Add and Edit buttons, picks which save path button 4 runs.
Imports TimeAtt.M_Declared
Partial Public Class frmIxreZo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes all three radio buttons to one handler and all four range combos to another.
    ''' AddHandler attaches again on every call, so calling this twice would make each click reload
    ''' the grid twice.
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
    ''' The matching radio button is checked before Load_DataOption runs, so this reload uses the
    ''' range just chosen.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As EventArgs)
        Dim mcctmp As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        ' Branches on the control's Name, so renaming a combo in the designer stops it from
        ' selecting its radio button while the reload still runs.
        Select Case CType(mcctmp, Control).Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()

    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As EventArgs)
        Load_DataOption()

    End Sub
    ''' <summary>
    ''' SqlCriteria$ ends up empty for All, a Cmb&lt;n&gt;ID range for the group option, or a
    ''' PersonCode range for the employee option. It is appended after LoginTime.L_Wh, so each
    ''' fragment starts with "and".
    ''' </summary>
    Sub Load_DataOption()
        Dim SqlCriteria$
        If rdb_All.Checked = True Then
            SqlCriteria$ = ""
        End If

        If rdb_Cm1.Checked = True Then
            ' Leaves the grid as it is when no group is chosen, since there is no column number to
            ' build the filter from.
            If Trim(mcc_SelectGroup.Text & "") = "" Then Exit Sub
            ' mcc_SelectGroup.Value supplies the column number: with value 3 and range combos
            ' holding 5 and 12, the fragment is "and (PNT_Person.Cmb3ID between 5 and 12)". A
            ' value of 0 or less leaves SqlCriteria$ empty, so every person loads. An empty combo
            ' gives Val 0.
            If mcc_SelectGroup.Value > 0 Then
                SqlCriteria$ = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then

            ' Each single quote in a typed code is doubled so the code stays inside its quoted
            ' literal.
            SqlCriteria$ = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If
        Try
            ' The Try lets the first call pass when the table is not yet in ds_Table, because
            ' Tables(name) then returns Nothing and Clear throws.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        Try
            ' This table name, space included, must match the name used by GetDataset and
            ' SetDataBinding below, or the old rows would never be cleared.
            ds_Table.Tables("TAP_ TAP_DataChie").Clear()
            Reset()
        Catch ex As Exception

        End Try


        ' The inner join keeps only persons who have a TAP_DataChie row for the period, year and
        ' month picked in ccmPeriod, ccmYear and mccMonth.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataChie.* " & LoginTime.sqlForm & _
          "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and   TAP_DataChie.Period_ =" & Val(ccmPeriod.Text & "") & " and   TAP_DataChie.Year_=" & ccmYear.Value.Year & _
                  " and TAP_DataChie.Month_ =" & Val(mccMonth.Value & "") & ")   " & LoginTime.L_Wh & "  " & SqlCriteria$ & "   Order by PNT_Person.PersonCode "
        ' For TypeProcess 186 with Case_ 2 the same query runs with the period shifted by ten, so
        ' period 1 reads Period_ 11. The + binds before &, so the addition is numeric.
        If LoginTime.TypeProcess = 186 And Case_ = 2 Then
            sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_DataChie.* " & LoginTime.sqlForm & _
       "  INNER JOIN  TAP_DataChie ON (PNT_Person.PersonID =  TAP_DataChie.PersonID and   TAP_DataChie.Period_ =" & Val(ccmPeriod.Text & "") + 10 & " and   TAP_DataChie.Year_=" & ccmYear.Value.Year & _
               " and TAP_DataChie.Month_ =" & Val(mccMonth.Value & "") & ")   " & LoginTime.L_Wh & "  " & SqlCriteria$ & "   Order by PNT_Person.PersonCode "

        End If

        ' Loading into the cleared table and rebinding the grid replaces the previous result
        ' instead of adding to it.
        da_.GetDataset(ds_Table, sqlStr, "TAP_ TAP_DataChie", False)
        gexPerson.SetDataBinding(ds_Table, "TAP_ TAP_DataChie")


    End Sub
    ''' <summary>
    ''' Fills every lookup the filters read: Rdb_IDEmp for the employee combos that SetEmp binds
    ''' later, CM1 for the group range combos, CM2 to CM6 loaded but not bound here, and
    ''' TAM_SelectGroup for the group picker.
    ''' </summary>
    Sub Load_DataSelect()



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

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' The next line binds to a TAM_SelectGroup table, so this call has to leave one with that
        ' name in ds_Table.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
        Call Diligent()
    End Sub

    ''' <summary>
    ''' Binds the grid's first drop-down to the logged-in company's diligent names, keyed by
    ''' ID_Diligent and sorted by name.
    ''' </summary>
    Sub Diligent()
        Try
            ds_Table.Tables("Diligent").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & " Order by Diligent_Name"
        da_Table.GetDataset(ds_Table, sqlStr, "Diligent", False)
        gexPerson.DropDowns(0).SetDataBinding(ds_Table, "Diligent")

    End Sub

    ''' <summary>
    ''' Clears all of ds_Navigation, reloads the company's diligent rows into its own dataset, and
    ''' shows the row count in StatusBarPanel5 as the record total.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()

        sqlStr = "SELECT   Diligent_Name,ID_Diligent  FROM TAM_SetDiligent Where ID_Company=" & LoginTime.ID_Company & " Order by Diligent_Name"
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count

    End Sub

    Sub CkloadData()

        ' With no rows, LoadData gets an empty ID, which Val turns into 0 in its query.
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Diligent", "Navigation") & "")
        Else : LoadData("")
        End If
    End Sub

    ''' <summary>
    ''' Re-reads the TAM_SetDiligent row for ID and keeps ID in tmpID, the key that delete and
    ''' edit-save use later.
    ''' </summary>
    Public Sub LoadData(ByVal ID As String)

        ds_DataLoad.Clear()
        Reset()

        sqlStr = "SELECT * FROM TAM_SetDiligent Where ID_Diligent=" & Val(ID)
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "DataLoad", False)
        With ds_DataLoad.Tables("DataLoad")
            If .Rows.Count > 0 Then

            End If
        End With
        tmpID = ID

    End Sub

    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Dim ck As Boolean
        ' Tag holds the action number: 1 add, 2 edit, 3 delete, 4 save, 5 back to normal state
        ' with navigation reloaded, 6 to 9 first, previous, next and last, and 13 close. Tags 10
        ' to 12 do nothing.
        Select Case e.Button.Tag
            Case 1
                ToolsBarADE(tlbMenubar, M_Num.mDBType.Add, "")
                ' CkAED "A" tells button 4 to take the add path. ckAdd stays False until that save
                ' runs.
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม

            Case 2

                SetToolsBar(tlbMenubar, False, False, False, True, True, True, _
                True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข

            Case 3
                ' Delete runs only when a current record exists. Button2 as default makes No the
                ' answer on Enter.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then

                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, _
                       MessageBoxButtons.YesNo, MessageBoxIcon.Stop, _
                        MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                    ' The current navigation row is removed and AcceptChanges called only after
                    ' Data_Delete returns True, so the row leaves the table with no pending
                    ' deletion. CkloadData then loads whichever row the position moved to.
                    ck = Data_Delete(tmpID)
                    If ck = True Then
                        Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                End If

            Case 4
                ' Both checks run, but CkAED holds one value, so at most one save path runs. With
                ' CkAED empty, neither runs and the done message still shows.
                If CkAED = "A" Then

                    Data_SaveAdd()
                    ckAdd = True
                End If
                If CkAED = "E" Then
                    Data_SaveEdit(tmpID)
                    ckEdit = False
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Case 5
                SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False
                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ

            Case 6
                ' Each move button only shifts the binding position. CkloadData then reloads the
                ' record there and refreshes tmpID.
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 7
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                CkloadData()
            Case 8
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                CkloadData()

            Case 9
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                CkloadData()

            Case 10
            Case 11
            Case 12
            Case 13
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes by ID_Diligent through a positional ? parameter filled from Val(id), so a
    ''' non-numeric id becomes 0. It returns True once ExecuteNonQuery returns, and any exception
    ''' passes up to the toolbar handler.
    ''' </summary>
    Function Data_Delete(ByVal id As String) As Boolean
        cExecute = New connExecute("")

        cmdsqlStr = "Delete From TAM_SetDiligent Where ID_Diligent=?"

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "I", Val(id))
        cExecute.ExecuteNonQuery()

        Return True

    End Function
    ''' <summary>
    ''' Writes the form's fields to the logged-in company's TAM_ConfigChie row inside a transaction.
    ''' Config1 to Config12 each hold the S, E and B boxes joined with commas: 8, 17 and 1 give
    ''' "8,17,1".
    ''' </summary>
    Function Data_SaveEdit(ByVal id As String) As Boolean

        cExecute = New connExecute("")

        cExecute.BeginTransaction()

        cmdsqlStr = "UPdate TAM_ConfigChie SET  Config1=? ,Config2=? ,Config3=? ,Config4=? ,Config5=? ,Config6=? ,Config7=? ,Config8=? ,Config9=? ,Config10=? ,Config11=? ,Config12=?    ,ConfigMoneyDe=? ,ConfigMoney =? ,TopDeMoney=?   ,L1=?   ,L2=?  ,L3=?  ,L4=?  ,L5=?  ,L6=?       Where  CompanyID=" & LoginTime.ID_Company

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()

        ' Parameters are added in the same order as the ? marks in the statement, since positional
        ' placeholders are matched by position.
        cExecute.sqlParameter_Value("@p1", "NV", TXTS1.Text.Trim & "," & TXTE1.Text.Trim & "," & TXTB1.Text.Trim)
        cExecute.sqlParameter_Value("@p2", "NV", TXTS2.Text.Trim & "," & TXTE2.Text.Trim & "," & TXTB2.Text.Trim)
        cExecute.sqlParameter_Value("@p3", "NV", TXTS3.Text.Trim & "," & TXTE3.Text.Trim & "," & TXTB3.Text.Trim)
        cExecute.sqlParameter_Value("@p4", "NV", TXTS4.Text.Trim & "," & TXTE4.Text.Trim & "," & TXTB4.Text.Trim)
        cExecute.sqlParameter_Value("@p5", "NV", TXTS5.Text.Trim & "," & TXTE5.Text.Trim & "," & TXTB5.Text.Trim)
        cExecute.sqlParameter_Value("@p6", "NV", TXTS6.Text.Trim & "," & TXTE6.Text.Trim & "," & TXTB6.Text.Trim)
        cExecute.sqlParameter_Value("@p7", "NV", TXTS7.Text.Trim & "," & TXTE7.Text.Trim & "," & TXTB7.Text.Trim)
        cExecute.sqlParameter_Value("@p8", "NV", TXTS8.Text.Trim & "," & TXTE8.Text.Trim & "," & TXTB8.Text.Trim)
        cExecute.sqlParameter_Value("@p9", "NV", TXTS9.Text.Trim & "," & TXTE9.Text.Trim & "," & TXTB9.Text.Trim)
        cExecute.sqlParameter_Value("@p10", "NV", TXTS10.Text.Trim & "," & TXTE10.Text.Trim & "," & TXTB10.Text.Trim)
        cExecute.sqlParameter_Value("@p11", "NV", TXTS11.Text.Trim & "," & TXTE11.Text.Trim & "," & TXTB11.Text.Trim)
        cExecute.sqlParameter_Value("@p12", "NV", TXTS12.Text.Trim & "," & TXTE12.Text.Trim & "," & TXTB12.Text.Trim)
        cExecute.sqlParameter_Value("@p13", "NV", txtDE.Text.Trim & "")
        cExecute.sqlParameter_Value("@p14", "NV", TXTMoney.Text.Trim & "")
        cExecute.sqlParameter_Value("@p15", "NV", txtTop.Text.Trim & "")
        cExecute.sqlParameter_Value("@p16", "I", Val(L1.Text))
        cExecute.sqlParameter_Value("@p17", "I", Val(L2.Text))
        cExecute.sqlParameter_Value("@p18", "I", Val(L3.Text))
        cExecute.sqlParameter_Value("@p19", "I", Val(L4.Text))
        cExecute.sqlParameter_Value("@p20", "I", Val(L5.Text))
        cExecute.sqlParameter_Value("@p21", "I", Val(L6.Text))
        ' For TypeProcess 186 the SH1 to SH6 values are also passed under @p16 to @p21.
        If LoginTime.TypeProcess = 186 Then
            cExecute.sqlParameter_Value("@p16", "I", Val(SH1.Text))
            cExecute.sqlParameter_Value("@p17", "I", Val(SH2.Text))
            cExecute.sqlParameter_Value("@p18", "I", Val(SH3.Text))
            cExecute.sqlParameter_Value("@p19", "I", Val(SH4.Text))
            cExecute.sqlParameter_Value("@p20", "I", Val(SH5.Text))
            cExecute.sqlParameter_Value("@p21", "I", Val(SH6.Text))
        End If

        ' The transaction is joined after the command and parameters are set and before execution.
        ' Commit is reached only if ExecuteNonQuery does not throw.
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
        cExecute = Nothing

    End Function
    Public Function Data_SaveAdd() As Boolean


    End Function

    ''' <summary>
    ''' Binds both employee range combos to Rdb_IDEmp on the first click only. ckcomboEmp then
    ''' blocks rebinding, so Load_DataSelect must have filled Rdb_IDEmp before that click.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = True Then Exit Sub
        Application.DoEvents()
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        ckcomboEmp = True
    End Sub
    ''' <summary>
    ''' A click on either employee combo triggers the same one-time binding.
    ''' </summary>
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub
    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
   
End Class
