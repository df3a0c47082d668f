''' <summary>
''' Lets the user pick employees and export their attendance totals for a date range, either as a
''' CSV file opened through a document template or as Tmp_Report rows shown in a report.
''' Load_DataOption fills the left grid (table Person) from the filter set by the radio buttons and
''' range combos. The move buttons shift rows between Person and the right grid (table tmp), and
''' both tables live in the shared DataSet ds_Table. ck_Late turns one tmp row into a 30-field comma
''' line by summing TAM_TimeDay and counting behaviour and leave records between CalendarCombo1 and
''' CalendarCombo2. SaveFile writes those lines to a fixed CSV, and Button5 splits them into
''' Tmp_Report columns. The form's Load handler must run first, because it creates tmp and the
''' lookup tables the other methods read.
''' </summary>
Public Class frmDBF_Royal
    Dim sql_ As String
    Dim dr As DataRow
    ''' <summary>
    ''' Shared store for every table the form uses. It holds Person and tmp for the two grids, the
    ''' lookup tables for the combos, and the scratch tables PNM_BehaveNote and ckLeave that ck_Late
    ''' refills for each employee.
    ''' </summary>
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Fills ds_Table by table name through GetDataset, and every query in the form goes through
    ''' this one adapter.
    ''' </summary>
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim c_money As New CMoney
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim S_ckMoney As Boolean
    Dim St As String
    ''' <summary>
    ''' The stream and its writer are set only by SaveFile and closed in its Finally block.
    ''' </summary>
    Dim file1 As System.IO.FileStream
    Dim W1 As System.IO.StreamWriter
    Sub LoadLang()

    End Sub
    Function CkEditMoney() As Boolean
        ' Copies the edit permission flag held by LoginTime into S_ckMoney.
        S_ckMoney = False
        S_ckMoney = LoginTime.S_ckMoney
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Both calendars start at the current time on Load, so the user has to change the range
        ' before any employee can be moved into the right grid that the exports read.
        If CalendarCombo1.Value = CalendarCombo2.Value Then
            MessageBox.Show("เลือกช่วงวันที่ข้อมูลก่อน")
            Exit Sub
        End If

        Dim i As Integer
        ' Position is the current row of the left grid's binding. It is -1 when the Person list is
        ' empty, and then nothing is moved.
        i = Me.BindingContext(ds_Table, "Person").Position
        If i > -1 Then
            Dim dr1 As DataRow
            ' Only the eleven columns that tmp defines are copied, and these are all that ck_Late
            ' and btt3 read.
            dr1 = ds_Table.Tables("tmp").NewRow
            dr1("PersonID") = ds_Table.Tables("Person").Rows(i).Item("PersonID")
            dr1("PersonCode") = ds_Table.Tables("Person").Rows(i).Item("PersonCode")
            dr1("FnameT") = ds_Table.Tables("Person").Rows(i).Item("FnameT")
            dr1("LnameT") = ds_Table.Tables("Person").Rows(i).Item("LnameT")
            dr1("FnameE") = ds_Table.Tables("Person").Rows(i).Item("FnameE")
            dr1("LnameE") = ds_Table.Tables("Person").Rows(i).Item("LnameE")
            dr1("ComNameE") = ds_Table.Tables("Person").Rows(i).Item("ComNameE")

            dr1("ComName") = ds_Table.Tables("Person").Rows(i).Item("ComName")
            dr1("Cmb2NameT") = ds_Table.Tables("Person").Rows(i).Item("Cmb2NameT")
            dr1("Cmb2NameE") = ds_Table.Tables("Person").Rows(i).Item("Cmb2NameE")
            dr1("StartDate") = ds_Table.Tables("Person").Rows(i).Item("StartDate")
            ds_Table.Tables("tmp").Rows.Add(dr1)
            ' Delete only marks the row, and AcceptChanges then removes it physically, so Rows(i)
            ' stays aligned with the grid position on the next move.
            ds_Table.Tables("Person").Rows(i).Delete()
            ds_Table.Tables("Person").AcceptChanges()
        End If
    End Sub

    Private Sub frmDBF_Royal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadLang()
        'ตรวจสอบสิทธิการแก้ไขข้อมูล
        Call CkEditMoney()
        ' With equal start and end values, Button1 and Button6 refuse to move anyone until one of
        ' the dates is changed.
        CalendarCombo1.Value = Now
        CalendarCombo2.Value = Now
        ' This runs before tmp exists, which is why Load_DataOption checks Tables.Contains before
        ' filtering out employees already moved.
        Call Load_DataOption()
        grd_Detail.SetDataBinding(ds_Table, "Person")
        Try
            ' tmp has no database source. It holds the chosen employees, and its column names must
            ' match Person's because the move buttons copy values by name.
            Dim dt As New DataTable
            dt.TableName = "tmp"
            dt.Columns.Add(New DataColumn("PersonID", GetType(Double)))
            dt.Columns.Add(New DataColumn("PersonCode", GetType(String)))
            dt.Columns.Add(New DataColumn("FnameT", GetType(String)))
            dt.Columns.Add(New DataColumn("LnameT", GetType(String)))
            dt.Columns.Add(New DataColumn("FnameE", GetType(String)))
            dt.Columns.Add(New DataColumn("LnameE", GetType(String)))
            dt.Columns.Add(New DataColumn("ComNameE", GetType(String)))
            dt.Columns.Add(New DataColumn("ComName", GetType(String)))

            dt.Columns.Add(New DataColumn("Cmb2NameT", GetType(String)))
            dt.Columns.Add(New DataColumn("Cmb2NameE", GetType(String)))
            dt.Columns.Add(New DataColumn("StartDate", GetType(DateTime)))
            ' A failure here is swallowed and the form still opens, but the right grid, SaveFile
            ' and Button5 all depend on tmp.
            ds_Table.Tables.Add(dt)
        Catch ex As Exception

        End Try
        GridEX1.SetDataBinding(ds_Table, "tmp")
        Call Load_DataSelect()
        ' The handlers are attached only after the grids and lookup tables are loaded, so the
        ' reload they trigger finds its tables in place.
        setOptinClick()
    End Sub
    Sub SaveFile()
        Try
            ' MkDir throws when the folder already exists, and the empty Catch blocks let each
            ' step be repeated on every export.
            MkDir(Application.StartupPath & "\TmpPic\")
        Catch ex As Exception

        End Try
        Try
            MkDir("c:\Lanvavia")
        Catch ex As Exception

        End Try
        Try
            ' FileMode.Create below truncates an existing file anyway, so a failed delete of a
            ' missing file changes nothing.
            System.IO.File.Delete("c:\Lanvavia\TmpRoyal.CSV")
        Catch ex As Exception
        End Try
        ' FileShare.Read lets other programs read the file while it is still being written.
        file1 = New System.IO.FileStream("c:\Lanvavia\TmpRoyal.CSV", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
        W1 = New System.IO.StreamWriter(file1)
        Try
            ' The header names thirty columns, one for each of the thirty fields ck_Late returns
            ' per employee.
            St = "L1,L2,L3,L4,L5,L6,L7,L8,L9,L10,L11,L12,L13,L14,L15,L16,L17,L18,L19,L20,L21,L22,L23,L24,L25,L26,L27,L28,L29,L30"
            W1.WriteLine(St)
            Dim dr As DataRow
            For Each dr In ds_Table.Tables("tmp").Rows
                ' Writes one line per row of the right grid, in table order. If ck_Late throws,
                ' Finally still closes the file with the lines written so far.
                W1.WriteLine(ck_Late(dr, LoginTime.HP_D, CalendarCombo1.Value.Date, CalendarCombo2.Value.Date))
            Next
        Finally
            W1.Close()
            file1.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one CSV line per employee: 5 identity fields, 12 time fields, 3 counts and 10
    ''' trailing zeros, for 30 in all. Values are not quoted, so commas inside the name and group
    ''' fields are replaced with spaces to keep the columns of the CSV and Button5's split.
    ''' </summary>
    Function ck_Late(ByVal dr As DataRow, ByVal HD As Integer, ByVal DST As DateTime, ByVal DPT As DateTime) As String
        ' Slots 1 to 4 are reused for each time group. Slot 1 holds the total and then the
        ' remainder, slot 2 the whole HD units, and slots 3 and 4 that remainder split by 60.
        Dim tdt(5) As Integer
        Dim cExe As connExecute
        Dim Schr As String
        Dim drin As DataRow
        Dim str_a As String
        Dim vl As Integer
        Dim str_wh As String
        Dim strname As String
        Dim Obj As Object
        Dim cap As Double = 0
        str_wh = ""

        Try
            ' Cleared before each fill so rows from the previous employee don't remain. On the
            ' first call the table doesn't exist, the lookup returns Nothing, and the resulting
            ' exception is ignored.
            ds_Table.Tables("PNM_BehaveNote").Clear()
        Catch ex As Exception
        End Try

        ' Reread for every employee, so notes changed through Button4's dialog apply to the next
        ' export without reopening the form.
        sqlStr = "select * from PNM_BehaveNote Where RoyalCk = 1 "
        da_Table.GetDataset(ds_Table, sqlStr, "PNM_BehaveNote", False)
        For Each drin In ds_Table.Tables("PNM_BehaveNote").Rows
            ' Builds a comma list of note IDs for the IN clause further down; for example, IDs 3
            ' and 7 give "3,7".
            If str_wh = "" Then
                str_wh = drin.Item("BehaveNoteID")
            Else
                str_wh = str_wh & "," & drin.Item("BehaveNoteID")
            End If
        Next
        ' With no flagged notes, IN (NULL) matches no row in SQL, so the behaviour count comes out
        ' 0 rather than the query failing on an empty list.
        If str_wh = "" Then str_wh = "NULL"
        Dim str_select As String
        Dim str_from As String

        cExe = New connExecute("")
        Schr = ""
        ' Unchecked writes the English company, name and group fields, and checked writes the Thai
        ' ones. Both branches give the same four fields in the same order.
        If CheckBox1.Checked = False Then
            ' Appending an empty string turns DBNull into text before Replace runs.
            Schr = Schr & Replace(dr("ComNameE") & "", ",", " ")
            Schr = Schr & "," & Replace(dr("FnameE") & " " & dr("LnameE") & "", ",", " ")
            Schr = Schr & ("," & dr("PersonCode"))
            Schr = Schr & ("," & Replace(dr("Cmb2NameE") & "", ",", " "))
        Else
            Schr = Schr & Replace(dr("ComName") & "", ",", " ")
            Schr = Schr & "," & Replace(dr("FnameT") & " " & dr("LnameT") & "", ",", " ")
            Schr = Schr & ("," & dr("PersonCode"))
            Schr = Schr & ("," & Replace(dr("Cmb2NameT") & "", ",", " "))
        End If

        ' Fifth identity field, in which the month appears as an abbreviated name in the current
        ' culture.
        Schr = Schr & "," & (Format(dr("StartDate"), "dd/MMM/yyyy"))


        Try
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception
        End Try
        ' Selects twenty leave sums I1 to I20, each LeaveIn plus LeaveDn, and five more sums.
        ' Below, only I1, I2, I4, I10, I11, ABs, C1 and E1 are read.
        str_select = "SUM(LeaveI1+LeaveD1) AS I1 "
        For vl1 = 2 To 20
            str_select = str_select & ",SUM(LeaveI" & vl1 & "+LeaveD" & vl1 & " ) AS I" & vl1
        Next
        str_select = str_select & ",sum(C_DayAbs_D) as ABs "
        str_select = str_select & ",sum(Late_TimeIn) as Late1 "
        str_select = str_select & ",sum(C_Late) as C1"
        str_select = str_select & ", sum(Beforce_TimeOut) as Beforce1 "
        str_select = str_select & ",sum(C_Beforce) as E1 "
        ' Restricts the sums to work days between the two calendar values, inclusive at both ends
        ' as BETWEEN is.
        str_a = " and (TAM_TimeDay.WorkDay between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "

        sqlStr = "SELECT " & str_select & " From TAM_TimeDay Where Personid=" & dr("PersonID") & str_a
        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)
        ' An aggregate without GROUP BY returns one row even when no day matches. Its NULL sums
        ' become 0 through Val of the value joined with an empty string.
        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            Dim dr_leave As DataRow
            dr_leave = ds_Table.Tables("ckLeave").Rows(0)
            ' The first group adds leave types 4, 10 and 11. Val turns NULL into 0, and storing
            ' the result in the Integer slot rounds any fraction.
            tdt(1) = Val(dr_leave.Item("I4") & "") + Val(dr_leave.Item("I10") & "") + Val(dr_leave.Item("I11") & "")
            cap = cap + tdt(1)
            If tdt(1) > 0 Then
                ' Worked example with HD = 480 and a total of 1000: 1000 \ 480 = 2, 1000 Mod 480 =
                ' 40, 40 \ 60 = 0 and 40 Mod 60 = 40, so the fields read 2,0,40. HD must not be 0,
                ' because integer division by zero throws.
                tdt(2) = tdt(1) \ HD
                tdt(1) = tdt(1) Mod HD
                tdt(3) = tdt(1) \ 60
                tdt(4) = tdt(1) Mod 60
                Schr = Schr & "," & Format(tdt(2), "0")
                Schr = Schr & "," & Format(tdt(3), "0")
                Schr = Schr & "," & Format(tdt(4), "0")
            Else
                ' A total of zero or less writes three zeros instead of being split, which keeps
                ' this group at three fields.
                Schr = Schr & ",0"
                Schr = Schr & ",0"
                Schr = Schr & ",0"
            End If
            ' The second group is leave type 2 alone, split the same way.
            tdt(1) = Val(dr_leave.Item("I2") & "")
            cap = cap + tdt(1)
            If tdt(1) > 0 Then
                tdt(2) = tdt(1) \ HD
                tdt(1) = tdt(1) Mod HD
                tdt(3) = tdt(1) \ 60
                tdt(4) = tdt(1) Mod 60
                Schr = Schr & "," & Format(tdt(2), "0")
                Schr = Schr & "," & Format(tdt(3), "0")
                Schr = Schr & "," & Format(tdt(4), "0")
            Else
                Schr = Schr & ",0"
                Schr = Schr & ",0"
                Schr = Schr & ",0"
            End If
            ' The third group is the absence sum ABs.
            tdt(1) = Val(dr_leave.Item("ABs") & "")
            cap = cap + tdt(1)
            If tdt(1) > 0 Then
                tdt(2) = tdt(1) \ HD
                tdt(1) = tdt(1) Mod HD
                tdt(3) = tdt(1) \ 60
                tdt(4) = tdt(1) Mod 60
                Schr = Schr & "," & Format(tdt(2), "0")
                Schr = Schr & "," & Format(tdt(3), "0")
                Schr = Schr & "," & Format(tdt(4), "0")
            Else
                Schr = Schr & ",0"
                Schr = Schr & ",0"
                Schr = Schr & ",0"
            End If
            ' The fourth group is leave type 1. The twelve time fields, 6 to 17, end here in the
            ' order types 4+10+11, type 2, absence, type 1.
            tdt(1) = Val(dr_leave.Item("I1") & "")
            cap = cap + tdt(1)
            If tdt(1) > 0 Then
                tdt(2) = tdt(1) \ HD
                tdt(1) = tdt(1) Mod HD
                tdt(3) = tdt(1) \ 60
                tdt(4) = tdt(1) Mod 60
                Schr = Schr & "," & Format(tdt(2), "0")
                Schr = Schr & "," & Format(tdt(3), "0")
                Schr = Schr & "," & Format(tdt(4), "0")
            Else
                Schr = Schr & ",0"
                Schr = Schr & ",0"
                Schr = Schr & ",0"
            End If
            ' Field 18 counts this employee's behaviour records whose note is flagged RoyalCk and
            ' whose date falls in the range.
            sqlStr = "SELECT  COUNT(*) AS tcount  from pnt_Behave where  BehaveNoteID  in (" & str_wh & ") and personid = " & dr("PersonID") & " and   BehaveDate between '" & ConvertDate(CalendarCombo1.Value.Date) & "' and   '" & ConvertDate(CalendarCombo2.Value.Date) & "' "
            Obj = cExe.ExecuteScalar(sqlStr, Nothing)

            Schr = Schr & "," & Val(Obj & "")
            sqlStr = "  SELECT    Count(*) as tmpRateB  FROM TAM_TimeDay Where TAM_TimeDay.Late_TimeIn_Break >0 and personid = " & dr("PersonID") & " and   WorkDay between '" & ConvertDate(CalendarCombo1.Value.Date) & "' and   '" & ConvertDate(CalendarCombo2.Value.Date) & "' "
            Obj = cExe.ExecuteScalar(sqlStr, Nothing)
            ' Field 19 is built from this count onward: days with Late_TimeIn_Break above zero,
            ' plus days with Beforce_TimeOut_Break above zero, plus the C1 and E1 sums. For
            ' example, 2 days, 1 day, C1 = 3 and E1 = 0 give 6.
            cap = Val(Obj & "")
            sqlStr = "  SELECT    Count(*) as tmpRateB  FROM TAM_TimeDay Where TAM_TimeDay.Beforce_TimeOut_Break >0 and  personid = " & dr("PersonID") & " and   WorkDay between '" & ConvertDate(CalendarCombo1.Value.Date) & "' and   '" & ConvertDate(CalendarCombo2.Value.Date) & "' "
            Obj = cExe.ExecuteScalar(sqlStr, Nothing)
            cap = cap + Val(Obj & "")

            cap = cap + Val(dr_leave.Item("C1") & "") + Val(dr_leave.Item("E1") & "")
            Schr = Schr & "," & cap

            ' Field 20 counts leave forms with ID_Leave 8 whose start date lies in the range. A
            ' form that starts before the range but overlaps it is not counted.
            sqlStr = "SELECT  COUNT(*) AS tcount  from TAP_LeaveForm where  ID_Leave =8  and personid = " & dr("PersonID") & " and   Leave_DateS between '" & ConvertDate(CalendarCombo1.Value.Date) & "' and   '" & ConvertDate(CalendarCombo2.Value.Date) & "' "
            Obj = cExe.ExecuteScalar(sqlStr, Nothing)


            Schr = Schr & "," & Val(Obj & "")
        Else
            ' Without a ckLeave row, all fifteen fields 6 to 20 are written as zeros, so the line
            ' still has thirty fields.
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
            Schr = Schr & ",0"
        End If

        Dim vl3 As String
        vl3 = "0"
        ' Fields 21 to 30 are fixed zeros that complete the thirty header columns and fill N21 to
        ' N30 in Tmp_Report.
        Schr = Schr & "," & vl3 & ",0,0,0,0,0,0,0,0,0"

        ck_Late = Schr
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Writes the CSV first, then copies the document template into the same folder and opens
        ' it.
        Call SaveFile()

        Try
            System.IO.File.Delete("c:\Lanvavia\TmpRoyal.doc")
        Catch ex As Exception

        End Try

        Try
            ' File.Copy won't overwrite, which is why the previous copy is deleted first. The
            ' template under the application folder itself is never changed.
            System.IO.File.Copy(Application.StartupPath & "\Reports\ReportTime\ByCustomer\Royal\TmpRoyal.doc", "c:\Lanvavia\TmpRoyal.doc")
        Catch ex As Exception

        End Try

        ' Opens the copied document with whatever program the shell associates with its file type.
        System.Diagnostics.Process.Start("C:\Lanvavia\TmpRoyal.doc")
    End Sub
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        ' Closing any of the four range combos runs mcc_CloseUp, which also checks the radio
        ' button that matches the combo.
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        mcc = sender
        ' The filter mode is chosen from the control's Name, so these strings must match the
        ' designer names.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Call Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call Load_DataOption()
    End Sub
    Sub Load_DataOption()
        Dim str_a As String
        ' If no radio is checked, str_a stays Nothing, which concatenates as empty, so the list is
        ' unfiltered just as with rdb_All.
        If rdb_All.Checked = True Then
            str_a = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' Without a chosen group there is no column to filter on, so the current list is left
            ' as it is.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                ' The group value picks the column. For example, value 3 with a range of 5 to 9
                ' gives "and (PNT_Person.Cmb3ID between 5 and 9)", and Val turns an empty combo
                ' into 0.
                str_a = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' Codes are compared as text, so "10" falls before "9". Single quotes are doubled so a
            ' code containing one stays inside the literal.
            str_a = " and (PNT_Person.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
        End If


        Try
            ' Cleared before refilling so rows from the previous filter don't remain. On the first
            ' call the table is missing and the error is ignored.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        ' str_a begins with "and", so L_Wh must supply the WHERE clause. Employees already moved to
        ' the right grid are removed from the reloaded list.
        sqlStr = " SELECT  PNT_Person_1.FnameE + ' '+  PNT_Person_1.LnameE as ComNameE,  PNT_Person_1.FnameT  + ' '+  PNT_Person_1.LnameT as ComName, PNM_Initial.InitialT,  PNM_Initial.InitialE, PNM_Position.PositionNameT, PNM_Position.PositionNameE, PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT,PNM_Cmb3.Cmb3NameT,  PNM_Cmb4.Cmb4NameT,  PNM_Cmb5.Cmb5NameT,  PNM_Cmb6.Cmb6NameT , PNM_Cmb1.Cmb1NameE, PNM_Cmb2.Cmb2NameE,PNM_Cmb3.Cmb3NameE,  PNM_Cmb4.Cmb4NameE,  PNM_Cmb5.Cmb5NameE,  PNM_Cmb6.Cmb6NameE, PNT_Person.PersonCode, PNT_Person.PersonCardID , PNT_Person.FnameT,  PNT_Person.LnameT,  PNT_Person.FnameE ,  PNT_Person.LnameE     ,  PNT_Person.PassDate ,  PNT_Person.StartDate ,  PNT_Person.PersonID FROM  PNT_Person INNER JOIN  PNM_Position ON PNT_Person.PositionID =  PNM_Position.PositionID INNER JOIN PNM_Cmb1 ON PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN  PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5 ON  PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID INNER JOIN PNM_Initial ON  PNT_Person.InitialID =  PNM_Initial.InitialID   LEFT OUTER JOIN PNM_Amphur PNM_Amphur_1 ON PNT_Person.CardAmphur = PNM_Amphur_1.AmphurID LEFT OUTER JOIN   PNM_Province PNM_Province_1 ON PNT_Person.CardProvince = PNM_Province_1.ProvID  LEFT OUTER JOIN  PNM_District PNM_District_1 ON PNT_Person.CardDistric = PNM_District_1.DistrictID LEFT OUTER JOIN   PNM_Amphur PNM_Amphur_2 ON PNT_Person.CurrentAmphur = PNM_Amphur_2.AmphurID LEFT OUTER JOIN   PNM_District PNM_District_2 ON PNT_Person.CurrentDistric = PNM_District_2.DistrictID LEFT OUTER JOIN     PNM_Province PNM_Province_2 ON PNT_Person.CurrentProvince = PNM_Province_2.ProvID  LEFT OUTER JOIN   PNT_Person AS PNT_Person_1 ON  PNT_Person.commanderID = PNT_Person_1.PersonID " & LoginTime.L_Wh & str_a & " order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
        If ds_Table.Tables.Contains("tmp") Then
            For Each drt As DataRow In ds_Table.Tables("tmp").Rows
                ' Rows are matched by PersonID value and accepted together afterwards, so the left
                ' grid never shows an employee already in the right grid.
                For Each drp As DataRow In ds_Table.Tables("Person").Select("PersonID = " & drt("PersonID"))
                    drp.Delete()
                Next
            Next
            ds_Table.Tables("Person").AcceptChanges()
        End If
    End Sub

    Sub Load_DataSelect()
        ' Loads the lookup tables behind the combos. Rdb_IDEmp feeds the employee code range, CM1
        ' the group range, and CM2 to CM6 the other groups, all restricted by LoginTime.L_Wh.
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' TAM_SelectGroup feeds mcc_SelectGroup, whose Value Load_DataOption turns into the Cmb
        ' column number.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If CalendarCombo1.Value = CalendarCombo2.Value Then
            MessageBox.Show("เลือกช่วงวันที่ข้อมูลก่อน")
            Exit Sub
        End If

        Dim i As Integer
        ' Count is read once, so the loop runs Rows.Count + 1 times. Each pass moves the current
        ' row, and once Person is empty Position is -1 and the body is skipped.
        For i_a = 0 To ds_Table.Tables("Person").Rows.Count
            i = Me.BindingContext(ds_Table, "Person").Position
            If i > -1 Then
                Dim dr1 As DataRow
                dr1 = ds_Table.Tables("tmp").NewRow
                dr1("PersonID") = ds_Table.Tables("Person").Rows(i).Item("PersonID")
                dr1("PersonCode") = ds_Table.Tables("Person").Rows(i).Item("PersonCode")
                dr1("FnameT") = ds_Table.Tables("Person").Rows(i).Item("FnameT")
                dr1("LnameT") = ds_Table.Tables("Person").Rows(i).Item("LnameT")
                dr1("FnameE") = ds_Table.Tables("Person").Rows(i).Item("FnameE")
                dr1("LnameE") = ds_Table.Tables("Person").Rows(i).Item("LnameE")
                dr1("ComNameE") = ds_Table.Tables("Person").Rows(i).Item("ComNameE")

                dr1("ComName") = ds_Table.Tables("Person").Rows(i).Item("ComName")
                dr1("Cmb2NameT") = ds_Table.Tables("Person").Rows(i).Item("Cmb2NameT")
                dr1("Cmb2NameE") = ds_Table.Tables("Person").Rows(i).Item("Cmb2NameE")
                dr1("StartDate") = ds_Table.Tables("Person").Rows(i).Item("StartDate")
                ds_Table.Tables("tmp").Rows.Add(dr1)
                ds_Table.Tables("Person").Rows(i).Delete()
                ds_Table.Tables("Person").AcceptChanges()
            End If
        Next
    End Sub

    Private Sub frmDBF_Royal_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        Try
            ' Removes the temporary document and CSV when the form closes. Errors, such as the
            ' document still being open in another program, are ignored.
            System.IO.File.Delete("c:\Lanvavia\TmpRoyal.doc")
        Catch ex As Exception

        End Try


        Try
            System.IO.File.Delete("c:\Lanvavia\TmpRoyal.CSV")
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New FrmSetBehaveNote
        ' Shown modally, so the form waits for the dialog to close before anything else can be
        ' exported.
        frm.ShowDialog()
    End Sub

    Private Sub btt3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt3.Click
        Dim i As Integer
        i = Me.BindingContext(ds_Table, "tmp").Position
        If i > -1 Then
            Dim dr1 As DataRow
            ' Moves the current right-grid row back to Person. The new row gets only the eleven
            ' columns tmp holds, the rest stay DBNull until the next reload, and it is appended at
            ' the end rather than in PersonCode order.
            dr1 = ds_Table.Tables("Person").NewRow
            dr1("PersonID") = ds_Table.Tables("tmp").Rows(i).Item("PersonID")
            dr1("PersonCode") = ds_Table.Tables("tmp").Rows(i).Item("PersonCode")
            dr1("FnameT") = ds_Table.Tables("tmp").Rows(i).Item("FnameT")
            dr1("LnameT") = ds_Table.Tables("tmp").Rows(i).Item("LnameT")
            dr1("FnameE") = ds_Table.Tables("tmp").Rows(i).Item("FnameE")
            dr1("LnameE") = ds_Table.Tables("tmp").Rows(i).Item("LnameE")
            dr1("ComNameE") = ds_Table.Tables("tmp").Rows(i).Item("ComNameE")

            dr1("ComName") = ds_Table.Tables("tmp").Rows(i).Item("ComName")
            dr1("Cmb2NameT") = ds_Table.Tables("tmp").Rows(i).Item("Cmb2NameT")
            dr1("Cmb2NameE") = ds_Table.Tables("tmp").Rows(i).Item("Cmb2NameE")
            dr1("StartDate") = ds_Table.Tables("tmp").Rows(i).Item("StartDate")
            ds_Table.Tables("Person").Rows.Add(dr1)
            ds_Table.Tables("tmp").Rows(i).Delete()
            ds_Table.Tables("tmp").AcceptChanges()
        End If
    End Sub

    Private Sub btt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btt4.Click
        Dim i As Integer
        ' As in Button6, this runs Rows.Count + 1 times and moves the current row on each pass
        ' until tmp is empty and Position is -1.
        For i_a = 0 To ds_Table.Tables("tmp").Rows.Count
            i = Me.BindingContext(ds_Table, "tmp").Position
            If i > -1 Then
                Dim dr1 As DataRow
                dr1 = ds_Table.Tables("Person").NewRow
                dr1("PersonID") = ds_Table.Tables("tmp").Rows(i).Item("PersonID")
                dr1("PersonCode") = ds_Table.Tables("tmp").Rows(i).Item("PersonCode")
                dr1("FnameT") = ds_Table.Tables("tmp").Rows(i).Item("FnameT")
                dr1("LnameT") = ds_Table.Tables("tmp").Rows(i).Item("LnameT")
                dr1("FnameE") = ds_Table.Tables("tmp").Rows(i).Item("FnameE")
                dr1("LnameE") = ds_Table.Tables("tmp").Rows(i).Item("LnameE")
                dr1("ComNameE") = ds_Table.Tables("tmp").Rows(i).Item("ComNameE")

                dr1("ComName") = ds_Table.Tables("tmp").Rows(i).Item("ComName")
                dr1("Cmb2NameT") = ds_Table.Tables("tmp").Rows(i).Item("Cmb2NameT")
                dr1("Cmb2NameE") = ds_Table.Tables("tmp").Rows(i).Item("Cmb2NameE")
                dr1("StartDate") = ds_Table.Tables("tmp").Rows(i).Item("StartDate")
                ds_Table.Tables("Person").Rows.Add(dr1)
                ds_Table.Tables("tmp").Rows(i).Delete()
                ds_Table.Tables("tmp").AcceptChanges()
            End If
        Next
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Clears earlier Tmp_Report rows for this Com_name in their own transaction. A failed
        ' delete is rolled back, and the inserts still run.
        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = "Delete From Tmp_Report  Where Com = '" & Replace(Com_name, "'", "''") & "'"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        cExecute = New connExecute("")


        Dim dr As DataRow
        ' Each employee is inserted in a separate transaction, so a failing row is rolled back and
        ' skipped while the others are kept.
        For Each dr In ds_Table.Tables("tmp").Rows
            Dim Dstr As String
            Dstr = Me.ck_Late(dr, LoginTime.HP_D, _
                                  CalendarCombo1.Value.Date, _
                                  CalendarCombo2.Value.Date)
            Dim keyval() As String
            ' Split gives thirty strings, keyval(0) to keyval(29), because ck_Late writes thirty
            ' comma-separated fields.
            keyval = Split(Dstr, ",")

            Try
                cExecute.BeginTransaction()
                ' The column list is Com, PersonID and N1 to N31, and the parameters below are
                ' supplied in that same order.
                cmdsqlStr = " insert into  Tmp_Report (Com,PersonID,N1,N2,N3," & _
                 " N4,N5,N6,N7,N8 ,N9,N10,N11," & _
                 " N12,N13,N14,N15,N16,N17,N18,N19,N20," & _
                 "N21,N22,N23,N24 ,N25,N26,N27, " & _
                 " N28 ,N29,N30,N31 )" & _
                 " values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,? ) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@P1", "NV", Com_name)
                cExecute.sqlParameter_Value("@P2", "NM", dr("PersonID") & "")
                Dim vl1 As Integer
                ' vl1 runs from 1 to 31 and fills @P3 to @P33 from keyval(0) to keyval(30).
                ' keyval(30) doesn't exist, so the 31st pass throws and the Catch stores an empty
                ' string in N31.
                For vl1 = 1 To 31
                    Try
                        cExecute.sqlParameter_Value("@P" & vl1 + 2, "NV", keyval(vl1 - 1) & "")
                    Catch ex As Exception
                        cExecute.sqlParameter_Value("@P" & vl1 + 2, "NV", "")
                    End Try
                Next

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        Next
        cExecute.Close()

        Dim ls As FrmReportView
        ls = New FrmReportView

        ' The report reads only the rows just written for this Com_name, joined to PNT_Person for
        ' code and picture.
        ls._ReportFile = New ReportClass
        ls._ReportFile.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\Royal\r1.rpt")
        ls._ReportFile.Refresh()
        ls._ReportFile._Table("Tmp_Report", "SELECT  * FROM Tmp_Report  Where Com = '" & Replace(Com_name, "'", "''") & "'")
        ls._ReportFile._Table("PNT_Person", "  SELECT  PNT_Person.PersonID, PNT_Person.PersonCode, PNT_Person.PersonPic  FROM    PNT_Person INNER JOIN   Tmp_Report ON PNT_Person.PersonID = Tmp_Report.PersonID Where Tmp_Report.Com = '" & Replace(Com_name, "'", "''") & "'")

        ls.ShowDialog()
    End Sub
End Class
