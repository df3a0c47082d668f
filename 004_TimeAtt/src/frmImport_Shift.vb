' Imports the first worksheet of a chosen .xlsx file as shift definitions for the logged-in
' company. The sheet's header row supplies the column names, and each later row gives a shift
' code, a time range such as "08:00-17:00" and the working minutes. For each row whose code is not
' yet in TAM_Shift, a copy of the template row stored under code '!!' is filled with derived times
' and written back. The form-level ds_Table and da_Table are reused across rows through the table
' names "ID", "NewShift" and "tmp". Each row's outcome is written to TmpFileTime\importError.txt,
' which opens in Notepad when it is not empty.
Imports System.IO
Imports ClosedXML.Excel
Public Class frmImport_Shift

    ''' <summary>
    ''' Shared across every loop pass, so each named table is cleared or removed before it is
    ''' refilled.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    Public Sub Import()
        Dim sfile As String = ""
        Dim logStream As FileStream
        Dim nPos(2) As Long
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"


        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim _dt As New DataTable
            Using workBook As New XLWorkbook(OpenFileDialog1.FileName)
                Dim workSheet = workBook.Worksheet(1)
                Dim firstRow = True
                ' Column names come from the first row. Later rows are read only up to the
                ' header's column count, and ColumnNumber - 1 turns Excel's 1-based column into
                ' the DataTable's 0-based index.
                For Each row As IXLRow In workSheet.Rows()
                    If firstRow Then
                        For Each cell As IXLCell In row.Cells
                            _dt.Columns.Add(cell.Value.ToString)
                        Next
                        firstRow = False
                    Else
                        _dt.Rows.Add()
                        For Each cell As IXLCell In row.Cells(1, _dt.Columns.Count)
                            _dt.Rows(_dt.Rows.Count - 1).Item(cell.Address.ColumnNumber - 1) = cell.Value.ToString
                        Next
                    End If
                    ' Keeps the form responsive while large sheets load.
                    Application.DoEvents()
                Next
            End Using
            ' FileMode.Create empties the previous log on each import. The TmpFileTime folder must
            ' already exist, because this line sits outside the Try.
            logStream = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
            Dim sw As New StreamWriter(logStream)
            Try
                nPos(0) = 0
                nPos(1) = 0
                nPos(2) = 0
                nPos(0) = _dt.Rows.Count
                ' ar is the 1-based data-row number written into the log, so sheet row 2 is logged
                ' as 1.
                Dim ar As Integer = 1
                For Each dr As DataRow In _dt.Rows
                    Try
                        ' Tables("ID") is Nothing on the first pass, so the Try absorbs that
                        ' error.
                        ds_Table.Tables("ID").Rows.Clear()
                    Catch ex As Exception
                    End Try

                    ' Single quotes in the code are doubled before it goes into the SQL text.
                    sqlStr = "SELECT * FROM TAM_Shift Where   Shift_Code='" & Trim(dr.Item(0) & "").Replace("'", "''") & "'    and  ID_Company= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                    If ds_Table.Tables("ID").Rows.Count > 0 Then
                        ' The shift code already exists, so the row is skipped with only this line
                        ' logged.
                        sw.WriteLine(" มีกะงานแล้ว  - " & Trim(dr.Item(0) & ""))
                    Else

                        Try
                            Dim txts As String = dr.Item(1)
                            ' Normalises dots to colons and hour 24 to 00. For example,
                            ' "24.00-08.30" becomes "24:00-08:30" and then "00:00-08:30".
                            txts = txts.Replace(".", ":")
                            txts = System.Text.RegularExpressions.Regex.Replace(txts, "(?<=^|-)(\s*)24(?=\s*:)", "${1}00")
                            ' A value with no "-" makes sArr(1) throw, and the Catch at the end
                            ' logs the row as Error.
                            Dim sArr() As String = Split(txts, "-")
                            Dim _in() As String = Split(sArr(0), ":")
                            Dim _out() As String = Split(sArr(1), ":")
                            ' Drops a trailing "(...)" note, so "17:00(x)" gives minute "00" and
                            ' TimeOut "17:00". Shift_Name still keeps the note from txts.
                            If _out(1).Contains("(") Then
                                _out(1) = _out(1).Split("(")(0)
                            End If
                            If sArr(1).Contains("(") Then
                                sArr(1) = sArr(1).Split("(")(0)
                            End If


                            ' Continues only when the start hour is numeric and the working
                            ' minutes in column 2 are greater than zero. An hour above 23 makes
                            ' DateTime throw and lands in the Catch.
                            If (IsNumeric(_in(0)) And Val(dr.Item(2) & "") > 0) Then
                                Dim nTime As Integer = 0
                                Dim nTimebreak As Integer = 0
                                ' The fixed date only anchors clock times so that differences can
                                ' be taken.
                                Dim dtin As Date = New DateTime(2017, 1, 1, Val(_in(0) & ""), Val(_in(1) & ""), 0)
                                Dim dt_for As Date = dtin
                                Dim dt_since As Date = dtin.AddMinutes(1)
                                ' SinceIn is two hours before the start, and SinceLate is one
                                ' minute after it.
                                dtin = dtin.AddMinutes(-120)
                                Dim dn As Date = New DateTime(2017, 1, 1, Val(_out(0) & ""), Val(_out(1) & ""), 0)

                                ' Moves the end to the next day only when it falls before start
                                ' minus two hours. For example, a 22:00 start gives 20:00, so a
                                ' 06:00 end becomes the next day's 06:00.
                                If dn < dtin Then
                                    dn = dn.AddDays(1)
                                End If
                                Dim dt_out As Date = dn

                                Try
                                    ds_Table.Tables("NewShift").Rows.Clear()
                                Catch ex As Exception

                                End Try

                                ' The row under code '!!' serves as the template for every new
                                ' shift.
                                sqlStr = "SELECT * FROM TAM_Shift Where   Shift_Code='!!'  and  ID_Company= " & LoginTime.ID_Company
                                da_Table.GetDataset(ds_Table, sqlStr, "NewShift", False)
                                If ds_Table.Tables("NewShift").Rows.Count > 0 Then
                                    Dim sel_row() As DataRow = ds_Table.Tables("NewShift").Select()
                                    Dim newtb As DataTable = ds_Table.Tables("NewShift").Clone()
                                    For Each r As DataRow In sel_row
                                        newtb.LoadDataRow(r.ItemArray, True)
                                    Next
                                    ' LoadDataRow with acceptChanges True leaves rows Unchanged.
                                    ' SetAdded marks row 0 as a new row, and any further template
                                    ' rows stay Unchanged.
                                    newtb.Rows(0).SetAdded()
                                    newtb.Rows(0)("Shift_Code") = Trim(dr.Item(0) & "")
                                    newtb.Rows(0)("Shift_Name") = txts
                                    newtb.Rows(0)("SinceIn") = Format(dtin, "HH:mm")
                                    newtb.Rows(0)("TimeIn") = sArr(0)
                                    newtb.Rows(0)("SinceLate") = Format(dt_since, "HH:mm")
                                    newtb.Rows(0)("TimeOut") = sArr(1)
                                    newtb.Rows(0)("Time_to_Shift") = "60"
                                    ' For example, 08:00 to 17:00 gives 540 minutes. With 480
                                    ' working minutes, the break is 60 and is stored as "1:00",
                                    ' while the shift total is stored as "8:00".
                                    nTime = DateDiff(DateInterval.Minute, dt_for, dt_out)
                                    If nTime <> Val(dr.Item(2) & "") Then
                                        nTimebreak = nTime - Val(dr.Item(2) & "")
                                    End If


                                    newtb.Rows(0)("Total_break") = Val(nTimebreak & "") \ 60 & ":" & Format(Val(nTimebreak & "") Mod 60, "00")
                                    newtb.Rows(0)("Total_TimeinShift") = Val(dr.Item(2) & "") \ 60 & ":" & Format(Val(dr.Item(2) & "") Mod 60, "00")
                                    ' Replacing through the II:II and OO:OO placeholders stops the
                                    ' second replace from rewriting the first one's output, such
                                    ' as when the new start time is itself 17:00.
                                    Dim str As String = newtb.Rows(0)("OT_1")
                                    str = str.Replace("08:00", "II:II")
                                    str = str.Replace("17:00", "OO:OO")
                                    str = str.Replace("II:II", Format(dt_for, "HH:mm"))
                                    str = str.Replace("OO:OO", Format(dt_out, "HH:mm"))
                                    newtb.Rows(0)("OT_1") = str
                                    Dim str2 As String = newtb.Rows(0)("OT_2")
                                    ' OT_2 runs from one minute after the shift end back to the
                                    ' shift start.
                                    str2 = str2.Replace("17:01", "II:II")
                                    str2 = str2.Replace("08:00", "OO:OO")
                                    str2 = str2.Replace("II:II", Format(dt_out.AddMinutes(1), "HH:mm"))
                                    str2 = str2.Replace("OO:OO", Format(dt_for, "HH:mm"))
                                    newtb.Rows(0)("OT_2") = str2

                                    Try
                                        ' Drops the previous pass's "tmp" table. The Try covers
                                        ' the first pass, when it does not exist yet.
                                        ds_Table.Tables.Remove("tmp")
                                    Catch ex As Exception
                                    End Try
                                    Try
                                        newtb.TableName = "tmp"
                                        ds_Table.Tables.Add(newtb)
                                    Catch ex As Exception
                                    End Try

                                    ' Hands "tmp" to da_Table.Update. Only row 0 carries the Added
                                    ' state.
                                    da_Table.Update(ds_Table, "tmp")
                                    ' Each log line holds the row number, Pass, the code, the time
                                    ' text, the minutes and, when it is nonzero, the break
                                    ' minutes.
                                    If nTimebreak <> 0 Then
                                        sw.WriteLine(ar & ",Pass," & Trim(dr.Item(0) & "") & "," & Trim(dr.Item(1) & "") & "," & Trim(dr.Item(2) & "") & "," & nTimebreak)
                                    Else
                                        sw.WriteLine(ar & ",Pass," & Trim(dr.Item(0) & "") & "," & Trim(dr.Item(1) & "") & "," & Trim(dr.Item(2) & "") & ",")
                                    End If

                                Else
                                    ' Logged as Error because no '!!' template row exists for this
                                    ' company.
                                    sw.WriteLine(ar & ",Error," & Trim(dr.Item(0) & "") & "," & Trim(dr.Item(1) & "") & "," & Trim(dr.Item(2) & "") & ",")
                                End If

                            Else
                                sw.WriteLine(ar & ",Error," & Trim(dr.Item(0) & "") & "," & Trim(dr.Item(1) & "") & "," & Trim(dr.Item(2) & "") & ",")

                            End If
                        Catch ex As Exception
                            sw.WriteLine(ar & ",Error," & Trim(dr.Item(0) & "") & "," & Trim(dr.Item(1) & "") & "," & Trim(dr.Item(2) & "") & ",")
                        End Try
                    End If
                    ar += 1
                    Application.DoEvents()
                Next
            Catch ex As Exception
                ' A failure outside the per-row handling closes the log, shows the message and
                ' exits without opening Notepad.
                sw.WriteLine(ex.Message)
                sw.Close()
                logStream.Close()
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            sw.Close()
            logStream.Close()
            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim info As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' Every processed row writes a line, so the log opens whenever the sheet had any data
            ' rows.
            If info.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts the whole import from the button.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Import()
    End Sub

End Class
