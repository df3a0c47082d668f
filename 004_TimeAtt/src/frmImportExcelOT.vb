' Imports overtime records into TAP_OTNormal from the first worksheet of .xlsx workbooks or from
' comma-separated text files, chosen by two radio buttons. Button1_Click picks the path. The Excel
' branch goes to Load_excel, which turns each sheet row into a seven-field comma string for
' Data_SaveTimeExcel. The CSV branch reads lines itself and hands each one to Data_SaveTime. Both
' savers look up the employee by code, check for an existing record of the same type and date,
' then insert, skip or update inside a connExecute transaction. They reuse the form-level ds_Tmp
' tables CkData and CkOT, clearing them per row, and outcomes go to a log that is opened in
' Notepad.
Imports mdobler.XPCommonControls
Imports System.IO
Imports System.Runtime.InteropServices

Public Class frmImportExcelOT
    ''' <summary>
    ''' Holds the CkData and CkOT lookup tables, which only the two saver methods fill, and they
    ''' refill them for every row.
    ''' </summary>
    Dim ds_Tmp As New DataSet
    ''' <summary>
    ''' Query helper on the shared ModulClass.adoConn connection; its GetDataset fills ds_Tmp by
    ''' table name for the employee and existing-record lookups.
    ''' </summary>
    Dim da_Tmp As Mydata = New Mydata(ModulClass.adoConn, "", "")


    ''' <summary>
    ''' Labels are replaced only when Lang is "E", taking indexes 1 to 3 from LoginTime for this
    ''' form's name; otherwise the designer texts stay.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 1)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 2)
            TextBox1.Text = LoginTime.Ck_Label(Me.Name, 3)
        End If
    End Sub
    ''' <summary>
    ''' Imports each selected workbook in turn, reading only its first worksheet into a fresh
    ''' DataTable and then saving the rows one by one. The first row supplies the column names. Each
    ''' later row becomes a DataTable row whose first seven cells are joined with commas for
    ''' Data_SaveTimeExcel. The log gets the workbook path, then one line per row reported as Error
    ''' or Update, numbered from 1 within each workbook.
    ''' </summary>
    Public Sub Load_excel()
        Call ckTE()
        OpenFileDialog1.Filter = "Excel File|*.xlsx"
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim objFile() As String
            objFile = OpenFileDialog1.FileNames
            Dim fs As System.IO.FileStream
            ' FileMode.Create empties any earlier log, and FileShare.Read lets Notepad open it
            ' later; the TmpFileTime folder under the startup path must already exist, or this
            ' throws before the Try is entered.
            fs = New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\importExcelError.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, IO.FileShare.Read)
            Dim sr1 As System.IO.StreamWriter

            sr1 = New System.IO.StreamWriter(fs)
            Try

            For i As Integer = 0 To objFile.Length - 1
                ' The workbook path is logged before its rows, so the log is never empty once a
                ' file is chosen, and Notepad opens after every Excel import.
                sr1.WriteLine(objFile(i))

                ' Progress counters: index 0 holds a shrinking divisor and index 1 the characters
                ' of row text handled so far.
                Dim totalReadAll(2) As Long
                totalReadAll(0) = 0
                totalReadAll(1) = 0
                totalReadAll(2) = 0
                Me.XtraProgressBar1.BarValue = 0
                Dim readPer As Double = 1
                Me.xgp1.Visible = True
                Me.xgp2.Visible = True
                Dim dt As New DataTable
                Using workbook = New ClosedXML.Excel.XLWorkbook(objFile(i))
                    Dim worksheet = workbook.Worksheet(1)
                    Dim FisrtRow = True

                    ' Rows are taken in sheet order, so the header must be the sheet's first row;
                    ' a repeated header text makes Columns.Add throw, which ends the import in the
                    ' Catch below.
                    For Each row In worksheet.Rows()
                        If FisrtRow Then
                            For Each cell In row.Cells
                                dt.Columns.Add(cell.Value.ToString)
                            Next
                            FisrtRow = False
                        Else
                            dt.Rows.Add()
                            ' Only cells from column 1 up to the header count are copied, so data
                            ' beyond the last header is ignored; ColumnNumber minus 1 maps column
                            ' C (3) to DataTable index 2, the date field.
                            For Each cell In row.Cells(1, dt.Columns.Count)
                                dt.Rows(dt.Rows.Count - 1).Item(cell.Address.ColumnNumber - 1) = cell.Value.ToString
                            Next
                        End If

                    Next
                End Using
                ' The divisor starts at the number of data rows, with the header excluded.
                totalReadAll(0) = dt.Rows.Count

                For Each row As DataRow In dt.Rows
                    ' Fields are fixed by position: code, OT type, date, start, end, total and a
                    ' seventh value. Because the six commas are always present, even a fully blank
                    ' row gives a non-blank string and is still passed on.
                    Dim strRow As String = row(0) & "," & row(1) & "," & row(2) & "," & row(3) & "," & row(4) & "," & row(5) & "," & row(6)

                    If strRow.Trim <> "" Then
                        ' Ss is 1 for a failed row, 2 for an update that committed, and 0 for a
                        ' new insert or for an existing record left as it was; only 1 and 2 are
                        ' logged.
                        Dim Ss As Integer = Data_SaveTimeExcel(strRow)
                        If Ss = 1 Then
                            sr1.WriteLine(readPer & "- Error - " & strRow)
                        End If
                        If Ss = 2 Then
                            sr1.WriteLine(readPer & "- Update - " & strRow)
                        End If
                    End If

                    readPer = readPer + 1
                    ' The + binds tighter than &, so the length is added first, and the
                    ' concatenated text converts back to the same Long sum.
                    totalReadAll(1) = totalReadAll(1) + strRow.Length & ""

                    ' The divisor drops by 2 per row and is reset to 1 only when it lands on
                    ' exactly 0. With 10 rows of 30-character strings, the first row gives Int(30
                    ' / 8 * 100) = 375 and the second Int(60 / 6 * 100) = 1000.
                    totalReadAll(0) = totalReadAll(0) - 2
                    If totalReadAll(0) = 0 Then
                        totalReadAll(0) = 1
                    End If
                    ' The test uses the bar's current value, so once BarValue reaches BarMax,
                    ' every later row just pins it to 100.
                    If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                        Me.XtraProgressBar1.BarValue = Int(totalReadAll(1) / totalReadAll(0) * 100)
                        Me.XtraProgressBar1.BarPerformStep(False)
                    Else
                        Me.XtraProgressBar1.BarValue = 100
                    End If
                    ' DoEvents lets the form repaint the bar between rows, while the import itself
                    ' keeps running on the UI thread.
                    Application.DoEvents()
                Next

            Next
            ' Reached only when every workbook has finished; the Catch below hides the progress
            ' panels and shows the exception message instead of this one.
            Call ckTh()
            System.Windows.Forms.MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Me.xgp1.Visible = False
            Me.xgp2.Visible = False


            Catch ex As Exception
                ' A workbook that cannot be read, or a row with fewer than seven columns, stops the
                ' import here; the rows before it stay saved and the log shows them.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Me.xgp1.Visible = False
                Me.xgp2.Visible = False
            Finally
                sr1.Close()
                fs.Close()
            End Try


            ' The log's length is read only after Finally has closed both the writer and the
            ' stream, so it counts every line written.
            Dim fi As New System.IO.FileInfo(Application.StartupPath & "\TmpFileTime\importExcelError.txt")
            If fi.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importExcelError.txt")
            End If
        End If
    End Sub



    ''' <summary>
    ''' Saves one Excel row given as seven comma fields and returns 0, 1 or 2, as Load_excel
    ''' expects. The code must match a PNT_Person row with Resignstatus 1. The record is then
    ''' matched on that PersonID, the OT type and the date among rows with StatusDel 0. A match is
    ''' updated only while CheckBox1 is ticked, and is otherwise left alone with 0; no match leads
    ''' to an insert.
    ''' </summary>
    Public Function Data_SaveTimeExcel(ByVal txtStr As String) As Integer
        Dim count As Integer
        Dim Tmp_Str As String
        Try
            Dim strLine As String()
            ' Nothing is quoted, so a comma inside any cell shifts every later field.
            strLine = Split(txtStr, ",")

            Try
                ' On the first row the table does not exist yet, so Tables returns Nothing and
                ' Clear throws into the empty Catch. On later rows, clearing stops one row's
                ' lookup results from carrying into the next.
                ds_Tmp.Tables("CkData").Clear()
            Catch ex As Exception

            End Try
            Try
                ds_Tmp.Tables("CkOT").Clear()
            Catch ex As Exception

            End Try
            count = 0

            Dim tmpDate As String() = Split(strLine(2), "-")
            ' The date must be year-month-day text separated by "-". Val reads each part's leading
            ' digits, so a missing part or an out-of-range month or day throws outside the inner
            ' Try, and the outer Catch returns 1 before the database is touched.
            Dim datesData As Date = New Date(Val(tmpDate(0)), Val(tmpDate(1)), Val(tmpDate(2)))
            'ck   PersonID
            Try
                ' Quotes in the code are doubled before it is placed in the SQL text, and the
                ' first PersonID returned is the one used.
                sqlStr = " SELECT   PersonID  FROM PNT_Person   where  Resignstatus=1  and   PersonCode ='" & strLine(0).Replace("'", "''") & "'"
                da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData", False)

                If ds_Tmp.Tables("CkData").Rows.Count > 0 Then
                    Tmp_Str = ds_Tmp.Tables("CkData").Rows(0).Item("PersonID")
                Else
                    count = 1
                    ' Exit Try skips both the record lookup and the write, leaving count at 1 for
                    ' an unknown or resigned code.
                    Exit Try
                End If

                ' ID_OTNormal is fetched so the update can target the exact row found; PersonID
                ' goes into the SQL unquoted, as read from PNT_Person.
                sqlStr = " SELECT  ID_OTNormal,  PersonID  FROM TAP_OTNormal  where  StatusDel=0 and   PersonID = " & Tmp_Str & " and  TypeOT = '" & strLine(1).Replace("'", "''") & "' and  OT_Date='" & ConvertDate(datesData) & "'"
                da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkOT", False)

                If ds_Tmp.Tables("CkOT").Rows.Count > 0 Then
                    ' Update Data

                    If CheckBox1.Checked = True Then

                        ' The raw row is logged through UpdateLogfile only for the P135_Selnovia
                        ' process, before the update runs.
                        If LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then
                            Old_DaTA = "" & txtStr & ""
                            New_DaTA = "Update"
                            Call UpdateLogfile("Import OT", Old_DaTA, New_DaTA, strLine(0))
                        End If
                        ' count is set to 2 before the update runs, and the inner Catch sets it to
                        ' 1 when the update fails, so the caller logs "Update" only for an update
                        ' that commits.
                        count = 2

                        Try
                            ' A new connExecute is made per row. Its transaction begins here, is
                            ' committed inside each Case, and is rolled back by the Catch below.
                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()

                            ' Process 108 writes field seven to ckpay_AfterOT; every other process
                            ' stores it as OT_comment text.
                            Select Case LoginTime.TypeProcess

                                Case 108
                                    cmdsqlStr = " Update TAP_OTNormal set  OT_TimeS=?, OT_TimeE=?,OT_TotalTime=?,ckpay_AfterOT =? ,User_Approve=? Where ID_OTNormal=" & ds_Tmp.Tables("CkOT").Rows(0).Item("ID_OTNormal")
                                    cExecute.sqlStr = cmdsqlStr

                                    cExecute.cmdConnection()
                                    cExecute.Transaction()

                                    ' Dots become colons in the three time fields, so 17.05 is
                                    ' stored as 17:05.
                                    cExecute.sqlParameter_Value("@p1", "NV", strLine(3).Replace(".", ":"))
                                    cExecute.sqlParameter_Value("@p2", "NV", strLine(4).Replace(".", ":"))
                                    cExecute.sqlParameter_Value("@p3", "NV", strLine(5).Replace(".", ":"))

                                    Try
                                        ' Only an "E" type row sets ckpay_AfterOT, from Val of
                                        ' field seven, so "1" gives 1 and text without leading
                                        ' digits gives 0; every other type stores 0.
                                        If strLine(1) = "E" Then
                                            cExecute.sqlParameter_Value("@p4", "B", Val(strLine(6) & ""))
                                        Else
                                            cExecute.sqlParameter_Value("@p4", "B", 0)
                                        End If

                                    Catch ex As Exception
                                        cExecute.sqlParameter_Value("@p4", "B", 0)

                                    End Try

                                    ' The approver stamp joins the user, a fixed import tag and
                                    ' the current time; Format's hh is a 12-hour clock, and this
                                    ' pattern has no AM or PM marker.
                                    cExecute.sqlParameter_Value("@p5", "NV", LoginTime.L_User & ",Imaport excel," & Format(Now, "dd/MM/yyyy hh:mm"))


                                    cExecute.ExecuteNonQuery()

                                    cExecute.Commit()

                                Case Else
                                    ' Same update as above, except that field seven is stored as
                                    ' comment text.
                                    cmdsqlStr = " Update TAP_OTNormal set  OT_TimeS=?, OT_TimeE=?,OT_TotalTime=?,OT_comment =?  ,User_Approve=?  Where ID_OTNormal=" & ds_Tmp.Tables("CkOT").Rows(0).Item("ID_OTNormal")
                                    cExecute.sqlStr = cmdsqlStr

                                    cExecute.cmdConnection()
                                    cExecute.Transaction()

                                    cExecute.sqlParameter_Value("@p1", "NV", strLine(3).Replace(".", ":"))
                                    cExecute.sqlParameter_Value("@p2", "NV", strLine(4).Replace(".", ":"))
                                    cExecute.sqlParameter_Value("@p3", "NV", strLine(5).Replace(".", ":"))
                                    cExecute.sqlParameter_Value("@p4", "NV", strLine(6) & "")
                                    cExecute.sqlParameter_Value("@p5", "NV", LoginTime.L_User & ",Imaport excel," & Format(Now, "dd/MM/yyyy hh:mm"))


                                    cExecute.ExecuteNonQuery()
                                    cExecute.Commit()
                            End Select


                        Catch ex As Exception
                            count = 1
                            cExecute.Rollback()
                        End Try

                    End If

                    ' An existing record always leaves here, whether it was updated or not, so the
                    ' insert below runs only when no record matched.
                    Exit Try
                End If

                ' insert 
                If LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then
                    Old_DaTA = "" & txtStr & ""
                    New_DaTA = "Insert"
                    Call UpdateLogfile("Import OT", Old_DaTA, New_DaTA, strLine(0))
                End If
                ' On the insert path, the PersonID, the type, the date part only and the three
                ' times come from the row, and the rest are fixed values.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                Select Case LoginTime.TypeProcess
                    Case 108
                        cmdsqlStr = " INSERT INTO TAP_OTNormal( PersonID,TypeOT,OT_Date, OT_TimeS, OT_TimeE,OT_TotalTime, Approve, StatusDel, TypeOTBreak,  OT_Money, User_Approve, ID_JobOT, Type_OT ,ckpay_AfterOT) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        ' The type list holds one code per ? in column order. @p7 to @p13 set
                        ' Approve to "A", StatusDel to 0, TypeOTBreak to 1, OT_Money to 0,
                        ' User_Approve to the stamp, and ID_JobOT and Type_OT to 0.
                        cExecute.sqlParameter("NV;NV;D;NV;NV;NV;NV;B;NV;I;NV;NM;B;B")
                        cExecute.parameter("@p1", Tmp_Str)
                        cExecute.parameter("@p2", strLine(1))
                        cExecute.parameter("@p3", datesData.Date)
                        cExecute.parameter("@p4", strLine(3).Replace(".", ":"))
                        cExecute.parameter("@p5", strLine(4).Replace(".", ":"))
                        cExecute.parameter("@p6", strLine(5).Replace(".", ":"))
                        cExecute.parameter("@p7", "A")
                        cExecute.parameter("@p8", 0)
                        cExecute.parameter("@p9", 1)
                        cExecute.parameter("@p10", 0)
                        cExecute.parameter("@p11", LoginTime.L_User & ",Imaport excel," & Format(Now, "dd/MM/yyyy hh:mm"))
                        cExecute.parameter("@p12", 0)
                        cExecute.parameter("@p13", 0)

                        Try
                            If strLine(1) = "E" Then
                                cExecute.sqlParameter_Value("@p14", "B", Val(strLine(6) & ""))
                            Else
                                cExecute.sqlParameter_Value("@p14", "B", 0)
                            End If

                        Catch ex As Exception
                            cExecute.sqlParameter_Value("@p14", "B", 0)

                        End Try

                        cExecute.ExecuteNonQuery()

                        cExecute.Commit()

                    Case Else
                        cmdsqlStr = " INSERT INTO TAP_OTNormal( PersonID,TypeOT,OT_Date, OT_TimeS, OT_TimeE,OT_TotalTime, Approve, StatusDel, TypeOTBreak,  OT_Money, User_Approve, ID_JobOT, Type_OT ,OT_comment) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                        cExecute.sqlStr = cmdsqlStr

                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.sqlParameter("NV;NV;D;NV;NV;NV;NV;B;NV;I;NV;NM;B;NV")
                        cExecute.parameter("@p1", Tmp_Str)
                        cExecute.parameter("@p2", strLine(1))
                        cExecute.parameter("@p3", datesData.Date)
                        cExecute.parameter("@p4", strLine(3).Replace(".", ":"))
                        cExecute.parameter("@p5", strLine(4).Replace(".", ":"))
                        cExecute.parameter("@p6", strLine(5).Replace(".", ":"))
                        cExecute.parameter("@p7", "A")
                        cExecute.parameter("@p8", 0)
                        cExecute.parameter("@p9", 1)
                        cExecute.parameter("@p10", 0)
                        cExecute.parameter("@p11", LoginTime.L_User & ",Imaport excel," & Format(Now, "dd/MM/yyyy hh:mm"))
                        cExecute.parameter("@p12", 0)
                        cExecute.parameter("@p13", 0)
                        cExecute.parameter("@p14", "" & strLine(6) & "")
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                End Select

            Catch ex As Exception
                ' Any failure in the lookups or the insert returns 1 and rolls the transaction
                ' back.
                count = 1
                cExecute.Rollback()
            End Try

        Catch ez As Exception
            ' Catches what the inner handler does not, such as a bad date read before the lookups.
            count = 1
        End Try
        Return count
    End Function

    ''' <summary>
    ''' In Excel mode the work goes to Load_excel. Otherwise each chosen text file is read line by
    ''' line, and every non-blank line goes to Data_SaveTime. A True result is logged as the line's
    ''' number in the file, blank lines included, followed by the raw text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton2.Checked = True Then
            Call Load_excel()
            Exit Sub
        End If

        Call ckTE()
        OpenFileDialog1.Filter = "Text File|*.CSV|All File|*.*"
        OpenFileDialog1.InitialDirectory = "c:\"
        OpenFileDialog1.Multiselect = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim objFile() As String
            objFile = OpenFileDialog1.FileNames
            Dim fs As System.IO.FileStream
            fs = New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\importExcelError.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, IO.FileShare.Read)
            Dim sr1 As System.IO.StreamWriter

            sr1 = New System.IO.StreamWriter(fs)
            ' This Try has no Catch, so an exception while reading a file closes the log in
            ' Finally and then leaves the click handler, skipping ckTh and the final message.
            Try

            For i As Integer = 0 To objFile.Length - 1
                Dim fr As System.IO.FileStream
                ' Each file's reader is closed in its own Finally, even when a later line throws.
                fr = New System.IO.FileStream(objFile(i), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim sr As System.IO.StreamReader
                sr = New System.IO.StreamReader(fr)
                Try
                Dim totalReadAll(2) As Long
                totalReadAll(0) = 0
                totalReadAll(1) = 0
                totalReadAll(2) = 0
                Me.XtraProgressBar1.BarValue = 0
                Dim readPer As Double = 1
                ' Here the divisor starts at the file's byte length and drops by 2 per line. For a
                ' 100-byte file of 30-character lines, the bar gets Int(30 / 98 * 100) = 30, then
                ' Int(60 / 96 * 100) = 62, then Int(90 / 94 * 100) = 95.
                totalReadAll(0) = sr.BaseStream.Length
                Me.xgp1.Visible = True
                Me.xgp2.Visible = True
                ' Peek returns -1 only at the end of the stream, so the last line is read even
                ' when it has no trailing line break.
                While sr.Peek() > -1

                    Dim strRow As String = sr.ReadLine

                    If strRow.Trim <> "" Then
                        If Data_SaveTime(strRow) = True Then
                            sr1.WriteLine(readPer & " " & strRow)
                        End If
                    End If

                    readPer = readPer + 1
                    totalReadAll(1) = totalReadAll(1) + strRow.Length

                    totalReadAll(0) = totalReadAll(0) - 2
                    If Me.XtraProgressBar1.BarValue < Me.XtraProgressBar1.BarMax Then
                        Me.XtraProgressBar1.BarValue = Int(totalReadAll(1) / totalReadAll(0) * 100)
                        Me.XtraProgressBar1.BarPerformStep(False)
                    Else
                        Me.XtraProgressBar1.BarValue = 100
                    End If
                    Application.DoEvents()

                End While


                Finally
                    sr.Close()
                    fr.Close()
                End Try

            Next
            Call ckTh()
            System.Windows.Forms.MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Me.xgp1.Visible = False
            Me.xgp2.Visible = False
            Finally
                sr1.Close()
                fs.Close()
            End Try
            Dim fi As New System.IO.FileInfo(Application.StartupPath & "\TmpFileTime\importExcelError.txt")
            If fi.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importExcelError.txt")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Data_SaveTime returns True only when the date cannot be read, the employee code is not
    ''' matched or a write fails.
    ''' Existing records are skipped and return False, so they never appear in the CSV error log.
    ''' </summary>
    Public Function Data_SaveTime(ByVal txtStr As String) As Boolean
        Dim strLine As String()

        ' A six-field line, as in the sample shown by RadioButton1's text, is accepted: strLine(6)
        ' is read only inside Try blocks below that fall back to 0 or an empty comment.
        strLine = Split(txtStr, ",")

        Dim y As Boolean = False

        Try
            ds_Tmp.Tables("CkData").Clear()
        Catch ex As Exception

        End Try
        Try
            ds_Tmp.Tables("CkOT").Clear()
        Catch ex As Exception

        End Try
        y = False
        ' The date field must be year-month-day separated by "-", so "2005-1-01" gives New
        ' Date(2005, 1, 1). A bad or missing date returns True.
        Dim datesData As Date
        Try
            Dim tmpDate As String() = Split(strLine(2), "-")
            datesData = New Date(Val(tmpDate(0)), Val(tmpDate(1)), Val(tmpDate(2)))
        Catch ex As Exception
            Return True
        End Try
        Dim Tmp_Str As String
        '    ck   PersonID
        Try
            sqlStr = " SELECT   PersonID  FROM PNT_Person   where  Resignstatus=1  and   PersonCode ='" & strLine(0).Replace("'", "''") & "'"
            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData", False)

            If ds_Tmp.Tables("CkData").Rows.Count > 0 Then
                Tmp_Str = ds_Tmp.Tables("CkData").Rows(0).Item("PersonID")
            Else
                y = True
                Exit Try
            End If

            sqlStr = " SELECT   PersonID  FROM TAP_OTNormal  where  StatusDel=0 and   PersonID = " & Tmp_Str & " and  TypeOT = '" & strLine(1).Replace("'", "''") & "' and  OT_Date='" & ConvertDate(datesData) & "'"
            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkOT", False)

            ' An existing record exits with y still False, so nothing is written and nothing is
            ' logged for it.
            If ds_Tmp.Tables("CkOT").Rows.Count > 0 Then
                Exit Try
            End If

            If LoginTime.TypeProcess = EmName_VB.P135_Selnovia Then
                Old_DaTA = "" & txtStr & ""
                New_DaTA = " Insert"
                Call UpdateLogfile("Import OT", Old_DaTA, New_DaTA, strLine(0))
            End If

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Both cases only bind parameters; the single ExecuteNonQuery and Commit after End
            ' Select serve either case.
            Select Case LoginTime.TypeProcess
                Case 108
                    cmdsqlStr = " INSERT INTO TAP_OTNormal( PersonID,TypeOT,OT_Date, OT_TimeS, OT_TimeE,OT_TotalTime, Approve, StatusDel, TypeOTBreak,  OT_Money, User_Approve, ID_JobOT, Type_OT ,ckpay_AfterOT) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr

                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter("NV;NV;D;NV;NV;NV;NV;B;NV;I;NV;NM;B;NV")
                    cExecute.parameter("@p1", Tmp_Str)
                    cExecute.parameter("@p2", strLine(1))
                    cExecute.parameter("@p3", datesData.Date)
                    cExecute.parameter("@p4", strLine(3).Replace(".", ":"))
                    cExecute.parameter("@p5", strLine(4).Replace(".", ":"))
                    cExecute.parameter("@p6", strLine(5).Replace(".", ":"))
                    cExecute.parameter("@p7", "A")
                    cExecute.parameter("@p8", 0)
                    cExecute.parameter("@p9", 1)
                    cExecute.parameter("@p10", 0)
                    ' The stamp carries a CSV tag instead of the Excel one used by
                    ' Data_SaveTimeExcel.
                    cExecute.parameter("@p11", LoginTime.L_User & ",Imaport CSV," & Format(Now, "dd/MM/yyyy hh:mm"))
                    cExecute.parameter("@p12", 0)
                    cExecute.parameter("@p13", 0)

                    Try
                        If strLine(1) = "E" Then
                            cExecute.sqlParameter_Value("@p14", "B", Val(strLine(6) & ""))
                        Else
                            cExecute.sqlParameter_Value("@p14", "B", 0)
                        End If

                    Catch ex As Exception
                        cExecute.sqlParameter_Value("@p14", "B", 0)

                    End Try


                Case Else
                    cmdsqlStr = " INSERT INTO TAP_OTNormal( PersonID,TypeOT,OT_Date, OT_TimeS, OT_TimeE,OT_TotalTime, Approve, StatusDel, TypeOTBreak,  OT_Money, User_Approve, ID_JobOT, Type_OT ,OT_comment) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    cExecute.sqlStr = cmdsqlStr

                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.sqlParameter("NV;NV;D;NV;NV;NV;NV;B;NV;I;NV;NM;B;NV")
                    cExecute.parameter("@p1", Tmp_Str)
                    cExecute.parameter("@p2", strLine(1))
                    cExecute.parameter("@p3", datesData.Date)
                    cExecute.parameter("@p4", strLine(3).Replace(".", ":"))
                    cExecute.parameter("@p5", strLine(4).Replace(".", ":"))
                    cExecute.parameter("@p6", strLine(5).Replace(".", ":"))
                    cExecute.parameter("@p7", "A")
                    cExecute.parameter("@p8", 0)
                    cExecute.parameter("@p9", 1)
                    cExecute.parameter("@p10", 0)
                    cExecute.parameter("@p11", LoginTime.L_User & ",Imaport CSV," & Format(Now, "dd/MM/yyyy hh:mm"))
                    cExecute.parameter("@p12", 0)
                    cExecute.parameter("@p13", 0)
                    Try
                        cExecute.parameter("@p14", "" & strLine(6) & "")
                    Catch ex As Exception
                        cExecute.parameter("@p14", "")

                    End Try

            End Select
            cExecute.ExecuteNonQuery()

            cExecute.Commit()

        Catch ex As Exception
            ' Any lookup or write failure, including a line with fewer than six fields, returns
            ' True and rolls the transaction back.
            y = True

            cExecute.Rollback()
        End Try

        Return y
    End Function

    ''' <summary>
    ''' Labels are localised first, then both format choices are shown and Excel mode is selected.
    ''' </summary>
    Private Sub frmImportExcelOT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadLang()
        RadioButton1.Visible = True
        RadioButton2.Visible = True
        RadioButton2.Checked = True
    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    ''' <summary>
    ''' Excel mode shows the seven-field layout hint, TextBox3 and CheckBox1, which
    ''' Data_SaveTimeExcel reads to allow updates; for process 108 the seventh field is described as
    ''' Ckpay_AfterOT and the form is widened to 750.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        TextBox1.Text = "Excel File (*.xlsx)"
        TextBox2.Text = "Emp_code,TypeOT(S-E),Date(YYYY-MM-DD),Time_Start (HH:MM),Time_End (HH:MM) ),Time_Total (HH:MM),Note"
        TextBox3.Visible = True
        CheckBox1.Visible = True

        If LoginTime.TypeProcess = 108 Then
            TextBox2.Text = "Emp_code,TypeOT(S-E),Date(YYYY-MM-DD),Time_Start (HH:MM),Time_End (HH:MM) ),Time_Total (HH:MM),Ckpay_AfterOT (1 จ่าย 0 ไม่จ่าย)"
            Me.Width = 750
        End If

    End Sub

    ''' <summary>
    ''' CSV mode hides TextBox3 and CheckBox1, since Data_SaveTime never reads the checkbox and
    ''' never updates existing records; its hint lists six fields, plus a seventh for process 108.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        TextBox1.Text = "รูปแบบ Text.CSV (W43015,E,2005-1-01,17:05,20:05,03:00)"
        TextBox2.Text = "Emp_code,TypeOT(S-E),Date(YYYY-MM-DD),Time_Start (HH:MM),Time_End (HH:MM) ),Time_Total (HH:MM)"
        TextBox3.Visible = False
        CheckBox1.Visible = False
        If LoginTime.TypeProcess = 108 Then
            TextBox2.Text = "Emp_code,TypeOT(S-E),Date(YYYY-MM-DD),Time_Start (HH:MM),Time_End (HH:MM) ),Time_Total (HH:MM),Ckpay_AfterOT (1 จ่าย 0 ไม่จ่าย)"
            Me.Width = 750
        End If
    End Sub

End Class
