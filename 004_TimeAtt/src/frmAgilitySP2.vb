''' <summary>
''' Shows up to the 60 newest TAP_IncomeSpecial_YMT rows for the person in IDEmp, newest DateS
''' first, in a grid, and lets the user flag the current row as deleted. Load adds the highlight for
''' flagged rows, fills the DataSet and binds it, so IDEmp must be set before the form is shown.
''' Deleting sets StatusDel instead of removing the row, then writes it back and logs it under
''' NameEmp.
''' </summary>
Public Class frmAgilitySP2

    Private LoadTableMaster As New ConnLoadTableMaster
    Private ds_Table As New DataSet
    Private da_Table As Mydata = New Mydata(ModulClass.adoConn, "", "")
    Private da_TableTmp As Mydata = New Mydata(ModulClass.adoConn, "", "")
    Public IDEmp As String
    Public NameEmp As String
    Public ckA As Boolean
    Private Sub AddConditionalFormatting()

        Dim fc As Janus.Windows.GridEX.GridEXFormatCondition

        ' Rows whose statusdel is True are highlighted. The second BackColor assignment replaces
        ' the first, so flagged rows show red.
        fc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTimeCard.RootTable.Columns("statusdel"), Janus.Windows.GridEX.ConditionOperator.Equal, True)
        fc.FormatStyle.BackColor = Color.FromArgb(124, 124, 124)
        fc.FormatStyle.BackColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(fc)

    End Sub
    Private Sub frmAddTimePerson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = LoginTime.Name_Special2

        AddConditionalFormatting()
        Call LoadData()
        Call SetDataBindings()

    End Sub
    Sub LoadData()
        Dim cnDetail As New Mydata(ModulClass.adoConn, "", "")
        Dim dvTmp As DataView = New DataView
        With ds_Table
            Try
                ' Empties rows from a previous load. On the first load the table is absent, so
                ' Clear throws and FileSystem.Reset, which closes files opened with FileOpen, is
                ' skipped.
                .Tables("TAP_IncomeSpecial_YMT").Clear()


                FileSystem.Reset()
            Catch ex As Exception
            End Try

            '------------------SelectSQL---------------------
            sqlStr = "select Top 60 * from TAP_IncomeSpecial_YMT Where  PersonID ='" & Replace(IDEmp & "", "'", "''") & "'  order by TAP_IncomeSpecial_YMT.DateS Desc "
            ' IDEmp is compared as quoted text, with its single quotes doubled.
            da_Table.GetDataset(ds_Table, sqlStr, "TAP_IncomeSpecial_YMT", False)
        End With
    End Sub

    Sub SetDataBindings()
        Me.gexTimeCard.SetDataBinding(ds_Table, "TAP_IncomeSpecial_YMT")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            ' Commits any pending grid edit before the current position is read.
            gexTimeCard.UpdateData()
            ' Position is negative when there is no current row, and then nothing is flagged or
            ' logged.
            If Me.BindingContext(ds_Table, "TAP_IncomeSpecial_YMT").Position < 0 Then Exit Sub
            ds_Table.Tables("TAP_IncomeSpecial_YMT").Rows(Me.BindingContext(ds_Table, "TAP_IncomeSpecial_YMT").Position).Item("StatusDel") = True
            da_Table.Update(ds_Table, "TAP_IncomeSpecial_YMT")
            ' The flagged row's DateS is logged as the old value. The row is still in the table
            ' because it was only flagged.
            Old_DaTA = ds_Table.Tables("TAP_IncomeSpecial_YMT").Rows(Me.BindingContext(ds_Table, "TAP_IncomeSpecial_YMT").Position).Item("DateS") & ""
            New_DaTA = ""
            UpdateLogfile("ลบ" & LoginTime.Name_Special2, Old_DaTA, New_DaTA, NameEmp & "")
            gexTimeCard.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexTimeCard.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        End If
    End Sub

    ''' <summary>
    ''' Refetches the same query with no date filter. It is not wired by a Handles clause in this
    ''' class.
    ''' </summary>
    Private Sub ccbDateTime_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Call LoadData()
    End Sub

End Class
