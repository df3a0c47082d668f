' Handles the menus and buttons of a form that shows one employee's processed time records: it
' switches grid views, saves the grid layout, prints, searches, opens dialogs to add time, shifts
' and OT, and reruns day processing for that employee. The child forms get their data from shared
' form state: tmpID, tmpIDCard, lblName.Text and the row at the current BindingContext position of
' ds_DataLoad's "DataLoad" table. Button1_Click first reads the company's newest
' TAM_ConFigProcessTime row to check lock dates. It then calls ProcessDay, which runs
' frmProcessDay, reloads the data through CkloadData and binds gexTime again.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Janus.Windows.GridEX

Partial Public Class frmAfterProcessDay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only indexes 1 and 2 are used. They hold the lock dates from Button1_Click when
    ''' CaseLockprocessDM is 1, and ProcessDay copies them to frmProcessDay.
    ''' </summary>
    Dim CkDateTimeProcess(2) As Date

    Friend WithEvents xgp2 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents gxp2 As mdobler.XPCommonControls.XPGradientPanel

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Index 0 selects Table, 1 selects CardView and 2 selects SingleCard; any other index
        ' leaves the view unchanged.
        Select Case ComboBox1.SelectedIndex
            Case 0
                gexTime.View = Janus.Windows.GridEX.View.Table
            Case 1
                gexTime.View = Janus.Windows.GridEX.View.CardView
            Case 2
                gexTime.View = Janus.Windows.GridEX.View.SingleCard
        End Select
    End Sub

    Private Sub gexTime_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.ColumnButtonClick
        Dim fr As New frmCkProcessDay
        ' Appending "" turns a Nothing tmpID into "", so Val returns 0 and the handler exits when
        ' no employee is loaded.
        If Val(tmpID & "") = 0 Then Exit Sub
        fr.TmpID = tmpID
        fr.T = lblName.Text
        ' Uses the WorkDay and No_ofShift of gexTime's current row. The form is never shown; it
        ' only runs CkTestShift and is then closed.
        fr.Test_Date = gexTime.GetValue("WorkDay")
        fr.Test_Shift = gexTime.GetValue("No_ofShift")
        fr.CkTestShift()
        fr.Close()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Single-card view shows the PersonPic column, and MenuItem11 hides it again when it
        ' returns to table view.
        gexTree.View = Janus.Windows.GridEX.View.SingleCard
        gexTree.RootTable.Columns("PersonPic").Visible = True
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        gexTree.View = Janus.Windows.GridEX.View.Table
        gexTree.RootTable.Columns("PersonPic").Visible = False
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        EXGrid.SaveLayout(gexTime, Me.Name)
    End Sub

    Private Sub mcc_PersonID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mcc_PersonID.KeyPress
        ' Only Enter (character code 13) starts the search.
        If Asc(e.KeyChar) <> 13 Then Exit Sub
        ' Looks for an exact match of the typed text in column index 2 of gexTree. CkloadData runs
        ' only when a match is found.
        If gexTree.Find(gexTree.RootTable.Columns(2), ConditionOperator.Equal, mcc_PersonID.Text, -1, 1) = False Then
            MessageBox.Show(TMsg.ไม่พบข้อมูลที่ค้นหา, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        CkloadData()
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        ' TypeProcess 6 opens frmAddTimePerson2 and every other value opens frmAddTimePerson; both
        ' get the same fields. The row-count check comes before indexing, so an empty table never
        ' reaches Rows(Position).
        If M_Declared.LoginTime.TypeProcess = 6 Then
            Dim frm As New frmAddTimePerson2
            If ds_DataLoad.Tables("DataLoad").Rows.Count <= 0 Then Exit Sub
            frm.IDcard = tmpIDCard
            frm.IDEmp = tmpID
            frm.TDateTime = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position).Item("WorkDay")
            frm.NameEmp = lblName.Text
            frm.ShowDialog()
        Else
            Dim frm As New frmAddTimePerson
            If ds_DataLoad.Tables("DataLoad").Rows.Count <= 0 Then Exit Sub
            frm.IDcard = tmpIDCard
            frm.IDEmp = tmpID
            frm.TDateTime = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position).Item("WorkDay")
            frm.NameEmp = lblName.Text
            frm.ShowDialog()
        End If
    End Sub

    Private Sub frmAfterProcessDay_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Sets the main form's title back when this form closes.
        ModulBut.FMain.Text = ModulClass.TMsg.ระบบเวลา
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim frm As New frmAddSp3ByDay
        If ds_DataLoad.Tables("DataLoad").Rows.Count <= 0 Then Exit Sub
        frm.TmpPersonID = tmpID
        frm.Ds = ds_DataLoad
        frm.tmpName = lblName.Text
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' The OT form is kept in fR_frmOTbyUser and reused while it is still open. It is created
        ' again once disposed, and it is shown modeless.
        If fR_frmOTbyUser Is Nothing OrElse fR_frmOTbyUser.IsDisposed Then
            fR_frmOTbyUser = New frmOTbyUser
        End If
        fR_frmOTbyUser.TextBox1.Text = " " & lblName.Text
        ' Start and end are both set to the current row's WorkDay, so OT loads for that single
        ' day. An empty table falls back to today.
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
            fR_frmOTbyUser.ccbDate.Value = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position).Item("WorkDay")
            fR_frmOTbyUser.ccbEDate.Value = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position).Item("WorkDay")
        Else
            fR_frmOTbyUser.ccbDate.Value = Now
            fR_frmOTbyUser.ccbEDate.Value = Now
        End If

        fR_frmOTbyUser.IDEmp = tmpID
        fR_frmOTbyUser.LoadOT()
        ' The form stays on top for every TypeProcess except 69.
        If M_Declared.LoginTime.TypeProcess <> 69 Then fR_frmOTbyUser.TopMost = True
        fR_frmOTbyUser.Show()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim Fr As New frmPrintGrex
        ' The print header holds the name, the start and end dates formatted by ConvertDate, and
        ' the time of printing.
        Fr.HStr_ = lblName.Text & "            ( " & ConvertDate(ccbStart.Value.Date) & " - " & ConvertDate(ccbEnd.Value.Date) & ")    Print time:   " & Now

        Fr.Ojb = gexTime
        Fr.ShowDialog()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim Fr As New frmPrintGrex
        Fr.Ojb = gexTree
        Fr.ShowDialog()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะประมวลผลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            ' On the first call the table may not exist yet, so Tables(...) is Nothing and the
            ' exception is swallowed.
            ds_Table.Tables("TAM_ConFigProcessTime").Rows.Clear()
        Catch ex As Exception
        End Try
        ' Picks the company's newest config row, the one with the highest ID_.
        sqlStr = " select top 1 * from  TAM_ConFigProcessTime  Where " & _
                    " ID_Company= " & LoginTime.ID_Company & "  " & _
                  " order by ID_ DESC "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigProcessTime", False)
        If ds_Table.Tables("TAM_ConFigProcessTime").Rows.Count > 0 Then
            ' With CaseLockprocessDM 1, the lock dates are only collected here for ProcessDay. A
            ' failed cast, such as DBNull, falls back to the picker values.
            If M_Declared.LoginTime.CaseLockprocessDM = 1 Then

                Try
                    CkDateTimeProcess(1) = ds_Table.Tables("TAM_ConFigProcessTime").Rows(0).Item("Date_LockProcess")
                Catch ex As Exception
                    CkDateTimeProcess(1) = ccbStart.Value
                End Try
                Try
                    CkDateTimeProcess(2) = ds_Table.Tables("TAM_ConFigProcessTime").Rows(0).Item("LockDateMonth")
                Catch ex As Exception
                    CkDateTimeProcess(2) = ccbEnd.Value
                End Try

                ' An unset Date equals Nothing (1/1/0001), which also falls back to the picker.
                If CkDateTimeProcess(1) = Nothing Then CkDateTimeProcess(1) = ccbStart.Value
                If CkDateTimeProcess(2) = Nothing Then CkDateTimeProcess(2) = ccbEnd.Value
            Else
                ' If the start date is on or before the lock date, the start moves to the day
                ' after it. For example, lock 31 Jan and start 15 Jan gives a start of 1 Feb. The
                ' answer to the message is not checked.
                If Not IsDBNull(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0).Item("Date_LockProcess")) AndAlso ccbStart.Value.Date <= ds_Table.Tables("TAM_ConFigProcessTime").Rows(0).Item("Date_LockProcess") Then
                    MessageBox.Show(TMsg.วันที่ห้ามประมวลมากกว่าวันที่เริ่มประมวล & "  " & Format(ds_Table.Tables("TAM_ConFigProcessTime").Rows(0).Item("Date_LockProcess"), "dd/MMM/yyyy"), TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                    ccbStart.Value = ds_Table.Tables("TAM_ConFigProcessTime").Rows(0).Item("Date_LockProcess")
                    ccbStart.Value = ccbStart.Value.AddDays(1)
                End If
            End If
        End If


        ' The lock shift can push the start past the end. For example, lock 31 Jan and end 20 Jan
        ' gives a start of 1 Feb, which is later than 20 Jan, so processing stops.
        If ccbStart.Value.Date > ccbEnd.Value.Date Then
            MessageBox.Show(TMsg.วันที่เริ่มประมวลน้อยกว่าวันที่สิ้นสุด, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ProcessDay()
    End Sub
    Sub ProcessDay()
        Dim txt() As String
        Try
            ' txt(0), the first space-separated word of lblName.Text, is passed as the last
            ' argument of the log entry.
            txt = lblName.Text.Split(" ")
        Catch ex As Exception

        End Try
        UpdateLogfile("Process Day by Emp", ccbStart.Value.Date & "-" & ccbEnd.Value.Date, lblName.Text, txt(0))
        ' Unbinding the grid and rejecting changes drops unsaved edits before reprocessing.
        Me.gexTime.DataSource = Nothing
        ds_DataLoad.Tables("DataLoad").RejectChanges()

        Dim frm As New frmProcessDay
        ' The panels are visible only while Process_ runs.
        xgp2.Visible = True
        gxp2.Visible = True
        frm.ckShowMsg = 1
        frm.ccb_S1.Value = ccbStart.Value
        frm.ccb_S2.Value = ccbEnd.Value
        frm.rdb_IDEmp.Checked = True
        ' Takes the text up to and including the first space. For "1001 Somchai", InStr gives 5
        ' and the result is "1001 ". With no space, InStr gives 0 and the result is "".
        frm.mccS_Emp.Text = Mid(lblName.Text, 1, InStr(lblName.Text, " "))
        frm.mccE_Emp.Text = Mid(lblName.Text, 1, InStr(lblName.Text, " "))
        ' The lock dates are passed only in this mode; otherwise frmProcessDay keeps its own
        ' values.
        If M_Declared.LoginTime.CaseLockprocessDM = 1 Then
            frm.CkDateTimeProcess(1) = Me.CkDateTimeProcess(1)
            frm.CkDateTimeProcess(2) = Me.CkDateTimeProcess(2)
        End If
        frm.Process_()
        frm.Dispose()
        xgp2.Visible = False
        gxp2.Visible = False
        ' CkloadData must refill ds_DataLoad before the grid is bound to it again.
        CkloadData()
        Me.gexTime.SetDataBinding(ds_DataLoad, "DataLoad")
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim frm As New frmOTbyUsersp
        ' Unlike MenuItem15, this creates a new form each time and shows it modal.
        frm.TextBox1.Text = "" & lblName.Text.Trim
        If ds_DataLoad.Tables("DataLoad").Rows.Count > 0 Then
            frm.ccbDate.Value = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position).Item("WorkDay")
            frm.ccbEDate.Value = ds_DataLoad.Tables("DataLoad").Rows(Me.BindingContext(ds_DataLoad, "DataLoad").Position).Item("WorkDay")
        Else
            frm.ccbDate.Value = Now
            frm.ccbEDate.Value = Now
        End If

        frm.IDEmp = tmpID
        frm.LoadOT()
        frm.ShowDialog()
    End Sub

End Class
