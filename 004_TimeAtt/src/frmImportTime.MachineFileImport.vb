' Imports a fixed-column text file from a time clock into the attendance tables. Button1_Click
' first runs CkPosition, which turns the form's start and end column boxes into the shared offset
' fields t1..t9 and l1..l9. ConVTime then cuts each line into the shared Tmp fields, with ckMonth
' and ckYear normalising month and year. Rows are gathered in a DataTable keyed on card and time,
' bulk-copied into a staging table and merged into TAP_TimeInOut. Data_SaveTime2 writes single
' records straight to TAM_Mission_TimeINOUT, and lines that fail are logged to importError.txt.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data

Partial Public Class frmImportTime
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' For process type P164_RaldaVan with machine name "FM", LoadFimeRaldavan handles the
        ' whole import and none of the column-position logic below runs.
        If LoginTime.TypeProcess = EmName_VB.P164_RaldaVan Then
            If txt_Name_Machine.Text = "FM" Then
                LoadFimeRaldavan()
                Exit Sub
            End If
        End If
        ' Every offset that ConVTime uses comes from CkPosition, so the import stops here if a
        ' required pair of column boxes is empty.
        If CkPosition() = False Then
            MessageBox.Show(TMsg.ตรวจสอบการตั้งค่าตำแหน่งของข้อมูลก่อน, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If
        Dim N0_ As Double
        Dim myPercent As Long() = New Long(2) {0, 0, 0}
        XtraProgressBar1.BarValue = 0
        ' Turning on ckbreak makes Data_SaveTime2 show each record it saves in a Yes/No box until
        ' the user answers No.
        If CheckBox1.Checked = True Then ckbreak = True

        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If Not Trim(txt_Path_File.Text) = "" Then
            OpenFileDialog1.InitialDirectory = Trim(txt_Path_File.Text)
        Else
            OpenFileDialog1.InitialDirectory = "c:\"
        End If


        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' ckTE and ckTh bracket the import work that follows.
            ckTE()
            Dim watch As Stopwatch = New Stopwatch
            watch.Start()

            Dim fs As FileStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim sRead As StreamReader = New StreamReader(fs)
            Dim fsError As FileStream = Nothing
            Dim swError As StreamWriter = Nothing
            Try

            ' The error log is recreated empty on each run, so after the loop its length shows
            ' whether any line failed.
            fsError = New FileStream(Application.StartupPath & "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            swError = New StreamWriter(fsError)

            N0_ = 1
            myPercent(0) = sRead.BaseStream.Length
            XtraProgressBar1.TextBegin = "Read Text File "
            xgp1.Visible = True
            xgp2.Visible = True

            Dim ds_tb_Data As New DataTable

            ds_tb_Data.Columns.Add("ID_Card", GetType(String))
            ds_tb_Data.Columns.Add("DateInOut", GetType(DateTime))
            ds_tb_Data.Columns.Add("MachineNo", GetType(String))
            ds_tb_Data.Columns.Add("AddMemo", GetType(String))
            ds_tb_Data.Columns.Add("DateI", GetType(DateTime))
            ' The key on card plus time makes a second line with the same pair throw in Rows.Add,
            ' and that exception is swallowed, so only the first occurrence is kept.
            ds_tb_Data.PrimaryKey = {ds_tb_Data.Columns("ID_Card"), ds_tb_Data.Columns("DateInOut")}

            ' The array is used only for the pass count and the progress total.
            Dim lines() As String = File.ReadAllLines(OpenFileDialog1.FileName)
            Dim TotalRowsInFile = lines.Count
            For Each StrTmp As String In lines
                ' The text handled on each pass comes from sRead, which reads the same file in
                ' step with the array.
                StrTmp = sRead.ReadLine
                ' For type 162 leading blanks are stripped, so the configured columns count from
                ' the first non-blank character.
                If LoginTime.TypeProcess = 162 Then
                    StrTmp = StrTmp.TrimStart
                End If
                If Not StrTmp.Trim = "" Then
                    ' ConVTime returns True on failure, and the log line carries its line number
                    ' N0_, which starts at 1.
                    If ConVTime(StrTmp) = True Then 'เวลาที่ Conver เสีย
                        swError.WriteLine(N0_ & " " & StrTmp & " Conver time Error")
                    Else
                        ' For types 45 and 76 the first character of the card field is a flag
                        ' moved into TmpMemo. With a flag of 1 the record is staged for bulk
                        ' import; any other flag saves it at once through Data_SaveTime2. For
                        ' example "1A123" gives memo "1" and card "A123".
                        If LoginTime.TypeProcess = 45 Or LoginTime.TypeProcess = 76 Then
                            TmpMemo = TmpIC_Cadr.Substring(0, 1)
                            TmpIC_Cadr = TmpIC_Cadr.Substring(1, TmpIC_Cadr.Length - 1)
                            If Val("" & TmpMemo & "") = 1 Then
                                Dim dtrTmp As DataRow
                                dtrTmp = ds_tb_Data.NewRow
                                dtrTmp("ID_Card") = TmpIC_Cadr
                                dtrTmp("DateInOut") = TmpDateTime
                                dtrTmp("MachineNo") = TmpManchineNo
                                dtrTmp("AddMemo") = TmpMemo
                                dtrTmp("DateI") = TmpDateTime.Date
                                Try
                                    ds_tb_Data.Rows.Add(dtrTmp)
                                Catch ex As Exception
                                End Try
                            Else
                                ' Data_SaveTime2 returns True only when its insert failed, and an
                                ' existing duplicate is not logged.
                                If Data_SaveTime2() = True Then
                                    swError.WriteLine(N0_ & " " & StrTmp)
                                End If
                            End If
                        Else
                            ' Type 240 left-pads the card to six characters and keeps only the
                            ' last six: "123" becomes "00000123", then "000123".
                            If LoginTime.TypeProcess = 240 Then
                                TmpIC_Cadr = "00000" & TmpIC_Cadr
                                TmpIC_Cadr = TmpIC_Cadr.Substring(TmpIC_Cadr.Length - 6, 6)
                            End If
                            Dim dtrTmp As DataRow
                            dtrTmp = ds_tb_Data.NewRow
                            dtrTmp("ID_Card") = TmpIC_Cadr
                            dtrTmp("DateInOut") = TmpDateTime
                            dtrTmp("MachineNo") = TmpManchineNo
                            dtrTmp("AddMemo") = TmpMemo
                            dtrTmp("DateI") = TmpDateTime.Date
                            Try
                                ds_tb_Data.Rows.Add(dtrTmp)
                            Catch ex As Exception
                            End Try
                        End If

                    End If
                End If
                N0_ += 1

                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If N0_ Mod 300 = 0 Then
                        XtraProgressBar1.BarValue = (N0_ / TotalRowsInFile) * 100
                    End If
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ' Lets the form repaint and the bar move while this long loop runs on the UI
                ' thread.
                Application.DoEvents()
            Next
            XtraProgressBar1.BarValue = 100

            Using connection As New SqlConnection(sqlcon)
            connection.Open()

            ' The staging table is emptied first, so it holds only this file's rows when the merge
            ' runs.
            Dim command As SqlCommand = New SqlCommand("truncate table TAP_TimeInOutTemp", connection)
            command.ExecuteNonQuery()

            Dim bulkCopy = New SqlBulkCopy(connection)
            bulkCopy.BatchSize = 1000
            bulkCopy.NotifyAfter = 10000
            bulkCopy.DestinationTableName = "TAP_TimeInOutTemp"
            bulkCopy.ColumnMappings.Add("ID_Card", "ID_Card")
            bulkCopy.ColumnMappings.Add("DateInOut", "DateInOut")
            bulkCopy.ColumnMappings.Add("MachineNo", "MachineNo")
            bulkCopy.ColumnMappings.Add("AddMemo", "AddMemo")
            bulkCopy.ColumnMappings.Add("DateI", "DateI")
            ' Sends the whole DataTable to the staging table in batches of 1000 rows.
            bulkCopy.WriteToServer(ds_tb_Data)
            bulkCopy.Close()

            Dim txtUserChange As String = "Import-" & LoginTime.L_User & "," & Now
            ' Only staged rows whose card and time are not already in TAP_TimeInOut are inserted.
            ' ID_SInOut is fixed at 1, StatusDel at 0, and UserChange becomes "Import-" plus the
            ' user and the current time, so importing the same file again adds nothing.
            command.CommandText = "INSERT into TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI,UserChange) SELECT ID_Card,DateInOut,1,MachineNo,AddMemo,0,DateI " & " , @UserChange as UserChange   " & _
                   " FROM TAP_TimeInOutTemp WHERE not exists (select * from TAP_TimeInOut where TAP_TimeInOutTemp.ID_Card=TAP_TimeInOut.ID_Card and TAP_TimeInOutTemp.DateInOut = TAP_TimeInOut.DateInOut )"
            command.Parameters.AddWithValue("@UserChange", txtUserChange)
            command.ExecuteNonQuery()

            connection.Close()
            End Using
            watch.Stop()
            ckTh()

            ' The log entry records the imported file name as the old value and an empty new
            ' value.
            Old_DaTA = OpenFileDialog1.FileName
            New_DaTA = ""
            ModulLogFile.UpdateLogfile("Import TimeIN-OUT", Old_DaTA, New_DaTA, "")

            MessageBox.Show(TMsg.เสร็จเรียบร้อย & vbCr & " Totoal Time = " & watch.Elapsed.TotalSeconds & "  Second", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

            xgp1.Visible = False
            xgp2.Visible = False
            Finally
            ' The writers and readers are closed in Finally so that the files are released even if
            ' parsing or the database step throws.
            If swError IsNot Nothing Then swError.Close()
            If fsError IsNot Nothing Then fsError.Close()
            sRead.Close()
            fs.Close()
            End Try

            Dim fInfo As New FileInfo(Application.StartupPath & "\TmpFileTime\importError.txt")
            ' Notepad opens the error log only when at least one line was written to it.
            If fInfo.Length > 0 Then
                Process.Start("notepad.exe", Application.StartupPath & "\TmpFileTime\importError.txt")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Cuts one line of the machine file at the positions CkPosition set: the card from column t1 to
    ''' column l1 as typed, the other fields from their zero-based start t for l characters (year,
    ''' machine number and memo only when given). Returns True when the line gives no valid date and time.
    ''' </summary>
    Function ConVTime(ByVal str As String) As Boolean
        Try
            ' Mid is one-based and t1 and l1 are the raw start and end columns, so start 1 and end
            ' 8 take eight characters.
            TmpIC_Cadr = Mid(str, t1, l1 - t1 + 1).Trim
            ' When no year columns are set, l2 is not above zero, Tdate(1) becomes empty and
            ' ckYear later supplies the current year.
            Tdate(1) = If(l2 > 0, str.Substring(t2, l2).Trim, "")
            Tdate(2) = str.Substring(t3, l3).Trim
            ' ckMonth must run before the DateTime is built, because it turns a three-letter month
            ' name into its two-digit number.
            ckMonth()
            Tdate(3) = str.Substring(t4, l4).Trim
            Tdate(4) = str.Substring(t5, l5).Trim
            Tdate(5) = str.Substring(t6, l6).Trim
            TmpManchineNo = If(l8 > 0, str.Substring(t8, l8).Trim, "")
            TmpMemo = If(l9 > 0, str.Substring(t9, l9).Trim, "")
            ' An empty or non-numeric part makes CInt throw, and an impossible date makes the
            ' constructor throw; either way the Catch returns True.
            TmpDateTime = New DateTime(ckYear(Tdate(1)), CInt(Tdate(2)), CInt(Tdate(3)), CInt(Tdate(4)), CInt(Tdate(5)), 0)
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Machine families the import screen treats apart. The numbers the installations store for them
    ''' are not in the sources; each member holds a value no LoginTime.TypeProcess takes, so its branch
    ''' stays off until the real number is written here.
    ''' </summary>
    Private Enum TypeMachine
        FingerScult = -101
        KeepTime = -102
        FromPanaRoBot = -103
        MTM100 = -104
    End Enum

    ''' <summary>
    ''' Returns True when the card, day, month, hour and minute pairs are all filled. The year,
    ''' machine number and memo pairs are optional, and when left blank their fields keep the values
    ''' they already had.
    ''' </summary>
    Function CkPosition() As Boolean
        CkPosition = False

        If Not Trim(txt_S_IDCard.Text) = "" And Not Trim(txt_E_IDCard.Text) = "" Then
            t1 = Val("" & Trim(txt_S_IDCard.Text) & "")
            l1 = Val("" & Trim(txt_E_IDCard.Text) & "")
        Else : Exit Function
        End If

        If Not Trim(txt_S_Date.Text) = "" And Not Trim(txt_E_Date.Text) = "" Then
            ' Converts one-based start and end columns into a zero-based start and a length for
            ' Substring. For start 5 and end 6, t4 is 4 and l4 is 2.
            t4 = Val("" & Trim(txt_S_Date.Text) & "") - 1
            l4 = Val("" & Trim(txt_E_Date.Text) & "") - t4
        Else : Exit Function
        End If

        If Not Trim(txt_S_Month.Text) = "" And Not Trim(txt_E_Month.Text) = "" Then
            t3 = Val("" & Trim(txt_S_Month.Text) & "") - 1
            l3 = Val("" & Trim(txt_E_Month.Text) & "") - t3
        Else : Exit Function
        End If

        ' A year box holding "0" counts as not set, the same as an empty one.
        If Not Trim(txt_S_Year.Text) = "" And Not Trim(txt_E_Year.Text) = "" And Not Trim(txt_S_Year.Text) = "0" And Not Trim(txt_E_Year.Text) = "0" Then
            t2 = Val("" & Trim(txt_S_Year.Text) & "") - 1
            l2 = Val("" & Trim(txt_E_Year.Text) & "") - t2
        Else

        End If

        If Not Trim(txt_S_Hour.Text) = "" And Not Trim(txt_E_Hour.Text) = "" Then
            t5 = Val("" & Trim(txt_S_Hour.Text) & "") - 1
            l5 = Val("" & Trim(txt_E_Hour.Text) & "") - t5
        Else : Exit Function
        End If

        If Not Trim(txt_S_Minute.Text) = "" And Not Trim(txt_E_Minute.Text) = "" Then
            t6 = Val("" & Trim(txt_S_Minute.Text) & "") - 1
            l6 = Val("" & Trim(txt_E_Minute.Text) & "") - t6
        Else : Exit Function
        End If

        If Not Trim(txt_S_MavhineNo.Text) = "" And Not Trim(txt_E_MavhineNo.Text) = "" Then
            t8 = Val("" & Trim(txt_S_MavhineNo.Text) & "") - 1
            l8 = Val("" & Trim(txt_E_MavhineNo.Text) & "") - t8
        End If

        If Not Trim(txt_S_AddMemo.Text) = "" And Not Trim(txt_E_AddMemo.Text) = "" Then
            t9 = Val("" & Trim(txt_S_AddMemo.Text) & "") - 1
            l9 = Val("" & Trim(txt_E_AddMemo.Text) & "") - t9
        End If
        CkPosition = True
    End Function
    ''' <summary>
    ''' Turns the year text into a Gregorian year. Longer text above 2500 loses 543, so "2567" gives
    ''' 2024, and other long text is kept as typed, so "2024" stays 2024. Two-digit text above 40
    ''' gives value − 43 + 2000, so "67" gives 2024; otherwise 2000 is added, so "24" gives 2024.
    ''' </summary>
    Private Function ckYear(ByVal xYear As String) As Integer
        If xYear = "" Then
            Return Now.Year
        Else
            ckYear = CInt(xYear)
            If xYear.Length > 2 Then
                If ckYear > 2500 Then
                    Return ckYear - 543
                End If
            Else
                If ckYear > 40 Then
                    Return ckYear - 43 + 2000
                Else
                    Return ckYear + 2000
                End If
            End If
        End If
    End Function
    Public Sub ckMonth()
        If Not Tdate(2) = "" Then
            ' Length minus two picks the case: two characters are kept as they are, three are
            ' matched as an English month name, and any other length, including a single digit
            ' such as "5", is cleared so that CInt fails in ConVTime.
            Select Case Len(Tdate(2)) - 2
                Case 0
                Case 1
                    Select Case Tdate(2).ToUpper
                        Case "JAN" : Tdate(2) = "01"
                        Case "FEB" : Tdate(2) = "02"
                        Case "MAR" : Tdate(2) = "03"
                        Case "APR" : Tdate(2) = "04"
                        Case "MAY" : Tdate(2) = "05"
                        Case "JUN" : Tdate(2) = "06"
                        Case "JUL" : Tdate(2) = "07"
                        Case "AUG" : Tdate(2) = "08"
                        Case "SEP" : Tdate(2) = "09"
                        Case "OCT" : Tdate(2) = "10"
                        Case "NOV" : Tdate(2) = "11"
                        Case "DEC" : Tdate(2) = "12"
                        Case Else : Tdate(2) = ""
                    End Select
                Case Else : Tdate(2) = ""
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Saves the current Tmp record into TAM_Mission_TimeINOUT unless an undeleted row with the
    ''' same card and time already exists. It returns True only when the lookup or insert threw.
    ''' </summary>
    Function Data_SaveTime2() As Boolean
        If ckbreak = True Then
            sqlStr = " -- Data -- "
            sqlStr &= vbCr & "รหัส:= " & TmpIC_Cadr
            sqlStr &= vbCr & "วันที่/เวลา:= " & TmpDateTime
            sqlStr &= vbCr & "เครื่อง:= " & TmpManchineNo
            sqlStr &= vbCr & "หมายเหตุ:= " & TmpMemo

            sqlStr &= vbCr & "วันที่:= " & TmpDateTime.Date
            If MessageBox.Show(sqlStr, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                ckbreak = False
            End If
        End If

        Try
            ' The CkData table may not exist before the first query, so the exception from
            ' clearing it is ignored.
            ds_Tmp.Tables("CkData").Clear()
        Catch ex As Exception
        End Try
        Data_SaveTime2 = False
        Try
            sqlStr = "SELECT   TAM_Mission_TimeINOUT.ID_Card" & _
                    " FROM  TAM_Mission_TimeINOUT " & _
                    " Where  TAM_Mission_TimeINOUT.ID_Card='" & Replace("" & TmpIC_Cadr, "'", "''") & "'" & _
                    " and  TAM_Mission_TimeINOUT.DateInOut='" & ConvertDateTime(TmpDateTime) & "'" & _
                    " and  TAM_Mission_TimeINOUT.StatusDel = 0 "
            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData", False)
            If ds_Tmp.Tables("CkData").Rows.Count > 0 Then
                ' A duplicate leaves the return value False, so the caller does not log it as an
                ' error.
                Exit Function
            End If

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAM_Mission_TimeINOUT(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI)"
            cmdsqlStr &= " VALUES(?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            ' One type code per "?" placeholder, in the order the parameters are added below.
            cExecute.sqlParameter("NV;D;I;NV;NV;B;D")
            cExecute.parameter("@p1", TmpIC_Cadr)
            cExecute.parameter("@p2", TmpDateTime)
            cExecute.parameter("@p3", 1)
            cExecute.parameter("@p4", TmpManchineNo)
            cExecute.parameter("@p5", TmpMemo)
            cExecute.parameter("@p6", 0)
            cExecute.parameter("@p7", TmpDateTime.Date)
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            Data_SaveTime2 = True
            ' A failure rolls back the single-row transaction before the caller logs the line.
            cExecute.Rollback()
        End Try
    End Function
    ''' <summary>
    ''' Does the same check and insert as Data_SaveTime2 but against TAP_TimeInOut, and its
    ''' duplicate lookup ignores StatusDel.
    ''' </summary>
    Function Data_SaveTime() As Boolean
        Data_SaveTime = False
        If ckbreak = True Then
            sqlStr = " -- Data -- "
            sqlStr &= vbCr & "รหัส:= " & TmpIC_Cadr
            sqlStr &= vbCr & "วันที่/เวลา:= " & TmpDateTime
            sqlStr &= vbCr & "เครื่อง:= " & TmpManchineNo
            sqlStr &= vbCr & "หมายเหตุ:= " & TmpMemo

            sqlStr &= vbCr & "วันที่:= " & TmpDateTime.Date
            If MessageBox.Show(sqlStr, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                ckbreak = False
            End If
        End If

        Try
            Try
                ds_Tmp.Tables("CkData").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT TAP_TimeInOut.ID_Card" & _
                                  " FROM TAP_TimeInOut" & _
                                  " Where TAP_TimeInOut.ID_Card='" & Replace("" & TmpIC_Cadr, "'", "''") & "'" & _
                                  " and TAP_TimeInOut.DateInOut='" & ConvertDateTime(TmpDateTime) & "'" & _
                                  " "

            da_Tmp.GetDataset(ds_Tmp, sqlStr, "CkData", False)
            If ds_Tmp.Tables("CkData").Rows.Count > 0 Then
                Exit Function
            End If

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " INSERT INTO TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI)"
            cmdsqlStr &= " VALUES(?,?,?,?,?,?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.sqlParameter("NV;D;I;NV;NV;B;D")
            cExecute.parameter("@p1", TmpIC_Cadr)
            cExecute.parameter("@p2", TmpDateTime)
            cExecute.parameter("@p3", 1)
            cExecute.parameter("@p4", TmpManchineNo)
            cExecute.parameter("@p5", TmpMemo)
            cExecute.parameter("@p6", 0)
            cExecute.parameter("@p7", TmpDateTime.Date)

            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            Data_SaveTime = True
            cExecute.Rollback()
        End Try

    End Function

End Class
