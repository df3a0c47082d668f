' Applies one batch of database schema changes and registers a fixed set of menu and report
' entries. update6 runs each CREATE, ALTER, DROP or UPDATE statement as its own unit: it makes a
' fresh connExecute, begins a transaction, executes, commits and closes. Any exception is rolled
' back and swallowed, so later statements still run. Where the two SQL dialects differ, the shared
' field adoConn picks the text: 1 for the bracketed form with Thai_CI_AS collation and filegroup
' clauses, 2 for the DBA-owned form. ADDMENUHotel does not depend on update6 and only passes
' literal arguments to InsertMenu_Telrovik and InsertReport_Telrovik.
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Every block below has one shape: build the statement in cmdsqlStr, copy it to sqlStr, call
    ''' cmdConnection and Transaction, execute, then commit. Each block has its own Try, so a
    ''' failure affects only that statement. The method returns normally even if every block fails.
    ''' Order between blocks matters only where one statement depends on another, as noted below.
    ''' </summary>
    Public Sub update6()
        '6.update & insert data
        Try
            ' cExecute and cmdsqlStr are class fields reused by every block. Each block replaces
            ' cExecute with a new instance built with an empty argument, so the only thing that
            ' carries over between blocks is the cmdsqlStr text.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' One config row per company: CompanyID is the only primary key column, so a second
            ' row for the same company is rejected. ConfigMoney, Config1 to Config12,
            ' ConfigMoneyDe and TopDeMoney are text of up to 50 characters, while L1 to L6 are
            ' integers.
            If adoConn = 1 Then
                cmdsqlStr = "  CREATE TABLE [TAM_ConfigChie] (" & _
                           "	[CompanyID] [numeric](18, 0) NOT NULL ," & _
                           "	[ConfigMoney] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config1] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config2] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config3] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config4] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config5] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config6] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config7] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config8] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config9] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config10] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config11] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[Config12] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[ConfigMoneyDe] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[TopDeMoney] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                           "	[L1] [int] NULL ," & _
                           "	[L2] [int] NULL ," & _
                           "	[L3] [int] NULL ," & _
                           "	[L4] [int] NULL ," & _
                           "	[L5] [int] NULL ," & _
                           "	[L6] [int] NULL ," & _
                           "	CONSTRAINT [PK_TAM_ConfigChie] PRIMARY KEY  CLUSTERED " & _
                           "	(" & _
                           "[CompanyID]" & _
                           "	)  ON [PRIMARY] " & _
                           ") ON [PRIMARY]"
            End If
            ' These are the same columns as the branch above, written for the DBA-owned dialect.
            ' nvarchar with a collation becomes varchar, int becomes integer, and the ON [PRIMARY]
            ' clauses are dropped.
            If adoConn = 2 Then
                cmdsqlStr = "CREATE TABLE DBA.TAM_ConfigChie (	" & _
                           "CompanyID numeric(18,0) NOT NULL,	" & _
                           "ConfigMoney varchar(50) NULL,Config1 varchar(50) NULL,	" & _
                           "Config2 varchar(50) NULL,	" & _
                           "Config3 varchar(50) NULL,	" & _
                           "Config4 varchar(50) NULL,	" & _
                           "Config5 varchar(50) NULL,	" & _
                           "Config6 varchar(50) NULL,	" & _
                           "Config7 varchar(50) NULL,	" & _
                           "Config8 varchar(50) NULL,	" & _
                           "Config9 varchar(50) NULL,	" & _
                           "Config10 varchar(50) NULL,	" & _
                           "Config11 varchar(50) NULL,	" & _
                           "Config12 varchar(50) NULL,	" & _
                           "ConfigMoneyDe varchar(50) NULL,	" & _
                           "TopDeMoney varchar(50) NULL,L1 integer NULL,L2 integer NULL,L3 integer NULL,L4 integer NULL,L5 integer NULL,L6 integer NULL,PRIMARY KEY ( CompanyID ) ); "
            End If

            ' Every block repeats this call order unchanged: set sqlStr, then cmdConnection,
            ' Transaction and ExecuteNonQuery. A change to the sequence has to be made in all
            ' blocks together.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            ' Commit is reached only if ExecuteNonQuery did not throw. When the table already
            ' exists, the CREATE fails and the catch rolls back instead, leaving the existing
            ' table as it was.
            cExecute.Commit()
        Catch ex As Exception
            ' The exception is discarded, so the caller cannot tell a newly created table from one
            ' that already existed or from a statement that failed for another reason.
            cExecute.Rollback()
        End Try
        ' Close is outside the Try, so it runs after either commit or rollback, before the next
        ' block opens its own connection.
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' The composite key PersonID, Year_, Month_, Period_ allows one row per person per
                ' period. For example, person 1001 may have rows for period 1 and period 2 of the
                ' same month, but not two rows for period 1. In this branch PersonID is
                ' numeric(11,0).
                cmdsqlStr = "CREATE TABLE [TAP_DataChie] (" & _
                            "[PersonID] [numeric](11, 0) NOT NULL ," & _
                            "[Year_] [int] NOT NULL ," & _
                            "[Month_] [int] NOT NULL ," & _
                            "[Period_] [int] NOT NULL ," & _
                            "[ABsent] [int] NULL ," & _
                            "[Not_inOUT] [int] NULL ," & _
                            "[Late] [int] NULL ," & _
                            "[Early] [int] NULL ," & _
                            "	[L1] [int] NULL ," & _
                            "[L2] [int] NULL ," & _
                            "[L3] [int] NULL ," & _
                            "[Total_Cout] [int] NULL ," & _
                            "[DisCount_total] [int] NULL ," & _
                            "[Money_] [float] NULL ," & _
                            "[De_Money] [float] NULL ," & _
                            "[Top_] [int] NULL ," & _
                            "[Avg_] [float] NULL ," & _
                            "[L4] [int] NULL ," & _
                            "[L5] [int] NULL ," & _
                            "[L6] [int] NULL ," & _
                            "[Total_] [float] NULL ," & _
                            "CONSTRAINT [PK_Table1_1] PRIMARY KEY  CLUSTERED " & _
                            " ([PersonID],[Year_]," & _
                            "	[Month_]," & _
                            "	[Period_]" & _
                            "	)  ON [PRIMARY] " & _
                            ") ON [PRIMARY]"
            End If
            ' In this dialect PersonID is numeric(18,0), wider than in the branch above. The key
            ' columns and their order are the same.
            If adoConn = 2 Then
                cmdsqlStr = "CREATE TABLE DBA.TAP_DataChie (	" & _
               "PersonID numeric(18,0) NOT NULL,	" & _
               "Year_ integer NOT NULL,	" & _
               "Month_ integer NOT NULL,	" & _
               "Period_ integer NOT NULL,	" & _
               "ABsent integer NULL,	" & _
               "Not_inOUT integer NULL,	" & _
               "Late integer NULL,	" & _
               "Early integer NULL,	" & _
               "L1 integer NULL,	" & _
               "L2 integer NULL,	" & _
               "L3 integer NULL,	" & _
               "Total_Cout integer NULL,	" & _
               "DisCount_total integer NULL,	" & _
               "Money_ float NULL,	" & _
               "De_Money float NULL,	" & _
               "Top_ integer NULL,	" & _
               "Avg_ float NULL,	" & _
               "L4 integer NULL,	" & _
               "L5 integer NULL,	" & _
               "L6 integer NULL,Total_ float NULL,PRIMARY KEY ( PersonID, Year_, Month_, Period_ ));"
            End If

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' This and the following ALTER TABLE statements have no adoConn branch, so both
            ' dialects receive the same text. Adding a column that already exists makes the
            ' statement fail. The catch then rolls it back and the method moves on, so running
            ' update6 again leaves the existing column in place.
            cmdsqlStr = " ALTER TABLE   TAP_TimeSheet  Add SDateEOT     DateTime  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' EDateEOT pairs with SDateEOT from the previous block. Each is added in its own
            ' transaction, so one can exist without the other if only one ALTER succeeds.
            cmdsqlStr = " ALTER TABLE   TAP_TimeSheet  Add EDateEOT    DateTime  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Point_Inc and Point_Dec are added as nullable. The two UPDATE blocks that follow
            ' replace their nulls with 0.
            cmdsqlStr = " ALTER TABLE   TAM_Leave  Add  Point_Inc   float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAM_Leave  Add  Point_Dec    float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' This backfill has to run after the ALTER that adds Point_Dec; if the column is
            ' missing, the UPDATE throws and is rolled back. It runs on every call but touches
            ' only rows that are still null, so rows already holding another value keep it.
            cmdsqlStr = " update  TAM_Leave  set  Point_Dec=0 Where    Point_Dec is  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' This is the same null-to-zero backfill for Point_Inc, and it likewise depends on the
            ' ALTER above having added the column.
            cmdsqlStr = " update  TAM_Leave  set  Point_inc=0  Where    Point_inc  is  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Point_Abs, Point_late and Point_early are added to TAM_SETUPCompany one per block
            ' and without a backfill, so existing rows hold null in them.
            cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany   Add  Point_Abs   float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany   Add  Point_late   float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany   Add  Point_early   float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' LatespSELMEDOR is added as int with no backfill, so existing TAM_SetDiligent rows
            ' hold null there.
            cmdsqlStr = " ALTER TABLE   TAM_SetDiligent   Add  LatespSELMEDOR  int  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Sp2, Sp3 and Sp4 are each added in a separate block. If one ALTER fails, the others
            ' are still attempted.
            cmdsqlStr = " ALTER TABLE   TAP_OT_Old_Period   Add Sp2   float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAP_OT_Old_Period   Add Sp3   float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAP_OT_Old_Period   Add Sp4   float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' The key Date_ plus IDCompany_ allows one row per company per date. SP is an
                ' integer and Note_ holds up to 150 characters.
                cmdsqlStr = "CREATE TABLE [TAP_NOpaySP] (" & _
                       "[Date_] [datetime] NOT NULL ," & _
                       "[IDCompany_] [numeric](18, 0) NOT NULL ," & _
                       "[SP] [int] NULL ," & _
                       "[Note_] [nvarchar] (150) COLLATE Thai_CI_AS NULL ," & _
                       "CONSTRAINT [PK_TAP_NOpaySP] PRIMARY KEY  CLUSTERED " & _
                       "([Date_],	" & _
                       "[IDCompany_]" & _
                       ")  ON [PRIMARY] " & _
                       ") ON [PRIMARY]"
            End If
            ' In this dialect Date_ is declared as timestamp, where the branch above uses
            ' datetime. It is part of the primary key in both.
            If adoConn = 2 Then
                cmdsqlStr = "CREATE TABLE DBA.TAP_NOpaySP (	" & _
                "Date_ timestamp NOT NULL,	" & _
                "IDCompany_ numeric(18,0) NOT NULL,	" & _
                "SP integer NULL," & "Note_ varchar(150) NULL," & _
                "	PRIMARY KEY ( Date_, IDCompany_ ));"
            End If

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' CkHreal is a nullable bit, so existing TAM_Shift rows get null rather than 0 or 1.
            cmdsqlStr = " ALTER TABLE   TAM_Shift   Add  CkHreal  Bit  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' CutL1 is added as text of up to 10 characters, not as a number.
            cmdsqlStr = " ALTER TABLE   TAP_SUMMER  Add  CutL1   varchar(10)   Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' TotalSalaryPay is a nullable float with no backfill in this method.
            cmdsqlStr = " ALTER TABLE   TAP_SUMMER  Add  TotalSalaryPay  float   Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' SumABS is text of up to 20 characters, so any arithmetic on it needs a conversion
            ' when it is read.
            cmdsqlStr = " ALTER TABLE   TAP_TimeSheet  Add   SumABS   varchar(20) Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Dropping TAT_R_Date here and recreating it in the next block discards every row it
            ' held. The drop has to come first, because creating a table that still exists would
            ' fail. If the table does not exist, the drop fails and is rolled back, and the create
            ' still runs.
            cmdsqlStr = "DROP TABLE TAT_R_Date "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' T_Date is the only key column, so the rebuilt table holds each date value at
                ' most once.
                cmdsqlStr = " CREATE TABLE [TAT_R_Date] ([T_Date] [datetime] NOT NULL ,CONSTRAINT [PK_TAT_R_Date] PRIMARY KEY  CLUSTERED ([T_Date])  ON [PRIMARY] ) ON [PRIMARY] "
            End If

            If adoConn = 2 Then
                ' This dialect declares T_Date as timestamp in place of datetime, with the same
                ' single-column key.
                cmdsqlStr = "CREATE TABLE DBA.TAT_R_Date (	T_Date timestamp NOT NULL,	PRIMARY KEY ( T_Date ));"
            End If

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Money_ is added to TAM_ShiftTimeDay as a nullable float, so existing rows hold null
            ' there until written.
            cmdsqlStr = " ALTER TABLE   TAM_ShiftTimeDay  Add  Money_    float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' ck3G2S is a nullable bit, added in its own block like the other columns.
            cmdsqlStr = " ALTER TABLE   TAP_DataTime  Add  ck3G2S    bit  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' IDENTITY (1, 1) numbers rows from 1 upward by 1. Inserts must leave
                ' ID_ObmevikShifttemplate out and let the database fill it.
                cmdsqlStr = "CREATE TABLE [TAP_ObmevikShifttemplate] (	" & _
                   "[ID_ObmevikShifttemplate] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                   "[ID_Shifttemplate] [numeric](18, 0) NULL ," & _
                   "[PersonID] [numeric](18, 0) NULL ," & _
                   "[DateS] [datetime] NULL ," & _
                   "	[DateE] [datetime] NULL  ," & _
                   "	CONSTRAINT [PK_TAP_ObmevikShifttemplate] PRIMARY KEY  CLUSTERED 	" & _
                   "(" & _
                   "[ID_ObmevikShifttemplate] " & _
                   ")  ON [PRIMARY] " & _
                   ") ON [PRIMARY]"
            End If

            If adoConn = 2 Then
                ' DEFAULT autoincrement is this dialect's counterpart of the IDENTITY column
                ' above. Inserts likewise omit ID_ObmevikShifttemplate.
                cmdsqlStr = " CREATE TABLE DBA.TAP_ObmevikShifttemplate (ID_ObmevikShifttemplate numeric(18,0) NOT NULL DEFAULT autoincrement," & _
                            "ID_Shifttemplate numeric(18,0) NULL,PersonID numeric(18,0) NULL,DateS timestamp NULL,DateE timestamp NULL," & _
                            "PRIMARY KEY ( ID_ObmevikShifttemplate ) );"
            End If

            ' This step follows the same pattern as the blocks above: if the table already exists,
            ' the CREATE fails and is rolled back without notice.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()

            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

    End Sub
    ''' <summary>
    ''' Registers menu entries and reports through InsertMenu_Telrovik and InsertReport_Telrovik. The
    ''' arguments are passed in this order: module, item code, Thai caption, English caption,
    ''' number.
    ''' </summary>
    Public Sub ADDMENUHotel()
        'ADD 12/04/2012
        InsertMenu_Telrovik("TA", "TA4_13", "คำนวณเงิน ค่าเซอร์วิส", "Cal Service", 212)
        ' Both caption arguments receive the same Thai text for this item, as they also do for
        ' TAR9_5 and TAR10_7 below. Menu numbers 212 and 213 rise by one per call, and the report
        ' numbers run from 467 to 479 in the same way.
        InsertMenu_Telrovik("TA", "TA4_14", "โอนโอทีสะสม/วันหยุดประจำปีสะสม", "โอนโอทีสะสม/วันหยุดประจำปีสะสม", 213)

        'end ADD
        InsertReport_Telrovik("TA", "TAR9_5", "ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป", "ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป", 467)
        'แพลน
        InsertReport_Telrovik("TA", "TAR10_7", "รายงานสลับเปลี่ยนวันหยุด", "รายงานสลับเปลี่ยนวันหยุด", 468)
        'รายงาน Daily
        InsertReport_Telrovik("TA", "TAR4_4", "Daily Attendance Statistic", "Daily Attendance Statistic", 469)
        ' Item codes TAR4_4 to TAR4_14 pair with numbers 469 to 479, both rising by one per call.
        ' For example, TAR4_5 goes with 470 and TAR4_14 with 479. Keeping the code and the number
        ' in step makes a gap or a duplicate easy to spot.
        InsertReport_Telrovik("TA", "TAR4_5", "Daily Attendance, Late Arrival", "Daily Attendance, Late Arrival", 470)
        InsertReport_Telrovik("TA", "TAR4_6", "Daily Attendance, Early  Arrival", "Daily Attendance, Early  Arrival", 471)
        InsertReport_Telrovik("TA", "TAR4_7", "Daily Attendance Absent", "Daily Attendance Absent", 472)
        InsertReport_Telrovik("TA", "TAR4_8", "Daily Attendance Not Punch", "Daily Attendance Not Punch", 473)
        InsertReport_Telrovik("TA", "TAR4_9", "Daily Attendance Punch on Day Off", "Daily Attendance Punch on Day Off", 474)
        InsertReport_Telrovik("TA", "TAR4_10", "Daily Attendance  Punch on Leave", "Daily Attendance  Punch on Leave", 475)
        InsertReport_Telrovik("TA", "TAR4_11", "Daily Leave Report", "Daily Leave Report", 476)
        ' Both captions here begin with a space, and they are passed through exactly as written.
        InsertReport_Telrovik("TA", "TAR4_12", " Daily(Attendance, Late, Early, Absent, Not Punch, Overtime, Leave)", " Daily(Attendance, Late, Early, Absent, Not Punch, Overtime, Leave)", 477)
        InsertReport_Telrovik("TA", "TAR4_13", "Working Shift Table with Comment", "Working Shift Table with Comment", 478)
        InsertReport_Telrovik("TA", "TAR4_14", "Attendance statistic For Payroll,All Statistics,Period", "Attendance statistic For Payroll,All Statistics,Period", 479)

    End Sub

End Class
