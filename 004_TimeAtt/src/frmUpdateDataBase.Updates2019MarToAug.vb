' Applies numbered schema and menu changes to the application's SQL Server database, with one
' method for each batch of update numbers. Each method compares the shared counter
' ckLase_UpdateinDataBase with a threshold. When the counter is at or below that threshold, the
' method runs one DDL statement per Try block through a fresh connExecute, usually inside a
' transaction that is committed on success. Every catch rolls back and discards the exception, so
' a failing step does not stop the steps after it. Update_Menu fills the shared code_ array with
' menu entries and passes each batch to UpMenu_Program or UpMenu_Report.
Imports System.Data.SqlClient
Imports TimeAtt.clsConnectDatabase

Partial Public Class frmUpdateDataBase
    Inherits Form


    ''' <summary>
    ''' Runs the steps numbered 388 to 390. Each threshold is tested on its own, so a database whose
    ''' counter is 389 skips the 388 block but still gets the menu update and the two new tables. A
    ''' counter of 391 or higher makes the whole method do nothing.
    ''' </summary>
    Public Sub Update2019_8()

        ' The test uses <=, so a counter equal to 388 still runs this block. The counter is only
        ' read here, never changed.
        If ckLase_UpdateinDataBase <= 388 Then

            Try
                ' Each statement gets its own connExecute, so a failure in one does not affect the
                ' connection used by the next.
                cExecute = New connExecute("")
                ' This first step and the next one run without BeginTransaction or Commit, unlike
                ' the ALTER COLUMN step below. Adding a nullable column with no default leaves
                ' every existing row of TAM_CutTime at NULL.
                cmdsqlStr = "ALTER TABLE  TAM_CutTime  Add  HCKLate bit NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                ' The exception is not logged or rethrown. If the column already exists, the ALTER
                ' fails and the method simply carries on to the next Try block.
                cExecute.Rollback()
            End Try


            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TAM_CutTime  Add  HCKElary bit NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            ' This is the transactional call order used throughout the file: BeginTransaction, set
            ' sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit. New steps should
            ' follow the same sequence.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Changes the existing column's type in place. If stored values cannot be
                ' converted to varchar(200), SQL Server rejects the statement and the catch rolls
                ' it back, so the column keeps its old definition.
                cmdsqlStr = " ALTER TABLE   TAM_Shift  ALTER COLUMN CompatrOTBreakToMoney varchar(200) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close is called once after the three steps. By then cExecute refers only to the last
            ' connExecute created in this block.
            cExecute.Close()

        End If


        ' Menu entries are tied to step 389. Rerunning it depends on how UpMenu_Program and
        ' UpMenu_Report handle codes that already exist.
        If ckLase_UpdateinDataBase <= 389 Then
            Update_Menu()
        End If


        ' Here the connExecute is created outside the Try. An exception from its constructor would
        ' therefore leave this method instead of being caught.
        If ckLase_UpdateinDataBase <= 390 Then

            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                ' The composite key (PersonID, Y_) allows one row per person per Y_ value.
                ' Inserting the same pair twice fails with a primary-key violation.
                cmdsqlStr = " CREATE TABLE  [Tmp_TransferOT_Leave4](" _
                                & " [PersonID] [numeric](18, 0) NOT NULL," _
                                & " [Y_] [int] NOT NULL," _
                                & " [TmpOT] [nvarchar](100) NULL," _
                                & " [TmpLeave4] [nvarchar](100) NULL," _
                             & " CONSTRAINT [PK_Tmp_TransferOT_Leave4] PRIMARY KEY CLUSTERED " _
                             & "( [PersonID] ASC, [Y_] ASC ) ) ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Closes this step's connection before a new connExecute is assigned for the next
            ' table.
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                ' Keyed on PersonID and the date-only DateTran, so each person can have at most
                ' one row per calendar day. For example, two rows for person 5 on the same date
                ' collide, while rows on consecutive days do not.
                cmdsqlStr = "CREATE TABLE [tmp_TransferL4](" _
                                         & " [PersonID] [numeric](18, 0) NOT NULL," _
                                         & " [DateTran] [date] NOT NULL," _
                                         & " [L4] [nvarchar](100) NULL,	" _
                                          & "[RangDate] [nvarchar](50) NULL," _
                             & " CONSTRAINT [PK_tmp_TransferL4] PRIMARY KEY CLUSTERED " _
                             & "( [PersonID] ASC, [DateTran] ASC ) ) ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

        End If

    End Sub


    ''' <summary>
    ''' Builds two batches of menu entries in the shared code_ array. The first batch holds one
    ''' entry and the second holds eighteen; each batch is handed to its consumer immediately after
    ''' it is filled.
    ''' </summary>
    Public Sub Update_Menu()

        ' j is reset to zero before each batch and then passed to the method that consumes that
        ' batch. The slot written by each assignment is whatever add_J evaluates to.
        j = 0
        ' Every entry uses the same comma-separated layout: a numeric code, the module tag TA,
        ' then the Thai caption. Captions must not contain commas, or the string would split into
        ' more than three fields.
        code_(add_J) = "1211,TA,เปลี่ยนบริษัทการทำงาน"
        ' The single-entry batch goes to UpMenu_Program, while the larger batch below goes to
        ' UpMenu_Report.
        UpMenu_Program(j)


        ' Second reset of j, so the report batch is counted from zero independently of the program
        ' batch.
        j = 0

        ' Codes in this batch are not in numeric order, for example 4001 comes before 2111. Each
        ' entry is written in the order listed.
        code_(add_J) = "4001,TA,รายงานพนักงานที่ไม่จ่ายวันหยุดประจำปี"
        code_(add_J) = "2111,TA,ตารางเวรจัดกลุ่มตามตำแหน่ง"
        code_(add_J) = "1571,TA,รายงานแยกตามพนักงาน แบบที่ 11"
        code_(add_J) = "1572,TA,รายงานแยกตามพนักงาน แบบที่ 12"
        code_(add_J) = "1573,TA,รายงานแยกตามพนักงาน แบบที่ 13"
        code_(add_J) = "1574,TA,รายงานจำนวนพนักงานแยกตามสายรถ"
        code_(add_J) = "1684,TA,รายงานสรุป ชั่วโมงการทำงาน และโอที"


        ' Entries whose captions mention Web sit in the same batch as the others and receive no
        ' separate handling here.
        code_(add_J) = "1111,TA,รายงานการลงเวลา (Web)"


        code_(add_J) = "4002,TA,ขอใช้/ไม่ใช้วันหยุดประจำปี"
        code_(add_J) = "1891,TA,รายงานสรุป ชั่วโมงการทำงาน +โอที"
        code_(add_J) = "1901,TA,รายงานการขอโทีปกติแยกตามสายรถ"
        code_(add_J) = "1902,TA,รายงานจำนวนพนักงาน แยกตามจำนวนชั่วโมงโอที"
        code_(add_J) = "2022,TA,รายงานการขอโอทีปกติ  ช่วงเวลาการทำโอที /สายรถ / จุดรับส่ง /กลุ่มข้อมูล"
        code_(add_J) = "2081,TA,รายงานการเปลี่ยนกะงาน"

        code_(add_J) = "2131,TA,รายงานตรวจสอบใบลางาน  (web)"

        code_(add_J) = "2172,TA,รายงานโอทีสะสมวันหยุด"
        code_(add_J) = "2173,TA,รายงานสิทธิ์การลาคงเหลือใช้ไป"
        code_(add_J) = "2174,TA,ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป"

        ' Receives the count built up in j after all eighteen report entries have been written.
        UpMenu_Report(j)

    End Sub


    ''' <summary>
    ''' Single step 387: it adds a nullable nvarchar(250) column to TaM_Leave, and existing rows get
    ''' NULL.
    ''' </summary>
    Public Sub Update2019_7()

        ' A counter of 387 or lower runs this step. A counter of 388 skips it and is handled only
        ' by Update2019_8.
        If ckLase_UpdateinDataBase <= 387 Then
            Try
                cExecute = New connExecute("")
                ' Like the first steps of Update2019_8, this runs without BeginTransaction or
                ' Commit, so the ALTER takes effect on its own as soon as it executes.
                cmdsqlStr = "ALTER TABLE  TaM_Leave  Add  ShowLeaveWeb [nvarchar](250) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Covers steps 382, 384, 385 and 386, each in its own If, so a counter of 385 runs only the
    ''' 385 and 386 blocks. There is no block for 383 in this method.
    ''' </summary>
    Public Sub Update2019_6()

        ' All six Try blocks under this threshold are independent. If the first CREATE TABLE
        ' fails, the TAP_LeaveForm columns are still attempted.
        If ckLase_UpdateinDataBase <= 382 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' IDENTITY(1,1) makes SQL Server assign TAM_GroupSick1ID itself, starting at 1 and
                ' increasing by 1, so inserts must not supply that column.
                cmdsqlStr = "CREATE TABLE  [TAM_GroupSick1](" _
                                     & " [TAM_GroupSick1ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL," _
                                     & " [Code_] [varchar](50) NULL,	" _
                                     & "[Name_] [nvarchar](200) NULL," _
                                     & " [Status] [bit] NULL," _
                             & " CONSTRAINT [PK_TAM_GroupSick1] PRIMARY KEY CLUSTERED " _
                             & " ( [TAM_GroupSick1ID] ASC) ) ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAM_GroupSick2 holds a TAM_GroupSick1ID column, but no foreign-key constraint is
                ' declared. The database therefore does not check that the referenced group
                ' exists.
                cmdsqlStr = " CREATE TABLE  [TAM_GroupSick2](" _
                                         & " [TAM_GroupSick2ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL," _
                                         & " [TAM_GroupSick1ID] [numeric](18, 0) NULL," _
                                         & " [Code_] [nvarchar](20) NULL," _
                                         & " [Name_] [nvarchar](200) NULL," _
                                         & " [Status] [bit] NULL, " _
                             & " CONSTRAINT [PK_TAM_GroupSick2] PRIMARY KEY CLUSTERED " _
                             & " ( [TAM_GroupSick2ID] ASC )" _
                             & " ) ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try


            ' The four TAP_LeaveForm columns are added one per Try block, so an existing column
            ' only skips its own step, not the rest.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This and the next column have the same numeric(18, 0) type as the identity keys
                ' of the two group tables created above, so their values can be compared with
                ' those keys directly.
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm   Add  TAM_GroupSick1ID   [numeric](18, 0) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm   Add  TAM_GroupSick2ID   [numeric](18, 0) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' These two bit columns are nullable with no default, so older leave forms read
                ' NULL rather than 0.
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm   Add ckType1  bit   null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm   Add ckType2  bit   null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


        End If


        ' Runs only for counters up to 384. A database already at 385 does not get tmp_CalSick
        ' from this method.
        If ckLase_UpdateinDataBase <= 384 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' No_ is the only key, so each row number can appear once. T8 is the only numeric
                ' column; T1 to T7 are text.
                cmdsqlStr = "CREATE TABLE [dbo].[tmp_CalSick](	" _
                                    & "[No_] [int] NOT NULL," _
                                    & " [T1] [nvarchar](250) NULL,	" _
                                    & "[T2] [nvarchar](250) NULL,	" _
                                    & "[T3] [nvarchar](250) NULL,	" _
                                    & "[T4] [nvarchar](250) NULL,	" _
                                    & "[T5] [nvarchar](250) NULL,	" _
                                    & "[T6] [nvarchar](250) NULL,	" _
                                    & "[T7] [nvarchar](250) NULL,	" _
                                    & "[T8] [float] NULL," _
                                        & " CONSTRAINT [PK_tmp_CalSick] PRIMARY KEY CLUSTERED " _
                                        & " ( [No_] ASC" _
                                    & " )" _
                                    & " ) ON [PRIMARY]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If


        ' Creates TAP_Maternity_leave for counters at or below 385.
        If ckLase_UpdateinDataBase <= 385 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' DateH_ is datetime, so the key (PersonID, DateH_) compares time as well as date.
                ' Two rows for one person on the same day are both accepted if their times differ.
                cmdsqlStr = "CREATE TABLE  [TAP_Maternity_leave](" _
                                    & " [PersonID] [numeric](18, 0) NOT NULL," _
                                    & " [DateH_] [datetime] NOT NULL," _
                                    & " [Note_] [nvarchar](250) NULL," _
                                    & " [CKDel] [bit] NULL," _
                                    & " [UserAddDatd] [nvarchar](50) NULL," _
                                    & " CONSTRAINT [PK_TAP_Maternity_leave] PRIMARY KEY CLUSTERED " _
                                    & " ( [PersonID] ASC, [DateH_] ASC ) ) ON [PRIMARY]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        ' Creates TAP_Bio_Torvevex for counters at or below 386.
        If ckLase_UpdateinDataBase <= 386 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' statusdel is part of the primary key. For a given person and DateS, the table
                ' can hold one row with statusdel 0 and one with statusdel 1, but not two with the
                ' same flag.
                cmdsqlStr = "CREATE TABLE [TAP_Bio_Torvevex](" _
                                        & "[PersonID] [numeric](18, 0) NOT NULL," _
                                        & " [DateS] [date] NOT NULL," _
                                        & " [CreateDate] [datetime] NOT NULL," _
                                        & " [CreateBy] [numeric](18, 0) NOT NULL," _
                                        & " [statusdel] [bit] NOT NULL," _
                                        & " [DeleteDate] [datetime] NULL," _
                                        & " [DeleteBy] [numeric](18, 0) NULL," _
                                        & " [Approve] [varchar](1) NULL," _
                                        & " [User_Approve1] [varchar](300) NULL," _
                                        & " [User_Approve2] [varchar](300) NULL," _
                                        & " [User_Approve3] [varchar](300) NULL," _
                                        & " [User_Approve4] [varchar](300) NULL," _
                                        & " [User_Approve5] [varchar](300) NULL," _
                                        & " [User_Approve6] [varchar](300) NULL," _
                                        & " [Date_Approve1] [datetime] NULL,	" _
                                        & "[Date_Approve2] [datetime] NULL,	" _
                                        & "[Date_Approve3] [datetime] NULL,	" _
                                        & "[Date_Approve4] [datetime] NULL,	" _
                                        & "[Date_Approve5] [datetime] NULL,	" _
                                        & "[Date_Approve6] [datetime] NULL," _
                                        & " CONSTRAINT [PK_TAP_Bio_Torvevex] PRIMARY KEY CLUSTERED " _
                                        & " ( [PersonID] ASC, " _
                                        & " [DateS] ASC, " _
                                        & " [statusdel] ASC" _
                                        & " )" _
                                        & " ) ON [PRIMARY]"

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
    ''' Creates four tables and adds one column, all under threshold 381, split across two If blocks
    ''' that test the same value.
    ''' </summary>
    Public Sub Update2019_5()

        ' The three Work tables created below share the key shape (ID_Company, personid, Y, M, P),
        ' so each company, person and Y/M/P combination has a single row per table.
        If ckLase_UpdateinDataBase <= 381 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Unlike tmp_WorkExpenses and tmp_WorkDiligentYear, this table has no Note_
                ' column. It holds only H1 to H5 and Money_ beyond the key.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_WorkLoss](" _
                                    & " [ID_Company] [numeric](18, 0) NOT NULL," _
                                    & " [personid] [numeric](18, 0) NOT NULL," _
                                    & " [Y] [int] NOT NULL," _
                                    & " [M] [int] NOT NULL," _
                                    & " [P] [int] NOT NULL," _
                                    & " [H1] [float] NULL,	" _
                                    & "[H2] [float] NULL,	" _
                                    & "[H3] [float] NULL,	" _
                                    & "[H4] [float] NULL,	" _
                                    & "[H5] [float] NULL,	" _
                                    & "[Money_] [float] NULL," _
                                    & " CONSTRAINT [PK_Tmp_WorkLoss_1] PRIMARY KEY CLUSTERED " _
                                    & " ( [ID_Company] ASC," _
                                    & " [personid] ASC," _
                                    & " [Y] ASC,	" _
                                    & "[M] ASC,	" _
                                    & "[P] ASC )" _
                                    & " ) ON [PRIMARY]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The [dbo]. prefix places these tables in the dbo schema. Tables created without
                ' a prefix elsewhere in the file go to the connecting user's default schema.
                cmdsqlStr = "  CREATE TABLE [dbo].[tmp_WorkExpenses](" _
                                    & " [ID_Company] [numeric](18, 0) NOT NULL," _
                                    & " [personid] [numeric](18, 0) NOT NULL," _
                                    & " [Y] [int] NOT NULL," _
                                    & " [M] [int] NOT NULL," _
                                    & " [P] [int] NOT NULL," _
                                    & " [H1] [float] NULL,	" _
                                    & "[H2] [float] NULL,	" _
                                    & "[H3] [float] NULL,	" _
                                    & "[H4] [float] NULL,	" _
                                    & "[H5] [float] NULL,	" _
                                    & "[Money_] [float] NULL," _
                                    & " [Note_] [nvarchar](250) NULL," _
                                    & " CONSTRAINT [PK_tmp_WorkExpenses_1] PRIMARY KEY CLUSTERED " _
                                    & " ([ID_Company] ASC," _
                                    & "[personid] ASC," _
                                    & " [Y] ASC,	" _
                                    & "[M] ASC,	" _
                                    & "[P] ASC )" _
                                    & " ) ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Same column set as tmp_WorkExpenses, including Note_, under its own constraint
                ' name, since constraint names must be unique in a schema.
                cmdsqlStr = "  CREATE TABLE [dbo].[tmp_WorkDiligentYear](	" _
                                    & "[ID_Company] [numeric](18, 0) NOT NULL," _
                                    & " [personid] [numeric](18, 0) NOT NULL," _
                                    & " [Y] [int] NOT NULL," _
                                    & " [M] [int] NOT NULL," _
                                    & " [P] [int] NOT NULL," _
                                    & " [H1] [float] NULL,	" _
                                    & "[H2] [float] NULL,	" _
                                    & "[H3] [float] NULL,	" _
                                    & "[H4] [float] NULL,	" _
                                    & "[H5] [float] NULL,	" _
                                    & "[Money_] [float] NULL,	" _
                                    & "[Note_] [nvarchar](250) NULL," _
                                    & " CONSTRAINT [PK_tmp_WorkDiligentYear] PRIMARY KEY CLUSTERED " _
                                    & " ([ID_Company] ASC," _
                                    & " [personid] ASC," _
                                    & " [Y] ASC,	" _
                                    & "[M] ASC,	" _
                                    & "[P] ASC )" _
                                    & " ) ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Keyed on ID_Company alone, so this table holds at most one row per company. The
                ' H columns are declared out of numeric order, which only affects column order in
                ' SELECT *.
                cmdsqlStr = " CREATE TABLE [dbo].[tmp_ComfigGalravan](" _
                                    & " [ID_Company] [numeric](18, 0) NOT NULL,	" _
                                    & "[H1] [nvarchar](50) NULL,	" _
                                    & "[H8] [nvarchar](50) NULL,	" _
                                    & "[H7] [nvarchar](50) NULL,	" _
                                    & "[H6] [nvarchar](50) NULL,	" _
                                    & "[H5] [nvarchar](50) NULL,	" _
                                    & "[H4] [nvarchar](50) NULL,	" _
                                    & "[H3] [nvarchar](50) NULL,	" _
                                    & "[H2] [nvarchar](50) NULL," _
                                    & " CONSTRAINT [PK_tmp_ComfigGalravan] PRIMARY KEY CLUSTERED " _
                                    & " ( [ID_Company] ASC" _
                                    & " )" _
                                    & " ) ON [PRIMARY]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' Uses the same 381 threshold as the block above, so both blocks run or skip together.
        ' They stay separate Try blocks, so a failed CREATE does not block this ALTER.
        If ckLase_UpdateinDataBase <= 381 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable float column. Existing rows of Tmp_SummerCutMove get NULL rather
                ' than zero.
                cmdsqlStr = "ALTER TABLE  Tmp_SummerCutMove " _
                                    & "  Add  Money_   float null"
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
    ''' Two independent steps, 379 and 380, each adding one nullable column.
    ''' </summary>
    Public Sub Update2019_4()

        ' A counter of 380 skips this block but still runs the TAM_Leave step below.
        If ckLase_UpdateinDataBase <= 379 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adding Note_ as varchar rather than nvarchar means values outside the database's
                ' code page may not store correctly.
                cmdsqlStr = "ALTER TABLE  TAP_TimSheet_LogWork " _
                                    & "  Add  Note_   varchar(200) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If


        ' Runs for counters up to 380, which includes every database that also ran the 379 step.
        If ckLase_UpdateinDataBase <= 380 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The new bit column is NULL for all existing leave rows until it is set.
                cmdsqlStr = "ALTER TABLE  TAM_Leave " _
                                    & "  Add  ckUploadFile  bit   null"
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
    ''' Single step 378, adding a nullable Note_ column to tmpFandT_Food.
    ''' </summary>
    Public Sub Update2019_3()

        ' Counters above 378 skip this method entirely, because it contains no other block.
        If ckLase_UpdateinDataBase <= 378 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' varchar(100) limits the note to 100 characters. Longer values are rejected by
                ' SQL Server on insert or update rather than stored.
                cmdsqlStr = "ALTER TABLE  tmpFandT_Food " _
                                    & "  Add  Note_   varchar(100) null"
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


End Class
