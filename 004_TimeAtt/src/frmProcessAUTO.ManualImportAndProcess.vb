' Moves and repairs time-attendance data between the database named by the connection string in
' TextBox3 and the one behind the form's shared adapters such as da_Table and da_Tmp. Tr copies a
' table row by row. The Button8, Button9 and Button10 handlers start imports or e-mail threads,
' remove duplicate TAM_Work rows, and copy chosen day columns back. LoadTime_AutoRaldavan unpacks
' archives, passes each extracted text file to LoadTimeRaldavan, then backs up and deletes every
' file. The module-level sqlStr, cmdsqlStr and cExecute are shared by these steps, and each step
' overwrites them before it uses them.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Threading.Thread
Imports ClosedXML.Excel

Partial Public Class frmProcessAUTO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every row of table TB from the daPersSize source to the daPers target. It reads the
    ''' rows into "L", builds an explicit column list from L's schema, and loads the target's rows
    ''' for those columns into "LQ". Each row is then posted through its own UpdateNoTry call.
    ''' </summary>
    Public Sub Tr(ByVal TB As String)
        Dim ds As New DataSet
        Dim daPers As New Mydata(1, "", "")
        Dim daPersSize As New Mydata(2, "", "")

        Dim drPers As DataRow
        Try
            ' On a new DataSet the table does not exist yet, so Tables("L") returns Nothing and
            ' Clear throws; the empty Catch absorbs that first-run case.
            ds.Tables("L").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT  * From  " & TB
        daPersSize.GetDataset(ds, sqlStr, "L", False)

        sqlStr = ""
        ' Joins the column names with commas, so columns ID and Name give "ID,Name", which the
        ' second SELECT then uses in place of *.
        For Each dc As DataColumn In ds.Tables("L").Columns
            If sqlStr <> "" Then
                sqlStr &= ","
            End If
            sqlStr &= dc.ColumnName
        Next
        Try
            ds.Tables("LQ").Clear()
        Catch ex As Exception
        End Try

        sqlStr = "SELECT  " & sqlStr & " From  " & TB
        daPers.GetDataset(ds, sqlStr, "LQ", False)

        For Each drPers In ds.Tables("L").Rows
            ds.Tables("LQ").LoadDataRow(drPers.ItemArray, False)
            daPers.UpdateNoTry(ds, "LQ")
            ' LQ is emptied after each update, so every later row is loaded into an empty table
            ' and the next UpdateNoTry sends only that row.
            ds.Tables("LQ").Clear()

        Next
        ' When L has no rows the loop is skipped, and this call runs on LQ exactly as it was
        ' filled.
        daPers.UpdateNoTry(ds, "LQ")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try


            ' Opens and closes a connection only to test the string in TextBox3. Any exception,
            ' including a badly formed string, leads to the failure message.
            Dim sqlCon As New SqlClient.SqlConnection(TextBox3.Text)
            sqlCon.Open()
            sqlCon.Close()
            MessageBox.Show("Connection Success", "Success", MessageBoxButtons.OK, MessageBoxIcon.None)
        Catch ex As Exception
            MessageBox.Show("Connect Fail", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub


    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim objCode As Object
        ' Branches on LoginTime.TypeProcess. Any value other than 240, 51 and 198 falls through to
        ' the last branch.
        If LoginTime.TypeProcess = 240 Then

            Call Import_Vi()
            MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf LoginTime.TypeProcess = 51 Then
            Call Import_VelnoRio()
        ElseIf LoginTime.TypeProcess = 198 Then
            'send E-Mail
            Try
                ds_Table.Tables("COM_Company").Clear()
            Catch ex As Exception
            End Try
            ' Appending "" makes a Nothing Text compare equal to "", so both cases select every
            ' company.
            If txtComCode.Text & "" <> "" Then
                ' Spaces around each code are dropped: "A01, B02" gives 'B02'.
                Dim splitArray As String() = (txtComCode.Text).Split(","c)
                Dim str As String = ""
                For i = 0 To splitArray.Length - 1
                    If str = "" Then
                        ' Each code is quoted and any single quote inside it is doubled, so
                        ' "A01,B'2" becomes 'A01','B''2' for the IN list.
                        str = "'" & splitArray(i).Trim.Replace("'", "''") & "'"
                    Else
                        str &= ",'" & splitArray(i).Trim.Replace("'", "''") & "'"
                    End If
                Next
                sqlStr = "SELECT ID_Company,Company_NameT FROM COM_Company Where Company_Code in (" & str & ")"

            Else
                sqlStr = "SELECT ID_Company,Company_NameT FROM COM_Company "
            End If
            da_Table.GetDataset(ds_Table, sqlStr, "COM_Company", False)
            objCode = ""
            For Each dr In ds_Table.Tables("COM_Company").Rows
                ListBox1.Items.Add(dr("Company_NameT") & "")
                ID_CompanyP = dr("ID_Company")
                ' sendEmail is declared inside the loop, so each lambda captures its own instance
                ' with that company's ID and dates.
                Dim sendEmail As New sendEmail_Ralvebex
                Try
                    sendEmail.CompanyID = dr("ID_Company")
                    ' The window is the 24 hours before the click: run at 08:00, it covers 08:00
                    ' yesterday to 08:00 today.
                    sendEmail.S_Date = Now.AddDays(-1)
                    sendEmail.E_Date = Now

                    ListBox1.Items.Add("ส่ง เมล์")

                    ' Each company gets its own thread and the loop does not wait for it.
                    ' SendEmail_Thread ends up holding only the thread started last.
                    SendEmail_Thread = New Thread(
                       Sub() sendEmail.Send()
                    )
                    SendEmail_Thread.Start()
                Catch ex As Exception
                End Try
            Next
        Else

            ' Without a connection string the handler returns before the list is cleared or the
            ' start time is logged.
            If TextBox3.Text.Trim = "" Then
                Exit Sub
            End If
            ListBox1.Items.Clear()


            ListBox1.Items.Add("Time Start " & (Now))
            ' Only this one TypeProcess value runs Autoload_DorvoVel; any other value only logs
            ' the start time.
            If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                Call Autoload_DorvoVel()
            End If
        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim Years As Integer
        Dim Month As Integer

        ' TryParse leaves 0 for non-numeric or cancelled input, since InputBox returns "" on
        ' Cancel, and the checks below then stop the handler.
        Integer.TryParse(InputBox("ปี คศ 4 หลัก  เช่น 2009 ", "", "0"), Years)

        Integer.TryParse(InputBox("เดือนตัวเลข เช่น   1", "", "0"), Month)

        If Years = 0 Then
            Exit Sub
        End If

        If Month = 0 Then
            Exit Sub
        End If

        If MessageBox.Show("ลบข้อมูลจากฐานเวบที่ซ้ำ", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' First pass: removes duplicates in the database reached through the TextBox3
            ' connection string, using Mydata for reads and ConnExecuteOther for the delete.
            Dim cRalvebexWEB As New Mydata(adoConn, "", Me.TextBox3.Text)
            Dim dsgwWeb As New DataSet
            Dim cExe As New ConnExecuteOther("", Me.TextBox3.Text)

            Try
                dsgwWeb.Tables("TAM_Work").Rows.Clear()
            Catch ex As Exception
            End Try
            ' Returns one row per person, month and year that has more than one TAM_Work record.
            sqlStr = "    SELECT   PersonID, work_Month, Work_Year FROM   TAM_Work       Where  work_Month=" & Month & " and  Work_Year =" & Years & "   GROUP BY PersonID, work_Month, Work_Year HAVING  (COUNT(*) > 1)"
            cRalvebexWEB.GetDataset(dsgwWeb, sqlStr, "TAM_Work", False)
            MessageBox.Show(" ซ้ำ" & dsgwWeb.Tables("TAM_Work").Rows.Count)
            For Each drGW In dsgwWeb.Tables("TAM_Work").Rows
                Try
                    ' Must be cleared before each fill, or the rows counted below could include an
                    ' earlier person's.
                    dsgwWeb.Tables("DupTAM_Work").Rows.Clear()
                Catch ex As Exception
                End Try
                sqlStr = "    SELECT   ID_Work , PersonID, work_Month, Work_Year FROM   TAM_Work   Where  Work_Year=" & drGW("Work_Year") & " and work_Month=" & drGW("work_Month") & " and PersonID=" & drGW("PersonID")
                cRalvebexWEB.GetDataset(dsgwWeb, sqlStr, "DupTAM_Work", False)
                ' The rows are re-read and recounted, so a person already reduced to one row is
                ' skipped.
                If dsgwWeb.Tables("DupTAM_Work").Rows.Count >= 2 Then
                    Try
                        ' Deletes every row for the person and month except one. With no ORDER BY,
                        ' the row kept is the last one the server returns.
                        cmdsqlStr = "  DELETE Tam_work WHERE PersonID=? and work_Month=? and Work_Year=? and id_work <> ?"
                        cExe.sqlStr = cmdsqlStr
                        cExe.cmdConnection()
                        cExe.sqlParameter_Value("@p1", "NM", drGW("PersonID"))
                        cExe.sqlParameter_Value("@p2", "I", drGW("work_Month"))
                        cExe.sqlParameter_Value("@p3", "I", drGW("Work_Year"))
                        cExe.sqlParameter_Value("@p4", "NM", dsgwWeb.Tables("DupTAM_Work").Rows(dsgwWeb.Tables("DupTAM_Work").Rows.Count - 1).Item("id_work"))
                        ' Calls follow the order cmdConnection, parameters, Transaction,
                        ' ExecuteNonQuery, Commit. Any failure is swallowed so the remaining
                        ' persons are still processed.
                        cExe.Transaction()
                        cExe.ExecuteNonQuery()
                        cExe.Commit()
                    Catch ex As Exception
                    End Try
                End If
            Next
        End If

        ' Second pass: the same duplicate removal on the database behind da_Table, using the
        ' form's ds_Tmp tables and a new connExecute for each person.
        If MessageBox.Show("ลบข้อมูลจากฐาน OFFice ที่ซ้ำ", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Try
                ds_Tmp.Tables("TAM_Work").Rows.Clear()
            Catch ex As Exception
            End Try
            sqlStr = "    SELECT   PersonID, work_Month, Work_Year FROM   TAM_Work  Where work_Month=" & Month & " and  Work_Year =" & Years & "   GROUP BY PersonID, work_Month, Work_Year HAVING  (COUNT(*) > 1)"
            da_Table.GetDataset(ds_Tmp, sqlStr, "TAM_Work", False)
            MessageBox.Show(" ซ้ำ" & ds_Tmp.Tables("TAM_Work").Rows.Count)
            For Each dr In ds_Tmp.Tables("TAM_Work").Rows
                Try
                    ds_Tmp.Tables("DupTAM_Work").Rows.Clear()
                Catch ex As Exception
                End Try
                sqlStr = "    SELECT   ID_Work , PersonID, work_Month, Work_Year FROM   TAM_Work   Where  Work_Year=" & dr("Work_Year") & " and work_Month=" & dr("work_Month") & " and PersonID=" & dr("PersonID")
                da_Table.GetDataset(ds_Tmp, sqlStr, "DupTAM_Work", False)
                If ds_Tmp.Tables("DupTAM_Work").Rows.Count >= 2 Then
                    Try
                        ' Unlike the first pass, BeginTransaction is called here before
                        ' cmdConnection.
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = "  DELETE Tam_work WHERE PersonID=? and work_Month=? and Work_Year=? and id_work <> ?"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.sqlParameter_Value("@p1", "NM", dr("PersonID"))
                        cExecute.sqlParameter_Value("@p2", "I", dr("work_Month"))
                        cExecute.sqlParameter_Value("@p3", "I", dr("Work_Year"))
                        ' As in the first pass, the id kept is the one on the last row returned.
                        cExecute.sqlParameter_Value("@p4", "NM", ds_Tmp.Tables("DupTAM_Work").Rows(ds_Tmp.Tables("DupTAM_Work").Rows.Count - 1).Item("id_work"))
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                    End Try
                End If
            Next
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim Years As Integer
        Dim Month As Integer
        Dim DayProcess As String
        Integer.TryParse(InputBox("ปี คศ 4 หลัก  เช่น 2009 ", "", "0"), Years)

        Integer.TryParse(InputBox("เดือนตัวเลข เช่น   1", "", "0"), Month)

        ' The days are taken as a comma-separated list; each entry becomes a DSn and CKHn column
        ' pair.
        DayProcess = InputBox("ใส่วันที่ เช่น   5,6,7,9,10 ")
        Dim listField As String = ""
        Dim listFieldParam As String

        If Years = 0 Then
            Exit Sub
        End If

        If Month = 0 Then
            Exit Sub
        End If

        If DayProcess.Trim = "" Then
            Exit Sub
        End If

        Dim splitArray As String() = (DayProcess).Split(","c)
        For Each dayText As String In splitArray
            ' Any empty or non-digit entry stops the whole run. "5,,6" and "5, 6" both do, because
            ' of the space.
            If dayText = "" OrElse dayText Like "*[!0-9]*" Then
                Exit Sub
            End If
        Next
        ' For "5,6" this gives listField "DS5,CKH5,DS6,CKH6" and listFieldParam
        ' "DS5=?,CKH5=?,DS6=?,CKH6=?".
        listField = "DS" & splitArray(0) & ",CKH" & splitArray(0)
        listFieldParam = "DS" & splitArray(0) & "=?,CKH" & splitArray(0) & "=?"
        For i = 1 To splitArray.Length - 1
            listField &= ",DS" & splitArray(i) & ",CKH" & splitArray(i)
            listFieldParam &= ",DS" & splitArray(i) & "=?,CKH" & splitArray(i) & "=?"
        Next
        Dim CountDataRow() As Long

        ' Index 0 holds a company's total row count and index 1 the rows processed so far; both
        ' are reset for each company.
        ReDim CountDataRow(2)  'ประมาณข้อมูลทั้งหมด
        CountDataRow(0) = 0
        CountDataRow(1) = 0
        CountDataRow(2) = 0

        XtraProgressBar1.BarValue = 0

        Dim daSize As New Mydata(adoConn, "", (TextBox3.Text)) 'ฐาน WEB
        Dim ds As New DataSet
        Try
            ds.Tables("COM_Company").Rows.Clear()
        Catch ex As Exception
        End Try
        ' A company code in TextBox5 limits the run to that one company; the code is quoted as in
        ' the e-mail branch.
        If TextBox5.Text.Trim <> "" Then
            sqlStr = "    SELECT  ID_Company,Company_Code  FROM    COM_Company  Where Company_Code='" & TextBox5.Text.Trim.Replace("'", "''") & "'"
        Else
            sqlStr = "    SELECT  ID_Company,Company_Code  FROM    COM_Company "
        End If
        daSize.GetDataset(ds, sqlStr, "COM_Company", False)
        xgp1.Visible = True
        xgp2.Visible = True
        Me.Refresh()
        For Each dr In ds.Tables("COM_Company").Rows
            CountDataRow(0) = 0
            CountDataRow(1) = 0
            CountDataRow(2) = 0
            XtraProgressBar1.BarValue = 0
            XtraProgressBar1.TextBegin = "   " & dr("Company_Code") & "... "
            Try
                ds.Tables("TAM_Work").Rows.Clear()
            Catch ex As Exception
            End Try
            ' The join keeps only TAM_Work rows whose person belongs to the current company, for
            ' the chosen year and month.
            sqlStr = " SELECT  TAM_Work.Work_Year, TAM_Work.work_Month, TAM_Work.PersonID, " & listField & "  FROM PNT_Person INNER JOIN TAM_Work ON dbo.PNT_Person.PersonID =  TAM_Work.PersonID Where  PNT_Person.CompanyID  = " & dr("ID_Company") & "  and  TAM_Work.Work_Year =  " & Years & "  and TAM_Work.work_Month = " & Month
            daSize.GetDataset(ds, sqlStr, "TAM_Work", False)
            CountDataRow(0) = ds.Tables("TAM_Work").Rows.Count   'ประมาณข้อมูลทั้งหมด

            For Each drWork In ds.Tables("TAM_Work").Rows
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' cExecute is created with "" rather than TextBox3's string, so the values
                    ' read above are written through a separate connection.
                    cmdsqlStr = " Update TAM_Work Set " & listFieldParam & " Where personid=" & drWork("PersonID") & " and  TAM_Work.Work_Year=" & Years & " and TAM_Work.work_Month=" & Month
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    Dim i As Int32
                    i = 1
                    ' Parameters are numbered in the same order as listFieldParam, DS then CKH for
                    ' each day. For days 5 and 6: @P1 DS5, @P2 CKH5, @P3 DS6, @P4 CKH6.
                    For j = 0 To splitArray.Length - 1
                        ' Appending "" turns a DBNull DS value into an empty string; the CKH value
                        ' is passed as it is.
                        cExecute.sqlParameter_Value("@P" & i, "NV", drWork("DS" & splitArray(j)) & "")
                        i = i + 1
                        cExecute.sqlParameter_Value("@P" & i, "B", drWork("CKH" & splitArray(j)))
                        i = i + 1
                    Next
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    ' A failed row shows a message and the loop moves on to the next row.
                    MessageBox.Show("Error")
                End Try

                CountDataRow(1) = CountDataRow(1) + 1
                ' The bar is recalculated only on every tenth row. With 250 rows, after 120 it
                ' shows Int(0.48*100) = 48. CountDataRow(0) is nonzero inside this loop, so the
                ' division is defined.
                If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                    If CountDataRow(1) Mod 10 = 0 Then
                        XtraProgressBar1.BarValue = Convert.ToInt32(Int((CountDataRow(1) / CountDataRow(0)) * 100))
                    End If
                End If

                Application.DoEvents()
            Next drWork
        Next
        xgp1.Visible = False
        xgp2.Visible = False

        Me.Refresh()
        MessageBox.Show("OK")
    End Sub

    Public Sub LoadTime_AutoRaldavan()
        Dim udc As C_UnzipFile
        Dim Directory As New System.IO.DirectoryInfo(txtDir.Text)

        Dim Files As System.IO.FileSystemInfo()
        Dim Files0 As System.IO.FileSystemInfo()
        Dim file As System.IO.FileSystemInfo

        Try
            ' MkDir throws if the folder already exists; that error is ignored so later runs
            ' continue.
            MkDir(txtDir.Text & "\BkupData")
        Catch ex As Exception
        End Try

        Try
            MkDir(txtDir.Text & "\0000\Transaction\BkupData")
        Catch ex As Exception
        End Try

        If Directory.Exists = False Then
            ListBox1.Items.Add("อ่าน " & txtDir.Text & " ไม่เจอ    ")
        Else
            udc = New C_UnzipFile

            ' txtSur holds the file pattern that selects the archives in txtDir.
            Files = Directory.GetFileSystemInfos(txtSur.Text)
            For Each file In Files
                ListBox1.Items.Add("อ่านไฟล์ " & file.Name)
                Try
                    ' A failed unzip is ignored, and the archive is still backed up and deleted
                    ' below.
                    udc.UnZipFile(file.FullName, txtDir.Text)
                Catch ex As Exception
                End Try
                Try
                    ' A backup with the same name is replaced by this archive.
                    System.IO.File.Copy(file.FullName, txtDir.Text & "\BkupData\" & file.Name, True)
                Catch ex As Exception

                End Try
                Try
                    Kill(file.FullName)
                Catch ex As Exception
                    ListBox1.Items.Add("ไม่สามารถลบ " & file.Name & "  ได้")
                End Try

                ' The Transaction folder is rescanned after each archive, so its text files are
                ' loaded before the next archive is unpacked. The outer loop already holds its own
                ' file array, so reassigning Directory does not change it.
                Directory = New System.IO.DirectoryInfo(txtDir.Text & "\0000\Transaction")

                Files0 = Directory.GetFileSystemInfos("*.txt")
                For Each fi0 In Files0
                    ListBox1.Items.Add("อ่านไฟล์ " & fi0.Name)
                    Try
                        ' If loading fails, both connection values are written to the list. The
                        ' file is still backed up and deleted, so it is not retried.
                        LoadTimeRaldavan(fi0.FullName)
                    Catch ex As Exception
                        ListBox1.Items.Add("ไม่ บันทึกได้")
                        ListBox1.Items.Add(sqlcon)
                        ListBox1.Items.Add(da_Tmp.Tmpsqlcon)
                        ListBox1.Items.Add("ไม่ บันทึกได้")
                    End Try

                    Try
                        System.IO.File.Copy(fi0.FullName, txtDir.Text & "\0000\Transaction\BkupData\" & fi0.Name, True)
                    Catch ex As Exception

                    End Try
                    Try
                        Kill(fi0.FullName)
                    Catch ex As Exception
                        ListBox1.Items.Add("ไม่สามารถลบ " & fi0.Name & "  ได้")
                    End Try

                Next
            Next

        End If
        ' Timer1 is restarted on every path, including when txtDir does not exist.
        Timer1.Start()
    End Sub
End Class
