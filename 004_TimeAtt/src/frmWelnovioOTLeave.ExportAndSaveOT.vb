' Handles the form's approval work for overtime, leave and special-income requests: it looks up
' approver chains, exports the active tab's data, opens detail or approval views from grid links,
' and saves HR approval of overtime. The approver lookup builds one query that links a request to
' its employee, to an organisational unit chosen by the login's ApproveGrop, to an approval group
' and to up to six approver people. The query result goes into the shared ds_Table under
' "UserApp". Export copies the selected tab's table into an frmExportProcess dialog and calls ckTE
' before the dialog and ckTh after it. Button4 runs each ticked save routine in a fixed order,
' reloads with the loader that matches case_, and then reports completion.
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frmWelnovioOTLeave
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Approver names of a TAP_IncomeSpecial_YMT request, read the same way as for TAP_IncomeSpecial_FENVEBEX.
    ''' </summary>
    Public Function TAP_IncomeSpecial_YMT(xID As String, I As Integer) As String
        ' Passes its own table name as T_, so both the SELECT list and the FROM clause read
        ' TAP_IncomeSpecial_YMT instead of the default table.
        Return TAP_IncomeSpecial_FENVEBEX(xID, I, "TAP_IncomeSpecial_YMT")
    End Function

    Public Function TAP_IncomeSpecial_FENVEBEX(xID As String, I As Integer, Optional T_ As String = "TAP_IncomeSpecial_FENVEBEX") As String
        Dim sql, sqlwhere, xxx, xcmb As String
        Dim dr As DataRow
        Dim ApproveGrop As Int32
        Dim approverName As String
        ' Each approver slot pN yields a Thai name and an English name. The English parts are
        ' wrapped in isnull, so a missing first or last name still produces a string.
        sql = "SELECT " & T_ & ".* " _
            & ",p1.FnameT + '  ' + p1.LnameT as P1NameT , isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE " _
            & ",p2.FnameT + '  ' + p2.LnameT as P2NameT , isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE " _
            & ",p3.FnameT + '  ' + p3.LnameT as p3NameT , isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE " _
            & ",p4.FnameT + '  ' + p4.LnameT as p4NameT , isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE " _
            & ",p5.FnameT + '  ' + p5.LnameT as p5NameT , isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE " _
            & ",p6.FnameT + '  ' + p6.LnameT as p6NameT , isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "

        sqlwhere = " FROM " & T_ & " left outer join pnt_person on " & T_ & ".personid = pnt_person.personid "

        ' ApproveGrop picks how an employee reaches an approval group. The value 7 matches the
        ' person ID directly against TAM_ApproveCmb.cmbid. Any other value N joins pnm_cmbN
        ' through the person's cmbNid column. For example, ApproveGrop = 3 makes String.Format
        ' turn every {0} into 3, giving pnm_cmb3 and pnt_person.cmb3id.
        ApproveGrop = M_Declared.LoginTime.ApproveGrop

        If ApproveGrop = 7 Then
            sqlwhere += " left outer join TAM_ApproveCmb on pnt_person.personid = TAM_ApproveCmb.cmbid "
        Else
            sqlwhere += " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id " _
                                & " left outer join TAM_ApproveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveCmb.cmbid "
            sqlwhere = String.Format(sqlwhere, ApproveGrop)
        End If

        ' The WHERE clause keeps only approval groups of the employee's own company and only the
        ' request whose ID_Income equals Val(xID). Val reads leading digits, so "12abc" gives 12,
        ' and a non-numeric xID gives 0.
        sqlwhere += " left outer join TAM_ApproveGroup on TAM_ApproveCmb.groupid = TAM_ApproveGroup.groupid " _
        & " Left join PNT_Person as p1 on TAM_ApproveGroup.personid1 = p1.PersonID " _
        & " Left join PNT_Person as p2 on TAM_ApproveGroup.personid2 = p2.PersonID " _
        & " Left join PNT_Person as p3 on TAM_ApproveGroup.personid3 = p3.PersonID " _
        & " Left join PNT_Person as p4 on TAM_ApproveGroup.personid4 = p4.PersonID " _
        & " Left join PNT_Person as p5 on TAM_ApproveGroup.personid5 = p5.PersonID " _
        & " Left join PNT_Person as p6 on TAM_ApproveGroup.personid6 = p6.PersonID  where TAM_ApproveGroup.companyid = PNT_Person.CompanyID and ID_Income= " & Val(xID)

        ' Clearing UserApp first stops rows from an earlier lookup from being read as this one's
        ' result. The empty Catch covers the first call, when the table does not exist yet.
        Try
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception
        End Try

        ' The query result is loaded into ds_Table as "UserApp", and the lines below read that
        ' table.
        da_Table.GetDataset(ds_Table, sql & sqlwhere, "UserApp", False)

        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            dr = ds_Table.Tables("UserApp").Rows(0)

            ' In the summary, each label variable is followed by that approver's name column. Lang
            ' = "T" selects the Thai columns, and any other value selects the English ones.
            If I = 0 Then
                If Lang = "T" Then
                    sqlwhere = คนอนุมัติที่1 & dr.Item("P1NameT") & Chr(13)
                    sqlwhere &= คนอนุมัติที่2 & dr.Item("P2NameT") & Chr(13)
                    sqlwhere &= คนอนุมัติที่3 & dr.Item("P3NameT") & Chr(13)
                    sqlwhere &= คนอนุมัติที่4 & dr.Item("P4NameT") & Chr(13)
                    sqlwhere &= คนอนุมัติที่5 & dr.Item("P5NameT") & Chr(13)
                Else
                    sqlwhere = คนอนุมัติที่1 & dr.Item("P1NameE") & Chr(13)
                    sqlwhere &= คนอนุมัติที่2 & dr.Item("P2NameE") & Chr(13)
                    sqlwhere &= คนอนุมัติที่3 & dr.Item("P3NameE") & Chr(13)
                    sqlwhere &= คนอนุมัติที่4 & dr.Item("P4NameE") & Chr(13)
                    sqlwhere &= คนอนุมัติที่5 & dr.Item("P5NameE") & Chr(13)
                End If

                ' The sixth line has no trailing Chr(13). With TypeProcess 133 its column does not
                ' depend on Lang.
                If M_Declared.LoginTime.TypeProcess = EmName_VB.P133_TorroNex Then
                    ' MNameT is not one of the aliases built above, so under TypeProcess 133 it
                    ' can only come from the request table's own columns through T_.*.
                    sqlwhere &= คนอนุมัติที่6 & dr.Item("MNameT") & ""
                Else
                    sqlwhere &= คนอนุมัติที่6 & dr.Item(If(Lang = "T", "P6NameT", "P6NameE"))
                End If

                ' For I = 0 this dialog is the whole output. The summary text is built in
                ' sqlwhere, which is no longer needed for the query at this point.
                MessageBox.Show(sqlwhere, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If Lang = "T" Then
                    Select Case I
                        Case 1
                            approverName = dr.Item("P1NameT") & ""
                        Case 2
                            approverName = dr.Item("P2NameT") & ""
                        Case 3
                            approverName = dr.Item("P3NameT") & ""
                        Case 4
                            approverName = dr.Item("P4NameT") & ""
                        Case 5
                            approverName = dr.Item("P5NameT") & ""
                        Case 6
                            approverName = dr.Item("P6NameT") & ""
                    End Select
                Else
                    Select Case I
                        Case 1
                            approverName = dr.Item("P1NameE") & ""
                        Case 2
                            approverName = dr.Item("P2NameE") & ""
                        Case 3
                            approverName = dr.Item("P3NameE") & ""
                        Case 4
                            approverName = dr.Item("P4NameE") & ""
                        Case 5
                            approverName = dr.Item("P5NameE") & ""
                        Case 6
                            approverName = dr.Item("P6NameE") & ""
                    End Select
                End If

            End If
        End If

        Return approverName
    End Function


    ''' <summary>
    ''' Sends the data behind the selected tab to the export dialog. Tab indices 0 to 7 each map to
    ''' one table and one grid.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As System.EventArgs) Handles Button3.Click
        ' Tab 5 is handled below without a Try, so a missing holiday-year table is caught here and
        ' the click does nothing.
        If TabControl1.SelectedIndex = 5 AndAlso ds_Table.Tables("PersonHolidayYear_Emp") Is Nothing Then Exit Sub
        Dim dt As DataTable
        Dim frm As New frmExportProcess
        frm.Old_DaTA_ = "Export Excel"
        frm.New_DaTA_ = Me.Name

        ' A copy of the table is added because a DataTable can belong to only one DataSet. The
        ' export therefore works on a snapshot and ds_Table keeps its own table. If the table is
        ' missing, Copy throws, the Try swallows the error, and dt stays Nothing.
        If TabControl1.SelectedIndex = 0 Then
            Try
                dt = ds_Table.Tables("Person").Copy
                frm.ds_.Tables.Add(dt)
                frm.gdxExport = gexLeaveForm
            Catch ex As Exception

            End Try
        End If
        If TabControl1.SelectedIndex = 1 Then
            Try
                dt = ds_Table.Tables("PersonOT").Copy
                frm.ds_.Tables.Add(dt)
                frm.gdxExport = GridEX1
            Catch ex As Exception

            End Try

        End If

        If TabControl1.SelectedIndex = 2 Then
            Try
                dt = ds_Table.Tables("Timeinout").Copy
                frm.ds_.Tables.Add(dt)
                frm.gdxExport = GridEX2
            Catch ex As Exception

            End Try

        End If
        If TabControl1.SelectedIndex = 3 Then
            Try
                dt = ds_Table.Tables("PersonOTsp").Copy
                frm.ds_.Tables.Add(dt)
                frm.gdxExport = GridEX3
            Catch ex As Exception

            End Try

        End If
        If TabControl1.SelectedIndex = 4 Then
            Try
                dt = ds_Table.Tables("PersonChangeHoliday").Copy
                frm.ds_.Tables.Add(dt)
                frm.gdxExport = gexChangeHoliday
            Catch ex As Exception

            End Try
        End If
        If TabControl1.SelectedIndex = 5 Then
            dt = ds_Table.Tables("PersonHolidayYear_Emp").Copy
            frm.ds_.Tables.Add(dt)
            frm.gdxExport = gexHolidayYear
        End If

        If TabControl1.SelectedIndex = 6 Then
            Try
                dt = ds_Table.Tables("TAP_ObmevikShift_Approve").Copy
                frm.ds_.Tables.Add(dt)
                frm.gdxExport = gexTAP_ObmevikShift_Approve
            Catch ex As Exception

            End Try
        End If
        ' Tab 7 exports only the TAP_IncomeSpecial_FENVEBEX table.
        If TabControl1.SelectedIndex = 7 Then
            Try
                dt = ds_Table.Tables("TAP_IncomeSpecial_FENVEBEX").Copy
                frm.ds_.Tables.Add(dt)
                frm.gdxExport = GridEX5
            Catch ex As Exception

            End Try
        End If
        ' langSwitched makes the Finally block call ckTh only after ckTE has run, so an early "No
        ' data." exit leaves the language as it was. Finally also disposes frm on every path, Exit
        ' Sub included.
        Dim langSwitched As Boolean = False
        ' If the tab's table was missing, dt stays Nothing and the exception is caught and shown
        ' here, so no dialog opens. A present but empty table shows "No data." instead.
        Try
            If dt.Rows.Count = 0 Then
                MessageBox.Show("No data.", "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ckTE()
            langSwitched = True


            frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, 48)
        Finally
            If langSwitched Then ckTh()
            frm.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Approve opens the approval view for the row's leave request in mode 0. PersonCode opens a
    ''' non-modal frmLeaveForm for the row's employee. Appending "" turns Nothing into an empty
    ''' string, so rows without an ID are skipped.
    ''' </summary>
    Private Sub gexLeaveForm_LinkClicked1(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexLeaveForm.LinkClicked

        Select Case e.Column.Key
            Case "Approve"

                If gexLeaveForm.GetValue("ID_LeaveForm") & "" <> "" Then
                    TAP_LeaveFormByIdLeave(gexLeaveForm.GetValue("ID_LeaveForm"), 0)
                End If

            Case "PersonCode"
                If gexLeaveForm.GetValue("PersonID") & "" <> "" Then
                    Dim frm As New frmLeaveForm
                    frm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                    frm.CheckBox1.Checked = True

                    frm.Text = gexLeaveForm.GetValue("NName")
                    frm.ButtonBar1.Visible = False
                    frm.ck_show = 1

                    frm.tmpID = gexLeaveForm.GetValue("PersonID")
                    frm.Left = 5
                    frm.Width = 620
                    frm.StartPosition = FormStartPosition.CenterScreen
                    frm.Show()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Approve opens the approval view for the row's overtime entry in mode 0. PersonCode opens a
    ''' modal frmOTbyUser preset with the row's name and PersonID and this form's ccb_S1 to ccb_S2
    ''' date range. LoadOT is called before ShowDialog, so the data is already loaded when the
    ''' dialog appears.
    ''' </summary>
    Private Sub GridEX1_LinkClicked(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX1.LinkClicked
        Select Case e.Column.Key
            Case "Approve"
                If GridEX1.GetValue("ID_OTNormal") & "" <> "" Then
                    TAP_OTNormalByIdOTNormal(GridEX1.GetValue("ID_OTNormal"), 0)
                End If

            Case "PersonCode"

                Dim frm As New frmOTbyUser

                frm.TextBox1.Text = GridEX1.GetValue("NName") & ""
                frm.ccbDate.Value = ccb_S1.Value
                frm.ccbEDate.Value = ccb_S2.Value

                frm.Button1.Visible = False
                frm.IDEmp = GridEX1.GetValue("PersonID")

                frm.welnoVio = True
                frm.LoadOT()

                frm.ShowDialog()
        End Select
    End Sub


    ''' <summary>
    ''' case_ chooses between the two loaders, and Button4 makes the same choice after saving.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If case_ = 1 Then
            Load_DataOptionCase1()
        Else
            Load_DataOption()
        End If

    End Sub

    ''' <summary>
    ''' This handler and the three after it react to a click in any link column, not to a particular
    ''' key. Each passes the row's ID with mode 0 only when that ID is not empty.
    ''' </summary>
    Private Sub GridEX2_LinkClicked(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX2.LinkClicked

        If GridEX2.GetValue("ID_TimeInOut") & "" <> "" Then
            TAP_TimeInOut_ApproveById(GridEX2.GetValue("ID_TimeInOut"), 0)
        End If
    End Sub

    Private Sub GridEX3_LinkClicked(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX3.LinkClicked

        If GridEX3.GetValue("ID_OTSpecial") & "" <> "" Then
            TAP_OTNormalByIdOTNormalSP(GridEX3.GetValue("ID_OTSpecial"), 0)
        End If

    End Sub

    Private Sub gexChangeHoliday_LinkClicked(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexChangeHoliday.LinkClicked

        If gexChangeHoliday.GetValue("ID_ObmevikHoliday") & "" <> "" Then
            TAP_ObmevikHoliday_ApproveByID(gexChangeHoliday.GetValue("ID_ObmevikHoliday"), 0)
        End If

    End Sub

    Private Sub gexHolidayYear_LinkClicked(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexHolidayYear.LinkClicked
        If gexHolidayYear.GetValue("ID_HolidayYear") & "" <> "" Then
            TAP_HolidayYear_Emp_ApproveByID(gexHolidayYear.GetValue("ID_HolidayYear"), 0)
        End If
    End Sub


    ''' <summary>
    ''' Each ticked row is updated in its own transaction. A failed row is rolled back alone and the
    ''' loop goes on with the next row. The log entry is written only when the update
    ''' succeeded, and the last error is shown after the loop.
    ''' </summary>
    Public Sub SaveOT()
        ' data(0) holds the total row count, which is the denominator for the progress bar.
        Dim data(2) As Long
        data(0) = 0 : data(1) = 0 : data(2) = 0
        XtraProgressBar1.BarValue = 0
        ' UpdateData commits pending grid edits to the bound PersonOT table, so ticks in
        ' ckHRApprove made just before saving are seen by the loop.
        GridEX1.UpdateData()

        data(0) = ds_Table.Tables("PersonOT").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = " Save OT"
        Dim i As Double = 1
        Dim ErrMSg As String = ""
        For Each dr As DataRow In ds_Table.Tables("PersonOT").Rows
            ' Only rows with ckHRApprove ticked are written. The other rows only advance the
            ' progress counter.
            If dr.Item("ckHRApprove") = True Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim saved As Boolean = False
                Try
                    ' HR_Approve is set to the login user, three spaces, the current date and
                    ' time, and then the row's previous Approve value in parentheses. Approve
                    ' becomes 'A'. Single quotes are doubled, so a user name such as O'Neil is
                    ' written as O''Neil and does not break the SQL literal.
                    cmdsqlStr = "Update TAP_OTNormal set  HRAppDate = getdate() , HR_Approve='" & Replace(M_Declared.LoginTime.L_User, "'", "''") & "   " & Now() & "(" & Replace(dr.Item("Approve") & "", "'", "''") & ")' , Approve='A' " _
                                & " Where ID_OTNormal=" & dr.Item("ID_OTNormal")
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    cExecute = Nothing
                    saved = True
                Catch ex As Exception
                    cExecute.Rollback()
                    ErrMSg = ex.Message
                End Try

                ' The log records the previous Approve value as the old data and the overtime date
                ' and time range as the new data.
                If saved Then
                    Old_DaTA = dr.Item("Approve") & ""
                    New_DaTA = Format(dr.Item("OT_Date"), "dd/MMM/yyyy") & " " & dr.Item("OT_TimeS") & "-" & dr.Item("OT_TimeE")
                    UpdateLogfile("อนุมัติโอทีแทน", Old_DaTA, New_DaTA, dr.Item("PersonCode"))
                End If
            End If
            ' i counts every row from 1, ticked or not, and the bar moves only on each 50th row.
            ' With 120 rows, row 50 sets 42, and row 100 sets CInt(83.33) = 83. Once BarValue
            ' reaches BarMax, the bar is held at 100.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                If i Mod 50 = 0 Then XtraProgressBar1.BarValue = CInt(i / data(0) * 100)
            Else
                XtraProgressBar1.BarValue = 100
            End If
            i += 1
            ' DoEvents lets the window repaint the progress bar and handle input while the loop
            ' runs.
            Application.DoEvents()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        If ErrMSg <> "" Then MessageBox.Show(ErrMSg, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' The ticked save routines run in a fixed order: leave, overtime, time in/out, change holiday,
    ''' change shift, then the special-income tables. CheckBox8 is also gated on TypeProcess 224,
    ''' and And evaluates both sides. The reload and the completion message follow whenever the save
    ''' routines return, including after SaveOT has shown an error.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.ข้อความ, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            If CheckBox1.Checked = True Then
                SaveLeave()
            End If
            If CheckBox2.Checked = True Then
                SaveOT()
            End If
            If CheckBox3.Checked = True Then
                SaveTimeInout()
            End If
            If CheckBox5.Checked = True Then
                SaveChangeHoliday()
            End If
            If CheckBox7.Checked = True Then
                SaveChangeShift()
            End If
            If CheckBox8.Checked = True And M_Declared.LoginTime.TypeProcess = 224 Then
                SaveTAP_GarvoRiaIncom()
            End If
            If CheckBox9.Checked = True Then
                SaveTAP_IncomeSpecial_FENVEBEX()
            End If
            ' Reloads with the loader that matches case_.
            If case_ = 1 Then
                Load_DataOptionCase1()
            Else
                Load_DataOption()
            End If


            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
        End If
    End Sub
End Class
