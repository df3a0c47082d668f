' Lists the people who have a TAP_Shift_LanleNex row for a chosen period, year and month, narrowed
' by an option the user picks. It also loads the lookup tables behind the selection combos, keeps
' one TAP_Config_ShiftLanleNex row per company in step with a set of check boxes and text boxes,
' and handles a record toolbar over TAM_Shift_LanleNex. setOptinClick wires the radio buttons and
' range combos so that every pick re-runs Load_DataOption, which adds a filter to the person
' query. Load_DataSelect fills the combo sources, adds missing category rows through Cm3, and then
' reads or creates the company's config row. UpdateConfig writes that row back when the toolbar
' saves in edit mode. The methods share ds_Table, ds_Navigation, sqlStr and cExecute.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls

Partial Public Class frmShift_LanleNex
    Inherits System.Windows.Forms.Form

#Region "Option check"

    ''' <summary>
    ''' Call this once. AddHandler attaches again on each call, so a second call would make every
    ''' click or close-up run Load_DataOption twice.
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
    ''' The cast expects the sender to be a MultiColumnCombo. Choosing either end of a range checks
    ''' the matching radio button first, so Load_DataOption applies that option and not the one
    ''' checked before.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As MultiColumnCombo = sender
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True

            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True

        End Select
        Load_DataOption()

    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Load_DataOption()

    End Sub
    ''' <summary>
    ''' sqlOption is set by three checks in turn, and a later check overwrites an earlier one. If
    ''' none sets it, it stays Nothing, and the concatenation below treats that as an empty string,
    ''' so no extra filter is added.
    ''' </summary>
    Sub Load_DataOption()
        Dim sqlOption As String
        If rdb_All.Checked = True Then
            sqlOption = ""
        End If

        If rdb_Cm1.Checked = True Then
            ' With no group chosen the method returns before any table is cleared, so the grid
            ' keeps its previous result.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            ' Example: group value 2 with range 5 to 9 gives " and (PNT_Person.Cmb2ID between 5
            ' and 9) ". An empty range end goes through Val as 0. A group value of 0 or less adds
            ' no filter.
            If mcc_SelectGroup.Value > 0 Then

                sqlOption = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "

            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled so that a code containing a quote stays inside the
            ' literal. The two codes are compared as text, so the order depends on the database's
            ' string ordering, not on numbers.
            sqlOption = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "

        End If

        ' On the first load the table does not exist yet, so Tables returns Nothing. The exception
        ' from Clear is caught and ignored.
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        Try
            ds_Table.Tables("TAP_DiligentEvtelor").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' The INNER JOIN keeps only people who already have a TAP_Shift_LanleNex row for the chosen
        ' period, year and month. Everyone else is left out, not shown as blank.
        sqlStr = LoginTime.sqlPersonName & ",PNT_Person.StartDate, PNT_Person.PassDate,TAP_Shift_LanleNex.*  ,1 as ck  " & LoginTime.sqlForm & _
                                                                "  INNER JOIN  TAP_Shift_LanleNex ON (PNT_Person.PersonID =  TAP_Shift_LanleNex.PersonID and   TAP_Shift_LanleNex.P =" & Val(ccmPeriod.Text & "") & " and   TAP_Shift_LanleNex.Y=" & _
             ccmYear.Value.Year & " and TAP_Shift_LanleNex.M =" & Val(mccMonth.Value & "") & ")  " & _
             " " & LoginTime.L_Wh & "  " & sqlOption & "  " & _
             " Order by PNT_Person.PersonCode "
        ' The result replaces the contents of TAP_DiligentEvtelor in ds_Table, and the grid is
        ' bound to that table on the next step.
        da_.GetDataset(ds_Table, sqlStr, "TAP_DiligentEvtelor", False)


        gexPerson.SetDataBinding(ds_Table, "TAP_DiligentEvtelor")

    End Sub


    ''' <summary>
    ''' Fills every lookup the selection panel uses, then ensures the category rows and the company
    ''' config row exist. Load_DataOption reads from these controls, so this should run before it.
    ''' </summary>
    Public Sub Load_DataSelect()

        'rdb_IDEmp
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Source for the employee-code range combos, restricted by the same LoginTime.L_Wh
        ' condition as the main query.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & _
                                        "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)


        'rdb_Cm1

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Both ends of the category range share the CM1 table, so they offer the same list.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")

        mccE_Cm1.SetDataBinding(ds_Table, "CM1")


        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try

        ' CM2 to CM6 are loaded into separate tables but are not bound to any control in this
        ' method.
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
        '=========================
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)


        ' The group selector's Value is the number that Load_DataOption puts into the Cmb<n>ID
        ' column name.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

        '+++++++++++++cmb3+++++++++++++++++++++++++++++++
        Try
            ds_Table.Tables("PNM_Cmb3").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "Select * from PNM_Cmb3 "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Cmb3", False)

        ' Cm3 must run after PNM_Cmb3 is loaded, so every category has a TAM_Shift_LanleNex row
        ' before navigation reads them.
        Cm3()

        '+++++++++++++++config+++++++++++++++++++++++++++++++++++
        Try
            ds_Table.Tables("TAP_Config_ShiftLanleNex").Clear()
            Reset()
        Catch ex As Exception

        End Try


        ' Only the logged-in company's config row is read, and only the first row is used.
        sqlStr = "Select * from TAP_Config_ShiftLanleNex Where id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Config_ShiftLanleNex", False)

        If ds_Table.Tables("TAP_Config_ShiftLanleNex").Rows.Count > 0 Then
            With ds_Table.Tables("TAP_Config_ShiftLanleNex").Rows(0)
                ' Each check box takes its value from a column of the same row. If any of those
                ' columns holds DBNull, the conversion throws, every later assignment is skipped,
                ' and those controls keep their current values.
                Try
                    CheckBox1.Checked = .Item("L1")
                    CheckBox2.Checked = .Item("L2")
                    CheckBox3.Checked = .Item("L3")
                    CheckBox4.Checked = .Item("L4")
                    CheckBox5.Checked = .Item("L5")
                    CheckBox6.Checked = .Item("L6")
                    CheckBox7.Checked = .Item("L7")
                    CheckBox8.Checked = .Item("L8")
                    Checkbox9.Checked = .Item("L9")
                    CheckBox10.Checked = .Item("L10")
                    CheckBox11.Checked = .Item("L11")
                    CheckBox12.Checked = .Item("L12")
                    CheckBox13.Checked = .Item("L13")
                    CheckBox14.Checked = .Item("L14")
                    CheckBox15.Checked = .Item("L15")
                    CheckBox16.Checked = .Item("L16")
                    CheckBox17.Checked = .Item("L17")
                    CheckBox18.Checked = .Item("L18")
                    CheckBox19.Checked = .Item("L19")
                    CheckBox20.Checked = .Item("L20")
                    ckABS.Checked = .Item("CKABs")

                    CK48.Checked = .Item("CKHour")
                    CkShift.Checked = .Item("CKShiftDay")
                    ckLate.Checked = .Item("CKLate")
                    ' Appending "" turns a DBNull value into an empty string, so the text boxes
                    ' accept nulls.
                    ckLateC.Text = .Item("Late_Count") & ""
                    Ckmintue.Text = .Item("Late_Minute") & ""
                    txt_48.Text = .Item("H48") & ""

                Catch ex As Exception
                End Try
            End With
        Else
            ' When the company has no config row, one is inserted with only id_Company, so that a
            ' later UpdateConfig has a row for its WHERE to match. The controls keep whatever
            ' values they already hold.
            Try
                ' UpdateConfig and Cm3 use the same call order: set sqlStr before cmdConnection,
                ' then Transaction just before ExecuteNonQuery and Commit.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "  insert into TAP_Config_ShiftLanleNex(id_Company) Values(" & LoginTime.ID_Company & ")"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' A failure is rolled back and not reported to the user.
                cExecute.Rollback()
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Saves the state of the check boxes and text boxes into the company's config row. Any error
    ''' is rolled back and rethrown to the caller.
    ''' </summary>
    Sub UpdateConfig()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()


            ' The statement uses ? markers, so the order of the sqlParameter_Value calls below
            ' must match the column order in the SET list. The @P names do not pick the column.
            cmdsqlStr = "update TAP_Config_ShiftLanleNex Set l1=?,L2=?,L3=?,L4=?,L5=?,L6=?,L7=?,L8=?,L9=?,L10=?,L11=?,L12=?,L13=?,L14=?,L15=?,L16=?,L17=?,L18=?,L19=?,L20=?, " & _
                        " ckABS=? ,CKHour=? ,cKShiftDay=? ,CKLate=?,Late_Count=?,Late_Minute=?,H48=? " & _
                        " Where id_Company=" & LoginTime.ID_Company
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()

            cExecute.sqlParameter_Value("@P1", "B", CheckBox1.Checked)
            cExecute.sqlParameter_Value("@P2", "B", CheckBox2.Checked)
            cExecute.sqlParameter_Value("@P3", "B", CheckBox3.Checked)
            cExecute.sqlParameter_Value("@P4", "B", CheckBox4.Checked)
            cExecute.sqlParameter_Value("@P5", "B", CheckBox5.Checked)
            cExecute.sqlParameter_Value("@P6", "B", CheckBox6.Checked)
            cExecute.sqlParameter_Value("@P7", "B", CheckBox7.Checked)
            cExecute.sqlParameter_Value("@P8", "B", CheckBox8.Checked)
            cExecute.sqlParameter_Value("@P9", "B", Checkbox9.Checked)
            cExecute.sqlParameter_Value("@P10", "B", CheckBox10.Checked)
            cExecute.sqlParameter_Value("@P11", "B", CheckBox11.Checked)

            cExecute.sqlParameter_Value("@P12", "B", CheckBox12.Checked)
            cExecute.sqlParameter_Value("@P13", "B", CheckBox13.Checked)
            cExecute.sqlParameter_Value("@P14", "B", CheckBox14.Checked)
            cExecute.sqlParameter_Value("@P15", "B", CheckBox15.Checked)
            cExecute.sqlParameter_Value("@P16", "B", CheckBox16.Checked)
            cExecute.sqlParameter_Value("@P17", "B", CheckBox17.Checked)
            cExecute.sqlParameter_Value("@P18", "B", CheckBox18.Checked)
            cExecute.sqlParameter_Value("@P19", "B", CheckBox19.Checked)
            cExecute.sqlParameter_Value("@P20", "B", CheckBox20.Checked)

            cExecute.sqlParameter_Value("@P21", "B", ckABS.Checked)
            cExecute.sqlParameter_Value("@P22", "B", CK48.Checked)
            cExecute.sqlParameter_Value("@P23", "B", CkShift.Checked)
            cExecute.sqlParameter_Value("@P24", "B", ckLate.Checked)

            ' Val reads the leading number of the text: "15 min" gives 15, and empty text gives 0.
            cExecute.sqlParameter_Value("@P25", "I", Val(ckLateC.Text & ""))
            cExecute.sqlParameter_Value("@P26", "I", Val(Ckmintue.Text & ""))
            cExecute.sqlParameter_Value("@P27", "F", Val(txt_48.Text & ""))

            cExecute.Transaction()

            cExecute.ExecuteNonQuery()


            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            ' The rethrow lets the toolbar's save branch show the message and stop before it
            ' clears ckEdit.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Adds a TAM_Shift_LanleNex row for each PNM_Cmb3 category the company does not yet have.
    ''' Example: categories 1, 2 and 3 with only 1 present inserts rows for 2 and 3. Running it
    ''' again inserts nothing, because the NOT IN query then returns no rows.
    ''' </summary>
    Sub Cm3()
        Dim dtCrow As DataRow


        Try
            ds_Table.Tables("Cm3").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT  CMB3ID   FROM PNM_Cmb3 Where  CMB3ID not in ( Select CMID  From TAM_Shift_LanleNex Where  ID_company =" & LoginTime.ID_Company & ")"
        da_Table.GetDataset(ds_Table, sqlStr, "Cm3", False)


        ' Each insert runs in its own transaction. A failed row is skipped silently and the loop
        ' carries on with the next one.
        For Each dtCrow In ds_Table.Tables("Cm3").Rows
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " INSERT INTO  TAM_Shift_LanleNex(ID_company,CMID)  VALUES(?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()


                cExecute.sqlParameter_Value("@p1", "NM", LoginTime.ID_Company)
                cExecute.sqlParameter_Value("@p2", "NM", dtCrow.Item("CMB3ID"))

                cExecute.Transaction() 'sau do moi thuc hien ham NonQuery
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                ' cExecute is released only after a successful commit. A failed row leaves it set
                ' to that iteration's instance.
                cExecute = Nothing
            Catch ex As Exception
            End Try

        Next

    End Sub
    ''' <summary>
    ''' Rebuilds ds_Navigation from the database, which drops any unsaved grid edits.
    ''' StatusBarPanel5 shows the row count.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()
        sqlStr = "SELECT   *  FROM  TAM_Shift_LanleNex  Where ID_Company=" & LoginTime.ID_Company

        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)

        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count

        GridEX1.SetDataBinding(ds_Navigation, "Navigation")

    End Sub
    ''' <summary>
    ''' Passes the CMID of the current navigation row to LoadData, or an empty string when there are
    ''' no rows.
    ''' </summary>
    Public Sub CkloadData()
        If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
            LoadData("" & da_Navigation.DS_GetColum(Me, ds_Navigation, "CMID", "Navigation") & "")
        Else
            LoadData("")

        End If

    End Sub


    Public Sub LoadData(ByVal ID As String)

    End Sub
#End Region
#Region "ToolBarAED"
    ''' <summary>
    ''' The button's Tag selects the action: 1 add, 2 edit, 3 delete, 4 save, 5 cancel, 6 to 9 move,
    ''' and 13 close.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick

        Select Case e.Button.Tag
            Case 1
                ToolsBarADE(tlbMenubar, mDBType.Add, "")
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case 2
                ' Edit mode opens the five Money columns for typing. Cancel sets them back to
                ' NoEdit.
                SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, False, False, False, True, "")
                CkAED = "E"
                ckEdit = False

                GridEX1.Tables(0).Columns("Money_").EditType = EditType.TextBox
                GridEX1.Tables(0).Columns("Money_2").EditType = EditType.TextBox
                GridEX1.Tables(0).Columns("Money_3").EditType = EditType.TextBox
                GridEX1.Tables(0).Columns("Money_4").EditType = EditType.TextBox
                GridEX1.Tables(0).Columns("Money_5").EditType = EditType.TextBox

                StatusBarPanel2.Text = TMsg.สถานะแก้ไข

            Case 3
                ' Deleting needs at least one navigation row. The confirmation box has No as its
                ' default button.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If

                    If Data_Delete(tmpID) = True Then
                        ' After Data_Delete succeeds, the current row is removed through the
                        ' binding context, and AcceptChanges keeps that removal from being held as
                        ' a pending deletion. The record display is then refreshed.
                        Me.BindingContext(ds_Navigation, "Navigation").RemoveAt(Me.BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        CkloadData()
                    End If
                End If

            Case 4
                ' Saving happens only in edit mode. The completion message is shown unless either
                ' save fails.
                If CkAED = "E" Then
                    ' If Data_SaveEdit fails, the config is not written and no completion message
                    ' is shown.
                    If Data_SaveEdit() = False Then Exit Sub
                    Try
                        UpdateConfig()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    ckEdit = False
                End If
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 5
                ' Cancel resets the mode flags, locks the Money columns and reloads the navigation
                ' data, discarding edits that were not saved.
                SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, False, False, False, True, "")
                CkAED = ""
                ckEdit = False
                ckAdd = False

                GridEX1.Tables(0).Columns("Money_").EditType = EditType.NoEdit
                GridEX1.Tables(0).Columns("Money_2").EditType = EditType.NoEdit
                GridEX1.Tables(0).Columns("Money_3").EditType = EditType.NoEdit
                GridEX1.Tables(0).Columns("Money_4").EditType = EditType.NoEdit
                GridEX1.Tables(0).Columns("Money_5").EditType = EditType.NoEdit

                LoadNavigation()
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6
                ' Each move button changes the position in ds_Navigation and then loads the record
                ' now current.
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
                ' Closes the form directly, whatever mode it is in.
                Me.Close()
            Case Else

        End Select

    End Sub


    Function Data_Delete(ByVal id As String) As Boolean
    End Function

    Sub ClearTextBox()

    End Sub

#End Region
End Class
