' Fills the shared dataset ds_Table with lookup lists and filtered employee rows, and handles the
' toolbar. Load_DataSelect loads the employee codes, group codes, levels and group choices that
' the selection combos show. The radio buttons and combo close-ups route through rdb_Click or
' mcc_CloseUp into Load_DataOption. Load_DataOption turns the current selection into a SQL
' fragment appended after LoginTime.L_Wh and rebinds gexPerson. Every query is built in the shared
' field sqlStr. Handlers only exist after setOptinClick runs, and the range combos need
' Load_DataSelect to have filled CM1 and Rdb_IDEmp first.
Imports Microsoft.Office.Interop
Imports TimeAtt.ConnDbTime
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmSummer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Returns True when ADM_CkProgram holds at least one row for program code ZVSA and the
    ''' logged-in user's id. Zero rows returns False.
    ''' </summary>
    Function CkEditMoney() As Boolean
        Dim objds As New DataSet
        Dim objda As Mydata
        objda = New Mydata(adoConn)
        Dim ckProgram As Boolean = False
        sqlStr = "SELECT   * " & _
                 "FROM  ADM_CkProgram " & _
                 "WHERE  ProCode='ZVSA'  and  UserID = " & LoginTime.L_IDUser
        objda.GetDataset(objds, sqlStr, "ADM_CkProgram")
        If objds.Tables("ADM_CkProgram").Rows.Count > 0 Then
            ckProgram = True
        End If
        Return ckProgram
    End Function
    ''' <summary>
    ''' Puts summerClass from the first company row into CkShiftClass. If there are no rows,
    ''' CkShiftClass keeps its earlier value. Any query error is swallowed.
    ''' </summary>
    Sub loadShiftClass()
        Try
            ' Kept in its own Try so the first call, before a ShiftClass table exists, still goes
            ' on to the query.
            ds_Table.Tables("ShiftClass").Clear()
        Catch ex As Exception
        End Try
        Try
            sqlStr = "Select  summerClass  " & _
                     "FROM    TAM_SETUPCompany  " & _
                     "Where   ID_Company= " & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "ShiftClass")
            If ds_Table.Tables("ShiftClass").Rows.Count > 0 Then
                CkShiftClass = ds_Table.Tables("ShiftClass").Rows(0).Item("summerClass")
            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Handlers are added each time this runs, so a second call would make each click or close-up
    ''' reload the data twice.
    ''' </summary>
    Sub setOptinClick()
        AddHandler Me.rdb_All.Click, AddressOf rdb_Click
        AddHandler Me.rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler Me.rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler Me.mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler Me.mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler Me.mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    ''' <summary>
    ''' Choosing from a range combo checks the radio button for that combo's pair, so the filter
    ''' follows the combo just used. It then always calls Load_DataOption, unlike rdb_Click.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim object1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender
        Select Case object1.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The month loader is used only when the process type is TopOne and CkCompart is 3 at the
        ' same time.
        If LoginTime.TypeProcess = enuTypeProcess.TopOne And CkCompart = 3 Then
            Load_DataOptionMonth()
        Else
            Load_DataOption()
        End If
    End Sub

    ''' <summary>
    ''' The checks run in sequence, so a later checked option overwrites S_Option. If no branch sets
    ''' it, S_Option stays Nothing, which joins the query as an empty string, giving no extra
    ''' filter.
    ''' </summary>
    Sub Load_DataOption()
        Dim S_Option As String
        If rdb_All.Checked Then
            S_Option = ""
        End If
        If rdb_Cm1.Checked Then
            ' With no group text, it exits before Person is cleared, so the grid keeps its old
            ' rows. A group value of 0 or less leaves S_Option empty.
            If mcc_SelectGroup.Text = "" Then Exit Sub
            If mcc_SelectGroup.Value > 0 Then
                ' Group 7 is the level entry added in Load_DataSelect. Its codes go into BETWEEN
                ' without quotes, unlike the group-code branches.
                If mcc_SelectGroup.Value = 7 Then
                    S_Option = " and (PNM_Level.LevelCode between " & mccS_Cm1.DropDownList.GetValue("cmCode") & " and " & mccE_Cm1.DropDownList.GetValue("cmCode") & ") "
                Else
                    ' Equal start and end text gives an equality test. For example, group 3 with
                    ' code A01 yields " and (PNM_Cmb3.Cmb3Code = 'A01' ) ".
                    If mccS_Cm1.Text = mccE_Cm1.Text Then
                        S_Option = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    =  '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "'   ) "
                    Else
                        S_Option = " and (PNM_Cmb" & mcc_SelectGroup.Value & ".Cmb" & mcc_SelectGroup.Value & "Code    between '" & mccS_Cm1.DropDownList.GetValue("cmCode") & "" & "' and '" & mccE_Cm1.DropDownList.GetValue("cmCode") & "" & "') "
                    End If
                End If
            End If
        End If
        If rdb_IDEmp.Checked Then
            ' Uses the typed combo text, trimmed, with single quotes doubled. So a code like
            ' O'Neil stays one SQL literal.
            S_Option = " and (PNT_Person.PersonCode between '" + Trim(mccS_Emp.Text + "").Replace("'", "''") + "' and '" + Trim(mccE_Emp.Text + "").Replace("'", "''") + "') "
        End If
        Try
            ' Empties the previous result before refilling. The Try covers the first load, when no
            ' Person table exists yet.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Columns after LoginTime.sqlPersonName come from summer, time-data and level tables.
        ' Because these are INNER JOINs, a person missing a TAP_SUMMER, TAP_DataTime or PNM_Level
        ' row is left out of the grid.
        sqlStr = LoginTime.sqlPersonName + _
               ",PNM_Level.LevelT, TAP_SUMMER.New_Annal_AVG ,  TAP_SUMMER.Age_P,PNT_Person.StartDate,TAP_SUMMER.Day_P,TAP_SUMMER.Month_P,TAP_SUMMER.NewSummer,TAP_Summer.OldSummer,TAP_Summer.UserSumer,TAP_Summer.MoveSummer,TAP_Summer.CkMoveSummer,TAP_Summer.TTotalMoveSummer,TAP_Summer.CutL1,TAP_Summer.TotalSalaryPay ,TAP_Summer.Memo_ ,  tap_datatime.Year_Annal ,  tap_datatime.UserObmevik ,TAP_DataTime.User_Annal_D, TAP_DataTime.User_Annal_H,  TAP_DataTime.User_Annal_M,  TAP_DataTime.Old_Annal_D,TAP_DataTime.Old_Annal_H,  TAP_DataTime.Old_Annal_M  ,TAP_Summer.TmpData1 ,TAP_Summer.TmpData2   " & _
               LoginTime.sqlForm & _
               "  INNER JOIN TAP_SUMMER ON PNT_Person.PersonID = TAP_SUMMER.PersonID " & _
               " INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID " & _
               " INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID     " & _
               LoginTime.L_Wh & _
               "    " & _
               S_Option & "" & _
               " Order by PNT_Person.PersonCode"
        ' Fills through da_, not da_Table like the lookup loads.
        da_.GetDataset(ds_Table, sqlStr, "Person")
        gexPerson.SetDataBinding(ds_Table, "Person")

    End Sub

    ''' <summary>
    ''' Binds both employee combos only on the first click. The ckcomboEmp flag makes later clicks
    ''' do nothing. DoEvents lets pending UI messages run before binding.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub

    ''' <summary>
    ''' Every lookup table is cleared and then refilled under the same company filter
    ''' LoginTime.L_Wh. Only CM1 is bound to the range combos here.
    ''' </summary>
    Sub Load_DataSelect()

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp")
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & " order by PNM_Cmb1.Cmb1Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM1")
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & " order by PNM_Cmb2.Cmb2Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM2")
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & " order by PNM_Cmb3.Cmb3Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM3")
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & " order by PNM_Cmb4.Cmb4Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM4")
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & " order by PNM_Cmb5.Cmb5Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM5")
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & " order by PNM_Cmb6.Cmb6Code "
        da_Table.GetDataset(ds_Table, sqlStr, "CM6")
        Try
            ds_Table.Tables("PNM_Level").Clear()
            Reset()
        Catch ex As Exception

        End Try
        ' Aliased to cmCode, ID and cmName so level rows share the column names of the CM tables.
        ' This lets the range combos read "cmCode" the same way for both.
        sqlStr = "Select LevelCode as cmCode, LevelID as ID,LevelT as cmName , LevelCode + ' ' + LevelT as CmCode_Name  from PNM_Level   order by LevelCode "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Level")
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        ' Adds a group entry with ID 7 after TAM_SelectGroup is loaded. This is what makes
        ' Load_DataOption's Value = 7 branch filter on level codes.
        Dim drNew As DataRow = ds_Table.Tables("TAM_SelectGroup").NewRow
        drNew("ID") = 7
        drNew("P_Name") = "ระดับพนักงาน"
        ds_Table.Tables("TAM_SelectGroup").Rows.Add(drNew)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    ''' <summary>
    ''' Reloads the company's TAM_ConfigSummer rows and shows their count in StatusBarPanel5.
    ''' </summary>
    Sub LoadNavigation()
        ds_Navigation.Clear()
        Reset()
        sqlStr = "SELECT  TAM_ConfigSummer.* " & _
                 "FROM TAM_ConfigSummer " & _
                 "Where ID_Company=" & LoginTime.ID_Company & "  "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation")
        StatusBarPanel5.Text = ds_Navigation.Tables("Navigation").Rows.Count
    End Sub
    Sub Add_CutTimeData()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAM_ConfigSummer(ID_Company) VALUES(?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter("NM")

            cExecute.parameter("@p1", LoginTime.ID_Company)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On any failure the insert is rolled back and the error is not reported.
            cExecute.Rollback()
        End Try
    End Sub


    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' Buttons are identified by their Tag value compared against TButton constants.
        Select Case e.Button.Tag
            Case TButton.ButtonAdd
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
            Case TButton.ButtonEdit
                ' Edit enables the toolbar state for editing through SetToolsBar's flag list and
                ' marks the status bar.
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, Ck_codeMenu)
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case TButton.ButtonDelete
                ' Delete, Find, Print and the four navigation buttons return without doing
                ' anything.
                Exit Sub
            Case TButton.ButtonUpdate
                ' SaveEdit runs before SaveEditData. The completion message appears only if
                ' neither call throws.
                SaveEdit()
                SaveEditData()
                MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case TButton.ButtonCancel
                ' Cancel restores the normal toolbar flags and status text but does not reload the
                ' data.
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case TButton.ButtonFind
                Exit Sub

            Case TButton.ButtonPrint
                Exit Sub

            Case TButton.Trans_First
                Exit Sub

            Case TButton.Trans_Back
                Exit Sub

            Case TButton.Trans_Next
                Exit Sub

            Case TButton.Trans_Last
                Exit Sub

            Case TButton.ButtonExit
                Me.Close()
        End Select
    End Sub

#End Region

End Class
