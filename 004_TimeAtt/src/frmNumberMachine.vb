''' <summary>
''' Keeps the TAM_NameMachine table of machine IDs and names editable through a Janus GridEX grid
''' bound to one DataSet. On load the form sets its captions, fills the DataSet, binds the grid, and
''' then applies menu permissions and column options that depend on the process type. Add opens a
''' new grid row, and pressing Enter in the grid writes pending edits to the database and reloads.
''' Delete removes the current row after confirmation and writes the change at once. Another button
''' inserts one row for each distinct machine number found in TAP_TimeInOut and then reloads.
''' </summary>
Public Class frmNumberMachine
    ''' <summary>
    ''' The grid is bound to this DataSet once, at load, and LoadData refills the same table in
    ''' place so that binding stays in use.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Captions change only when Lang is "E"; in any other case the designer text stays. LoadLabel
    ''' runs before the Ck_Label lookups, whose indices 1 to 6 fill the title, two column captions
    ''' and three buttons.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Me.gexStatus.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 2)
            Me.gexStatus.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            Me.Button2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Me.Button3.Text = LoginTime.Ck_Label(Me.Name, 6)
        End If
    End Sub

    Private Sub frmNumberMachine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadLang()
        LoadData()
        SetDataBindings()
        Dim i As Integer
        ' Permissions for menu code "162" apply only when Type_OpenMenu is 1. "A" enables adding,
        ' "D" enables deleting, and without "E" the first two columns (0 and 1) become read-only.
        If LoginTime.Type_OpenMenu = 1 Then
            Me.Button2.Enabled = LoginTime.Ck_MENU_VADE("162", "A")
            Me.Button1.Enabled = LoginTime.Ck_MENU_VADE("162", "D")

            If LoginTime.Ck_MENU_VADE("162", "E") = False Then
                For i = 0 To 1
                    Me.gexStatus.Tables(0).Columns(i).EditType = Janus.Windows.GridEX.EditType.NoEdit
                Next
            End If
        End If
        If LoginTime.TypeProcess = EmName_VB.P281_NORLETOR Then
            gexStatus.Tables(0).Columns("N_NameMachine").ButtonStyle = Janus.Windows.GridEX.ButtonStyle.Ellipsis
        End If
        If LoginTime.TypeProcess = 340 Then
            gexStatus.Tables(0).Columns("sysR1").Visible = True
        End If
    End Sub
    Sub LoadData()
        Try
            ' On the first call the table does not exist yet, so Clear throws and the empty Catch
            ' ignores it, which also skips Reset.
            Me.ds_Table.Tables("TAM_NameMachine").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_NameMachine"
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_NameMachine", False)
    End Sub
    Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "TAM_NameMachine")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        ' The cursor goes to the new row with column 1 current. The row is not saved until Enter
        ' is handled in gexStatus_KeyUp.
        gexStatus.MoveToNewRecord()
        gexStatus.CurrentColumn = Me.gexStatus.RootTable.Columns(1)
        gexStatus.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DtDel As New Mydata(adoConn, "", "")
        Dim result As New DialogResult
        result = MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If result = Windows.Forms.DialogResult.Yes Then

            ' Deleting and adding are switched on only for the Delete call, then switched off
            ' again before UpdateNoTry writes the removal to the database.
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            Me.gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
            Me.gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True

            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            Me.gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            gexStatus.Delete()

            Me.gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            Me.gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            Me.gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            Me.gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
            da_Table.UpdateNoTry(ds_Table, "TAM_NameMachine")
            Me.gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

        End If
    End Sub

    Private Sub gexStatus_ColumnButtonClick(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexStatus.ColumnButtonClick
        ' Appending "" turns a DBNull ID into an empty string, so frmSetDay opens only when the
        ' current row has a non-blank N_MachineID.
        If gexStatus.GetValue("N_MachineID") & "" <> "" Then
            Dim frm As New frmSetDay
            frm.SN = CStr(gexStatus.GetValue("N_MachineID"))

            frm.ShowDialog()
        End If
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        ' UpdateData moves cell edits into the DataSet before da_Table.Update writes them. Adding
        ' is then switched off, and the reload shows the rows as stored.
        If e.KeyCode = Keys.Enter Or e.KeyValue = 13 Then
            gexStatus.UpdateData()
            da_Table.Update(ds_Table, "TAM_NameMachine")
            Me.BindingContext(ds_Table).EndCurrentEdit()
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            Me.gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            LoadData()
            gexStatus.MoveFirst()
        End If
    End Sub

    Private Sub gexStatus_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexStatus.FormattingRow

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        Dim ds_Tmp As New DataSet
        Dim da_Tmp As New Mydata(adoConn, "", "")
        Try
            ' A new DataSet has no MachineNo table, so this Clear throws and the Catch ignores it.
            ds_Tmp.Tables("MachineNo").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select Distinct MachineNo from TAP_TimeInOut"
        da_Tmp.GetDataset(ds_Tmp, sqlStr, "MachineNo", False)
        ' Each non-blank machine number is inserted as both the ID and the name, in its own
        ' transaction. Single quotes are doubled so the value fits inside the SQL string literal,
        ' and an insert that throws is rolled back while the loop goes on.
        For Each dr As DataRow In ds_Tmp.Tables("MachineNo").Rows
            If dr("MachineNo") & "" <> "" Then
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    Dim machineNo As String = Replace(CStr(dr("MachineNo")), "'", "''")
                    cmdsqlStr = "insert into TAM_NameMachine (N_MachineID,N_NameMachine) " & " values('" & machineNo & "','" & machineNo & "') "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
        Next
        ' Reloading makes the inserted rows visible in the grid.
        LoadData()
    End Sub
End Class
