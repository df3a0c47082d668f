''' <summary>
''' Records holiday-work requests for one employee at a time. An employee code is entered, or picked
''' in frmSearchPerson, and Load_Emp turns it into IDEmp and a name, then LoadTAP_ObmevikHoliday
''' fills the grid with that person's requests. Picking a date in ccm1 fills txt_Old_Shift from the
''' person's schedule, and the CM2 menu built from TAM_Shift fills txtNewShift. Button1 inserts a
''' request after a duplicate check, Button2 deletes, and Enter in the grid writes edits back. IDEmp
''' must be set first, since every query filters on it.
''' </summary>
Public Class frmObmevikHoliday
    ''' <summary>
    ''' Shared by the "Person" lookup, the duplicate check and the grid list; each loader clears
    ''' only its own table before refilling it.
    ''' </summary>
    Dim ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn)

    ''' <summary>
    ''' da_OT fills the grid table and is also the adapter whose Update writes grid edits back, so
    ''' both steps go through the same object.
    ''' </summary>
    Dim da_OT As Mydata = New Mydata(adoConn)
    Dim CkAED As String
    ''' <summary>
    ''' Stays 0 when the entered code matches no person; it is concatenated straight into the SQL
    ''' text of every query.
    ''' </summary>
    Public IDEmp As Integer
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set from outside while frmSearchPerson is open (it gets this form as fMe) and read once the
    ''' dialog closes.
    ''' </summary>
    Public personcode As String

    ''' <summary>
    ''' Relabels only when Lang is "E"; otherwise the designer captions stay. Label indices are
    ''' positional, so index 2 and 4 serve both a label and a grid column caption.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 3)

            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 5) '"หมายเหตุ"

            Button1.Text = LoginTime.Ck_Label(Me.Name, 6) '"บันทึก"
            Button2.Text = LoginTime.Ck_Label(Me.Name, 7) '"ลบ"

            grd_Detail.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 2)
            grd_Detail.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 4)
            grd_Detail.Tables(0).Columns(3).Caption = "New Shift"
            Label4.Text = LoginTime.Ck_Label(Me.Name, 8)
            Label6.Text = "Old Shift"
            ' These two columns are found by key name, so renaming "oldShift" or "Column4" in the
            ' grid layout breaks this step.
            grd_Detail.Tables(0).Columns("oldShift").Caption = "Old Shift"
            grd_Detail.Tables(0).Columns("Column4").Caption = "Remark"
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Try
            ' Tables("TAP_ObmevikHoliday") is Nothing until first loaded, so Clear throws on first
            ' use; the empty Catch absorbs it.
            ds_Table.Tables("TAP_ObmevikHoliday").Clear()
        Catch ex As Exception
        End Try
        ' One request per employee per DateObmevik: an existing row for this person and holiday-work
        ' date blocks the insert. This query reuses the list's table, so the list is reloaded
        ' after a successful save.
        sqlStr = "Select TAP_ObmevikHoliday.* " & _
                "From TAP_ObmevikHoliday " & _
                " Where TAP_ObmevikHoliday.PersonID=" & IDEmp & "  and TAP_ObmevikHoliday.DateObmevik='" & _
                ConvertDate(ccm1.Value.Date) & " '"
        da_Table.GetDataset(ds_Table, sqlStr, "TAP_ObmevikHoliday")
        If ds_Table.Tables("TAP_ObmevikHoliday").Rows.Count > 0 Then
            MessageBox.Show(TMsg.มีข้อมูลซ้ำ, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' The '?' placeholders are filled in the order the parameters are added below, so that
        ' order must follow the column list: PersonID, DateObmevik, DateToObmevik, Note_,
        ' NewShift, oldShift.
        cExecute = New connExecute("")
        cmdsqlStr = " INSERT INTO TAP_ObmevikHoliday(PersonID, DateObmevik,DateToObmevik, Note_,NewShift,oldShift) VALUES(" & _
            "?,?,?,?,?,?)"
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NM", IDEmp)
        cExecute.sqlParameter_Value("@p2", "D", ccm1.Value.Date)
        ' With an empty return date, DateToObmevik is stored as NULL; form Load starts ccm2 empty
        ' in the hotel and process-168 modes.
        If ccm2.IsNullDate Then
            cExecute.sqlParameter_Value("@p3", "D", System.DBNull.Value)
        Else
            cExecute.sqlParameter_Value("@p3", "D", ccm2.Value.Date)
        End If
        cExecute.sqlParameter_Value("@p4", "NV", TextBox1.Text)
        cExecute.sqlParameter_Value("@p5", "NV", txtNewShift.Text.Trim)
        cExecute.sqlParameter_Value("@p6", "NV", txt_Old_Shift.Text.Trim)
        cExecute.ExecuteNonQuery()
        'ข้อความข้อมูลถูกเปลี่ยนเสร็จเรียบร้อย
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        LoadTAP_ObmevikHoliday()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, _
            MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            cExecute = New connExecute("")
            ' The delete runs inside a transaction that is committed right after the single
            ' statement.
            cExecute.BeginTransaction()
            ' Removes every request of this employee on the DateObmevik taken from ds_Table through
            ' DS_GetColum, not a single row by key.
            cmdsqlStr = "Delete From TAP_ObmevikHoliday " & _
            " Where TAP_ObmevikHoliday.PersonID=" & IDEmp & "  and " & _
                " (TAP_ObmevikHoliday.DateObmevik = '" & ConvertDate(CDate(da_Table.DS_GetColum(Me, ds_Table, "DateObmevik", "TAP_ObmevikHoliday"))) & "' ) "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
            cExecute = Nothing
        End If
        ' Runs whether or not the delete was confirmed.
        LoadTAP_ObmevikHoliday()
    End Sub

    Private Sub txtEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmp.KeyPress
        ' Key code 13 for Enter; any other key just types into the box.
        If Asc(e.KeyChar) = Keys.Enter Then
            Load_Emp()
        End If
    End Sub

    Sub Load_Emp()
        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        ' Single quotes in the code are doubled before it goes into the literal, and the LoginTime
        ' base query and where-clause restrict which persons can match.
        sqlStr = LoginTime.sqlPerson & "  " & LoginTime.sqlForm & LoginTime.L_Wh & " and PNT_Person.PersonCode='" & txtEmp.Text.Replace("'", "''") & "'  order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "Person")
        If ds_Table.Tables("Person").Rows.Count > 0 Then
            IDEmp = da_Table.DS_GetColum(Me, ds_Table, "PersonID", "Person") & ""
            TextBox2.Text = da_Table.DS_GetColum(Me, ds_Table, "NName", "Person") & ""
        Else
            ' With no match the list below is loaded for PersonID 0, so it shows no request of the
            ' previous employee.
            IDEmp = 0
            TextBox2.Text = ""
        End If
        LoadTAP_ObmevikHoliday()
    End Sub

    Sub LoadTAP_ObmevikHoliday()
        Try
            ds_Table.Tables("TAP_ObmevikHoliday").Clear()
        Catch ex As Exception
        End Try
        ' Only the 50 most recent requests by DateObmevik are listed; older ones stay in the table
        ' but are not shown.
        sqlStr = "Select  top 50 TAP_ObmevikHoliday.* " & _
        "From TAP_ObmevikHoliday " & _
        " Where  TAP_ObmevikHoliday.PersonID=" & _
         IDEmp & "   Order by TAP_ObmevikHoliday.DateObmevik Desc "
        da_OT.GetDataset(ds_Table, sqlStr, "TAP_ObmevikHoliday")
        ' Rebinding after each reload points the grid at the refilled table.
        grd_Detail.SetDataBinding(ds_Table, "TAP_ObmevikHoliday")
    End Sub
    Private Sub frmObmevikHoliday_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ' Rights are checked only in this menu mode: "A" enables saving and "D" deletion for menu
        ' "119".
        If LoginTime.Type_OpenMenu = 1 Then
            Button1.Enabled = LoginTime.Ck_MENU_VADE("119", "A")  'button
            Button2.Enabled = LoginTime.Ck_MENU_VADE("119", "D")  'button
        End If

        Load_shift()
        ' In these modes the return date starts empty, so a save stores NULL unless a date is
        ' picked.
        If LoginTime.TypeProcess = 168 Or Ck_TypeProgram_Telrovik_Hotel = 1 Or LoginTime.Type_OpenOTHoTel = 1 Then
            ccm2.IsNullDate = True
        End If
    End Sub
    ''' <summary>
    ''' Each TAM_Shift row of the company becomes one CM2 item, "code  -  X" when Shift_Type is true
    ''' or "code  -   " otherwise, followed by Timein, TimeOut and Shift_Name. For example, code D1
    ''' of the X type gives "D1  -  X  08:00   17:00  Day".
    ''' </summary>
    Sub Load_shift()
        Dim Ds As New DataSet
        Dim da As New Mydata(adoConn)
        Dim i As Integer
        Dim MnItem As MenuItem
        Dim drSelect As DataRow
        Dim S As String
        Try
            Ds.Tables("TAM_Shift").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT  TAM_Shift.* " & _
            "FROM TAM_Shift Where ID_Company=" & LoginTime.ID_Company & _
            " Order by  Shift_Code"
        da.GetDataset(Ds, sqlStr, "TAM_Shift")
        i = 0
        For Each drSelect In Ds.Tables("TAM_Shift").Rows
            If drSelect("Shift_Type") = True Then
                S = drSelect("Shift_Code") & "  -  " & "X"
            Else
                S = drSelect("Shift_Code") & "  -  " & " "
            End If
            S = S & "  " & drSelect("Timein") & "   " & drSelect("TimeOut") & "  " & drSelect("Shift_Name")
            CM2.MenuItems.Add(S)
            ' i counts the items added here, so Item(i) is the one just added; items are appended,
            ' never replaced.
            MnItem = CM2.MenuItems.Item(i)
            AddHandler MnItem.Click, AddressOf C_MenuItem
            i = i + 1
        Next
    End Sub
    ''' <summary>
    ''' Takes the text before the first "-" as the shift code: "D1  -  X  08:00 ..." gives "D1". A
    ''' code that itself contains "-" would be cut at that hyphen.
    ''' </summary>
    Private Sub C_MenuItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuText As String
        menuText = CStr(sender.text)

        Dim delimiter As Char = "-"
        Dim parts() As String = Split(menuText, delimiter)
        txtNewShift.Focus()
        txtNewShift.Text = CStr(parts(0)).Trim
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim BtS As New frmSearchPerson
        BtS.Case_ = "frmObmevikHoliday"
        BtS.fMe = Me
        ' Cleared first so a search closed without a pick leaves txtEmp empty, and Load_Emp then
        ' resets IDEmp to 0.
        Me.personcode = ""

        BtS.ShowDialog()
        BtS.Dispose()
        txtEmp.Text = Me.personcode
        Load_Emp()
        ' Also fills the old shift for the date already in ccm1, since CloseUp did not fire for
        ' this employee.
        Load_shiftDay(ccm1.Value)
    End Sub

    Private Sub ccm1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccm1.Click

    End Sub

    ''' <summary>
    ''' A new date makes both shift boxes stale, so they are cleared before the old shift is looked
    ''' up again.
    ''' </summary>
    Private Sub ccm1_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ccm1.CloseUp
        txt_Old_Shift.Text = ""
        txtNewShift.Text = ""
        Load_shiftDay(ccm1.Value)
    End Sub

    ''' <summary>
    ''' Finds the shift planned for Td. The template shift from TAM_ShifttemplateDetail is read
    ''' first as a fallback, then the person's own TAM_Work row, which wins when non-empty. Day
    ''' columns are named by day number: day 15 of month 3 reads DS15 in the row with work_Month 3.
    ''' </summary>
    Sub Load_shiftDay(ByVal Td As Date)
        Dim Ds As New DataSet
        Dim da As New Mydata(adoConn)
        Ds.Clear()
        Reset()
        Dim S_ As String = ""
        Dim shift As String = ""
        sqlStr = " SELECT ID_Shifttemplate FROM  TAP_DataTime  Where PersonID=" &
           Val(IDEmp)
        da.GetDataset(Ds, sqlStr, "Person")
        ' The template is used only when the person's TAP_DataTime row carries a non-blank
        ' ID_Shifttemplate.
        If Ds.Tables("Person").Rows.Count > 0 And Trim(da.DS_GetColum(Me, Ds, "ID_Shifttemplate", _
            "Person") & "") <> "" Then
            ' DB for the day is fetched along with DS, but only the DS value is read.
            sqlStr = " SELECT DS" & Td.Day & " , DB" & Td.Day & _
               "   FROM  TAM_ShifttemplateDetail Where  ID_Shifttemplate=" & _
            Val(da.DS_GetColum(Me, Ds, "ID_Shifttemplate", "Person") & "") & _
            " and  work_Month= " & Td.Month & _
                "  and  Work_Year=" & Td.Year
            da.GetDataset(Ds, sqlStr, "DS_1")
            If Ds.Tables("DS_1").Rows.Count > 0 Then
                S_ = da.DS_GetColum(Me, Ds, "DS" & Td.Day, "DS_1") & ""
            End If
        End If
        'ค้นหา  จากตาราง  TAM_Work
        sqlStr = " SELECT DS" & Td.Day & ",DB" & Td.Day & _
             "   FROM  TAM_Work Where  PersonID=" & _
           Val(IDEmp) & " and  work_Month= " & Td.Month & _
               "  and  Work_Year=" & Td.Year
        da.GetDataset(Ds, sqlStr, "DS")
        If Ds.Tables("DS").Rows.Count > 0 Then
            shift = da.DS_GetColum(Me, Ds, "DS" & Td.Day, "DS") & ""
        End If
        ' An empty TAM_Work entry, or no row for that month, falls back to the template shift,
        ' which is itself empty when none was found.
        If shift = "" Then
            txt_Old_Shift.Text = S_
        Else
            txt_Old_Shift.Text = shift
        End If
    End Sub

    Private Sub grd_Detail_CellEdited(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grd_Detail.CellEdited
    End Sub

    ''' <summary>
    ''' Enter commits grid edits straight to TAP_ObmevikHoliday through da_OT, then reloads the list
    ''' and moves to its first row.
    ''' </summary>
    Private Sub grd_Detail_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd_Detail.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyValue = Keys.Enter Then
            grd_Detail.UpdateData()
            ' Ends the pending row edit in the binding so the adapter's Update sees the changed
            ' values.
            Me.BindingContext(ds_Table, "TAP_ObmevikHoliday").EndCurrentEdit()
            da_OT.Update(ds_Table, "TAP_ObmevikHoliday")
            grd_Detail.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            grd_Detail.RootTable.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
            LoadTAP_ObmevikHoliday()
            grd_Detail.MoveFirst()
        End If
    End Sub
End Class
