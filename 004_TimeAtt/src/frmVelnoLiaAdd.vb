''' <summary>
''' Lists TAP_TimeReport rows in the gexStatus grid and lets the user edit, delete, add and open a
''' row. ds_Table is the shared in-memory copy: LoadData refills it and SetDataBindings binds the
''' grid to it once at load. Grid edits and deletions change ds_Table and are then sent back through
''' da_SyriLio_CT. New rows skip ds_Table: the entry panel inserts them with a separate
''' ConnExecuteOther transaction and then calls LoadData, so the grid shows the stored data.
''' </summary>
Public Class frmVelnoLiaAdd
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Holds only the TAP_TimeReport table, and the grid is bound to it, so clearing it also
    ''' empties the grid.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_SyriLio_CT As Mydata = New Mydata(adoConn, "SyriLio_CT", "")

    Private Sub frmVelnoLiaAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts on today; Button4 takes its day part as the date of both the start and end times.
        ccb1.Value = Now
        LoadData()
        SetDataBindings()
    End Sub


    Sub LoadData()
        Try
            ' On the first load the table does not exist yet, so this call throws; the empty Catch
            ' lets the query still run.
            ds_Table.Tables("TAP_TimeReport").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "select * from TAP_TimeReport "

        da_SyriLio_CT.GetDataset(ds_Table, sqlStr, "TAP_TimeReport", False)
    End Sub

    Sub SetDataBindings()
        gexStatus.SetDataBinding(ds_Table, "TAP_TimeReport")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        GroupBox3.Visible = True
        GroupBox2.Visible = True
    End Sub

    Private Sub gexStatus_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gexStatus.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = Keys.Enter Then

            ' UpdateData moves the cell being edited into ds_Table before Update, so that edit is
            ' saved too.
            gexStatus.UpdateData()
            da_SyriLio_CT.Update(ds_Table, "TAP_TimeReport")

            BindingContext(ds_Table).EndCurrentEdit()

            gexStatus.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
            gexStatus.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False

            ' The reload replaces the local rows with the stored ones, and MoveFirst then puts the
            ' cursor on the first row.
            LoadData()

            gexStatus.MoveFirst()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            ' Delete rights are turned on just around gexStatus.Delete and off again after it, so
            ' rows are removed only after the Yes answer.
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

            ' Sends the row removed from ds_Table to the database.
            da_SyriLio_CT.UpdateNoTry(ds_Table, "TAP_TimeReport")
            gexStatus.RootTable.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ts() As String
        Dim Dbinsert As ConnExecuteOther
        Dim pTimeS As DateTime
        Dim pTimeE As DateTime

        ' The masked text is split on ':' into hour and minute, and Val reads a blank part as 0;
        ' "08:30" becomes 8:30 on ccb1's date, while "25:10" fails the hour check and stops the
        ' insert.
        ts = Split(mkeOT_TimeS.Text, ":")
        If Val(ts(1)) >= 60 Or Val(ts(0)) >= 24 Then
            MessageBox.Show(TMsg.ยังไม่ได้ใส่เวลา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        pTimeS = New DateTime(ccb1.Value.Year, ccb1.Value.Month, ccb1.Value.Day, Val(ts(0)), Val(ts(1)), 0)

        ts = Split(mkeOT_TimeE.Text, ":")
        If Val(ts(1)) >= 60 Or Val(ts(0)) >= 24 Then
            MessageBox.Show(TMsg.ยังไม่ได้ใส่เวลา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        pTimeE = New DateTime(ccb1.Value.Year, ccb1.Value.Month, ccb1.Value.Day, Val(ts(0)), Val(ts(1)), 0)

        Dbinsert = New ConnExecuteOther("SyriLio_CT", "")
        Try


            Dbinsert.BeginTransaction()

            cmdsqlStr = " INSERT INTO  TAP_TimeReport( Date_, TimeS, TimeE, Note_) VALUES(?,?,?,?)"
            Dbinsert.sqlStr = cmdsqlStr
            Dbinsert.cmdConnection()
            Dbinsert.Transaction()

            'parameter For SQL
            Dbinsert.sqlParameter("D;D;D;NV")

            ' The ? placeholders are bound by position, so these four values must stay in the
            ' column order Date_, TimeS, TimeE, Note_.
            Dbinsert.parameter("@p1", ccb1.Value.Date)
            Dbinsert.parameter("@p2", pTimeS)
            Dbinsert.parameter("@p3", pTimeE)
            Dbinsert.parameter("@p4", TextBox1.Text)


            Dbinsert.ExecuteNonQuery()
            Dbinsert.Commit()

        Catch ex As Exception
            ' After a rollback the error is shown and the panel stays open with the entry.
            Dbinsert.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End Try

        ' This is reached only after a commit, so the panel hides and the reload shows the new
        ' row.
        GroupBox3.Visible = False
        GroupBox2.Visible = False
        LoadData()


    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        GroupBox3.Visible = False
        GroupBox2.Visible = False
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim td As New frmTimeVelnoLiaAdd2()
        ' Passes the first column of the current grid row as ID_ and waits for the modal dialog to
        ' close.
        td.ID_ = gexStatus.GetValue(0)
        td.ShowDialog()

    End Sub
End Class
