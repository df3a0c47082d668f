''' <summary>
''' A form that records one person handing a shift over to another in TAP_TranferShift. The giver is
''' looked up into IDEmp through txtEmp, or through the search dialog with CS False, and
''' Load_shiftDay then reads that person's TAM_Work shift for DateS into s1, s2 and C1. The receiver
''' is looked up into IDEmpObmevik through TextBox1, or through the dialog with CS True, and
''' Load_shiftDay2 reads that person's shift for CalendarCombo1 into C2. Button1 inserts a row only
''' once both IDs are above zero, Button4 deletes a row, and each lookup, save or delete ends with
''' Load_Work rebuilding the grid for IDEmp.
''' </summary>
Public Class TranferShift
    ''' <summary>
    ''' Holds two tables, "Person" for lookups and "TAP_TranferShift" for the grid, filled through
    ''' different Mydata objects (da_Table and daT).
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim daT As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' PersonID of the giver. It is 0 after a failed lookup, and Load_Work and Load_shiftDay both
    ''' query with it.
    ''' </summary>
    Public IDEmp As Integer
    Public IDEmpObmevik As Integer
    ''' <summary>
    ''' True from Load until Closed, so other code can tell whether the form is open.
    ''' </summary>
    Public CkShow As Boolean = False
    ''' <summary>
    ''' Chooses which side _Find fills. Button3 sets it False and Button5 sets it True just before
    ''' the search dialog opens.
    ''' </summary>
    Dim CS As Boolean
#Region " Vriable "
    ''' <summary>
    ''' Holds only the "DS" table, which both shift loaders clear and refill, so each call replaces
    ''' the other's rows.
    ''' </summary>
    Dim ds_ As New DataSet
    Dim da_ As New Mydata(ModulClass.adoConn, "", "")

#End Region

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Character code 13 is Enter, so the lookup runs only when the user confirms the code.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(txtEmp.Text, False)
        End If
    End Sub

    Public Sub Load_Emp(ByVal Code_ As String, ByVal C As Boolean)
        Try
            ' Inside Try because "Person" does not exist until the first GetDataset creates it,
            ' and the failed Clear is ignored.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' Single quotes in the code are doubled before the code goes into the literal, so A'1 is
        ' sent as A''1.
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_ & "", "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            ' C picks the side to fill: False is the giver (TextBox2, IDEmp), True is the receiver
            ' (TextBox3, IDEmpObmevik).
            If C = False Then
                TextBox2.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
                IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
                Load_shiftDay(DateS.Value)
            End If
            If C = True Then
                TextBox3.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
                IDEmpObmevik = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
                ' IDEmpObmevik must be set first, because Load_shiftDay2 queries with it.
                Load_shiftDay2(CalendarCombo1.Value)
            End If
        Else
            ' A miss resets both IDs, not only the side being looked up, so Button1 refuses to
            ' save until both people are found again.
            IDEmp = 0
            IDEmpObmevik = 0
            If C = False Then
                TextBox2.Text = ""
            End If
            If C = True Then
                TextBox3.Text = ""
            End If
        End If

        ' Runs on both hit and miss, so the grid always follows the current IDEmp, which is 0
        ' after a miss.
        Load_Work()

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        CS = False
        Dim search As New frmSearchPerson
        ' The dialog is handed this form through fMe, and _Find reads CS to decide which side gets
        ' the chosen person.
        search.Case_ = "frmT1"
        search.fMe = Me
        search.ShowDialog()
        search.Dispose()
    End Sub
    ''' <summary>
    ''' Works like Load_Emp but takes a PersonID and also writes the person's code back into txtEmp
    ''' or TextBox1. The receiver branch leaves C2 untouched until CalendarCombo1's CloseUp reloads
    ''' it.
    ''' </summary>
    Public Sub _Find(ByVal ID As String)
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' ID is placed unquoted because PersonID is compared as a number.
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonID=" & ID & "  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            If CS = False Then
                TextBox2.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
                txtEmp.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""
                IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
                Load_shiftDay(DateS.Value)
            End If
            If CS = True Then
                TextBox3.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
                TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""
                IDEmpObmevik = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            End If
        Else
            IDEmp = 0
            IDEmpObmevik = 0
            If CS = False Then
                TextBox2.Text = ""
                txtEmp.Text = ""
            End If
            If CS = True Then
                TextBox3.Text = ""
                TextBox1.Text = ""
            End If
        End If
        Load_Work()

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Both people must be resolved, since a failed lookup leaves an ID at 0.
        If IDEmp <= 0 Then
            Exit Sub
        End If
        If IDEmpObmevik <= 0 Then
            Exit Sub
        End If
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The seven ? markers match the column list in order, and the P1 to P7 calls below
            ' follow that same order.
            cmdsqlStr = " insert into TAP_TranferShift (PersonID,Date_,Note_,PersonIdObmevik,shift,DateWork,OrderShift)Values (?,?,?,?,?,?,?) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@P1", "NM", IDEmp)
            cExecute.sqlParameter_Value("@P2", "D", DateS.Value.Date)
            cExecute.sqlParameter_Value("@P3", "NV", (txtNote.Text) & "")
            cExecute.sqlParameter_Value("@P4", "NM", IDEmpObmevik)
            ' The stored shift is whatever C1 shows, which is s1 or s2 depending on the radio
            ' buttons.
            cExecute.sqlParameter_Value("@P5", "NV", C1.Text)
            cExecute.sqlParameter_Value("@P6", "D", CalendarCombo1.Value.Date)
            ' OrderShift is stored as text, "1" for RadioButton1 and "2" otherwise. Button4 uses
            ' it as part of the key for a delete.
            If RadioButton1.Checked = True Then
                cExecute.sqlParameter_Value("@P7", "NV", "1")
            Else
                cExecute.sqlParameter_Value("@P7", "NV", "2")
            End If

            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On failure the insert is rolled back and the Sub exits before Close and Load_Work,
            ' so the grid keeps its previous rows.
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        cExecute.Close()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Load_Work()
    End Sub
    Private Sub frm_Mission1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CkShow = True
        ' Both pickers start at the current date, so the first shift lookup is for today's column
        ' of this month's TAM_Work row.
        DateS.Value = Now()
        CalendarCombo1.Value = Now()
        ' Runs with whatever IDEmp holds at load, which is 0 unless a caller set the public field
        ' before showing the form.
        Load_Work()
        Load_shiftDay(DateS.Value)

    End Sub
    ''' <summary>
    ''' Reloads "TAP_TranferShift" for the current giver and rebinds gexTime to it. This table is
    ''' also the one Button4 reads its delete values from.
    ''' </summary>
    Public Sub Load_Work()
        Try
            ds_Table.Tables("TAP_TranferShift").Clear()
        Catch ex As Exception


        End Try
        ' The join is on PersonIdObmevik, so Name and PersonCode belong to the receiver. The rows
        ' are filtered by the giver.
        sqlStr = " Select  PNT_Person.FnameT + '  ' +  PNT_Person.LnameT AS Name, PNT_Person.PersonCode  , TAP_TranferShift.*  " _
                    & " FROM     PNT_Person INNER JOIN   TAP_TranferShift " _
                    & " ON  PNT_Person.PersonID =  TAP_TranferShift.PersonIdObmevik " _
                    & " Where TAP_TranferShift.PersonID= " & IDEmp _
                    & " Order by TAP_TranferShift.Date_ "
        daT.GetDataset(ds_Table, sqlStr, "TAP_TranferShift", False)
        ' Rebinding after each fill keeps the grid pointed at the refreshed table in ds_Table.
        gexTime.SetDataBinding(ds_Table, "TAP_TranferShift")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' With no rows in the grid table there is nothing to read the key from, so only the
            ' refresh runs.
            If ds_Table.Tables("TAP_TranferShift").Rows.Count > 0 Then
                Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' A row is matched on four columns together: receiver, date, giver and OrderShift.
                cmdsqlStr = " Delete TAP_TranferShift " _
                         & " Where TAP_TranferShift.PersonIdObmevik=? and  TAP_TranferShift.date_=? and  TAP_TranferShift.PersonID=? and   TAP_TranferShift.OrderShift=? "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NM", da_Table.DS_GetColum(Me, ds_Table, "PersonIdObmevik", "TAP_TranferShift"))
                cExecute.sqlParameter_Value("@P2", "D", CDate(da_Table.DS_GetColum(Me, ds_Table, "Date_", "TAP_TranferShift")))
                cExecute.sqlParameter_Value("@P3", "NM", da_Table.DS_GetColum(Me, ds_Table, "PersonID", "TAP_TranferShift"))
                ' Passed as text to match how Button1 stored "1" or "2".
                cExecute.sqlParameter_Value("@P4", "NV", da_Table.DS_GetColum(Me, ds_Table, "OrderShift", "TAP_TranferShift") & "")
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                cExecute = Nothing
            End If
        End If
        ' Runs whatever the user answered, and after a failed delete too.
        Load_Work()
    End Sub

    Private Sub frm_Mission1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        CkShow = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(TextBox1.Text, True)
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        CS = True
        Dim search As New frmSearchPerson
        search.Case_ = "frmT1"
        search.fMe = Me
        search.ShowDialog()
        search.Dispose()
    End Sub
    ''' <summary>
    ''' Reads the giver's two shift columns for one day. Each column name is built from the day
    ''' number, so Td of 15 March 2024 gives SELECT DS15,DB15 with work_Month=3 and Work_Year=2024.
    ''' </summary>
    Public Sub Load_shiftDay(ByVal Td As Date)
        Dim MyMarkSQL As String = ""
        Dim ColID As String = ""
        Try
            ds_.Tables("DS").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT DS" & Td.Day & ",DB" & Td.Day & "   FROM  TAM_Work Where  PersonID=" & IDEmp & " and  work_Month= " & Td.Month & "  and  Work_Year=" & Td.Year
        da_.GetDataset(ds_, sqlStr, "DS", False)
        ' With no row for that month, s1, s2 and C1 are cleared.
        If ds_.Tables("DS").Rows.Count > 0 Then
            s1.Text = da_.DS_GetColum(Me, ds_, "DS" & Td.Day, "DS") & ""
            s2.Text = da_.DS_GetColum(Me, ds_, "DB" & Td.Day, "DS") & ""
            ' C1 follows the shift picked with the radio buttons.
            If RadioButton2.Checked = True Then
                C1.Text = s2.Text
            Else
                C1.Text = s1.Text
            End If
        Else
            s1.Text = ""
            s2.Text = ""
            C1.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Like Load_shiftDay, but for IDEmpObmevik. Both values are joined into C2, so values X and Y
    ''' show as X/Y.
    ''' </summary>
    Public Sub Load_shiftDay2(ByVal Td As Date)
        Dim MyMarkSQL As String = ""
        Dim ColID As String = ""
        Try
            ds_.Tables("DS").Clear()
        Catch ex As Exception
        End Try
        sqlStr = " SELECT DS" & Td.Day & ",DB" & Td.Day & "   FROM  TAM_Work Where  PersonID=" & IDEmpObmevik & " and  work_Month= " & Td.Month & "  and  Work_Year=" & Td.Year
        da_.GetDataset(ds_, sqlStr, "DS", False)
        ' With no row, C2 keeps its previous text.
        If ds_.Tables("DS").Rows.Count > 0 Then
            C2.Text = da_.DS_GetColum(Me, ds_, "DS" & Td.Day, "DS") & "/" & da_.DS_GetColum(Me, ds_, "DB" & Td.Day, "DS") & ""

        End If


    End Sub
    Private Sub DateS_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateS.CloseUp
        Load_shiftDay(DateS.Value)
    End Sub

    Private Sub CalendarCombo1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalendarCombo1.CloseUp
        Load_shiftDay2(CalendarCombo1.Value)
    End Sub

    Private Sub CalendarCombo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalendarCombo1.Click

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
    ''' <summary>
    ''' Runs whenever the button is checked or unchecked, since it does not test Checked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        C1.Text = s1.Text
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        C1.Text = s2.Text
    End Sub

    Private Sub DateS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateS.Click

    End Sub
End Class
