' Applies one batch of schema and seed-data changes to the time-attendance database through
' update10. Each SQL statement is sent on its own: a new connExecute is built and a transaction
' begun, and the text goes through the shared cmdsqlStr field into sqlStr. The statement is then
' executed and committed, or rolled back if anything throws. Every step has its own Try, so a
' failing statement is swallowed and the later steps still run, for example re-adding an existing
' column or re-creating an existing table. The shared field adoConn decides whether the
' PNM_Position and TAP_DataTime changes are attempted at all.
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Steps run in the order written, and only one depends on another's success: the PNM_Position
    ''' backfill needs the three columns added just before it. The method returns nothing and
    ''' surfaces no errors, so a caller cannot tell which steps actually applied.
    ''' </summary>
    Public Sub update10()
        '-----------TAM_BenifitJALTELIX---------
        Try
            ' Every step in this method repeats the same call order: construct, BeginTransaction,
            ' set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit. A change to that
            ' sequence has to be made in every block.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' With no WHERE clause this clears every row, so after the loop below succeeds the
            ' table holds exactly CheckCase 1, 2 and 3, and running the method again does not
            ' stack duplicates.
            cmdsqlStr = "  DELETE FROM TAM_BenifitJALTELIX "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Rollback undoes only this single statement; steps that already committed earlier in
            ' the method stay in place.
            cExecute.Rollback()
        End Try
        ' Close sits after the Try block rather than inside it, so it is reached both after a
        ' commit and after a rollback.
        cExecute.Close()
        ' Each value gets its own connection and transaction, so if one insert fails the others
        ' still commit and the table can end up with fewer than three rows.
        For i As Integer = 1 To 3
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The loop counter is concatenated straight into the text; for i = 2 the statement
                ' becomes Insert into TAM_BenifitJALTELIX ( CheckCase ) values(2).
                cmdsqlStr = "   Insert into  TAM_BenifitJALTELIX ( CheckCase )  values(" & i & ")   "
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

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' TotalDayOT, B1, B2 and B3 are added in four separate steps, and existing rows get
            ' NULL in each. On a second run each ALTER fails on the duplicate column name and is
            ' rolled back without notice.
            cmdsqlStr = " ALTER TABLE   TAP_BenifitJALTELIX  Add  TotalDayOT  float  Null "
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
            cmdsqlStr = " ALTER TABLE   TAP_BenifitJALTELIX  Add  B1  float  Null "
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
            cmdsqlStr = " ALTER TABLE   TAP_BenifitJALTELIX  Add  B2  float  Null "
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
            cmdsqlStr = " ALTER TABLE   TAP_BenifitJALTELIX  Add  B3  float  Null "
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
            ' Companyid is an IDENTITY column, so inserts must not supply it and each new row gets
            ' the next number starting at 1. The five rate and amount columns default to 0 when an
            ' insert omits them.
            cmdsqlStr = " CREATE TABLE [TAM_ConfigBonusSelrozo] ([Companyid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                        "[WorkLife] [int] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_WorkLife] DEFAULT (0)," & _
                        "[PayRateStd] [float] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_PayRateStd] DEFAULT (0)," & _
                        "	[PayRateTemporary] [float] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_PayRateTemporary] DEFAULT (0)," & _
                        "[BenefitRate] [float] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_BenefitRate] DEFAULT (0)," & _
                        "[BenefitBath] [float] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_BenefitBath] DEFAULT (0)," & _
                        "CONSTRAINT [PK_TAM_ConfigBonusSelrozo] PRIMARY KEY  CLUSTERED ([Companyid])  ON [PRIMARY]" & _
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
            ' Rows refer to a company only through Companyid, with no foreign key. A rate row can
            ' exist for a Companyid that has no row in TAM_ConfigBonusSelrozo.
            cmdsqlStr = " CREATE TABLE [TAM_ConfigRateBonusSelrozo] ([id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                        "[Companyid] [numeric](18, 0) NULL ,[id_Leave] [int] NULL ," & _
                        "	[LeaveType] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[C1Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[C2Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[C3Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[C4Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[C5Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[ConsiderTopic] [nvarchar] (100) COLLATE Thai_CI_AS NULL ," & _
                        "CONSTRAINT [PK_TAM_ConfigRateBonusSelrozo] PRIMARY KEY  CLUSTERED ([id])  ON [PRIMARY] " & _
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
            ' The five-column primary key allows one row per person, year, month, period and
            ' company; inserting a second row for the same combination fails. Each count column
            ' (ABsent, Late, Early, Not_inOUT, L1 to L6) has a matching nvarchar(50) text column.
            cmdsqlStr = "CREATE TABLE [TAP_BonusSelrozo] ([PersonID] [numeric](11, 0) NOT NULL ," & _
                        "[Year_] [int] NOT NULL ,[Month_] [int] NOT NULL ,[Period_] [int] NOT NULL ," & _
                        "[Companyid] [numeric](18, 0) NOT NULL ," & _
                        "	[ABsent] [int] NULL ,[Not_inOUT] [int] NULL ,[Late] [int] NULL ,[Early] [int] NULL ," & _
                        "[L1] [int] NULL ,[L2] [int] NULL ,[L3] [int] NULL ,[L4] [int] NULL ,[L5] [int] NULL ," & _
                        "[L6] [int] NULL ,[Total_Cout] [int] NULL ,[Total_] [float] NULL ," & _
                        "	[L1text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[L2text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[L3text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[L4text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[L5text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[L6text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[ABsenttext] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "	[Latetext] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "	[Earlytext] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "	[Not_inOUTtext] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[Condition] [nvarchar] (500) COLLATE Thai_CI_AS NULL ," & _
                        "	[BonusBase] [float] NULL ,[Bonus] [float] NULL ,[BonusPersent] [float] NULL ," & _
                        "	[Salary] [float] NULL ," & _
                        "	CONSTRAINT [PK_TAP_BonusSelrozo] PRIMARY KEY  CLUSTERED " & _
                        "	([PersonID],[Year_],[Month_],[Period_],[Companyid])  ON [PRIMARY] " & _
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
            ' Keyed on the same five columns as TAP_BonusSelrozo, so bonus and benefit rows for
            ' one person and period match on PersonID, Year_, Month_, Period_ and Companyid.
            cmdsqlStr = " CREATE TABLE [TAP_BenefitSelrozo] ([PersonID] [numeric](11, 0) NOT NULL ," & _
                        "	[Year_] [int] NOT NULL ," & _
                        "	[Month_] [int] NOT NULL ," & _
                        "	[Period_] [int] NOT NULL ," & _
                        "	[Companyid] [numeric](18, 0) NOT NULL ," & _
                        "	[Benefit] [float] NULL CONSTRAINT [DF_TAP_BenefitSelrozo_Benefit] DEFAULT (0)," & _
                        "	CONSTRAINT [PK_TAP_BenefitSelrozo] PRIMARY KEY  CLUSTERED " & _
                        "	(" & _
                        "[PersonID],[Year_],[Month_],[Period_],[Companyid]" & _
                        "	)  ON [PRIMARY] " & _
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

        ' The PNM_Position flags and the TAP_DataTime column are only attempted when adoConn
        ' equals 1; for any other value they are skipped, and the empty Else does nothing.
        If adoConn = 1 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Each of the three bit flags gets its own step, so a failure adding one does not
                ' prevent the others from being added.
                cmdsqlStr = " Alter table PNM_Position add  StatusBonusSelrozo  Bit DEFAULT (0)"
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
                cmdsqlStr = "  Alter table PNM_Position add  StatusBenefitRateSelrozo  Bit DEFAULT (0)"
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
                cmdsqlStr = "  Alter table PNM_Position add  StatusBenefitBathSelrozo  Bit DEFAULT (0)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' This step has to come after the three ALTERs above. If any of those columns is
            ' missing, the whole UPDATE fails and is rolled back, so none of the flags are
            ' backfilled.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Columns added with a DEFAULT but left nullable get NULL, not 0, in existing rows
                ' on SQL Server, so this sets the three flags explicitly. Only NULL flags become
                ' 0, so flags set after an earlier run are kept.
                cmdsqlStr = "  update PNM_Position Set StatusBonusSelrozo = ISNULL(StatusBonusSelrozo, 0) ,StatusBenefitRateSelrozo = ISNULL(StatusBenefitRateSelrozo, 0) ,StatusBenefitBathSelrozo = ISNULL(StatusBenefitBathSelrozo, 0)"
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
                ' Unlike the three PNM_Position flags, no ISNULL backfill follows for this column.
                ' Existing TAP_DataTime rows are therefore left with NULL here.
                cmdsqlStr = "  Alter table  TAP_DataTime  add  Ck_BonusSelrozo  Bit DEFAULT (0)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        Else
        End If

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' AlertDay and BaseHPD are added whatever adoConn holds. Both are nullable int columns
            ' with no default, so existing TAM_Leave and TAM_TimeDay rows get NULL.
            cmdsqlStr = "  Alter table   TAM_Leave  add  AlertDay   int  Null "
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
            ' If TAM_TimeDay already has BaseHPD, this ALTER fails and is rolled back. It is the
            ' last step, so nothing further is affected.
            cmdsqlStr = "  Alter table  TAM_TimeDay  add  BaseHPD   int  Null "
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

End Class
