' Brings a SQL Server database's schema forward through numbered levels 61 to 73 by running one
' DDL statement at a time. Each method compares ckLase_UpdateinDataBase with a series of
' thresholds and runs every block whose threshold is at or above the current level. A database at
' level 66 therefore gets every step from 66 upward within these methods. Each statement gets a
' fresh connExecute, its own transaction and a Try whose Catch rolls back and discards the error,
' so a failing statement (for instance, a column or table that already exists) does not stop the
' statements after it. The methods share cExecute and cmdsqlStr with the rest of the form and none
' of them changes ckLase_UpdateinDataBase, so running two at once would let one overwrite the
' other's cExecute.
Imports System.Data.SqlClient
Imports System.Security.Permissions
Imports Janus.Windows.Common
Imports Janus.Windows.GridEX
Imports Janus.Windows.EditControls
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.Schedule
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies levels 72 and 73: two approval tables at level 72 and a nullable column on
    ''' TAM_ConfigProgramTime at level 73. At level 72 both blocks run, at 73 only the ALTER runs,
    ''' and at 74 or above the method does nothing.
    ''' </summary>
    Sub UpDate2009_4()
        ' The two CREATE TABLE statements sit in separate Try blocks. If TAM_ApproveTimeInoutCmb
        ' already exists and the first statement fails, TAM_ApproveTimeInoutGroup is still
        ' attempted.
        If ckLase_UpdateinDataBase <= 72 Then
            Try
                ' Every block follows the same sequence: a new connExecute, BeginTransaction, set
                ' sqlStr, cmdConnection, Transaction, ExecuteNonQuery and Commit, with Close after
                ' the Try. Because each block assigns a new object, none of them reuses the one
                ' the previous block closed. New steps should copy this sequence unchanged.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The XElement only carries the multi-line SQL text. Add stores the string as a
                ' text node, and Value below returns that same text, which becomes the command.
                Dim xmlDS As System.Xml.Linq.XElement

                xmlDS = <x></x>
                ' The composite primary key lets one CmbID appear in several groups but rejects a
                ' repeated (CmbID, groupid) pair. No foreign key to TAM_ApproveTimeInoutGroup is
                ' declared, so this table can be created before that one.
                xmlDS.Add("CREATE TABLE [TAM_ApproveTimeInoutCmb](
	                            [CmbID] [numeric](18, 0) NOT NULL,
	                            [groupid] [numeric](18, 0) NOT NULL,
                             CONSTRAINT [PK_TAM_ApproveTimeInoutCmb] PRIMARY KEY CLUSTERED 
                            (
		                            [CmbID] ASC,
		                            [groupid] ASC
	                            )

                            )ON [PRIMARY]
                            ")
                ' cmdsqlStr is shared by every block, so after a method returns it holds the last
                ' statement that was attempted.
                cmdsqlStr = xmlDS.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                ' Commit is reached only when ExecuteNonQuery raised no exception; otherwise
                ' control jumps straight to the Catch.
                cExecute.Commit()
            Catch ex As Exception
                ' Any failure, including the table already existing, is rolled back and dropped
                ' without a message. Only the level check decides whether a block runs, so
                ' rerunning the method on an updated database just makes these statements fail
                ' quietly.
                cExecute.Rollback()
            End Try
            ' Close sits after the Try, so it runs on both success and failure.
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim xmlDS As System.Xml.Linq.XElement

                xmlDS = <x></x>
                ' IDENTITY numbers groupid from 1. personid1 is required, while personid2 and
                ' personid3 may be NULL. The unique constraint lets a groupcode appear once per
                ' companyid: code A can exist in companies 1 and 2, but not twice in company 1.
                xmlDS.Add("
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
                            ")
                cmdsqlStr = xmlDS.Value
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

        ' This is a separate If, so a database at level 73 skips both CREATE TABLE statements and
        ' gets only this column.
        If ckLase_UpdateinDataBase <= 73 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Adding a nullable float leaves every existing row with NULL in TypeProcessTime,
                ' so any code that reads it must handle NULL.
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
    ''' Applies levels 70 and 71: it creates TAM_SetManHour, then adds OrderShift to
    ''' TAP_TranferShift. At level 70 both steps run, while a database at level 71 gets only the
    ''' second.
    ''' </summary>
    Sub UpDate2009_3()

        If ckLase_UpdateinDataBase <= 70 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The primary key allows one row per ID_company. The table has ten L columns and
                ' ten T columns, all varchar(50) under the Thai_CI_AS collation, which compares
                ' case-insensitively and accent-sensitively.
                cmdsqlStr = " CREATE TABLE [TAM_SetManHour] (	[ID_company] [numeric](18, 0) NOT NULL ,[L1] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L2] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L3] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L4] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L5] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L6] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L7] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L8] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L9] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[L10] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T1] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T2] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T3] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T4] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T5] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T6] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T7] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T8] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T9] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[T10] [varchar] (50) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAM_SetManHour] PRIMARY KEY  CLUSTERED ([ID_company]	)  ON [PRIMARY] ) ON [PRIMARY] "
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

        ' The threshold is 71, so this step also runs every time the create above runs.
        If ckLase_UpdateinDataBase <= 71 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' OrderShift here is one character wide, the same width as OrderShift in
                ' tmp_ZenvolorFood created at level 67.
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
    ''' Applies levels 66 to 69. Level 67 also calls InsertCase36 after trying to create
    ''' tmp_ZenvolorFood.
    ''' </summary>
    Sub UpDate2009_1()
        ' Level 66 adds three nullable float columns to TAM_ShiftClass in separate blocks, so a
        ' failure in one does not stop the other two.
        If ckLase_UpdateinDataBase <= 66 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' These columns go on the same table, with the same type, as MinuteOT_E2,
                ' MoneyOT_ED2 and MoneyOT_EM2 from level 61, with S in place of E in each name.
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

        If ckLase_UpdateinDataBase <= 67 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The key (PersonID, M_, OrderShift) allows one row per person, M_ value and
                ' OrderShift. The rest of the table is three runs of 31 numbered columns (D1 to
                ' D31 as nvarchar(3), H1 to H31 as bit, OT1 to OT31 as int) plus Food_ and Cout_
                ' as float. All of these accept NULL; the key columns do not.
                cmdsqlStr = "  CREATE TABLE [tmp_ZenvolorFood] ([PersonID] [numeric](18, 0) NOT NULL ,[M_] [int] NOT NULL ,[OrderShift] [nvarchar] (1) COLLATE Thai_CI_AS NOT NULL ,	[D1] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D2] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D3] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D4] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D5] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D6] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D7] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D8] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D9] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D10] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D11] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D12] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D13] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D14] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D15] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D16] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D17] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D18] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D19] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D20] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D21] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D22] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D23] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D24] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D25] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D26] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D27] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D28] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D29] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D30] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[D31] [nvarchar] (3) COLLATE Thai_CI_AS NULL ,	[H1] [bit] NULL ,	[H2] [bit] NULL ,	[H3] [bit] NULL ,	[H4] [bit] NULL ,	[H5] [bit] NULL ,	[H6] [bit] NULL ,	[H7] [bit] NULL ,[H8] [bit] NULL ,	[H9] [bit] NULL ,[H10] [bit] NULL ,	[H11] [bit] NULL ,	[H12] [bit] NULL ,	[H13] [bit] NULL ,	[H14] [bit] NULL ,	[H15] [bit] NULL ,	[H16] [bit] NULL ,	[H17] [bit] NULL ,	[H18] [bit] NULL ,	[H19] [bit] NULL ,	[H20] [bit] NULL ,	[H21] [bit] NULL ,	[H22] [bit] NULL ,	[H23] [bit] NULL ,	[H24] [bit] NULL ,	[H25] [bit] NULL ,	[H26] [bit] NULL ,	[H27] [bit] NULL ,	[H28] [bit] NULL ,	[H29] [bit] NULL ,	[H30] [bit] NULL ,	[H31] [bit] NULL ,	[OT1] [int] NULL ,	[OT2] [int] NULL ,	[OT3] [int] NULL ,	[OT4] [int] NULL ,	[OT5] [int] NULL ,	[OT6] [int] NULL ,	[OT7] [int] NULL ,	[OT8] [int] NULL ,	[OT9] [int] NULL ,	[OT10] [int] NULL ,	[OT11] [int] NULL ,	[OT12] [int] NULL ,	[OT13] [int] NULL ,	[OT14] [int] NULL ,	[OT15] [int] NULL ,	[OT16] [int] NULL ,	[OT17] [int] NULL ,	[OT18] [int] NULL ,	[OT19] [int] NULL ,	[OT20] [int] NULL ,	[OT21] [int] NULL ,[OT22] [int] NULL ,	[OT23] [int] NULL ,	[OT24] [int] NULL ,	[OT25] [int] NULL ,	[OT26] [int] NULL ,	[OT27] [int] NULL ,	[OT28] [int] NULL ,	[OT29] [int] NULL ,	[OT30] [int] NULL ,	[OT31] [int] NULL ,[Food_] [float] NULL ,[Cout_] [float] NULL  ,	CONSTRAINT [PK_tmp_ZenvolorFood] PRIMARY KEY  CLUSTERED 	([PersonID],[M_],[OrderShift])  ON [PRIMARY] ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            ' This call is outside the Try, after Close. It therefore runs even when the CREATE
            ' failed (for example, because the table already exists), and any exception it raises
            ' is not caught in this method.
            InsertCase36()
        End If
        If ckLase_UpdateinDataBase <= 68 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Pay_Shutdown is a nullable float, so existing TAM_TimeDay rows read NULL until a
                ' value is written.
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

        If ckLase_UpdateinDataBase <= 69 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' CountShift is float rather than int, so it can hold fractional counts. At level
                ' 69, this is the only block in this method that runs.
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
    ''' Applies levels 61 to 65: nullable columns on TAM_ShiftClass, TAM_ConFigVelnoRio, TAP_DataTime
    ''' and TAM_Leave, then TAM_ConfigPerCenBrilanix at level 65.
    ''' </summary>
    Sub UpDate2008_11()
        ' Level 61 runs six separate statements: three columns on TAM_ShiftClass, one on
        ' TAM_ConFigVelnoRio and two on TAP_DataTime.
        If ckLase_UpdateinDataBase <= 61 Then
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

                ' DateEnd_TranferLeave is a nullable datetime, so existing TAM_ConFigVelnoRio rows
                ' have no end date until one is stored.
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

                ' S_OTB2 (int) and ShiftS_OTB2 (nvarchar(50)) are added in separate transactions,
                ' so either one can exist without the other.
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
        ' Day_OT_VelnoRio and Night_OT_VelnoRio run separately, so one can exist without the other if a
        ' single statement failed.
        If ckLase_UpdateinDataBase <= 62 Then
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

        If ckLase_UpdateinDataBase <= 63 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' MsgAlert is a nullable bit, so existing TAM_Leave rows read NULL, which is
                ' neither true nor false.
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

        If ckLase_UpdateinDataBase <= 64 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' B_MoneyShiftFix2 holds at most six characters. With default settings, SQL Server
                ' rejects a longer value on insert or update with a truncation error.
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

                ' Ckpay_HireShift is a nullable bit. As with the other level-64 columns, it has
                ' its own transaction, so it can still be added if an earlier statement failed.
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

        If ckLase_UpdateinDataBase <= 65 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The primary key allows one row per ID_Company, and P_Cen (float) and Order_
                ' (int) may both be NULL. At level 65, this is the only block in UpDate2008_11
                ' that runs.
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
End Class
