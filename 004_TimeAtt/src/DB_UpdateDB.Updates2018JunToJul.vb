' Brings the database schema forward in levels by running fixed SQL that creates tables, adds
' columns, sets a default and fills one value, each gated by the stored level in
' Module_Telrovik.ckLase_UpdateinDataBase. Update2018_6 holds levels 332 to 337 and Update2018_7
' holds 338 to 342. Every gate is a less-than-or-equal test, so a database at level N runs every
' block numbered N or higher, oldest first. Each step builds a fresh connExecute, passes the text
' through the shared cmdsqlStr field into cExecute.sqlStr, calls BeginTransaction, cmdConnection,
' Transaction, ExecuteNonQuery and Commit in that order, and calls Rollback when any of them
' throws. Exceptions are swallowed, so a failing statement, such as adding a column that already
' exists, does not stop the steps after it.
Imports System.DirectoryServices
Imports System.Data.SqlClient

Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Runs levels 338 to 342. For example, a stored level of 340 fails the 338 and 339 gates and
    ''' runs the 340, 341 and 342 blocks. A level of 337 or lower runs all five.
    ''' </summary>
    Public Sub Update2018_7()

        ' Level 338 drops Tmp_SumShift and then creates it again, so an older layout of the table
        ' is replaced. The DROP and the CREATE sit in separate Try blocks, so if the table is
        ' absent the failed DROP is rolled back and the CREATE still runs.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 338 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " DROP Table  Tmp_SumShift  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' Reached when the DROP finds no table. Nothing is logged or rethrown, and
                ' execution moves on to the CREATE.
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The table has 31 int columns, D1 to D31, and a composite key on ComName and Num,
                ' so a second row with the same pair is rejected.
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 339 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' No DROP comes before this CREATE. An existing Tmp_exportV keeps its old layout,
                ' and the "already exists" error is caught below. The key is PersonID, TSYear,
                ' TSMonth and TSPeriod, and the last three are stored as varchar(4) text, not
                ' numbers.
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
                ' BusChangeID is an identity starting at 1 with step 1, so inserts must not supply
                ' it. StatusDel is NOT NULL with no default, so every insert must give a value for
                ' it.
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 341 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key includes No_ as well as IDCompany, PersonID and Date_, so one person can
                ' have several rows on the same date as long as their No_ values differ.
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
                ' Keyed only by IDCompany and Date_, so this table holds at most one row per
                ' company per date.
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
                ' Created with T1 to T7 only. The loop below widens it.
                cmdsqlStr = "CREATE TABLE [dbo].[tmp_ShuttleServiceTotal](	[IDCompany] [numeric](18, 0) NOT NULL,	[Date_] [datetime] NOT NULL,	[Bus_NO] [nvarchar](50) NOT NULL,	[T1] [nvarchar](20) NULL,	[T2] [nvarchar](20) NULL,	[T3] [nvarchar](20) NULL,	[T4] [nvarchar](20) NULL,	[T5] [nvarchar](20) NULL,	[T6] [nvarchar](20) NULL,	[T7] [nvarchar](20) NULL, CONSTRAINT [PK_tmp_ShuttleServiceTotal] PRIMARY KEY CLUSTERED ([IDCompany] ASC,	[Date_] ASC,[Bus_NO] ASC)) ON [PRIMARY]  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Adds T8 to T20, 13 columns, so a freshly created table ends up with T1 to T20. For
            ' example, i = 8 builds "ALTER TABLE tmp_ShuttleServiceTotal Add  T8 [nvarchar](20)
            ' NULL". A column that already exists raises an error that is caught, and the loop
            ' goes on to the next number.
            For i As Integer = 8 To 20
                cExecute = New connExecute("")
                Try
                    cmdsqlStr = "ALTER TABLE tmp_ShuttleServiceTotal Add  T" & i & " [nvarchar](20) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next
        End If
        ' Level 342 adds an account code column to TAM_GroupProduct2 and seven date columns to
        ' each of two tables.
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
            ' i = 1 builds "ALTER TABLE  TAP_LeaveForm  add  DateSave_P1[datetime] NULL ". The
            ' missing space still parses, because the bracketed type name ends the identifier.
            ' Each column has its own Try, so an existing DateSave_P column skips only that one.
            For i As Integer = 1 To 7
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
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
            ' The same DateSave_P1 to DateSave_P7 columns are added to TAP_OTNormal, one
            ' transaction per column.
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
    ''' Runs levels 332 to 337. For example, a stored level of 334 runs the 334, 335, 336 and 337
    ''' blocks and skips 332 and 333. Levels above 337 run nothing here.
    ''' </summary>
    Public Sub Update2018_6()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 332 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable float column. Existing rows read NULL until something writes
                ' them.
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
        If Module_Telrovik.ckLase_UpdateinDataBase <= 333 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Level 333 adds Beltalio_1, Beltalio_2, Beltalio_3 and txt_MD to
                ' TAM_ConfigSummer, all nvarchar(10). Each is added in its own transaction, so one
                ' existing column does not block the others.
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
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Must run after txt_MD is added. Only rows whose txt_MD is NULL get the string
                ' '30'; rows that already hold a value are left alone, so running it again changes
                ' nothing already set. If the column is missing, the UPDATE throws and the error
                ' is swallowed.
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
        If Module_Telrovik.ckLase_UpdateinDataBase <= 334 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_Food is an identity key, and every other column is nullable, so a row can be
                ' inserted with no data beyond the generated key.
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
                ' The table holds ten int columns F1 to F10 and six text columns CM1 to CM6, keyed
                ' by an identity tmpID. So nothing in the key stops two rows for the same
                ' IDcompany, Date_ and PersonCode_.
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
                ' Must follow the CREATE, because the constraint needs the table. It fills
                ' SaveDate_ with the server's current date and time on any insert that leaves the
                ' column out. On a rerun the constraint name already exists, and that error is
                ' caught.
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
                ' These columns are added after the CREATE, not inside it, so a tmp_FoodElteZo
                ' that already existed without them also gets them.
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
                ' Adds PersonID with the same numeric(18, 0) type used for PersonID in the other
                ' tables this file creates.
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
                ' TAP_OTNormal gets Food and dessert here as nullable ints. Later, level 336 adds
                ' BusID and level 342 adds DateSave_P1 to DateSave_P7 to the same table.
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
        If Module_Telrovik.ckLase_UpdateinDataBase <= 335 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Keyed only by PersonID, so the table holds one row per person. It has three text
                ' columns, Car_1 to Car_3, each paired with a float rate column, Car_1Rate to
                ' Car_3Rate.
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
        If Module_Telrovik.ckLase_UpdateinDataBase <= 336 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' BusID uses numeric(18, 0), the same type as BusIdOld and BusIdNew in
                ' TAP_BusChange.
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
        If Module_Telrovik.ckLase_UpdateinDataBase <= 337 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This is the last step in the method. A database whose stored level is exactly
                ' 337 runs only this block here and then goes on to the 338 and later blocks in
                ' Update2018_7.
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
