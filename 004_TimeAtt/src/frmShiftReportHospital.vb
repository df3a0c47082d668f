' Builds monthly shift-report data for the chosen year and month. Form load fills TAM_Shift with
' each shift's length in minutes and derives the 96-slot TAM_Shift1_48 table, and Button1_Click
' depends on both being present. For each person in the filter, Button1_Click reads the day codes:
' the employee's own TAM_Work row wins over the shift-template row. It totals minutes into
' Tmp_Shift rows, OrderShift 1 from the DS columns and OrderShift 2 from the DB columns, and can
' lay each day out as half-hour marks in the Dt grid for bulk copy to Tmp_Shift_Time1_48. The
' methods pass data through the shared fields D, H, OT, ck, ShiftEmp and Shifttemplate and through
' tables kept by name in ds_Table, so the order of calls matters.
Imports System.Data.SqlClient
Public Class FrmShiftReportHospital
    ''' <summary>
    ''' Only used to put the TAM_SelectGroup table into ds_Table for the group combo in
    ''' Load_DataSelect.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Holds every table the form loads or builds, looked up by name. Methods clear and refill a
    ''' table under the same name rather than creating new ones, so a table's contents are whatever
    ''' the last call left there.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' The current employee row for the month, set by Button1_Click, Ck_Data and Ck_Data2.
    ''' Button1_Click declares a local array with the same name, so inside that method this field is
    ''' reached as Me.ShiftEmp.
    ''' </summary>
    Dim ShiftEmp As DataRow
    Dim Shifttemplate As DataRow
    ''' <summary>
    ''' Day codes indexed by day of month, 1 to 31; index 0 is never read. Ck_Data fills it from the
    ''' DS columns and Ck_Data2 from the DB columns, and SaveData writes D(1) to D(31) into D1 to
    ''' D31.
    ''' </summary>
    Dim D(31) As String
    ''' <summary>
    ''' CKH flags per day. Only Ck_Data sets them and the second pass does not reset them, so the
    ''' OrderShift 2 row carries the same flags as the first.
    ''' </summary>
    Dim H(31) As Boolean
    ''' <summary>
    ''' Reset to zeros before each pass and sent as OT1 to OT31 by SaveData.
    ''' </summary>
    Dim OT(31) As Integer
    ''' <summary>
    ''' All DB codes that Ck_Data2 found, joined together. Only whether it is empty matters: a
    ''' non-empty value makes Button1_Click save the OrderShift 2 row.
    ''' </summary>
    Dim ck As String
    ''' <summary>
    ''' Half-hour grid keyed by personid and Time_ (slot 1 to 48), with one column per day, D1 to
    ''' D32. Button1_Click adds its columns, and SaveDay and SaveDayOld fill it.
    ''' </summary>
    Dim Dt As DataTable = New DataTable
    ''' <summary>
    ''' When 1, Button1_Click clears Tmp_Shift_Time1_48, lays shifts out in Dt and bulk-copies Dt
    ''' there. TypeProcess 87 also triggers the clearing and the lay-out, but not the copy.
    ''' </summary>
    Public ckReport248 As Integer = 0

    ''' <summary>
    ''' Relabels the form only when Lang is "E"; otherwise the designer texts stay. Labels come from
    ''' Ck_Label by form name and index after LoadLabel("G"). Index 3 serves both the employee radio
    ''' button and both employee combo column captions, and index 4 serves Label2 and Label12. The
    ''' two buttons get fixed English text.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox3.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label12.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label13.Text = LoginTime.Ck_Label(Me.Name, 6)
            LoginTime.LoadLabel(Me.Name)
            Button1.Text = "Prepare the data"
            Button2.Text = "Preview"

        End If
    End Sub

    ''' <summary>
    ''' Prepares the report tables for the selected month. It loads the filtered people, clears
    ''' Tmp_Shift and, where needed, Tmp_Shift_Time1_48. For each person it handles the previous
    ''' month's last day, then the DS pass (OrderShift 1) and the DB pass (OrderShift 2), updating a
    ''' progress bar. At the end it may bulk-copy Dt, binds the grid and closes the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadData()
        Dim DTT As DataRow
        Dim ShiftEmp As DataRow()
        Dim Value(2) As Int64
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.Visible = True
        Me.Refresh()
        Try
            ' Clears every Tmp_Shift row before refilling it. A failure here is rolled back and
            ' ignored, and the run continues; SaveData checks whether a row exists before
            ' inserting, so leftover rows are updated rather than duplicated.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " delete  Tmp_Shift "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        Value(0) = 0
        Value(1) = 0
        Value(2) = 0
        ' Value(0) holds the number of people and Value(1) how many are done; the two drive the
        ' progress bar.
        Value(0) = ds_Table.Tables("DataTime").Rows.Count
        Dim totalH As Double = 0
        Dim TotalDay As Double = 0
        Dim HT As Double = 0
        Dim HD As Double = 0
        XtraProgressBar1.BarValue = 0
        ' Dt has 32 day columns although a month has at most 31: SaveDay writes the after-midnight
        ' part of a day-31 shift into the column for the day after.
        Dt.Columns.Add("personid", GetType(Double))
        Dt.Columns.Add("Time_", GetType(Integer))
        For i As Integer = 1 To 32
            Dt.Columns.Add("D" + i.ToString, GetType(Integer))
        Next
        ' The key allows one row per person and slot. SaveDay and SaveDayOld first Select an
        ' existing row and add a new one only when none is found.
        Dt.PrimaryKey = New DataColumn() {Dt.Columns("personid"), Dt.Columns("Time_")}
        If LoginTime.TypeProcess = 87 Or ckReport248 = 1 Then
            DelTmp_Shift_Time1_48()
        End If
        ' DOld is the last day of the month before the selected one. AddDays(-1) on the 1st also
        ' handles the step back into the previous year when the first month is selected.
        Dim DOld As Date = New Date(ccmYear.Value.Year, CCmMonth.Value.Month, 1)
        DOld = DOld.AddDays(-1)
        For Each DTT In ds_Table.Tables("DataTime").Rows
            Application.DoEvents()
            Dim sfrom1 As String = ""
            Dim sTo1 As String = ""
            ' Loads the previous month's employee row and template row into the "Old" tables; only
            ' the column for DOld.Day is read from them.
            LoadShiftEmpOld(DTT("personid"))
            LoadplateOld(Val(DTT("ID_Shifttemplate") & ""))
            If ds_Table.Tables("ShifttemplateOld").Rows.Count > 0 Then
                Shifttemplate = ds_Table.Tables("ShifttemplateOld").Rows(0)
                ' The template value is taken first and the employee's own non-empty value then
                ' replaces it, so the employee row wins for that day.
                If (Shifttemplate("DS" & DOld.Day) & "") <> "" Then
                    sfrom1 = Shifttemplate("DS" & DOld.Day)
                End If
                If (Shifttemplate("DB" & DOld.Day) & "") <> "" Then
                    sTo1 = Shifttemplate("DB" & DOld.Day)
                End If
            End If
            If ds_Table.Tables("ShiftEmpOld").Rows.Count > 0 Then
                Me.ShiftEmp = ds_Table.Tables("ShiftEmpOld").Rows(0)
                If (Me.ShiftEmp("DS" & DOld.Day) & "") <> "" Then
                    sfrom1 = Me.ShiftEmp("DS" & DOld.Day)
                End If
                If (Me.ShiftEmp("DB" & DOld.Day) & "") <> "" Then
                    sTo1 = Me.ShiftEmp("DB" & DOld.Day)
                End If
            End If
            ' And binds tighter than Or in VB, so this reads: contains "+", or TypeProcess is 12
            ' and contains "-". Substring(1) then drops the first character, e.g. "+A" gives "A",
            ' so the marker is expected to lead the code.
            If InStr(sfrom1, "+") > 0 Or (LoginTime.TypeProcess = 12) And InStr(sfrom1, "-") > 0 Then
                ' Runs for every person whatever the report flags. SaveDayOld only uses a code
                ' whose shift runs past midnight, and carries that part into D1 of Dt.
                SaveDayOld(DTT("personid"), DOld.Day, sfrom1.Substring(1))
            Else
                SaveDayOld(DTT("personid"), DOld.Day, sfrom1)
            End If
            If InStr(sTo1, "+") > 0 Or (LoginTime.TypeProcess = 12) And InStr(sTo1, "-") > 0 Then
                SaveDayOld(DTT("personid"), DOld.Day, sTo1.Substring(1))
            Else
                SaveDayOld(DTT("personid"), DOld.Day, sTo1)
            End If

            ' D, H, OT and ck are reset for each person so no codes or flags carry over from the
            ' previous person.
            D = New String(31) {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
            H = New Boolean(31) {}
            OT = New Integer(31) {}
            ck = ""
            ' Loads this month's employee and template rows; Ck_Data then merges their DS columns
            ' into D and H.
            LoadShiftEmp(DTT("personid"))
            Loadplate(Val(DTT("ID_Shifttemplate") & ""))
            Ck_Data()
            ' Totals are in minutes, because TAM_Shift's TotalH was computed at form load as hours
            ' × 60 + minutes. totalH and HT sum marked shifts; TotalDay and HD sum unmarked ones.
            totalH = 0
            TotalDay = 0
            HT = 0
            HD = 0
            For i As Integer = 1 To 31

                If D(i) <> "" Then
                    ' A marked code is looked up without its marker, and its minutes count toward
                    ' totalH. A code not found in TAM_Shift adds nothing.
                    If InStr(D(i), "+") > 0 Or (LoginTime.TypeProcess = 12) And InStr(D(i), "-") > 0 Then
                        ShiftEmp = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & D(i).Substring(1) & "' ")
                        If ShiftEmp.Length > 0 Then
                            ' Under TypeProcess 167 a split shift is divided. HP_M minutes count
                            ' as day time and the rest as marked time, and both counters rise,
                            ' e.g. TotalH 720 with HP_M 480 adds 480 to TotalDay and 240 to
                            ' totalH. If splitShift cannot be compared, the catch counts the whole
                            ' shift as marked.
                            If LoginTime.TypeProcess = 167 Then
                                Try
                                    If ShiftEmp(0)("splitShift") = True Then
                                        TotalDay += LoginTime.HP_M
                                        HD += 1
                                        totalH += ShiftEmp(0)("TotalH") - LoginTime.HP_M
                                        HT += 1
                                    Else
                                        totalH += ShiftEmp(0)("TotalH")
                                        HT += 1
                                    End If
                                Catch ex As Exception
                                    totalH += ShiftEmp(0)("TotalH")
                                    HT += 1
                                End Try
                            Else
                                totalH += ShiftEmp(0)("TotalH")
                                HT += 1
                            End If
                        End If
                    Else
                        ' Unmarked codes have each CodeFood entry removed before the lookup, so a
                        ' shift code with a food code attached reduces to the shift code. Each
                        ' removal has its own Try so that one failure does not stop the rest.
                        Dim S As String = D(i)
                        Try
                            S = S.Replace(LoginTime.CodeFood(1) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(2) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(3) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(4) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(5) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(6) & "", "")
                        Catch ex As Exception : End Try
                        ' Only the first matching TAM_Shift row is used. "TotalH" reads the ToTalH
                        ' column, because DataRow column lookup ignores case.
                        ShiftEmp = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & S & "' ")
                        If ShiftEmp.Length > 0 Then
                            TotalDay += ShiftEmp(0)("TotalH")
                            HD += 1
                        End If
                    End If
                End If
                ' With the half-hour report on, the day's code (marker removed) is laid out in Dt.
                ' Days run in order, so the after-midnight part of day i−1 is already in column i
                ' when day i is written.
                If LoginTime.TypeProcess = 87 Or ckReport248 = 1 Then
                    If InStr(D(i), "+") > 0 Or (LoginTime.TypeProcess = 12) And InStr(D(i), "-") > 0 Then
                        SaveDay(DTT("personid"), i, D(i).Substring(1))
                    Else
                        SaveDay(DTT("personid"), i, D(i))
                    End If
                End If
            Next
            ' Argument order maps totalH to HOT, TotalDay to HDay, HT to HOTC and HD to HDayC.
            SaveData(DTT("personid"), 1, totalH, TotalDay, HT, HD)
            ' Second pass over the DB columns. D and OT are reset but H is not, so the first
            ' pass's CKH flags stay in place.
            D = New String(31) {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
            OT = New Integer(31) {}
            Ck_Data2()
            totalH = 0
            TotalDay = 0
            HT = 0
            HD = 0
            ' Same totals and lay-out rules as the first pass, applied to the DB codes. SaveDay
            ' fills only the empty slots, so the first pass's marks for a day stay.
            For i As Integer = 1 To 31
                If D(i) <> "" Then
                    If InStr(D(i), "+") > 0 Or (LoginTime.TypeProcess = 12) And InStr(D(i), "-") > 0 Then
                        ShiftEmp = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & D(i).Substring(1) & "' ")
                        If ShiftEmp.Length > 0 Then
                            If LoginTime.TypeProcess = 167 Then
                                Try
                                    If ShiftEmp(0)("splitShift") = True Then
                                        TotalDay += LoginTime.HP_M
                                        HD += 1
                                        totalH += ShiftEmp(0)("TotalH") - LoginTime.HP_M
                                        HT += 1
                                    Else
                                        totalH += ShiftEmp(0)("TotalH")
                                        HT += 1
                                    End If
                                Catch ex As Exception
                                    totalH += ShiftEmp(0)("TotalH")
                                    HT += 1
                                End Try
                            Else
                                totalH += ShiftEmp(0)("TotalH")
                                HT += 1
                            End If
                        End If
                    Else
                        Dim S As String = D(i)
                        Try
                            S = S.Replace(LoginTime.CodeFood(1) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(2) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(3) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(4) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(5) & "", "")
                        Catch ex As Exception : End Try
                        Try
                            S = S.Replace(LoginTime.CodeFood(6) & "", "")
                        Catch ex As Exception : End Try
                        ShiftEmp = ds_Table.Tables("TAM_Shift").Select("Shift_Code='" & S & "' ")
                        If ShiftEmp.Length > 0 Then
                            TotalDay += ShiftEmp(0)("TotalH")
                            HD += 1

                        End If
                    End If
                End If
                If LoginTime.TypeProcess = 87 Or ckReport248 = 1 Then
                    If InStr(D(i), "+") > 0 Or (LoginTime.TypeProcess = 12) And InStr(D(i), "-") > 0 Then
                        SaveDay(DTT("personid"), i, D(i).Substring(1))
                    Else
                        SaveDay(DTT("personid"), i, D(i))
                    End If
                End If
            Next
            ' The OrderShift 2 row is written only if at least one DB column held a code for this
            ' person.
            If ck <> "" Then
                SaveData(DTT("personid"), 2, totalH, TotalDay, HT, HD)
            End If

            ' The bar shows the share of people done, e.g. 3 of 8 gives Int(37.5) = 37. The check
            ' stops further updates once the bar reaches its maximum.
            Value(1) += 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(Value(1) / Value(0) * 100)
                XtraProgressBar1.TextBegin = "กำลังเตรียมข้อมูล"
                XtraProgressBar1.BarPerformStep(False)
            End If

        Next
        Dim bulkCopy As SqlBulkCopy

        ' Dt is sent to the server only for the 248 report, using a new connection from sqlcon.
        ' Columns are mapped by name, and Dt's names match the target table's.
        If ckReport248 = 1 Then
            Using con As New SqlClient.SqlConnection(sqlcon)
            con.Open()
            bulkCopy = New SqlBulkCopy(con)
            bulkCopy.BatchSize = 1000 ' แถว
            bulkCopy.NotifyAfter = 10000 ' เเจ้งเตือนไป
            bulkCopy.DestinationTableName = "Tmp_Shift_Time1_48"
            bulkCopy.ColumnMappings.Add("personid", "personid")
            bulkCopy.ColumnMappings.Add("Time_", "Time_")
            For CoL As Integer = 1 To 32
                bulkCopy.ColumnMappings.Add("D" + CoL.ToString, "D" + CoL.ToString)
            Next
            bulkCopy.WriteToServer(Dt)
            bulkCopy.Close()
            End Using
        End If

        xgp1.Visible = True
        xgp2.Visible = True
        ' Dt joins ds_Table so the grid's data source includes it, and the form then closes; the
        ' prepared rows stay in the Tmp tables.
        ds_Table.Tables.Add(Dt)
        DataGrid1.DataSource = ds_Table
        Me.Close()

    End Sub

    ''' <summary>
    ''' Empties Tmp_Shift_Time1_48 inside a transaction; an error is rolled back and not reported,
    ''' and the caller carries on.
    ''' </summary>
    Sub DelTmp_Shift_Time1_48()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " truncate table  Tmp_Shift_Time1_48 "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub

    ''' <summary>
    ''' Merges the month's DS columns into D and H: template values first, then the employee's
    ''' non-empty values replace them day by day. Days empty in both keep the reset values.
    ''' </summary>
    Sub Ck_Data()
        If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then
            Shifttemplate = ds_Table.Tables("Shifttemplate").Rows(0)
            For i As Integer = 1 To 31
                If (Shifttemplate("DS" & i) & "") <> "" Then
                    D(i) = Shifttemplate("DS" & i)
                    H(i) = Shifttemplate("CKH" & i)
                End If
            Next
        End If
        If ds_Table.Tables("ShiftEmp").Rows.Count > 0 Then
            ShiftEmp = ds_Table.Tables("ShiftEmp").Rows(0)
            For i As Integer = 1 To 31
                If (ShiftEmp("DS" & i) & "") <> "" Then
                    D(i) = ShiftEmp("DS" & i)
                    H(i) = ShiftEmp("CKH" & i)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Like Ck_Data but for the DB columns, and it appends each code it takes to ck. When both rows
    ''' have a value for a day, both codes are appended, but the employee's value is what stays in
    ''' D.
    ''' </summary>
    Sub Ck_Data2()
        If ds_Table.Tables("Shifttemplate").Rows.Count > 0 Then
            Shifttemplate = ds_Table.Tables("Shifttemplate").Rows(0)
            For i As Integer = 1 To 31
                If (Shifttemplate("DB" & i) & "") <> "" Then
                    D(i) = Shifttemplate("DB" & i)
                    ck &= D(i)
                End If
            Next
        End If
        If ds_Table.Tables("ShiftEmp").Rows.Count > 0 Then
            ShiftEmp = ds_Table.Tables("ShiftEmp").Rows(0)
            For i As Integer = 1 To 31
                If (ShiftEmp("DB" & i) & "") <> "" Then
                    D(i) = ShiftEmp("DB" & i)
                    ck &= D(i)
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Writes one Tmp_Shift row for a person and OrderShift: it inserts the key when missing, then
    ''' updates all day codes, flags, OT values and the four totals from the shared arrays. It must
    ''' therefore run right after D and H are filled for that pass.
    ''' </summary>
    Sub SaveData(ByVal id As Integer, ByVal OrderShift As String, ByVal HOT As Double, ByVal HDay As Double, ByVal HOTC As Integer, ByVal HDayC As Integer)
        Try
            ds_Table.Tables("Ck").Clear()
        Catch ex As Exception : End Try

        ' The result is filled under "CK" but read as "Ck"; the DataSet finds it because
        ' table-name lookup ignores case when only one name matches.
        sqlStr = "SELECT  Tmp_Shift.personid from Tmp_Shift Where personid=" & id & " and OrderShift='" & OrderShift & "'"
        da_Table.GetDataset(ds_Table, sqlStr, "CK")
        If ds_Table.Tables("Ck").Rows.Count <= 0 Then

            ' An insert failure is rolled back and rethrown, which stops Button1_Click for all
            ' remaining people.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = " insert into   Tmp_Shift(personID,OrderShift) values( " & id & ",'" & OrderShift & "')"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                Throw
            End Try
        End If
        ' The update has no Try, so any error here also leaves Button1_Click.
        cExecute = New connExecute
        cExecute.BeginTransaction()
        ' The SQL uses ? markers, and the @p names below appear nowhere in it, so values are
        ' matched by the order in which they are added: 1–31 D, 32–62 H, 63–93 OT, then HDay, HOT,
        ' HDayc, HOTc. A column added to the SET list needs its value added at the same position.
        cmdsqlStr = " Update  Tmp_Shift  set D1=?,D2=?,D3=?,D4=?,D5=?,D6=?,D7=?,D8=?,D9=?,D10=?,D11=?,D12=?,D13=?,D14=?,D15=?,D16=?,D17=?,D18=?,D19=?,D20=?,D21=?,D22=?,D23=?,D24=?,D25=?,D26=?,D27=?,D28=?,D29=?,D30=?,D31=? " & _
                    " ,H1=?,H2=?,H3=?,H4=? ,H5=?,H6=?,H7=?,H8=?,H9=?,H10=?,H11=?,H12=?,H13=?,H14=?,H15=?,H16=?,H17=?,H18=?,H19=?,H20=?,H21=?,H22=?,H23=?,H24=?,H25=?,H26=?,H27=?,H28=?,H29=?,H30=?,H31=? " & _
                    " ,OT1=?,OT2=?,OT3=?,OT4=?,OT5=?,OT6=?,OT7=?,OT8=?,OT9=?,OT10=?,OT11=?,OT12=?,OT13=?,OT14=?,OT15=?,OT16=?,OT17=?,OT18=?,OT19=?,OT20=?,OT21=?,OT22=?,OT23=?,OT24=?,OT25=?,OT26=?,OT27=?,OT28=?,OT29=?,OT30=?,OT31=?" & _
                    ",HDay=?,HOT=? " & _
                  ",HDayc=?,HOTc=? " & _
                  " Where personID= " & id & " and OrderShift='" & OrderShift & "'"

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", D(1))
        cExecute.sqlParameter_Value("@p2", "NV", D(2))
        cExecute.sqlParameter_Value("@p3", "NV", D(3))
        cExecute.sqlParameter_Value("@p4", "NV", D(4))
        cExecute.sqlParameter_Value("@p5", "NV", D(5))
        cExecute.sqlParameter_Value("@p6", "NV", D(6))
        cExecute.sqlParameter_Value("@p7", "NV", D(7))
        cExecute.sqlParameter_Value("@p8", "NV", D(8))
        cExecute.sqlParameter_Value("@p9", "NV", D(9))
        cExecute.sqlParameter_Value("@p10", "NV", D(10))
        cExecute.sqlParameter_Value("@p11", "NV", D(11))
        cExecute.sqlParameter_Value("@p12", "NV", D(12))
        cExecute.sqlParameter_Value("@p13", "NV", D(13))
        cExecute.sqlParameter_Value("@p14", "NV", D(14))
        cExecute.sqlParameter_Value("@p15", "NV", D(15))
        cExecute.sqlParameter_Value("@p16", "NV", D(16))
        cExecute.sqlParameter_Value("@p17", "NV", D(17))
        cExecute.sqlParameter_Value("@p18", "NV", D(18))
        cExecute.sqlParameter_Value("@p19", "NV", D(19))
        cExecute.sqlParameter_Value("@p20", "NV", D(20))
        cExecute.sqlParameter_Value("@p21", "NV", D(21))
        cExecute.sqlParameter_Value("@p22", "NV", D(22))
        cExecute.sqlParameter_Value("@p23", "NV", D(23))
        cExecute.sqlParameter_Value("@p24", "NV", D(24))
        cExecute.sqlParameter_Value("@p25", "NV", D(25))
        cExecute.sqlParameter_Value("@p26", "NV", D(26))
        cExecute.sqlParameter_Value("@p27", "NV", D(27))
        cExecute.sqlParameter_Value("@p28", "NV", D(28))
        cExecute.sqlParameter_Value("@p29", "NV", D(29))
        cExecute.sqlParameter_Value("@p30", "NV", D(30))
        cExecute.sqlParameter_Value("@p31", "NV", D(31))

        ' The CKH flags are sent with type code "B", in day order.
        cExecute.sqlParameter_Value("@p32", "B", H(1))
        cExecute.sqlParameter_Value("@p33", "B", H(2))
        cExecute.sqlParameter_Value("@p34", "B", H(3))
        cExecute.sqlParameter_Value("@p35", "B", H(4))
        cExecute.sqlParameter_Value("@p36", "B", H(5))
        cExecute.sqlParameter_Value("@p37", "B", H(6))
        cExecute.sqlParameter_Value("@p38", "B", H(7))
        cExecute.sqlParameter_Value("@p39", "B", H(8))
        cExecute.sqlParameter_Value("@p40", "B", H(9))
        cExecute.sqlParameter_Value("@p41", "B", H(10))
        cExecute.sqlParameter_Value("@p42", "B", H(11))
        cExecute.sqlParameter_Value("@p43", "B", H(12))
        cExecute.sqlParameter_Value("@p44", "B", H(13))
        cExecute.sqlParameter_Value("@p45", "B", H(14))
        cExecute.sqlParameter_Value("@p46", "B", H(15))
        cExecute.sqlParameter_Value("@p47", "B", H(16))
        cExecute.sqlParameter_Value("@p48", "B", H(17))
        cExecute.sqlParameter_Value("@p49", "B", H(18))
        cExecute.sqlParameter_Value("@p50", "B", H(19))
        cExecute.sqlParameter_Value("@p51", "B", H(20))
        cExecute.sqlParameter_Value("@p52", "B", H(21))
        cExecute.sqlParameter_Value("@p53", "B", H(22))
        cExecute.sqlParameter_Value("@p54", "B", H(23))
        cExecute.sqlParameter_Value("@p55", "B", H(24))
        cExecute.sqlParameter_Value("@p56", "B", H(25))
        cExecute.sqlParameter_Value("@p57", "B", H(26))
        cExecute.sqlParameter_Value("@p58", "B", H(27))
        cExecute.sqlParameter_Value("@p59", "B", H(28))
        cExecute.sqlParameter_Value("@p60", "B", H(29))
        cExecute.sqlParameter_Value("@p61", "B", H(30))
        cExecute.sqlParameter_Value("@p62", "B", H(31))

        cExecute.sqlParameter_Value("@p63", "I", OT(1))
        cExecute.sqlParameter_Value("@p64", "I", OT(2))
        cExecute.sqlParameter_Value("@p65", "I", OT(3))
        cExecute.sqlParameter_Value("@p66", "I", OT(4))
        cExecute.sqlParameter_Value("@p67", "I", OT(5))
        cExecute.sqlParameter_Value("@p68", "I", OT(6))
        cExecute.sqlParameter_Value("@p69", "I", OT(7))
        cExecute.sqlParameter_Value("@p70", "I", OT(8))
        cExecute.sqlParameter_Value("@p71", "I", OT(9))
        cExecute.sqlParameter_Value("@p72", "I", OT(10))
        cExecute.sqlParameter_Value("@p73", "I", OT(11))
        cExecute.sqlParameter_Value("@p74", "I", OT(12))
        cExecute.sqlParameter_Value("@p75", "I", OT(13))
        cExecute.sqlParameter_Value("@p76", "I", OT(14))
        cExecute.sqlParameter_Value("@p77", "I", OT(15))
        cExecute.sqlParameter_Value("@p78", "I", OT(16))
        cExecute.sqlParameter_Value("@p79", "I", OT(17))
        cExecute.sqlParameter_Value("@p80", "I", OT(18))
        cExecute.sqlParameter_Value("@p81", "I", OT(19))
        cExecute.sqlParameter_Value("@p82", "I", OT(20))
        cExecute.sqlParameter_Value("@p83", "I", OT(21))
        cExecute.sqlParameter_Value("@p84", "I", OT(22))
        cExecute.sqlParameter_Value("@p85", "I", OT(23))
        cExecute.sqlParameter_Value("@p86", "I", OT(24))
        cExecute.sqlParameter_Value("@p87", "I", OT(25))
        cExecute.sqlParameter_Value("@p88", "I", OT(26))
        cExecute.sqlParameter_Value("@p89", "I", OT(27))
        cExecute.sqlParameter_Value("@p90", "I", OT(28))
        cExecute.sqlParameter_Value("@p91", "I", OT(29))
        cExecute.sqlParameter_Value("@p92", "I", OT(30))
        cExecute.sqlParameter_Value("@p93", "I", OT(31))

        ' HDay receives TotalDay minutes (unmarked shifts) and HOT receives totalH minutes (marked
        ' shifts). The two counts are sent with type "F" like the minute totals.
        cExecute.sqlParameter_Value("@p94", "F", HDay)
        cExecute.sqlParameter_Value("@p95", "F", HOT)


        cExecute.sqlParameter_Value("@p96", "F", HDayC)
        cExecute.sqlParameter_Value("@p97", "F", HOTC)
        cExecute.Transaction()
        cExecute.ExecuteNonQuery()
        cExecute.Commit()
    End Sub
    ''' <summary>
    ''' Loads the people to process with their ID_Shifttemplate, ordered by PersonCode, which is the
    ''' order the progress bar follows. Load_DataOption's fragment begins with " and", so it is
    ''' appended after L_Wh.
    ''' </summary>
    Sub LoadData()
        Try
            ds_Table.Tables("DataTime").Clear()
        Catch ex As Exception : End Try

        sqlStr = "SELECT PNT_Person.PersonID,  TAP_DataTime.ID_Shifttemplate " & LoginTime.sqlForm & _
                  "    INNER JOIN TAP_DataTime ON PNT_Person.PersonID =  TAP_DataTime.PersonID " & _
                  LoginTime.L_Wh & Load_DataOption() & _
                  " order by PNT_Person.PersonCode "
        da_Table.GetDataset(ds_Table, sqlStr, "DataTime", False)

    End Sub

    ''' <summary>
    ''' Only the first returned row is used by Ck_Data and Ck_Data2.
    ''' </summary>
    Sub LoadShiftEmp(ByVal id As Integer)
        Try
            ds_Table.Tables("ShiftEmp").Clear()
        Catch ex As Exception : End Try

        sqlStr = " SELECT   TAM_Work.* FROM TAM_Work Where   personid=" & id & _
                   " and  Work_Year = " & ccmYear.Value.Year & _
                   " and work_Month= " & CCmMonth.Value.Month
        da_Table.GetDataset(ds_Table, sqlStr, "ShiftEmp", False)

    End Sub
    ''' <summary>
    ''' Same query as LoadShiftEmp but for the month holding the day before the 1st of the selected
    ''' month. The local D is a Date and hides the class's D array inside this method.
    ''' </summary>
    Sub LoadShiftEmpOld(ByVal id As Integer)
        Dim D As Date = New Date(ccmYear.Value.Year, CCmMonth.Value.Month, 1)
        D = D.AddDays(-1)
        Try
            ds_Table.Tables("ShiftEmpOld").Clear()
        Catch ex As Exception : End Try

        sqlStr = " SELECT   TAM_Work.* FROM TAM_Work Where   personid=" & id & _
                   " and  Work_Year = " & D.Year & _
                   " and work_Month= " & D.Month
        da_Table.GetDataset(ds_Table, sqlStr, "ShiftEmpOld", False)

    End Sub
    ''' <summary>
    ''' Template detail for the previous month, found the same way as in LoadShiftEmpOld. The caller
    ''' passes Val of the template id, so a null id becomes 0.
    ''' </summary>
    Sub LoadplateOld(ByVal id As Integer)
        Dim D As Date = New Date(ccmYear.Value.Year, CCmMonth.Value.Month, 1)
        D = D.AddDays(-1)
        Try
            ds_Table.Tables("ShifttemplateOld").Clear()
        Catch ex As Exception : End Try

        sqlStr = " SELECT   TAM_ShifttemplateDetail.* FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & id & _
                   " and  Work_Year = " & D.Year & _
                   " and work_Month= " & D.Month
        da_Table.GetDataset(ds_Table, sqlStr, "ShifttemplateOld", False)

    End Sub
    ''' <summary>
    ''' Template detail rows for the selected month; only the first is read.
    ''' </summary>
    Sub Loadplate(ByVal id As Integer)
        Try
            ds_Table.Tables("Shifttemplate").Clear()
        Catch ex As Exception : End Try

        sqlStr = " SELECT   TAM_ShifttemplateDetail.* FROM TAM_ShifttemplateDetail Where  ID_Shifttemplate= " & id & _
                   " and  Work_Year = " & ccmYear.Value.Year & _
                   " and work_Month= " & CCmMonth.Value.Month
        da_Table.GetDataset(ds_Table, sqlStr, "Shifttemplate", False)

    End Sub
    ''' <summary>
    ''' Sets the pickers to the current year and month, loads the filter lists and hooks their
    ''' events, then builds the two shift tables that Button1_Click reads, ending with CalShift.
    ''' </summary>
    Private Sub FrmShiftReportHospital_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ccmYear.Value = Now
        CCmMonth.Value = Now
        Load_DataSelect()
        setOptinClick()
        Dim DTT As DataRow
        ' TAM_Shift is created with a Double ToTalH column before the fill, so each loaded shift
        ' has a place to hold its computed minutes.
        Dim ShiftTable As New DataTable
        ShiftTable.TableName = "TAM_Shift"
        ShiftTable.Columns.Add(New DataColumn("ToTalH", GetType(Double)))
        ds_Table.Tables.Add(ShiftTable)
        Try
            ds_Table.Tables("TAM_Shift").Clear()
        Catch ex As Exception : End Try
        sqlStr = "SELECT * FROM TAM_Shift Where ID_Company = " & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Shift", False)
        Dim A As Integer() = New Integer(2) {}
        Dim TimeParts() As String

        ' Converts Total_TimeinShift from "H:mm" text to minutes. A value that cannot be split is
        ' treated as "0:0".
        For Each DTT In ds_Table.Tables("TAM_Shift").Rows
            Try
                TimeParts = (DTT("Total_TimeinShift").Split(":"))
            Catch ex As Exception
                TimeParts = ("0:0").Split(":")
            End Try
            Try
                ' e.g. "7:30" gives 7 × 60 + 30 = 450. A value without a colon, such as "8", has
                ' no second part, so the catch stores 0.
                DTT("ToTalH") = Val(TimeParts(0) & "") * 60 + Val(TimeParts(1))
            Catch ex As Exception
                DTT("ToTalH") = 0
            End Try

        Next
        ' CalShift reads the TAM_Shift rows loaded above, so it has to run after them.
        CalShift()
    End Sub


    ''' <summary>
    ''' Carries the after-midnight half of the previous month's last-day shift into D1 of the
    ''' current month. Only shifts whose Time49 slot is marked qualify.
    ''' </summary>
    Sub SaveDayOld(ByVal personid As Double, ByVal DateT As Integer, ByVal shift As String)
        Dim DTRow As DataRow
        Dim ShiftEmp As DataRow()
        Dim shiftItem As DataRow()
        Dim i As Integer

        ShiftEmp = ds_Table.Tables("TAM_Shift1_48").Select("Code='" & shift & "' ")
        If ShiftEmp.Length > 0 Then
            ' Unlike SaveDay, the previous month's last day itself is not written: the current
            ' month has no column for it. Only a shift on that day that runs past midnight goes on.
            If Val(ShiftEmp(0)("Time49") & "") > 0 Then
                For i = 49 To 96
                    ' personid is put in quotes and compared against the Double column; the Select
                    ' expression converts it.
                    shiftItem = Dt.Select("personid='" & personid & "' and Time_=" & i - 48)
                    If shiftItem.Length > 0 Then
                        ' The previous day's after-midnight slots go into D1 of the current month.
                        ' Only marked slots are written, so marks D1 already held are kept.
                        If Val(ShiftEmp(0)("Time" & i) & "") > 0 Then
                            shiftItem(0)("D" & 1) = ShiftEmp(0)("Time" & i)
                        End If
                    Else

                        ' A new slot row gets the after-midnight value in D1 even when that value
                        ' is empty. A failure to add the row is ignored.
                        DTRow = Dt.NewRow
                        DTRow("personid") = personid
                        DTRow("Time_") = i - 48
                        DTRow("D" & 1) = ShiftEmp(0)("Time" & i)
                        Try
                            Dt.Rows.Add(DTRow)
                        Catch ex As Exception : End Try

                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lays one shift code out for day DateT in Dt. Slots 1–48 go into column D{DateT} at Time_
    ''' 1–48, and slots 49–96 spill into D{DateT+1}. A code not found in TAM_Shift1_48 writes
    ''' nothing.
    ''' </summary>
    Sub SaveDay(ByVal personid As Double, ByVal DateT As Integer, ByVal shift As String)
        Dim DTRow As DataRow
        Dim ShiftEmp As DataRow()
        Dim shiftItem As DataRow()
        Dim i As Integer

        ShiftEmp = ds_Table.Tables("TAM_Shift1_48").Select("Code='" & shift & "' ")
        If ShiftEmp.Length > 0 Then
            For i = 1 To 48

                shiftItem = Dt.Select("personid='" & personid & "' and Time_=" & i)
                If shiftItem.Length > 0 Then
                    ' An existing cell is filled only when it is empty or 0. The first mark
                    ' written for a slot stays: an earlier spill from the previous day, or the DS
                    ' pass before the DB pass.
                    If Val(shiftItem(0)("D" & DateT) & "") = 0 Then
                        shiftItem(0)("D" & DateT) = ShiftEmp(0)("Time" & i)
                    End If
                Else
                    DTRow = Dt.NewRow
                    DTRow("personid") = personid
                    DTRow("Time_") = i
                    DTRow("D" & DateT) = ShiftEmp(0)("Time" & i)
                    Try
                        Dt.Rows.Add(DTRow)
                    Catch ex As Exception : End Try
                End If
            Next
            ' After For i = 1 To 48 ends, i is 49, so this tests Time49: whether the shift's first
            ' after-midnight slot is marked.
            If Val(ShiftEmp(0)("Time" & i) & "") > 0 Then

                For i = 49 To 96
                    shiftItem = Dt.Select("personid='" & personid & "' and Time_=" & i - 48)
                    If shiftItem.Length > 0 Then
                        ' Slots 49-96 go to the next day's column at Time_ = i - 48. For day 31
                        ' that is D32, which is why Dt has 32 day columns. Only marked slots are
                        ' written, so marks the next day already held are kept.
                        If Val(ShiftEmp(0)("Time" & i) & "") > 0 Then
                            shiftItem(0)("D" & DateT + 1) = ShiftEmp(0)("Time" & i)
                        End If
                    Else
                        DTRow = Dt.NewRow
                        DTRow("personid") = personid
                        DTRow("Time_") = i - 48
                        DTRow("D" & DateT + 1) = ShiftEmp(0)("Time" & i)
                        Try
                            Dt.Rows.Add(DTRow)
                        Catch ex As Exception : End Try
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds TAM_Shift1_48: for each shift, a row with its code and 96 half-hour slot columns,
    ''' marking 1 where the shift runs. Slot n covers (n − 1) × 30 minutes from midnight on the
    ''' start day, and n + 48 the same half-hour on the next day; unmarked slots stay null.
    ''' </summary>
    Sub CalShift()
        Dim DTT As DataRow
        Dim DS As DataRow
        Dim DTM As Date
        Dim DIN, DOUT As DateTime
        Dim TM As String
        Dim valup As Boolean
        Dim DT1 As New DataTable
        DT1 = New DataTable
        DT1.TableName = "TAM_Shift1_48"
        DT1.Columns.Add(New DataColumn("Code", GetType(String)))


        For i As Integer = 1 To 96
            DT1.Columns.Add(New DataColumn("Time" & i, GetType(String)))
        Next
        ds_Table.Tables.Add(DT1)
        For Each DTT In ds_Table.Tables("TAM_Shift").Rows
            DS = ds_Table.Tables("TAM_Shift1_48").NewRow
            DS("Code") = DTT("Shift_Code")
            ' Both ends are placed on today or tomorrow only to compare times and detect midnight;
            ' the actual date does not matter.
            DIN = CDateTime(Now, DTT("TimeIn"))
            ' An end time earlier than the start means the shift ends the next day. Equal times
            ' give DOUT = DIN, so no slot is marked.
            If DTT("TimeOut") < DTT("TimeIn") Then
                DTM = Now
                DTM = DTM.AddDays(1)
                DOUT = CDateTime(DTM, DTT("TimeOut"))
            Else
                DOUT = CDateTime(Now, DTT("TimeOut"))
            End If
            valup = False
            ' Steps from the start in 30-minute strides and marks the bucket each step lands in. A
            ' start such as 08:15 lands in 08:00–08:30 (Time17), then 08:45 in Time18.
            Do While DIN < DOUT
                TM = Format(DIN, "HH:mm")
                ' TM is zero-padded "HH:mm", so these text comparisons order the same way as
                ' times. valup picks the first-day slot or the next-day slot 48 further on, e.g.
                ' 07:30 is minute 450, 450 / 30 + 1 = slot 16, or slot 64 after midnight.
                If TM >= "00:00" And TM < "00:30" Then
                    If Not valup Then
                        DS("Time1") = 1
                    Else
                        DS("Time49") = 1
                    End If
                ElseIf TM >= "00:30" And TM < "01:00" Then
                    If Not valup Then
                        DS("Time2") = 1
                    Else
                        DS("Time50") = 1
                    End If
                ElseIf TM >= "01:00" And TM < "01:30" Then
                    If Not valup Then
                        DS("Time3") = 1
                    Else
                        DS("Time51") = 1
                    End If
                ElseIf TM >= "01:30" And TM < "02:00" Then
                    If Not valup Then
                        DS("Time4") = 1
                    Else
                        DS("Time52") = 1
                    End If
                ElseIf TM >= "02:00" And TM < "02:30" Then
                    If Not valup Then
                        DS("Time5") = 1
                    Else
                        DS("Time53") = 1
                    End If

                ElseIf TM >= "02:30" And TM < "03:00" Then
                    If Not valup Then
                        DS("Time6") = 1
                    Else
                        DS("Time54") = 1
                    End If
                ElseIf TM >= "03:00" And TM < "03:30" Then
                    If Not valup Then
                        DS("Time7") = 1
                    Else
                        DS("Time55") = 1
                    End If
                ElseIf TM >= "03:30" And TM < "04:00" Then
                    If Not valup Then
                        DS("Time8") = 1
                    Else
                        DS("Time56") = 1
                    End If
                ElseIf TM >= "04:00" And TM < "04:30" Then
                    If Not valup Then
                        DS("Time9") = 1
                    Else
                        DS("Time57") = 1
                    End If
                ElseIf TM >= "04:30" And TM < "05:00" Then
                    If Not valup Then
                        DS("Time10") = 1
                    Else
                        DS("Time58") = 1
                    End If
                ElseIf TM >= "05:00" And TM < "05:30" Then
                    If Not valup Then
                        DS("Time11") = 1
                    Else
                        DS("Time59") = 1
                    End If
                ElseIf TM >= "05:30" And TM < "06:00" Then
                    If Not valup Then
                        DS("Time12") = 1
                    Else
                        DS("Time60") = 1
                    End If
                ElseIf TM >= "06:00" And TM < "06:30" Then
                    If Not valup Then
                        DS("Time13") = 1
                    Else
                        DS("Time61") = 1
                    End If
                ElseIf TM >= "06:30" And TM < "07:00" Then
                    If Not valup Then
                        DS("Time14") = 1
                    Else
                        DS("Time62") = 1
                    End If
                ElseIf TM >= "07:00" And TM < "07:30" Then
                    If Not valup Then
                        DS("Time15") = 1
                    Else
                        DS("Time63") = 1
                    End If
                ElseIf TM >= "07:30" And TM < "08:00" Then
                    If Not valup Then
                        DS("Time16") = 1
                    Else
                        DS("Time64") = 1
                    End If
                ElseIf TM >= "08:00" And TM < "08:30" Then
                    If Not valup Then
                        DS("Time17") = 1
                    Else
                        DS("Time65") = 1
                    End If
                ElseIf TM >= "08:30" And TM < "09:00" Then
                    If Not valup Then
                        DS("Time18") = 1
                    Else
                        DS("Time66") = 1
                    End If
                ElseIf TM >= "09:00" And TM < "09:30" Then
                    If Not valup Then
                        DS("Time19") = 1
                    Else
                        DS("Time67") = 1
                    End If
                ElseIf TM >= "09:30" And TM < "10:00" Then
                    If Not valup Then
                        DS("Time20") = 1
                    Else
                        DS("Time68") = 1
                    End If
                ElseIf TM >= "10:00" And TM < "10:30" Then
                    If Not valup Then
                        DS("Time21") = 1
                    Else
                        DS("Time69") = 1
                    End If
                ElseIf TM >= "10:30" And TM < "11:00" Then
                    If Not valup Then
                        DS("Time22") = 1
                    Else
                        DS("Time70") = 1
                    End If
                ElseIf TM >= "11:00" And TM < "11:30" Then
                    If Not valup Then
                        DS("Time23") = 1
                    Else
                        DS("Time71") = 1
                    End If
                ElseIf TM >= "11:30" And TM < "12:00" Then
                    If Not valup Then
                        DS("Time24") = 1
                    Else
                        DS("Time72") = 1
                    End If
                ElseIf TM >= "12:00" And TM < "12:30" Then
                    If Not valup Then
                        DS("Time25") = 1
                    Else
                        DS("Time73") = 1
                    End If
                ElseIf TM >= "12:30" And TM < "13:00" Then
                    If Not valup Then
                        DS("Time26") = 1
                    Else
                        DS("Time74") = 1
                    End If
                ElseIf TM >= "13:00" And TM < "13:30" Then
                    If Not valup Then
                        DS("Time27") = 1
                    Else
                        DS("Time75") = 1
                    End If
                ElseIf TM >= "13:30" And TM < "14:00" Then
                    If Not valup Then
                        DS("Time28") = 1
                    Else
                        DS("Time76") = 1
                    End If
                ElseIf TM >= "14:00" And TM < "14:30" Then
                    If Not valup Then
                        DS("Time29") = 1
                    Else
                        DS("Time77") = 1
                    End If
                ElseIf TM >= "14:30" And TM < "15:00" Then
                    If Not valup Then
                        DS("Time30") = 1
                    Else
                        DS("Time78") = 1
                    End If
                ElseIf TM >= "15:00" And TM < "15:30" Then
                    If Not valup Then
                        DS("Time31") = 1
                    Else
                        DS("Time79") = 1
                    End If
                ElseIf TM >= "15:30" And TM < "16:00" Then
                    If Not valup Then
                        DS("Time32") = 1
                    Else
                        DS("Time80") = 1
                    End If
                ElseIf TM >= "16:00" And TM < "16:30" Then
                    If Not valup Then
                        DS("Time33") = 1
                    Else
                        DS("Time81") = 1
                    End If
                ElseIf TM >= "16:30" And TM < "17:00" Then
                    If Not valup Then
                        DS("Time34") = 1
                    Else
                        DS("Time82") = 1
                    End If
                ElseIf TM >= "17:00" And TM < "17:30" Then
                    If Not valup Then
                        DS("Time35") = 1
                    Else
                        DS("Time83") = 1
                    End If
                ElseIf TM >= "17:30" And TM < "18:00" Then
                    If Not valup Then
                        DS("Time36") = 1
                    Else
                        DS("Time84") = 1
                    End If
                ElseIf TM >= "18:00" And TM < "18:30" Then
                    If Not valup Then
                        DS("Time37") = 1
                    Else
                        DS("Time85") = 1
                    End If
                ElseIf TM >= "18:30" And TM < "19:00" Then
                    If Not valup Then
                        DS("Time38") = 1
                    Else
                        DS("Time86") = 1
                    End If
                ElseIf TM >= "19:00" And TM < "19:30" Then
                    If Not valup Then
                        DS("Time39") = 1
                    Else
                        DS("Time87") = 1
                    End If
                ElseIf TM >= "19:30" And TM < "20:00" Then
                    If Not valup Then
                        DS("Time40") = 1
                    Else
                        DS("Time88") = 1
                    End If
                ElseIf TM >= "20:00" And TM < "20:30" Then
                    If Not valup Then
                        DS("Time41") = 1
                    Else
                        DS("Time89") = 1
                    End If
                ElseIf TM >= "20:30" And TM < "21:00" Then
                    If Not valup Then
                        DS("Time42") = 1
                    Else
                        DS("Time90") = 1
                    End If
                ElseIf TM >= "21:00" And TM < "21:30" Then
                    If Not valup Then
                        DS("Time43") = 1
                    Else
                        DS("Time91") = 1
                    End If
                ElseIf TM >= "21:30" And TM < "22:00" Then
                    If Not valup Then
                        DS("Time44") = 1
                    Else
                        DS("Time92") = 1
                    End If
                ElseIf TM >= "22:00" And TM < "22:30" Then
                    If Not valup Then
                        DS("Time45") = 1
                    Else
                        DS("Time93") = 1
                    End If
                ElseIf TM >= "22:30" And TM < "23:00" Then
                    If Not valup Then
                        DS("Time46") = 1
                    Else
                        DS("Time94") = 1
                    End If
                ElseIf TM >= "23:00" And TM < "23:30" Then
                    If Not valup Then
                        DS("Time47") = 1
                    Else
                        DS("Time95") = 1
                    End If
                ElseIf TM >= "23:30" And TM <= "23:59" Then
                    If Not valup Then
                        If TM <> "23:59" Then
                            DS("Time48") = 1
                        End If
                    Else
                        DS("Time96") = 1
                    End If
                    valup = True
                End If

                ' Any step whose next stride passes midnight also marks Time48 (unless TM is
                ' 23:59) and sets valup. A shift ending at 00:00 stops before slot 49, so nothing
                ' spills to the next day.
                If DIN.Date <> DIN.AddMinutes(30).Date Then
                    If TM <> "23:59" Then
                        DS("Time48") = 1
                    End If
                    valup = True
                End If

                DIN = DIN.AddMinutes(30)
            Loop

            ds_Table.Tables("TAM_Shift1_48").Rows.Add(DS)

        Next
    End Sub

    ''' <summary>
    ''' Runs once at load. Every filter radio button and range combo calls one shared handler, so
    ''' the filter follows the last control used.
    ''' </summary>
    Sub setOptinClick()
        AddHandler Me.rdb_All.Click, AddressOf rdb_Click
        AddHandler Me.rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler Me.rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    ''' <summary>
    ''' Closing a range combo selects its radio button (group range or employee range), so picking a
    ''' value also chooses that filter type.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cb As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        Select Case cb.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
        Load_DataOption()

    End Sub

    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub

    ''' <summary>
    ''' Returns the extra WHERE fragment for the selected filter, or no text for "all". With the
    ''' group option, an empty group name or a group value of 0 or less leaves SQL unset, and the
    ''' caller then adds nothing.
    ''' </summary>
    Function Load_DataOption() As String
        Dim SQL As String
        If (rdb_All.Checked) Then
            SQL = ""
        End If

        If (rdb_Cm1.Checked) Then
            If (mcc_SelectGroup.Text = "") Then
                Exit Function
            Else
                If (mcc_SelectGroup.Value > 0) Then
                    ' e.g. group 3 with range 5 to 9 gives " and (PNT_Person.Cmb3ID between 5 and
                    ' 9) ". Empty range values become 0 through Val.
                    SQL = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & _
                        "ID between " & Val(mccS_Cm1.Value & "") & " and " & _
                        Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If

        ' Single quotes in the typed codes are doubled so they stay inside the SQL string
        ' literals.
        If (rdb_IDEmp.Checked) Then
            SQL = " and (PNT_Person.PersonCode between '" & _
                Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Load_DataOption = SQL

    End Function

    ''' <summary>
    ''' Loads the person list for both employee combos, the six CM lists and the group list. CM1 is
    ''' bound to the range combos at first; mcc_SelectGroup_CloseUp later rebinds them to "CM"
    ''' followed by the group value.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception : End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & _
        "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception : End Try

        ' Each list uses the matching distinct query from LoginTime with the same L_Wh filter and
        ' is stored as CM1 to CM6; only CM1 is bound here.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh & _
       "  Order by PNM_Cmb1.Cmb1Code"
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh & _
          "  Order by PNM_Cmb2.Cmb2Code"
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh & _
          "  Order by PNM_Cmb3.Cmb3Code"
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh & _
          "  Order by PNM_Cmb4.Cmb4Code"
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh & _
          "  Order by PNM_Cmb5.Cmb5Code"
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception : End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh & _
          "  Order by PNM_Cmb6.Cmb6Code"
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' Picking a group selects the group filter. For a positive value it clears both range combos
    ''' and binds them to that group's CM table, so the range always lists codes of the chosen
    ''' group.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If (mcc_SelectGroup.Text = "") Then
            Exit Sub
        Else
            If (mcc_SelectGroup.Value > 0) Then
                mccS_Cm1.Text = ""
                mccE_Cm1.Text = ""
                mccS_Cm1.DataBindings.Clear()
                mccE_Cm1.DataBindings.Clear()
                mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
                mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Summarises Tmp_Shift by shift code for this machine. It removes the machine's old
    ''' Tmp_SumShift rows, collects every distinct code used on any day, counts per day how many
    ''' rows hold each code, and inserts one summary row per code with its name and time span.
    ''' </summary>
    Sub CountShift()
        Dim pp As DataRow
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "Delete  Tmp_SumShift  Where ComName = '" & Environment.MachineName & "' "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        sqlStr = ""
        ' UNION of the D1 to D31 columns gives each code once. The outer query names the result
        ' column D1, after the first SELECT.
        For ck As Integer = 2 To 31
            sqlStr = sqlStr & " union SELECT DISTINCT D" & ck & " FROM  Tmp_Shift  "

        Next
        Try
            ds_Table.Tables("Shift").Clear()
        Catch ex As Exception : End Try
        sqlStr = "select Distinct * from (SELECT DISTINCT D1 FROM Tmp_Shift  " & sqlStr & "  ) as a"

        da_Table.GetDataset(ds_Table, sqlStr, "Shift", False)

        If ds_Table.Tables("Shift").Rows.Count > 0 Then
            Dim Cn As Integer = 0
            For Each pp In ds_Table.Tables("Shift").Rows
                ' Cn rises before the blank check, so a blank code uses up a number: if it comes
                ' first, the first inserted row has Num 2.
                Cn += 1
                Dim C(32) As Integer
                If Not Trim(pp("D1") & "") = "" Then
                    For ck As Integer = 1 To 31
                        Try
                            ds_Table.Tables("C").Clear()
                        Catch ex As Exception : End Try
                        ' One COUNT query per day column. The count covers both OrderShift rows of
                        ' every person.
                        sqlStr = " SELECT     COUNT(*) AS CountS FROM Tmp_Shift   WHERE   D" & ck & " = '" & Trim(pp("D1") & "").Replace("'", "''") & "'"
                        da_Table.GetDataset(ds_Table, sqlStr, "C", False)
                        C(ck) = ds_Table.Tables("C").Rows(0)("CountS")
                    Next

                    Dim SH(2) As String

                    ' S keeps the code as stored for NameShift and the TAM_Shift lookup, while the
                    ' row's D1 gets "+" and every configured NameFood text removed for the Shift
                    ' column.
                    Dim S As String = pp("D1")
                    pp("D1") = pp("D1").Replace("+", "")
                    If Not Trim(LoginTime.NameFood(1) & "") = "" Then
                        pp("D1") = pp("D1").Replace(LoginTime.NameFood(1), "")

                    End If
                    If Not Trim(LoginTime.NameFood(2) & "") = "" Then
                        pp("D1") = pp("D1").Replace(LoginTime.NameFood(2) & "", "")
                    End If
                    If Not Trim(LoginTime.NameFood(3) & "") = "" Then
                        pp("D1") = pp("D1").Replace(LoginTime.NameFood(3) & "", "")
                    End If
                    If Not Trim(LoginTime.NameFood(4) & "") = "" Then
                        pp("D1") = pp("D1").Replace(LoginTime.NameFood(4) & "", "")
                    End If
                    If Not Trim(LoginTime.NameFood(5) & "") = "" Then
                        pp("D1") = pp("D1").Replace(LoginTime.NameFood(5) & "", "")
                    End If
                    If Not Trim(LoginTime.NameFood(6) & "") = "" Then
                        pp("D1") = pp("D1").Replace(LoginTime.NameFood(6) & "", "")
                    End If
                    Try
                        ds_Table.Tables("S").Clear()
                    Catch ex As Exception : End Try
                    sqlStr = "SELECT * FROM TAM_Shift Where  Shift_Code='" & S.Replace("'", "''") & "'  and  ID_Company = " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "S", False)
                    SH(1) = ""
                    SH(2) = ""
                    If ds_Table.Tables("S").Rows.Count > 0 Then
                        SH(1) = ds_Table.Tables("S").Rows(0)("Shift_Name") & ""
                        SH(2) = ds_Table.Tables("S").Rows(0)("TimeIn") & " - " & ds_Table.Tables("S").Rows(0)("TimeOut") & ""
                    End If

                    ' The counts are inserted as quoted text. An insert failure is rolled back and
                    ' skipped, and the next code continues.
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " insert into  Tmp_SumShift(Name_,TimeShift,ComName, Num, NameShift, Shift,D1 , D2, D3, D4, D5, D6, D7, D8, D9, D10, D11, D12, D13, D14, D15, D16, D17, D18, D19, D20, D21, D22, D23, D24, D25, D26, D27, D28, D29, D30, D31) values ( '" & SH(1).Replace("'", "''") & "','" & SH(2).Replace("'", "''") & "',    '" & Environment.MachineName & "', " & _
                            Cn & ", '" & Trim(S & "").Replace("'", "''") & "','" & Trim(pp("D1") & "").Replace("'", "''") & "' ,  '" & C(1) & "','" & C(2) & "','" & C(3) & "','" & C(4) & "' ,'" & C(5) & "' ,'" & C(6) & "' ,'" & C(7) & "' ,'" & C(8) & "' ,'" & C(9) & "' ,'" & C(10) & "' ,'" & C(11) & "' ,'" & C(12) & "' ,'" & C(13) & "' ,'" & C(14) & "' ,'" & C(15) & "' ,'" & C(16) & "' ,'" & C(17) & "' ,'" & C(18) & "' ,'" & C(19) & "' ,'" & C(20) & "' ,'" & C(21) & "' ,'" & C(22) & "' ,'" & C(23) & "' ,'" & C(24) & "' ,'" & C(25) & "' ,'" & C(26) & "' ,'" & C(27) & "' ,'" & C(28) & "' ,'" & C(29) & "' ,'" & C(30) & "' ,'" & C(31) & "'   )"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only closes the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
