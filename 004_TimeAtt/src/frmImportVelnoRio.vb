''' <summary>
''' Keeps one configuration row (daily hours, lock money, default import folder), imports
''' fixed-width text records into tmpFandT_Food, and deletes that table's rows over a date range. On
''' load, LoadData fills T1–T3 from the configuration row and creates a zeroed row if there is none;
''' Button1 writes the boxes back. Button2 reads each line of the chosen file, maps its card number
''' to a PersonID through TAP_DataTime, builds a timestamp, and inserts a row only when none exists;
''' rejected lines go to importError.txt, which opens in Notepad afterwards. Button4 and Button6
''' swap GroupBox1 and GroupBox2, and Button5 deletes one day at a time. ds_Table and da_Table are
''' shared by every query, and each named table is cleared before it is refilled.
''' </summary>
Public Class frmImportVelnoRio
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Public Sub LoadData()
        Try
            ' On the first call the table is not yet in ds_Table, so Clear throws and the empty
            ' catch lets loading go on.
            ds_Table.Tables("TAM_ConFigVelnoRio").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT * FROM  TAM_ConFigVelnoRio  "
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_ConFigVelnoRio", False)
        ' Only the first row is read.
        If ds_Table.Tables("TAM_ConFigVelnoRio").Rows.Count > 0 Then
            T1.Text = ds_Table.Tables("TAM_ConFigVelnoRio").Rows(0).Item("DayHour") & ""
            T2.Text = ds_Table.Tables("TAM_ConFigVelnoRio").Rows(0).Item("LockMoney") & ""
            T3.Text = ds_Table.Tables("TAM_ConFigVelnoRio").Rows(0).Item("Path_") & ""
        Else
            ' Creates the single row that Button1's unfiltered UPDATE changes; the boxes stay
            ' empty until the form loads again.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " INSERT INTO TAM_ConFigVelnoRio(DayHour,LockMoney,Path_) VALUES(0,0,'')"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dataLine(11) As String
        Dim dataLine_ck() As String = New String(10) {}
        Dim dataFieldIn(2) As String
        Dim dataFieldOut(2) As String
        Dim counts(2) As Long
        Dim Row As Integer
        Dim vPersonID As Integer
        Dim dFood As DateTime
        Dim A1 As Integer
        Dim w() As String
        counts(0) = 0
        counts(1) = 0
        counts(2) = 0
        XtraProgressBar1.BarValue = 0
        OpenFileDialog1.InitialDirectory = T3.Text
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        Dim fs As System.IO.FileStream = New System.IO.FileStream(OpenFileDialog1.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(fs)
        ' FileMode.Create truncates the log, so it holds only this run's rejects; the TmpFileTime
        ' folder must already exist.
        Dim fst As New System.IO.FileStream(Application.StartupPath & "\TmpFileTime\" & "importError.txt", System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
        Dim swt As New System.IO.StreamWriter(fst)
        ' The byte length of the file is the progress denominator, and counts(1) adds up the
        ' characters read.
        counts(0) = sr.BaseStream.Length
        xgp1.Visible = True
        xgp2.Visible = True
        Dim PerID_ck As String
        Dim Date_Food_ck As String
        Dim Food_ck As String
        ' dataLine_ck keeps the previous record's person, hour and minute for the seconds counter
        ' below.
        dataLine_ck(1) = ""
        dataLine_ck(2) = ""
        dataLine_ck(3) = ""
        Row = 0
        Dim sLine As String
        Try
        While sr.Peek() > -1
            sLine = sr.ReadLine
            If Trim(sLine & "") <> "" Then
                ' Fixed layout: year 2–5, month 6–7, day 8–9, hour 10–11, minute 12–13, amount
                ' 14–17, card number 18–27, so a record needs at least 28 characters.
                dataLine(1) = sLine.Substring(18, 10)
                Try
                    ds_Table.Tables("ckdataemp").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try
                ' The card number is matched against VelnoRio_Food, and dataLine(1) is then
                ' replaced by that person's PersonID.
                sqlStr = "SELECT PersonID FROM  TAP_DataTime  Where VelnoRio_Food= '" & Replace(dataLine(1), "'", "''") & "'"
                da_Table.GetDataset(ds_Table, sqlStr, "ckdataemp", False)
                If ds_Table.Tables("ckdataemp").Rows.Count > 0 Then
                    dataLine(1) = ds_Table.Tables("ckdataemp").Rows(0).Item("PersonID")
                Else
                    swt.WriteLine(sLine & "- ไม่พบว่ามีบัตรนี้ในฐานข้อมูล")
                    ' An unknown card skips the insert but still moves the progress bar.
                    GoTo L1
                End If
                dataLine(2) = sLine.Substring(2, 4)
                dataLine(3) = sLine.Substring(6, 2)
                dataLine(4) = sLine.Substring(8, 2)
                dataLine(5) = sLine.Substring(10, 2)
                dataLine(6) = sLine.Substring(12, 2)

                ' These four characters, read with Val, become Food_.
                dataLine(11) = sLine.Substring(14, 4) 'ชั่วโมงทำงาน

                ' Consecutive records with the same person, hour and minute get rising seconds, so
                ' three at 12:05 become 12:05:00, 12:05:01 and 12:05:02 and each Date_ differs;
                ' any change resets A1 to 0.
                If (Trim(dataLine_ck(1)) = Trim(dataLine(1)) And Trim(dataLine_ck(2)) = Trim(dataLine(5)) And Trim(dataLine_ck(3)) = Trim(dataLine(6))) Then
                    A1 = A1 + 1
                Else
                    dataLine_ck(1) = dataLine(1)
                    dataLine_ck(2) = dataLine(5)
                    dataLine_ck(3) = dataLine(6)
                    A1 = 0
                End If
                ' The string fields are converted implicitly to integers, so non-numeric text
                ' throws here.
                dFood = New Date(dataLine(2), dataLine(3), dataLine(4), dataLine(5), dataLine(6), A1)
                Try
                    ds_Table.Tables("tmpFandT_Food").Clear()
                    FileSystem.Reset()
                Catch ex As Exception

                End Try
                Try
                    sqlStr = "SELECT * FROM  tmpFandT_Food  Where PersonID= " & vPersonID & " and  Date_='" & ConvertDateTime(dFood) & "'"

                    da_Table.GetDataset(ds_Table, sqlStr, "tmpFandT_Food", False)

                    ' Inserts only when no matching row is found; a failure in the insert is
                    ' logged as already present.
                    If ds_Table.Tables("tmpFandT_Food").Rows.Count <= 0 Then
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO tmpFandT_Food(PersonID,Date_,Food_) VALUES(?,?,?)"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dataLine(1))
                        cExecute.sqlParameter_Value("@p2", "D", dFood)
                        cExecute.sqlParameter_Value("@p3", "F", Val(dataLine(11)))

                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    End If
                Catch ex As Exception
                    cExecute.Rollback()
                    swt.WriteLine(sLine & "- มีข้อมูลแล้ว")
                End Try
L1:
                'หาความยาวของชุดข้อความที่อ่าน และเก็บไว้เปรียบเทียบแถบ progress
                counts(1) = counts(1) + sLine.Length
                ' Takes off the two line-break bytes that ReadLine drops, so the ratio reaches 1
                ' at the end: three 30-character lines with CRLF give 96 bytes, and after the last
                ' line both sides are 90.
                counts(0) = counts(0) - 2
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = CInt(Int((counts(1) / counts(0)) * 100))
                    XtraProgressBar1.BarPerformStep(False)
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ' Lets the form repaint and the bar update while the loop runs.
                Application.DoEvents()
            End If
        End While
        xgp1.Visible = False
        xgp2.Visible = False
        Finally
        ' The writer is closed before FileInfo reads the length, so buffered lines are counted.
        swt.Close()
        fst.Close()
        sr.Close()
        fs.Close()
        End Try

        Dim f As New System.IO.FileInfo(Application.StartupPath & "\TmpFileTime\" & "importError.txt")
        ' Notepad opens only when at least one line was written to the log.
        If f.Length > 0 Then
            Call System.Diagnostics.Process.Start("notepad.exe", (Application.StartupPath & "\TmpFileTime\" & "importError.txt"))
        End If
        System.Windows.Forms.MessageBox.Show("โอนข้อมูลเสร็จเรียบร้อย", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub frmImportVelnoRio_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadData()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' There is no WHERE clause, so every row changes, and that relies on LoadData keeping
            ' a single row. Val turns non-numeric text into 0, and quotes in the path are doubled.
            cmdsqlStr = "Update TAM_ConFigVelnoRio Set  DayHour=" & Str(Val(T1.Text)) & ",LockMoney=" & Str(Val(T2.Text)) & ",Path_ ='" & Replace(T3.Text, "'", "''") & "'"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' On failure the error is shown and the success message is skipped.
            MessageBox.Show(ex.Message, TMsg.ข้อความ)
            Exit Sub
        End Try
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GroupBox1.Visible = False
        GroupBox2.Visible = True
        ' Both date pickers start at today.
        ccb1.Value = Now
        ccb2.Value = Now
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        GroupBox2.Visible = False
        GroupBox1.Visible = True

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim counts(2) As Long
        Dim Dates(2) As Date
        GroupBox2.Visible = False

        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลระบบใช่หรือไม่, TMsg.คำเตือน, _
             MessageBoxButtons.YesNo, MessageBoxIcon.Hand) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The log entry is written only after the user confirms.
        UpdateLogfile("Delete Data tmpFandT_Food", ccb1.Value.Date & "", ccb2.Value.Date & "", "")
        counts(0) = 0
        counts(1) = 0
        counts(2) = 0
        XtraProgressBar1.BarValue = 0

        Dates(1) = ccb1.Value.Date
        Dates(2) = ccb2.Value.Date

        ' Counts the days inclusively, so 1 to 3 March gives 3; if the end is before the start the
        ' loop never runs.
        counts(0) = DateDiff(DateInterval.Day, Dates(1), Dates(2)) + 1
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()
        While Dates(1).Date <= Dates(2).Date
            counts(1) = counts(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = CInt(Int((counts(1) / counts(0)) * 100))
                XtraProgressBar1.TextBegin = " ข้อมูลการใช้ค่าอาหาร  " & Format(Dates(1), "dd/MM/yyyy") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            Try
                ' Each day has its own transaction, so a failure rolls back only that day and the
                ' loop goes on to the next.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim sqlStr_xx(4) As String
                ' The upper bound is excluded, so each pass matches only rows of its own day.
                sqlStr_xx(0) = "  DELETE FROM tmpFandT_Food  WHERE   Date_ >= '" & ConvertDate(Dates(1).Date) _
                    & "'  and Date_ < '" & ConvertDate(Dates(1).AddDays(1).Date) & "' "
                cmdsqlStr = sqlStr_xx(0)
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Dates(1) = Dates(1).AddDays(1)
            Application.DoEvents()
        End While
        ' The connection is closed once, after the last day.
        cExecute.Close()
        MessageBox.Show(TMsg.ลบ & TMsg.เสร็จเรียบร้อย & " ข้อมูลการใช้ค่าอาหาร  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        xgp1.Visible = False
        xgp2.Visible = False
        GroupBox1.Visible = True
    End Sub

End Class
