' Lets the user pick an .xlsx workbook and reads its first sheet into an in-memory DataTable, with
' the first sheet row supplying the column names. Each data row is then checked against the person
' table and the cached project list. Its date and start and end times are parsed, and the row is
' inserted as one work record through a single parameterized command that is reused across rows.
' Rows that fail are written with their row counter to an error text file, which is opened in
' Notepad after the run if it is not empty.
Imports Excel = Microsoft.Office.Interop.Excel
Imports ClosedXML.Excel
Imports System.IO
Public Class frmImportProject
    Dim ds_Table As New DataSet
    ''' <summary>
    ''' Shared data adapter that fills named tables into ds_Table, both the project list and the
    ''' per-row person lookup.
    ''' </summary>
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")

    Sub Import()
        Dim tFile As String = ""
        ' Index 0 holds the total number of data rows and index 1 the rows processed so far, which
        ' drives the progress bar.
        Dim numRecord(2) As Long
        ' Stays Nothing until the first valid row reaches the insert, so the command and its
        ' connection are created at most once per import.
        Dim cmd As connExecute
        OpenFileDialog1.Filter = ("Text File|*.xlsx|All File|*.*")
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim tb As New DataTable

            'Excel
            Using wb As New XLWorkbook(OpenFileDialog1.FileName)
                Dim ws1 = wb.Worksheet(1)
                Dim first As Boolean = True
                For Each row As IXLRow In ws1.Rows()
                    ' The first sheet row becomes the column names, and a repeated header text
                    ' makes Columns.Add throw a duplicate-name exception.
                    If first Then
                        For Each xlCell As IXLCell In row.Cells()
                            tb.Columns.Add(xlCell.Value.ToString)
                        Next
                        first = False
                    Else
                        tb.Rows.Add()
                        ' Cells are limited to the header width, and ColumnNumber is 1-based, so
                        ' for example a value in sheet column C (number 3) lands in table column
                        ' 2, the date.
                        For Each xlCell As IXLCell In row.Cells(1, tb.Columns.Count)
                            tb.Rows(tb.Rows.Count - 1).Item(xlCell.Address.ColumnNumber - 1) = xlCell.Value.ToString
                        Next
                    End If
                Next
            End Using

            ' FileMode.Create truncates any earlier log, so a non-zero length after the loop means
            ' this import logged something; the TmpFileTime folder must already exist.
            Dim streamFileErr As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim objWriter As New StreamWriter(streamFileErr)

            Try
                ' Clearing before refilling stops repeated imports from stacking duplicate project
                ' rows, and the Try absorbs the case where the table does not exist yet on the
                ' first run.
                ds_Table.Tables("TAM_GroupProduct1").Rows.Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT * FROM TAM_GroupProduct1  "
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_GroupProduct1", False)

            ' One view over the project table is reused for every row, and only its RowFilter
            ' changes per lookup.
            Dim dview1 As DataView = New DataView(ds_Table.Tables("TAM_GroupProduct1"))
            numRecord(0) = 0
            numRecord(1) = 0
            numRecord(2) = 0

            numRecord(0) = tb.Rows.Count
            xgp1.Visible = True
            xgp2.Visible = True
            XtraProgressBar1.Visible = True
            XtraProgressBar1.BarValue = 0
            Dim cell(5) As String
            Dim cx As Double = 0
            For Each dr As DataRow In tb.Rows
                cx += 1
                cell(0) = "" 'Group1 Code
                cell(1) = "" 'ID person
                cell(2) = "" ' Date
                cell(3) = "" ' starttime
                cell(4) = "" ' endtime
                cell(5) = "" 'memo
                Dim IDPerson As Double = 0 'ID person
                Try
                    ds_Table.Tables("ID").Rows.Clear()
                Catch ex As Exception

                End Try
                ' Column 0 is the person code, with quotes doubled; only persons with
                ' chkDeletePerson=1 in the logged-in company match.
                sqlStr = "SELECT PersoniD FROM PNT_Person Where  PNT_Person.PersonCode='" & Replace(Trim(dr(0) & ""), "'", "''") & "'   and  PNT_Person.chkDeletePerson=1  and PNT_Person.CompanyID= " & LoginTime.ID_Company
                da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                If ds_Table.Tables("ID").Rows.Count > 0 Then ' ID
                    Try
                        cell(1) = Trim(dr(1) & "")
                    Catch
                    End Try
                    dview1.Sort = "Code_"
                    ' Column 1 is the project code, and the first matching row in the sorted view
                    ' supplies TAM_GroupProduct1ID.
                    dview1.RowFilter = "Code_ like '" & Replace(cell(1), "'", "''") & "'"
                    If dview1.Count > 0 Then 'Group1 Code
                        cell(0) = dview1(0)("TAM_GroupProduct1ID")
                        Try
                            cell(2) = Trim(dr(2) & "")
                        Catch ex As Exception

                        End Try
                        Try
                            cell(3) = Trim(dr(3) & "")
                        Catch ex As Exception

                        End Try
                        Try
                            cell(4) = Trim(dr(4) & "")
                        Catch ex As Exception

                        End Try
                        Try
                            cell(5) = Trim(dr(5) & "")
                        Catch ex As Exception

                        End Try
                        Dim dtep As Date
                        Dim dtsp As Date
                        Dim dteSum As Date
                        Try
                            ' The date is expected as year-month-day separated by hyphens and the
                            ' times as hour:minute; a missing part or a zero month throws and
                            ' lands in the Catch.
                            Dim tarray() As String = cell(2).Split("-")
                            dteSum = New DateTime(Val(tarray(0) & ""), Val(tarray(1) & ""), Val(tarray(2) & "")) 'วันที่
                            tarray = cell(3).Split(":")
                            dtsp = New DateTime(dteSum.Year, dteSum.Month, dteSum.Day, Val(tarray(0) & ""), Val(tarray(1) & ""), 0) 'เวลาเข้า
                            tarray = cell(4).Split(":")
                            dtep = New DateTime(dteSum.Year, dteSum.Month, dteSum.Day, Val(tarray(0) & ""), Val(tarray(1) & ""), 0) 'เวลาออก

                            ' An end time earlier than the start is treated as crossing midnight,
                            ' so start 22:00 and end 06:00 becomes an 8-hour span ending the next
                            ' day.
                            If dtep < dtsp Then
                                dtep = dtep.AddDays(1)
                            End If
                        Catch
                            objWriter.WriteLine(cx & "-Error - " & Trim(dr(0) & ""))
                            ' Jumping to errorline1 skips the insert but still counts the row for
                            ' progress.
                            GoTo errorline1
                        End Try
                        '---------
                        IDPerson = Val(ds_Table.Tables("ID").Rows(0)("PersoniD") & "") 'ID person

                        If IDPerson > 0 Then
                            If cmd Is Nothing Then
                                cmd = New connExecute("")
                                cmdsqlStr = " insert into TAP_WorkTeltezo (PersonID, work_Date, TAM_GroupProduct1ID, TAM_GroupProduct2ID, Work_TimeS, Work_TimeE, Work_TimeTotal, Work_DateTimeS, Work_DateTimeE, TAM_GroupProduct1_Code, Memo_) values (?,?,?,?,?,?,?,?,?,?,?) "
                                cmd.sqlStr = cmdsqlStr
                                cmd.cmdConnection()
                            End If
                            Try
                                ' Each row gets its own transaction, and CommitNoClose keeps the
                                ' connection open for the next row, so a failure rolls back only
                                ' that row.
                                cmd.BeginTransaction()
                                cmd.Transaction()
                                ' Values are supplied in the order of the ? placeholders: group 2
                                ' is always 0 and total time an empty string, while p5/p6 keep the
                                ' raw time text and p8/p9 the parsed datetimes.
                                cmd.sqlParameter_Value("@p1", "NM", IDPerson)              'ID person
                                cmd.sqlParameter_Value("@p2", "D", dteSum.Date)             'วันที่
                                cmd.sqlParameter_Value("@p3", "NM", cell(0))                'Group1 Code
                                cmd.sqlParameter_Value("@p4", "NM", 0)         'Group2 Code
                                cmd.sqlParameter_Value("@p5", "NV", cell(3))                 'เวลาเข้า
                                cmd.sqlParameter_Value("@p6", "NV", cell(4))                 'เวลาออก
                                cmd.sqlParameter_Value("@p7", "NV", "")        'เวลารวม
                                cmd.sqlParameter_Value("@p8", "D", dtsp)                ' เวลาเข้า datetime
                                cmd.sqlParameter_Value("@p9", "D", dtep)                'เวลาออก datetime
                                cmd.sqlParameter_Value("@p10", "NV", cell(1))              'รหัสโปรเจk
                                cmd.sqlParameter_Value("@p11", "NV", cell(5))              'หมายเหตุ
                                cmd.ExecuteNonQuery()
                                cmd.CommitNoClose()
                            Catch ex As Exception
                                cmd.Rollback()
                                ' A duplicate-key message from the server is logged with a
                                ' separate label, so re-imported rows are easy to tell apart from
                                ' other failures.
                                If InStr(ex.Message, "Cannot insert duplicate key in object") > 0 Then
                                    objWriter.WriteLine(cx & "-ข้อมูลซ้ำ - " & Trim(dr(0) & ""))
                                Else
                                    objWriter.WriteLine(cx & "-Error - " & Trim(dr(0) & ""))
                                End If

                            End Try
                        End If
                    Else
                        ' Log lines start with cx, the 1-based data row number that excludes the
                        ' header row.
                        objWriter.WriteLine(cx & "-ไม่ รหัสโครงการ - " & Trim(cell(1) & ""))
                    End If
                Else
                    objWriter.WriteLine(cx & "-ไม่พบรหัสพนักงาน - " & Trim(dr(0) & ""))
                End If
errorline1:
                ' Lets the form repaint the progress bar during the long loop.
                Application.DoEvents()

                numRecord(1) += 1
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    ' Converts processed rows to a percentage, so 20 of 50 rows gives Int(0.4 *
                    ' 100) = 40; the divisor cannot be zero here because the loop runs only when
                    ' rows exist.
                    XtraProgressBar1.BarValue = Int(numRecord(1) / numRecord(0) * 100)
                    XtraProgressBar1.TextBegin = "Import Excel    "
                    XtraProgressBar1.BarPerformStep(False)
                End If

            Next
            xgp1.Visible = False
            xgp2.Visible = False
            objWriter.Close()
            streamFileErr.Close()
            MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim objFileEr As New IO.FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' The log is opened only when at least one row failed.
            If objFileEr.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt") 'ชื่อไฟล์ที่ต้องการเปิดดู

            End If
            Try
                ' Wrapped in Try because cmd is still Nothing when no row reached the insert.
                cmd.Close()
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Import()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the sample workbook with whatever program is associated with .xlsx files.
        Process.Start(Application.StartupPath & "\Reports\ReportTime\ByCustomer\Teltezo\Ex.xlsx")

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub
End Class
