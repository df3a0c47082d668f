Public Class frm_Mission1
    ''' <summary>
    ''' Holds both the "Person" lookup table and the "TAP_Unfinish_Work" table; the first adapter
    ''' fills "Person" and the second fills "TAP_Unfinish_Work".
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim daTable As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' The selected person's ID. Zero means no person is selected, so Button1 saves nothing and
    ''' Load_Work lists rows for PersonID 0.
    ''' </summary>
    Public IDEmp As Integer
    ''' <summary>
    ''' True from Load until the form closes.
    ''' </summary>
    Public CkShow As Boolean = False
    ''' <summary>
    ''' Lower bound for the listed work dates; it stays at its default until getdate runs.
    ''' </summary>
    Dim Gdate As System.DateTime

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then

            Load_Emp(txtEmp.Text)
        End If
    End Sub
    Public Sub Load_Emp(ByVal Code_ As String)
        Try
            ' Clearing drops the previous lookup's rows. On the first call the table does not
            ' exist yet, so the resulting exception is swallowed.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' Quotes are doubled so the code stays inside the literal, for example O'B becomes O''B.
        ' The shared query text must end in a where clause that can take " and".
        sqlStr = LoginTime.sqlPerson + "  " + LoginTime.sqlForm + LoginTime.L_Wh & _
                " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        If ds_Table.Tables("Person").Rows.Count > 0 Then
            ' The column value is turned into a string by the empty-string concatenation and then
            ' converted implicitly to Integer.
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox2.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            IDEmp = 0
            TextBox2.Text = ""
        End If
        ' Runs whether or not a match was found, so the grid always follows the current IDEmp.
        Load_Work()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New frmSearchPerson
        frm.Case_ = "frmMission"
        frm.TopMost = True
        frm.fMe = Me
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Same lookup as Load_Emp, but by numeric ID, and it also writes the person code back into
    ''' txtEmp.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' Val yields a number without quoting: "12a" gives 12 and "" gives 0, and 0 matches no
        ' person.
        sqlStr = LoginTime.sqlPerson + "  " + LoginTime.sqlForm + LoginTime.L_Wh & _
                " and PNT_Person.PersonID=" & Val(ID) & "  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox2.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
            txtEmp.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""

        Else
            IDEmp = 0
            TextBox2.Text = ""
            txtEmp.Text = ""
        End If
        Load_Work()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If IDEmp <= 0 Then Exit Sub
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The seven ? markers are positional, and the sqlParameter_Value calls below supply
            ' them in the same order as the column list.
            cmdsqlStr = " insert into TAP_Unfinish_Work" & _
                        " (PersonID,Date_,Note_,Time_,Type_ ,Shift_,NoLate)" & _
                        "Values (?,?,?,?,?,?,?) "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@P1", "NM", IDEmp)
            ' Date drops the time part, so only the day is stored.
            cExecute.sqlParameter_Value("@P2", "D", DateS.Value.Date)
            cExecute.sqlParameter_Value("@P3", "NV", txtNote.Text & "")
            cExecute.sqlParameter_Value("@P4", "NV", mkeOT_TimeTotal.Text)
            cExecute.sqlParameter_Value("@P5", "B", RadioButton1.Checked)
            ' Shift_ is stored as "1" when R3 is checked and as "2" otherwise.
            If R3.Checked Then
                cExecute.sqlParameter_Value("@P6", "NV", "1")
            Else
                cExecute.sqlParameter_Value("@P6", "NV", "2")
            End If
            cExecute.sqlParameter_Value("@P7", "B", CheckBox1.Checked)

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            ' Exits right after rollback, so the success message and the grid refresh do not run.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        cExecute.Close()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Load_Work()
    End Sub

    Private Sub frm_Mission1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getdate()
        CkShow = True
        DateS.Value = Now
        ' For process types 45 and 76 the NoLate option is hidden in both the form and the grid,
        ' and no default time is filled in. Other types start with 08:00.
        If LoginTime.TypeProcess = 45 Or LoginTime.TypeProcess = 76 Then
            CheckBox1.Visible = False
            gexTime.Tables(0).Columns("NoLate").Visible = False
        Else
            mkeOT_TimeTotal.Text = "08:00"
        End If


    End Sub

    Public Sub Load_Work()
        ' A DateTime compared with Nothing is its minimum value, so this catches calls to Load_Emp
        ' or _Find that arrive before Load has set Gdate.
        If Gdate = Nothing Then getdate()

        Try
            ds_Table.Tables("TAP_Unfinish_Work").Clear()
        Catch ex As Exception

        End Try

        ' Only dates from Gdate onward are listed, newest first, so earlier entries do not appear.
        sqlStr = " Select   * From TAP_Unfinish_Work  Where  Date_  >= '" & ConvertDate(Gdate) & _
                 "' and    PersonID= " & IDEmp & " Order by Date_  desc"
        daTable.GetDataset(ds_Table, sqlStr, "TAP_Unfinish_Work", False)
        gexTime.SetDataBinding(ds_Table, "TAP_Unfinish_Work")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Deletes every row whose shift, date and person match the row DS_GetColum returns, so
            ' duplicates with that key go together.
            If ds_Table.Tables("TAP_Unfinish_Work").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Try
                cmdsqlStr = " Delete TAP_Unfinish_Work  Where Shift_='" & da_Table.DS_GetColum(Me, ds_Table, "Shift_", "TAP_Unfinish_Work") & "' and " & _
                                " date_='" & ConvertDate(da_Table.DS_GetColum(Me, ds_Table, "Date_", "TAP_Unfinish_Work")) & "' and " & _
                                " TAP_Unfinish_Work.PersonID=" & da_Table.DS_GetColum(Me, ds_Table, "PersonID", "TAP_Unfinish_Work") & ""
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
                Catch ex As Exception
                    cExecute.Rollback()
                    ' The error is rethrown after rollback, so the refresh below is skipped.
                    Throw
                End Try

            End If
        End If
        ' Also runs when the user answers No or the table is empty.
        Load_Work()
    End Sub

    Private Sub frm_Mission1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        CkShow = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Leaves only the separator, clearing the masked time.
        mkeOT_TimeTotal.Text = ":"
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Applies the same process-type exception as Load, so 45 and 76 get no default time.
        If Not LoginTime.TypeProcess = 45 And Not LoginTime.TypeProcess = 76 Then
            If RadioButton1.Checked = True Then
                mkeOT_TimeTotal.Text = "08:00"
            End If
        End If
    End Sub


    ''' <summary>
    ''' Takes today's date from the database server into Gdate, the first day listed.
    ''' </summary>
    Sub getdate()
        Dim dt As DataTable = da_Table.GetDataTable("SELECT GETDATE() AS D", "D")
        ' Date strips the time of day, so the whole current day counts as "from Gdate onward" in
        ' Load_Work.
        Gdate = CDate(dt.Rows(0)("D")).Date
    End Sub
End Class
