' Pulls attendance punches from a device database on a timer, copies them into the SQL Server
' table TAP_TimeInOut, and runs import and processing jobs at the times listed in TextBox1.
' Timer1_Tick counts ticks and calls upMysql_Auto once the count passes Tmpiclockfreq1 times 60.
' upMysql_Auto reads only rows whose id is above the watermark Tmpiclockfreq, stages them, inserts
' the card/time pairs that are not yet stored, then saves the new watermark to the registry. At a
' matching HH:mm the tick handler runs the routines chosen by LoginTime.TypeProcess and the two
' checkboxes, and writes ListBox1 to a log file; CKp stops the same minute from triggering twice.
' Import_VelnoRio feeds each .txt file in TextBox3's folder through Load_FoodVelnoRio, which
' parses fixed-width lines into tmpFandT_Food.
Imports System.IO
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class frmProcessAUTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The source query depends on ckCodeFingerSacanner. An empty Tmpiclockfreq reads every row;
    ''' otherwise only ids greater than it are read, so repeated calls fetch only new punches.
    ''' </summary>
    Private Sub upMysql_Auto()
        If ModulBut.ckCodeFingerSacanner.ToLower = "iclock(mysql)" Then
            If Tmpiclockfreq = "" Then
                daCheckInOut.SelectCommand.CommandText = "SELECT id,checktime,c.sn,badgenumber FROM adms_db.checkinout c inner join adms_db.userinfo u on c.userid=u.userid  "
            Else
                daCheckInOut.SelectCommand.CommandText = "SELECT id,checktime,c.sn,badgenumber , id FROM adms_db.checkinout c inner join adms_db.userinfo u on c.userid=u.userid where id > " & CInt(Tmpiclockfreq) & " "
            End If
        ElseIf ModulBut.ckCodeFingerSacanner.ToLower = "iclock(tiger)" Then
            If Tmpiclockfreq = "" Then
                ' Columns are aliased to id, checktime and badgenumber, so the loop below reads
                ' the same names whatever the source is.
                daCheckInOut.SelectCommand.CommandText = "SELECT ID_TimeInout as id,[ZFP_TimeInOut].[TimeInout] as checktime,zfp_person.PersonCardID as badgenumber,SN FROM [ZFP_TimeInOut] inner join zfp_person on [ZFP_TimeInOut].PersonCardID=zfp_person.PersonCardID inner join  ZFM_Machine on [ZFP_TimeInOut].MachID=ZFM_Machine.MachID "
            Else
                daCheckInOut.SelectCommand.CommandText = "SELECT ID_TimeInout as id,[ZFP_TimeInOut].[TimeInout] as checktime,zfp_person.PersonCardID as badgenumber,SN FROM [ZFP_TimeInOut] inner join zfp_person on [ZFP_TimeInOut].PersonCardID=zfp_person.PersonCardID inner join  ZFM_Machine on [ZFP_TimeInOut].MachID=ZFM_Machine.MachID where ID_TimeInout > " & CInt(Tmpiclockfreq) & " "
            End If
        Else
            If Tmpiclockfreq = "" Then
                daCheckInOut.SelectCommand.CommandText = "SELECT id,checktime,c.sn,badgenumber FROM checkinout c inner join userinfo u on c.userid=u.userid "
            Else
                daCheckInOut.SelectCommand.CommandText = "SELECT id,checktime,c.sn,badgenumber , id FROM checkinout c inner join userinfo u on c.userid=u.userid where id > " & CInt(Tmpiclockfreq) & " "
            End If
        End If
        ' Rows from the previous pull are cleared so they are not staged again.
        DTCheckInOut.Clear()
        Try
            daCheckInOut.Fill(DTCheckInOut)
        Catch ex As Exception
            ' After a failed fill the table is normally empty, so the check below ends the run and
            ' the watermark stays where it was.
            MsgBox("Connect Error" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' When nothing is new, the watermark and the registry value are left unchanged.
        If DTCheckInOut.Rows.Count = 0 Then Exit Sub
        Dim ckid(2) As Long
        ckid(0) = 0
        ckid(1) = 0
        ckid(2) = 0
        xgp1.Visible = True
        XtraProgressBar1.BarValue = 0
        ckid(0) = DTCheckInOut.Rows.Count()
        ' readAll has the same columns as TAP_TimeInOutTemp. Its primary key on ID_Card plus
        ' DateInOut makes Rows.Add reject a second punch for the same card in the same minute.
        Dim readAll As DataTable = New DataTable
        readAll.Columns.Add("ID_Card", GetType(String))
        readAll.Columns.Add("DateInOut", GetType(DateTime))
        readAll.Columns.Add("MachineNo", GetType(String))
        readAll.Columns.Add("AddMemo", GetType(String))
        readAll.Columns.Add("DateI", GetType(Date))
        With readAll
            .PrimaryKey = New DataColumn() _
            {readAll.Columns("ID_Card"), _
            readAll.Columns("DateInOut")}
        End With
        Dim ID_1 As DataRow
        Dim ID_2 As System.Data.DataRow
        Dim ckCardID As String
        Dim ckdatetime As DateTime
        Dim newMark As String = Tmpiclockfreq
        For Each ID_1 In DTCheckInOut.Rows
            ckdatetime = ID_1("checktime")
            ' Seconds are dropped, so 08:01:47 becomes 08:01:00, and two punches by one card in
            ' one minute fall on the same key.
            ckdatetime = New Date(ckdatetime.Year, ckdatetime.Month, ckdatetime.Day, ckdatetime.Hour, ckdatetime.Minute, 0)
            ckCardID = ID_1("badgenumber") & ""
            Try
                ' TypeProcess 138 keeps the last 8 characters of the badge and 122 keeps the last
                ' 7. For example, "0012345678" becomes "12345678" or "2345678". A shorter badge is
                ' kept whole.
                If LoginTime.TypeProcess = 138 Then
                    ckCardID = Microsoft.VisualBasic.Right(ckCardID, 8)
                ElseIf LoginTime.TypeProcess = 122 Then
                    ckCardID = Microsoft.VisualBasic.Right(ckCardID, 7)
                Else

                End If
            Catch ex As Exception
            End Try
            ID_2 = readAll.NewRow()
            ID_2("ID_Card") = ckCardID
            ID_2("DateInOut") = ckdatetime
            ID_2("MachineNo") = ""
            ' MachineNo is left empty, and the device serial number goes into AddMemo.
            ID_2("AddMemo") = ID_1("sn") & ""
            ID_2("DateI") = ckdatetime.Date
            ' newMark keeps the highest id read, and it becomes Tmpiclockfreq only after the
            ' insert succeeds. The next pull only asks for ids above it.
            If newMark = "" OrElse CLng(ID_1("id")) > CLng(newMark) Then newMark = ID_1("id") & ""
            Try
                ' A duplicate key is dropped silently, but its id has already moved newMark
                ' forward.
                readAll.Rows.Add(ID_2)
            Catch ex As Exception
            End Try
            ckid(1) = ckid(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.TextBegin = "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
        Next
        ' Rows leave the source database and go to SQL Server through ModulClass.sqlcon.
        Dim sqlconnect As New SqlConnection(ModulClass.sqlcon)
        Dim s As New SqlBulkCopy(sqlconnect)
        Try
        sqlconnect.Open()
        ' The staging table is emptied first, so it holds only this batch.
        Dim sqlcommand As New SqlCommand("truncate table TAP_TimeInOutTemp", sqlconnect)
        sqlcommand.ExecuteNonQuery()
        ' WriteToServer sends 1000 rows per batch.
        s.BatchSize = 1000
        s.NotifyAfter = 10000
        s.DestinationTableName = "TAP_TimeInOutTemp"
        ' Columns are mapped by name, so the column order in the staging table does not matter.
        s.ColumnMappings.Add("ID_Card", "ID_Card")
        s.ColumnMappings.Add("DateInOut", "DateInOut")
        s.ColumnMappings.Add("MachineNo", "MachineNo")
        s.ColumnMappings.Add("AddMemo", "AddMemo")
        s.ColumnMappings.Add("DateI", "DateI")
        s.WriteToServer(readAll)
        ' Only card/time pairs that are not already in TAP_TimeInOut are copied, with ID_SInOut
        ' set to 1 and StatusDel set to 0. Loading the same batch again therefore adds nothing.
        sqlcommand.CommandText = "INSERT into TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI) " _
        & "SELECT ID_Card,DateInOut,1,MachineNo,AddMemo,0,DateI FROM TAP_TimeInOutTemp " _
        & "WHERE not exists (select * from TAP_TimeInOut where TAP_TimeInOutTemp.ID_Card=TAP_TimeInOut.ID_Card and TAP_TimeInOutTemp.DateInOut = TAP_TimeInOut.DateInOut )"
        sqlcommand.ExecuteNonQuery()
        ' The watermark advances only after the truncate, the bulk copy and the insert have all
        ' succeeded.
        Tmpiclockfreq = newMark
        Catch ex As Exception
            ' On failure the run exits before the registry write, so the next pull starts again
            ' from the old watermark. The Finally block still closes the bulk copier and the
            ' connection.
            ListBox1.Items.Add("Connect Error " & ex.Message)
            xgp1.Visible = False
            Exit Sub
        Finally
            s.Close()
            sqlconnect.Close()
        End Try
        xgp1.Visible = False
        ' When ck_type_Registry is 0 the watermark goes under LocalMachine; any other value uses
        ' CurrentUser.
        If ckRegistry.ck_type_Registry = 0 Then
            rk = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\Tiger\HR")
        Else
            rk = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Tiger\HR")
        End If
        ' The watermark is stored so that a restart resumes from the last id loaded.
        rk.SetValue("ckProgramIclockfreq", "" & Tmpiclockfreq & "")
    End Sub

    ''' <summary>
    ''' On every tick this handler advances the auto-pull counter, caps the log list, updates the
    ''' status clock and checks the schedule.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ckTick As Integer
        Try
            ' Tmpiclockfreq1 is read as minutes, so 5 gives 300. If it is not numeric, ckTick
            ' stays 0 and a pull happens on every tick.
            ckTick = CInt(Tmpiclockfreq1) * 60 'เดี๋ยว มันบอกนาที
        Catch ex As Exception
        End Try
        Dim x As DateTime
        x = DateTime.Now
        If ModulBut.ckCodeFingerSacanner <> "" Then
            If Tmpiclock = "AUTO" Then
                tick = tick + 1
                ' The test is strict, so with ckTick 300 the pull runs on the 301st tick and the
                ' counter then restarts.
                If tick > ckTick Then
                    upMysql_Auto()
                    tick = 0
                End If
            End If
        End If
        ' The list is capped by clearing it completely once it holds more than 250 entries.
        If ListBox1.Items.Count > 250 Then
            ListBox1.Items.Clear()
        End If
        StatusBarPanel1.Text = Format(x, "HH:mm:ss")
        ' For P137_Wing the import runs on an interval, while processing runs at the listed times.
        If LoginTime.TypeProcess = EmName_VB.P137_Wing Then
            If ck1.Checked = True Then 'Import
                ' With Wingspan 30 and LastTime 08:00, the import runs on the first tick at or
                ' after 08:30. LastTime is set after the import ends, so the next interval counts
                ' from then.
                If DateDiff(DateInterval.Minute, LastTime, Now) >= Me.Wingspan Then
                    Timer1.Stop()
                    LoadTime_AutoWingSpan()
                    LastTime = Now
                End If
            End If
            If ck2.Checked = True Then 'Process
                ' InStr matches any TextBox1 text that contains the current HH:mm. For example,
                ' "07:30 19:30" matches at 07:30 and at 19:30.
                If InStr(TextBox1.Text, Format(x, "HH:mm")) > 0 Then
                    ' CKp lets only the first tick of a matching minute start a run. It resets
                    ' once a later tick falls outside any listed time.
                    If Not CKp Then
                        CKp = True
                        Timer1.Stop()
                        ListBox1.Items.Clear()
                        ListBox1.Items.Add("Time Start " & x)
                        P_Process()
                        Dim logShort As String
                        ' The log name combines the timestamp with a random number from 0 to 999,
                        ' which lowers the chance of two runs using the same name.
                        logShort = Application.StartupPath & "\LogFileBTProcessAuto\" + Format(x, "dd-MMM-yyyyhhmmss-") & rnd.Next(1000) & ".txt"
                        Try
                            If System.IO.File.Exists(logShort) Then
                                System.IO.File.Delete(logShort)
                            End If
                        Catch ex As Exception
                        End Try

                        ' FileShare.Read lets other programs open the log while it is being
                        ' written.
                        Dim file1 As New IO.FileStream(logShort, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
                        Dim wri As New IO.StreamWriter(file1)
                        For Each s As String In ListBox1.Items
                            wri.WriteLine(s & "")
                        Next
                        wri.Close()
                        file1.Close()
                    End If
                Else
                    CKp = False
                End If
            End If
        ElseIf LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            ' For P164_RaldaVan either checkbox triggers the run; the import runs before
            ' processing.
            If ck2.Checked = True Or ck1.Checked = True Then
                If InStr(TextBox1.Text, Format(x, "HH:mm")) > 0 Then
                    If Not CKp Then
                        CKp = True
                        Timer1.Stop()
                        ListBox1.Items.Clear()
                        ListBox1.Items.Add("Time Start " & x)
                        If ck1.Checked Then
                            LoadTime_AutoRaldavan()
                        End If
                        If ck2.Checked Then
                            P_Process()
                        End If
                        Dim logShort As String
                        logShort = Application.StartupPath & "\LogFileBTProcessAuto\" + Format(x, "dd-MMM-yyyyhhmmss-") & rnd.Next(1000) & ".txt"
                        Try
                            If System.IO.File.Exists(logShort) Then
                                System.IO.File.Delete(logShort)
                            End If
                        Catch ex As Exception
                        End Try

                        Dim file1 As New IO.FileStream(logShort, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
                        Dim wri As New IO.StreamWriter(file1)
                        For Each s As String In ListBox1.Items
                            wri.WriteLine(s & "")
                        Next
                        wri.Close()
                        file1.Close()
                    End If
                Else
                    CKp = False
                End If
            End If
        Else
            If ck2.Checked = True Or ck1.Checked = True Then
                If InStr(TextBox1.Text, Format(x, "HH:mm")) > 0 Then
                    If Not CKp Then
                        CKp = True
                        Timer1.Stop()
                        ListBox1.Items.Clear()
                        ListBox1.Items.Add("Time Start " & x)
                        ' Types 51 and 240 run their own imports before the general import and
                        ' processing steps; types 49 and 136 save or export afterwards.
                        If LoginTime.TypeProcess = 51 Then 'VelnoRio
                            Import_VelnoRio()
                        End If
                        If LoginTime.TypeProcess = 240 Then 'DorleTix
                            Import_Vi()
                        End If
                        If ck1.Checked Then 'Import
                            LoadTime_Auto()
                        End If
                        If ck2.Checked Then 'Process
                            P_Process()
                        End If
                        If LoginTime.TypeProcess = 49 Then 'Save DRADEZA
                            SaveDRADEZA()
                        End If
                        If LoginTime.TypeProcess = 136 Then
                            ExportCSV()
                        End If
                        Dim logShort As String
                        logShort = Application.StartupPath & "\LogFileBTProcessAuto\" + Format(System.DateTime.Now, "dd-MMM-yyyyhhmmss-") & rnd.Next(1000) & ".txt"
                        Try
                            If System.IO.File.Exists(logShort) Then
                                System.IO.File.Delete(logShort)
                            End If
                        Catch ex As Exception
                        End Try
                        ' In this branch a failure while writing the log is ignored instead of
                        ' leaving the tick handler.
                        Try
                            Dim file1 As New IO.FileStream(logShort, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
                            Dim wri As New IO.StreamWriter(file1)
                            For Each s As String In ListBox1.Items
                                wri.WriteLine(s & "")
                            Next
                            wri.Close()
                            file1.Close()
                        Catch ex As Exception
                        End Try
                    End If
                Else
                    CKp = False
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The folder path comes from TextBox3; an empty path does nothing. Each .txt file is loaded,
    ''' copied into BkupData and then deleted.
    ''' </summary>
    Public Sub Import_VelnoRio()
        Dim DirectoryName As String
        DirectoryName = TextBox3.Text.Trim
        If DirectoryName = "" Then
            Exit Sub
        End If
        Dim di As New IO.DirectoryInfo(DirectoryName) 'สร้างตัวแปรชื่อ di เก็บ object IO.DirectoryInfo(DirectoryName)
        Dim aryFi As IO.FileSystemInfo() 'สร้างตัวแปร ไฟล์ขึ้นมาเก็บ IO.FileSystemInfo
        Dim fi As IO.FileSystemInfo
        Try
            ' The backup folder is created before the existence check. The error when it already
            ' exists, or when the folder is missing, is ignored.
            MkDir(DirectoryName & "\BkupData")
        Catch ex As Exception
        End Try
        If Not di.Exists Then
            ListBox1.Items.Add("อ่าน " & DirectoryName & " ไม่เจอ    ")
            Exit Sub
        End If

        ' Only .txt files directly inside the folder are read; subfolders are not searched.
        aryFi = di.GetFileSystemInfos("*.txt")
        Dim ckrowCaption As String
        For Each fi In aryFi
            ckrowCaption = "อ่านไฟล์ " & fi.Name
            ListBox1.Items.Add(ckrowCaption)
            Try
                ' A file that fails to load is still backed up and deleted below.
                Load_FoodVelnoRio(fi.FullName)
            Catch ex As Exception
                ListBox1.Items.Add("ไม่ บันทึกได้")
                ListBox1.Items.Add("ไม่ บันทึกได้")
            End Try
            Try
                ' A backup with the same name is replaced by this file.
                System.IO.File.Copy(fi.FullName, DirectoryName & "\BkupData\" & fi.Name, True)
            Catch ex As Exception
            End Try
            Try
                ' Deleting the file keeps the next run from loading it again. If the delete fails,
                ' that is logged and the file will be read again next time.
                Kill(fi.FullName)
            Catch ex As Exception
                ListBox1.Items.Add("ไม่สามารถลบ " & fi.Name & "  ได้")
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Parses each fixed-width line into a person, a time and an amount, and inserts it into
    ''' tmpFandT_Food. ArrC(1) counts inserted lines, ArrC(2) rejected lines and ArrC(3) lines read,
    ''' while strB collects the rejected lines.
    ''' </summary>
    Public Sub Load_FoodVelnoRio(FName As String)
        Dim strB As New System.Text.StringBuilder
        Dim ArrR(11) As String
        Dim ArrT(10) As String
        Dim ArrC(3) As Integer
        Dim ArrA(2) As String
        Dim ArrB(2) As String
        Dim ckid(2) As Long
        ckid(0) = 0
        ckid(1) = 0
        ckid(2) = 0
        XtraProgressBar1.BarValue = 0
        ArrC(1) = 0
        ArrC(2) = 0
        ArrC(3) = 0
        If FName = "" Then
            Exit Sub
        End If
        ' The file is opened outside the Try, so an open failure goes to the caller.
        Dim fs As New System.IO.FileStream(FName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim sr As New System.IO.StreamReader(fs)
        Try
        Dim tmp As Double

        Dim strRd As DateTime
        ' The progress denominator starts as the file length in bytes.
        ckid(0) = sr.BaseStream.Length
        xgp1.Visible = True
        xgp2.Visible = True
        Dim tmpstrLine As String
        Dim CKCardID As Integer

        ArrT(1) = ""
        ArrT(2) = ""
        ArrT(3) = ""
        CKCardID = 0
        While sr.Peek > -1
            Dim strLine As String
            ArrC(3) = ArrC(3) + 1
            ' Forty spaces are padded onto each line so the Substring calls below cannot run past
            ' a short line; a 10-character line becomes 50 characters.
            strLine = sr.ReadLine & "                                        "
            ' Blank lines jump past the progress update as well as the insert.
            If Trim(strLine & "") = "" Then
                GoTo skipLine3
            End If
            ' Characters 18 to 27, counting from zero, form the code looked up in
            ' TAP_DataTime.VelnoRio_Food; it is then replaced by the matching PersonID.
            ArrR(1) = strLine.Substring(18, 10)
            Try
                ds_Table.Tables("ckdataemp").Clear()
                Reset()
            Catch ex As Exception
            End Try
            ' Single quotes in the code are doubled before it is placed into the SQL text.
            sqlStr = "SELECT PersonID FROM  TAP_DataTime  Where VelnoRio_Food= '" & Replace(ArrR(1), "'", "''") & "'"
            da_Table.GetDataset(ds_Table, sqlStr, "ckdataemp", False)
            If ds_Table.Tables("ckdataemp").Rows.Count > 0 Then
                ArrR(1) = ds_Table.Tables("ckdataemp").Rows(0).Item("PersonID")
            Else
                ' A code with no matching person is counted as rejected, and the line is kept with
                ' a note.
                ArrC(2) = ArrC(2) + 1
                strB.AppendLine(strLine & "- ไม่พบว่ามีบัตรนี้ในฐานข้อมูล")
                GoTo skipLine1
            End If
            ' The layout is: characters 2 to 5 the year, 6 to 7 the month, 8 to 9 the day, 10 to
            ' 11 the hour, 12 to 13 the minute, and 14 to 17 the amount.
            ArrR(2) = strLine.Substring(2, 4)
            ArrR(3) = strLine.Substring(6, 2)
            ArrR(4) = strLine.Substring(8, 2)
            ArrR(5) = strLine.Substring(10, 2)
            ArrR(6) = strLine.Substring(12, 2)
            ArrR(11) = strLine.Substring(14, 4)
            ' Consecutive lines for the same person, hour and minute get seconds 0, 1, 2 and so
            ' on. Three lines for one person at 12:05 become 12:05:00, 12:05:01 and 12:05:02. The
            ' date is not compared.
            If Trim(ArrT(1)) = Trim(ArrR(1)) And Trim(ArrT(2)) = Trim(ArrR(5)) And Trim(ArrT(3)) = Trim(ArrR(6)) Then
                CKCardID = CKCardID + 1
            Else
                ArrT(1) = ArrR(1)
                ArrT(2) = ArrR(5)
                ArrT(3) = ArrR(6)
                CKCardID = 0
            End If
            strRd = New Date(ArrR(2), ArrR(3), ArrR(4), ArrR(5), ArrR(6), CKCardID)
            Try
                ds_Table.Tables("tmpFandT_Food").Clear()
                Reset()
            Catch ex As Exception
            End Try
            Try


                ' A line is skipped when that person already has a row at exactly that time.
                sqlStr = "SELECT * FROM  tmpFandT_Food  Where PersonID= '" & Replace(ArrR(1), "'", "''") & "' and  Date_='" & ConvertDateTime(strRd) & "'"
                da_Table.GetDataset(ds_Table, sqlStr, "tmpFandT_Food", False)
                If ds_Table.Tables("tmpFandT_Food").Rows.Count > 0 Then
                Else
                    ' Each insert runs in its own transaction, with its values bound to the
                    ' positional ? placeholders.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO tmpFandT_Food(PersonID,Date_,Food_) " & _
                             "VALUES(?,?,?)"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.sqlParameter_Value("@p1", "NM", ArrR(1))
                    cExecute.sqlParameter_Value("@p2", "D", strRd)
                    ' Val turns the four-character amount into a number, so "0045" gives 45.
                    cExecute.sqlParameter_Value("@p3", "F", Val(ArrR(11)))

                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                    ArrC(1) = ArrC(1) + 1
                End If
            Catch ex As Exception
                ' Any failure rolls back the insert; the line is counted as rejected and kept with
                ' a note.
                cExecute.Rollback()
                ArrC(2) = ArrC(2) + 1
                strB.AppendLine(strLine & "- มีข้อมูลแล้ว")
            End Try
skipLine1:

            ' Progress adds each padded line's length and takes 2 from the total for the line
            ' break. For a 1000-byte file, the first 50-character line gives Int(50 / 998 * 100) =
            ' 5.
            ckid(1) = ckid(1) + strLine.Length
            ckid(0) = ckid(0) - 2
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int((CDbl(ckid(1)) / CDbl(ckid(0))) * 100)
                XtraProgressBar1.BarPerformStep(False)
            Else
                XtraProgressBar1.BarValue = 100
            End If
            ' DoEvents keeps the form responsive while a long file is read.
            Application.DoEvents()
skipLine3:

        End While
        xgp1.Visible = False
        xgp2.Visible = False
        Finally
        sr.Close()
        fs.Close()
        End Try
        ' A summary is written only when at least one line was rejected. The counts are placed
        ' into the SQL as integers, while the file name and the rejected lines are passed as
        ' parameters.
        If strB.Length > 0 Then
            Dim conect = New SqlConnection(ModulClass.sqlcon)
            conect.Open()
            Dim tmpcmd As SqlCommand
            tmpcmd = New SqlCommand("", conect)
            tmpcmd.CommandText = "INSERT into TMP_LoadFileAuto(File_,RCont,ECont,SCont,Memo_) " & _
                   "Values(@File_," & ArrC(3) & "," & ArrC(2) & "," & ArrC(1) & "," & _
                   "@Memo_) "
            tmpcmd.Parameters.AddWithValue("@File_", FName)
            tmpcmd.Parameters.AddWithValue("@Memo_", strB.ToString)
            tmpcmd.ExecuteNonQuery()
            conect.Close()
        End If
    End Sub

End Class
