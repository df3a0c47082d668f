' Lets a user list, add, edit and delete the TimeIn/TimeOut rows of TAP_ObmevikTime for the date
' in ccbDate. LoadTAP_ObmevikTime refills the grid for that date, and every add, delete, cell edit
' and date change ends by calling it. A person is chosen either by typing a code and pressing
' Enter (Load_Emp) or through frmSearchPerson, which is given this form in fMe. Each write goes
' through a new connExecute with positional ? parameters inside a transaction. IDEmp carries the
' chosen PersonID between these steps.
Imports Janus.Windows.GridEX
Public Class frmChangeTimeInout

    ''' <summary>
    ''' Shared by several named tables: LoadTAP_ObmevikTime feeds the grid, Person holds lookup
    ''' results and TAP_ObmevikTime is used for the duplicate check. Each one is cleared before it
    ''' is refilled.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New MyData(AdoConn, "", "")
    Dim da_Ma As New MyData(AdoConn, "", "")
    Dim ds_Note As New DataSet
    Dim da_Note As New MyData(AdoConn, "", "")
    ''' <summary>
    ''' PersonID of the person last looked up, or 0 when the lookup found no match; Button1 refuses
    ''' to save while it is 0.
    ''' </summary>
    Public IDEmp As Integer
    Dim ds_ As New DataSet
    Dim da_ObmevikTime As New MyData(AdoConn, "", "")
    Dim dv As DataView
    ''' <summary>
    ''' Set by the caller before the form is shown and used only as the starting value of ccbDate.
    ''' </summary>
    Public TTime As Date


    ''' <summary>
    ''' TTime must be in ccbDate before LoadTAP_ObmevikTime runs, because the list is filtered on
    ''' ccbDate's date.
    ''' </summary>
    Private Sub frmChangeTime_Inout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccbDate.Value = TTime
        LoadLang()
        LoadTAP_ObmevikTime()
    End Sub

    ''' <summary>
    ''' Captions change only when Lang is "E"; otherwise the designer texts remain. Grid captions
    ''' are set by column index 2 to 6, so reordering the grid's columns would put captions on the
    ''' wrong columns.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            Me.Text = "Save Data"
            Button1.Text = "Add"
            Button2.Text = "Close"
            Me.Label1.Text = "Code"
            Me.Label2.Text = "Date"
            Me.Label3.Text = "TimeIn/Out"

            gexTime.Tables(0).Columns(2).Caption = "Date"
            gexTime.Tables(0).Columns(3).Caption = "Code"
            gexTime.Tables(0).Columns(4).Caption = "Name"
            gexTime.Tables(0).Columns(5).Caption = "TimeIn"
            gexTime.Tables(0).Columns(6).Caption = "TimeOut"
        End If
    End Sub

    Sub LoadTAP_ObmevikTime()
        Try
            ' The empty Catch covers the first call, when ds_Table has no such table yet and Clear
            ' would be called on Nothing.
            ds_Table.Tables("LoadTAP_ObmevikTime").Clear()
        Catch ex As Exception
        End Try
        ' The RIGHT OUTER JOIN keeps every TAP_ObmevikTime row for the date even when it has no
        ' matching person or initial; such rows get null names. NName is the Thai initial, first
        ' and last name, and NNameE is the English one.
        sqlStr = "SELECT     TAP_ObmevikTime.*, PNT_Person.PersonCode,PNM_Initial.InitialT++PNT_Person.FnameT+'     '+PNT_Person.LnameT as NName, PNM_Initial.InitialE++ PNT_Person.FnameE+'     '+ PNT_Person.LnameE as NNameE  FROM     PNM_Initial INNER JOIN PNT_Person ON PNM_Initial.InitialID = PNT_Person.InitialID RIGHT OUTER JOIN TAP_ObmevikTime ON PNT_Person.PersonID = TAP_ObmevikTime.PersonID where TAP_ObmevikTime.Date_ObmevikTime='" & ConvertDate(ccbDate.Value.Date) & "'"
        da_ObmevikTime.GetDataset(ds_Table, sqlStr, "LoadTAP_ObmevikTime", False)
        ' Rebinding after each refill makes the grid show the reloaded rows.
        gexTime.SetDataBinding(ds_Table, "LoadTAP_ObmevikTime")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim F As New frmSearchPerson
        F.Case_ = "frmChangeTimeInout"
        F.fMe = Me
        F.ShowDialog()
        F.Dispose()
        ' The time boxes are emptied after a new person is picked, so times typed for the previous
        ' person are not saved under the new one.
        ccbTimeIn.Text = ""
        ccbTimeOut.Text = ""
    End Sub
    Sub Load_Emp(ByVal Code_ As String)

        Try : ds_Table.Tables("Person").Clear() : Catch ex As Exception : End Try
        ' The LoginTime person query and where-clause limit the search, so a code outside that
        ' filter sets IDEmp to 0. Single quotes in the code are doubled, for example O'B becomes
        ' O''B.
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & Replace(Code_ & "", "'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            IDEmp = 0 : TextBox1.Text = ""
        End If
    End Sub

    Private Sub AddConditionalFormatting()
        Dim uSpecialDate As DataRow


        ' Rows are tinted by their Approve value: 1, 2 and 3 each get their own back colour, and N
        ' is shown in red with strikeout.
        Dim fcSpecialDate As New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "1")
        fcSpecialDate.FormatStyle.BackColor = Color.FromArgb(192, 192, 255)
        gexTime.RootTable.FormatConditions.Add(fcSpecialDate)

        fcSpecialDate = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "2")
        fcSpecialDate.FormatStyle.BackColor = Color.FromArgb(192, 192, 50)
        gexTime.RootTable.FormatConditions.Add(fcSpecialDate)


        fcSpecialDate = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "3")
        fcSpecialDate.FormatStyle.BackColor = Color.FromArgb(192, 125, 150)
        gexTime.RootTable.FormatConditions.Add(fcSpecialDate)

        fcSpecialDate = New GridEXFormatCondition(gexTime.RootTable.Columns("Approve"), ConditionOperator.Equal, "N")
        fcSpecialDate.FormatStyle.FontStrikeout = TriState.True
        fcSpecialDate.FormatStyle.ForeColor = Color.Red
        gexTime.RootTable.FormatConditions.Add(fcSpecialDate)

        Dim strSpecialDates() As String

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            ' The row deleted is the grid's current row, found by its ID_ObmevikTime; nothing is
            ' deleted when the day has no rows.
            If ds_Table.Tables("LoadTAP_ObmevikTime").Rows.Count > 0 Then
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Delete From TAP_ObmevikTime  Where ID_ObmevikTime =?"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' GetValue reads the ID from the grid's current row, so the row the user has
                ' selected is the one removed.
                cExecute.sqlParameter_Value("@p1", "NM", gexTime.GetValue("ID_ObmevikTime"))
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                cExecute = Nothing
                MessageBox.Show(TMsg.ลบข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' The grid is reloaded even when nothing was deleted.
            LoadTAP_ObmevikTime()
        End If
    End Sub

    ''' <summary>
    ''' Takes a PersonID as text and converts it with CInt, so text that is not a number throws. It
    ''' also fills txtEmp with the code that was found. Because the list depends only on the date,
    ''' the reload at the end shows every person's rows.
    ''' </summary>
    Sub _Find(ByVal ID As String)

        Try : ds_Table.Tables("Person").Clear() : Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonID=" & CInt(ID) & "  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox1.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
            txtEmp.Text = da_Table.DS_GetColum(Me, ds_Table, "PersonCode", "Person") & ""
        Else
            IDEmp = 0 : TextBox1.Text = "" : txtEmp.Text = ""
        End If
        LoadTAP_ObmevikTime()
    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Character 13 is Enter, so the lookup runs only when the user confirms the code, not on
        ' every keystroke.
        If Asc(e.KeyChar) = 13 Then
            Load_Emp(txtEmp.Text)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The typed code is looked up again here, so the row is saved under the person it names.
        If txtEmp.Text = "" Then
            MessageBox.Show("กรุณาใส่รหัสพนักงาน", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            ' An empty ccbDate stops the save before any lookup or query runs.
            If Me.ccbDate.Text = "" Then
                MessageBox.Show("กรุณาวันที่", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Load_Emp(txtEmp.Text)
            If IDEmp = 0 Then
                MessageBox.Show("กรุณาใส่รหัสพนักงาน", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Try
                ds_Table.Tables("TAP_ObmevikTime").Clear()
            Catch ex As Exception
            End Try
            ' Any existing row for this person on this date blocks the insert, which keeps at most
            ' one row per person per day from this form.
            sqlStr = "select * from TAP_ObmevikTime where PersonID = " & _
            IDEmp & " and TAP_ObmevikTime.Date_ObmevikTime ='" & _
            ConvertDate(ccbDate.Value.Date) & "'"
            da_Ma.GetDataset(ds_Table, sqlStr, "TAP_ObmevikTime", False)
            If ds_Table.Tables("TAP_ObmevikTime").Rows.Count = 0 Then
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Insert Into TAP_ObmevikTime(PersonID,Date_ObmevikTime,TimeIn,TimeOut)values(?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
                    cExecute.sqlParameter_Value("@p2", "D", ccbDate.Value.Date)
                    ' Times are saved as trimmed text, and empty boxes are saved as empty strings.
                    cExecute.sqlParameter_Value("@p3", "NV", Trim(ccbTimeIn.Text) & "")
                    cExecute.sqlParameter_Value("@p4", "NV", Trim(ccbTimeOut.Text) & "")
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    ' On any failure the transaction is rolled back and the message is shown; the
                    ' grid is still reloaded afterwards.
                    cExecute.Rollback()
                    MessageBox.Show(ex.Message)
                End Try
            Else
                ' This branch is reached when the person already has a row for the date; nothing
                ' is written.
                MessageBox.Show("วันที่ซ้ำ ไม่สามารถบันทึกได้", TMsg.ผลการทำงาน, MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
            End If

            LoadTAP_ObmevikTime()
        End If
    End Sub


    ''' <summary>
    ''' Reloads only when the date dropdown closes, so the list follows the newly picked date.
    ''' </summary>
    Private Sub ccbDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccbDate.CloseUp
        LoadTAP_ObmevikTime()
    End Sub

    Private Sub gexTime_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexTime.FormattingRow


    End Sub

    Private Sub gexTime_CellEdited(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.CellEdited

    End Sub

    ''' <summary>
    ''' Each updated cell writes both TimeIn and TimeOut of the current row, matched by
    ''' ID_ObmevikTime. The reload at the end then replaces the grid's data with what the database
    ''' now holds.
    ''' </summary>
    Private Sub gexTime_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gexTime.CellUpdated

        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = "update TAP_ObmevikTime set TimeIn=? ,TimeOut=? Where ID_ObmevikTime=?"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", gexTime.GetValue("TimeIn"))
            cExecute.sqlParameter_Value("@p2", "NV", gexTime.GetValue("TimeOut"))
            cExecute.sqlParameter_Value("@p3", "NM", gexTime.GetValue("ID_ObmevikTime"))
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
        End Try
        LoadTAP_ObmevikTime()
    End Sub
End Class
