' Brings an existing database schema forward by adding tables and columns, one numbered step group
' at a time. Each method compares the shared Module_Telrovik.ckLase_UpdateinDataBase value with a
' threshold and runs only the groups whose threshold is at least that value. For example, a
' database recorded at 71 skips the groups gated at 70 or below and runs the rest. Every statement
' goes through the class-level cExecute and cmdsqlStr fields in the same order: new connExecute,
' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit, then Close. A
' failure is caught and rolled back, and the next statement still runs.
#Region "Imports"
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.Security.Cryptography
#End Region

Partial Public Class DB_UpdateDB

#Region "Update Database 2012"

    ''' <summary>
    ''' Covers steps 72 and 73: two approval tables, then one extra column on TAM_ConfigProgramTime.
    ''' At a recorded value of 72 both blocks run. At 73 only the ALTER runs, and at 74 or more
    ''' nothing in this method runs.
    ''' </summary>
    Sub UpDate2009_4()

        ' Both CREATE TABLE statements share this gate, but each sits in its own Try. If the first
        ' table already exists and its CREATE throws, the second table and the step 73 column are
        ' still attempted.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 72 Then

            Try
                ' A fresh connExecute is built for each statement and closed after its Try, so no
                ' connection or transaction carries over from one statement to the next.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim s As XElement
                ' The XML literal serves only as a multi-line string. s.Value returns the
                ' element's text, which is the CREATE TABLE statement with its line breaks and
                ' indentation; SQL Server treats those as whitespace. The composite key lets a
                ' groupid pair with many CmbID values and a CmbID pair with many groupid values,
                ' but each pair can appear only once.
                s = <x>CREATE TABLE [TAM_ApproveTimeInoutCmb](
	                            [CmbID] [numeric](18, 0) NOT NULL,
	                            [groupid] [numeric](18, 0) NOT NULL,
                             CONSTRAINT [PK_TAM_ApproveTimeInoutCmb] PRIMARY KEY CLUSTERED 
                            (
		                            [CmbID] ASC,
		                            [groupid] ASC
	                            )

                            )ON [PRIMARY]
                            </x>

                ' cmdsqlStr is a class-level field reused by every step, so it must be set right
                ' before sqlStr is assigned. Afterwards it still holds whichever statement ran
                ' last.
                cmdsqlStr = s.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' Commit follows ExecuteNonQuery directly, so a statement that throws never
                ' reaches Commit; control jumps to the Catch instead.
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' Any exception ends here, including the error SQL Server raises when the table or
                ' column already exists. It is rolled back and dropped without being reported, so
                ' a step group can be run again on a database that already holds part of its
                ' changes.
                cExecute.Rollback()
            End Try
            ' Close sits after End Try, so it runs on both the commit and the rollback path before
            ' cExecute is replaced for the next statement.
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim s As XElement
                ' groupid is an IDENTITY that starts at 1 and steps by 1, so inserts must not
                ' supply it. The UNIQUE constraint on (groupcode, companyid) lets the same
                ' groupcode exist once per company. personid1 is required, while personid2 and
                ' personid3 may be NULL. No foreign key links this table to
                ' TAM_ApproveTimeInoutCmb, so SQL Server does not care which of the two is created
                ' first.
                s = <x>
                                CREATE TABLE [TAM_ApproveTimeInoutGroup](
	                            [groupid] [numeric](18, 0) IDENTITY(1,1) NOT NULL,
	                            [groupcode] [varchar](50) NOT NULL,
	                            [personid1] [numeric](18, 0) NOT NULL,
	                            [personid2] [numeric](18, 0) NULL,
	                            [personid3] [numeric](18, 0) NULL,
	                            [remark] [varchar](250) NULL,
	                            [companyid] [numeric](18, 0) NOT NULL,
                             CONSTRAINT [PK_TAM_ApproveTimeInoutGroup] PRIMARY KEY CLUSTERED 
                            (
	                            [groupid] ASC
                            ),
                             CONSTRAINT [IX_TAM_ApproveTimeInoutGroup] UNIQUE NONCLUSTERED 
                            (
	                            [groupcode] ASC,
	                            [companyid] ASC
                            )
                            )ON [PRIMARY]
                            </x>

                cmdsqlStr = s.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                ' Committed separately from the first table, so a failure here leaves
                ' TAM_ApproveTimeInoutCmb in place if it was created.
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If

        ' Gated separately from the two tables, so a database already at 73 gets only this column.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 73 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The column is added as NULL with no default, which SQL Server accepts on a table
                ' that already has rows. A NOT NULL column without a default would be rejected
                ' there. Every ALTER in this class follows the same nullable pattern.
                cmdsqlStr = "  alter table  TAM_ConfigProgramTime   add  TypeProcessTime  float Null "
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
    ''' Covers steps 70 and 71: first a per-company table of twenty text columns, then an OrderShift
    ''' column on TAP_TranferShift.
    ''' </summary>
    Sub UpDate2009_3()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 70 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAM_SetManHour is keyed only by ID_company, so each company holds at most one
                ' row. L1 to L10 and T1 to T10 are all optional varchar(50) columns with the
                ' Thai_CI_AS collation, which compares case-insensitively and accent-sensitively.
                ' The SQL is concatenated purely from literals.
                cmdsqlStr = " CREATE TABLE [TAM_SetManHour] " & _
                            "(" & _
                            "	[ID_company] [numeric](18, 0) NOT NULL ," & _
                            "[L1] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L2] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L3] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L4] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L5] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L6] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L7] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L8] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L9] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L10] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T1] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T2] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T3] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T4] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T5] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T6] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T7] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T8] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T9] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[T10] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "CONSTRAINT [PK_TAM_SetManHour] PRIMARY KEY  CLUSTERED " & _
                            "(" & _
                            "[ID_company]" & _
                            "	)  ON [PRIMARY] " & _
                            ") ON [PRIMARY] "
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

        ' At a recorded value of 71 this block runs while the one above is skipped, because 71 is
        ' greater than 70.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 71 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Uses the same nvarchar(1) type as OrderShift in tmp_ZenvolorFood. It is nullable
                ' here because the table may already hold rows.
                cmdsqlStr = " alter table  TAP_TranferShift  ADD  OrderShift  nvarchar(1)  NULL "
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
    ''' Covers steps 66 to 69. Step 66 adds three float columns to TAM_ShiftClass. Step 67 creates
    ''' tmp_ZenvolorFood and then calls InsertCase36. Steps 68 and 69 each add one float column to a
    ''' different table.
    ''' </summary>
    Sub UpDate2009_1()

        ' The three ALTER statements are independent of each other. If MinuteOT_S2 already exists,
        ' its ALTER fails and rolls back, yet MoneyOT_SD2 and MoneyOT_SM2 are still added.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 66 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' These columns follow the same float NULL pattern as MinuteOT_E2, MoneyOT_ED2 and
                ' MoneyOT_EM2, which UpDate2008_11 adds to the same table at step 61.
                cmdsqlStr = "alter table  TAM_ShiftClass  add  MinuteOT_S2  float Null "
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
                cmdsqlStr = "alter table  TAM_ShiftClass  add  MoneyOT_SD2  float Null "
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
                cmdsqlStr = "alter table  TAM_ShiftClass  add  MoneyOT_SM2  float Null "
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 67 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The primary key is (PersonID, M_, OrderShift), so one person may have several
                ' rows with the same M_ value as long as OrderShift differs. OrderShift is
                ' nvarchar(1) and NOT NULL because it is part of the key. The body repeats three
                ' runs of 31 numbered columns, typed nvarchar(3), bit and int, followed by two
                ' float columns.
                cmdsqlStr = "  CREATE TABLE [tmp_ZenvolorFood] " & _
                            "(" & _
                            "[PersonID] [numeric](18, 0) NOT NULL ," & _
                            "[M_] [int] NOT NULL ," & _
                            "[OrderShift] [nvarchar] (1) COLLATE Thai_CI_AS NOT NULL ," & _
                            "	[D1] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D2] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D3] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D4] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D5] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D6] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D7] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D8] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D9] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D10] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D11] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D12] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D13] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D14] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D15] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D16] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D17] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D18] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D19] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D20] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D21] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D22] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D23] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D24] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D25] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D26] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D27] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D28] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D29] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D30] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[D31] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
                            "	[H1] [bit] NULL ," & _
                            "	[H2] [bit] NULL ," & _
                            "	[H3] [bit] NULL ," & _
                            "	[H4] [bit] NULL ," & _
                            "	[H5] [bit] NULL ," & _
                            "	[H6] [bit] NULL ," & _
                            "	[H7] [bit] NULL ," & _
                            "[H8] [bit] NULL ," & _
                            "	[H9] [bit] NULL ," & _
                            "[H10] [bit] NULL ," & _
                            "	[H11] [bit] NULL ," & _
                            "	[H12] [bit] NULL ," & _
                            "	[H13] [bit] NULL ," & _
                            "	[H14] [bit] NULL ," & _
                            "	[H15] [bit] NULL ," & _
                            "	[H16] [bit] NULL ," & _
                            "	[H17] [bit] NULL ," & _
                            "	[H18] [bit] NULL ," & _
                            "	[H19] [bit] NULL ," & _
                            "	[H20] [bit] NULL ," & _
                            "	[H21] [bit] NULL ," & _
                            "	[H22] [bit] NULL ," & _
                            "	[H23] [bit] NULL ," & _
                            "	[H24] [bit] NULL ," & _
                            "	[H25] [bit] NULL ," & _
                            "	[H26] [bit] NULL ," & _
                            "	[H27] [bit] NULL ," & _
                            "	[H28] [bit] NULL ," & _
                            "	[H29] [bit] NULL ," & _
                            "	[H30] [bit] NULL ," & _
                            "	[H31] [bit] NULL ," & _
                            "	[OT1] [int] NULL ," & _
                            "	[OT2] [int] NULL ," & _
                            "	[OT3] [int] NULL ," & _
                            "	[OT4] [int] NULL ," & _
                            "	[OT5] [int] NULL ," & _
                            "	[OT6] [int] NULL ," & _
                            "	[OT7] [int] NULL ," & _
                            "	[OT8] [int] NULL ," & _
                            "	[OT9] [int] NULL ," & _
                            "	[OT10] [int] NULL ," & _
                            "	[OT11] [int] NULL ," & _
                            "	[OT12] [int] NULL ," & _
                            "	[OT13] [int] NULL ," & _
                            "	[OT14] [int] NULL ," & _
                            "	[OT15] [int] NULL ," & _
                            "	[OT16] [int] NULL ," & _
                            "	[OT17] [int] NULL ," & _
                            "	[OT18] [int] NULL ," & _
                            "	[OT19] [int] NULL ," & _
                            "	[OT20] [int] NULL ," & _
                            "	[OT21] [int] NULL ," & _
                            "[OT22] [int] NULL ," & _
                            "	[OT23] [int] NULL ," & _
                            "	[OT24] [int] NULL ," & _
                            "	[OT25] [int] NULL ," & _
                            "	[OT26] [int] NULL ," & _
                            "	[OT27] [int] NULL ," & _
                            "	[OT28] [int] NULL ," & _
                            "	[OT29] [int] NULL ," & _
                            "	[OT30] [int] NULL ," & _
                            "	[OT31] [int] NULL ," & _
                            "[Food_] [float] NULL ," & _
                            "[Cout_] [float] NULL  ," & _
                            "	CONSTRAINT [PK_tmp_ZenvolorFood] PRIMARY KEY  CLUSTERED " & _
                            "	(" & _
                            "[PersonID],[M_],[OrderShift]" & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY]"


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' InsertCase36 is outside the Try, so it is called whether or not the CREATE TABLE
            ' succeeded. Any exception it throws is not caught in this method.
            InsertCase36()


        End If

        ' Runs for recorded values up to 68. A database at 69 skips it and gets only the TAM_Shift
        ' column below.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 68 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "  alter table  TAM_TimeDay  add  Pay_Shutdown  float Null  "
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

        ' Last gate in this method, so a recorded value of 70 or more skips the whole method.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 69 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "  alter table  TAM_Shift  add  CountShift  float  Null  "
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
    ''' Covers steps 61 to 65, the lowest thresholds in this class. On a database recorded at 60 or
    ''' below, every block here runs in order, with six separate statements at step 61 alone.
    ''' </summary>
    Sub UpDate2008_11()
        ' Step 61 touches three tables: TAM_ShiftClass, TAM_ConFigVelnoRio and TAP_DataTime. Each
        ' column gets its own transaction, so a partly applied step can be completed by running it
        ' again.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 61 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAM_ShiftClass  add  MinuteOT_E2  float Null "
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
                cmdsqlStr = "alter table  TAM_ShiftClass  add  MoneyOT_ED2  float Null "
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
                cmdsqlStr = "alter table  TAM_ShiftClass  add  MoneyOT_EM2  float Null "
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
                ' Adds a nullable datetime, so existing TAM_ConFigVelnoRio rows read NULL for it
                ' until a value is written.
                cmdsqlStr = " ALTER TABLE TAM_ConFigVelnoRio ADD DateEnd_TranferLeave [datetime] NULL "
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
                ' S_OTB2 is int, while the ShiftS_OTB2 column added next is nvarchar(50). Both go
                ' on TAP_DataTime and are committed separately.
                cmdsqlStr = " ALTER TABLE TAP_DataTime ADD S_OTB2  int NULL "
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
                cmdsqlStr = " ALTER TABLE TAP_DataTime ADD ShiftS_OTB2  nvarchar(50)  NULL "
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

        ' Two int columns on TAP_DataTime, each committed on its own, so one can exist without the
        ' other if the second ALTER fails.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 62 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE TAP_DataTime ADD Day_OT_VelnoRio  int NULL  "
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
                cmdsqlStr = " ALTER TABLE TAP_DataTime ADD Night_OT_VelnoRio  int NULL  "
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

        ' A single bit column on TAM_Leave. Because it is nullable, existing leave rows hold NULL
        ' rather than 0 or 1.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 63 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE TAM_Leave ADD MsgAlert bit Null "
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

        ' Three more TAP_DataTime columns of different types: nvarchar(6), nvarchar(50) and bit.
        ' Each is applied independently under the same gate.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 64 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE   TAP_DataTime ADD B_MoneyShiftFix2 nvarchar(6)  Null "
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
                cmdsqlStr = " ALTER TABLE   TAP_DataTime ADD ShiftperDayRalmerex2 nvarchar(50)  Null "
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
                cmdsqlStr = " ALTER TABLE   TAP_DataTime ADD Ckpay_HireShift Bit  Null "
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 65 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAM_ConfigPerCenBrilanix is keyed by ID_Company, allowing one row per company
                ' with an optional float P_Cen and an optional int Order_. It is written on one
                ' line but has the same CREATE shape as the multi-line tables above.
                cmdsqlStr = " CREATE TABLE [TAM_ConfigPerCenBrilanix] ([ID_Company] [numeric](18, 0) NOT NULL ,[P_Cen] [float] NULL ,[Order_] [int] NULL ,CONSTRAINT [PK_TAM_ConfigPerCenBrilanix] PRIMARY KEY  CLUSTERED ([ID_Company])  ON [PRIMARY]  ) ON [PRIMARY] "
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

#End Region

End Class
