' Imports leave rows from the first sheet of an Excel workbook into TAP_LeaveForm and writes a
' per-row result log. Clicking Button10 drives the whole run: it picks the OLE DB provider from
' the file extension and reads a fixed set of columns. It then maps each sheet leave code to a
' leave id using the table chosen by case_ and checks each row against the PNT_Person rows and
' against existing leave forms. Each row ends in one of three ways: a parameterised INSERT, a
' cancel/reject UPDATE, or a skip with a reason. The cutoff in ccb2, set to today on load, rejects
' new inserts that start on or before it. With Option Compare Text, every String "=" test below
' ignores case (".XLS" matches ".xls", "a" matches "A"), but Dictionary lookups still use the
' dictionary's own case-sensitive comparer.
Option Compare Text
Imports Janus.Windows.GridEX
Imports System.IO
''' <summary>
''' Form that runs the import. Its only state shared between handlers is case_ and the cutoff value
''' in ccb2.
''' </summary>
Public Class frmImportGALRAVIO
    ''' <summary>
    ''' Chooses the leave-code table, the Type_Money rules and the MAT01 splitting rules. Only 0 and
    ''' 1 fill the dictionary, so any other value makes every row with a known employee fail as an
    ''' unknown leave code.
    ''' </summary>
    Public case_ As Integer = 0
    ''' <summary>
    ''' The whole import runs synchronously on the UI thread. Every rejected row jumps to the cont
    ''' label, so each non-blank row is counted exactly once, as either a pass or a fail.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click


        Dim ds As New DataSet
        Dim myData As New Mydata(adoConn, "", "")
        Dim dv_Person As DataView
        Dim cnnStr As String = ""
        Dim sheetName As String

        ' s holds one line per data row. s1 repeats the rows rejected by the back-date check, and
        ' s2 repeats the rows rejected for fractional day counts. All three are joined into the
        ' log file at the end.
        Dim s As New System.Text.StringBuilder
        Dim s1 As New System.Text.StringBuilder
        s1.AppendLine("=========ลาย้อนหลัง==========")
        Dim s2 As New System.Text.StringBuilder
        s2.AppendLine("=========ลามีเศษครึ่งวัน เช่น 1.5 วัน==========")

        ' The log goes to a temp path with its extension changed to .txt, and Notepad opens that
        ' file after the run.
        Dim ErrFile As String = System.IO.Path.GetTempFileName
        ErrFile = System.IO.Path.ChangeExtension(ErrFile, ".txt")

        Dim Row As Integer = 1
        Dim CntEmptyLn As Integer = 0
        Dim CntPass As Integer = 0
        Dim CntNotPass As Integer = 0
        Dim CntErrDay(2) As Long
        CntErrDay(0) = 0
        CntErrDay(1) = 0
        CntErrDay(2) = 0

        Dim _personid As Integer
        Dim _leavetype As Integer
        Dim _datestart As Date
        Dim _dateend As Date
        Dim _timestart As String
        Dim _timeend As String
        Dim _timetotal As String
        Dim str_L_Type As String
        Dim strs() As String
        Dim _leave_time As Integer
        Dim ApproveDate As Date

        ' Resets the bar before a new run, since the previous run leaves it at 100.
        With XtraProgressBar1
            .BarValue = 0
        End With

        With OpenFileDialog1
            .Filter = "Excel2003|*.xls|Excel2010|*.xlsx"
            .Title = "Leave"


            ' Cancelling the dialog ends the handler without touching anything.
            If .ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub


            cnnStr = ""


            ' The extension test ignores case here. .xls uses the Jet 4.0 provider and .xlsx uses
            ' ACE 12.0. HDR=YES turns the first sheet row into column names, which the SELECT
            ' below depends on.
            If Path.GetExtension(.FileName) = ".xls" Then
                cnnStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};" & _
                "Extended Properties='Excel 8.0;HDR=YES'"


            ElseIf Path.GetExtension(.FileName) = ".xlsx" Then
                cnnStr = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};" & _
               "Extended Properties='Excel 12.0;HDR=YES'"
            Else
                ' LoginTime.Lang "E" selects the English message; any other value shows the Thai
                ' one.
                If LoginTime.Lang = "E" Then
                    MsgBox("Excel only", MsgBoxStyle.Exclamation)
                Else
                    MsgBox("ต้องเป็น file excel เท่านั้น", MsgBoxStyle.Exclamation)
                End If

                Exit Sub
            End If


            ' Replaces the {0} placeholder with the chosen path.
            cnnStr = String.Format(cnnStr, .FileName)
            Dim icn As New OleDb.OleDbConnection(cnnStr)

            Try

                ' This connection is opened only to discover a table name. The data itself is read
                ' later by the adapter, which opens its own connection from cnnStr.
                icn.Open()


                Try
                    ' Takes the first entry from GetSchema("Tables"). If the workbook exposes no
                    ' table, Rows(0) throws and the import stops here. Appending "" turns a DBNull
                    ' name into an empty string.
                    sheetName = icn.GetSchema("Tables").Rows(0)("TABLE_NAME") & ""
                Catch ex As Exception
                    MsgBox("หา SheetName ไม่ได้ : " & ex.Message)
                    icn.Close()
                    Exit Sub
                End Try

                icn.Close()



            Catch ex As Exception
                MsgBox("Upload ไม่สำเร็จ : " & ex.Message)
                Return
            End Try

            ' Every column header must exist in the sheet exactly as written; a missing column
            ' makes Fill throw, and the run stops with a message. The sheet name goes inside
            ' brackets because Excel sheet names usually end in "$".
            Dim adpt As New OleDb.OleDbDataAdapter("select [Employee Code],[Leave Code],[Leave From],[Leave To],[Days Taken],[Status],[From AMPM],[To AMPM],[Approved On],[Remarks],[Approving Officer] from [" & sheetName & "]", cnnStr)

            Dim Dt As New DataTable

            Try
                adpt.Fill(Dt)
            Catch ex As Exception
                If LoginTime.Lang = "E" Then
                    MsgBox("Error open excel : " & ex.Message, MsgBoxStyle.Exclamation)
                Else
                    MsgBox("เปิดไฟล์ Excel ไม่สำเร็จ เพราะ " & ex.Message, MsgBoxStyle.Exclamation)
                End If

                Exit Sub
            End Try

            ' Loads the matching PNT_Person rows of the logged-in company once. Each data row is
            ' then resolved in memory through dv_Person.RowFilter instead of a query per row.
            sqlStr = "SELECT PersonID,PersonCode,FnameE FROM PNT_Person Where ResignStatus=1  and CompanyID =" & LoginTime.ID_Company
            myData.GetDataset(ds, sqlStr, "Person", False)
            dv_Person = New DataView(ds.Tables("Person"))

            XtraProgressBar1.TextBegin = "Read Text File "


            ' These panels stay visible only while the import runs and are hidden again after the
            ' completion message.
            xgp1.Visible = True
            xgp2.Visible = True

            ' int_total only scales the progress bar.
            Dim int_total As Integer = Dt.Rows.Count + 1

            ' Maps the sheet's Leave Code to an ID_Leave string, which is converted to Integer
            ' when assigned to _leavetype. Some codes share an id: AL and PSD both map to "01" in
            ' both tables, and in table 1 PSL and UPL both map to "03".
            Dim leavecodeDict As New Dictionary(Of String, String)()
            If case_ = 0 Then
                leavecodeDict.Add("AL", "01")
                leavecodeDict.Add("CL", "04")
                leavecodeDict.Add("GL", "07")
                leavecodeDict.Add("MAT01", "02")
                leavecodeDict.Add("MHL", "03")
                leavecodeDict.Add("ML", "06")
                leavecodeDict.Add("NSL", "05")
                leavecodeDict.Add("PL", "17")
                leavecodeDict.Add("PSD", "01")
                leavecodeDict.Add("PSL", "19")
                leavecodeDict.Add("SL", "11")
                leavecodeDict.Add("STL", "08")
                leavecodeDict.Add("TL", "09")
                leavecodeDict.Add("UPL", "10")
                leavecodeDict.Add("SUBS", "16")
            End If

            If case_ = 1 Then
                leavecodeDict.Add("AL", "01")
                leavecodeDict.Add("CL", "04")
                leavecodeDict.Add("GL", "15")
                leavecodeDict.Add("MAT01", "07")
                leavecodeDict.Add("MHL", "05")
                leavecodeDict.Add("ML", "08")
                leavecodeDict.Add("NSL", "10")
                leavecodeDict.Add("PL", "16")
                leavecodeDict.Add("PSD", "01")
                leavecodeDict.Add("PSL", "03")
                leavecodeDict.Add("SL", "02")
                leavecodeDict.Add("STL", "09")
                leavecodeDict.Add("TL", "06")
                leavecodeDict.Add("UPL", "03")
                leavecodeDict.Add("SUBS", "11")
            End If


            ' Built once per run, so every row inserted in this run carries the same user and
            ' timestamp text. Single quotes are doubled because the value is pasted into the
            ' INSERT text as a literal.
            Dim sUserApp As String = LoginTime.L_User & "(ImportHRIQ)," & Date.Now.ToString("d/MMM/yy HH:mm", CIEn)

            ' The UPDATE is prepared once and reused for every cancel/reject. Its parameters are
            ' added as @p1..@p4 in the same order as its four "?" marks.
            Dim connUpdateRejectCancel As New connExecute("")
            ModulClass.cmdsqlStr = "update tap_leaveform set statusdel=?,HR_approvedate=? ,approve_date=? where id_leaveform=?"
            connUpdateRejectCancel.sqlStr = ModulClass.cmdsqlStr
            connUpdateRejectCancel.cmdConnection()
            Dim connUpdateApprove As New connExecute(""), connInsApprove As New connExecute("")
            ' The INSERT takes 13 "?" values in this order: PersonID, ID_Leave, Leave_type,
            ' Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE,
            ' Leave_TimeTotal, Type_Money, Leave_Memo, approve_date and Approve_MeMO. So @p10
            ' (flgLeaveForDoc) lands in Type_Money and @p13 in Approve_MeMO. StatusDel 0, Approve
            ' 'A', Shift_Order 1 and HR_MEMO 'ImportHRIQ' are fixed.
            ModulClass.cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money,StatusDel,Approve,Leave_Memo, Shift_Order,Doc_Sick ,Document_NO,Data_Save,User_Approve,approve_date,HR_MEMO,Approve_MeMO) VALUES(?,?,?,?,?,?,?,?,?,?,0,'A',?,1,0,'',GetDate(),'" & sUserApp.Replace("'", "''") & "',?,'ImportHRIQ',?)"
            connInsApprove.sqlStr = ModulClass.cmdsqlStr


            connInsApprove.cmdConnection()

            For Each r In Dt.Rows
                ' A comma-joined copy of the first eight selected columns, used only as the tail
                ' of each log line.
                Dim Line As String = r(0) & "," & r(1) & "," & r(2) & "," & r(3) & "," & r(4) & "," & r(5) & "," & r(6) & "," & r(7)
                Row = Row + 1

                ' The bar is refreshed only every 20th row. Example: 200 data rows give int_total
                ' 201, so at Row 40 the bar is set to about 20.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If Row Mod 20 = 0 Then XtraProgressBar1.BarValue = (Row / int_total) * 100
                Else
                    XtraProgressBar1.BarValue = 100
                End If

                ' Lets the form repaint and update the progress bar during the long loop.
                Application.DoEvents()

                ' A blank employee code counts as an empty line, not a failure. Such rows are
                ' taken out of the total in the summary.
                Dim strEmpCode As String = CStr(r("Employee Code") & "").Trim
                If strEmpCode = "" Then
                    CntEmptyLn = CntEmptyLn + 1
                    s.AppendLine("Line : " & Row & " Blank line----- " & Line)
                    GoTo cont
                End If
                ' Doubling the quote keeps the code inside the RowFilter string literal. If
                ' several people share the code, the first match is used.
                dv_Person.RowFilter = "PersonCode='" & strEmpCode.Replace("'", "''") & "'"

                If dv_Person.Count = 0 Then
                    CntNotPass = CntNotPass + 1
                    s.AppendLine("Line : " & Row & " ERROR : ไม่พบรหัสพนักงาน ----- " & Line)
                    GoTo cont
                End If
                _personid = dv_Person(0)("PersonID")
                Dim LeaveCode As String = CStr(r("Leave Code") & "")
                ' The lookup is exact and case-sensitive, and the code is not trimmed, so " AL" or
                ' "al" is reported as an unknown leave code.
                If (leavecodeDict.ContainsKey(LeaveCode)) = False Then
                    CntNotPass = CntNotPass + 1
                    s.AppendLine("Line : " & Row & " ERROR : ไม่พบรหัสการลา ----- " & Line)
                    GoTo cont
                End If
                _leavetype = leavecodeDict(LeaveCode)

                ' Any exception from here on, such as a bad date or a database error, is caught at
                ' the end. The row is then logged with the exception message and counted as
                ' failed.
                Try
                    ' Dates are read as day/month/year text: the parts split on "/" are passed to
                    ' New Date as (year, month, day). Fewer than three parts, or text that is not
                    ' numeric, throws and fails the row.
                    strs = CStr(r("Leave From") & "").Split("/")
                    _datestart = New Date(strs(2), strs(1), strs(0))
                    strs = CStr(r("Leave To") & "").Split("/")
                    _dateend = New Date(strs(2), strs(1), strs(0))
                    Dim AMPM As String = CStr(r("From AMPM") & "")
                    Dim Status As String = CStr(r("Status") & "")
                    ' Only A, C and R go on. C and R follow the same cancel/reject path, and A
                    ' leads to an insert.
                    If Status = "A" OrElse Status = "C" OrElse Status = "R" Then
                    Else
                        s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะจะรับข้อมูลสถานะการอนุมัติ เป็น A/C/R เท่านั้น ----- " & Line)
                        CntNotPass = CntNotPass + 1
                        GoTo cont
                    End If
                    Try
                        ' CDate throws on an empty or DBNull cell. The later comparisons need a
                        ' real approval date, so such rows are skipped.
                        ApproveDate = CDate(r("Approved On"))
                    Catch ex As Exception
                        CntNotPass = CntNotPass + 1
                        s.AppendLine("Line : " & Row & " ERROR : ช่อง Apporve on เป็นค่าว่าง ----- " & Line)
                        GoTo cont
                    End Try

                    ' Defaults for whole-day leave: the time fields hold ":" and Leave_DateTotal
                    ' starts at 0.
                    _timestart = ":"
                    _timeend = ":"
                    _timetotal = ":"

                    _leave_time = 0

                    ' Days Taken is compared as text, so only the exact strings "0.5" and "0.25"
                    ' select the partial-day types. "0.50" falls to the last branch, where Val
                    ' gives 0.5, and is rejected as fractional. A half day becomes Leave_type 3
                    ' when From AMPM is "AM", and 4 otherwise.
                    If r("Days Taken") & "" = "0.5" Then
                        _leave_time = 0
                        If AMPM = "AM" Then
                            str_L_Type = 3
                        Else
                            str_L_Type = 4
                        End If
                    ElseIf r("Days Taken") & "" = "0.25" Then
                        str_L_Type = 2
                        Try
                            ' For a quarter day, From AMPM must hold a range of at least 11
                            ' characters. For example, "08.00-10.00" splits into "08:00" and
                            ' "10:00". A shorter value makes Substring throw, and the row is
                            ' logged as a bad time range. The total is always stored as "02:00".
                            strs = CStr(r("From AMPM") & "").Substring(0, 11).Split("-")


                            _timestart = strs(0).Replace(".", ":")
                            _timeend = strs(1).Replace(".", ":")

                            _timetotal = "02:00"

                        Catch ex As Exception
                            CntNotPass = CntNotPass + 1
                            s.AppendLine("Line : " & Row & " ERROR : ช่วงเวลาที่ลาไม่ถูกต้อง ----- " & Line)
                            GoTo cont
                        End Try

                    Else
                        ' Val(...) Mod 1 is the fractional part: "1.5" gives 0.5, so the row is
                        ' rejected and also logged in s2. "3" passes as Leave_type 1 with 3 days.
                        ' Non-numeric text gives Val 0, which passes as 0 days.
                        If Val(r("Days Taken") & "") Mod 1 > 0 Then
                            CntNotPass = CntNotPass + 1
                            s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะเป็นการลา " & r("Days Taken") & " ----- " & Line)
                            s2.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะเป็นการลา " & r("Days Taken") & " ----- " & Line)
                            GoTo cont
                        End If
                        str_L_Type = 1
                        _leave_time = Val(r("Days Taken") & "")
                    End If

                    ' The Try only absorbs the error on the first row, when the "chk" table does
                    ' not exist yet.
                    Try
                        ds.Tables("chk").Clear()
                    Catch ex1 As Exception
                    End Try
                    ' Searches for an existing form with the same type, dates and person. Ordering
                    ' by statusdel ascending puts a non-deleted record, if there is one, at
                    ' Rows(0), and all later decisions read Rows(0).
                    sqlStr = "select * from tap_leaveform where leave_type=" & str_L_Type & " and leave_dates='" & ConvertDate(_datestart) & "' and leave_datee='" & ConvertDate(_dateend) & "' and personid=" & _personid
                    sqlStr &= " order by statusdel asc "

                    ' MAT01 widens the match. In table 0, a form with the same start or the same
                    ' end counts. In table 1, a leave longer than 45 days is matched against its
                    ' first slice, start to start+44, which is the slice inserted further down.
                    If LeaveCode = "MAT01" Then
                        If case_ = 0 Then
                            sqlStr = "select * from tap_leaveform where leave_type=" & str_L_Type & " and (leave_dates='" & ConvertDate(_datestart) & "' or leave_datee='" & ConvertDate(_dateend) & "') and personid=" & _personid

                            sqlStr &= " order by statusdel asc "
                        Else
                            If DateDiff(DateInterval.Day, _datestart, _dateend) + 1 > 45 Then
                                sqlStr = "select * from tap_leaveform where leave_type=" & str_L_Type & " and leave_dates='" & ConvertDate(_datestart) & "' and leave_datee='" & ConvertDate(_datestart.AddDays(44)) & "' and personid=" & _personid

                                sqlStr &= " order by statusdel asc "
                            End If
                        End If
                    End If


                    myData.GetDataset(ds, sqlStr, "chk", False)

                    ' With no existing form, a cancel/reject has nothing to act on and is skipped,
                    ' while an A row goes on to the insert checks.
                    If ds.Tables("chk").Rows.Count = 0 Then
                        If Status = "C" OrElse Status = "R" Then
                            s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะไม่พบใบลาที่จะ Cancel / Reject ----- " & Line)
                            CntNotPass = CntNotPass + 1
                            GoTo cont
                        End If
                    Else

                        ' Left as Nothing (Date.MinValue) when approve_date is DBNull, so any real
                        ' approval date compares as newer.
                        Dim id_HR_approvedate_app As Date = Nothing
                        Try
                            id_HR_approvedate_app = ds.Tables("chk").Rows(0)("approve_date")
                        Catch ex As Exception

                        End Try


                        ' The existing form has the same leave id as the mapped code.
                        If _leavetype = ds.Tables("chk").Rows(0)("id_leave") Then
                            ' Rows(0) is marked deleted.
                            If ds.Tables("chk").Rows(0)("statusdel") = True Then
                                If Status = "C" OrElse Status = "R" Then
                                    Dim drs As DataRow() = ds.Tables("chk").Select("statusdel=0", "approve_date desc")

                                    If drs.Length = 0 Then
                                        s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะ Record นี้มีสถานะ ถูกลบ อยู่ ----- " & Line)
                                        CntNotPass = CntNotPass + 1
                                        GoTo cont
                                    Else
                                        Dim flgpass As Boolean = False
                                        For Each dr_stutdel0 In drs
                                            ' Only an approval newer than a live record's
                                            ' approve_date runs the UPDATE. flgpass records
                                            ' whether at least one did.
                                            If ApproveDate > dr_stutdel0("approve_date") Then
                                                connUpdateRejectCancel.SqlParameterClear()
                                                connUpdateRejectCancel.sqlParameter_Value("@p1", "B", 1)
                                                connUpdateRejectCancel.sqlParameter_Value("@p2", "D", ApproveDate)
                                                connUpdateRejectCancel.sqlParameter_Value("@p3", "D", ApproveDate)
                                                connUpdateRejectCancel.sqlParameter_Value("@p4", "NM", ds.Tables("chk").Rows(0)("id_leaveform"))
                                                connUpdateRejectCancel.ExecuteNonQuery()
                                                flgpass = True
                                            End If
                                        Next
                                        If flgpass = True Then
                                            CntPass = CntPass + 1
                                            s.AppendLine("Line : " & Row & " ผ่าน ----- " & Line)
                                            GoTo cont
                                        End If

                                        s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะเป็นข้อมูลเก่ากว่าที่มีอยู่ในฐาน----- " & Line)
                                        CntNotPass = CntNotPass + 1
                                        GoTo cont
                                    End If
                                Else
                                    ' An A row whose matching form is deleted may be inserted
                                    ' again. This needs the sheet approval to be newer, or
                                    ' HR_approvedate to be empty, and no live record among the
                                    ' matches; otherwise the row is a duplicate or an older entry.
                                    If Status = "A" Then

                                        Dim HR_approvedate As Date = Nothing
                                        Try
                                            HR_approvedate = ds.Tables("chk").Rows(0)("HR_approvedate")
                                        Catch ex As Exception
                                        End Try
                                        If ApproveDate > id_HR_approvedate_app OrElse HR_approvedate = Nothing Then
                                            If ds.Tables("chk").Select("statusdel=0").Length = 0 Then
                                            Else
                                                s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะ Record ซ้ำ----- " & Line)
                                                CntNotPass = CntNotPass + 1
                                                GoTo cont
                                            End If
                                        Else
                                            s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะเป็นข้อมูลเก่ากว่าที่มีอยู่ในฐาน----- " & Line)
                                            CntNotPass = CntNotPass + 1
                                            GoTo cont
                                        End If

                                    End If
                                End If
                            Else
                                ' Rows(0) is live. A cancel/reject marks it deleted and stamps
                                ' both approval dates only if the sheet approval is strictly
                                ' newer. An equal or older approval is skipped, and an A row is a
                                ' duplicate.
                                If Status = "C" OrElse Status = "R" Then
                                    If ApproveDate > id_HR_approvedate_app Then

                                        connUpdateRejectCancel.SqlParameterClear()
                                        connUpdateRejectCancel.sqlParameter_Value("@p1", "B", 1)
                                        connUpdateRejectCancel.sqlParameter_Value("@p2", "D", ApproveDate)
                                        connUpdateRejectCancel.sqlParameter_Value("@p3", "D", ApproveDate)
                                        connUpdateRejectCancel.sqlParameter_Value("@p4", "NM", ds.Tables("chk").Rows(0)("id_leaveform"))
                                        connUpdateRejectCancel.ExecuteNonQuery()
                                        CntPass = CntPass + 1
                                        s.AppendLine("Line : " & Row & " ผ่าน ----- " & Line)
                                        GoTo cont
                                    Else
                                        s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะเป็นข้อมูลเก่ากว่าที่มีอยู่ในฐาน----- " & Line)
                                        CntNotPass = CntNotPass + 1
                                        GoTo cont
                                    End If
                                Else
                                    s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะ Record ซ้ำ----- " & Line)
                                    CntNotPass = CntNotPass + 1
                                    GoTo cont

                                End If

                            End If
                        Else
                            ' The existing form has a different leave id for the same dates. If it
                            ' is deleted, an A row still goes on to insert and C/R is skipped as
                            ' not found; if it is live, the row is a duplicate.
                            If ds.Tables("chk").Rows(0)("statusdel") = True Then
                                If Status = "C" OrElse Status = "R" Then
                                    s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะไม่พบใบลาที่จะ Cancel / Reject ----- " & Line)
                                    CntNotPass = CntNotPass + 1
                                    GoTo cont
                                End If
                            Else
                                s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะ Record ซ้ำ----- " & Line)
                                CntNotPass = CntNotPass + 1
                                GoTo cont
                            End If
                        End If

                    End If


                    ' The cutoff is applied only after the lookup, so cancel/reject updates, which
                    ' have already jumped to cont, are never blocked by it. Only inserts are. An
                    ' empty ccb2 turns the check off, and the form load sets it to today.
                    If ccb2.BindableValue & "" = "" Then
                    Else
                        If _datestart <= ccb2.BindableValue Then
                            CntNotPass = CntNotPass + 1
                            s.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะเป็นการลาย้อนหลัง ----- " & Line)
                            s1.AppendLine("Line : " & Row & " ERROR : ข้ามเพราะเป็นการลาย้อนหลัง ----- " & Line)
                            GoTo cont
                        End If
                    End If

                    ' Becomes Type_Money (@p10). It defaults to True. Table 0 clears it only for
                    ' UPL; the PSL line there leaves it True. Table 1 clears it for UPL and PSL.
                    Dim flgLeaveForDoc As Boolean = True
                    If case_ = 0 Then
                        If LeaveCode = "PSL" Then flgLeaveForDoc = True
                        If LeaveCode = "UPL" Then flgLeaveForDoc = False
                    End If

                    If case_ = 1 Then
                        If LeaveCode = "UPL" OrElse LeaveCode = "PSL" Then flgLeaveForDoc = False

                    End If

                    ' In table 0, MAT01 needs the latest live TAP_Maternity_leave record, and the
                    ' leave must start within 365 days of its DateH_. Approved live MAT01 days
                    ' since DateH_ are added up to cap the part stored with Type_Money True at 45
                    ' days.
                    If LeaveCode = "MAT01" Then
                        If case_ = 0 Then

                            Try
                                ds.Tables("TAP_Maternity_leave").Clear()
                            Catch ex As Exception
                            End Try
                            sqlStr = "SELECT top 1 *  FROM  TAP_Maternity_leave Where CKDel=0 and personID =" & _personid & " Order By DateH_ Desc "
                            myData.GetDataset(ds, sqlStr, "TAP_Maternity_leave", False)

                            If ds.Tables("TAP_Maternity_leave").Rows.Count = 0 Then

                                CntNotPass = CntNotPass + 1
                                s.AppendLine("Line : " & Row & " ERROR : ไม่พบการแจ้งการตั้งครรภ์ ----- " & Line)
                                GoTo cont
                            End If
                            Dim _DateH As Date = ds.Tables("TAP_Maternity_leave").Rows(0)("DateH_")
                            If _datestart.Date > _DateH.AddDays(365) Then
                                CntNotPass = CntNotPass + 1
                                s.AppendLine("Line : " & Row & " ERROR : มีการแจ้งการตั้งครรภ์ เกิน 1 ปี ----- " & Line)
                                GoTo cont
                            End If

                            Dim sumleavetime As Double = 0
                            Try
                                ' The Try only absorbs the error on the first use, before the
                                ' table exists.
                                ds.Tables("TAP_LeaveForm").Clear()
                            Catch ex As Exception
                            End Try

                            ' The inner join keeps only forms whose ID_Leave exists in TAM_Leave.
                            sqlStr = " SELECT  TAP_LeaveForm.*  FROM TAP_LeaveForm INNER JOIN " & _
                                    " TAM_Leave ON  TAP_LeaveForm.ID_Leave = TAM_Leave.ID_Leave " & _
                                    " Where TAP_LeaveForm.ID_Leave=" & _leavetype & _
                                    " and  TAP_LeaveForm.PersonID=" & _personid & _
                                    " and TAP_LeaveForm.StatusDel=0 and TAP_LeaveForm.Approve='A' and " & _
                                    " TAP_LeaveForm.Leave_DateS >= '" & ConvertDate(_DateH) & "'   "

                            myData.GetDataset(ds, sqlStr, "TAP_LeaveForm", False)
                            If ds.Tables("TAP_LeaveForm").Rows.Count > 0 Then
                                ' Type 1 adds its inclusive day span, types 3 and 4 add 0.5 each,
                                ' and type 2 adds nothing. The spans are rebuilt from the dates,
                                ' not read from Leave_DateTotal.
                                For Each r3 In ds.Tables("TAP_LeaveForm").Rows
                                    If r3("Leave_type") = 1 Then
                                        If r3("Leave_DateS") = r3("Leave_DateE") Then
                                            sumleavetime = sumleavetime + 1
                                        Else


                                            sumleavetime = sumleavetime + _
                                                      (DateDiff((DateInterval.Day), r3("Leave_DateS"), r3("Leave_DateE")) + 1)
                                        End If
                                    ElseIf r3("Leave_type") = 2 Then 'เป็น 0.25

                                    ElseIf r3("Leave_type") = 3 Then 'เป็น 0.5
                                        sumleavetime = sumleavetime + 0.5
                                    ElseIf r3("Leave_type") = 4 Then
                                        sumleavetime = sumleavetime + 0.5
                                    End If
                                Next
                            End If
                            ' Example: 30 days already used plus a 20-day leave gives 50, which is
                            ' over 45. diffDay becomes 15, so 15 days are inserted with Type_Money
                            ' True, and the last 5 days, from start+15, go to the final insert
                            ' with Type_Money False. CInt rounds to even, so 45 - 30.5 gives 14.
                            ' If nothing is left (diffDay < 1), the whole leave goes in once with
                            ' Type_Money False.
                            If sumleavetime + DateDiff((DateInterval.Day), _datestart, _dateend) + 1 > 45 Then
                                If CInt(45 - sumleavetime) < 1 Then
                                    flgLeaveForDoc = False
                                Else

                                    Dim diffDay As Integer = CInt(45 - sumleavetime)

                                    flgLeaveForDoc = True

                                    connInsApprove.SqlParameterClear()
                                    connInsApprove.sqlParameter_Value("@p1", "NM", _personid)
                                    connInsApprove.sqlParameter_Value("@p2", "NM", _leavetype)
                                    connInsApprove.sqlParameter_Value("@p3", "I", str_L_Type)
                                    connInsApprove.sqlParameter_Value("@p4", "D", _datestart)
                                    connInsApprove.sqlParameter_Value("@p5", "D", _datestart.AddDays(diffDay - 1))
                                    connInsApprove.sqlParameter_Value("@p6", "I", diffDay)
                                    connInsApprove.sqlParameter_Value("@p7", "NV", _timestart)
                                    connInsApprove.sqlParameter_Value("@p8", "NV", _timeend)
                                    connInsApprove.sqlParameter_Value("@p9", "NV", _timetotal)
                                    connInsApprove.sqlParameter_Value("@p10", "B", flgLeaveForDoc)
                                    connInsApprove.sqlParameter_Value("@p11", "NV", "Import:" & r("Remarks") & "")
                                    connInsApprove.sqlParameter_Value("@p12", "D", ApproveDate)
                                    connInsApprove.sqlParameter_Value("@p13", "NV", ApproveDate.ToString("d/MM/yyyy HH:mm", CIEn))
                                    connInsApprove.ExecuteNonQuery()

                                    _datestart = _datestart.AddDays(diffDay)
                                    flgLeaveForDoc = False
                                    _leave_time = DateDiff((DateInterval.Day), _datestart, _dateend) + 1

                                End If

                            End If

                        End If

                        ' Table 1 does not look at earlier usage. Any single leave over 45 days is
                        ' split into 45 days (start to start+44) with Type_Money True, and the
                        ' rest from start+45 goes in with Type_Money False. For example, 60 days
                        ' become 45 + 15.
                        If case_ = 1 Then
                            If DateDiff((DateInterval.Day), _datestart, _dateend) + 1 > 45 Then
                                flgLeaveForDoc = True
                                connInsApprove.SqlParameterClear()
                                connInsApprove.sqlParameter_Value("@p1", "NM", _personid)
                                connInsApprove.sqlParameter_Value("@p2", "NM", _leavetype)
                                connInsApprove.sqlParameter_Value("@p3", "I", str_L_Type)
                                connInsApprove.sqlParameter_Value("@p4", "D", _datestart)
                                connInsApprove.sqlParameter_Value("@p5", "D", _datestart.AddDays(44))
                                connInsApprove.sqlParameter_Value("@p6", "I", 45)
                                connInsApprove.sqlParameter_Value("@p7", "NV", _timestart)
                                connInsApprove.sqlParameter_Value("@p8", "NV", _timeend)
                                connInsApprove.sqlParameter_Value("@p9", "NV", _timetotal)
                                connInsApprove.sqlParameter_Value("@p10", "B", flgLeaveForDoc)
                                connInsApprove.sqlParameter_Value("@p11", "NV", "Import:" & r("Remarks") & "")
                                connInsApprove.sqlParameter_Value("@p12", "D", ApproveDate)
                                connInsApprove.sqlParameter_Value("@p13", "NV", ApproveDate.ToString("d/MM/yyyy HH:mm", CIEn))
                                connInsApprove.ExecuteNonQuery()

                                _datestart = _datestart.AddDays(45)
                                flgLeaveForDoc = False
                                _leave_time = DateDiff((DateInterval.Day), _datestart, _dateend) + 1

                            End If

                        End If
                    End If

                    ' The final insert: the whole leave, or the remainder after a MAT01 split.
                    ' Without a split, Leave_DateTotal is the Days Taken value, not the date span.
                    connInsApprove.SqlParameterClear()
                    connInsApprove.sqlParameter_Value("@p1", "NM", _personid)
                    connInsApprove.sqlParameter_Value("@p2", "NM", _leavetype)
                    connInsApprove.sqlParameter_Value("@p3", "I", str_L_Type)
                    connInsApprove.sqlParameter_Value("@p4", "D", _datestart)
                    connInsApprove.sqlParameter_Value("@p5", "D", _dateend)
                    connInsApprove.sqlParameter_Value("@p6", "I", _leave_time)
                    connInsApprove.sqlParameter_Value("@p7", "NV", _timestart)
                    connInsApprove.sqlParameter_Value("@p8", "NV", _timeend)
                    connInsApprove.sqlParameter_Value("@p9", "NV", _timetotal)
                    connInsApprove.sqlParameter_Value("@p10", "B", flgLeaveForDoc)
                    connInsApprove.sqlParameter_Value("@p11", "NV", "Import:" & r("Remarks") & "")
                    connInsApprove.sqlParameter_Value("@p12", "D", ApproveDate)
                    connInsApprove.sqlParameter_Value("@p13", "NV", ApproveDate.ToString("d/MM/yyyy HH:mm", CIEn))
                    connInsApprove.ExecuteNonQuery()

                    s.AppendLine("Line : " & Row & " ผ่าน ----- " & Line)
                    CntPass = CntPass + 1

                Catch ex As Exception
                    CntNotPass = CntNotPass + 1
                    s.AppendLine("Line : " & Row & " ERROR : " & ex.Message & "----- " & Line)
                    GoTo cont
                End Try

' Every skip, pass and failure jumps here to move on to the next row.
cont:
            Next
            ' Both prepared commands are closed only after the loop, because each row reuses them.
            connInsApprove.Close()
            connUpdateRejectCancel.Close()

            s.AppendLine("===================")
            ' Row ends at the number of data rows plus one, so Row - 1 - CntEmptyLn counts the
            ' non-blank rows. Example: 100 rows with 3 blank give a total of 97, which should
            ' equal pass plus fail.
            s.AppendLine(String.Format("ทั้งหมด {0} ผ่าน  {1} ไม่ผ่าน {2} ", Row - 1 - CntEmptyLn, CntPass, CntNotPass))
            s.AppendLine("===================")

            With XtraProgressBar1
                .BarValue = 100
            End With

            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False
            xgp2.Visible = False

            ' The log is written with Encoding.Default, and the back-date and fractional-day
            ' sections are appended after the main list.
            IO.File.WriteAllText(ErrFile, s.ToString & vbNewLine & s1.ToString & vbNewLine & s2.ToString, System.Text.Encoding.Default)
            ' Opens the log for the user straight away. The file stays in the temp folder.
            Process.Start("notepad.exe", ErrFile)

        End With


    End Sub

    ''' <summary>
    ''' Closes the form without importing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The default cutoff is today, so by default only leave starting after today can be inserted.
    ''' </summary>
    Private Sub frmImportGALRAVIO_Load(sender As Object, e As EventArgs) Handles Me.Load
        ccb2.BindableValue = Today.Date
    End Sub

    Private Sub Button10_ControlRemoved(sender As Object, e As ControlEventArgs) Handles Button10.ControlRemoved

    End Sub
End Class
