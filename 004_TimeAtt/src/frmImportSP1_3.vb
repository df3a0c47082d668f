' Imports a spreadsheet of per-employee values into TAP_DataTime, with two variants chosen by
' LoginTime.TypeProcess. Import and Import2 follow the same path. Each reads the first worksheet
' into a DataTable and looks up each row's person code in PNT_Person through the shared
' ds_Table/da_Table pair. Each then runs one UPDATE per matched person and writes unmatched or
' failed codes to a log file, which opens in Notepad if it is not empty. Button2_Click picks the
' variant, while the load handler and link label show the matching column layout and sample
' workbook.
Imports FileHelpers
Imports System.IO
Public Class frmImportSP1_3
    ''' <summary>
    ''' Shared across rows: each lookup refills its "ID" table, so it must be cleared before every
    ''' query or stale PersoniD rows would remain.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "") 'New SqlDataAdapter
    ''' <summary>
    ''' Reads person code, Special1, Special2 and Special3 from columns 0 to 3 and updates only the
    ''' Special columns whose value is positive.
    ''' </summary>
    Public Sub Import()
        Dim TextLine As String = ""
        Dim wSplit(2) As Long
        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim dt As New DataTable
            Using wb As New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                '---------- Add A Worksheet ------------
                Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
                '--------------- Add All Data in DataTable ------------
                Dim i As Boolean = True
                ' The first row becomes the column names, so a repeated header text makes
                ' DataTable.Columns.Add throw before any database work starts.
                For Each row As ClosedXML.Excel.IXLRow In ws.Rows()

                    If i = True Then  '-------- Add header of Table -----------
                        For Each cell As ClosedXML.Excel.IXLCell In row.Cells
                            dt.Columns.Add(cell.Value.ToString)
                        Next
                        i = False
                    Else           '-------- Add Rows Of DataTable -----------
                        dt.Rows.Add()
                        ' Only cells from column 1 to the header width are copied, so data beyond
                        ' the header is ignored. ColumnNumber is one-based, so column 3 lands in
                        ' item 2.
                        For Each cell As ClosedXML.Excel.IXLCell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1).Item(cell.Address.ColumnNumber - 1) = cell.Value.ToString
                        Next
                    End If
                Next
            End Using

            ' FileMode.Create empties the log from any earlier run, and FileShare.Read lets
            ' Notepad open it while it is still held.
            Dim myStream As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim file As New StreamWriter(myStream)

            Dim importFailed As Boolean = False
            Try
                'IMPORT
                wSplit(0) = 0 : wSplit(1) = 0 : wSplit(2) = 0
                ' wSplit(0) holds the total data rows and wSplit(1) the rows handled so far. They
                ' are used only for the progress percentage.
                wSplit(0) = dt.Rows.Count

                xgp1.Visible = True : xgp2.Visible = True : XtraProgressBar1.Visible = True
                XtraProgressBar1.BarValue = 0

                Dim row As DataRow
                Dim wSP(4) As Double
                Dim wPersonID As Double
                For Each row In dt.Rows
                    wSP(1) = 0 : wSP(2) = 0 : wSP(3) = 0
                    wPersonID = 0
                    Try
                        ' On the first row the "ID" table does not exist yet, so Tables("ID") is
                        ' Nothing and the empty Catch absorbs the resulting exception.
                        ds_Table.Tables("ID").Rows.Clear()
                    Catch ex As Exception

                    End Try

                    ' Quotes are doubled so a code such as O'Neil stays inside the literal. The
                    ' match is also limited to rows with chkDeletePerson=1 in the logged-in
                    ' company.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where  PNT_Person.PersonCode='" & Replace(Trim(row(0) & ""), "'", "''") & "'   and  PNT_Person.chkDeletePerson=1  and PNT_Person.CompanyID= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)


                    ' No match writes the code to the log. A match goes on to parse the values.
                    If ds_Table.Tables("ID").Rows.Count > 0 Then
                        Try
                            ' Val reads the leading number and yields 0 for text, so "12abc" gives
                            ' 12 and "abc" or an empty cell gives 0.
                            wSP(1) = Val(Trim(row(1) & ""))
                        Catch ex As Exception

                        End Try
                        Try
                            wSP(2) = Val(Trim(row(2) & ""))
                        Catch ex As Exception

                        End Try
                        Try
                            wSP(3) = Val(Trim(row(3) & ""))
                        Catch ex As Exception

                        End Try

                        ' A row whose three values are all zero is skipped without a log entry but
                        ' still counts toward progress.
                        If wSP(1) = 0 And wSP(2) = 0 And wSP(3) = 0 Then GoTo ErrLine
                        wPersonID = Val(ds_Table.Tables("ID").Rows(0)("PersoniD") & "")

                        If wPersonID > 0 Then
                            'Update 

                            sqlStr = ""
                            ' Each positive value adds one SET clause, comma-joined only after the
                            ' first. For example, 0, 5, 7 gives "Special2 = 5,Special3 = 7". Zero
                            ' or negative values leave that column as it is.
                            If wSP(1) > 0 Then sqlStr = "Special1 = " & wSP(1)
                            If wSP(2) > 0 Then
                                If sqlStr = "" Then
                                    sqlStr = "Special2 = " & wSP(2)
                                Else
                                    sqlStr = sqlStr & ",Special2 = " & wSP(2)
                                End If
                            End If
                            If wSP(3) > 0 Then
                                If sqlStr = "" Then
                                    sqlStr = "Special3 = " & wSP(3)
                                Else
                                    sqlStr = sqlStr & ",Special3 = " & wSP(3)
                                End If
                            End If


                            Try
                                ' The helper calls run in this sequence for each row. An exception
                                ' at any step logs "Error - code" and the loop continues with the
                                ' next row.
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()
                                ' The WHERE clause matches on personID alone, so every
                                ' TAP_DataTime row of that person receives the same values.
                                cmdsqlStr = "Update TAP_DataTime set " & sqlStr & "    Where personID = " & wPersonID
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                file.WriteLine("Error - " & Trim(row(0) & ""))
                            End Try



                        End If

                    Else
                        file.WriteLine("ไม่พบรหัสพนักงาน - " & Trim(row(0) & ""))

                    End If

ErrLine:
                    ' Lets the form repaint the progress bar during the loop, which otherwise runs
                    ' on the UI thread.
                    Application.DoEvents()
                    wSplit(1) += 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' Int truncates the percentage, so 3 of 8 rows shows 37. An empty sheet
                        ' never enters the loop, so the division by zero cannot happen.
                        XtraProgressBar1.BarValue = Int(wSplit(1) / wSplit(0) * 100)
                        XtraProgressBar1.TextBegin = "Import Excel    "
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                Next
            Catch ex As Exception
                ' An exception outside the per-row handlers stops the remaining rows. It
                ' suppresses the completion message but still lets the cleanup below close the
                ' log.
                importFailed = True
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            xgp1.Visible = False : xgp2.Visible = False
            file.Close()
            myStream.Close()
            If Not importFailed Then MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim FileInfo As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' The log is reopened by path after closing, so its length includes everything
            ' flushed. Only a non-empty log is shown.
            If FileInfo.Length > 0 Then System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
        End If

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The P268_RENVIVEX_Endless process type uses the two-column layout in Import2. Every
        ' other type uses Import.
        If LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
            Import2()
        Else
            Import()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
            ' Opens the sample workbook for the active layout through its shell file association.
            System.Diagnostics.Process.Start(Application.StartupPath & "\Reports\ReportTime\ByCustomer\aldenia\" & "Test.xlsx")
        Else
            System.Diagnostics.Process.Start(Application.StartupPath & "\Reports\ReportTime\ByCustomer\Eltezo\" & "Test.xlsx")

        End If
    End Sub
    ''' <summary>
    ''' Same flow as Import, but reads columns 1 and 2 into Shift_SP1 and Shift_SP2. These values
    ''' are written as quoted text rather than bare numbers.
    ''' </summary>
    Public Sub Import2()
        Dim TextLine As String = ""
        Dim wSplit(2) As Long

        OpenFileDialog1.Filter = "Text File|*.xlsx|All File|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim dt As New DataTable
            Using wb As New ClosedXML.Excel.XLWorkbook(OpenFileDialog1.FileName)
                '---------- Add A Worksheet ------------
                Dim ws As ClosedXML.Excel.IXLWorksheet = wb.Worksheet(1)
                '--------------- Add All Data in DataTable ------------
                Dim i As Boolean = True
                For Each row As ClosedXML.Excel.IXLRow In ws.Rows()

                    If i = True Then  '-------- Add header of Table -----------
                        For Each cell As ClosedXML.Excel.IXLCell In row.Cells
                            dt.Columns.Add(cell.Value.ToString)
                        Next
                        i = False
                    Else           '-------- Add Rows Of DataTable -----------
                        dt.Rows.Add()
                        For Each cell As ClosedXML.Excel.IXLCell In row.Cells(1, dt.Columns.Count)
                            dt.Rows(dt.Rows.Count - 1).Item(cell.Address.ColumnNumber - 1) = cell.Value.ToString
                        Next
                    End If
                Next
            End Using

            ' The same log path as Import, so whichever import ran last determines what the log
            ' contains.
            Dim myStream As New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim file As New StreamWriter(myStream)

            Dim importFailed As Boolean = False
            Try
                'IMPORT
                wSplit(0) = 0 : wSplit(1) = 0 : wSplit(2) = 0
                wSplit(0) = dt.Rows.Count

                xgp1.Visible = True : xgp2.Visible = True : XtraProgressBar1.Visible = True
                XtraProgressBar1.BarValue = 0

                Dim row As DataRow
                Dim wSP(2) As Double
                Dim wPersonID As Double
                For Each row In dt.Rows
                    wSP(1) = 0 : wSP(2) = 0
                    wPersonID = 0
                    Try
                        ' As in Import, the Catch covers the first row, when the "ID" table has
                        ' not been created yet.
                        ds_Table.Tables("ID").Rows.Clear()
                    Catch ex As Exception

                    End Try

                    sqlStr = "SELECT PersoniD FROM PNT_Person Where  PNT_Person.PersonCode='" & Replace(Trim(row(0) & ""), "'", "''") & "'   and  PNT_Person.chkDeletePerson=1  and PNT_Person.CompanyID= " & LoginTime.ID_Company
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)


                    If ds_Table.Tables("ID").Rows.Count > 0 Then
                        Try
                            wSP(1) = Val(Trim(row(1) & ""))
                        Catch ex As Exception

                        End Try
                        Try
                            wSP(2) = Val(Trim(row(2) & ""))
                        Catch ex As Exception

                        End Try

                        ' Both values zero skips the row silently, but it is still counted in
                        ' wSplit(1).
                        If wSP(1) = 0 And wSP(2) = 0 Then GoTo ErrLine
                        wPersonID = Val(ds_Table.Tables("ID").Rows(0)("PersoniD") & "")

                        If wPersonID > 0 Then
                            'Update 

                            sqlStr = ""
                            ' Example: 0 and 20 gives "Shift_SP2 = '20'". A positive first value
                            ' adds Shift_SP1 ahead of it, joined with a comma.
                            If wSP(1) > 0 Then sqlStr = "Shift_SP1 = '" & wSP(1) & "'"
                            If wSP(2) > 0 Then
                                If sqlStr = "" Then
                                    sqlStr = "Shift_SP2 = '" & wSP(2) & "'"
                                Else
                                    sqlStr = sqlStr & ",Shift_SP2 = '" & wSP(2) & "'"
                                End If
                            End If



                            Try
                                cExecute = New connExecute("")
                                cExecute.BeginTransaction()
                                ' One UPDATE per person. Failures are logged by person code, and
                                ' the loop moves on to the next row.
                                cmdsqlStr = "Update TAP_DataTime set " & sqlStr & "    Where personID = " & wPersonID
                                cExecute.sqlStr = cmdsqlStr
                                cExecute.cmdConnection()
                                cExecute.Transaction()
                                cExecute.ExecuteNonQuery()
                                cExecute.Commit()
                            Catch ex As Exception
                                file.WriteLine("Error - " & Trim(row(0) & ""))
                            End Try



                        End If

                    Else
                        file.WriteLine("ไม่พบรหัสพนักงาน - " & Trim(row(0) & ""))

                    End If

ErrLine:
                    Application.DoEvents()
                    wSplit(1) += 1
                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        ' Same truncating percentage as Import, guarded by BarMax so the value is
                        ' not pushed past the bar's end.
                        XtraProgressBar1.BarValue = Int(wSplit(1) / wSplit(0) * 100)
                        XtraProgressBar1.TextBegin = "Import Excel    "
                        XtraProgressBar1.BarPerformStep(False)
                    End If
                Next
            Catch ex As Exception
                importFailed = True
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            xgp1.Visible = False : xgp2.Visible = False
            file.Close()
            myStream.Close()
            If Not importFailed Then MessageBox.Show(TMsg.โอนข้อมูลเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim FileInfo As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            If FileInfo.Length > 0 Then System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
        End If

    End Sub

    Private Sub frmImportSP1_3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If LoginTime.TypeProcess = EmName_VB.P268_RENVIVEX_Endless Then
            ' Describes the Import2 column layout for this process type. Other types keep the
            ' label text set at design time.
            Me.Label1.Text = "รหัสพนักงาน , ค่าชำนาญการ (รายวัน) ,ค่าชำนาญการ (รายเดือน)"
            Me.Label2.Text = "บรรทัด 1    PersonCode , Shift_SP1 , Shift_SP2"
            Me.Label3.Text = "บรรทัด 2   10004 , 0 , 20"
        Else

        End If
    End Sub
End Class
