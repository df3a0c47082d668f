''' <summary>
''' Lets the user pick a person by typing a code and pressing Enter, or through a search dialog, and
''' then lists that person's TAP_Unfinish_Work_Use and TAP_Unfinish_Work rows dated from the
''' database server's current day onward. It also adds or deletes TAP_Unfinish_Work_Use rows. IDEmp,
''' set by Load_Emp or _Find, drives every query. Both lookups end in Load_Work, which refreshes the
''' first grid and then calls TAP_Unfinish_Work for the second. All three result tables share
''' ds_Table.
''' </summary>
Public Class frm_Mission2

    ''' <summary>
    ''' Holds the Person, TAP_Unfinish_Work_Use and TAP_Unfinish_Work tables, each cleared and
    ''' refilled by its own loader.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Used for the person lookups, reading columns and fetching the server date.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Fills the two work listings.
    ''' </summary>
    Dim daTable As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Stays 0 when no person matched, and Button1 then saves nothing.
    ''' </summary>
    Public IDEmp As Integer
    ''' <summary>
    ''' Set true on Load and false once the form has closed.
    ''' </summary>
    Public CkShow As Boolean = False

    Private Sub txtEmp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Character code 13 is Enter, so the lookup runs only when the code is submitted.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(txtEmp.Text)
        End If
    End Sub
    Public Sub Load_Emp(ByVal Code_ As String)
        Try
            ' Before the first fill the table does not exist, so Tables returns Nothing and the
            ' resulting exception is deliberately ignored.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try


        ' Doubling apostrophes keeps a code like O'Neil inside one string literal. The appended
        ' "and" requires LoginTime.L_Wh to end in a WHERE condition.
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_, "'", "''") & "'  order by PNT_Person.PersonCode "

        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then

            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox2.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else

            IDEmp = 0
            TextBox2.Text = ""
        End If
        ' Runs even when nothing matched, so both grids are reloaded for PersonID 0.
        Load_Work()
    End Sub

 
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fr As New frmSearchPerson
        fr.Case_ = "frmMission2"
        fr.TopMost = True
        fr.fMe = Me
        ' Opens the search dialog modally, so this handler waits until it closes.
        fr.ShowDialog()
    End Sub
    Public Sub _Find(ByVal ID As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try


        ' Val turns non-numeric text into 0, so the SQL always gets a number.
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonID=" & Val(ID) & "  order by PNT_Person.PersonCode "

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
        ' With no person selected, the handler returns without a message.
        If IDEmp <= 0 Then
            Exit Sub
        Else
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into TAP_Unfinish_Work_Use (PersonID,Date_,Type_ ,Shift_,Note_,Shifrorder)" & _
                "Values (?,?,?,?,?,?) "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                ' Both choices bind six positional values in column order. RadioButton1 stores
                ' type H with the masked time text. Otherwise the row stores type A with the
                ' trimmed TextBox1 value prefixed by a plus sign, so " 3 " becomes "+3".
                cExecute.sqlParameter_Value("@P1", "NM", IDEmp)
                cExecute.sqlParameter_Value("@P2", "D", DateS.Value.Date)
                If RadioButton1.Checked = True Then
                    cExecute.sqlParameter_Value("@P3", "NV", "H")
                    cExecute.sqlParameter_Value("@P4", "NV", mkeOT_TimeTotal.Text)
                Else

                    cExecute.sqlParameter_Value("@P3", "NV", "A")
                    cExecute.sqlParameter_Value("@P4", "NV", "+" & TextBox1.Text.Trim)
                End If

                cExecute.sqlParameter_Value("@P5", "NV", txtNote.Text)
                ' Shifrorder is 1 when R3 is checked and 2 otherwise.
                If R3.Checked = True Then
                    cExecute.sqlParameter_Value("@P6", "NV", "1")
                Else
                    cExecute.sqlParameter_Value("@P6", "NV", "2")

                End If


                ' The transaction is attached before execution and committed only if the insert
                ' succeeds.
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' After rolling back and showing the error, the handler returns before Close and
                ' the reload run.
                cExecute.Rollback()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            cExecute.Close()

            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Load_Work()
        End If
    End Sub

    Private Sub frm_Mission1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        getdate()
        CkShow = True
        DateS.Value = Now
        ' For TypeProcess 45 or 76 only the NoLate column is hidden. Any other value hides the
        ' extra text boxes and RadioButton2 and renames the time column.
        If LoginTime.TypeProcess = 45 Or LoginTime.TypeProcess = 76 Then
            GridEX1.Tables(0).Columns("NoLate").Visible = False
        Else
            TextBox3.Visible = False
            TextBox1.Visible = False
            gexTime.Tables(0).Columns("Column3").Caption = "ชม"
            RadioButton2.Visible = False
        End If
        ' Fills the second grid at load, using whatever IDEmp holds then.
        TAP_Unfinish_Work()
    End Sub

    Dim Gdate As Date
    Public Sub Load_Work()
        ' A Date field starts at midnight of its minimum value, which marks that the server date
        ' has not been fetched yet.
        If Gdate = #12:00:00 AM# Then getdate()
        Try
            ds_Table.Tables("TAP_Unfinish_Work_Use").Clear()
        Catch ex As Exception
        End Try

        ' Lists only rows dated on or after Gdate, newest first.
        sqlStr = " Select * From TAP_Unfinish_Work_Use " & _
                " Where Date_  >= '" & ConvertDate(Gdate) & _
                "' and  PersonID= " & IDEmp & _
                " Order by Date_  desc "
        daTable.GetDataset(ds_Table, sqlStr, "TAP_Unfinish_Work_Use", False)
        gexTime.SetDataBinding(ds_Table, "TAP_Unfinish_Work_Use")
        TAP_Unfinish_Work()
    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            ' The delete matches on date and person, so every row of that person on that date is
            ' removed together.
            If ds_Table.Tables("TAP_Unfinish_Work_Use").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Try
                cmdsqlStr = " Delete TAP_Unfinish_Work_Use " & _
                    " Where  " & _
                    " date_='" & ConvertDate(da_Table.DS_GetColum(Me, ds_Table, "Date_", "TAP_Unfinish_Work_Use")) & _
                    "' and  TAP_Unfinish_Work_Use.PersonID=" & da_Table.DS_GetColum(Me, ds_Table, "PersonID", "TAP_Unfinish_Work_Use") & ""

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    ' The rethrow skips the reload below.
                    Throw
                End Try
                cExecute = Nothing
            End If
        End If

        ' Reached even when the user answers No, so the grid is refreshed either way.
        Load_Work()
    End Sub

    Private Sub frm_Mission1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        CkShow = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        mkeOT_TimeTotal.Text = ":"
    End Sub
    Public Sub TAP_Unfinish_Work()

        If Gdate = #12:00:00 AM# Then getdate()
        Try
            ds_Table.Tables("TAP_Unfinish_Work").Clear()
        Catch ex As Exception
        End Try

        ' Uses the same date and person filter as Load_Work, applied to the other table.
        sqlStr = " Select  * From TAP_Unfinish_Work " & _
                " Where Date_  >= '" & ConvertDate(Gdate) & _
                "' and  PersonID= " & IDEmp & _
                " Order by Date_  desc"
        daTable.GetDataset(ds_Table, sqlStr, "TAP_Unfinish_Work", False)
        GridEX1.SetDataBinding(ds_Table, "TAP_Unfinish_Work")

 
    End Sub


   

    ''' <summary>
    ''' Takes today's date from the database server into Gdate, the first day listed.
    ''' </summary>
    Sub getdate()
        Dim dt As DataTable = da_Table.GetDataTable("SELECT GETDATE() AS D", "D")
        ' Keeping only the date means the >= filters include rows stamped at any time today.
        Gdate = CDate(dt.Rows(0)("D")).Date
    End Sub
End Class
