' Lets the user pick employees by filter (all, a range within one grouping, or a range of employee
' codes), collect them in ListBox1, and turn each pick into output for a Word document. There are
' two output paths. When TypeProcess is 107 or E_Tiger.E_TigerTypeCase_ForDatabase is 4, AddPerson
' writes one TMP_DocEV row per person and Button10 runs a Word mail merge over that table from a
' chosen .docx template. Otherwise, Newfile writes a header to Emp.CSV and each pick appends a
' line; Word files kept as binary in TMP_WordReportTime are written to TmpEV.doc and opened
' through Button3, Button4 and Button5. The ds_Navigation and ds_Table datasets and the two
' calendar controls are shared state, and the date range drives every time total. The Load handler
' must create the table, set the salary flag and reset the output store before any person is
' added.
Imports System.IO 'FileStream 
Imports System.Data.OleDb
Imports System.Drawing
Imports Microsoft.Office.Interop


Public Class frmDBF_WordTime
    ''' <summary>
    ''' Holds two tables: "Navigation", the filtered person list that grd_Detail and Button1/Button6
    ''' read, and "TMP_WordReportTime", the stored Word files bound to mcc_GroupReport and GridEX1.
    ''' </summary>
    Dim ds_Navigation As New DataSet
    Dim da_Navigation As New Mydata(adoConn, "", "")
    Dim sql_ As String
    Dim dr As DataRow

    ''' <summary>
    ''' Holds the lookup tables Rdb_IDEmp, CM1–CM6 and TAM_SelectGroup, plus the scratch tables
    ''' "ckLeave" and "ckEdu", which are cleared and refilled for each person.
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")
    Dim CkAED As String
    Dim c_money As New CMoney
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Set once by CkEditMoney at load. AddPerson reads it to decide whether the real salary or an
    ''' empty string goes into the merge row.
    ''' </summary>
    Dim S_ckMoney As Boolean


    ''' <summary>
    ''' Relabels controls only in English mode, and Thai captions from the designer stay otherwise.
    ''' Labels come from two sets loaded in turn, so the same index means a different text before
    ''' and after the second LoadLabel call.
    ''' </summary>
    Public Sub LoadLang()

        If Lang = "E" Then
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)


            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 7)

            ' From here on, Ck_Label reads the "frmDBF_Word" set, so indexes 1–11 below are not
            ' the same labels as indexes 1–7 above.
            LoginTime.LoadLabel("frmDBF_Word")


            grd_Detail.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 1)
            grd_Detail.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 2)
            grd_Detail.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 3)
            ' In English mode the name columns are also rebound to the English fields, not just
            ' recaptioned.
            grd_Detail.Tables(0).Columns(2).DataMember = "FnameE"
            grd_Detail.Tables(0).Columns(3).DataMember = "LnameE"

            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            mcc_GroupReport.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 4)
            GridEX1.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 4)

            Button7.Text = LoginTime.Ck_Label(Me.Name, 5)
            Button8.Text = LoginTime.Ck_Label(Me.Name, 6)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 6)

            Button4.Text = LoginTime.Ck_Label(Me.Name, 7)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 8)
            Button5.Text = LoginTime.Ck_Label(Me.Name, 9)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 10)
            Me.Text = LoginTime.Ck_Label(Me.Name, 11)
            Label6.Text = TMsg.วันที่
            Button9.Text = "Delete List Name"


        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim I As Integer
        ' Only the person at the grid's current position is added; with an empty list it is -1
        ' and nothing is added.
        I = Me.BindingContext(ds_Navigation, "Navigation").Position
        ' The index is used straight as a row index into the Navigation table, which works because
        ' the grid is bound to that same table and in the same order.
        If I < 0 Then Exit Sub

        If Lang = "T" Then
            ListBox1.Items.Add(ds_Navigation.Tables("Navigation").Rows(I).Item("FnameT") & " " & ds_Navigation.Tables("Navigation").Rows(I).Item("LnameT")) 'เก็บค่าโดยพจกตัว Key ลงใน ListBox1
        Else
            ListBox1.Items.Add(ds_Navigation.Tables("Navigation").Rows(I).Item("FnameE") & " " & ds_Navigation.Tables("Navigation").Rows(I).Item("LnameE"))
        End If

        ' Mail-merge mode stores the person in TMP_DocEV, and no CSV line is written.
        If LoginTime.TypeProcess = 107 Or LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
            AddPerson(ds_Navigation.Tables("Navigation").Rows(I).Item("PersonID"))

        Else

                ' Append mode relies on Newfile or Button9 having already written the header. The
                ' column order built below must match that header field by field.
                file1 = New FileStream("c:\Lanvavia\Emp.CSV", IO.FileMode.Append, IO.FileAccess.Write, FileShare.Write)
                W1 = New StreamWriter(file1)
                Try

                    ' Text fields are joined with bare commas and no quoting, so any comma inside
                    ' a value is turned into a space to keep the column count fixed.
                    sqlStr = Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("InitialT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("PositionNameT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb1NameT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb2NameT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb3NameT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb4NameT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb5NameT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb6NameT") & "", ",", " ") & ","
                    sqlStr = sqlStr & ds_Navigation.Tables("Navigation").Rows(I).Item("PersonCardID") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("FnameT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("LnameT") & "", ",", " ") & ","
                    ' ck_Late returns its own fields, each with a leading comma: 20 leave totals,
                    ' late, early leave, StartDate, PassDate and absence. This matches the
                    ' header's LI1..LI20, Late, Beforce, StartDate, PassDate, Absent columns.
                    sqlStr = sqlStr & ds_Navigation.Tables("Navigation").Rows(I).Item("PersonCode") & ck_Late(ds_Navigation.Tables("Navigation").Rows(I).Item("Personid"), LoginTime.HP_M, ds_Navigation.Tables("Navigation").Rows(I).Item("StartDate"), ds_Navigation.Tables("Navigation").Rows(I).Item("PassDate"))
                    sqlStr = sqlStr & "," & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("PositionNameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("FnameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("LnameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb1NameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb2NameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb3NameE") & "", ",", " ") & "," & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("Cmb4NameE") & "", ",", " ")
                    sqlStr = sqlStr & "," & Replace(ds_Navigation.Tables("Navigation").Rows(I).Item("InitialE") & "", ",", " ")

                    W1.WriteLine(sqlStr)
                Finally
                    ' The Finally block releases the file even when a field read throws, so the
                    ' next append can open it.
                    W1.Close()
                    file1.Close()
                End Try

            
        End If


    End Sub

    ''' <summary>
    ''' Removes the scratch Word file and the CSV. Any failure, such as a missing folder or a file
    ''' still open in Word, is ignored so closing always goes ahead.
    ''' </summary>
    Private Sub frmDBF_WordTime_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            IO.File.Delete("c:\Lanvavia\TmpEV.doc")
        Catch ex As Exception
        End Try


        Try
            IO.File.Delete("c:\Lanvavia\Emp.CSV")
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Order matters here. Create makes sure TMP_WordReportTime exists before LoadR reads it,
    ''' CkEditMoney sets S_ckMoney before any AddPerson, and SubDri makes the photo folder that
    ''' AddPerson saves into.
    ''' </summary>
    Private Sub frmDBF_LUW_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()

        ' 107 for casino
        Create()
        CkEditMoney()
        SubDri() '     ---------ชุดเราเอง----------

        Try
            ' MkDir throws when the folder already exists, and that error is ignored.
            MkDir("c:\Lanvavia")
        Catch ex As Exception
        End Try

        Try
            ' Each session starts without an old CSV. In CSV mode, Newfile below writes a fresh
            ' header.
            IO.File.Delete("c:\Lanvavia\Emp.CSV")
        Catch ex As Exception
        End Try

        If LoginTime.TypeProcess = 107 Or LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
            ComboBox1.Visible = True
            Dim dDir As DirectoryInfo
            Dim dfi As FileSystemInfo
            Dim dFiles() As FileInfo
            ' If both conditions hold, the TELVATO folder wins. A missing folder makes GetFiles
            ' throw.
            If LoginTime.TypeProcess = 107 Then dDir = New DirectoryInfo(My.Application.Info.DirectoryPath & "\Casino")
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then dDir = New DirectoryInfo(My.Application.Info.DirectoryPath & "\TELVATO")
            ' Only .docx templates are listed, and the first one found is preselected, so Button10
            ' can run without a manual choice.
            dFiles = dDir.GetFiles("*.docx")
            Dim I As Integer = 0
            For Each dfi In dFiles
                ComboBox1.Items.Add(dfi.Name)
                If i = 0 Then
                    ComboBox1.Text = dfi.Name
                    i += 1
                End If


            Next


        Else
            Newfile()
        End If
        ' This is the first person query. No radio handler is attached yet, so the initial filter
        ' comes from the designer's default radio state.
        Load_DataOption()

        grd_Detail.SetDataBinding(ds_Navigation, "Navigation")
        LoadR()

        ' The combo and the grid share one table, so selecting in either moves the same current
        ' row that Button3 and Button7 use.
        mcc_GroupReport.SetDataBinding(ds_Navigation, "TMP_WordReportTime")
        GridEX1.SetDataBinding(ds_Navigation, "TMP_WordReportTime")
        Load_DataSelect() '   -------โลด-------

        ' The handlers are attached only after the lookup and person tables are filled, so the
        ' loading above triggers no extra requeries.
        setOptinClick()


        CalendarCombo1.Value = Now
        CalendarCombo2.Value = Now
        ' Merge mode hides the stored-Word-file controls and empties TMP_DocEv, so a merge only
        ' contains people added in this session.
        If LoginTime.TypeProcess = 107 Or LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
            Button10.Visible = True
            Button4.Visible = False
            Button3.Visible = False
            Label2.Visible = False
            mcc_GroupReport.Visible = False
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " DELETE TMP_DocEv"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' If the purge fails, it is rolled back and rows from an earlier session stay in
                ' the merge source.
                cExecute.Rollback()
            End Try

        Else
            Button10.Visible = False
        End If

    End Sub

    Dim file1 As FileStream
    Dim W1 As StreamWriter
    Dim _salary As String
    Dim _salaryText As String
    ''' <summary>
    ''' Writes the CSV header and truncates any existing file. Button1 and Button6 append data lines
    ''' in exactly this column order.
    ''' </summary>
    Public Sub Newfile()

        Dim I As Integer
        file1 = New FileStream("c:\Lanvavia\Emp.CSV", IO.FileMode.Create, IO.FileAccess.Write, FileShare.Read)
        ' The header is written in the system's default ANSI code page.
        W1 = New StreamWriter(file1, System.Text.Encoding.Default)
        ' The loop extends ",LI1" with ",LI2" through ",LI20", giving one column per leave kind,
        ' 20 in all, to match ck_Late's loop.
        Dim cmb As String = ",LI1"
        For I = 2 To 20
            cmb = cmb & ",LI" & I
        Next
        cmb = cmb & ",Late,Beforce"

        cmb = cmb & ",StartDate,PassDate,Absent,PositionNameE,FnameE,LnameE,Cmb1NameE,Cmb2NameE,Cmb3NameE,Cmb4NameE"
        cmb = cmb & ",InitialE"

        W1.WriteLine("InitialT,PositionNameT,Cmb1NameT,Cmb2NameT,Cmb3NameT,Cmb4NameT,Cmb5NameT,Cmb6NameT,PersonCardID,FnameT,LnameT,ID_Emp" & cmb) 'เขียนไฟล์ใน file1
        W1.Close()
        file1.Close()
    End Sub

    ''' <summary>
    ''' Builds the CSV time fields for one person over the calendar range, each prefixed by a comma.
    ''' Leave and absence become "days-hh:mm" using HD minutes per day, and late and early leave
    ''' become "count-hh:mm". The aggregate query has no GROUP BY, so it returns one row even with
    ''' no matching days, and NULL sums become 0 through Val.
    ''' </summary>
    Public Function ck_Late(ByVal TmpPersonID As String, ByVal HD As Integer, ByVal DST As Date, ByVal DPT As Date) As String

        Dim Tabel(5) As Integer
        Dim sqlst As String
        Dim drL As DataRow
        Dim ii As Integer

        Try
            ' On the first call ds_Table has no "ckLeave" table, so Clear fails on Nothing and the
            ' error is ignored. On later calls Clear empties the previous person's row.
            ds_Table.Tables("ckLeave").Clear()
        Catch ex As Exception

        End Try

        ' Produces "SUM(LeaveI1+LeaveD1) AS I1" through "I20", adding the two parts of each leave
        ' kind.
        sqlst = "SUM(LeaveI1+LeaveD1) AS I1 "
        For ii = 2 To 20
            sqlst = sqlst & ",SUM(LeaveI" & ii & "+LeaveD" & ii & " ) AS I" & ii
        Next
        sqlst = sqlst & ",sum(C_DayAbs_D) as ABs ,sum(Late_TimeIn) as Late1 ,sum(C_Late) as C1, sum(Beforce_TimeOut) as Beforce1 ,sum(C_Beforce) as E1 "

        ' BETWEEN includes both calendar dates. TmpPersonID is inserted as a bare number.
        sqlStr = "SELECT " & sqlst & " From TAM_TimeDay " _
                & "Where Personid=" & TmpPersonID & " and (TAM_TimeDay.WorkDay between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "

        da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)


        If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
            drL = ds_Table.Tables("ckLeave").Rows(0)
            '--------------------01------------------
            For ii = 1 To 20
                ' The sum is in minutes and is split into whole days of HD minutes, then hours and
                ' minutes. With 1000 and HD = 480, that gives 2 days, a remainder of 40, so
                ' "02-00:40". HD must be nonzero whenever a total is positive, or integer division
                ' throws.
                Tabel(1) = Val(drL("I" & ii) & "")
                If Tabel(1) > 0 Then
                    Tabel(2) = Tabel(1) \ HD
                    Tabel(1) = Tabel(1) Mod HD
                    Tabel(3) = Tabel(1) \ 60
                    Tabel(4) = Tabel(1) Mod 60


                    ' Format "00" pads to two digits but does not cut longer values, so 123 days
                    ' prints as "123".
                    ck_Late = ck_Late & "," & Format(Tabel(2), "00") & "-" & Format(Tabel(3), "00") & ":" & Format(Tabel(4), "00")
                Else
                    ck_Late = ck_Late & ",00-00:00"
                End If
            Next
            '-----------------------------------------------------------------

            Tabel(1) = Val(drL("c1") & "")
            ' For late arrivals, the first part is the count of late days (C1), not days of time.
            ' With C1 = 3 and Late1 = 135 minutes, the field is "03-02:15".
            Tabel(4) = Val(drL("Late1") & "")
            Tabel(2) = Tabel(4) \ 60
            Tabel(3) = Tabel(4) Mod 60
            ck_Late = ck_Late & "," & Format(Tabel(1), "00") & "-" & Format(Tabel(2), "00") & ":" & Format(Tabel(3), "00")

            ' Early leave follows the same pattern, using the C_Beforce count and the
            ' Beforce_TimeOut minutes.
            Tabel(1) = Val(drL("E1") & "")
            Tabel(4) = Val(drL("Beforce1") & "")
            Tabel(2) = Tabel(4) \ 60
            Tabel(3) = Tabel(4) Mod 60
            ck_Late = ck_Late & "," & Format(Tabel(1), "00") & "-" & Format(Tabel(2), "00") & ":" & Format(Tabel(3), "00")
            '-------------------------------------------------------
            If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                ck_Late = ck_Late & "," & DST.ToString("dd-MM-yyyy", CITH)

                ck_Late = ck_Late & "," & DPT.ToString("dd-MM-yyyy", CITH)
            Else
                ck_Late = ck_Late & "," & ConvertDate(DST)

                ck_Late = ck_Late & "," & ConvertDate(DPT)
            End If


            '------------------------------------------
            Tabel(1) = Val(drL("ABs") & "")
            If Tabel(1) > 0 Then
                Tabel(2) = Tabel(1) \ HD
                Tabel(1) = Tabel(1) Mod HD
                Tabel(3) = Tabel(1) \ 60
                Tabel(4) = Tabel(1) Mod 60
                ck_Late = ck_Late & "," & Format(Tabel(2), "00") & "-" & Format(Tabel(3), "00") & ":" & Format(Tabel(4), "00")
            Else
                ck_Late = ck_Late & ",00-00:00"
            End If


        End If
        Return ck_Late
    End Function

    ''' <summary>
    ''' Reloads the stored Word files. The bound combo and grid pick up the new rows, and the
    ''' current row can change.
    ''' </summary>
    Sub LoadR()
        Try
            ds_Navigation.Tables("TMP_WordReportTime").Clear()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT  * FROM  TMP_WordReportTime  "
        da_Navigation.GetDataset(ds_Navigation, sqlStr, "TMP_WordReportTime", False)

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the selected stored file's bytes to TmpEV.doc and opens it with the shell's
    ''' associated program. Any failure, including no selection, is silently ignored.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        XpGradientPanel2.Visible = True
        Try
            Dim byteA() As Byte
            ' The combo's Value must be the Word_File byte array. Anything else fails the
            ' conversion and lands in the Catch.
            byteA = mcc_GroupReport.Value
            Dim myStream As New FileStream("C:\Lanvavia\TmpEV.doc", FileMode.Create, FileAccess.Write) 'เขียน


            myStream.Write(byteA, 0, byteA.Length)
            myStream.Flush()
            myStream.Close()
            Reset()
            Process.Start("C:\Lanvavia\TmpEV.doc")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tries to create the stored-file table on every load. Once the table exists, the CREATE fails
    ''' and is rolled back, so this works as "create if missing".
    ''' </summary>
    Sub Create()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' When adoConn is 1, SQL Server syntax is used (IDENTITY, COLLATE). The other dialect
            ' uses a DBA-owned table with a DEFAULT autoincrement key.
            If adoConn = 1 Then
                cmdsqlStr = "CREATE TABLE [TMP_WordReportTime]([ID_Report] [numeric](18, 0) IDENTITY (1, 1) NOT NULL, [Report_FileName] [nvarchar](200) COLLATE Thai_CI_AS NULL, " & _
                " [Word_File] [image] NULL, CONSTRAINT [PK_TMP_WordReportTime] PRIMARY KEY CLUSTERED ([ID_Report]) ON [PRIMARY]) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            Else

                cmdsqlStr = " CREATE TABLE DBA.TMP_WordReportTime (ID_report  numeric(9,0) NOT NULL DEFAULT autoincrement,Report_FileName  varchar(200) NULL,Word_File  image NULL,PRIMARY KEY ( ID_report ));"

            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new stored file by copying the blank TmpEV.doc shipped beside the executable into
    ''' the work folder and opening it. Button5 later saves that same path.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        XpGradientPanel2.Visible = True

        Try
            IO.File.Delete("c:\Lanvavia\TmpEV.doc")
        Catch ex As Exception
        End Try

        ' File.Copy does not overwrite, which is why the old copy is deleted just above. A missing
        ' source file throws here uncaught.
        IO.File.Copy(Application.StartupPath & "\TmpEV.doc", "c:\Lanvavia\TmpEV.doc")

        Process.Start("C:\Lanvavia\TmpEV.doc")
    End Sub

    ''' <summary>
    ''' Saves the edited TmpEV.doc as a new TMP_WordReportTime row, named by txtFileName. If the
    ''' file can't be read, the click does nothing.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button5.Click
        Dim inBuffer() As Byte
        Try
            Dim myStream As New FileStream("c:\Lanvavia\TmpEV.doc", FileMode.Open, FileAccess.Read) 'อ่าน

            ' ReDim takes an upper bound, so the -1 gives exactly Length bytes. A 2048-byte file
            ' gives inBuffer(2047), which is 2048 elements.
            ReDim inBuffer(myStream.Length - 1)

            myStream.Read(inBuffer, 0, inBuffer.Length)

            myStream.Close()
            Reset()
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The two ? markers pair, in order, with @p1 (file name) and @p2 (bytes) added below.
            cmdsqlStr = " INSERT INTO TMP_WordReportTime(Report_FileName,Word_File) VALUES(?,?)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.sqlParameter_Value("@p1", "NV", txtFileName.Text)
            cExecute.sqlParameter_Value("@p2", "IM", inBuffer)
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' The panel is hidden and the scratch file deleted only after a successful insert. On
        ' error, both stay so the user can retry.
        XpGradientPanel2.Visible = False
        Try
            IO.File.Delete("c:\Lanvavia\TmpEV.doc")
        Catch ex As Exception
        End Try
        LoadR()
    End Sub

    ''' <summary>
    ''' Routes the radio clicks and range-combo closes to the shared handlers. It is called once,
    ''' from Load.
    ''' </summary>
    Sub setOptinClick()

        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp

        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp 'แยกไปแทน
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub

    ''' <summary>
    ''' Dispatches on the control's Name string, so renaming these controls breaks the match.
    ''' Picking a range end also switches to that filter mode before requerying.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = sender

        Select Case mcc.Name

            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True

        End Select
        Load_DataOption()
    End Sub
    Private Sub rdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Load_DataOption()
    End Sub
    ''' <summary>
    ''' Rebuilds the Navigation person list from the checked radio button. ckStr stays Nothing for
    ''' "all", which concatenates as an empty string.
    ''' </summary>
    Sub Load_DataOption()
        Dim ckStr As String

        If rdb_All.Checked = True Then
            ckStr = ""
        End If

        If rdb_Cm1.Checked = True Then
            ' In grouping mode with no grouping kind chosen, the method returns and leaves the
            ' previous list in place.
            If Trim(mcc_SelectGroup.Text & "") = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                ' The grouping number picks the column. Value 3 with range ends 5 and 9 gives "and
                ' (PNT_Person.Cmb3ID between 5 and 9)". A Value of 0 or less adds no filter.
                ckStr = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If


        End If


        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled to keep the codes valid SQL literals. The range compares
            ' PersonCode as text, so ordering is by characters, not numbers.
            ckStr = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If


        Try
            ds_Navigation.Tables("Navigation").Clear()
        Catch ex As Exception

        End Try

        ' LoginTime.L_Wh must end in a WHERE condition, because ckStr and the company filter both
        ' start with "and". Inner joins leave out anyone missing a position, initial or any of the
        ' six groupings.
        sqlStr = " SELECT  PNT_Person.StartDate, PNT_Person.PassDate, PNT_Person.PersonID, PNM_Initial.InitialT ,PNM_Initial.InitialE,  " & _
        " PNM_Position.PositionNameT,PNM_Position.PositionNameE, PNM_Cmb1.Cmb1NameT, PNM_Cmb2.Cmb2NameT,PNM_Cmb3.Cmb3NameT,  PNM_Cmb4.Cmb4NameT,PNM_Cmb1.Cmb1NameE, PNM_Cmb2.Cmb2NameE,PNM_Cmb3.Cmb3NameE,  PNM_Cmb4.Cmb4NameE,  PNM_Cmb5.Cmb5NameT,  PNM_Cmb6.Cmb6NameT, PNT_Person.PersonCode, PNT_Person.PersonCardID ," & _
        " PNT_Person.FnameT,  PNT_Person.LnameT,  PNT_Person.FnameE,  PNT_Person.LnameE,PNT_Person.TypeProcessSalary ,PNT_Person.Salary " & _
        " FROM  PNT_Person INNER JOIN  PNM_Position ON PNT_Person.PositionID =  PNM_Position.PositionID INNER JOIN PNM_Cmb1 ON PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID INNER JOIN PNM_Cmb2 ON  PNT_Person.Cmb2ID = PNM_Cmb2.Cmb2ID" & _
        " INNER JOIN PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID INNER JOIN  PNM_Cmb4 ON PNT_Person.Cmb4ID = PNM_Cmb4.Cmb4ID INNER JOIN PNM_Cmb5" & _
        " ON  PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID INNER JOIN PNM_Cmb6 ON  PNT_Person.cmb6ID =  PNM_Cmb6.cmb6ID INNER JOIN PNM_Initial ON  PNT_Person.InitialID =  PNM_Initial.InitialID  " & LoginTime.L_Wh & ckStr & " and  PNT_Person.CompanyID=" & LoginTime.ID_Company & "  order by PNT_Person.PersonCode"

        da_Navigation.GetDataset(ds_Navigation, sqlStr, "Navigation", False)

    End Sub
    ''' <summary>
    ''' Fills the code list for both employee-range combos and the distinct values of groupings 1–6.
    ''' Only CM1 is bound at first, and mcc_SelectGroup_CloseUp rebinds to the chosen CMn.
    ''' </summary>
    Sub Load_DataSelect()

        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
        mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh

        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")


        '----------------2-------------------------
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh

        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)


        '------------------3----------------------
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '--------------- 4-------------------
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        '--------------- 5-------------------
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        '---------------6-------------------
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        ' Supplies the list of grouping kinds whose Value is the n used in "CM" & n and in the
        ' Cmb<n>ID filter.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    ''' <summary>
    ''' Turns on salary output when ADM_CkProgram has any row for this user with the ProCode checked
    ''' here.
    ''' </summary>
    Sub CkEditMoney()

        'ck ด้วย
        Dim ds_Edit As New DataSet 'ดู Table manage
        Dim da_Edit As New Mydata(adoConn, "", "") 'ดู Table manage
        S_ckMoney = False
        sqlStr = "SELECT   * FROM  ADM_CkProgram WHERE ( ProCode='ZVSA'  )  and  UserID = " & LoginTime.L_IDUser
        da_Edit.GetDataset(ds_Edit, sqlStr, "A", False)
        If ds_Edit.Tables("A").Rows.Count > 0 Then S_ckMoney = True
    End Sub

    ''' <summary>
    ''' Adds every person in the current filtered list. The CSV line layout is a copy of Button1's,
    ''' so a change to one must be made in both and in Newfile's header.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button6.Click
        Dim dr As DataRow
        Dim I As Integer
        I = 0

        ' The file is opened in both modes. In merge mode nothing is written, and Append creates
        ' an empty file if none exists.
        file1 = New FileStream("c:\Lanvavia\Emp.CSV", IO.FileMode.Append, IO.FileAccess.Write, FileShare.Write)
        W1 = New StreamWriter(file1)
        Try

            For Each dr In ds_Navigation.Tables("Navigation").Rows


                If Lang = "T" Then
                    ListBox1.Items.Add(dr.Item("FnameT") & " " & dr.Item("LnameT"))
                Else
                    ListBox1.Items.Add(dr.Item("FnameE") & " " & dr.Item("LnameE"))
                End If

                If LoginTime.TypeProcess = 107 Or LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
                    AddPerson(dr.Item("PersonID"))

                Else


                    sqlStr = Replace(dr.Item("InitialT") & "", ",", " ") & ","
                    sqlStr = sqlStr & Replace(dr.Item("PositionNameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb1NameT") & "", ",", " ")
                    sqlStr = sqlStr & "," & Replace(dr.Item("Cmb2NameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb3NameT") & "", ",", " ")
                    sqlStr = sqlStr & "," & Replace(dr.Item("Cmb4NameT") & "", ",", " ") & "," & Replace(dr.Item("Cmb5NameT") & "", ",", " ")
                    sqlStr = sqlStr & "," & Replace(dr.Item("Cmb6NameT") & "", ",", " ") & "," & dr.Item("PersonCardID")
                    sqlStr = sqlStr & "," & Replace(dr.Item("FnameT") & "", ",", " ") & "," & Replace(dr.Item("LnameT") & "", ",", " ") & "," & dr.Item("PersonCode") & ck_Late(dr.Item("Personid"), LoginTime.HP_M, dr.Item("StartDate"), dr.Item("PassDate"))
                    sqlStr = sqlStr & "," & Replace(dr.Item("PositionNameE") & "", ",", " ") & "," & Replace(dr.Item("FnameE") & "", ",", " ") & "," & Replace(dr.Item("LnameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb1NameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb2NameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb3NameE") & "", ",", " ") & "," & Replace(dr.Item("Cmb4NameE") & "", ",", " ")
                    sqlStr = sqlStr & "," & Replace(dr.Item("InitialE") & "", ",", " ")
                    W1.WriteLine(sqlStr)

                End If
                I += 1

            Next

        Finally
            W1.Close()
            file1.Close()
        End Try
    End Sub


    Dim ds_conFig As New DataSet
    Dim da_conFig As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Collects one person's details, time totals for the calendar range, a resized photo and a
    ''' level-1 degree into one TMP_DocEV row for Button10's mail merge. Parameters go in column
    ''' order: PersonID, then N1–N17.
    ''' </summary>
    Public Sub AddPerson(ByVal Personid As String)

        Dim Pic1 As String
        Dim ckMoney As String

        Try
            ds_conFig.Tables("P").Clear()
        Catch ex As Exception

        End Try

        ' Without the permission, the query returns an empty literal in place of the salary, so
        ' the merge field is blank.
        If Not S_ckMoney = True Then
            ckMoney = " '' as ShowSalary "
        Else
            ckMoney = " PNT_Person.Salary as ShowSalary "
        End If

        sqlStr = " SELECT  " & ckMoney & "  , dbo.date1(PNT_Person.StartDate,getdate()) as Age, " & " PNT_Person.PassDate , PNT_Person.numProof, PNM_Initial.InitialE + ' ' +  PNT_Person.FnameE + ' ' +  PNT_Person.LnameE AS NName,PNT_Person.PersonID, PNT_Person.PersonCode,PNT_Person.PersonCardID, " & _
        " PNT_Person.InitialID,  PNM_Initial.InitialCode,PNM_Initial.InitialT,  PNM_Initial.InitialE, PNT_Person.FnameT, PNT_Person.LnameT,  PNM_Sex.SexT, PNM_Position.PositionCode,  PNM_Position.PositionNameE,PNM_Position.PositionNameT,  PNM_Cmb1.Cmb1Code, " & _
        " PNM_Cmb1.Cmb1NameT,  PNM_Cmb1.Cmb1NameE , PNM_Cmb6.Cmb6Code,PNM_Cmb6.Cmb6NameT, PNM_Cmb4.Cmb4Code, PNM_Cmb4.Cmb4NameT, PNM_Cmb3.Cmb3Code,PNM_Cmb3.Cmb3NameT,  PNM_Cmb2.Cmb2Code, PNM_Cmb2.Cmb2NameT, PNM_Cmb5.Cmb5Code,PNM_Cmb5.Cmb5NameT,PNT_Person.SexID   ,Pnt_person.PersonPic,Pnt_person.StartDate " & LoginTime.sqlForm & " Where Pnt_person.personid = " & Personid

        da_conFig.GetDataset(ds_conFig, sqlStr, "P", False)

        If ds_conFig.Tables("P").Rows.Count > 0 Then

            Dim ckLeave(4) As String

            Try
                ds_Table.Tables("ckLeave").Clear()
            Catch ex As Exception

            End Try
            Dim Tabel(10) As Integer
            Dim drL As DataRow
            Dim i As Integer

            Dim sqlst As String

            Dim wStr As String
            ' Only leave kinds 2 and 3 are summed here, unlike the 20 in ck_Late.
            sqlst = " SUM(LeaveI2+LeaveD2) AS I2 , SUM(LeaveI3+LeaveD3) AS I3 "

            sqlst = sqlst & ",sum(C_DayAbs_D) as ABs ,sum(Late_TimeIn) as Late1 ,sum(C_Late) as C1, sum(Beforce_TimeOut) as Beforce1 ,sum(C_Beforce) as E1 "

            wStr = " and (TAM_TimeDay.WorkDay between '" & ConvertDate(CalendarCombo1.Value) & "' and '" & ConvertDate(CalendarCombo2.Value) & "') "

            sqlStr = "SELECT " & sqlst & " From TAM_TimeDay" & " Where Personid=" & Personid & wStr

            da_Table.GetDataset(ds_Table, sqlStr, "ckLeave", False)

            ' These start empty and keep that value only if the summary query returns no row.
            ckLeave(1) = ""
            ckLeave(2) = ""
            ckLeave(3) = ""
            ckLeave(4) = ""
            If ds_Table.Tables("ckLeave").Rows.Count > 0 Then
                drL = ds_Table.Tables("ckLeave").Rows(0)
                ' Late arrivals become "count-hh:mm". C1 = 2 with Late1 = 75 minutes gives
                ' "02-01:15".
                Tabel(1) = Val(drL("c1") & "")
                Tabel(4) = Val(drL("Late1") & "")
                Tabel(2) = Tabel(4) \ 60
                Tabel(3) = Tabel(4) Mod 60
                ckLeave(4) = Format(Tabel(1), "00") & "-" & Format(Tabel(2), "00") & ":" & Format(Tabel(3), "00")

                ' Absence minutes become days of HP_M minutes. With 1500 and HP_M = 480, that is 3
                ' days, a remainder of 60, so "03-01:00".
                Tabel(1) = Val(drL("ABs") & "")
                If Tabel(1) > 0 Then
                    Tabel(2) = Tabel(1) \ LoginTime.HP_M
                    Tabel(1) = Tabel(1) Mod LoginTime.HP_M
                    Tabel(3) = Tabel(1) \ 60
                    Tabel(4) = Tabel(1) Mod 60
                    ckLeave(2) = Format(Tabel(2), "00") & "-" & Format(Tabel(3), "00") & ":" & Format(Tabel(4), "00")
                Else
                    ckLeave(2) = "00-00:00"
                End If
                Tabel(1) = Val(drL("I3") & "")
                If Tabel(1) > 0 Then
                    Tabel(2) = Tabel(1) \ LoginTime.HP_M
                    Tabel(1) = Tabel(1) Mod LoginTime.HP_M
                    Tabel(3) = Tabel(1) \ 60
                    Tabel(4) = Tabel(1) Mod 60
                    ckLeave(1) = Format(Tabel(2), "00") & "-" & Format(Tabel(3), "00") & ":" & Format(Tabel(4), "00")
                Else
                    ckLeave(1) = "00-00:00"
                End If

                Tabel(1) = Val(drL("I2") & "")
                If Tabel(1) > 0 Then
                    Tabel(2) = Tabel(1) \ LoginTime.HP_M
                    Tabel(1) = Tabel(1) Mod LoginTime.HP_M
                    Tabel(3) = Tabel(1) \ 60
                    Tabel(4) = Tabel(1) Mod 60
                    ckLeave(3) = Format(Tabel(2), "00") & "-" & Format(Tabel(3), "00") & ":" & Format(Tabel(4), "00")
                Else
                    ckLeave(3) = "00-00:00"
                End If
            End If

            Dim Tmppic(2) As String
            ' Two spaces are used instead of empty strings when the mode-4 proof number and pass
            ' date don't apply.
            Tmppic(1) = "  "
            Tmppic(2) = "  "
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
                Tmppic(1) = ds_conFig.Tables("P").Rows(0).Item("numProof") & ""
                Tmppic(2) = Format(ds_conFig.Tables("P").Rows(0).Item("PassDate"), "dd/MMM/yy")
            End If

            Try
                Dim MyData1() As Byte
                ' A NULL or unreadable photo throws here, and the Catch substitutes the
                ' placeholder image.
                MyData1 = ds_conFig.Tables("P").Rows(0).Item("PersonPic")
                Dim ms As New System.IO.MemoryStream(MyData1)

                Dim oBitmap1 As New Bitmap(ms)
                Dim I1 As Double
                ' The height is scaled so the photo keeps its proportions at a width of 90.
                I1 = (90 * oBitmap1.Height) / oBitmap1.Width

                ' The image is decoded again from the same stream and drawn at 90 × I1. A 300×400
                ' photo gives I1 = 90 × 400 / 300 = 120, so 90×120. I1 is converted to an integer
                ' size.
                Dim Resized1 As New Bitmap(System.Drawing.Image.FromStream(ms), 90, I1)
                Resized1.Save(Application.StartupPath & "\TmpPic\" & Personid & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
            Catch ex As Exception
                Try
                    ' The placeholder GIF is copied under the .jpg name the merge field expects.
                    ' If that file already exists, the copy fails and the old file stays.
                    IO.File.Copy(Application.StartupPath & "\nopicsE.gif", Application.StartupPath & "\TmpPic\" & Personid & ".jpg")
                Catch ex2 As Exception

                End Try
            End Try


            Try


                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Insert into TMP_DocEV(PersonID,N1,N2,N3,N4,N5,N6,N7,N8,N9,N10,N11,N12,N13,N14,N15,N16,N17) values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.sqlParameter_Value("@p1", "NM", Personid)
                cExecute.sqlParameter_Value("@p2", "V", ds_conFig.Tables("P").Rows(0).Item("NName"))
                Pic1 = Application.StartupPath & "\TmpPic\" & Personid & ".jpg"

                ' The path is stored quoted and with every backslash doubled, the form a Word
                ' field code uses for a file path.
                Pic1 = Chr(34) & Pic1 & Chr(34)
                cExecute.sqlParameter_Value("@p3", "V", Pic1.Replace("\", "\\"))

                cExecute.sqlParameter_Value("@p4", "V", ds_conFig.Tables("P").Rows(0).Item("Cmb1NameT"))

                cExecute.sqlParameter_Value("@p5", "V", Format(ds_conFig.Tables("P").Rows(0).Item("StartDate"), "dd/MMM/yy"))

                cExecute.sqlParameter_Value("@p6", "V", ds_conFig.Tables("P").Rows(0).Item("PositionNameE"))

                cExecute.sqlParameter_Value("@p7", "V", ds_conFig.Tables("P").Rows(0).Item("PersonCode"))

                cExecute.sqlParameter_Value("@p8", "V", ckLeave(1))
                cExecute.sqlParameter_Value("@p9", "V", ckLeave(2))

                cExecute.sqlParameter_Value("@p10", "V", ckLeave(3))
                cExecute.sqlParameter_Value("@p11", "V", ckLeave(4))
                cExecute.sqlParameter_Value("@p12", "V", Format(CalendarCombo1.Value, "dd/MMM/yy"))
                cExecute.sqlParameter_Value("@p13", "V", Format(CalendarCombo2.Value, "dd/MMM/yy"))
                ' ck ด้วย
                cExecute.sqlParameter_Value("@p14", "V", Tmppic(1))
                cExecute.sqlParameter_Value("@p15", "V", Tmppic(2))

                cExecute.sqlParameter_Value("@p16", "V", ds_conFig.Tables("P").Rows(0).Item("ShowSalary") & "")
                cExecute.sqlParameter_Value("@p17", "V", ds_conFig.Tables("P").Rows(0).Item("Age") & "")

                ' Mode 4 supplies the name, grouping and position values again in the chosen
                ' language, using the Thai fields when Lang is "T".
                If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
                    If Lang = "T" Then
                        cExecute.sqlParameter_Value("@p2", "V", ds_conFig.Tables("P").Rows(0).Item("InitialT") & " " & ds_conFig.Tables("P").Rows(0).Item("FnameT") & " " & ds_conFig.Tables("P").Rows(0).Item("LnameT"))
                        cExecute.sqlParameter_Value("@p4", "V", ds_conFig.Tables("P").Rows(0).Item("Cmb1NameT"))
                        cExecute.sqlParameter_Value("@p6", "V", ds_conFig.Tables("P").Rows(0).Item("PositionNameT"))
                    Else
                        cExecute.sqlParameter_Value("@p4", "V", ds_conFig.Tables("P").Rows(0).Item("Cmb1NameE"))
                    End If
                End If

                '------------------------------------

                Dim sqlE2 As String

                ' A failed degree lookup leaves N17 empty instead of cancelling the whole insert.
                Try
                    sqlE2 = ""
                    Try
                        ds_Table.Tables("ckEdu").Clear()
                    Catch ex As Exception

                    End Try
                    sqlStr = " SELECT     PNT_Education.EducateID,  PNT_Education.EducateLevel,  PNM_Degree.DegreeT " & _
                    "FROM  PNT_Education INNER JOIN PNM_Degree ON  PNT_Education.DegreeID = PNM_Degree.DegreeID  " & " Where PNT_Education.EducateLevel =1  and PNT_Education.Personid=" & Personid
                    da_Table.GetDataset(ds_Table, sqlStr, "ckEdu", False)
                    If ds_Table.Tables("ckEdu").Rows.Count > 0 Then sqlE2 = ds_Table.Tables("ckEdu").Rows(0).Item("DegreeT") & ""

                Catch ex As Exception
                    sqlE2 = ""
                End Try
                cExecute.sqlParameter_Value("@p18", "V", sqlE2)

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception
                ' A failed insert is rolled back silently. The caller has already added the name
                ' to ListBox1, so the list can show someone missing from the merge.
                cExecute.Rollback()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Deletes the current stored Word file after confirmation, with No as the default button. The
    ''' key is the ID_Report that DS_GetColum reads from ds_Navigation's TMP_WordReportTime.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button7.Click
        If ds_Navigation.Tables("TMP_WordReportTime").Rows.Count > 0 Then

            If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Delete   TMP_WordReportTime Where TMP_WordReportTime.ID_Report=" & da_Navigation.DS_GetColum(Me, ds_Navigation, "ID_Report", "TMP_WordReportTime")
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            LoadR()

        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        XpGradientPanel2.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the pick list and resets the matching output store: it empties TMP_DocEv in merge
    ''' mode or rewrites Emp.CSV with only its header otherwise. Merge mode also reapplies the same
    ''' visibility as Load.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button9.Click
        ListBox1.Items.Clear()
        If LoginTime.TypeProcess = 107 Or LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
            Button10.Visible = True
            Button4.Visible = False
            Button3.Visible = False

            Label2.Visible = False
            mcc_GroupReport.Visible = False
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " DELETE TMP_DocEv"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        Else
            Try
                IO.File.Delete("c:\Lanvavia\Emp.CSV")
            Catch ex As Exception
            End Try
            Newfile()
        End If
    End Sub

    ''' <summary>
    ''' Makes the folder where AddPerson saves each person's resized photo. The error when it
    ''' already exists is ignored.
    ''' </summary>
    Sub SubDri()

        Try
            MkDir(Application.StartupPath & "\TmpPic")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' These Word automation objects are used only inside Button10_Click and are set to Nothing
    ''' when it finishes.
    ''' </summary>
    Dim oApp As Word.Application
    Dim oMainDoc As Word.Document

    ''' <summary>
    ''' The ANSI ShellExecute is used to open the merged document with its associated program.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer

    Const SW_HIDE As Short = 0
    Const SW_MAXIMIZE As Short = 3
    Const SW_MINIMIZE As Short = 6
    Const SW_RESTORE As Short = 9
    Const SW_SHOW As Short = 5
    Const SW_SHOWDEFAULT As Short = 10
    ''' <summary>
    ''' This is the only show-window value passed below, and it opens the result maximized.
    ''' </summary>
    Const SW_SHOWMAXIMIZED As Short = 3
    Const SW_SHOWMINIMIZED As Short = 2
    Const SW_SHOWMINNOACTIVE As Short = 7
    Const SW_SHOWNA As Short = 8
    Const SW_SHOWNOACTIVATE As Short = 4
    Const SW_SHOWNORMAL As Short = 1

    Const ERROR_FILE_NOT_FOUND As Short = 2
    Const ERROR_PATH_NOT_FOUND As Short = 3
    Const ERROR_BAD_FORMAT As Short = 11
    Const SE_ERR_ACCESSDENIED As Short = 5
    Const SE_ERR_ASSOCINCOMPLETE As Short = 27
    Const SE_ERR_DDEBUSY As Short = 30
    Const SE_ERR_DDEFAIL As Short = 29
    Const SE_ERR_DDETIMEOUT As Short = 28
    Const SE_ERR_DLLNOTFOUND As Short = 32
    Const SE_ERR_NOASSOC As Short = 31
    Const SE_ERR_OOM As Short = 8
    Const SE_ERR_SHARE As Short = 26
    Const STYLE_NORMAL As Short = 11

    ''' <summary>
    ''' Runs the mail merge. It opens the chosen template, points its data source at TMP_DocEV
    ''' through the CPerson ODBC DSN with the TUID/TPW login, merges into a new document, saves that
    ''' under a unique temp .docx and opens it.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Dim CkCmb(32) As String

        Dim NewT As String
        Dim flds As String
        Dim i As Integer
        Dim docPath As String
        Dim selectSql As String


        ' Nothing happens without a template, which Load preselects when the folder has any .docx.
        If ComboBox1.Text = "" Then Exit Sub


        oApp = CreateObject("Word.Application")
        ' A GUID in "N" form (32 hex digits) gives each run its own output file, so an earlier
        ' result still open in Word doesn't block the save.
        Dim outPath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".docx")
        Try
            oApp.Visible = False ' make word invisible (appear in task manager)

            If LoginTime.TypeProcess = 107 Then
                docPath = My.Application.Info.DirectoryPath & "\Casino\" & ComboBox1.Text
            End If
            ' This check runs after the 107 check, so mode 4's folder wins when both apply.
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 4 Then
                docPath = My.Application.Info.DirectoryPath & "\TELVATO\" & ComboBox1.Text
            End If

            oMainDoc = oApp.Documents.Open(docPath)

            selectSql = "SELECT  *   FROM TMP_DocEV"

            oMainDoc.MailMerge.OpenDataSource(Name:="", _
                                          Connection:="DSN=CPerson;uid=" & TUID & ";pwd=" & TPW, _
                                          SQLStatement:=selectSql)


            oMainDoc.MailMerge.Destination = Word.WdMailMergeDestination.wdSendToNewDocument

            oMainDoc.MailMerge.Execute(False)

            ' Closing the template without saving leaves the merged output as Word's
            ' ActiveDocument, which is then saved.
            oMainDoc.Close(False)

            oApp.ActiveDocument.SaveAs(outPath)


        Finally
            ' Word is quit even when a step fails, so no hidden Word process is left running.
            ' Quit(False) discards unsaved changes.
            oApp.Quit(False)
            oMainDoc = Nothing
            oApp = Nothing
        End Try

        Dim x, h
        ' This is reached only after a successful save, because an exception in the Try leaves the
        ' method after the Finally block.
        x = ShellExecute(Me.Handle.ToInt32, "open", outPath, "", "", SW_SHOWMAXIMIZED)

    End Sub

    Private Sub mcc_SelectGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.Click

    End Sub

    ''' <summary>
    ''' Choosing a grouping kind switches to grouping mode and rebinds both range combos to that
    ''' kind's CMn table. The old text is cleared so codes from the previous kind aren't kept. The
    ''' person list is not requeried until a range end is chosen or a radio is clicked.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub

        If mcc_SelectGroup.Value > 0 Then

            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value) 'กำหนด Scr ให้กับ ตัว contron แบบนี้ ชื่อตารางที่ หรือ backend
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub
End Class
