' Builds a leave export for a filtered set of employees and writes it as CSV, XLSX and XLS files.
' On load the form fills its filter combos from the shared DataSet ds_Table and restores the last
' export path from Jalvetor.txt into TextBox2. Button1 reloads the Person table through the filter
' in Load_DataOption. It then queries each person's approved, undeleted leave records that overlap
' the chosen date range and flattens them into the Export table shown in the grid. Button3, which
' is shown after an export, writes Export to files and then saves the path for the next session.
Imports TimeAtt.M_Declared.LoginTime

Public Class frmExportJalvetor
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared by every method. It holds Person, Rdb_IDEmp, CM1 to CM6, PNM_Level, TAM_SelectGroup,
    ''' LeaveOtherTime and Export, and the combos and grid bind directly to these tables.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Dim Txt_Emp As String

    ''' <summary>
    ''' Separate data helper used only for the Person query in Load_DataOption; all other queries go
    ''' through da_Table.
    ''' </summary>
    Dim da_ As New Mydata(adoConn, "", "")
    Dim ckcomboEmp As Boolean   '  True แล้ว ไม่ต้องทำอีก

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Txt_Emp = ""
        ExportData()
        ' ExportData leaves the grid bound to Person through Load_DataOption, so it is rebound
        ' here to Export and its columns are rebuilt from that table's schema.
        gexPerson.DataSource = ds_Table
        gexPerson.DataMember = "Export"
        gexPerson.RetrieveStructure()
        ' The save button is revealed only once Export exists, because ExportCSV reads that table.
        Button3.Visible = True
    End Sub
    ''' <summary>
    ''' Rebuilds the Person table from the filter controls, appending a clause to a shared base
    ''' query. If no radio button is checked, TextSelect stays Nothing and adds nothing, just like
    ''' rdb_All.
    ''' </summary>
    Sub Load_DataOption()
        Dim TextSelect As String

        If rdb_All.Checked Then
            TextSelect = ""
        End If

        If rdb_Cm1.Checked Then
            ' With no group chosen, Person is reloaded empty.
            If mcc_SelectGroup.Text = "" Then
                TextSelect = " and 1=0 "
            ElseIf mcc_SelectGroup.Value > 0 Then
                ' Group 7 is the extra row added in Load_DataSelect and filters on LevelID. Any
                ' other group N filters on column CmbNID, so group 3 with range 2 to 5 gives " and
                ' (PNT_Person.Cmb3ID between 2 and 5) ". Val turns an empty combo value into 0.
                If mcc_SelectGroup.Value = 7 Then
                    TextSelect = " and (PNT_Person.LevelID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                Else
                    TextSelect = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If

        End If

        If rdb_IDEmp.Checked Then


            ' Employee codes are compared as strings, with single quotes doubled so a code
            ' containing a quote stays inside the SQL literal.
            TextSelect = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Try
            ' On the first call the table does not exist yet, so Tables("Person") returns Nothing,
            ' Clear throws, and the empty Catch ignores it. The same pattern guards every reload
            ' in this form.
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = sqlPersonName & _
        ",PNM_Level.LevelT " & _
         ",PNT_Person.StartDate,    tap_datatime.Year_Annal , " & _
                  " tap_datatime.UserObmevik ,TAP_DataTime.User_Annal_D, TAP_DataTime.User_Annal_H,  TAP_DataTime.User_Annal_M,  TAP_DataTime.Old_Annal_D,TAP_DataTime.Old_Annal_H,  TAP_DataTime.Old_Annal_M     " & _
        sqlForm & "    INNER JOIN PNM_Level ON  PNT_Person.LevelID =  PNM_Level.LevelID  " & _
        " INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
        L_Wh & _
        "  " & _
        TextSelect & " Order by PNT_Person.PersonCode"
        da_.GetDataset(ds_Table, sqlStr, "Person", False)

        gexPerson.SetDataBinding(ds_Table, "Person")
    End Sub

    ''' <summary>
    ''' Loads every lookup list the filters need. These are the employee ID/code list, the six
    ''' distinct CM lists, the level list and the group list. Only the CM1 list is bound to the
    ''' range combos here; mcc_SelectGroup_CloseUp rebinds them when the group changes.
    ''' </summary>
    Sub Load_DataSelect()
        Dim Dr As DataRow

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & sqlForm & _
        L_Wh & _
        "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = sqlDistinctCm1 & L_Wh

        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")


        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = sqlDistinctCm2 & L_Wh

        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm3 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)


        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm4 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm5 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)


        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = sqlDistinctCm6 & L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        Try
            ds_Table.Tables("PNM_Level").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Levels are aliased to cmCode, ID, cmName and CmCode_Name so the range combos can bind to
        ' PNM_Level in place of a CM table when group 7 is picked.
        sqlStr = "Select LevelCode as cmCode, LevelID as ID,LevelT as cmName , LevelCode + ' ' + LevelT as CmCode_Name  from PNM_Level"
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_Level", False)


        LoadTableMaster.TAM_SelectGroup(ds_Table)

        ' Appends a group row with ID 7 for employee level, which Load_DataOption and
        ' mcc_SelectGroup_CloseUp treat as a filter on LevelID rather than a Cmb column.
        Dr = ds_Table.Tables.Item("TAM_SelectGroup").NewRow
        Dr.Item("ID") = 7
        Dr.Item("P_Name") = "ระดับพนักงาน"
        ds_Table.Tables.Item("TAM_SelectGroup").Rows.Add(Dr)

        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' Refreshes Person with the current filter, then fills Export with one row per matching leave
    ''' record. ProcessRow(0) holds the person count and ProcessRow(1) the persons done.
    ''' </summary>
    Sub ExportData()

        Dim ProcessRow(2) As Long
        Dim RowNow As DateTime = Now
        Dim Dr1, Dr2, Dr3 As DataRow

        Load_DataOption()
        Call ckTE()
        ProcessRow(0) = 0
        ProcessRow(1) = 0
        ProcessRow(2) = 0

        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        xgp2.Visible = True

        ProcessRow(0) = ds_Table.Tables.Item("Person").Rows.Count
        Call ckTE()
Sub_Before:

        Try
            ds_Table.Tables.Item("Export").Clear()
        Catch ex As Exception

        End Try

        ' The first run adds a new Export table. On later runs Clear above empties the existing
        ' one, and adding a second table named Export throws and is swallowed, so the cleared
        ' table is reused with its columns.
        Try
            Dim Table As New DataTable
            Table.Clear()
            Table.TableName = "Export"
            Table.Columns.Add(New DataColumn("Doc_NO", GetType(String)))

            Table.Columns.Add(New DataColumn("Year_Leave", GetType(String)))
            Table.Columns.Add(New DataColumn("ID_emp", GetType(String)))
            Table.Columns.Add(New DataColumn("ClassLeave", GetType(String)))
            Table.Columns.Add(New DataColumn("SaveDate", GetType(String)))
            Table.Columns.Add(New DataColumn("ckDoc", GetType(String)))
            Table.Columns.Add(New DataColumn("Note", GetType(String)))
            Table.Columns.Add(New DataColumn("TypeLeave", GetType(String)))
            Table.Columns.Add(New DataColumn("SinceDay", GetType(String)))
            Table.Columns.Add(New DataColumn("ToDay", GetType(String)))
            Table.Columns.Add(New DataColumn("SinceTime", GetType(String)))
            Table.Columns.Add(New DataColumn("ToTime", GetType(String)))
            ds_Table.Tables.Add(Table)
        Catch ex As Exception

        End Try

        For Each Dr1 In ds_Table.Tables.Item("Person").Rows
            Try
                ds_Table.Tables.Item("LeaveOtherTime").Clear()
            Catch ex As Exception

            End Try
            ' Picks leave records whose span overlaps the date range: a leave runs into the range
            ' when it starts on or before D2 and ends on or after D1. With a range of the 10th to
            ' the 15th, a leave from the 8th to the 11th is included.
            sqlStr = "SELECT  TAP_LeaveForm.*,TAM_Leave.Leave_Code ,TAM_Leave.Leave_NameT   FROM TAP_LeaveForm INNER JOIN  TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave  " & _
                     "Where  TAP_LeaveForm.PersonID=" & Dr1.Item("PersonID") & " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' " & _
                      " and  (TAP_LeaveForm.Leave_DateS <= '" & ConvertDate(ccb_D2.Value.Date) & "')  AND (TAP_LeaveForm.Leave_DateE >= '" & ConvertDate(ccb_D1.Value.Date) & "')   "

            da_Table.GetDataset(ds_Table, sqlStr, "LeaveOtherTime", False)
            If ds_Table.Tables.Item("LeaveOtherTime").Rows.Count > 0 Then
                For Each Dr3 In ds_Table.Tables.Item("LeaveOtherTime").Rows
                    Dr2 = ds_Table.Tables.Item("Export").NewRow
                    Dr2.Item("Doc_NO") = Dr3.Item("Document_No") & ""
                    Dr2.Item("Year_Leave") = CDate(Dr3.Item("Leave_DateS")).Year
                    Dr2.Item("ID_emp") = Dr1.Item("PersonCode") & ""
                    Dr2.Item("ClassLeave") = Dr3.Item("Leave_NameT") & ""
                    Dr2.Item("SaveDate") = Format(Dr3.Item("Data_Save"), "dd/MM/yyyy")
                    ' ckDoc is written as the text "1" when Doc_Sick is true and "0" otherwise.
                    If Dr3.Item("Doc_Sick") = True Then
                        Dr2.Item("ckDoc") = "1"
                    Else
                        Dr2.Item("ckDoc") = "0"
                    End If
                    Dr2.Item("Note") = Dr3.Item("Leave_Memo") & ""
                    ' Type 2 is exported as TypeLeave "0" with the record's own start and end
                    ' times. Types 1, 3 and 4 become TypeLeave "1" with fixed times for a full
                    ' day, the morning or the afternoon. Any other type leaves these three columns
                    ' null, and they appear empty in the CSV.
                    Select Case Dr3.Item("Leave_type")
                        Case 1
                            Dr2.Item("TypeLeave") = "1"
                            Dr2.Item("SinceTime") = "8:30"
                            Dr2.Item("ToTime") = "17:30"
                        Case 2
                            Dr2.Item("TypeLeave") = "0"
                            Dr2.Item("SinceTime") = Dr3.Item("Leave_TimeS")
                            Dr2.Item("ToTime") = Dr3.Item("Leave_TimeE")
                        Case 3
                            Dr2.Item("TypeLeave") = "1"
                            Dr2.Item("SinceTime") = "8:30"
                            Dr2.Item("ToTime") = "12:30"
                        Case 4
                            Dr2.Item("TypeLeave") = "1"
                            Dr2.Item("SinceTime") = "12:31"
                            Dr2.Item("ToTime") = "17:30"

                    End Select
                    Dr2.Item("SinceDay") = Format(Dr3.Item("Leave_DateS"), "dd/MM/yyyy")

                    Dr2.Item("ToDay") = Format(Dr3.Item("Leave_DateE"), "dd/MM/yyyy")

                    ds_Table.Tables.Item("Export").Rows.Add(Dr2)

                Next
            End If

            ProcessRow(1) = ProcessRow(1) + 1

            ' With 3 of 12 persons done, BarValue becomes Int(3 / 12 * 100) = 25. An empty Person
            ' table skips the loop, so there is no division by zero. Once BarValue reaches BarMax,
            ' only the caption changes.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(ProcessRow(1) / ProcessRow(0) * 100)
                XtraProgressBar1.TextBegin = Dr1.Item("NName") & "   " & "... "
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.TextBegin = Dr1.Item("NName") & "   " & "... "
            End If

        Next

        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Call ckTh()

        xgp1.Visible = False
        xgp2.Visible = False

    End Sub

    ''' <summary>
    ''' ExportCSV runs first, so the path is saved only when it returns without throwing.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ExportCSV()
        SaveJalvetor()
    End Sub


    ''' <summary>
    ''' Restores the export path from the first line of Jalvetor.txt. If the file is missing or
    ''' unreadable, the error is ignored and TextBox2 keeps its current text.
    ''' </summary>
    Sub LoadDataJalvetor()

        Dim fs As System.IO.FileStream
        Dim i As Integer
        Dim sr As System.IO.StreamReader
        Dim myStr(40) As String
        Try

            fs = New IO.FileStream(Application.StartupPath & "\TmpFileTime\Jalvetor.txt", IO.FileMode.Open, IO.FileAccess.Read)
            sr = New IO.StreamReader(fs)

            TextBox2.Text = sr.ReadLine & ""


            sr.Close()
            fs.Close()
        Catch ex As Exception

        End Try
    End Sub
    Sub SaveJalvetor()
        Dim fs As System.IO.FileStream
        Dim sw As System.IO.StreamWriter


        Try
            ' The file is deleted and then created anew, so it always holds just the latest path.
            If IO.File.Exists(Application.StartupPath & "\TmpFileTime\Jalvetor.txt") Then
                IO.File.Delete(Application.StartupPath & "\TmpFileTime\Jalvetor.txt")
            End If
        Catch ex As Exception
        End Try

        fs = New IO.FileStream(Application.StartupPath & "\TmpFileTime\Jalvetor.txt", IO.FileMode.Create, _
        IO.FileAccess.Write, IO.FileShare.Read)
        sw = New IO.StreamWriter(fs)

        sw.WriteLine(TextBox2.Text & "")


        sw.Close()
        fs.Close()
    End Sub
    ''' <summary>
    ''' Quotes a field only when it contains a comma, a quote, CR or LF, and doubles any inner
    ''' quotes. For example, the text 'say "hi", then' becomes '"say ""hi"", then"'. Only ClassLeave
    ''' and Note pass through here; the other columns are written unquoted.
    ''' </summary>
    Private Function CsvField(ByVal value As Object) As String
        Dim s As String = value & ""
        If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & s.Replace("""", """""") & """"
        End If
        Return s
    End Function

    Sub ExportCSV()

        Dim FilePath As String = TextBox2.Text & ""

        Try

            If IO.File.Exists(FilePath) Then
                IO.File.Delete(FilePath)
            End If


        Catch ex As Exception

        End Try
        ' The CSV is written as UTF-8 without a byte order mark, with a header row followed by one
        ' line per Export row in the same column order.
        Dim utf8WithoutBom As New System.Text.UTF8Encoding(False)
        Dim fs As New System.IO.FileStream(FilePath, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        Dim sw As New System.IO.StreamWriter(fs, utf8WithoutBom)
        Dim stringToWrite As String
        stringToWrite = "Doc_NO,Year_Leave,ID_emp,ClassLeave,SaveDate,ckDoc,Note,TypeLeave,SinceDay,ToDay,SinceTime,ToTime"
        sw.WriteLine(stringToWrite)
        Dim Dr As DataRow
        For Each Dr In ds_Table.Tables.Item("Export").Rows
            stringToWrite = ""
            stringToWrite = stringToWrite & Dr.Item("Doc_NO") & ","
            stringToWrite = stringToWrite & Dr.Item("Year_Leave") & ","
            stringToWrite = stringToWrite & Dr.Item("ID_emp") & ","
            stringToWrite = stringToWrite & CsvField(Dr.Item("ClassLeave")) & ","
            stringToWrite = stringToWrite & Dr.Item("SaveDate") & ","
            stringToWrite = stringToWrite & Dr.Item("ckDoc") & ","
            stringToWrite = stringToWrite & CsvField(Dr.Item("Note")) & ","
            stringToWrite = stringToWrite & Dr.Item("TypeLeave") & ","
            stringToWrite = stringToWrite & Dr.Item("SinceDay") & ","
            stringToWrite = stringToWrite & Dr.Item("ToDay") & ","
            stringToWrite = stringToWrite & Dr.Item("SinceTime") & ","
            stringToWrite = stringToWrite & Dr.Item("ToTime") & ""

            sw.WriteLine(stringToWrite)

        Next


        sw.Close()
        fs.Close()
        Dim Export_Excel As New frmExportProcess
        Export_Excel.Old_DaTA_ = "Export Excel"
        Export_Excel.New_DaTA_ = Me.Name
        ' A copy is handed over because a DataTable can belong to only one DataSet, and ds_Table
        ' still needs its own Export table.
        Export_Excel.ds_.Tables.Add(ds_Table.Tables.Item("Export").Copy)
        Export_Excel.gdxExport = gexPerson
        ' The whole path is lowercased, and every ".csv" in it is replaced. For example,
        ' "D:\Out\Leave.CSV" gives "d:\out\leave.xlsx" here and "d:\out\leave.xls" below.
        FilePath = TextBox2.Text.ToLower.Replace(".csv", ".xlsx")
        Export_Excel.ExportExcel_ToFile(FilePath)
        FilePath = TextBox2.Text.ToLower.Replace(".csv", ".xls")

        Export_Excel.ExportExcel_XLS(FilePath)
        Export_Excel.Close()
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    Private Sub frmExportBratazo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ccb_D1.Value = Now
        ccb_D2.Value = Now

        Load_DataSelect()
        LoadDataJalvetor()
        ckcomboEmp = False

        ' The radio and combo handlers are attached only after Load_DataSelect has bound the
        ' combos.
        Call setOptinClick()


    End Sub
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub
    ''' <summary>
    ''' Closing a range combo checks the radio button that matches it and then immediately reloads
    ''' the Person table with that filter.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mccS_Emp = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)

        Select Case mccS_Emp.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()

    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
    ''' <summary>
    ''' Binds both employee combos the first time either is clicked. The ckcomboEmp flag keeps later
    ''' clicks from binding them again. DoEvents lets pending UI messages run before the binding.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

            ckcomboEmp = True
        End If

    End Sub


    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        ' Choosing a group always switches to the group filter, even when the group text is left
        ' empty.
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            ' The old range text and bindings are cleared first, so a value from the previous
            ' group's list does not carry over into the new one.
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            ' Group ID N binds the range combos to table "CMN". For example, 3 gives "CM3".
            ' ID 7 binds them to PNM_Level.
            mccS_Cm1.SetDataBinding(ds_Table, IIf(mcc_SelectGroup.Value = 7, "PNM_Level", "CM" & mcc_SelectGroup.Value))
            mccE_Cm1.SetDataBinding(ds_Table, IIf(mcc_SelectGroup.Value = 7, "PNM_Level", "CM" & mcc_SelectGroup.Value))

        End If

    End Sub

    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
