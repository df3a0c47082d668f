' Keeps per-company lists of time-in and time-out adjustment records, one grid per tab, both bound
' to tables held in the single shared ds_Table. On load, captions are set, LoadData queries both
' tables, and the grids are bound. Add buttons open a new grid row, and pressing Enter commits it,
' stamps the company, writes it back through that table's adapter and reloads. Delete buttons ask
' for confirmation, allow deletion only for the one call, then write the change back.
Imports System.Data.SqlClient
Public Class frmSetLateNewTime
    ''' <summary>
    ''' Shared by both grids, their bindings and both adapters; each table is reached by name,
    ''' TAP_ObmevikLate or TAP_ObmevikTimeOut.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills and writes TAP_ObmevikLate; da2_Table does the same for TAP_ObmevikTimeOut.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim da2_Table As New Mydata(adoConn, "", "")
    Dim da_TableTmp As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Changes captions only when Lang is "E"; otherwise the designer captions stay. The column
    ''' indexes 0 to 3 rely on the grids' column order.
    ''' </summary>
    Public Sub torE()
        If Lang = "E" Then
            Me.Text = ("Time in-out adjustment")
            Button1.Text = ("Close")
            Button2.Text = ("Add")
            Button3.Text = ("Delete")
            Button6.Text = ("Close")
            Button4.Text = ("Add")
            Button5.Text = ("Delete")
            gexStatus.Tables(0).Columns(0).Caption = TMsg.วันที่
            gexStatus.Tables(0).Columns(1).Caption = TMsg.กะ
            gexStatus.Tables(0).Columns(2).Caption = TMsg.สาย
            gexStatus.Tables(0).Columns(3).Caption = TMsg.หมายเหตุ

            GridEX1.Tables(0).Columns(0).Caption = TMsg.วันที่
            GridEX1.Tables(0).Columns(1).Caption = TMsg.กะ
            GridEX1.Tables(0).Columns(2).Caption = TMsg.สาย
            GridEX1.Tables(0).Columns(3).Caption = TMsg.หมายเหตุ

            Me.TabPage3.Text = "Time In adjustment"
            Me.TabPage4.Text = "Time Out adjustment"

        End If
    End Sub
    Private Sub frmSetLateNewTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: LoadData must create both tables in ds_Table before SetDataBindings binds
        ' the grids to them by name, and the column changes below need the bound grid.
        Call torE()
        Call LoadData()
        Call SetDataBindings()
        If LoginTime.TypeProcess = 23 Then
            ' Touches gexStatus only; GridEX1 keeps its Time_Obmevik column and Shift caption.
            gexStatus.Tables(0).Columns("Time_Obmevik").Visible = False
            gexStatus.Tables(0).Columns("Shift").Caption = "หมายเลขเครื่อง"
        End If
        ' Permission gating happens only when Type_OpenMenu is 1; Add buttons follow the "A" check
        ' and Delete buttons the "D" check.
        If LoginTime.Type_OpenMenu = 1 Then
            Me.Button2.Enabled = LoginTime.Ck_MENU_VADE("145", "A")
            Me.Button3.Enabled = LoginTime.Ck_MENU_VADE("145", "D")
            Me.Button4.Enabled = LoginTime.Ck_MENU_VADE("145", "A")
            Me.Button5.Enabled = LoginTime.Ck_MENU_VADE("145", "D")
        End If
    End Sub
    ''' <summary>
    ''' Each table is filtered to the logged-in company and sorted with the newest Date_Obmevik first.
    ''' </summary>
    Public Sub LoadData()
        ' On the first load the table does not exist yet, so Tables(...) returns Nothing and Clear
        ' throws; the empty Catch lets that first call go on to the query.
        Try
            ds_Table.Tables("TAP_ObmevikLate").Clear()
            FileSystem.Reset()
        Catch ex As Exception
        End Try
        ' The company id is joined into the SQL text, so an ID_Company of 5 gives "... Where
        ' ID_Company = 5 order by Date_Obmevik desc".
        sqlStr = "select * from TAP_ObmevikLate Where ID_Company  = " & LoginTime.ID_Company & " order by  Date_Obmevik desc "

        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikLate", False)
        Try
            ds_Table.Tables("TAP_ObmevikTimeOut").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "select * from TAP_ObmevikTimeOut Where ID_Company  = " & LoginTime.ID_Company & " order by  Date_Obmevik desc "
        da2_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikTimeOut", False)
    End Sub
    Public Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "TAP_ObmevikLate")
        GridEX1.SetDataBinding(ds_Table, "TAP_ObmevikTimeOut")
    End Sub

    ''' <summary>
    ''' Answering No leaves the grid and database untouched. Delete is allowed only around
    ''' gexStatus.Delete() and is switched off again, so rows cannot be deleted in the grid outside
    ''' this button.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub
        gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.Delete()
        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False


        gexStatus.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        ' Sends the deletion to the database after the grid flags are reset.
        da_Table.UpdateNoTry(ds_Table, "TAP_ObmevikLate")
        gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

    End Sub
    ''' <summary>
    ''' The new row is not saved here; it stays pending until Enter in gexStatus_KeyUp. Column 1 is
    ''' the first cell put in edit.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        gexStatus.MoveToNewRecord()
        gexStatus.CurrentColumn = gexStatus.RootTable.Columns(1)
        gexStatus.Focus()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = Keys.Enter Then

            ' Pushes the grid's pending edit into the bound DataTable before the row is read by
            ' position.
            gexStatus.UpdateData()
            ' Position is -1 when the table is empty, so the guard avoids indexing Rows(-1). The
            ' company is stamped because LoadData filters on ID_Company, so a row saved under
            ' another value would not appear after the reload.
            If Me.BindingContext(ds_Table, "TAP_ObmevikLate").Position >= 0 Then
                ds_Table.Tables("TAP_ObmevikLate").Rows(Me.BindingContext(ds_Table, "TAP_ObmevikLate").Position).Item("ID_Company") = LoginTime.ID_Company
            End If

            da_Table.Update(ds_Table, "TAP_ObmevikLate")
            Me.BindingContext(ds_Table).EndCurrentEdit()
            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            ' Re-querying reorders rows by Date_Obmevik descending, so MoveFirst lands on the
            ' newest date, not necessarily the row just entered.
            Call LoadData()
            gexStatus.MoveFirst()
        End If
    End Sub

    ''' <summary>
    ''' Time-out counterpart of Button2, opening a pending row in GridEX1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GridEX1.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        GridEX1.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        GridEX1.MoveToNewRecord()
        GridEX1.CurrentColumn = GridEX1.RootTable.Columns(1)
        GridEX1.Focus()
    End Sub

    ''' <summary>
    ''' Time-out counterpart of Button3: it deletes from GridEX1 and writes through da2_Table.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub
        GridEX1.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        GridEX1.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        GridEX1.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        GridEX1.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        GridEX1.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        GridEX1.Delete()
        GridEX1.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        GridEX1.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        GridEX1.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        GridEX1.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

        da2_Table.UpdateNoTry(ds_Table, "TAP_ObmevikTimeOut")
        GridEX1.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
    End Sub

    ''' <summary>
    ''' Same as gexStatus_KeyUp, for TAP_ObmevikTimeOut through da2_Table.
    ''' </summary>
    Private Sub GridEX1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = Keys.Enter Then

            GridEX1.UpdateData()
            If Me.BindingContext(ds_Table, "TAP_ObmevikTimeOut").Position >= 0 Then
                ds_Table.Tables("TAP_ObmevikTimeOut").Rows(Me.BindingContext(ds_Table, "TAP_ObmevikTimeOut").Position).Item("ID_Company") = LoginTime.ID_Company
            End If

            da2_Table.Update(ds_Table, "TAP_ObmevikTimeOut")
            Me.BindingContext(ds_Table).EndCurrentEdit()
            GridEX1.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            GridEX1.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            Call LoadData()
            GridEX1.MoveFirst()
        End If
    End Sub

    ''' <summary>
    ''' Closes the form, as Button1 does on the other tab.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The handler has no body, so GridEX1 rows keep their default formatting.
    ''' </summary>
    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

    End Sub
End Class
