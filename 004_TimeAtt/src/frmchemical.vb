' Shows one person's chemical records from TAP_Bio_Torvevex in a grid and lets the user mark them
' deleted, or in mode 256 add and remove them. All methods share ds_Table. LoadData fills its
' TAP_Bio_Torvevex table through da_Table, SetDataBindings binds the grid to it, and the same
' adapter writes grid edits back. The load handler must run formatting, loading and binding in
' that order before the buttons act on the current grid row.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
''' <summary>
''' Lists the 60 newest TAP_Bio_Torvevex rows for IDEmp. When TypeProcess is 256, rows can be added
''' and are deleted outright. In any other mode, delete only sets statusdel.
''' </summary>
Public Class frmchemical
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills and updates TAP_Bio_Torvevex, so writes back rows from the same table it loaded.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")
    Public IDEmp As String
    Public NameEmp As String
    ''' <summary>
    ''' Add/save toggle for Button3: False means the next click starts a new row, True means it
    ''' saves it.
    ''' </summary>
    Public ckA As Boolean
#Region " Add Time Personal "
    ''' <summary>
    ''' Both conditions match statusdel = True, so a marked-deleted row shows red, bold and struck
    ''' out together.
    ''' </summary>
    Private Sub AddConditionalFormatting()
        Dim gc As Janus.Windows.GridEX.GridEXFormatCondition
        gc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTimeCard.RootTable.Columns("statusdel"), ConditionOperator.Equal, True)
        gc.FormatStyle.FontBold = TriState.True
        gc.FormatStyle.ForeColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(gc)

        gc = New Janus.Windows.GridEX.GridEXFormatCondition(gexTimeCard.RootTable.Columns("statusdel"), ConditionOperator.Equal, True)
        gc.FormatStyle.FontStrikeout = TriState.True
        gc.FormatStyle.ForeColor = Color.Red
        gexTimeCard.RootTable.FormatConditions.Add(gc)

        Dim cs As String()
        Dim dr As DataRow
    End Sub

    Sub loadDataSelect()
        ds_Table.Clear()
        Reset()
        ' Mode 256 loads no extra lookup data; other modes refill ds_Table through
        ' TAM_StatusInout.
        If LoginTime.TypeProcess = 256 Then

        Else
            ds_Table = LoadTableMaster.TAM_StatusInout(ds_Table, da_TableTmp)
        End If
    End Sub
    Private Sub frmAddTimePerson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddConditionalFormatting()
        loadDataSelect()
        LoadData()
        SetDataBindings()
        ' Mode 256 hides the approval columns, reuses User_Approve1 as a remarks column and shows
        ' the add button.
        If LoginTime.TypeProcess = 256 Then
            gexTimeCard.Tables(0).Columns("Approve").Visible = False
            gexTimeCard.Tables(0).Columns("User_Approve1").Caption = "หมายเหตุ"
            gexTimeCard.Tables(0).Columns("User_Approve2").Visible = False
            gexTimeCard.Tables(0).Columns("User_Approve3").Visible = False
            Button3.Visible = True
        End If


    End Sub
    Public Sub LoadData()
        Dim daTmp As New Mydata(adoConn, "", "")
        Dim dv As New DataView
        Dim dayEffect(2) As Date
        ' On the first call the table may not exist yet; the exception from clearing it is
        ' swallowed so loading goes on.
        Try
            ds_Table.Tables("TAP_Bio_Torvevex").Clear()
            Reset()
        Catch expr As Exception
        End Try

        ' Doubling single quotes keeps an apostrophe in IDEmp inside the string literal. Newest
        ' DateS first, so the 60 rows are the most recent.
        sqlStr = "select Top 60 * from TAP_Bio_Torvevex Where  PersonID =" & "'" & Replace(IDEmp, "'", "''") & "'" & "  order by TAP_Bio_Torvevex.DateS Desc "
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_Bio_Torvevex", False)

    End Sub
    Sub SetDataBindings()
        gexTimeCard.SetDataBinding(ds_Table, "TAP_Bio_Torvevex")

    End Sub
#End Region


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If LoginTime.TypeProcess = 256 Then
            If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' This removes the selected row only: the key also holds statusdel, so a person
                    ' can have a deleted and a live row for the same date.
                    cmdsqlStr = " Delete TAP_Bio_Torvevex  Where  PersonID ='" & Replace(IDEmp, "'", "''") & "' and TAP_Bio_Torvevex.DateS ='" & ConvertDate(gexTimeCard.GetValue("DateS")) & "' and statusdel=?"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter_Value("@p1", "B", gexTimeCard.GetValue("statusdel"))
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' On failure the delete is rolled back and the error is shown, and the grid is
                    ' still reloaded below.
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                cExecute.Close()
                ' Reloads whether the delete committed or was rolled back, so the grid matches the
                ' database.
                LoadData()
            End If
        Else
            If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                ' Commits pending grid edits to ds_Table first, so the flag is set on the row as
                ' the user left it.
                gexTimeCard.UpdateData()
                ' Uses the binding position, which follows the grid's current row because the grid
                ' is bound to this table.
                ds_Table.Tables("TAP_Bio_Torvevex").Rows(Me.BindingContext(ds_Table, "TAP_Bio_Torvevex").Position).Item("statusdel") = True
                ' An error message is shown when Update returns True.
                If da_Table.Update(ds_Table, "TAP_Bio_Torvevex") Then MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Appending "" turns a DBNull DateS into an empty string for the log entry.
                Old_DaTA = ds_Table.Tables("TAP_Bio_Torvevex").Rows(Me.BindingContext(ds_Table, "TAP_Bio_Torvevex").Position).Item("DateS") & ""
                New_DaTA = ""
                UpdateLogfile("ลบค่าสารเคมี", Old_DaTA, New_DaTA, NameEmp & "")
                gexTimeCard.AllowAddNew = InheritableBoolean.False
                gexTimeCard.RootTable.AllowAddNew = InheritableBoolean.False
            End If
        End If

    End Sub


    Private Sub ccbDateTime_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadData()
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ckA = False Then
            ckA = True
            gexTimeCard.AllowAddNew = InheritableBoolean.True
            gexTimeCard.RootTable.AllowAddNew = InheritableBoolean.True

            gexTimeCard.MoveToNewRecord()
            ' The new row is pre-filled with the owner, a live status, creator 0 and the current
            ' time before the user edits it.
            gexTimeCard.SetValue("PersonID", IDEmp)
            gexTimeCard.SetValue("statusdel", False)
            gexTimeCard.SetValue("CreateBy", 0)
            gexTimeCard.SetValue("CreateDate", Now)

            gexTimeCard.Tables(0).Columns("DateS").EditType = EditType.CalendarCombo
            gexTimeCard.Tables(0).Columns("DateS").EditType = EditType.CalendarCombo
            gexTimeCard.Tables(0).Columns("User_Approve1").EditType = EditType.TextBox

            ' Puts the cursor on the second column for the user's first input.
            gexTimeCard.CurrentColumn = gexTimeCard.RootTable.Columns(1)
            gexTimeCard.Focus()
            Button3.Text = "บันทึก"
        Else
            ckA = False
            Button3.Text = "เพิ่ม"
            ' UpdateData moves the edited new row into ds_Table before Update sends it to the
            ' database; without it the row would not be saved.
            gexTimeCard.UpdateData()
            da_Table.Update(ds_Table, "TAP_Bio_Torvevex")
            gexTimeCard.AllowAddNew = InheritableBoolean.False
            gexTimeCard.RootTable.AllowAddNew = InheritableBoolean.False

        End If
    End Sub

End Class
