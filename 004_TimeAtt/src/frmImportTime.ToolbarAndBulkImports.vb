' Handles the time-import form's toolbar and its bulk import routines. The toolbar handler
' switches the form between normal, add ("A") and edit ("E") modes, which are held in CkAED. It
' also saves, deletes with a log entry, and moves through the Navigation table of ds_Navigation.
' Button4 saves each parsed line of a text file at once. LoadFimeRaldavan (zipped transaction
' files) and Button5 (a text file) instead collect rows in a keyed DataTable, bulk-copy them into
' a staging table and insert only card and time pairs not already stored. Each importer rewrites
' TmpFileTime\importError.txt with numbered rejected lines; parsing goes through ConVTime or
' ConVTimeRaldavan, which return True for a bad line and hand results back through shared Tmp
' fields.
Imports FileHelpers
Imports System.Data.SqlClient
Imports System.IO
Imports System.Globalization
Partial Public Class frmImportTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The clicked button's Tag picks the action: 1 add, 2 edit, 3 delete, 4 save, 5 cancel, 6 to 9
    ''' first, previous, next and last, and 13 close; tags 10 to 12 do nothing. CkAED carries the
    ''' mode between clicks, so Save and Cancel act on whichever mode Add or Edit set earlier.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 1
                ' Add mode unlocks GroupBox1 and empties the bindings and text boxes, so typing
                ' cannot alter the current Navigation row. ckAdd stays False until a save happens.
                Call ToolsBarADE(tlbMenubar, M_Num.mDBType.Add, Ck_codeMenu)
                GroupBox1.Enabled = True
                ClearBinding()
                ClearTextBox()
                CkAED = "A"
                ckAdd = False
                StatusBarPanel2.Text = TMsg.สถานะเพิ่ม
                PictureBox1.Image = EmpIm

            Case 2
                ' Edit keeps the bindings, so the text boxes still show the current row that is
                ' being changed.
                Call ToolsBarADE(tlbMenubar, M_Num.mDBType.Edit, Ck_codeMenu)
                GroupBox1.Enabled = True
                CkAED = "E"
                ckEdit = False
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข

            Case 3
                ' Delete needs at least one Navigation row and a Yes answer; the dialog's default
                ' button is No.
                If ds_Navigation.Tables("Navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                    ' The log entry records the machine name as the old value and the form's text
                    ' boxes joined by commas as the new value. It is written before Data_Delete
                    ' runs, whatever that returns.
                    Old_DaTA = "" & txt_Name_Machine.Text
                    New_DaTA = txt_S_IDCard.Text & "," & txt_E_IDCard.Text & "," & txt_S_Date.Text & "," & txt_E_Date.Text & "," & txt_S_Month.Text & "," & txt_E_Month.Text & "," & txt_S_Year.Text & "," & txt_E_Year.Text & "," & txt_S_Hour.Text & "," & txt_E_Hour.Text & "," & txt_S_Minute.Text & "," & txt_E_Minute.Text & "," & txt_S_MavhineNo.Text & "," & txt_E_MavhineNo.Text & "," & txt_S_AddMemo.Text & "," & txt_E_AddMemo.Text & "," & txt_Path_File.Text & "," & txt_MachineMeno.Text
                    Call UpdateLogfile("ลบการตั้งค่าเครื่อง", Old_DaTA, New_DaTA, "")
                    If Data_Delete(tmpID) Then
                        ' The current row is removed through the binding manager only after the
                        ' database delete succeeds. AcceptChanges then commits the removal, so the
                        ' row does not stay in the DataSet as a pending delete.
                        BindingContext(ds_Navigation, "Navigation").RemoveAt(BindingContext(ds_Navigation, "Navigation").Position)
                        ds_Navigation.AcceptChanges()
                        Call CkloadData()
                        Call LoadTree()
                    End If
                End If
            Case 4
                ' After a save in add mode the form stays in add mode, with cleared boxes and the
                ' default picture, ready for the next machine. ckAdd = True tells Cancel that the
                ' tree and navigation data need reloading.
                If CkAED = "A" Then
                    Call Data_SaveAdd()
                    ClearTextBox()
                    ckAdd = True
                    PictureBox1.Image = EmpIm
                End If

                ' In edit mode the picture is saved after the record, against the same tmpID.
                If CkAED = "E" Then
                    Call Data_SaveEdit(tmpID)
                    ckEdit = False
                    Call SavePicture()
                End If
                ' The confirmation message and the ckPic reset run whatever the mode.
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ckPic = False
            Case 5
                Call ToolsBarADE(tlbMenubar, M_Num.mDBType.NORMAL, Ck_codeMenu)
                ' Data is reloaded only when an add actually saved something. Bindings cleared by
                ' Add are restored in either case.
                If CkAED = "A" And ckAdd Then
                    Call LoadTree()
                    Call LoadNavigation()
                    Call CkloadData()
                End If
                If CkAED = "A" Then
                    SetDataBindings()
                End If
                ' All mode flags are reset here, which returns the form to its locked normal
                ' state.
                CkAED = ""
                ckEdit = False
                ckAdd = False
                GroupBox1.Enabled = False
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 6
                ' Each move first runs ckEditData_FormTextBox while the old row is still current,
                ' then runs CkloadData for the row the move lands on.
                Call ckEditData_FormTextBox()
                da_Navigation.DS_MoveFirst(Me, ds_Navigation, "Navigation")
                Call CkloadData()

            Case 7
                Call ckEditData_FormTextBox()

                da_Navigation.DS_MovePervious(Me, ds_Navigation, "Navigation")
                Call CkloadData()

            Case 8
                Call ckEditData_FormTextBox()
                da_Navigation.DS_MoveNext(Me, ds_Navigation, "Navigation")
                Call CkloadData()

            Case 9
                Call ckEditData_FormTextBox()
                da_Navigation.DS_MoveLast(Me, ds_Navigation, "Navigation")
                Call CkloadData()

            Case 10, 11, 12

            Case 13
                Call Me.Close()

        End Select
    End Sub

    ''' <summary>
    ''' Restores the main window's caption when this form closes.
    ''' </summary>
    Private Sub frmImportTime_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    ''' <summary>
    ''' Opens the other import form modally; this handler waits until that form closes.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim frmimport As New frmImportTimeJalvodor
        frmimport.ShowDialog()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' ByteLength(0) starts as the file's byte length and ByteLength(1) sums the characters
        ' read; together they drive the progress bar.
        Dim ByteLength() As Long = {0, 0, 0}
        XtraProgressBar1.BarValue = 0
        Dim counter As Double

        If CheckBox1.Checked Then
            ckbreak = True
        End If
        Call ckTE()

        ' The dialog opens in the configured path when one is set, and otherwise at the root of
        ' drive C.
        OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
        If Trim(txt_Path_File.Text) <> "" Then
            OpenFileDialog1.InitialDirectory = Trim(txt_Path_File.Text)
        Else
            OpenFileDialog1.InitialDirectory = "c:\"
        End If
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim fs As FileStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
            Dim sr As StreamReader = New StreamReader(fs)
            ' The error file is recreated empty for every import and opened with FileShare.Read,
            ' so other readers may open it while this writer holds it.
            Dim fs2 As FileStream = New FileStream(Application.StartupPath + "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim sw As New System.IO.StreamWriter(fs2)

            Dim businessProperty As String
            counter = 1
            Dim file2 As System.IO.FileInfo
            ByteLength(0) = sr.BaseStream.Length

            xgp1.Visible = True
            xgp2.Visible = True
            Try
            ' Lines are handled one at a time. ConVTime returns True when a line cannot be
            ' converted, and that line goes to the error file. Otherwise Data_SaveTime2 stores the
            ' line right away, and a True result from it is logged as well.
            Do While sr.Peek() > -1
                businessProperty = sr.ReadLine()

                If businessProperty.Trim <> "" Then
                    If ConVTime(businessProperty) = True Then
                        sw.WriteLine(counter & " " & businessProperty)
                    Else

                        If Data_SaveTime2() = True Then
                            sw.WriteLine(counter & " " & businessProperty)
                        End If

                    End If

                End If
                ' counter also advances for blank lines, so the number written to the error file
                ' is the line's position in the source file; for example, a bad third line is
                ' logged as "3 " followed by the line.
                counter = counter + 1

                ' Progress is the characters read so far over the byte length, which shrinks by
                ' two for each line, scaled to a percentage. Once BarValue reaches BarMax it is
                ' held at 100.
                ByteLength(1) = ByteLength(1) + businessProperty.Length

                ByteLength(0) = ByteLength(0) - 2
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    XtraProgressBar1.BarValue = CInt(Int(CDbl(ByteLength(1) / ByteLength(0)) * 100))
                    XtraProgressBar1.BarPerformStep(False)
                Else
                    XtraProgressBar1.BarValue = 100
                End If

                ' DoEvents lets the progress bar repaint during the loop, but it also lets other
                ' form events run in the middle of the import.
                Application.DoEvents()
            Loop
            Call ckTh()
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False
            xgp2.Visible = False
            Finally
            ' Both streams are closed in Finally, so the error file is flushed before its length
            ' is checked below.
            sw.Close()
            fs2.Close()
            sr.Close()
            fs.Close()
            End Try
            file2 = New System.IO.FileInfo(Application.StartupPath + "\TmpFileTime\importError.txt")
            ' The error file is opened in notepad.exe only when at least one line was written to
            ' it.
            If file2.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath + "\TmpFileTime\importError.txt")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Imports zipped point-of-sale clock files. The archive is unpacked beside itself, and every
    ''' .txt file in its 0000\Transaction folder is parsed into in and out rows. The rows then reach
    ''' TAP_TimeInOut through the TAP_TimeInOutTemp staging table.
    ''' </summary>
    Sub LoadFimeRaldavan()
        Dim ByteLength() As Long = {0, 0, 0}
        XtraProgressBar1.BarValue = 0
        Dim counter As Double

        If CheckBox1.Checked Then
            ckbreak = True
        End If
        Call ckTE()

        ' The filter lists .Zip files, because this import expects an archive.
        OpenFileDialog1.Filter = "Text File|*.Zip|All File|*.*"
        If Trim(txt_Path_File.Text) <> "" Then
            OpenFileDialog1.InitialDirectory = Trim(txt_Path_File.Text)
        Else
            OpenFileDialog1.InitialDirectory = "c:\"
        End If
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim sww As New Stopwatch()
            sww.Start()

            Dim fs2 As FileStream = New FileStream(Application.StartupPath + "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
            Dim sw As New System.IO.StreamWriter(fs2)
            Try

            counter = 1

            XtraProgressBar1.TextBegin = "Read Text File "
            xgp1.Visible = True
            xgp2.Visible = True
            ' All columns are strings, so the DateTime values assigned below are stored in their
            ' text form. The key on ID_Card and DateInOut makes Rows.Add throw for a repeated card
            ' and time, and the empty Catch blocks below drop such duplicates; two lines with the
            ' same card and time in produce one row.
            Dim myDataTable As New DataTable
            Dim myDataRow As DataRow
            myDataTable.Columns.Add("ID_Card", GetType(String))
            myDataTable.Columns.Add("DateInOut", GetType(String))
            myDataTable.Columns.Add("MachineNo", GetType(String))
            myDataTable.Columns.Add("AddMemo", GetType(String))
            myDataTable.Columns.Add("DateI", GetType(String))
            myDataTable.PrimaryKey = New DataColumn() {myDataTable.Columns("ID_Card"), myDataTable.Columns("DateInOut")}
            Dim unzipper As New C_UnzipFile
            Try
                ' A failed unzip stops the import before anything is read from the Transaction
                ' folder.
                unzipper.UnZipFile(OpenFileDialog1.FileName, System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName))
            Catch ex As Exception
                ' Exit Sub here still passes through the outer Finally, which closes the error
                ' file; the file is then not opened for viewing.
                Call ckTh()
                xgp1.Visible = False
                xgp2.Visible = False
                MessageBox.Show(ex.Message, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

            Dim fia As String = ""
            Dim MYFILE As System.IO.FileSystemInfo

            ' Only files directly inside the unpacked 0000\Transaction folder are read, and each
            ' one is deleted after it is parsed.
            Dim DirInfo As New System.IO.DirectoryInfo(System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName) & "\0000\Transaction")
            Dim FilArr() As System.IO.FileSystemInfo = DirInfo.GetFileSystemInfos("*.txt")

            For Each MYFILE In FilArr
                fia = MYFILE.FullName

                If fia <> "" Then
                    Dim sr() As String = System.IO.File.ReadAllLines(fia)
                    Dim rowsCount As Integer = sr.Count()
                    ByteLength(0) = sr.Count()
                    For Each businessProperty In sr

                        ' Both times are reset before each line, so a line without a time out
                        ' cannot reuse the previous line's value. Comparing a DateTime with
                        ' Nothing tests it against DateTime.MinValue.
                        TmpDateTimeOUT = Nothing
                        TmpDateTimeIn = Nothing
                        If businessProperty.Trim <> "" Then
                            If ConVTimeRaldavan(businessProperty) = True Then
                                sw.WriteLine(counter & " " & businessProperty & " Conver time Error")
                            Else
                                ' One line can yield two rows, one for the time in and one for the
                                ' time out, both marked POS and with DateI set to that time's
                                ' date. For card,day,08:00,17:30 the rows are the card at 08:00
                                ' and the card at 17:30.
                                If TmpDateTimeIn <> Nothing Then
                                    myDataRow = myDataTable.NewRow
                                    myDataRow.Item("ID_Card") = TmpIC_Cadr
                                    myDataRow.Item("DateInOut") = TmpDateTimeIn
                                    myDataRow.Item("MachineNo") = TmpManchineNo
                                    myDataRow.Item("AddMemo") = "POS"
                                    myDataRow.Item("DateI") = TmpDateTimeIn.Date
                                    Try
                                        myDataTable.Rows.Add(myDataRow)
                                    Catch ex As Exception
                                    End Try
                                End If


                                If TmpDateTimeOUT <> Nothing Then
                                    myDataRow = myDataTable.NewRow
                                    myDataRow.Item("ID_Card") = TmpIC_Cadr
                                    myDataRow.Item("DateInOut") = TmpDateTimeOUT
                                    myDataRow.Item("MachineNo") = TmpManchineNo
                                    myDataRow.Item("AddMemo") = "POS"
                                    myDataRow.Item("DateI") = TmpDateTimeOUT.Date
                                    Try
                                        myDataTable.Rows.Add(myDataRow)
                                    Catch ex As Exception
                                    End Try
                                End If
                            End If

                        End If
                        counter = counter + 1

                        If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                            ' The bar moves every 300 lines, computed as counter over the current
                            ' file's line count.
                            If counter Mod 300 = 0 Then
                                XtraProgressBar1.BarValue = CInt(counter / rowsCount * 100)
                            End If
                        Else
                            XtraProgressBar1.BarValue = 100
                        End If

                        Application.DoEvents()
                    Next
                    XtraProgressBar1.BarValue = 100

                    Try
                        ' A file that cannot be deleted is left in place, and the import
                        ' continues.
                        Kill(fia)
                    Catch ex As Exception

                    End Try

                End If

            Next

            ' The staging table is emptied first, so only this import's rows are considered. Rows
            ' are sent in batches of 1000 and mapped to columns with the same names.
            Using con As New SqlConnection(sqlcon)
            con.Open()

            'ลบข้อมูลตารางชั่วคราว
            Dim mySqlCmd As New SqlCommand("truncate table TAP_TimeInOutTemp", con)
            mySqlCmd.ExecuteNonQuery()

            Dim bulkCopy As New SqlBulkCopy(con)

            'กำหนดขนาดของ batch
            bulkCopy.BatchSize = 1000
            bulkCopy.NotifyAfter = 10000


            bulkCopy.DestinationTableName = "TAP_TimeInOutTemp"

            'Map ฟิลด์ข้อมูล
            bulkCopy.ColumnMappings.Add("ID_Card", "ID_Card")
            bulkCopy.ColumnMappings.Add("DateInOut", "DateInOut")
            bulkCopy.ColumnMappings.Add("MachineNo", "MachineNo")
            bulkCopy.ColumnMappings.Add("AddMemo", "AddMemo")
            bulkCopy.ColumnMappings.Add("DateI", "DateI")
            'ส่งข้อมูลจาก DataTable ไปยัง Sql Server
            bulkCopy.WriteToServer(myDataTable)
            bulkCopy.Close()

            ' Only staged rows whose card and time are not already in TAP_TimeInOut are inserted,
            ' as entries with ID_SInOut 1 and StatusDel 0.
            mySqlCmd.CommandText = "INSERT into TAP_TimeInOut(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI) " & _
                   "SELECT ID_Card,DateInOut,1,MachineNo,AddMemo,0,DateI FROM TAP_TimeInOutTemp " & _
                   "WHERE not exists (select * from TAP_TimeInOut where TAP_TimeInOutTemp.ID_Card=TAP_TimeInOut.ID_Card and TAP_TimeInOutTemp.DateInOut = TAP_TimeInOut.DateInOut )"
            mySqlCmd.ExecuteNonQuery()

            con.Close()
            End Using
            ' The elapsed time covers unpacking, parsing and the database steps, and is shown in
            ' seconds.
            sww.Stop()
            Call ckTh()
            MessageBox.Show(TMsg.เสร็จเรียบร้อย & vbCr & " Totoal Time = " & sww.Elapsed.TotalSeconds & "  Second", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
            xgp1.Visible = False
            xgp2.Visible = False
            Finally
            sw.Close()
            fs2.Close()
            End Try

            Dim file2 As System.IO.FileInfo = New System.IO.FileInfo(Application.StartupPath + "\TmpFileTime\importError.txt")
            If file2.Length > 0 Then
                System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath + "\TmpFileTime\importError.txt")
            End If

        End If
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' This import will not run until CkPosition confirms that the field positions are set up.
        If Not CkPosition() Then
            MessageBox.Show(TMsg.ตรวจสอบการตั้งค่าตำแหน่งของข้อมูลก่อน, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else

            Dim ByteLength() As Long = {0, 0, 0}
            XtraProgressBar1.BarValue = 0
            Dim counter As Double

            If CheckBox1.Checked Then
                ckbreak = True
            End If
            Call ckTE()

            OpenFileDialog1.Filter = "Text File|*.txt|All File|*.*"
            If Trim(txt_Path_File.Text) <> "" Then
                OpenFileDialog1.InitialDirectory = Trim(txt_Path_File.Text)
            Else
                OpenFileDialog1.InitialDirectory = "c:\"
            End If
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim sww As New Stopwatch()
                sww.Start()
                Dim fs As FileStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
                Dim sr As StreamReader = New StreamReader(fs)
                Dim fs2 As FileStream = New FileStream(Application.StartupPath + "\TmpFileTime\importError.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
                Dim sw As New System.IO.StreamWriter(fs2)

                Dim businessProperty As String
                counter = 1
                Dim file2 As System.IO.FileInfo
                Try
                ByteLength(0) = sr.BaseStream.Length
                XtraProgressBar1.TextBegin = "Read Text File "
                xgp1.Visible = True
                xgp2.Visible = True

                ' The table is keyed the same way as in the zip import, so repeated card and time
                ' pairs are dropped at Rows.Add.
                Dim myDataTable As New DataTable
                Dim myDataRow As DataRow
                myDataTable.Columns.Add("ID_Card", GetType(String))
                myDataTable.Columns.Add("DateInOut", GetType(String))
                myDataTable.Columns.Add("MachineNo", GetType(String))
                myDataTable.Columns.Add("AddMemo", GetType(String))
                myDataTable.Columns.Add("DateI", GetType(String))

                myDataTable.PrimaryKey = New DataColumn() {myDataTable.Columns("ID_Card"), myDataTable.Columns("DateInOut")}

                ' rowsCount comes from the whole file, read up front, and is the denominator for
                ' the progress bar.
                Dim sr2() As String = System.IO.File.ReadAllLines(OpenFileDialog1.FileName)
                Dim rowsCount As Integer = sr2.Count()
                For Each businessProperty In sr2


                    businessProperty = sr.ReadLine()
                    If businessProperty.Trim <> "" Then
                        If ConVTime(businessProperty) = True Then
                            sw.WriteLine(counter & " " & businessProperty & " Conver time Error")
                        Else

                            myDataRow = myDataTable.NewRow
                            myDataRow.Item("ID_Card") = TmpIC_Cadr
                            ' Seconds are forced to 00, so punches in the same minute collide on
                            ' the key: 08:00:15 and 08:00:45 for one card give one row. The / in
                            ' the pattern takes the current culture's date separator.
                            myDataRow.Item("DateInOut") = Format(TmpDateTime, "dd/MM/yyyy HH:mm:00")
                            myDataRow.Item("MachineNo") = TmpManchineNo
                            myDataRow.Item("AddMemo") = TmpMemo
                            myDataRow.Item("DateI") = Format(TmpDateTime.Date, "dd/MM/yyyy")
                            Try
                                myDataTable.Rows.Add(myDataRow)
                            Catch ex As Exception
                            End Try

                        End If

                    End If
                    counter = counter + 1

                    If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                        If counter Mod 300 = 0 Then
                            XtraProgressBar1.BarValue = CInt(counter / rowsCount * 100)
                        End If
                    Else
                        XtraProgressBar1.BarValue = 100
                    End If

                    Application.DoEvents()
                Next
                XtraProgressBar1.BarValue = 100

                ' The staging table is truncated both before and after the transfer, so it is
                ' empty whenever this routine completes its database steps.
                Using con As New SqlConnection(sqlcon)
                con.Open()

                'ลบข้อมูลตารางชั่วคราว
                Dim mySqlCmd As New SqlCommand("truncate table TAP_TimeINOutTmp_spa", con)
                mySqlCmd.ExecuteNonQuery()

                Dim bulkCopy As New SqlBulkCopy(con)

                'กำหนดขนาดของ batch
                bulkCopy.BatchSize = 1000
                bulkCopy.NotifyAfter = 10000


                bulkCopy.DestinationTableName = "TAP_TimeINOutTmp_spa"

                'Map ฟิลด์ข้อมูล
                bulkCopy.ColumnMappings.Add("ID_Card", "ID_Card")
                bulkCopy.ColumnMappings.Add("DateInOut", "DateInOut")
                bulkCopy.ColumnMappings.Add("MachineNo", "MachineNo")
                bulkCopy.ColumnMappings.Add("AddMemo", "AddMemo")
                bulkCopy.ColumnMappings.Add("DateI", "DateI")
                'ส่งข้อมูลจาก DataTable ไปยัง Sql Server
                bulkCopy.WriteToServer(myDataTable)
                bulkCopy.Close()

                ' DateInOut and DateI are stored in TAP_TimeINOut_spa encrypted with
                ' EncryptByPassPhrase. The duplicate check decrypts each stored DateInOut and
                ' compares the text with the staged value, so it matches only rows written with
                ' the same passphrase and the same date text format.
                mySqlCmd.CommandText = " INSERT into TAP_TimeINOut_spa(ID_Card,DateInOut,ID_SInOut,MachineNo,AddMemo,StatusDel,DateI) " & _
  "SELECT ID_Card,cast(encryptByPassPhrase(@PassPhrase,cast(DateInout as nvarchar(100))) as varbinary(4000)),1,MachineNo,AddMemo,0, cast(encryptByPassPhrase(@PassPhrase,cast(DateI as nvarchar(100))) as varbinary(4000))  FROM TAP_TimeINOutTmp_spa " & _
   "WHERE not exists (select * from TAP_TimeINOut_spa where TAP_TimeINOutTmp_spa.ID_Card=TAP_TimeINOut_spa.ID_Card and   TAP_TimeINOutTmp_spa.DateInOut  =  cast(DecryptByPassPhrase(@PassPhrase,TAP_TimeINOut_spa.DateInOut )  as nvarchar(100))  ) "

                ' The passphrase comes from application settings and is sent as a parameter
                ' instead of being placed in the SQL text.
                mySqlCmd.Parameters.Add("@PassPhrase", SqlDbType.VarChar).Value = My.Settings.TimeRecordPassPhrase
                mySqlCmd.ExecuteNonQuery()
                mySqlCmd.CommandText = "truncate table TAP_TimeINOutTmp_spa"
                mySqlCmd.ExecuteNonQuery()

                con.Close()
                End Using
                sww.Stop()
                Call ckTh()
                MessageBox.Show(TMsg.เสร็จเรียบร้อย & vbCr & " Totoal Time = " & sww.Elapsed.TotalSeconds & "  Second", TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                xgp1.Visible = False
                xgp2.Visible = False
                Finally
                sw.Close()
                fs2.Close()
                sr.Close()
                fs.Close()
                End Try
                file2 = New System.IO.FileInfo(Application.StartupPath + "\TmpFileTime\importError.txt")
                If file2.Length > 0 Then
                    System.Diagnostics.Process.Start("notepad.exe", Application.StartupPath + "\TmpFileTime\importError.txt")
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the picture stored for a machine. It returns EmpIm instead when the id is not a
    ''' plain number, when no row is found, when the bytes are not an image, or when any other step
    ''' fails.
    ''' </summary>
    Public Function EmpPicMachine(ByVal id As String) As Image
        Dim ds As New DataSet
        Dim da As New Mydata(adoConn, "", "")
        Dim machineId As Long

        Try
            ds.Tables("pic").Clear()
        Catch ex As Exception
        End Try

        Try
            ' NumberStyles.None accepts digits only, with no sign, spaces or separators, so only a
            ' digit string reaches the concatenated query. For example, "12" passes, while " 12"
            ' or "-1" returns EmpIm.
            If Not Long.TryParse(id, NumberStyles.None, CultureInfo.InvariantCulture, machineId) Then
                Return EmpIm
            End If
            sqlStr = " SELECT   MachinePic   FROM TAM_Machine  Where ID_Machine=" & id
            da.GetDataset(ds, sqlStr, "pic", False)
            Dim b() As Byte = ds.Tables("pic").Rows(0)("MachinePic")
            Dim ms As New MemoryStream(b)
            Dim bm As Image
            ' The image is copied into a new Bitmap so that it no longer depends on the memory
            ' stream, which is closed right after.
            bm = New Bitmap(Image.FromStream(ms))
            ms.Close()
            b = Nothing
            Return bm
        Catch ex As Exception
            Return EmpIm
        End Try

    End Function

    ''' <summary>
    ''' The menu item only hands off to SelectPicture.
    ''' </summary>
    Private Sub เลอกรปToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles เลอกรปToolStripMenuItem.Click
        SelectPicture()
    End Sub


    ''' <summary>
    ''' Reads one line of the point-of-sale transaction file: card, date, time in, then time out
    ''' and machine number when given, separated by commas or tabs. Sets TmpDateTimeIn and
    ''' TmpDateTimeOUT for the times the line holds. Returns True when the line gives no valid card
    ''' and time.
    ''' </summary>
    Function ConVTimeRaldavan(ByVal str As String) As Boolean
        ' Fields are split on both commas and tabs. A line with fewer than three fields or an
        ' empty first field is rejected before any shared field is set.
        Dim f() As String = str.Split(New Char() {","c, ControlChars.Tab})
        If f.Length < 3 OrElse f(0).Trim = "" Then Return True
        TmpIC_Cadr = f(0).Trim
        ' The machine number is the fifth field when present, and empty otherwise. For
        ' card,day,08:00,17:30 there are four fields, so TmpManchineNo is empty.
        TmpManchineNo = If(f.Length > 4, f(4).Trim, "")
        Dim ci As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        ' Date and time are joined and parsed with the invariant culture, so the text must follow
        ' its formats; a time in that does not parse rejects the line.
        If Not DateTime.TryParse(f(1).Trim & " " & f(2).Trim, ci, System.Globalization.DateTimeStyles.None, TmpDateTimeIn) Then Return True
        ' The time out is optional, and an absent or blank fourth field leaves TmpDateTimeOUT as
        ' the caller set it. A fourth field that is present but fails to parse rejects the whole
        ' line, even though the time in was already set.
        If f.Length > 3 AndAlso f(3).Trim <> "" Then
            If Not DateTime.TryParse(f(1).Trim & " " & f(3).Trim, ci, System.Globalization.DateTimeStyles.None, TmpDateTimeOUT) Then Return True
        End If
        Return False
    End Function
End Class
