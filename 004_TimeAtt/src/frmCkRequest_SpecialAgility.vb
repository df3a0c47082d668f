''' <summary>
''' Shows special income records in a grid bound to the TAP_IncomeSpecial_YMT table of the public
''' ds_Table, and lets the user approve or reject them. Menu items group the grid by the CM1 to CM6
''' columns through the shared GroupBy field and SetGroup. Other menu items tick or clear CkApp on
''' every row, and save or delete the grid layout. Button2 writes approval status for edited rows in
''' one transaction, then closes the form. Button3 passes a copy of the table to the export form.
''' </summary>
Public Class frmCkRequest_SpecialAgility
    Public ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim dr As DataRow
    Dim HP As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim Leave_N(4) As String
    Dim tmpID As String

    Dim LeaveL1 As Double
    Dim LeaveL4 As Double
    Dim GroupBy As String

    ''' <summary>
    ''' The menu captions come from the login settings, so each grouping item is labelled with
    ''' whatever CM column it groups by. The binding needs the TAP_IncomeSpecial_YMT table to exist
    ''' in ds_Table by this point.
    ''' </summary>
    Private Sub frm_ApproveOTSPWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MenuItem1.Text = M_Declared.LoginTime.L_Cmb1
        MenuItem2.Text = M_Declared.LoginTime.L_Cmb2
        MenuItem3.Text = M_Declared.LoginTime.L_Cmb3
        MenuItem6.Text = M_Declared.LoginTime.L_Cmb4
        MenuItem7.Text = M_Declared.LoginTime.L_Cmb5
        MenuItem8.Text = M_Declared.LoginTime.L_Cmb6

        LoadLang()

        gexTime.SetDataBinding(ds_Table, "TAP_IncomeSpecial_YMT")
        Me.Text = M_Declared.LoginTime.Name_Special2
        gexTime.Tables(0).Columns("Income").Caption = M_Declared.LoginTime.Name_Special2
    End Sub


    ''' <summary>
    ''' Clearing all groups is the only way to undo groupings, because SetGroup adds to the existing
    ''' ones.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        gexTime.RootTable.Groups.Clear()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        GroupBy = "CM1"
        SetGroup()
    End Sub

    ''' <summary>
    ''' GroupBy must already name a grid column. The new group is appended rather than replacing
    ''' earlier ones, so choosing CM1 and then CM2 nests CM2 groups inside CM1.
    ''' </summary>
    Private Sub SetGroup()
        Dim lgroup As New Janus.Windows.GridEX.GridEXGroup
        lgroup.Column = gexTime.RootTable.Columns(GroupBy)
        lgroup.GroupPrefix = ""
        gexTime.RootTable.Groups.Add(lgroup)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        GroupBy = "CM2"
        SetGroup()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        GroupBy = "CM3"
        SetGroup()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        GroupBy = "CM4"
        SetGroup()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        GroupBy = "CM5"
        SetGroup()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        GroupBy = "CM6"
        SetGroup()
    End Sub

    ''' <summary>
    ''' Setting CkApp marks each row Modified, so Button2 will then approve every row in the table.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        For Each dr As DataRow In ds_Table.Tables("TAP_IncomeSpecial_YMT").Rows
            dr("CkApp") = 1
        Next
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        For Each dr As DataRow In ds_Table.Tables("TAP_IncomeSpecial_YMT").Rows
            dr("CkApp") = 0
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Pushes any cell still being edited into the DataSet so that the last edit is included in
        ' the modified-row view below.
        gexTime.UpdateData()

        Try
            Dim modifiedRows As New DataView
            modifiedRows = New DataView(ds_Table.Tables("TAP_IncomeSpecial_YMT"))
            ' Only rows changed since the last AcceptChanges pass the filter, and each one shows
            ' its current values.
            modifiedRows.RowStateFilter = DataViewRowState.ModifiedCurrent
            If modifiedRows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cExecute.sqlStr = ""
                cExecute.cmdConnection()
                cExecute.Transaction()

                Dim myFormat As New System.Globalization.CultureInfo("en-US")

                Dim sAllID As String = ""
                Dim tDate, tHour As String
                For i As Integer = 0 To modifiedRows.Count - 1
                    ' A row with neither box ticked is skipped. If both are ticked, CkApp wins and
                    ' the row is stored as 'A'.
                    If modifiedRows(i)("CkApp") = True Or modifiedRows(i)("CkNOApp") = True Then
                        tDate = modifiedRows(i)("User_ApproveHRMemo") & ""
                        tDate = tDate.Replace("'", "")
                        ' Quotes are removed from the memo, and it is cut to 250 characters before
                        ' it goes into the SQL text.
                        If tDate.Length > 250 Then tDate = tDate.Substring(0, 250)

                        ' The stamp is built once per save as "user,time,{0},". Formatting it with
                        ' "A" then gives "user,time,A,". If the 100-character cut drops the {0},
                        ' no status letter is added.
                        If sAllID = "" Then
                            Try
                                sAllID = M_Declared.LoginTime.L_User & ","
                                sAllID &= Date.Now.ToString("d/MMM/yy HH:mm", myFormat) & ","
                                sAllID &= "{0},"
                                sAllID = sAllID.Replace("'", "")
                                If sAllID.Length > 100 Then sAllID = sAllID.Substring(0, 100)
                            Catch ex As Exception

                            End Try
                        End If

                        tHour = ""
                        If modifiedRows(i)("CkApp") = True Then
                            tHour = String.Format(sAllID, "A")
                            cmdsqlStr = "Update TAP_IncomeSpecial_YMT set Approve='A',User_ApproveHRMemo='" & tDate & "',User_ApproveHR='" & tHour & "'  Where ID_Income=" & modifiedRows(i)("ID_Income") & " "
                        Else
                            tHour = String.Format(sAllID, "N")
                            cmdsqlStr = "Update TAP_IncomeSpecial_YMT set Approve='N',User_ApproveHRMemo='" & tDate & "',User_ApproveHR='" & tHour & "'  Where ID_Income=" & modifiedRows(i)("ID_Income") & " "
                        End If
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdTxt()
                        cExecute.ExecuteNonQuery()
                    End If
                Next
                ' The commit runs only after every update has succeeded. Any exception rolls back
                ' all of them and leaves the form open.
                cExecute.Commit()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' When no rows were modified, the form closes without opening a transaction or showing
            ' a message.
            Me.Close()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        ' The layout is stored under the form's Name, which is the same file name that MenuItem19
        ' deletes.
        EXGrid.SaveLayout(gexTime, Me.Name)
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Try
            ' An error from a missing file is swallowed, so deleting a layout that does not exist
            ' does nothing.
            Kill(Application.StartupPath & "\Layout\" & Me.Name)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmExportProcess
        ' The export form receives a copy of the table, so changes made during export do not reach
        ' ds_Table. The grid itself is also passed along for its layout.
        frm.ds_.Tables.Add(ds_Table.Tables("TAP_IncomeSpecial_YMT").Copy)
        frm.gdxExport = gexTime
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name
        frm.ShowDialog()
        frm.Dispose()
    End Sub
End Class
