' Brings an existing SQL Server database schema up to a newer layout by running DDL statements
' (ALTER TABLE ... ADD, CREATE TABLE, DROP TABLE), each gated by the stored update level
' Module_Telrovik.ckLase_UpdateinDataBase. A block runs only when that level is at or below its
' threshold, so a database at a lower level receives every later step as well. Every statement
' goes through its own connExecute instance, held in the shared fields cExecute and cmdsqlStr,
' inside its own Try with Commit on success and Rollback on any exception. Because exceptions are
' swallowed, a failed statement never stops the statements after it. UpDate2009_8 also alters
' TAP_TotalCost, which UpDate2009_7 creates.
Partial Public Class frmUpdateDataBase
    Inherits Form

    ''' <summary>
    ''' Applies the update-level 90 and 91 steps. Each step is a single nullable column added to an
    ''' existing table. Since every column is nullable, existing rows stay valid and no default
    ''' value is needed.
    ''' </summary>
    Public Sub UpDate2009_8()

        ' The comparison is inclusive and the levels are cumulative. For example, a stored level
        ' of 90 passes both this check and the <= 91 check below, so every block in this method
        ' runs. A level of 91 skips this block and runs only the next one. A level of 92 or higher
        ' runs nothing.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 90 Then
            Try
                ' Every step repeats the same sequence: a fresh connExecute, BeginTransaction,
                ' assigning sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit.
                ' cExecute and cmdsqlStr are overwritten by each step, so no state carries from
                ' one step to the next.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds HperUser as varchar(5). If the column already exists, the server rejects
                ' the ALTER, the Catch rolls back, and the method continues. Rerunning a step at
                ' the same level therefore leaves the schema unchanged.
                cmdsqlStr = "  ALTER TABLE  TAP_DataTime Add HperUser  varchar(5)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is discarded without being logged or rethrown, so callers cannot
                ' tell whether this ALTER succeeded.
                cExecute.Rollback()
            End Try
            ' Close sits after End Try, so it runs whether the step committed or rolled back.
            cExecute.Close()
        End If

        ' Level 91 and below. Each of the following ALTERs runs in its own transaction, so a
        ' failure in one does not undo the columns added before it.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 91 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds AlerDayAfter (int) to TAM_Leave.
                cmdsqlStr = "  Alter table  TAM_Leave  add  AlerDayAfter  int  Null "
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
                ' Adds the CkHR_Alert bit flag to TAM_SETUPCompany. The next step adds
                ' CkHR_AlertOT to the same table as a separate statement, so either one can
                ' succeed alone.
                cmdsqlStr = "  Alter table  TAM_SETUPCompany  add  CkHR_Alert  bit  Null "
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
                cmdsqlStr = " Alter table  TAM_SETUPCompany  add  CkHR_AlertOT bit  Null "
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
                ' TAP_TotalCost is created by UpDate2009_7 under the <= 86 check. If that table
                ' does not exist when this runs, the ALTER fails, the Catch rolls back, and
                ' neither WorkH nor WorkR is added.
                cmdsqlStr = " Alter table  TAP_TotalCost  add WorkH  float  Null "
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
                cmdsqlStr = " Alter table  TAP_TotalCost  add WorkR  float  Null "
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
                ' TAP_CostCenter receives WorkH followed by OT1 through OT6, all float. Each is
                ' added in a separate step in numeric order, so a failure partway through leaves
                ' only the earlier columns in place.
                cmdsqlStr = " Alter table   TAP_CostCenter  add WorkH  float  Null "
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
                cmdsqlStr = " Alter table   TAP_CostCenter  add OT1  float  Null "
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
                cmdsqlStr = " Alter table   TAP_CostCenter  add OT2  float  Null "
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
                cmdsqlStr = " Alter table   TAP_CostCenter  add OT3  float  Null "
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
                cmdsqlStr = " Alter table   TAP_CostCenter  add OT4  float  Null "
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
                cmdsqlStr = " Alter table   TAP_CostCenter  add OT5  float  Null "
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
                cmdsqlStr = " Alter table   TAP_CostCenter  add OT6  float  Null "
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
                ' Adds special_f1_S2, special_f2_S2 and special_f3_S2 to TAP_specialday as
                ' nullable floats, one statement per column. Rows that already exist read NULL for
                ' all three.
                cmdsqlStr = " Alter table   TAP_specialday  add special_f1_S2  float  Null "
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
                cmdsqlStr = " Alter table   TAP_specialday  add special_f2_S2  float  Null "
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
                cmdsqlStr = " Alter table   TAP_specialday  add special_f3_S2  float  Null "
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
    ''' Applies update levels 86 through 89. The steps mix CREATE TABLE, one DROP and recreate, and
    ''' column additions. The same per-statement transaction pattern and swallowed exceptions apply
    ''' here.
    ''' </summary>
    Public Sub UpDate2009_7()
        ' Level 86 and below. This block creates TAP_TotalCost, which UpDate2009_8 later extends,
        ' and TAM_ConFigProcessTime.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 86 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The SQL text is added to an XElement as its content, and cmd.Value returns that
                ' text unchanged. As a result, cmdsqlStr receives exactly the literal string.
                Dim cmd As New XElement("x")
                ' TAP_TotalCost is keyed on the five columns Y_, M_, P_, personID and CMDID
                ' together. A second row with the same combination is rejected by the clustered
                ' primary key.
                cmd.Add(" CREATE TABLE [TAP_TotalCost] ( [Y_] [int] NOT NULL ,[M_] [int] NOT NULL ,[P_] [int] NOT NULL ,[personID] [numeric](18, 0) NOT NULL ,[CMDID] [numeric](18, 0) NOT NULL , 	[TimeTotal] [float] NULL ,CONSTRAINT [PK_TAP_TotalCost] PRIMARY KEY  CLUSTERED  ([Y_],[M_],[P_],[personID],[CMDID])  ON [PRIMARY] ) ON [PRIMARY] ")
                cmdsqlStr = cmd.Value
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
                Dim cmd As New XElement("x")
                ' ID_ is an IDENTITY(1,1) column, so the server assigns 1, 2, 3, and so on.
                ' Inserts must not supply it. UserSave uses the Thai_CI_AS collation, as do all
                ' the varchar columns in this method.
                cmd.Add("  CREATE TABLE [TAM_ConFigProcessTime] ( [ID_]  [numeric](10, 0) IDENTITY (1, 1) NOT NULL ,	[Date_LockProcess] [datetime] NULL ,	[UserSave] [varchar] (50) COLLATE Thai_CI_AS NULL,[ID_Company] [numeric](18, 0) NULL ,CONSTRAINT [PK_TAM_ConFigProcessTime] PRIMARY KEY  CLUSTERED  ([ID_])  ON [PRIMARY]  ) ON [PRIMARY] ")
                cmdsqlStr = cmd.Value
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

        ' Level 87 and below. The table is dropped and then recreated with a new column layout,
        ' and any rows it held are discarded.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 87 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The DROP runs first so that the following CREATE does not collide with an
                ' existing table. If the table is absent, the DROP fails, is rolled back and
                ' ignored, and the CREATE still runs.
                cmdsqlStr = "  DROP TABLE  [TMP_ZENVOLOR] "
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
                ' Holds one row per PersonID, since it is the sole primary key. The row carries
                ' per-day float values D1 to D31 and per-day bit flags CKH1 to CKH31, covering the
                ' longest possible month. Shorter months simply leave the upper day columns NULL.
                cmdsqlStr = " CREATE TABLE [TMP_ZENVOLOR] ([PersonID] [numeric](18, 0) NOT NULL ,[Date_To] [varchar] (50) COLLATE Thai_CI_AS NULL ,[WorkDay] [float] NULL ,[Y] [int] NULL ,[M] [int] NULL ,[P] [int] NULL ,[D31] [float] NULL ,	[D30] [float] NULL ,	[D29] [float] NULL ,	[D28] [float] NULL ,	[D27] [float] NULL ,	[D26] [float] NULL ,	[D25] [float] NULL ,	[D24] [float] NULL ,	[D23] [float] NULL ,	[D22] [float] NULL ,	[D21] [float] NULL ,	[D20] [float] NULL ,	[D19] [float] NULL ,	[D18] [float] NULL ,	[D17] [float] NULL ,	[D16] [float] NULL ,	[D15] [float] NULL ,	[D14] [float] NULL ,	[D13] [float] NULL ,	[D12] [float] NULL ,	[D11] [float] NULL ,	[D10] [float] NULL ,	[D9] [float] NULL ,	[D8] [float] NULL ,	[D7] [float] NULL ,	[D6] [float] NULL ,	[D5] [float] NULL ,	[D4] [float] NULL ,	[D3] [float] NULL ,	[D2] [float] NULL ,	[D1] [float] NULL ,[Work_Over] [int] NULL ,[OT_Over] [float] NULL ,[WorkDaySET] [int] NULL ,[OT1] [float] NULL ,	[OT3] [float] NULL ,[CKH31] [bit] NULL ,[CKH30] [bit] NULL ,[CKH29] [bit] NULL ,[CKH28] [bit] NULL ,[CKH27] [bit] NULL ,[CKH26] [bit] NULL ,[CKH25] [bit] NULL ,[CKH24] [bit] NULL ,[CKH23] [bit] NULL ,[CKH22] [bit] NULL ,[CKH21] [bit] NULL ,[CKH20] [bit] NULL ,[CKH19] [bit] NULL ,[CKH18] [bit] NULL ,[CKH17] [bit] NULL ,[CKH16] [bit] NULL ,[CKH15] [bit] NULL ,[CKH14] [bit] NULL ,[CKH13] [bit] NULL ,[CKH12] [bit] NULL ,[CKH11] [bit] NULL ,[CKH10] [bit] NULL ,[CKH9] [bit] NULL ,	[CKH8] [bit] NULL ,	[CKH7] [bit] NULL ,	[CKH6] [bit] NULL ,	[CKH5] [bit] NULL ,	[CKH4] [bit] NULL ,	[CKH3] [bit] NULL ,	[CKH2] [bit] NULL ,	[CKH1] [bit] NULL,CONSTRAINT [PK_TMP_ZENVOLOR] PRIMARY KEY  CLUSTERED ([PersonID])  ON [PRIMARY] ) ON [PRIMARY]"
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

        ' Level 88 and below. This block adds two columns to TMP_rptProdupctivity and creates two
        ' new tables.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 88 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Adds Request_ and then Ues_Request as separate statements. A third column on
                ' this table, HProdupctivity, is added under level 89 below.
                cmdsqlStr = " ALTER TABLE TMP_rptProdupctivity  Add Request_  float  Null "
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

                cmdsqlStr = " ALTER TABLE TMP_rptProdupctivity  Add Ues_Request  float  Null "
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
                ' ID_LoanEmp is an IDENTITY key. Every other column is nullable, including
                ' Approve, a single character, and the two shift flags. A row can therefore be
                ' inserted with only some of the fields filled in.
                cmdsqlStr = " CREATE TABLE [TAP_LoanEmployee] (	[ID_LoanEmp] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ,	[PersonID_Requst] [numeric](18, 0) NULL ,	[PersonID_Approve] [numeric](18, 0) NULL ,	[Requst_PersonID] [numeric](18, 0) NULL ,	[Cmb2ID] [numeric](10, 0) NULL ,	[DateStart] [datetime] NULL ,	[DateEnd] [datetime] NULL ,	[Loan_DateTotal] [int] NULL ,	[Loan_TimeS] [varchar] (6) COLLATE Thai_CI_AS NULL ,	[Loan_TimeE] [varchar] (6) COLLATE Thai_CI_AS NULL ,	[Loan_TimeTotal] [varchar] (6) COLLATE Thai_CI_AS NULL ,	[Shift1] [bit] NULL ,	[Shift2] [bit] NULL ,	[Memo_Requst] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[Memo_Approve] [varchar] (50) COLLATE Thai_CI_AS NULL ,	[Approve] [varchar] (1) COLLATE Thai_CI_AS NULL ,	CONSTRAINT [PK_TAP_LoanEmployee] PRIMARY KEY  CLUSTERED 	([ID_LoanEmp])  ON [PRIMARY] ) ON [PRIMARY]"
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
                ' StatusDel is the only non-key NOT NULL column here, so every insert into this
                ' table must supply it.
                cmdsqlStr = " CREATE TABLE [TAM_Mission_TimeINOUT] ([ID_TimeInOut] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ,[ID_Card] [varchar] (20) COLLATE Thai_CI_AS NULL ,[DateI] [datetime] NULL ,[DateInOut] [datetime] NULL ,[ID_SInOut] [int] NULL ,[UserChange] [varchar] (100) COLLATE Thai_CI_AS NULL ,[MachineNo] [varchar] (10) COLLATE Thai_CI_AS NULL ,[AddMemo] [varchar] (200) COLLATE Thai_CI_AS NULL ,[StatusDel] [bit] NOT NULL ,[ID_TimeInOut_Approve] [numeric](18, 0) NULL ,[SyncStatus] [varchar] (1) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAM_Mission_TimeINOUT] PRIMARY KEY  CLUSTERED  ([ID_TimeInOut])  ON [PRIMARY] ) ON [PRIMARY]"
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

        ' Level 89 and below. This is the last step in this method. A database stored at level 89
        ' runs only this block here, but it still runs both blocks of UpDate2009_8.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 89 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Keyed on Cmid and Computer_Name together. The same Cmid may therefore appear
                ' once for each distinct Computer_Name value.
                cmdsqlStr = "  CREATE TABLE [Tmp_ReportCostMis] ([Cmid] [numeric](18, 0) NOT NULL ,[Computer_Name] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ,	[total] [float] NULL ,	CONSTRAINT [PK_Tmp_ReportCostMis] PRIMARY KEY  CLUSTERED ([Cmid],[Computer_Name])  ON [PRIMARY] ) ON [PRIMARY] "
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
                ' Adds HProdupctivity to TMP_rptProdupctivity. At level 88 or lower, this follows
                ' the two columns added to the same table in the preceding block.
                cmdsqlStr = " Alter table   TMP_rptProdupctivity  add   HProdupctivity  float  Null "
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
