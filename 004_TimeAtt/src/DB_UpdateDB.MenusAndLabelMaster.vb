' Upgrades a database's schema and seeds menu, report and Excel-column lookup rows. Every write
' goes through the shared cExecute field in one fixed order: BeginTransaction, then for each
' statement sqlStr, cmdConnection, Transaction and ExecuteNonQuery, then Commit, with Rollback in
' most catch blocks. Each row seeder first queries with a Mydata instance on adoConn and inserts
' only when no matching row comes back, so a rerun adds only the missing rows. The list-driven
' seeders read comma-separated entries from the shared code_ array at indexes 1 through a count,
' which Update_Menu fills through add_J and j before calling them. Schema steps are gated on
' ckLase_UpdateinDataBase, and no catch block rethrows, so a failed step does not stop the caller.
Partial Public Class DB_UpdateDB

    Public Sub AddTable_MicrosoftDataBase()


        ' A stored value of 264 or below runs this block and also the 277 block below, so the
        ' table is created before columns are added to it.
        If ckLase_UpdateinDataBase <= 264 Then
            ' Unlike the seeders, which pass an empty string to connExecute, this block builds its
            ' own connection string from TSVName, TUID and TPW and names a fixed database.
            Dim strCon As String = "server=" & TSVName & ";database= MicrosoftDataBase" & ";uid=" & TUID & ";pwd=" & TPW
            cExecute = New connExecute(strCon)
            Try

                ' The CREATE and the three default constraints share one transaction: if any
                ' statement fails, all four are rolled back. If the table already exists, the
                ' CREATE fails and the defaults are not re-added either.
                cExecute.BeginTransaction()
                ' The key is (Time_, userID), and Time_ defaults to getdate(), so two rows for the
                ' same userID given the same datetime value collide on the primary key.
                cmdsqlStr = "  CREATE TABLE [dbo].[TAM_ProcessLog](  " & _
                            "[Time_] [datetime] NOT NULL," & _
                            " [userID] [nvarchar](50) NOT NULL," & _
                            " [Time_EndProcess] [datetime]  NULL,  " & _
                            " [ID_User] [nvarchar](50) NOT NULL,  " & _
                            "[Type_Process] [nvarchar](2) NULL," & _
                            " 	[CompanyID] [numeric](18, 0) NULL," & _
                            " [ProcessPercent] [float] NULL," & _
                            "	[Wh_] [text] NULL," & _
                            "	[Status_] [bit] NULL  " & _
                            " ,[TS] [datetime] NOT NULL  " & _
                            " ,[TE] [datetime] NOT NULL  " & _
                            ", CONSTRAINT [PK_TAM_ProcessLog] PRIMARY KEY CLUSTERED " & _
                            " ([Time_] ASC,[userID] ASC)" & _
                            ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()


                ' The ALTER statements must come after the CREATE in the same transaction, since
                ' each one names the new table.
                cmdsqlStr = "  ALTER TABLE [dbo].[TAM_ProcessLog] ADD  CONSTRAINT [DF_TAM_ProcessLog_Time_] " & _
                            " DEFAULT (getdate()) FOR [Time_] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()


                cmdsqlStr = "ALTER TABLE [dbo].[TAM_ProcessLog] ADD  CONSTRAINT [DF_TAM_ProcessLog_ProcessPercent] " & _
                         " DEFAULT ((0)) FOR [ProcessPercent]   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cmdsqlStr = " ALTER TABLE [dbo].[TAM_ProcessLog] ADD  CONSTRAINT [DF_TAM_ProcessLog_Status_] " & _
                         " DEFAULT ((0)) FOR [Status_]  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                ' Commit is reached only when all four statements succeed.
                cExecute.Commit()
            Catch ex As Exception
                ' The connection is closed only on this failure path. On success it stays open
                ' until the next assignment to cExecute replaces it.
                cExecute.Rollback()
                cExecute.Close()
            End Try

        End If

        ' Each added column gets its own connection and transaction, so a column that already
        ' exists fails alone and the later columns are still attempted.
        If ckLase_UpdateinDataBase <= 277 Then
            Try


                Const ADD_Memo_ As String = " ALTER TABLE [TAM_ProcessLog] ADD Memo_ Ntext null  "
                Dim strCon As String = "server=" & TSVName & ";database= MicrosoftDataBase" & ";uid=" & TUID & ";pwd=" & TPW
                cExecute = New connExecute(strCon)
                cExecute.BeginTransaction()
                cmdsqlStr = ADD_Memo_
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                cExecute.Close()
            End Try

            ' The catch blocks for this and the following columns are empty, so a failure is
            ' skipped without Rollback or Close.
            Try

                ' The new columns Year_ (10 characters), Month_ (5), Period_ (10) and TypeProcess
                ' (10) are all nullable, so existing rows keep NULL in them.
                Const ADD_Year_ As String = " ALTER TABLE [TAM_ProcessLog] ADD Year_   nvarchar(10)  Null "
                Dim strCon As String = "server=" & TSVName & ";database= MicrosoftDataBase" & ";uid=" & TUID & ";pwd=" & TPW
                cExecute = New connExecute(strCon)
                cExecute.BeginTransaction()
                cmdsqlStr = ADD_Year_
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            Try

                Const ADD_Month_ As String = " ALTER TABLE [TAM_ProcessLog] ADD Month_   nvarchar(5)  Null "
                Dim strCon As String = "server=" & TSVName & ";database= MicrosoftDataBase" & ";uid=" & TUID & ";pwd=" & TPW
                cExecute = New connExecute(strCon)
                cExecute.BeginTransaction()
                cmdsqlStr = ADD_Month_
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try
            Try

                Const ADD_Period_ As String = " ALTER TABLE [TAM_ProcessLog] ADD Period_   nvarchar(10)  Null "
                Dim strCon As String = "server=" & TSVName & ";database= MicrosoftDataBase" & ";uid=" & TUID & ";pwd=" & TPW
                cExecute = New connExecute(strCon)
                cExecute.BeginTransaction()
                cmdsqlStr = ADD_Period_
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

            Try

                Const ADD_TypeProcess As String = " ALTER TABLE [TAM_ProcessLog] ADD TypeProcess   nvarchar(10)  Null "
                Dim strCon As String = "server=" & TSVName & ";database= MicrosoftDataBase" & ";uid=" & TUID & ";pwd=" & TPW
                cExecute = New connExecute(strCon)
                cExecute.BeginTransaction()
                cmdsqlStr = ADD_TypeProcess
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Inserts one ADM_Menu_Telrovik row unless a row with the same Menu_Prog and Menu_Code already
    ''' exists. FormName is stored as empty.
    ''' </summary>
    Private Sub InsertMenu_Telrovik(ByVal Menu_Prog As String, ByVal Menu_Code As String, ByVal Menu_NameT As String, ByVal Menu_NameE As String, ByVal Ord As Double)

        Dim ds As DataSet = New DataSet
        Dim MydataNew As New Mydata(adoConn, "", "")
        ' Single quotes are removed from both names because they are concatenated inside quoted
        ' SQL literals. Menu_Prog and Menu_Code are not stripped.
        Menu_NameT = Menu_NameT.Replace("'", "").Trim
        Menu_NameE = Menu_NameE.Replace("'", "").Trim
        ' A new DataSet has no TAP_Label table, so this Clear fails and the exception is ignored.
        Try
            ds.Tables("TAP_Label").Clear()
        Catch ex As Exception
        End Try


        sqlStr = "SELECT  * From ADM_Menu_Telrovik Where Menu_Prog='" & Menu_Prog & "' and Menu_Code='" & Menu_Code & "'"
        MydataNew.GetDataset(ds, sqlStr, "TAP_Label", False)
        ' A match leaves the existing row untouched. Its names and Ord are not updated.
        If ds.Tables("TAP_Label").Rows.Count > 0 Then

        Else

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Ord is concatenated unquoted as a number using the default Double-to-string
                ' conversion.
                cmdsqlStr = "insert into [ADM_Menu_Telrovik]([Menu_Prog],[Menu_Code],[Menu_NameT],[Menu_NameE],[FormName],[Ord])  " & _
                " values('" & Menu_Prog & "','" & Menu_Code & "','" & Menu_NameT & "','" & Menu_NameE & "','',"  & Ord & ")"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

    End Sub


    ''' <summary>
    ''' This mirrors InsertMenu_Telrovik for ADM_Report_Telrovik and matches on Report_Prog and Report_Code.
    ''' </summary>
    Private Sub InsertReport_Telrovik(ByVal Menu_Prog As String, ByVal Menu_Code As String, ByVal Menu_NameT As String, ByVal Menu_NameE As String, ByVal Ord As Double)

        Dim ds As DataSet = New DataSet
        Dim MydataNew As New Mydata(adoConn, "", "")
        Menu_NameT = Menu_NameT.Replace("'", "").Trim
        Menu_NameE = Menu_NameE.Replace("'", "").Trim
        Try
            ds.Tables("TAP_Label").Clear()
        Catch ex As Exception
        End Try


        ' Uses the same TAP_Label table name as the menu version, but the lookup columns here are
        ' Report_Prog and Report_Code.
        sqlStr = "SELECT * From ADM_Report_Telrovik Where Report_Prog='" & Menu_Prog & "' and Report_Code='" & Menu_Code & "'"
        MydataNew.GetDataset(ds, sqlStr, "TAP_Label", False)
        If ds.Tables("TAP_Label").Rows.Count > 0 Then

        Else

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "insert into [ADM_Report_Telrovik]([Report_Prog],[Report_Code],[Report_NameT],[Report_NameE],[FormName],[Ord]) " & _
                "    values('" & Menu_Prog & "','" & Menu_Code & "','" & Menu_NameT & "','" & Menu_NameE & "','',"  & Ord & ")"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Inserts the single code_(y) entry into ADM_ExcelTAM unless the pair (Code_L, Columns_Excel)
    ''' already exists. The entry is parsed exactly as in InsertInot.
    ''' </summary>
    Public Sub InsertInot_2(ByVal y As Integer)
        Dim ds As DataSet = New DataSet
        Dim MydataNew As New Mydata(adoConn, "", "")

        ' The entry must have at least 8 comma-separated fields. Indexes 0, 5 and 6 are written as
        ' unquoted numbers and the rest as quoted text. A short entry fails at the SELECT, which
        ' sits outside any Try, so the exception reaches the caller.
        Dim Find_Code() As String = Split(code_(y), ",")
        Try
            ds.Tables("ADM_Menu").Clear()
        Catch ex As Exception
        End Try
        ' Since a comma separates fields, field 2 uses "|" where a comma belongs. For example,
        ' "5,T,A|B,..." is matched and stored as Columns_Excel 'A,B'.
        sqlStr = "SELECT ADM_ExcelTAM.* FROM  ADM_ExcelTAM WHERE Code_L = " & Find_Code(0) & "  and Columns_Excel='" & Find_Code(2).Replace("|", ",") & "'"
        MydataNew.GetDataset(ds, sqlStr, "ADM_Menu", False)
        If ds.Tables("ADM_Menu").Rows.Count > 0 Then

        Else
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " INSERT INTO ADM_ExcelTAM( Code_L, Type_Columns, Columns_Excel, Columns_T,  Join_Table, TA, PN,Columns_E) " & _
                            "VALUES( " & Find_Code(0) & " ,'" & Find_Code(1) & "','" & Find_Code(2).Replace("|", ",") & "','" & Find_Code(3) & "','" & Find_Code(4) & "'," & Find_Code(5) & "," & Find_Code(6) & ",'" & Find_Code(7) & "')"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Processes code_(stFor) through code_(y) inclusive. The default stFor of 1 matches the
    ''' 1-based filling done by Update_Menu. A y less than stFor does nothing.
    ''' </summary>
    Public Sub InsertInot(ByVal y As Integer, Optional stFor As Integer = 1)
        Dim ds As DataSet = New DataSet
        Dim MydataNew As New Mydata(adoConn, "", "")

        For i As Integer = stFor To y
            Dim Find_Code() As String = Split(code_(i), ",")
            ' The one DataSet is reused for every entry. Clearing it first keeps rows from an
            ' earlier entry from being counted if GetDataset adds to an existing table.
            Try
                ds.Tables("ADM_Menu").Clear()
            Catch ex As Exception
            End Try
            sqlStr = "SELECT ADM_ExcelTAM.* FROM  ADM_ExcelTAM WHERE Code_L = " & Find_Code(0) & "  and Columns_Excel='" & Find_Code(2).Replace("|", ",") & "'"
            MydataNew.GetDataset(ds, sqlStr, "ADM_Menu", False)
            If ds.Tables("ADM_Menu").Rows.Count > 0 Then

            Else
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO ADM_ExcelTAM( Code_L, Type_Columns, Columns_Excel, Columns_T,  Join_Table, TA, PN,Columns_E) " & _
                                "VALUES( " & Find_Code(0) & " ,'" & Find_Code(1) & "','" & Find_Code(2).Replace("|", ",") & "','" & Find_Code(3) & "','" & Find_Code(4) & "'," & Find_Code(5) & "," & Find_Code(6) & ",'" & Find_Code(7) & "')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If

        Next

    End Sub

    ''' <summary>
    ''' Adds each of code_(1) to code_(Y) to ADM_Menu when no row has the same code and program.
    ''' Each entry has the form "code,program,name".
    ''' </summary>
    Public Sub UpMenu_Program(ByVal Y As Integer)

        Dim ds As DataSet = New DataSet
        Dim MydataNew As New Mydata(adoConn, "", "")
        For i As Integer = 1 To Y

            ' Field 0 is the code and field 1 is the program, so the INSERT lists them in swapped
            ' order. A name containing a comma is cut at that comma.
            Dim Find_Code() As String = Split(code_(i), ",")
            Try
                ds.Tables("ADM_Menu").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT ADM_Menu.* FROM ADM_Menu  " & _
                " WHERE Menu_Code = '" & Find_Code(0) & "'  and Menu_Prog  = '" & Find_Code(1) & "'  "
            MydataNew.GetDataset(ds, sqlStr, "ADM_Menu", False)
            If ds.Tables("ADM_Menu").Rows.Count > 0 Then

            Else

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Menu_NameE is left empty. The name is inserted without removing quotes,
                    ' unlike InsertMenu_Telrovik.
                    cmdsqlStr = " INSERT INTO ADM_Menu (Menu_Prog, Menu_Code ,Menu_NameT ,Menu_NameE) " & _
                            " VALUES('" & Find_Code(1) & "','" & Find_Code(0) & "','" & Find_Code(2) & "','')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If

        Next
    End Sub

    ''' <summary>
    ''' Works like UpMenu_Program but uses ADM_Report, with the same "code,program,name" entry
    ''' layout.
    ''' </summary>
    Public Sub UpMenu_Report(ByVal Y As Integer)

        Dim ds As DataSet = New DataSet
        Dim MydataNew As New Mydata(adoConn, "", "")
        For i As Integer = 1 To Y

            Dim Find_Code() As String = Split(code_(i), ",")
            Try
                ds.Tables("ADM_Report").Clear()
            Catch ex As Exception
            End Try

            sqlStr = "SELECT ADM_Report.* FROM ADM_Report  " & _
                " WHERE Report_Code = '" & Find_Code(0) & "'  and Report_Prog  = '" & Find_Code(1) & "'  "
            MydataNew.GetDataset(ds, sqlStr, "ADM_Report", False)
            If ds.Tables("ADM_Report").Rows.Count > 0 Then

            Else

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " INSERT INTO ADM_Report (Report_Prog, Report_Code ,Report_NameT ,Report_NameE) " & _
                            " VALUES('" & Find_Code(1) & "','" & Find_Code(0) & "','" & Find_Code(2) & "','')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If

        Next
    End Sub

    ''' <summary>
    ''' Builds two lists in code_ and passes each count to a seeder that reads code_(1) through
    ''' code_(j). This needs add_J to yield 1, 2, ... starting from j = 0.
    ''' </summary>
    Public Sub Update_Menu()

        ' One program-menu entry is added, so UpMenu_Program receives 1.
        j = 0
        code_(add_J()) = "1211,TA,เปลี่ยนบริษัทการทำงาน"
        UpMenu_Program(CInt(j))
        ' Resetting j makes the report list overwrite code_ from index 1. Slots beyond the new
        ' count are never read.
        j = 0

        code_(add_J()) = "4001,TA,รายงานพนักงานที่ไม่จ่ายวันหยุดประจำปี"
        code_(add_J()) = "2111,TA,ตารางเวรจัดกลุ่มตามตำแหน่ง"
        code_(add_J()) = "1571,TA,รายงานแยกตามพนักงาน แบบที่ 11"
        code_(add_J()) = "1572,TA,รายงานแยกตามพนักงาน แบบที่ 12"
        code_(add_J()) = "1573,TA,รายงานแยกตามพนักงาน แบบที่ 13"
        code_(add_J()) = "1574,TA,รายงานจำนวนพนักงานแยกตามสายรถ"
        code_(add_J()) = "1684,TA,รายงานสรุป ชั่วโมงการทำงาน และโอที"
        code_(add_J()) = "1111,TA,รายงานการลงเวลา (Web)"
        code_(add_J()) = "4002,TA,ขอใช้/ไม่ใช้วันหยุดประจำปี"
        code_(add_J()) = "1891,TA,รายงานสรุป ชั่วโมงการทำงาน +โอที"

        '-------16 ธ.ค. 2562
        code_(add_J()) = "1901,TA,รายงานการขอโทีปกติแยกตามสายรถ"
        code_(add_J()) = "1902,TA,รายงานจำนวนพนักงาน แยกตามจำนวนชั่วโมงโอที"

        '-------20 ธ.ค. 2562
        code_(add_J()) = "2022,TA,รายงานการขอโอทีปกติ  ช่วงเวลาการทำโอที /สายรถ / จุดรับส่ง /กลุ่มข้อมูล"

        '-------25 ธ.ค. 2562
        code_(add_J()) = "2081,TA,รายงานการเปลี่ยนกะงาน"

        '--26 ธ.ค. 2562
        code_(add_J()) = "2131,TA,รายงานตรวจสอบใบลางาน  (web)"
        code_(add_J()) = "2172,TA,รายงานโอทีสะสมวันหยุด"
        code_(add_J()) = "2173,TA,รายงานสิทธิ์การลาคงเหลือใช้ไป"
        code_(add_J()) = "2174,TA,ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป"
        ' Eighteen report entries were added, so j is 18 and UpMenu_Report reads code_(1) to
        ' code_(18).
        UpMenu_Report(CInt(j))
    End Sub

    ''' <summary>
    ''' Creates TAP_LabelMaster, keyed by Frm_, with Thai and English text columns. When the table
    ''' already exists, the CREATE fails and is rolled back.
    ''' </summary>
    Public Sub TAP_LabelMaster()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "CREATE TABLE  [TAP_LabelMaster](" & _
                        "	[Frm_] [nvarchar](50) NOT NULL," & _
                        "	[Frm_Thai] [nvarchar](100) NULL," & _
                        "[Frm_Eng] [nvarchar](100) NULL, " & _
                        "CONSTRAINT [PK_TAP_LabelMaster] PRIMARY KEY CLUSTERED " & _
                        " ( [Frm_] ASC ) " & _
                        ") ON [PRIMARY]"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Close runs after both success and failure here, unlike the seeders, which leave their
        ' connection open.
        cExecute.Close()

    End Sub

End Class
