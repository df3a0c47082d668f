' Fills the lookup lists in ds_Table from SQL queries and attaches them to the form's multi-column
' combos, then binds the editor controls to the current rows of the Navigation and DataLoad
' tables. It also manages grouping and layout of the gexTree grid through context menus, and
' dispatches toolbar clicks for edit, save, cancel, record navigation, search and close. The
' methods share ds_Table, the reusable sqlStr field, the GroupBy column name read by SetGroup, and
' the CkAED, ckEdit and ckAdd mode flags that Edit and Cancel set. loadDataSelect gives the combos
' their item lists, and SetDataBindings drives their selected values from the current record.
Option Strict Off
Option Explicit On
Imports System.Math

Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Reloads every lookup table for the logged-in company and re-points each combo at its table,
    ''' then reads two company settings into AddyearSummer and the three travel labels.
    ''' </summary>
    Public Sub loadDataSelect()
        ds_Table.Clear()
        ' FileSystem.Reset closes any files opened through the Visual Basic FileOpen functions.
        FileSystem.Reset()

        ' On the first call the CM1 table does not exist yet, so Tables("CM1") is Nothing and
        ' Clear throws; the empty Catch lets loading continue, and GetDataset then creates the
        ' table.
        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' Each lookup query is the shared SELECT text from LoginTime with LoginTime.L_Wh appended,
        ' so all six CM lists and Position use the same trailing condition.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' SetDataBinding supplies the combo's item list; the selected value comes from the Value
        ' binding added in SetDataBindings.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        mccS_Cm2.SetDataBinding(ds_Table, "CM2")

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        mccS_Cm3.SetDataBinding(ds_Table, "CM3")

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        mccS_Cm4.SetDataBinding(ds_Table, "CM4")

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        mccS_Cm5.SetDataBinding(ds_Table, "CM5")

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        mccS_Cm6.SetDataBinding(ds_Table, "CM6")

        ' Position follows the same clear, query and bind pattern as the CM tables but does not
        ' call FileSystem.Reset.
        Try
            ds_Table.Tables("Position").Clear()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlPosition & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "Position", False)
        mccS_Position.SetDataBinding(ds_Table, "Position")

        ' The shift template table must be reloaded before mcc_Shifttemplate is bound to it on the
        ' next line.
        Load_TAM_Shifttemplate()
        mcc_Shifttemplate.SetDataBinding(ds_Table, "TAM_Shifttemplate")

        ' The holiday and process-type tables are filled by LoadTableMaster rather than by an
        ' inline query; each is bound to its combo immediately afterwards.
        LoadTableMaster.TAM_PlateHoliday(ds_Table, da_Table)
        mcc_Holiday.SetDataBinding(ds_Table, "TAM_PlateHoliday")

        LoadTableMaster.TAM_TypeProcess(ds_Table)
        mccTp.SetDataBinding(ds_Table, "TAM_TypeProcess")

        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        ' Resetting AddyearSummer before the query leaves it at 0 when no setup row exists, the
        ' flag is null or false, or the query throws.
        AddyearSummer = 0
        Try

            ' Only the two setting columns for the current company are read; a missing row leaves
            ' the table empty and skips everything below.
            sqlStr = "SELECT  ckIncYearsummer ,SF_travel FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company & "  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
            If ds_Table.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
                ' The DBNull test comes first and AndAlso short-circuits, so the comparison with
                ' True never runs on a null value.
                If ds_Table.Tables("TAM_SETUPCompany").Rows(0)("ckIncYearsummer") IsNot DBNull.Value AndAlso ds_Table.Tables("TAM_SETUPCompany").Rows(0)("ckIncYearsummer") = True Then
                    AddyearSummer = 1
                End If
                ' The travel labels are filled and shown only when LoginTime.TypeProcess is 291;
                ' otherwise they keep their current text and visibility.
                If LoginTime.TypeProcess = 291 Then
                    Try
                        ' Concatenating "" turns a null SF_travel into an empty string. For
                        ' "a,b,c" the labels become a, b and c; for "a,b" reading ss(2) throws,
                        ' and the Catch blanks all three labels without changing their visibility.
                        Dim ss As String() = Split(ds_Table.Tables("TAM_SETUPCompany").Rows(0)("SF_travel") & "", ",")
                        Label113.Text = ss(0) & ""
                        Label114.Text = ss(1) & ""
                        Label115.Text = ss(2) & ""
                        Label113.Visible = True
                        Label114.Visible = True
                        Label115.Visible = True

                    Catch ex2 As Exception
                        Label113.Text = "" : Label114.Text = "" : Label115.Text = ""
                    End Try
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Public so it can be called on its own to refresh the shift template list for the current
    ''' company without reloading every other lookup.
    ''' </summary>
    Public Sub Load_TAM_Shifttemplate()
        ' TAM_Shifttemplate
        Try
            ' The first call has no table to clear; the swallowed exception lets GetDataset create
            ' it.
            ds_Table.Tables("TAM_Shifttemplate").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_Shifttemplate Where Id_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shifttemplate", False)

    End Sub
    ''' <summary>
    ''' Groups.Add appends, so each call nests one more grouping level under those already present.
    ''' For example, choosing Position and then the first CM column gives Position groups split by
    ''' that column. MenuItem1 removes all levels.
    ''' </summary>
    Private Sub SetGroup()

        Dim Group_1 As New Janus.Windows.GridEX.GridEXGroup()
        ' GroupBy must already hold the name of a root-table column; the menu handlers set it just
        ' before calling this method.
        Group_1.Column = gexTree.RootTable.Columns(GroupBy)
        ' An empty prefix means no text is shown ahead of each group's value in the header
        ' caption.
        Group_1.GroupPrefix = ""
        gexTree.RootTable.Groups.Add(Group_1)

    End Sub

    Private Sub FillterGroup()
        Dim FAg As New Janus.Windows.GridEX.GridEXFilterCondition()
        FAg.Column = gexTree.RootTable.Columns(GroupBy)

    End Sub
    ''' <summary>
    ''' All bindings to ds_Navigation share one position in the Navigation table, and all bindings
    ''' to ds_DataLoad share one position in DataLoad. Moving either position refreshes every
    ''' control bound to it. WinForms throws if the same control property is bound twice, so this
    ''' method must run only once per form instance.
    ''' </summary>
    Public Sub SetDataBindings()


        txtPWork.DataBindings.Add("Text", ds_Navigation, "Navigation.PWorkold")

        ' Each CM combo's Value follows the matching ID column of the current Navigation row, and
        ' its item list comes from the table bound in loadDataSelect.
        mccS_Cm1.DataBindings.Add("Value", ds_Navigation, "Navigation.Cmb1ID")
        mccS_Cm2.DataBindings.Add("Value", ds_Navigation, "Navigation.Cmb2ID")
        mccS_Cm3.DataBindings.Add("Value", ds_Navigation, "Navigation.Cmb3ID")
        mccS_Cm4.DataBindings.Add("Value", ds_Navigation, "Navigation.Cmb4ID")
        mccS_Cm5.DataBindings.Add("Value", ds_Navigation, "Navigation.Cmb5ID")
        mccS_Cm6.DataBindings.Add("Value", ds_Navigation, "Navigation.Cmb6ID")

        mccS_Position.DataBindings.Add("Value", ds_Navigation, "Navigation.PositionID")

        ' The two contract date controls bind BindableValue rather than Text, so they exchange a
        ' date value with the row instead of a formatted string.
        ccB.DataBindings.Add("BindableValue", ds_Navigation, "Navigation.ContractBegin")
        CCE.DataBindings.Add("BindableValue", ds_Navigation, "Navigation.ContractExpire")
        mccTp.DataBindings.Add("Value", ds_Navigation, "Navigation.TypeProcessSalary")

        ' The shift template and holiday choices are stored in DataLoad, not Navigation, so they
        ' follow DataLoad's current row.
        mcc_Shifttemplate.DataBindings.Add("Value", ds_DataLoad, "DataLoad.ID_Shifttemplate")
        mcc_Holiday.DataBindings.Add("Value", ds_DataLoad, "DataLoad.ID_PlateHoliday")

        ccm_PassDate.DataBindings.Add("BindableValue", ds_DataLoad, "DataLoad.PassDate")
        ccm_StartDate.DataBindings.Add("BindableValue", ds_DataLoad, "DataLoad.StartDate")

        txt_numProof.DataBindings.Add("Text", ds_DataLoad, "DataLoad.numProof")

        ' The check boxes bind their checked state directly to flag columns in the DataLoad row.
        ckb_CkTimeIn.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkTimeIn")
        ckb_CkTimeOut.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkTimeOut")
        ckb_CkLate.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkLate")
        ckb_CkBeforce.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkBeforce")
        ckb_CkPayLate.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkPayLate")
        ckb_CkPayBeforce.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkPayBeforce")
        ckb_CkPayShift.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkPayShift")
        ckb_CkPayFood.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkPayFood")
        ckb_CkPayOT.DataBindings.Add("checked", ds_DataLoad, "DataLoad.CkPayOT")

        ' The Old, New, Move and User groups each bind three text boxes to the D, H and M columns
        ' of the same row.
        txt_Old_Annal_D.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Old_Annal_D")
        txt_Old_Annal_H.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Old_Annal_H")
        txt_Old_Annal_M.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Old_Annal_M")

        txt_New_Annal_D.DataBindings.Add("Text", ds_DataLoad, "DataLoad.New_Annal_D")
        txt_New_Annal_H.DataBindings.Add("Text", ds_DataLoad, "DataLoad.New_Annal_H")
        txt_New_Annal_M.DataBindings.Add("Text", ds_DataLoad, "DataLoad.New_Annal_M")

        txt_Move_Annal_D.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Move_Annal_D")
        txt_Move_Annal_H.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Move_Annal_H")
        txt_Move_Annal_M.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Move_Annal_M")

        txt_User_Annal_D.DataBindings.Add("Text", ds_DataLoad, "DataLoad.User_Annal_D")
        txt_User_Annal_H.DataBindings.Add("Text", ds_DataLoad, "DataLoad.User_Annal_H")
        txt_User_Annal_M.DataBindings.Add("Text", ds_DataLoad, "DataLoad.User_Annal_M")

        'OT 
        ckb_OTPayB.DataBindings.Add("checked", ds_DataLoad, "DataLoad.Ck_OTPayB")
        txt_OT_Break.DataBindings.Add("Text", ds_DataLoad, "DataLoad.OT_Break")
        txt_OT_PayBH.DataBindings.Add("Text", ds_DataLoad, "DataLoad.OT_PayBH")

        'Special 
        txt_S_Shift1.DataBindings.Add("Text", ds_DataLoad, "DataLoad.S_Shift1")
        txt_S_Shift2.DataBindings.Add("Text", ds_DataLoad, "DataLoad.S_Shift2")
        txt_S_Money.DataBindings.Add("Text", ds_DataLoad, "DataLoad.S_Money")

        ckB_Sot.DataBindings.Add("checked", ds_DataLoad, "DataLoad.S_OT")
        txt_SotB.DataBindings.Add("Text", ds_DataLoad, "DataLoad.S_OTB")

        'Late  Beforce
        Txt_Special1.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Special1")
        Txt_Special2.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Special2")
        Txt_Special3.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Special3")

        txt_DecLateB.DataBindings.Add("Text", ds_DataLoad, "DataLoad.DecLateB")
        txt_DecBeforceB.DataBindings.Add("Text", ds_DataLoad, "DataLoad.DecBeforceB")

        ' cmbLevel binds Text rather than a value property, so the row holds the displayed text.
        cmbLevel.DataBindings.Add("Text", ds_DataLoad, "DataLoad.LeaveLevel")
        txt_OT6perHD.DataBindings.Add("Text", ds_DataLoad, "DataLoad.OT6perHD")

        txtMoney_Food1.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Money_Food1")
        txtMoney_Food2.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Money_Food2")
        txtMoney_Food3.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Money_Food3")
        txtMoney_Food4.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Money_Food4")
        txtMoney_Food5.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Money_Food5")
        txtMoney_Food6.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Money_Food6")

        txt_Shift_B1.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_B1")
        txt_Shift_B2.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_B2")
        txt_Shift_B3.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_B3")
        txt_Shift_B4.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_B4")
        txt_Shift_B5.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_B5")
        txt_Shift_B6.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_B6")

        txt_Shift_Code1.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_Code1")
        txt_Shift_Code2.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_Code2")

        txt_Shift_Code3.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_Code3")
        txt_Shift_Code4.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_Code4")

        txt_Shift_Code5.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_Code5")
        txt_Shift_Code6.DataBindings.Add("Text", ds_DataLoad, "DataLoad.Shift_Code6")


        txt_B_MoneyShiftFix.DataBindings.Add("Text", ds_DataLoad, "DataLoad.B_MoneyShiftFix")
        txt_B_MoneyShiftpersent.DataBindings.Add("Text", ds_DataLoad, "DataLoad.B_MoneyShiftpersent")

        txt_ShiftperDayRalmerex.DataBindings.Add("Text", ds_DataLoad, "DataLoad.ShiftperDayRalmerex")

    End Sub
    ''' <summary>
    ''' Removes every grouping level, so choosing a grouping item afterwards starts again from a
    ''' single level.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        gexTree.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Each grouping item stores its column name in GroupBy and adds it as a new level;
        ' repeated choices stack rather than replace.
        GroupBy = "PositionNameT"
        SetGroup()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "Cmb1NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        GroupBy = "Cmb2NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        GroupBy = "Cmb3NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "Cmb4NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "Cmb5NameT"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "Cmb6NameT"
        SetGroup()
    End Sub


    Private Sub gexTree_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTree.FormattingRow
        If e.Row.RowType = Janus.Windows.GridEX.RowType.GroupHeader Then
            Dim row As Janus.Windows.GridEX.GridEXRow = e.Row
            ' A header captioned "X" covering 12 records becomes "X (12 " & TMsg.คน & ")".
            ' FormattingRow can run again for a row, so the count is appended only once.
            Dim countSuffix As String = " (" & e.Row.GetRecordCount(e.Row.Table) & " " & TMsg.คน & ")"
            If Not (row.GroupCaption & "").EndsWith(countSuffix) Then
                row.GroupCaption &= countSuffix
            End If
        ElseIf e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then

            ' Appending "" and calling Val turns null or non-numeric text into 0. So only a SexID
            ' of 1 gets image 2, and every other value, including an empty cell, gets image 4.
            If Val(e.Row.Cells("SexID").Value & "") = 1 Then
                e.Row.Cells("Icon").ImageIndex = 2
            Else
                e.Row.Cells("Icon").ImageIndex = 4
            End If
        End If
    End Sub
    Private Sub gexTree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gexTree.Click

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        ' Opens the picture selection routine for the person image.
        SelectPicture()
    End Sub
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Removes the displayed picture from the picture box only.
        PictureBox1.Image = Nothing
    End Sub
    ''' <summary>
    ''' A is untyped and converted to Boolean on each assignment. Edit passes True and Cancel passes
    ''' False, switching all five editing containers together.
    ''' </summary>
    Sub Enabled_G(ByVal A)
        GroupBox5.Enabled = A
        XpGradientPanel2.Enabled = A
        XpGradientPanel3.Enabled = A
        XpGradientPanel4.Enabled = A
        GroupBox7.Enabled = A

    End Sub
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        ' The buttons are identified by their Tag number, so reordering buttons on the toolbar
        ' does not change which case runs.
        Select Case e.Button.Tag
            Case 1

            Case 2 ' Edit

                ' The two SetToolsBar calls differ only in the sixth through tenth flags, which
                ' are False when ckshow is 1 and True otherwise.
                If ckshow = 1 Then
                    SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, Ck_codeMenu)
                Else
                    SetToolsBar(tlbMenubar, False, False, False, True, True, True, True, True, True, True, False, False, True, Ck_codeMenu)
                End If

                ' CkAED "E" together with cleared ckEdit records that the form is now in edit
                ' mode; Cancel later resets both to their idle values.
                CkAED = "E"
                ckEdit = False
                Enabled_G(True)
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข

            Case 3 ' add

            Case 4 ' save

                ' Data_SaveAdd runs first, and the confirmation appears whenever it returns
                ' without throwing; CkEditData runs only after the message box is closed.
                Data_SaveAdd()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
                CkEditData()

            Case 5 ' ยกเลิก

                ' Cancel uses the same ckshow split as Edit, again differing only in the sixth
                ' through tenth flags.
                If ckshow = 1 Then
                    SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
                Else
                    SetToolsBar(tlbMenubar, False, True, False, False, False, True, True, True, True, True, False, False, True, Ck_codeMenu)
                End If

                ' Clearing all three mode flags and disabling the panels returns the form to
                ' browse mode.
                CkAED = ""
                ckEdit = False
                ckAdd = False
                Enabled_G(False)
                StatusBarPanel2.Text = TMsg.สถานะปกติ

            Case 6 ' first
                ' The move helpers receive the form and the Navigation table, so the record
                ' position changes across every control bound to that table.
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
            Case 7 ' pervious
                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
            Case 8 'next
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
            Case 9 'last
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
            Case 10 ' search
                ' The search dialog gets this form through fMe and a case name identifying the
                ' caller. It is shown modally and disposed explicitly, because a form closed after
                ' ShowDialog is not disposed automatically.
                Dim ff As New frmSearchPerson
                ff.Case_ = "frmTmpEmp"
                ff.fMe = Me
                ff.ShowDialog()
                ff.Dispose()
            Case 11 ' Change User
            Case 12 'print
            Case 13 'close
                Me.Close()
        End Select

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' The photo column is shown only in card view and hidden again when switching back to
        ' table view.
        gexTree.View = Janus.Windows.GridEX.View.CardView
        gexTree.RootTable.Columns("PersonPic").Visible = True
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        gexTree.View = Janus.Windows.GridEX.View.TableView
        gexTree.RootTable.Columns("PersonPic").Visible = False
    End Sub


End Class
