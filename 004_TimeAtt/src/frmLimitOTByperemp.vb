''' <summary>
''' Lets a user view and bulk-edit the per-employee overtime limits LimitOT1 to LimitOT5 held in
''' TAP_DataTime. On load, lookup tables for the employee-code and group ranges are read into one
''' shared DataSet. The radio buttons and range combos are then wired to reload the grid, and
''' LoginTime.TypeProcess decides whether all five limits or only the first are shown. Each filter
''' change runs Load_DataOption, which refills the "Person" table bound to gexPerson. Edits, whether
''' typed in the grid or applied to all rows by Button3, stay in the DataSet until Button1 writes
''' the modified rows back in one transaction.
''' </summary>
Public Class frmLimitOTByperemp
    ''' <summary>
    ''' Shared by every loader: it holds Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup and the Person table
    ''' that the grid edits and SaveEditData reads.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Used for the lookup tables in Load_DataSelect; da_ below fills only the Person grid table.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_ As New Mydata(adoConn, "", "")
    Dim CkAED As String


    Public _Case As Integer
    ''' <summary>
    ''' Fills the TAM_SelectGroup table whose Value picks the CM table and Cmb column that the group
    ''' range filters on.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster

    Private Sub FrmlimitOT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The lookups are bound before setOptinClick attaches the handlers that read them.
        Load_DataSelect()
        setOptinClick()
        ' Columns 3 to 7 get the same OT names as ckto1 to ckto5, so the grid and the check boxes
        ' use matching labels.
        gexPerson.Tables(0).Columns(3).Caption = "โอที " & LoginTime.OT1
        gexPerson.Tables(0).Columns(4).Caption = "โอที " & LoginTime.OT2
        gexPerson.Tables(0).Columns(5).Caption = "โอที " & LoginTime.OT3
        gexPerson.Tables(0).Columns(6).Caption = "โอที " & LoginTime.OT4
        gexPerson.Tables(0).Columns(7).Caption = "โอที " & LoginTime.OT5
        ckto1.Text = "โอที " & LoginTime.OT1
        ckto2.Text = "โอที " & LoginTime.OT2
        ckto3.Text = "โอที " & LoginTime.OT3
        ckto4.Text = "โอที " & LoginTime.OT4
        ckto5.Text = "โอที " & LoginTime.OT5

        'กำหนดค่า โอทีรวมไม่เกิน
        If LoginTime.TypeProcess = 71 Then
            ' In this mode only the first limit is used. ckto1 is hidden but left checked so
            ' Button3 still writes LimitOT1, and the grid shows only Column1.
            ckto1.Visible = False
            ckto1.Checked = True
            ckto2.Visible = False
            ckto3.Visible = False
            ckto4.Visible = False
            ckto5.Visible = False
            gexPerson.Tables(0).Columns("Column1").Caption = "โอทีรวมไม่เกิน"

            gexPerson.Tables(0).Columns("Column2").Visible = False
            gexPerson.Tables(0).Columns("Column3").Visible = False
            gexPerson.Tables(0).Columns("Column4").Visible = False
            gexPerson.Tables(0).Columns("Column5").Visible = False

        End If


        If LoginTime.TypeProcess = 48 Then
            ' Same single-limit layout as mode 71, but the caption and lblMemo state that the
            ' value is minutes of work plus OT per week.
            ckto1.Visible = False
            ckto1.Checked = True
            ckto2.Visible = False
            ckto3.Visible = False
            ckto4.Visible = False
            ckto5.Visible = False
            Me.Text = "ชั่วโมงการทำงาน + โอทีรวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)"
            gexPerson.Tables(0).Columns("Column1").Caption = "ชั่วโมงการทำงาน + โอทีรวมไม่เกิน (นาที)"
            gexPerson.Tables(0).Columns("Column2").Visible = False
            gexPerson.Tables(0).Columns("Column3").Visible = False
            gexPerson.Tables(0).Columns("Column4").Visible = False
            gexPerson.Tables(0).Columns("Column5").Visible = False
            lblMemo.Text = "โอที(นาที)"
        End If

        'กำหนดค่า โอทีรวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)
        If LoginTime.TypeProcess = 75 Then
            ' Same single-limit layout as mode 71, with a weekly Monday-to-Sunday title.
            ckto1.Visible = False
            ckto1.Checked = True
            ckto2.Visible = False
            ckto3.Visible = False
            ckto4.Visible = False
            ckto5.Visible = False
            Me.Text = "โอทีรวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)"
            gexPerson.Tables(0).Columns("Column1").Caption = "โอทีรวมไม่เกิน"

            gexPerson.Tables(0).Columns("Column2").Visible = False
            gexPerson.Tables(0).Columns("Column3").Visible = False
            gexPerson.Tables(0).Columns("Column4").Visible = False
            gexPerson.Tables(0).Columns("Column5").Visible = False
        End If

        'กำหนดค่า โอทีรวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)
        If LoginTime.TypeProcess = 375 Then
            ' Identical to the mode 75 block.
            ckto1.Visible = False
            ckto1.Checked = True
            ckto2.Visible = False
            ckto3.Visible = False
            ckto4.Visible = False
            ckto5.Visible = False
            Me.Text = "โอทีรวมไม่เกิน/สัปดาห์ (จันทร์ -อาทิตย์)"
            gexPerson.Tables(0).Columns("Column1").Caption = "โอทีรวมไม่เกิน"

            gexPerson.Tables(0).Columns("Column2").Visible = False
            gexPerson.Tables(0).Columns("Column3").Visible = False
            gexPerson.Tables(0).Columns("Column4").Visible = False
            gexPerson.Tables(0).Columns("Column5").Visible = False
        End If


    End Sub
    Sub setOptinClick()
        ' The three radio buttons share one handler and the four range combos share another, so
        ' any filter change reloads the grid.
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        ' Dispatches on the control Name: closing a start or end combo selects the radio for its
        ' range, so the reload filters by the range just picked.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    Sub Load_DataOption()
        Dim sqlSET_Detail As String 'เก็บ Where Check รหัส Cm1 
        ' sqlSET_Detail becomes an extra AND clause appended after LoginTime.L_Wh; an empty value
        ' means no extra filter.
        If rdb_All.Checked = True Then
            sqlSET_Detail = ""
        End If

        If rdb_Cm1.Checked = True Then
            ' With no group chosen the method returns early and the grid keeps its current rows.
            If mcc_SelectGroup.Text = "" Then
                Exit Sub
            End If
            ' Example: group value 2 with range 5 to 9 gives " and (PNT_Person.Cmb2ID between 5
            ' and 9) ", and Val turns an empty range end into 0. When the value is not above 0 the
            ' variable stays Nothing, which concatenates as an empty string, so all rows load.
            If mcc_SelectGroup.Value > 0 Then
                sqlSET_Detail = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If


        If rdb_IDEmp.Checked = True Then
            ' Codes are compared as strings between the trimmed start and end texts, and a quote
            ' is doubled, so O'Neil becomes O''Neil.
            sqlSET_Detail = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Try
            ' Emptying Person first means the refill starts from no rows. On the first load the
            ' table does not exist yet, and the resulting exception is ignored.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        Try
            ds_Table.Tables("TAP_EmpDiligent").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' Joins each person to their TAP_DataTime row to add the five limits. The filter starts
        ' with " and", so it extends the WHERE condition that LoginTime.L_Wh supplies, and rows
        ' are ordered by PersonCode.
        sqlStr = LoginTime.sqlPersonName & ",TAP_DataTime.LimitOT1,TAP_DataTime.LimitOT2,TAP_DataTime.LimitOT3,TAP_DataTime.LimitOT4,TAP_DataTime.LimitOT5    " & LoginTime.sqlForm & "  INNER JOIN TAP_DataTime ON PNT_Person.PersonID = TAP_DataTime.PersonID " & LoginTime.L_Wh & "  " & sqlSET_Detail & "    Order by PNT_Person.PersonCode"
        da_.GetDataset(ds_Table, sqlStr, "Person", False)
        gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub
    Sub Load_DataSelect()
        '///////////////////////
        Try
            ' The first call finds no such table, and the exception from Clear is ignored.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        ' The start and end employee combos share one table, so both list the same codes.
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        '///////////////////////////////////////////////
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' CM1 is the default source of the group range combos; CM2 to CM6 are loaded only so that
        ' mcc_SelectGroup_CloseUp can rebind to them by name.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        '///////////////////////////////////////////////
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        '///////////////////////////////////////////////
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '///////////////////////////////////////////////
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        '///////////////////////////////////////////////
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '///////////////////////////////////////////////
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        '///////////////////////////////////////////////
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' UpdateData pushes any cell still being edited into the DataSet, so the last typed value
        ' counts as a modified row.
        gexPerson.UpdateData()
        SaveEditData()
    End Sub
    Sub SaveEditData()
        Try
            Dim dvTAPPHOTO As New DataView
            dvTAPPHOTO = New DataView(ds_Table.Tables("Person"))
            ' Only rows whose values changed since loading are sent, and ModifiedCurrent yields
            ' their current values.
            dvTAPPHOTO.RowStateFilter = DataViewRowState.ModifiedCurrent
            cExecute = New connExecute("")
            ' All updates share one transaction that is committed after the loop; an exception
            ' skips the Commit and shows the failure message.
            cExecute.BeginTransaction()
            Dim I As Integer
            For I = 0 To dvTAPPHOTO.Count - 1
                ' Each limit is written as quoted text through QuoteText, so 120 becomes '120',
                ' and the row is matched by its numeric PersonID.
                cmdsqlStr = "Update TAP_DataTime set LimitOT1='" & QuoteText(dvTAPPHOTO(I)("LimitOT1")) & "',LimitOT2='" & QuoteText(dvTAPPHOTO(I)("LimitOT2")) & "',LimitOT3='" & QuoteText(dvTAPPHOTO(I)("LimitOT3")) & "',LimitOT4='" & QuoteText(dvTAPPHOTO(I)("LimitOT4")) & "',LimitOT5='" & QuoteText(dvTAPPHOTO(I)("LimitOT5")) & "'  Where PersonID=" & dvTAPPHOTO(I)("Personid")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
            Next I
            cExecute.Commit()

            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch Ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

    Private Function QuoteText(ByVal value As Object) As String
        ' Convert.ToString turns Nothing and DBNull into an empty string, so an empty cell is
        ' written as ''.
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Sets every loaded row to the txtB value for each checked OT column. This changes only the
    ''' DataSet, so it needs a save to reach the database. Before the "Person" table is loaded
    ''' nothing is set.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The question comes before the loop, so answering No leaves every row untouched.
        If MessageBox.Show(TMsg.คุณต้องตั้งค่าใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        Dim row As DataRow

        ' The Person table exists only after Load_DataOption has run once.
        If ds_Table.Tables("Person") Is Nothing Then Exit Sub
        For Each row In ds_Table.Tables("Person").Rows
            If ckto1.Checked = True Then
                ' Val reads the leading number and ignores the rest: "90" gives 90, "12.5h" gives
                ' 12.5, and text with no leading digits gives 0.
                row("LimitOT1") = Val(txtB.Text.Trim & "")
            End If
            If ckto2.Checked = True Then
                row("LimitOT2") = Val(txtB.Text.Trim & "")
            End If
            If ckto3.Checked = True Then
                row("LimitOT3") = Val(txtB.Text.Trim & "")
            End If
            If ckto4.Checked = True Then
                row("LimitOT4") = Val(txtB.Text.Trim & "")
            End If
            If ckto5.Checked = True Then
                row("LimitOT5") = Val(txtB.Text.Trim & "")
            End If
        Next
    End Sub

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' Choosing a group selects the group-range radio even when the group text is empty.
        rdb_Cm1.Checked = True

        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If

        If mcc_SelectGroup.Value > 0 Then
            ' The texts are cleared first so that a start or end from the old group is not kept
            ' against the new group's IDs.
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            ' The table name is built from the value, so value 3 binds CM3; only CM1 to CM6 are
            ' loaded. No reload happens here, and the grid refreshes when a range combo closes.
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If

    End Sub
End Class
