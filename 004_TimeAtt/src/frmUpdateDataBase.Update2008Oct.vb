' Upgrades the SQL Server schema of the time-attendance database from stored level 55 to level 60
' by running a chain of DDL statements in UpDate2008_10. The form-level value
' ckLase_UpdateinDataBase sets the starting point. Each block runs when that value is at or below
' the block's number, so the blocks are cumulative and run in ascending order, and a later block
' can use tables or columns an earlier one added. Most statements get their own connExecute and
' their own transaction, and a statement that throws is rolled back and ignored, so a repeat run
' leaves objects that are already there as they are. The fields cExecute, cmdsqlStr and sqlStr are
' reused from step to step.
Partial Public Class frmUpdateDataBase
    Inherits Form

    ''' <summary>
    ''' Runs every block whose threshold is at or above the stored level. For example, a stored
    ''' value of 58 skips the 55, 56 and 57 blocks and runs 58, 59 and 60. The method reads
    ''' ckLase_UpdateinDataBase but never assigns it.
    ''' </summary>
    Public Sub UpDate2008_10()

        ' Level 55 creates four tables, seeds TAM_BeltanixCUTOT with a default row and adds one
        ' column to TAP_DataTime.
        If ckLase_UpdateinDataBase <= 55 Then

            Try
                ' Every DDL step follows the same order: a new connExecute, BeginTransaction, set
                ' sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit. Any exception
                ' is caught and the step is rolled back so the upgrade carries on. That includes
                ' the error SQL Server raises when the table already exists.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Holds twenty-four two-character columns in eight numbered S/E/T groups, plus an
                ' identity ID as the clustered key. The seed insert below fills exactly these 24
                ' columns.
                cmdsqlStr = " CREATE TABLE [TAM_BeltanixCUTOT] " & _
                             "([ID] [int] IDENTITY (1, 1) NOT NULL ," & _
                             "[S1] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[E1] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[T1] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[S2] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[E2] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[T2] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[S3] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[E3] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[T3] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[S4] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[E4] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[T4] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[S5] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[E5] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[T5] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[S6] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[E6] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[T6] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[S7] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[E7] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[T7] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[S8] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "[E8] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	[T8] [nvarchar] (2) COLLATE Thai_CI_AS NULL ," & _
                             "	CONSTRAINT [PK_TAM_BeltanixCUTOT] PRIMARY KEY " & _
                             " CLUSTERED ([ID])  ON [PRIMARY] " & _
                             ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Checks for rows after the create step, whether that step made the table or found it
            ' already there, so the default row is added only once. This read and the insert below
            ' sit outside any Try, so an exception here leaves the method and skips every later
            ' step.
            Dim DA_2 As New Data.DataSet
            Dim Da As New Mydata(adoConn, "", "")
            sqlStr = "SELECT * FROM  TAM_BeltanixCUTOT "
            Da.GetDataset(DA_2, sqlStr, "TAM_BeltanixCUTOT", False)
            ' Zero rows means the table has never been seeded. A table that already has a row is
            ' left alone.
            If DA_2.Tables("TAM_BeltanixCUTOT").Rows.Count <= 0 Then


                ' This connection runs the insert without BeginTransaction, unlike the DDL steps
                ' around it.
                cExecute = New connExecute("")
                ' The ? markers are positional, so the parameters are matched by the order they
                ' are added, not by their @p names. @p1 to @p24 land on S1 through T8 in that
                ' order. Adding or removing a column means changing the column list, the markers
                ' and the parameter calls together.
                cmdsqlStr = " INSERT INTO TAM_BeltanixCUTOT" & _
                "(S1,E1,T1,S2,E2,T2,S3,E3,T3,S4,E4,T4,S5,E5,T5,S6,E6,T6,S7,E7,T7,S8,E8,T8)" & _
                " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Every column starts as the text "0" with the "NV" code.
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
                ' Runs once per empty table. In a newly created table the row gets ID 1 from
                ' IDENTITY (1, 1).
                cExecute.ExecuteNonQuery()
                cExecute.Close()
            End If


            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Keyed on (PersonID, Date_), so the table allows one row per person per Date_.
                ' PersonIdObmevik is a second numeric person id that may be null.
                cmdsqlStr = " CREATE TABLE [TAP_TranferShift] " & _
                                    "(	[PersonID] [numeric](18, 0) NOT NULL ," & _
                                    "[Date_] [datetime] NOT NULL ," & _
                                    "[PersonIdObmevik] [numeric](18, 0) NULL ," & _
                                    "[Note_] [nvarchar] (50) COLLATE Thai_CI_AS NULL," & _
                                    " [Shift] [nvarchar] (4) COLLATE Thai_CI_AS NULL," & _
                                     "[DateWork] [datetime] NULL," & _
                                    "CONSTRAINT [PK_TAP_TranferShift] PRIMARY KEY " & _
                                    " CLUSTERED " & _
                                     " 	([PersonID],[Date_]) " & _
                                     " ON [PRIMARY] " & _
                                     ") ON [PRIMARY] "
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
                ' The key (PersonID, WorkDay, No_ofShift) allows several rows per person and day,
                ' one for each single-character No_ofShift value. The level-56 block below adds
                ' RLA_ADM_Use to this table.
                cmdsqlStr = "  CREATE TABLE [TAM_TimeDay_tmp] " & _
                                     "([PersonID] [numeric](18, 0) NOT NULL ," & _
                                    "[WorkDay] [datetime] NOT NULL ," & _
                                     "[No_ofShift] [varchar] (1) COLLATE Thai_CI_AS NOT NULL ," & _
                                     "[WorkHrs] [int] NULL ," & _
                                    "[RLA_ADM] [int] NULL ," & _
                                     "[Extra] [int] NULL ," & _
                                     "	[OnCall] [int] NULL ," & _
                                     "CONSTRAINT [PK_TAM_TimeDay_tmp] PRIMARY KEY  " & _
                                     "CLUSTERED " & _
                                     "	([PersonID],[WorkDay],[No_ofShift])  ON [PRIMARY] " & _
                                     ") ON [PRIMARY]"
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
                ' Adds HourOT_PerMonth to TAP_DataTime as nullable text of up to six characters.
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
                ' The key is (ID_Company, Date_Obmevik, Shift), so there is at most one time-out
                ' change per company, date and shift.
                cmdsqlStr = " CREATE TABLE [TAP_ObmevikTimeOut] (" & _
                                   " [ID_Company] [numeric](18, 0) NOT NULL ," & _
                                    "[Date_Obmevik] [datetime] NOT NULL ," & _
                                     "[Shift] [nchar] (5) COLLATE Thai_CI_AS NOT NULL ," & _
                                     "[Time_Obmevik] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
                                     "	[Note_Obmevik] [nvarchar] (50) COLLATE Thai_CI_AS NULL" & _
                                     " ," & _
                                     "CONSTRAINT [PK_TAP_ObmevikTimeOut] PRIMARY KEY  CLUSTERED " & _
                                     " ([ID_Company],[Date_Obmevik],[Shift])  ON [PRIMARY] " & _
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

        ' Level 56 alters the TAM_TimeDay_tmp table created at level 55. In a run starting at 55
        ' the create comes first. If the table is missing, the ALTER throws and is rolled back
        ' like any other step.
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
                ' Allows one row per (PersonID, Date_). Type_ holds one character and Note_ up to
                ' 250. Shifrorder is added at level 58 and is read by the view created at level
                ' 59.
                cmdsqlStr = " CREATE TABLE [TAP_Unfinish_Work_Use] " & _
                                   "([PersonID] [numeric](18, 0) NOT NULL ," & _
                                    "[Date_] [datetime] NOT NULL ," & _
                                    "[Type_] [nvarchar] (1) COLLATE Thai_CI_AS NULL ," & _
                                     "[Shift_] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                                     "[Note_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                                    "CONSTRAINT [PK_TAP_Unfinish_Work_Use] PRIMARY KEY  CLUSTERED " & _
                                    "([PersonID],[Date_])  ON [PRIMARY] " & _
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

        ' Level 57 redefines DS1 to DS31 and DB1 to DB31 of TAM_Work as nullable varchar(6).
        If ckLase_UpdateinDataBase <= 57 Then
            Dim ck As Integer
            ' Each of the 31 passes alters two columns, each in its own transaction, for 62
            ' statements in all. A column that cannot be altered rolls back only its own step.
            For ck = 1 To 31
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' ck is concatenated into the column name. For ck = 7 the text becomes ALTER
                    ' TABLE TAM_Work ALTER COLUMN DS7 varchar(6) null.
                    cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DS" & ck & " varchar(6) null  "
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
                    cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DB" & ck & " varchar(6) null  "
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

        ' Adds Shifrorder, which the level-59 view selects. In a run that starts at or below 58
        ' this step comes before the view is created.
        If ckLase_UpdateinDataBase <= 58 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' LeaveBreak_S and LeaveBreak_E are added in separate steps, so one can succeed
                ' while the other fails.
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
                ' The view merges the two tables. Rows from TAP_Unfinish_Work_Use get an empty
                ' Time_ and the label ' RLA ADM(Ues) ' in T. Rows from TAP_Unfinish_Work get an
                ' empty Shifrorder and the label ' RLA ADM '. UNION drops rows identical in all
                ' seven columns, but the differing T label keeps a row from one table from ever
                ' merging with a row from the other. The view can only be created once both source
                ' tables and the Shifrorder column exist.
                cmdsqlStr = " CREATE VIEW  rptTAP_Unfinish_Work " & _
                              " AS  SELECT personID,     Date_, Note_, Shift_, '' AS Time_, Shifrorder, ' RLA ADM(Ues) ' AS T " & _
                              " FROM         TAP_Unfinish_Work_Use " & _
                              " UNION  SELECT   personID,   Date_, Note_, Shift_, Time_, '' AS Shifrorder, ' RLA ADM ' AS T " & _
                              " FROM  TAP_Unfinish_Work "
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

        If ckLase_UpdateinDataBase <= 60 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Stores one Food_ value per person per date as a float. PersonID uses numeric(18,
                ' 0) like the other person keys in these tables.
                cmdsqlStr = " CREATE TABLE [tmpFandT_Food] (" & _
                                    " [PersonID] [numeric](18, 0) NOT NULL ," & _
                                    "[Date_] [datetime] NOT NULL ," & _
                                    "[Food_] [float] NULL ," & _
                                    "CONSTRAINT [PK_tmpFandT_Food] PRIMARY KEY " & _
                                    " CLUSTERED " & _
                                     " ([PersonID],[Date_]) " & _
                                     " ON [PRIMARY]  " & _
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

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds VelnoRio_Food as text up to 15 characters. Like the other ALTERs, a repeat run
                ' fails quietly here.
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
                ' DayHour is the only key, so the table holds at most one LockMoney and Path_ per
                ' DayHour value. Unlike TAM_BeltanixCUTOT, no default row is inserted, so the
                ' table starts empty.
                cmdsqlStr = "CREATE TABLE [TAM_ConFigVelnoRio] (" & _
                            " [DayHour] [int] NOT NULL ," & _
                            "[LockMoney] [float] NULL ," & _
                            "[Path_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "	CONSTRAINT [PK_TAM_ConFigVelnoRio] PRIMARY KEY " & _
                            " CLUSTERED " & _
                            " ([DayHour]	)  ON [PRIMARY] " & _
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

        End If '<= 60

    End Sub

End Class
