''' <summary>
''' Imports leave records from comma-separated text files into TAP_LeaveForm, either from one file
''' picked by the user or from every file in a configured folder in batch mode. LoadConfig must run
''' before any import: it reads the import folder from TAM_ConfigKIM and loads TAM_Leave into
''' ds_Table, which CkIDLeave filters to turn a leave name into its ID. ImportLeave maps each line's
''' person code to a PersoniD and checks for an existing leave with the same person, type and date.
''' It then inserts the leave, marks the existing one deleted, or writes the line to a log. The log
''' path is kept in ErrorFile so the click handler can open the log in Notepad when it is not empty,
''' and ds_Table with da_Table is shared by all these methods, reusing the tables "ID" and "ckleave"
''' for every line.
''' </summary>
Public Class FrmLoadLeaveExcelMicro
    Private ds_Table As DataSet = New DataSet
    Dim da_Table As Mydata = New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Set from TAM_ConfigKIM; it keeps its previous value when no config row exists, and is used
    ''' as both the dialog start folder and the batch folder.
    ''' </summary>
    Dim PathImportLeave As String
    ''' <summary>
    ''' Each ImportLeave call assigns a new path here; Button2_Click reads it after the import to
    ''' decide whether to show the log.
    ''' </summary>
    Dim ErrorFile As String
    Sub LoadConfig()
        Dim daConfig As Mydata, dsConfig As DataSet
        dsConfig = New DataSet
        daConfig = New Mydata(adoConn, "", "")

        ' Replaced on every call, so each LoadConfig starts from an empty set of tables.
        ds_Table = New DataSet
        da_Table = New Mydata(adoConn, "", "")

        sqlStr = " SELECT * FROM TAM_ConfigKIM  Where IDcompany=1"
        daConfig.GetDataset(dsConfig, sqlStr, "TAM_ConfigKIM", False)
        If (dsConfig.Tables("TAM_ConfigKIM").Rows.Count > 0) Then
            ' Appending "" turns a DBNull column into an empty string instead of failing the
            ' assignment.
            PathImportLeave = dsConfig.Tables("TAM_ConfigKIM").Rows(0).Item("PathImportLeave") & ""
        End If
        Try
            ' MkDir throws when the folder already exists, so the empty Catch lets repeat runs
            ' carry on.
            MkDir(Application.StartupPath & "\tmpImportLeave")
        Catch ex As Exception

        End Try
        Try
            ds_Table.Tables("TAM_Leave").Clear()
        Catch ex As Exception

        End Try
        sqlStr = "SELECT * FROM   TAM_Leave"
        ' The whole table is loaded once so that CkIDLeave can filter it in memory for every line.
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_Leave", False)
    End Sub
    Private Sub FrmLoadLeaveExcel_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LoadConfig()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        OpenFileDialog1.Filter = "Text File|*.CSV|All File|*.*"
        OpenFileDialog1.InitialDirectory = PathImportLeave
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ImportLeave(OpenFileDialog1.FileName)
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The log is created before the input is read, so a length of 0 means no line was
            ' rejected or failed.
            Dim fi As New System.IO.FileInfo(ErrorFile)
            If fi.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", ErrorFile)
            End If
        End If
    End Sub
    Sub ImportLeave(FileN As String)
        Dim OpenDirect As String
        Dim dsTemp As DataSet, TotFound As Double = 0
        Dim myImportFile As System.IO.FileStream = Nothing
        Dim mySr As System.IO.StreamReader = Nothing
        Dim mySrError As System.IO.FileStream
        Dim mySw As System.IO.StreamWriter

        Dim arrTot() As Int64
        Dim txtTmp As String
        '-------------------- ส่วนประกาศค่า ---------
        Dim DateS, DateE, ApprDate As Date
        Dim Leave_TimeS(2), Leave_TimeE(2), Leave_TimeTotal, Leave_Memo, Description As String

        Dim intTmp As Integer
        Dim LineRun As Integer
        Dim TypeSick As Integer
        Dim UserNameImp As String
        Dim DataArray() As String ' แยกค่าข้อมูลในแต่ละบรรทัด
        Dim IDPermit As Integer
        dsTemp = New DataSet

        UserNameImp = Format(Now, "ddMMyyHH:mm") & ""
        ' Created before the input file is opened, so the log exists even when opening the input
        ' fails; FileMode.Create truncates a file of the same name.
        ErrorFile = Application.StartupPath & "\tmpImportLeave\" & Format(Now, "ddMMyyyy-HHmmsstt") & ".txt"
        mySrError = New System.IO.FileStream(ErrorFile, IO.FileMode.Create _
                                 , IO.FileAccess.Write, IO.FileShare.Read)
        mySw = New System.IO.StreamWriter(mySrError)
        Try
        myImportFile = New System.IO.FileStream(FileN, IO.FileMode.Open _
                                 , IO.FileAccess.Read)
        mySr = New System.IO.StreamReader(myImportFile, System.Text.Encoding.Default)

        ReDim arrTot(2)
        arrTot(0) = 0
        arrTot(1) = 0
        arrTot(2) = 0

        XtraProgressBar1.BarValue = 0
        ' arrTot(0) starts as the input size in bytes and arrTot(1) counts characters read;
        ' together they drive the progress bar.
        arrTot(0) = mySr.BaseStream.Length

        XtraProgressBar1.TextBegin = "Read Excel File "
        xgp1.Visible = True
        xgp2.Visible = True
        LineRun = 1
        TotFound = 1
        Do While mySr.Peek > -1

            txtTmp = mySr.ReadLine
            Leave_TimeTotal = ""
            Description = ""
            Leave_Memo = ""
            If Trim(txtTmp & "") = "" Then

            Else
                ' Padding with 16 commas makes Split return at least 17 fields, so indexes 0 to 6
                ' exist even on short lines; "A001,x" gives 18 fields. Columns used: 0 person
                ' code, 1 approve date, 2 leave date, 3 leave name, 5 total, 6 approve memo.
                txtTmp = txtTmp & ",,,,,,,,,,,,,,,,"
                DataArray = txtTmp.Split(",")
                Try
                    ds_Table.Tables("ID").Clear()
                    Reset()
                Catch ex As Exception

                End Try

                Try
                    ' Only persons with Resignstatus=1 and chkDeletePerson=1 match, single quotes
                    ' in the code are doubled, and the first returned row is used.
                    sqlStr = "SELECT PersoniD FROM PNT_Person Where PersonCode='" & Replace(DataArray(0).Trim, "'", "''") & "' and  PNT_Person.Resignstatus=1 and PNT_Person.chkDeletePerson=1  "
                    da_Table.GetDataset(ds_Table, sqlStr, "ID", False)
                    If ds_Table.Tables("ID").Rows.Count > 0 Then
                        IDPermit = ds_Table.Tables("ID").Rows(0).Item("PersoniD")
                    Else
                        mySw.WriteLine(TotFound & " " & txtTmp & "+++++++++++  ไม่พบรหัสพนักงาน ")
                        ' Jumping to SkipImport still advances the line counter and progress for a
                        ' rejected line.
                        GoTo SkipImport
                    End If
                Catch ex As Exception
                    mySw.WriteLine(TotFound & " " & txtTmp & "+++++++++++  Error + +++  " & ex.Message & " +++  " & sqlStr)
                    GoTo SkipImport
                End Try

                Try
                    ds_Table.Tables("ckleave").Clear()
                    Reset()
                Catch ex As Exception

                End Try
                Try
                    ' CkIDLeave returns 0 when the name is not in TAM_Leave, so 0 marks an unknown
                    ' leave type.
                    TypeSick = CkIDLeave(DataArray(3))
                    If TypeSick = 0 Then
                        mySw.WriteLine(TotFound & " " & txtTmp & "+++++++++++  ชนิดการลาไม่ถูกต้อง ++++  ")
                        GoTo SkipImport
                    End If
                    ' The string is converted to Date by VB's implicit conversion; an unparseable
                    ' value throws and is logged by the Catch below, and each leave covers a
                    ' single day because DateE equals DateS.
                    DateS = DataArray(2)
                    DateE = DateS
                    Leave_TimeTotal = DataArray(5)
                    Leave_TimeS(1) = ""
                    Leave_TimeS(2) = ""
                    Description = ""
                    ApprDate = DataArray(1)
                    ' An existing leave counts as a match only when person, type, the single date
                    ' and both empty time fields are equal.
                    sqlStr = "SELECT * FROM  TAP_LeaveForm Where  PersonID= " & IDPermit & "  and ID_Leave=" & TypeSick & "  and Leave_DateS='" & M_Num.ConvertDate(DateS) & "' and  Leave_DateE='" & M_Num.ConvertDate(DateE) & "'and  Leave_TimeS='" & Leave_TimeS(1) & "' and  Leave_TimeE ='" & Leave_TimeS(2) & "'"
                    da_Table.GetDataset(ds_Table, sqlStr, "ckleave", False)
                    If ds_Table.Tables("ckleave").Rows.Count <= 0 Then
                        ' A total of zero or a non-numeric total (Val gives 0) inserts nothing and
                        ' writes no log line.
                        If Val(Leave_TimeTotal) > 0 Then
                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()

                            ' Nineteen columns with two literal values leave 17 positional
                            ' placeholders, so the parameters below must be added in exactly the
                            ' order p1 to p17.
                            cmdsqlStr = " INSERT INTO TAP_LeaveForm(PersonID, ID_Leave, Leave_type, Leave_DateS, Leave_DateE, Leave_DateTotal, Leave_TimeS, Leave_TimeE, Leave_TimeTotal, Type_Money,StatusDel, Document_No, Data_Save, Leave_Memo, Approve, Shift_Order, Doc_Sick ,Createby ,Approve_MeMO) VALUES(?,?,?,?,?,?,?,?,?,1,0,?,?,?,?,?,?,?,?)"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.sqlParameter_Value("@p1", "NM", IDPermit)
                            cExecute.sqlParameter_Value("@p2", "NM", TypeSick)
                            ' Leave_type is 1 only when the total is exactly 1; a total of 2 gives
                            ' 3.
                            If Val(Leave_TimeTotal) = 1 Then
                                cExecute.sqlParameter_Value("@p3", "I", 1)
                            Else
                                cExecute.sqlParameter_Value("@p3", "I", 3)
                            End If
                            cExecute.sqlParameter_Value("@p4", "D", DateS)
                            cExecute.sqlParameter_Value("@p5", "D", DateE)
                            cExecute.sqlParameter_Value("@p6", "I", Val(Leave_TimeTotal))
                            cExecute.sqlParameter_Value("@p7", "NV", Leave_TimeS(1))
                            cExecute.sqlParameter_Value("@p8", "NV", Leave_TimeS(2))
                            cExecute.sqlParameter_Value("@p9", "NV", Description)
                            cExecute.sqlParameter_Value("@p10", "NV", "Import")
                            cExecute.sqlParameter_Value("@p11", "D", ApprDate)
                            cExecute.sqlParameter_Value("@p12", "NV", "")
                            cExecute.sqlParameter_Value("@p13", "NV", "A")
                            cExecute.sqlParameter_Value("@p14", "B", 1)
                            cExecute.sqlParameter_Value("@p15", "B", 0)
                            ' This Createby tag is what the cancel branch later appends to.
                            cExecute.sqlParameter_Value("@p16", "NV", "Import-" & LoginTime.L_User & "-" & UserNameImp)

                            cExecute.sqlParameter_Value("@p17", "NV", DataArray(6).Trim & "")
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        End If
                    Else
                        ' A total of -1 on a leave that already exists cancels it by setting
                        ' StatusDel=1 and appending a tag with the import timestamp to Createby;
                        ' any other total is logged as a duplicate.
                        If Val(Leave_TimeTotal & "") = -1 Then
                            mySw.WriteLine(txtTmp & "+++++++++++ ยกเลิกการลา  ++++  ")
                            cExecute = New connExecute("")
                            cExecute.BeginTransaction()
                            cmdsqlStr = "Update  TAP_LeaveForm set StatusDel=1 ,Createby= Createby + ',ยกเลิก-" & UserNameImp & "'  Where  PersonID= " & IDPermit & "  and ID_Leave=" & TypeSick & "  and Leave_DateS='" & M_Num.ConvertDate(DateS) & "' and  Leave_DateE='" & M_Num.ConvertDate(DateE) & "'and  Leave_TimeS='" & Leave_TimeS(1) & "' and  Leave_TimeE ='" & Leave_TimeS(2) & "'"
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.Transaction()
                            cExecute.ExecuteNonQuery()
                            cExecute.Commit()

                        Else
                            mySw.WriteLine(TotFound & " " & txtTmp & "+++++++++++ มีข้อมูลแล้ว  ++++  ")
                        End If
                    End If
                Catch ex As Exception
                    ' Any conversion or database error logs the line with its message, and the
                    ' loop continues with the next line.
                    mySw.WriteLine(TotFound & " " & txtTmp & "-" & ex.Message)
                End Try

SkipImport:
                TotFound = TotFound + 1
                ' Line breaks are not in ReadLine's result, so 2 bytes per line are taken off the
                ' total instead; after 300 characters over 5 lines of a 1000-byte file, Int(300 /
                ' 990 * 100) = 30.
                arrTot(1) = arrTot(1) + txtTmp.Length

                arrTot(0) = arrTot(0) - 2
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = Int(arrTot(1) / arrTot(0) * 100)
                    XtraProgressBar1.BarPerformStep(False)
                Else
                    XtraProgressBar1.BarValue = 100
                End If
                ' Lets the form repaint the progress bar while the loop runs on the UI thread.
                Windows.Forms.Application.DoEvents()
            End If


        Loop
        Finally
        ' Runs even when opening or reading the input throws; the exception then reaches the
        ' caller, and the progress reset below is skipped.
        mySw.Close()
        mySrError.Close()

        If mySr IsNot Nothing Then mySr.Close()
        If myImportFile IsNot Nothing Then myImportFile.Close()
        End Try
        XtraProgressBar1.BarValue = 100
        xgp1.Visible = False
        xgp2.Visible = False

    End Sub
    Function CkIDLeave(ByVal C As String) As Integer
        Dim iiCA As DataView = New DataView(ds_Table.Tables("TAM_Leave"))
        ' Matches the trimmed English leave name, takes the first match's ID_Leave, and returns 0
        ' when nothing matches.
        iiCA.RowFilter = "Leave_NameE='" & Trim(C) & "'"
        If iiCA.Count > 0 Then
            CkIDLeave = iiCA.Item(0)("ID_Leave")
        Else
            CkIDLeave = 0
        End If
    End Function

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Dim frm As New frmSetUpExportMicro
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Batch mode imports every file in PathImportLeave, copies it to BkupData with a timestamp
    ''' prefix, and then deletes it. Each step has its own Try; a failed import or copy keeps the
    ''' file and moves on to the next one. The process ends when the loop finishes.
    ''' </summary>
    Sub ProcessAuto()
        ' Registry settings and the date format are loaded before LoadConfig.
        LoadRegisty(False)

        F_DateTime = GetDateFormat()
        LoadConfig()
        Try
            ' Creates the import folder when it is missing; the error MkDir raises when it already
            ' exists is ignored.
            MkDir(PathImportLeave)
        Catch ex As Exception

        End Try
        Dim mydir As New System.IO.DirectoryInfo(PathImportLeave)
        If mydir.Exists Then
            Try
                MkDir(PathImportLeave & "\BkupData")
            Catch ex As Exception

            End Try

            ' Se obtienen los archivos de la carpeta.
            Dim archivos() As System.IO.FileInfo
            ' GetFiles lists only the top folder, so copies in BkupData are never imported again.
            archivos = mydir.GetFiles("*.*")
            For Each archivo As System.IO.FileInfo In archivos
                Try
                    ImportLeave(archivo.FullName)
                Catch ex As Exception
                    Continue For
                End Try
                Try
                    ' The timestamp prefix keeps backups of the same file name apart, and the
                    ' source file is deleted only after this copy succeeds.
                    System.IO.File.Copy(archivo.FullName, PathImportLeave & "\BkupData\" & Now.ToString("yyyy-MM-dd HHmmss") & "-" & archivo.Name)
                Catch ex As Exception
                    Continue For
                End Try

                Try
                    Kill(archivo.FullName)
                Catch ex As Exception

                End Try

            Next
        End If
        End
    End Sub

End Class
