' Upgrades an existing time-attendance database schema in place by running a fixed list of table
' creates, column adds, one drop and two data fills. Each step sits in its own block: it opens a
' fresh connExecute, begins a transaction, puts one statement in the shared cmdsqlStr, hands it to
' cExecute and commits. Any exception rolls back that block only, and the method moves on to the
' next block. Where SQL Server and the DBA-owner database need different syntax, the form-level
' adoConn value picks which CREATE TABLE text is built. The ALTER, UPDATE and DROP statements use
' one text for both. Because a failed step is caught and skipped, running the method again on an
' already upgraded database still lets the later steps run.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing; its result is the schema change itself. It reads
    ''' adoConn and overwrites the shared cExecute and cmdsqlStr, so when it returns they hold the
    ''' last block's connection object and statement. An error raised inside any Try block does not
    ''' reach the caller: it is rolled back inside its own block, so the caller cannot tell which
    ''' steps took effect.
    ''' </summary>
    Public Sub update6()


        ' Each Try block is one step with its own connection and transaction. A failure here, for
        ' example TAM_ConfigChie already existing from an earlier run, rolls back only this
        ' statement and does not stop the blocks after it.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If (adoConn = 1) Then '#dBug 1 เป็น sql 2 เป็น Dbasit

                ' One row per company: CompanyID is the clustered key, so a second row for the
                ' same CompanyID is rejected. Text columns use the Thai_CI_AS collation, which
                ' compares case-insensitively and accent-sensitively.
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
"[CompanyID]	" & _
")  ON [PRIMARY] " & _
") ON [PRIMARY]"

            End If



            ' The DBA-owner branch builds the table with varchar instead of nvarchar, no collation
            ' and an unnamed primary key. Nothing shares the column list between the two texts, so
            ' a column change here needs the matching change in the SQL Server text above.
            If (adoConn = 2) Then '#dBug 1 เป็น sql 2 เป็น Dbasit
                cmdsqlStr = "CREATE TABLE DBA.TAM_ConfigChie (" & _
"	CompanyID numeric(18,0) NOT NULL," & _
"	ConfigMoney varchar(50) NULL," & _
        "Config1 varchar(50) NULL," & _
"	Config2 varchar(50) NULL," & _
"	Config3 varchar(50) NULL," & _
"	Config4 varchar(50) NULL," & _
"	Config5 varchar(50) NULL," & _
"	Config6 varchar(50) NULL," & _
"	Config7 varchar(50) NULL," & _
"	Config8 varchar(50) NULL," & _
"	Config9 varchar(50) NULL," & _
"	Config10 varchar(50) NULL," & _
"	Config11 varchar(50) NULL," & _
"	Config12 varchar(50) NULL," & _
"	TopDeMoney varchar(50) NULL," & _
"L1 integer NULL," & _
"L2 integer NULL," & _
"L3 integer NULL," & _
"L4 integer NULL," & _
"L5 integer NULL," & _
"L6 integer NULL," & _
"PRIMARY KEY ( CompanyID )" & _
" ); "

            End If


            ' Every block repeats this order: set sqlStr, then cmdConnection, Transaction,
            ' ExecuteNonQuery and Commit. A new step should copy it as it stands.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Rollback undoes only this block's statement. The exception is discarded, so the next
            ' block still runs.
            cExecute.Rollback()
        End Try

        ' Close sits after End Try, so this connection is closed whether the statement committed
        ' or was rolled back. That happens before the next block replaces cExecute with a new
        ' instance.
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If (adoConn = 1) Then '#dBug 1 เป็น sql 2 เป็น Dbasit
                ' The key is PersonID, Year_, Month_ and Period_ together. For example, two rows
                ' for one person with the same Year_ and Month_ but Period_ 1 and Period_ 2 are
                ' both accepted, while a second row with Period_ 1 again is rejected.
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
" (" & _
"[PersonID]," & _
"[Year_]," & _
"	[Month_]," & _
"	[Period_]	" & _
")  ON [PRIMARY] " & _
") ON [PRIMARY]"
            End If
            ' Same columns and four-part key as the text above, in the DBA-owner syntax, with
            ' float kept for the money, average and total columns.
            If (adoConn = 2) Then '#dBug 1 เป็น sql 2 เป็น Dbasit
                cmdsqlStr = "CREATE TABLE DBA.TAP_DataChie (" & _
"	PersonID numeric(18,0) NOT NULL," & _
"	Year_ integer NOT NULL," & _
"	Month_ integer NOT NULL," & _
"	Period_ integer NOT NULL," & _
"	ABsent integer NULL," & _
"	Not_inOUT integer NULL," & _
"	Late integer NULL," & _
"	Early integer NULL," & _
"	L1 integer NULL," & _
"	L2 integer NULL," & _
"	L3 integer NULL," & _
"	Total_Cout integer NULL," & _
"	DisCount_total integer NULL," & _
"	Money_ float NULL," & _
"	De_Money float NULL," & _
"	Top_ integer NULL," & _
"	Avg_ float NULL," & _
"	L4 integer NULL," & _
"	L5 integer NULL," & _
"	L6 integer NULL,Total_ float NULL,PRIMARY KEY ( PersonID, Year_, Month_, Period_ ));"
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

            ' From here on, the ALTER TABLE texts are not split by adoConn, so the same statement
            ' goes to either database. Adding a column that already exists raises an error, which
            ' the Catch turns into a rollback, so repeat runs pass over it.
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

            ' Point_Inc and Point_Dec are added as nullable, so existing TAM_Leave rows get Null.
            ' The two UPDATE blocks below fill those Nulls.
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
            ' This must run after the Point_Dec column is added. The Null filter only touches rows
            ' still without a value, so a row that already holds, say, 1.5 keeps it, and a second
            ' run changes nothing.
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
            ' Same fill for Point_inc. It relies on the column added three blocks earlier and
            ' leaves non-Null values as they are.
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

            ' Point_Abs, Point_late and Point_early go onto TAM_SETUPCompany in three separate
            ' blocks, so one that already exists does not stop the others from being added.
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

            ' Sp2, Sp3 and Sp4 are added one per block for the same reason: a failure on one
            ' leaves the other two to run.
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
            ' One row per date per company: the key is Date_ with IDCompany_, so the same date may
            ' appear once for each company.
            If (adoConn = 1) Then
                cmdsqlStr = "CREATE TABLE [TAP_NOpaySP] (" & _
"[Date_] [datetime] NOT NULL ," & _
"[IDCompany_] [numeric](18, 0) NOT NULL ," & _
"[SP] [int] NULL ," & _
"[Note_] [nvarchar] (150) COLLATE Thai_CI_AS NULL ," & _
"CONSTRAINT [PK_TAP_NOpaySP] PRIMARY KEY  CLUSTERED " & _
"([Date_]," & _
"	[IDCompany_]" & _
")  ON [PRIMARY] " & _
") ON [PRIMARY]"
            End If
            ' This branch declares Date_ as timestamp where the SQL Server text uses datetime; the
            ' key is the same pair.
            If (adoConn = 2) Then
                cmdsqlStr = "CREATE TABLE DBA.TAP_NOpaySP (" & _
"	Date_ timestamp NOT NULL," & _
"	IDCompany_ numeric(18,0) NOT NULL," & _
"	SP integer NULL," & _
"Note_ varchar(150) NULL," & _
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
            ' CkHreal is a nullable bit with no default, so existing TAM_Shift rows read Null
            ' rather than 0 until written.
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

            ' CutL1 and TotalSalaryPay are added in separate blocks, so TAP_SUMMER can end up with
            ' one and not the other if only one add fails.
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

            ' SumABS is stored as varchar(20), not as a number, alongside the SDateEOT and
            ' EDateEOT columns added earlier to the same table.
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


        ' Dropping before creating gives a fresh, empty TAT_R_Date on every run, so any rows it
        ' held are lost. When the table does not exist, the DROP fails and is rolled back, and the
        ' CREATE below still runs.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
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
            ' T_Date is both the only column and the key, so each date-time value can be stored
            ' once.
            If (adoConn = 1) Then
                cmdsqlStr = " CREATE TABLE [TAT_R_Date] ([T_Date] [datetime] NOT NULL ," & _
              "CONSTRAINT [PK_TAT_R_Date] PRIMARY KEY  CLUSTERED " & _
              "([T_Date])  ON [PRIMARY] " & _
              ") ON [PRIMARY] "
            End If
            If (adoConn = 2) Then
                cmdsqlStr = "CREATE TABLE DBA.TAT_R_Date (" & _
"	T_Date timestamp NOT NULL," & _
"	PRIMARY KEY ( T_Date ));"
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

            ' Money_ is added as a nullable float, so existing TAM_ShiftTimeDay rows hold Null
            ' until set.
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

            ' ck3G2S is a nullable bit with no default, so existing TAP_DataTime rows read Null.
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


        ' Last step: a table that ties a PersonID to an ID_Shifttemplate over a DateS to DateE
        ' range. In both branches it is keyed by a generated ID, so inserts supply only the other
        ' four columns.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If (adoConn = 1) Then '#dBug 1 เป็น sql 2 เป็น Dbasit
                ' ID_ObmevikShifttemplate is an IDENTITY column starting at 1. Inserts must leave it
                ' out on SQL Server, or an error is raised unless IDENTITY_INSERT is on.
                cmdsqlStr = "CREATE TABLE [TAP_ObmevikShifttemplate] (" & _
"	[ID_ObmevikShifttemplate] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
"[ID_Shifttemplate] [numeric](18, 0) NULL ," & _
"[PersonID] [numeric](18, 0) NULL ," & _
"[DateS] [datetime] NULL ," & _
"	[DateE] [datetime] NULL  ," & _
"	CONSTRAINT [PK_TAP_ObmevikShifttemplate] PRIMARY KEY  CLUSTERED " & _
"	(" & _
"[ID_ObmevikShifttemplate] " & _
")  ON [PRIMARY] " & _
") ON [PRIMARY]"
            End If
            If (adoConn = 2) Then '#dBug 1 เป็น sql 2 เป็น Dbasit
                ' DEFAULT autoincrement fills the ID when an insert leaves it out. The key is
                ' ID_ObmevikShifttemplate only, so the same person and template can appear in more
                ' than one row, each with its own DateS and DateE.
                cmdsqlStr = " CREATE TABLE DBA.TAP_ObmevikShifttemplate (ID_ObmevikShifttemplate numeric(18,0) NOT NULL DEFAULT autoincrement," & _
        "ID_Shifttemplate numeric(18,0) NULL," & _
        "PersonID numeric(18,0) NULL," & _
        "DateS timestamp NULL," & _
        "DateE timestamp NULL,PRIMARY KEY ( ID_ObmevikShifttemplate ) );"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' This ends the method, leaving cExecute holding this closed instance.
        cExecute.Close()


    End Sub

End Class
