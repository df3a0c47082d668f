' Brings a SQL Server database schema forward in numbered steps, from 332 through 342. Each step
' runs only when Module_Telrovik.ckLase_UpdateinDataBase is at or below its number, so a database
' reporting a lower value receives every later step in the method. Update2018_6 holds steps 332 to
' 337 and Update2018_7 holds 338 to 342; the steps create tables, add nullable columns, add a
' default constraint, drop one table and backfill one value. Every statement goes through the
' shared cExecute and cmdsqlStr fields, and its exception is caught so the statements after it
' still run. Repeating a step whose objects already exist therefore ends in caught errors rather
' than a halt, except step 338, which drops Tmp_SumShift and creates it again.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Utility
Imports CrystalDecisions.Shared

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies steps 338 to 342. The If blocks are independent and use &lt;=, so a stored value of
    ''' 339 skips only the 338 block and runs 339, 340, 341 and 342 in that order. Within a block,
    ''' statements that depend on each other are ordered so the table exists before it is altered.
    ''' </summary>
    Public Sub Update2018_7()
        ' Step 338 drops Tmp_SumShift and creates it again, so any rows the table held are lost
        ' whenever this block runs.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 338 Then
            Try
                ' Each statement gets a fresh connExecute and its own Commit. A statement that
                ' throws is followed by Rollback on that instance only, and statements committed
                ' before it stay in place.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' If Tmp_SumShift does not exist yet, the DROP throws and is rolled back. The
                ' CREATE below sits in its own Try, so it still runs in that case.
                cmdsqlStr = " DROP Table  Tmp_SumShift  "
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
                ' Defines 31 int columns D1 to D31 plus name and shift text columns. The composite
                ' key ComName plus Num allows at most one row per Num within each ComName.
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_SumShift]( [ComName] [nvarchar](250) NOT NULL, [Num] [int] NOT NULL, [NameShift] [varchar](50) NULL, [TimeShift] [varchar](50) NULL, [Name_] [nvarchar](50) NULL,[Shift] [varchar](20) NULL,	[D1] [int] NULL,	[D2] [int] NULL,	[D3] [int] NULL,	[D4] [int] NULL,	[D5] [int] NULL,	[D6] [int] NULL,	[D7] [int] NULL,	[D8] [int] NULL,	[D9] [int] NULL,	[D10] [int] NULL,	[D11] [int] NULL,	[D12] [int] NULL,	[D13] [int] NULL,	[D14] [int] NULL,	[D15] [int] NULL,	[D16] [int] NULL,	[D17] [int] NULL,	[D18] [int] NULL,	[D19] [int] NULL,	[D20] [int] NULL,	[D21] [int] NULL,	[D22] [int] NULL,	[D23] [int] NULL,	[D24] [int] NULL,	[D25] [int] NULL,	[D26] [int] NULL,	[D27] [int] NULL,	[D28] [int] NULL,	[D29] [int] NULL,	[D30] [int] NULL,	[D31] [int] NULL, CONSTRAINT [PK_Tmp_SumShift1] PRIMARY KEY CLUSTERED  ( [ComName] ASC,  [Num] ASC  )  ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try


        End If
        ' Step 339. A second run finds Tmp_exportV already present, so the CREATE throws and is
        ' rolled back without touching the existing table.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 339 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key is PersonID, TSYear, TSMonth and TSPeriod, so one person has at most one
                ' row per year, month and period. Year, month and period are stored as varchar(4),
                ' not numbers. The text columns run from T16 down to T1.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_exportV]( [PersonID] [numeric](18, 0) NOT NULL,	[TSYear] [varchar](4) NOT NULL,	[TSMonth] [varchar](4) NOT NULL,	[TSPeriod] [varchar](4) NOT NULL, 	[T16] [nvarchar](50) NULL,	[T15] [nvarchar](50) NULL,	[T14] [nvarchar](50) NULL,	[T13] [nvarchar](50) NULL,	[T12] [nvarchar](50) NULL,	[T11] [nvarchar](50) NULL,	[T10] [nvarchar](50) NULL, [T9] [nvarchar](50) NULL,	[T8] [nvarchar](50) NULL,	[T7] [nvarchar](50) NULL,	[T6] [nvarchar](50) NULL,	[T5] [nvarchar](50) NULL,	[T4] [nvarchar](50) NULL,	[T3] [nvarchar](50) NULL,	[T2] [nvarchar](50) NULL,	[T1] [nvarchar](50) NULL, CONSTRAINT [PK_Tmp_exportV] PRIMARY KEY CLUSTERED  ( [PersonID] ASC, [TSYear] ASC,[TSMonth] ASC,	[TSPeriod] ASC ) ) ON [PRIMARY]    "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 340 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' BusChangeID is an identity, so inserts must leave it out. StatusDel is NOT NULL
                ' with no default here, so every insert must supply it. The table name has no dbo
                ' prefix, so it is created in the default schema of the connecting user.
                cmdsqlStr = "CREATE TABLE [TAP_BusChange]([BusChangeID] [numeric](18, 0) IDENTITY(1,1) NOT NULL, [DateI] [datetime] NULL,[PersonID] [numeric](18,0) NULL,[BusIdOld] [numeric](18, 0) NULL,[BusIdNew] [numeric](18, 0) NULL,[StatusDel] [bit] NOT NULL,[DataSave] [datetime] NULL,[CreateBy] [numeric](18, 0) NULL,[DataDelete] [datetime] NULL,[DeleteBy] [numeric](18, 0) NULL, CONSTRAINT [PK_TAP_BusChange] PRIMARY KEY CLUSTERED ([BusChangeID]  ASC)) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
        End If

        ' Step 341 creates three shuttle tables, then widens the totals table. The loop must come
        ' after the totals CREATE, because the ALTERs need the table to exist.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 341 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key is IDCompany, PersonID, Date_ and No_, so one person can have several
                ' rows for the same company and date only when No_ differs.
                cmdsqlStr = " CREATE TABLE [dbo].[tmp_ShuttleService]([IDCompany] [numeric](18, 0) NOT NULL,[PersonID] [numeric](18, 0) NOT NULL,[Date_] [datetime] NOT NULL,  [No_] [int] NOT NULL, [PersonCode_] [nvarchar](20) NULL,	[NName] [nvarchar](100) NULL,[CM1] [nvarchar](100) NULL,[CM2] [nvarchar](100) NULL,[CM3] [nvarchar](100) NULL,[CM4] [nvarchar](100) NULL,[CM5] [nvarchar](100) NULL,[CM6] [nvarchar](100) NULL,[ShiftCode] [nvarchar](20) NULL,[TimeIn_Out] [nvarchar](20) NULL,[TypeOT] [nvarchar](20) NULL,[Bus_NO] [nvarchar](50) NULL,[OT_Time] [nvarchar](20) NULL,[Time_IN] [nvarchar](10) NULL,[TypeNote] [nvarchar](20) NULL, CONSTRAINT [PK_tmp_ShuttleService] PRIMARY KEY CLUSTERED ([IDCompany] ASC,	[PersonID] ASC,	[Date_] ASC , [No_] ASC ) ) ON [PRIMARY]"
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
                ' Holds only a key of IDCompany and Date_, allowing at most one row per company
                ' per date.
                cmdsqlStr = " CREATE TABLE [dbo].[tmp_ShuttleServiceClose]([IDCompany] [numeric](18, 0) NOT NULL,[Date_] [datetime] NOT NULL, CONSTRAINT [PK_tmp_ShuttleServiceClose] PRIMARY KEY CLUSTERED ([IDCompany] ASC,	[Date_] ASC) ) ON [PRIMARY] "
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
                ' Created with text columns T1 to T7. The loop below extends it to T20.
                cmdsqlStr = "CREATE TABLE [dbo].[tmp_ShuttleServiceTotal](	[IDCompany] [numeric](18, 0) NOT NULL,	[Date_] [datetime] NOT NULL,	[Bus_NO] [nvarchar](50) NOT NULL,	[T1] [nvarchar](20) NULL,	[T2] [nvarchar](20) NULL,	[T3] [nvarchar](20) NULL,	[T4] [nvarchar](20) NULL,	[T5] [nvarchar](20) NULL,	[T6] [nvarchar](20) NULL,	[T7] [nvarchar](20) NULL, CONSTRAINT [PK_tmp_ShuttleServiceTotal] PRIMARY KEY CLUSTERED ([IDCompany] ASC,	[Date_] ASC,[Bus_NO] ASC)) ON [PRIMARY]  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

            ' Adds T8 through T20, which is 13 columns, one per iteration. These ALTERs run
            ' without BeginTransaction, Transaction or Commit, and a failure such as an already
            ' existing column is ignored with no Rollback.
            For i As Integer = 8 To 20
                cExecute = New connExecute("")

                Try
                    ' For i = 8 this builds "ALTER TABLE tmp_ShuttleServiceTotal Add  T8
                    ' [nvarchar](20) NULL".
                    cmdsqlStr = "ALTER TABLE tmp_ShuttleServiceTotal Add  T" & i & " [nvarchar](20) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            Next

        End If


        ' Step 342 adds Account_Code to TAM_GroupProduct2, then seven datetime columns to each of
        ' TAP_LeaveForm and TAP_OTNormal.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 342 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  Account_Code   nvarchar(20)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

            ' Each pass commits or rolls back on its own. If DateSave_P3 already exists, only that
            ' pass fails, and P4 to P7 are still attempted.
            For i As Integer = 1 To 7
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For i = 1 this yields "DateSave_P1[datetime] NULL". No space is needed,
                    ' because the opening bracket ends the column name in T-SQL.
                    cmdsqlStr = "ALTER TABLE  TAP_LeaveForm  add  DateSave_P" & i & "[datetime] NULL "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()

                End Try
            Next


            ' Repeats the same seven DateSave_P columns on TAP_OTNormal with identical per-column
            ' error handling.
            For i As Integer = 1 To 7
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_OTNormal  add  DateSave_P" & i & "[datetime] NULL "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()

                End Try
            Next

        End If
    End Sub

    ''' <summary>
    ''' Applies steps 332 to 337 with the same gating as Update2018_7. A stored value of 336 runs
    ''' only the 336 and 337 blocks. Every column added here is nullable, so the ALTERs succeed on
    ''' tables that already hold rows.
    ''' </summary>
    Public Sub Update2018_6()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 332 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Step 332 adds a single float column to TAM_ConfigProgramTime.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime add  Ck_updateTAM_TimeDay_tmp  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If

        ' Step 333 adds four nvarchar(10) columns to TAM_ConfigSummer, one statement each, then
        ' backfills txt_MD. Each ALTER can fail on its own without blocking the others.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 333 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add  Beltalio_1    nvarchar(10)  Null "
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
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add  Beltalio_2    nvarchar(10)  Null "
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
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add  Beltalio_3    nvarchar(10)  Null "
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
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add  txt_MD   nvarchar(10)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

            ' The backfill must follow the ALTER that adds txt_MD. If the column already existed,
            ' that ALTER failed but this UPDATE still fills only null rows, so stored values are
            ' kept. If the column is missing entirely, the UPDATE throws and is rolled back.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Sets every null txt_MD to the text '30' across the whole table, not a number,
                ' because the column is nvarchar.
                cmdsqlStr = "Update  TAM_ConfigSummer  set txt_MD='30'    Where txt_MD   is null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If
        ' Step 334 creates two food tables, adds a default and two columns to the second, then
        ' adds two int columns to TAP_OTNormal.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 334 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_Food is an identity key, so nothing in this table stops two rows from sharing
                ' the same company, WorkDay and No_. Type_Food holds a single character.
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_Eltezo_setFood]( [ID_Food] [numeric](18, 0) IDENTITY(1,1) NOT NULL, 	[ID_Company] [numeric](18, 0) NULL, [WorkDay] [datetime] NULL, [No_] [int] NULL, [Type_Food] [nchar](1) NULL, [Name_] [nvarchar](200) NULL, CONSTRAINT [PK_Tmp_Eltezo_setFood] PRIMARY KEY CLUSTERED  ( [ID_Food] ASC )  ) ON [PRIMARY] "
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
                ' Also keyed only by the identity tmpID, so duplicate company, date and person
                ' combinations are allowed. F1 to F10 are int and CM1 to CM6 are nvarchar(200).
                cmdsqlStr = " CREATE TABLE [dbo].[tmp_FoodElteZo]([tmpID] [numeric](18, 0) IDENTITY(1,1) NOT NULL, [IDcompany] [numeric](18, 0) NOT NULL, [Date_] [datetime] NOT NULL, [PersonCode_] [nvarchar](200) NOT NULL, [SaveDate_] [datetime] NULL, [F1] [int] NULL, [F2] [int] NULL, [F3] [int] NULL, [F4] [int] NULL, [F5] [int] NULL, [F6] [int] NULL, [F7] [int] NULL, [F8] [int] NULL, [F9] [int] NULL, [F10] [int] NULL, [CM5] [nvarchar](200) NULL, [CM4] [nvarchar](200) NULL, [CM3] [nvarchar](200) NULL, [CM2] [nvarchar](200) NULL, [CM1] [nvarchar](200) NULL, [CM6] [nvarchar](200) NULL, [Tin] [nvarchar](6) NULL,	[Time_OT] [nchar](15) NULL,  CONSTRAINT [PK_tmp_FoodElteZo] PRIMARY KEY CLUSTERED  ([tmpID] ASC )  ) ON [PRIMARY]"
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
                ' Must run after the CREATE above. Once it exists, an insert that omits SaveDate_
                ' gets the server's current date and time. On a rerun the constraint name is
                ' already taken, so this step throws and is rolled back.
                cmdsqlStr = " ALTER TABLE [dbo].[tmp_FoodElteZo] ADD  CONSTRAINT [DF_tmp_FoodElteZo_SaveDate_]  DEFAULT (getdate()) FOR [SaveDate_]  "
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
                ' Added after creation, so it lands after Time_OT and PersonID follows it. Both
                ' are nullable, so existing rows simply receive null.
                cmdsqlStr = "ALTER TABLE  tmp_FoodElteZo  add  Shift_    nvarchar(4)  Null "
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
                cmdsqlStr = "ALTER TABLE  tmp_FoodElteZo  add  PersonID   [numeric](18, 0)  Null "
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
                ' Food and dessert are separate statements, so either can exist without the other
                ' if one ALTER fails.
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  add  Food   int  Null "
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
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  add  dessert  int  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
        End If

        ' Step 335 creates Tmp_CarRATE.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 335 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Keyed by PersonID alone, so each person has one row with up to three car names,
                ' each paired with a float rate.
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_CarRATE]([PersonID] [numeric](18, 0) NOT NULL,[Car_1] [nvarchar](50) NULL,	[Car_2] [nvarchar](50) NULL,[Car_3] [nvarchar](50) NULL,	[Car_1Rate] [float] NULL,	[Car_2Rate] [float] NULL,	[Car_3Rate] [float] NULL, CONSTRAINT [PK_Tmp_CarRATE] PRIMARY KEY CLUSTERED ([PersonID] ASC) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If

        ' Step 336 adds a nullable BusID to TAP_OTNormal, using the same numeric(18, 0) type as
        ' the bus ids in TAP_BusChange.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 336 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  add  BusID   [numeric](18, 0)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
        End If


        ' Step 337, the last in this method, adds an int Order_no to TAP_WorkPigeon.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 337 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add  Order_no  int  Null "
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
