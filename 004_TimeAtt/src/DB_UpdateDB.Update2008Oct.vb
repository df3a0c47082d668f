' Brings an older time-attendance database schema forward by running a fixed series of SQL Server
' statements, each group gated by the stored update level in ckLase_UpdateinDataBase. The
' thresholds 55 through 60 are tested with <=, so the groups add up: a database at level 57 runs
' the 57, 58, 59 and 60 groups in that order, while one at 61 or above runs none. Every statement
' uses a fresh connExecute and the same call order: BeginTransaction, set sqlStr, cmdConnection,
' Transaction, ExecuteNonQuery, Commit. Any exception leads to Rollback, and Close runs
' afterwards, so one failing statement does not stop the ones after it. Later groups rely on
' tables and columns that earlier groups create.
Partial Public Class DB_UpdateDB


    ''' <summary>
    ''' Reads ckLase_UpdateinDataBase and adoConn without assigning them, so both must be set before
    ''' the call; the shared cExecute, cmdsqlStr and sqlStr are overwritten at each step.
    ''' </summary>
    Sub UpDate2008_10()

        ' Level 55 or lower creates TAM_BeltanixCUTOT, TAP_TranferShift, TAM_TimeDay_tmp and
        ' TAP_ObmevikTimeOut, seeds one row in TAM_BeltanixCUTOT and adds HourOT_PerMonth to
        ' TAP_DataTime.
        If ckLase_UpdateinDataBase <= 55 Then
            ' If any call in this Try throws, for example because the table already exists from an
            ' earlier run, Rollback is called and execution continues with the next step instead
            ' of leaving the method.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Twenty-four nullable nvarchar(2) columns in eight S/E/T groups (S1, E1, T1
                ' through S8, E8, T8), with an identity ID as the clustered primary key.
                cmdsqlStr = " CREATE TABLE [TAM_BeltanixCUTOT] ([ID] [int] IDENTITY (1, 1) NOT NULL ,[S1] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[E1] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[T1] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[S2] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[E2] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[T2] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[S3] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[E3] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[T3] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[S4] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[E4] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[T4] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[S5] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[E5] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[T5] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[S6] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[E6] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[T6] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[S7] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[E7] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[T7] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[S8] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,[E8] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	[T8] [nvarchar] (2) COLLATE Thai_CI_AS NULL ,	CONSTRAINT [PK_TAM_BeltanixCUTOT] PRIMARY KEY  CLUSTERED ([ID])  ON [PRIMARY] ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close sits after the Try, so it runs after either Commit or Rollback.
            cExecute.Close()
            ' A single default row is seeded only when the table is empty, so rerunning this level
            ' never adds a second row; the emptiness check reads through Mydata on adoConn rather
            ' than through cExecute.
            Dim ds As New DataSet
            Dim mydata As New Mydata(adoConn, "", "")
            sqlStr = "SELECT * FROM  TAM_BeltanixCUTOT "
            mydata.GetDataset(ds, sqlStr, "TAM_BeltanixCUTOT", False)
            ' A count of zero means an empty table; with one or more rows the whole insert is
            ' skipped.
            If ds.Tables("TAM_BeltanixCUTOT").Rows.Count <= 0 Then
                ' This insert is not inside a Try and opens no transaction, so an exception here
                ' propagates out of UpDate2008_10 and none of the later steps run.
                cExecute = New connExecute("")
                cmdsqlStr = " INSERT INTO TAM_BeltanixCUTOT(S1,E1,T1,S2,E2,T2,S3,E3,T3,S4,E4,T4,S5,E5,T5,S6,E6,T6,S7,E7,T7,S8,E8,T8) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' The 24 calls @p1 to @p24 line up in order with the 24 ? placeholders and with
                ' columns S1 through T8, each given the text "0" with type code NV; adding or
                ' removing a column means changing the column list, the placeholders and these
                ' calls together.
                cExecute.sqlParameter_Value("@p1", "NV", "0")
                cExecute.sqlParameter_Value("@p2", "NV", "0")
                cExecute.sqlParameter_Value("@p3", "NV", "0")
                cExecute.sqlParameter_Value("@p4", "NV", "0")
                cExecute.sqlParameter_Value("@p5", "NV", "0")
                cExecute.sqlParameter_Value("@p6", "NV", "0")
                cExecute.sqlParameter_Value("@p7", "NV", "0")
                cExecute.sqlParameter_Value("@p8", "NV", "0")
                cExecute.sqlParameter_Value("@p9", "NV", "0")
                cExecute.sqlParameter_Value("@p10", "NV", "0")
                cExecute.sqlParameter_Value("@p11", "NV", "0")
                cExecute.sqlParameter_Value("@p12", "NV", "0")
                cExecute.sqlParameter_Value("@p13", "NV", "0")
                cExecute.sqlParameter_Value("@p14", "NV", "0")
                cExecute.sqlParameter_Value("@p15", "NV", "0")
                cExecute.sqlParameter_Value("@p16", "NV", "0")
                cExecute.sqlParameter_Value("@p17", "NV", "0")
                cExecute.sqlParameter_Value("@p18", "NV", "0")
                cExecute.sqlParameter_Value("@p19", "NV", "0")
                cExecute.sqlParameter_Value("@p20", "NV", "0")
                cExecute.sqlParameter_Value("@p21", "NV", "0")
                cExecute.sqlParameter_Value("@p22", "NV", "0")
                cExecute.sqlParameter_Value("@p23", "NV", "0")
                cExecute.sqlParameter_Value("@p24", "NV", "0")
                cExecute.ExecuteNonQuery()
                cExecute.Close()
            End If

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key (PersonID, Date_) allows one row per person per day; PersonIdObmevik,
                ' Note_, Shift and DateWork are optional.
                cmdsqlStr = " CREATE TABLE [TAP_TranferShift] (	[PersonID] [numeric](18, 0) NOT NULL ,[Date_] [datetime] NOT NULL ,[PersonIdObmevik] [numeric](18, 0) NULL ,[Note_] [nvarchar] (50) COLLATE Thai_CI_AS NULL, [Shift] [nvarchar] (4) COLLATE Thai_CI_AS NULL,[DateWork] [datetime] NULL,CONSTRAINT [PK_TAP_TranferShift] PRIMARY KEY  CLUSTERED  	([PersonID],[Date_])  ON [PRIMARY] ) ON [PRIMARY] "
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
                ' The key includes the one-character No_ofShift, so one person can have several
                ' shift rows on the same WorkDay. The level-56 group adds RLA_ADM_Use to this
                ' table, so this creation has to happen first.
                cmdsqlStr = "  CREATE TABLE [TAM_TimeDay_tmp] ([PersonID] [numeric](18, 0) NOT NULL ,[WorkDay] [datetime] NOT NULL ,[No_ofShift] [varchar] (1) COLLATE Thai_CI_AS NOT NULL ,[WorkHrs] [int] NULL ,[RLA_ADM] [int] NULL ,[Extra] [int] NULL ,	[OnCall] [int] NULL ,CONSTRAINT [PK_TAM_TimeDay_tmp] PRIMARY KEY  CLUSTERED 	([PersonID],[WorkDay],[No_ofShift])  ON [PRIMARY] ) ON [PRIMARY]"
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
                ' TAP_DataTime is not created in this method; if HourOT_PerMonth already exists
                ' the ALTER throws and is rolled back.
                cmdsqlStr = "alter table  TAP_DataTime  add  HourOT_PerMonth   nvarchar(6)  Null "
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
                ' The key (ID_Company, Date_Obmevik, Shift) allows one changed clock-out per
                ' company, date and shift. Time_Obmevik holds at most five characters.
                cmdsqlStr = " CREATE TABLE [TAP_ObmevikTimeOut] ( [ID_Company] [numeric](18, 0) NOT NULL ,[Date_Obmevik] [datetime] NOT NULL ,[Shift] [nchar] (5) COLLATE Thai_CI_AS NOT NULL ,[Time_Obmevik] [nvarchar] (5) COLLATE Thai_CI_AS NULL ,	[Note_Obmevik] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAP_ObmevikTimeOut] PRIMARY KEY  CLUSTERED  ([ID_Company],[Date_Obmevik],[Shift])  ON [PRIMARY] ) ON [PRIMARY] "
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
        ' Level 56 or lower extends TAM_TimeDay_tmp and creates TAP_Unfinish_Work_Use; the
        ' level-58 and level-59 groups then depend on that table.
        If ckLase_UpdateinDataBase <= 56 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Alter table  TAM_TimeDay_tmp  add  RLA_ADM_Use  int  Null "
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
                ' The key (PersonID, Date_) allows one row per person per day; Type_ holds one
                ' character and Shift_ up to six.
                cmdsqlStr = " CREATE TABLE [TAP_Unfinish_Work_Use] ([PersonID] [numeric](18, 0) NOT NULL ,[Date_] [datetime] NOT NULL ,[Type_] [nvarchar] (1) COLLATE Thai_CI_AS NULL ,[Shift_] [nvarchar] (6) COLLATE Thai_CI_AS NULL ,[Note_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAP_Unfinish_Work_Use] PRIMARY KEY  CLUSTERED ([PersonID],[Date_])  ON [PRIMARY] ) ON [PRIMARY] "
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

        If ckLase_UpdateinDataBase <= 57 Then
            ' Runs 62 separate statements, DS1 to DS31 and DB1 to DB31 of TAM_Work, each in its
            ' own transaction, so a failure on one column affects only that statement. For
            ' example, i = 7 builds "ALTER TABLE TAM_Work ALTER COLUMN DS7 varchar(6) null".
            For i As Integer = 1 To 31
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DS" & i & " varchar(6) null  "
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
                    cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DB" & i & " varchar(6) null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next
        End If
        If ckLase_UpdateinDataBase <= 58 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The level-59 view selects Shifrorder from TAP_Unfinish_Work_Use, so this column
                ' must exist before that step runs; running this group first keeps that order for
                ' databases below 59.
                cmdsqlStr = " ALTER TABLE   TAP_Unfinish_Work_Use  ADD Shifrorder  varchar(1) null  "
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

        If ckLase_UpdateinDataBase <= 59 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' LeaveBreak_S and LeaveBreak_E are added by two separate ALTERs, each with its
                ' own transaction, so one can succeed while the other fails.
                cmdsqlStr = " ALTER TABLE   TAM_Leave  ADD LeaveBreak_S  datetime  null  "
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
                cmdsqlStr = " ALTER TABLE   TAM_Leave  ADD LeaveBreak_E  datetime  null  "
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
                ' The view combines the two tables by column position: the first SELECT fills
                ' Time_ with an empty string, the second fills Shifrorder the same way, and the
                ' literal column T tags each row with its source. The output column names come
                ' from the first SELECT, and UNION drops rows that are identical in all seven
                ' columns.
                cmdsqlStr = " CREATE VIEW  rptTAP_Unfinish_Work  AS " & _
                           " SELECT personID,     Date_, Note_, Shift_, '' AS Time_, Shifrorder, ' RLA ADM(Ues) ' AS T  FROM         TAP_Unfinish_Work_Use " & _
                            " UNION " & _
                            " SELECT   personID,   Date_, Note_, Shift_, Time_, '' AS Shifrorder, ' RLA ADM ' AS T  FROM  TAP_Unfinish_Work "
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
        ' Level 60 or lower creates tmpFandT_Food and TAM_ConFigVelnoRio and adds VelnoRio_Food to
        ' TAP_DataTime.
        If ckLase_UpdateinDataBase <= 60 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Holds one float Food_ value per person per day, keyed on (PersonID, Date_).
                cmdsqlStr = " CREATE TABLE [tmpFandT_Food] ( [PersonID] [numeric](18, 0) NOT NULL ,[Date_] [datetime] NOT NULL ,[Food_] [float] NULL ,CONSTRAINT [PK_tmpFandT_Food] PRIMARY KEY  CLUSTERED  ([PersonID],[Date_])  ON [PRIMARY]  ) ON [PRIMARY]"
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
                ' Adds VelnoRio_Food as nvarchar(15) to the same TAP_DataTime table that gained
                ' HourOT_PerMonth at level 55.
                cmdsqlStr = "alter table  TAP_DataTime  add  VelnoRio_Food   nvarchar(15)  Null "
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
                ' Keyed on the integer DayHour, so each DayHour value holds at most one LockMoney
                ' and Path_ pair.
                cmdsqlStr = "CREATE TABLE [TAM_ConFigVelnoRio] ( [DayHour] [int] NOT NULL ,[LockMoney] [float] NULL ,[Path_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ,	CONSTRAINT [PK_TAM_ConFigVelnoRio] PRIMARY KEY  CLUSTERED  ([DayHour]	)  ON [PRIMARY] ) ON [PRIMARY]"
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
