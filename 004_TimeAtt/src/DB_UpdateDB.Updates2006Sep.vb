' Brings an existing time-attendance database up to a later schema by adding nullable columns to
' TAM_CutTime, TAM_TimeDay, TAP_DataTime and TAM_Leave, creating the work tables
' TAP_tmpLeaveConfig, TAM_NameMachine, Tmp_SumShift and TAP_TmpSpecial, and backfilling one new
' flag. Every DDL or DML statement runs alone through the shared cExecute and cmdsqlStr members:
' open a fresh connExecute, begin a transaction, set the SQL, run it, then commit, or roll back on
' any exception, and close in either case. Because each failure is caught and discarded, a
' statement that fails (for example when its column or table already exists) does not stop the
' statements after it. CREATE TABLE text is chosen by adoConn: value 1 uses bracketed names,
' COLLATE Thai_CI_AS and IDENTITY; value 2 uses the DBA owner prefix and DEFAULT autoincrement.
' sep20061 and sep20062 share no data beyond these members and can run in either order.
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Adds the OT and late-before-time cut-time columns, creates the leave-config and machine-name
    ''' tables, and adds four machine columns to TAM_TimeDay, each in its own try block.
    ''' </summary>
    Sub sep20061()
        Try
            ' A new connExecute is built for every statement, so a failed or rolled-back step
            ' leaves no open transaction behind for the next one. The call order below
            ' (BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit)
            ' is repeated unchanged in every block of this file.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add  ck_cutAlltimeOTP  bit Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' The exception is discarded after the rollback. A column that already exists makes
            ' ALTER TABLE throw, so the update can be run again and simply skip steps that were
            ' already applied.
            cExecute.Rollback()
        End Try
        ' Close sits outside the Try so it runs after both the commit path and the rollback path.
        cExecute.Close()


        ' The loop number is appended directly to the name, so a = 1 gives CutOT1_P and a = 12
        ' gives CutOT12_P: twelve varchar(50) columns, each added in its own transaction so one
        ' failure does not block the rest.
        For a As Integer = 1 To 12
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add  CutOT" & a & "_P   varchar(50) Null "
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

        '****************

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Added after the CutOT loop and independent of it; this bit column is nullable, so
            ' existing rows get NULL rather than a default.
            cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add  ck_Late_All_Beforce  bit Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        '****************

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' adoConn selects the SQL dialect. The identity key ID_ConfigLeave is generated by the
            ' server here, so inserts into this table must not supply it.
            If adoConn = 1 Then
                cmdsqlStr = "  CREATE TABLE [TAP_tmpLeaveConfig] ([ID_ConfigLeave] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ,[Computer_Name] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,	[Leave_Level] [int] NULL ,	[LM1] [int] NULL ,	[LD1] [int] NULL ,	[LM2] [int] NULL ,	[LD2] [int] NULL ,	[LM3] [int] NULL ,	[LD3] [int] NULL ,	[LM4] [int] NULL ,	[LD4] [int] NULL ,	[LM5] [int] NULL ,	[LD5] [int] NULL ,	[LM6] [int] NULL ,	[LD6] [int] NULL ,	[LM7] [int] NULL ,	[LD7] [int] NULL ,	[LM8] [int] NULL ,	[LD8] [int] NULL ,	[LM9] [int] NULL ,	[LD9] [int] NULL ,[LM10] [int] NULL ,	[LD10] [int] NULL ,	[LM11] [int] NULL ,	[LD11] [int] NULL ,	[LM12] [int] NULL ,	[LD12] [int] NULL ,	[LM13] [int] NULL ,	[LD13] [int] NULL ,	[LM14] [int] NULL ,	[LD14] [int] NULL ,	[LM15] [int] NULL ,	[LD15] [int] NULL ,	[LM16] [int] NULL ,	[LD16] [int] NULL ,	[LM17] [int] NULL ,	[LD17] [int] NULL ,	[LM18] [int] NULL ,	[LD18] [int] NULL ,	[LM19] [int] NULL ,	[LD19] [int] NULL ,	[LM20] [int] NULL ,	[LD20] [int] NULL ,CONSTRAINT [PK_TAP_tmpLeaveConfig] PRIMARY KEY  CLUSTERED ([ID_ConfigLeave])  ON [PRIMARY] ) ON [PRIMARY] "
            End If
            ' The same table in the DBA-owned dialect, with autoincrement providing the generated
            ' key. Both branches assign cmdsqlStr before it is copied into cExecute.sqlStr below.
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAP_tmpLeaveConfig (ID_ConfigLeave numeric(30,0) NOT NULL DEFAULT autoincrement,	Computer_Name varchar(50) NULL,Leave_Level integer NULL,	LM1 integer NULL,	LD1 integer NULL,	LM2 integer NULL,	LD2 integer NULL,	LM3 integer NULL,	LD3 integer NULL,	LM4 integer NULL,	LD4 integer NULL,	LM5 integer NULL,	LD5 integer NULL,	LM6 integer NULL,	LD6 integer NULL,	LM7 integer NULL,	LD7 integer NULL,	LM8 integer NULL,	LD8 integer NULL,	LM9 integer NULL,	LD9 integer NULL,LM10 integer NULL,LD10 integer NULL,LM11 integer NULL,LD11 integer NULL,LM12 integer NULL,LD12 integer NULL,LM13 integer NULL,LD13 integer NULL,LM14 integer NULL,LD14 integer NULL,LM15 integer NULL,LD15 integer NULL,LM16 integer NULL,LD16 integer NULL,LM17 integer NULL,LD17 integer NULL,LM18 integer NULL,LD18 integer NULL,LM19 integer NULL,LD19 integer NULL,LM20 integer NULL,LD20 integer NULL,LM21 integer NULL,LD21 integer NULL,PRIMARY KEY ( ID_ConfigLeave ));"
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
        '****************
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' Machine IDs are at most 10 characters and form the primary key, so inserting a
                ' duplicate ID fails.
                cmdsqlStr = " CREATE TABLE [TAM_NameMachine] ([N_MachineID] [nvarchar] (10) COLLATE Thai_CI_AS NOT NULL ,[N_NameMachine] [nvarchar] (250) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAM_NameMachine] PRIMARY KEY  CLUSTERED  ([N_MachineID])  ON [PRIMARY] ) ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAM_NameMachine (N_MachineID varchar(10) NOT NULL,N_NameMachine varchar(250) NULL,	PRIMARY KEY ( N_MachineID ));"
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
        '****************
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' Machine_In, Machine_Out, Machine_OutBreak and Machine_inBreak are varchar(10),
            ' matching the width of N_MachineID. Each is added in a separate transaction, so one
            ' already-present column does not prevent the others from being added.
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  Machine_In   varchar(10) Null "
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

            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  Machine_Out   varchar(10) Null "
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

            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  Machine_OutBreak   varchar(10) Null "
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

            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  Machine_inBreak   varchar(10) Null "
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
    ''' Adds the second set of late and OT cut-time columns, an OT-type flag, the shift-summary and
    ''' special-OT work tables, and the ck_LeavePay flag, which it then backfills.
    ''' </summary>
    Sub sep20062()
        ' The digit is appended after "CutLate2", so a = 1 gives CutLate21_D and a = 8 gives
        ' CutLate28_D. The names run together and are not a two-part number.
        For a As Integer = 1 To 8
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add CutLate2" & a & "_D  varchar(50) Null "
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
        'CutLate2

        For a As Integer = 1 To 12
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' a = 1 to 12 yields Cut2OT1_D through Cut2OT12_D, one varchar(50) column per
                ' iteration.
                cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add  Cut2OT" & a & "_D  varchar(50) Null "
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
        '****************
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' This flag goes on TAP_DataTime, not TAM_CutTime like the other bit columns in this
            ' file.
            cmdsqlStr = " ALTER TABLE  TAP_DataTime   Add  ck_typeOT  bit Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        '****************
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Tmp_SumShift is keyed on (ComName, Num), so rows are unique per name and sequence
            ' number. D1 to D31 give one integer column per possible day of a month.
            If adoConn = 1 Then
                cmdsqlStr = "  CREATE TABLE [Tmp_SumShift] ([ComName] [nvarchar] (250) COLLATE Thai_CI_AS NOT NULL ,[Num] [int] NOT NULL ,[NameShift] [nvarchar] (5) COLLATE Thai_CI_AS NULL ,	[TimeShift] [nvarchar] (20) COLLATE Thai_CI_AS NULL ,	[Name_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[Shift] [nvarchar] (5) COLLATE Thai_CI_AS NULL ,[D1] [int] NULL ,	[D2] [int] NULL ,	[D3] [int] NULL ,	[D4] [int] NULL ,	[D5] [int] NULL ,	[D6] [int] NULL ,	[D7] [int] NULL ,	[D8] [int] NULL ,	[D9] [int] NULL ,	[D10] [int] NULL ,	[D11] [int] NULL ,	[D12] [int] NULL ,	[D13] [int] NULL ,	[D14] [int] NULL ,	[D15] [int] NULL ,	[D16] [int] NULL ,	[D17] [int] NULL ,	[D18] [int] NULL ,	[D19] [int] NULL ,	[D20] [int] NULL ,	[D21] [int] NULL ,	[D22] [int] NULL ,	[D23] [int] NULL ,	[D24] [int] NULL ,	[D25] [int] NULL ,[D26] [int] NULL ,[D27] [int] NULL ,[D28] [int] NULL ,[D29] [int] NULL ,[D30] [int] NULL ,[D31] [int] NULL ,CONSTRAINT [PK_Tmp_SumShift] PRIMARY KEY  CLUSTERED ([ComName],[Num])  ON [PRIMARY] ) ON [PRIMARY]"
            End If
            If adoConn = 2 Then
                cmdsqlStr = "  CREATE TABLE DBA.Tmp_SumShift (ComName varchar(250) NOT NULL,Num integer NOT NULL,NameShift varchar(5) NULL,TimeShift varchar(20) NULL,	Name_ varchar(50) NULL,	Shift varchar(5) NULL,D1 integer NULL,	D2 integer NULL,	D3 integer NULL,	D4 integer NULL,	D5 integer NULL,	D6 integer NULL,	D7 integer NULL,	D8 integer NULL,	D9 integer NULL,	D10 integer NULL,	D11 integer NULL,	D12 integer NULL,	D13 integer NULL,	D14 integer NULL,	D15 integer NULL,	D16 integer NULL,	D17 integer NULL,	D18 integer NULL,	D19 integer NULL,	D20 integer NULL,	D21 integer NULL,	D22 integer NULL,	D23 integer NULL,	D24 integer NULL,	D25 integer NULL,	D26 integer NULL,	D27 integer NULL,	D28 integer NULL,	D29 integer NULL,	D30 integer NULL,	D31 integer NULL,	PRIMARY KEY ( ComName, Num ));"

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
        '****************
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The add and the backfill below are kept as separate steps. If the column already
            ' exists, this step fails and rolls back, but the update still runs.
            cmdsqlStr = " ALTER TABLE  TAM_Leave  Add  ck_LeavePay  bit Null "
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

            ' Sets the new flag to 1 wherever it is NULL, so rows that existed before the column
            ' was added count as paid leave. Rows already holding 0 or 1 are left unchanged, so
            ' running this again does not overwrite later edits. This step must run after the
            ' ALTER above; otherwise the column does not exist and the update fails and is rolled
            ' back.
            cmdsqlStr = "  update  TAM_Leave  set ck_LeavePay =1 Where ck_LeavePay is Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        '*****************************
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' The key is (PersonID, Date_OTSpecial), so each person can have at most one
                ' special-OT row per date value.
                cmdsqlStr = " CREATE TABLE [TAP_TmpSpecial] (	[PersonID] [numeric](18, 0) NOT NULL ,[Date_OTSpecial] [datetime] NOT NULL ,[OT1] [float] NULL ,	[OT2] [float] NULL ,	[OT3] [float] NULL ,	[OT4] [float] NULL ,	[OT5] [float] NULL ,	[OT6] [float] NULL ,	[Special1] [float] NULL ,	[Special2] [float] NULL ,	[Special3] [float] NULL ,	[Special4] [float] NULL ,	[UserObmevik] [varchar] (100) COLLATE Thai_CI_AS NULL ,	[CK_ShiftOrder2] [varchar] (1) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAP_TmpSpecial] PRIMARY KEY  CLUSTERED 	([PersonID],[Date_OTSpecial]	)  ON [PRIMARY] ) ON [PRIMARY]"
            End If
            If adoConn = 2 Then
                ' The DBA-dialect form stores Date_OTSpecial as timestamp, while the other form
                ' uses datetime. The key is the same two columns in both.
                cmdsqlStr = " CREATE TABLE DBA.TAP_TmpSpecial (PersonID numeric(9,0) NOT NULL,Date_OTSpecial timestamp NOT NULL,	OT1 float NULL,OT2 float NULL,OT3 float NULL,OT4 float NULL,OT5 float NULL,OT6 float NULL,Special1 float NULL,Special2 float NULL,Special3 float NULL,Special4 float NULL,UserObmevik varchar(100) NULL,CK_ShiftOrder2 varchar(1) NULL,Day_Wages float NULL,Day_WagesOT float NULL,Day_Wages_OverOT float NULL,Day_Food float NULL,Day_FoodOT float NULL,Day_Food_OverOT float NULL,Day_Special float NULL,Late_TimeIn integer NULL,Beforce_TimeOut integer NULL,PRIMARY KEY ( PersonID, Date_OTSpecial ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' This Close ends the last step. Nothing in this method reports whether any step failed,
        ' so callers cannot tell from a normal return whether the schema changes were applied.
        cExecute.Close()
        '****************
    End Sub
End Class
