' Brings an existing SQL Server schema up to later revisions by adding columns, changing column
' types, creating tables and replacing one primary key, and by inserting one ADM_Program row when
' it is missing. Each Update2016_n method compares the class-level ckLase_UpdateinDataBase with
' fixed thresholds and runs every block whose threshold is at or above the stored value. A
' database recorded at 283 therefore gets the 283 to 291 blocks and skips the 278 to 282 blocks.
' Every statement goes through its own connExecute object and its own transaction, with the SQL
' passed in through cmdsqlStr and sqlStr. Errors are caught and rolled back without being
' reported, so one failing statement never stops the rest.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Runs thresholds 288 to 291 in ascending order. A stored value of 289, for example, skips the
    ''' EmergencyDate column at 288 and runs the three column additions at 289 and everything after
    ''' them.
    ''' </summary>
    Public Sub Update2016_12()
        'TAM_ConfigProgramTime'
        If ckLase_UpdateinDataBase <= 288 Then
            Try
                ' A new connExecute is created for each statement and closed after it, so no
                ' connection or transaction carries over from one step to the next.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The sequence of BeginTransaction, sqlStr, cmdConnection, Transaction,
                ' ExecuteNonQuery and Commit is repeated unchanged in every step of this file.
                ' Keep it whole when adding a step.
                cmdsqlStr = " ALTER TABLE   TAM_ConfigProgramTime   ADD  EmergencyDate  [datetime] NULL   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is discarded after the rollback, so a failed statement leaves no
                ' trace and the method moves on to the next step.
                cExecute.Rollback()
            End Try
            ' Close sits after the Try block, so it runs whether the statement committed or was
            ' rolled back.
            cExecute.Close()
        End If

        ' The two LockOTInHour columns and the TAP_OTNormal flag each get their own transaction.
        ' If LockOTInHour3 already exists, its failure does not prevent LockOTInHour4 or ckOncar
        ' from being added.
        If ckLase_UpdateinDataBase <= 289 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Alter table  TAM_SETUPCompany  add LockOTInHour3   int  null "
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
                cmdsqlStr = " Alter table  TAM_SETUPCompany  add LockOTInHour4   int  null "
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
                cmdsqlStr = " Alter table  TAP_OTNormal  add ckOncar   bit  null "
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
        If ckLase_UpdateinDataBase <= 290 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Making N_MachineID not null fails if any row holds a null in it. The rollback
                ' then leaves the column as it was, and no later step here depends on this change.
                cmdsqlStr = " ALTER TABLE   TAM_NameMachine  ALTER COLUMN N_MachineID nvarchar(20) not null "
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
        If ckLase_UpdateinDataBase <= 291 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' CREATE TABLE fails when the table already exists, and the catch absorbs that.
                ' Repeating this block leaves existing tables and their data untouched.
                cmdsqlStr = "CREATE TABLE  [TAP_Cal_Sys](	[SysId] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[Id_Job] [numeric](18, 0) NULL,	[YearJob] [varchar](4) NULL,	[MonthJob] [varchar](2) NULL,	[PeriodJob] [varchar](2) NULL,	[cmb1Id] [numeric](18, 0) NULL,	[Volume] [numeric](18, 0) NULL, 	[SumTotal] [float] NULL,	[TypeJob] [varchar](30) NULL, 	[Note_] [varchar](100) NULL, CONSTRAINT [PK_TAP_Cal_Sys] PRIMARY KEY CLUSTERED  ( [SysId] ASC ) ) ON [PRIMARY]"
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
                ' The key is the pair (CalId, Id_Job), although IDENTITY already makes CalId
                ' unique by itself. Id_Job is NOT NULL because a primary key column cannot be
                ' nullable.
                cmdsqlStr = "CREATE TABLE  [TAM_SetingCal_Sys](	[CalId] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[Id_Job] [numeric](18, 0) NOT NULL,	[JobStart] [numeric](18, 0) NULL,	[JobTo] [numeric](18, 0) NULL,	[BahtUnit] [float] NULL, CONSTRAINT [PK_TAM_SetingCal_Sys_2] PRIMARY KEY CLUSTERED  ( [CalId] ASC,	[Id_Job] ASC ) ) ON [PRIMARY]"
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
                ' As in TAM_SetingCal_Sys, the identity column is paired with a second column in
                ' the key. cmb5ID is NOT NULL with no default, so every insert must supply it.
                cmdsqlStr = "CREATE TABLE  [TAM_NameJob_Sys]( [Id_Job] [numeric](18, 0) IDENTITY(1,1) NOT NULL,  [cmb5ID] [numeric](18, 0) NOT NULL, [Name_Job] [varchar](100) NULL,	[Unit_Job] [varchar](100) NULL, CONSTRAINT [PK_TAM_NameJob_Sys_1] PRIMARY KEY CLUSTERED  ( [Id_Job] ASC,	[cmb5ID] ASC ) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' The sysR columns are added to PNM_Cmb5 only when LoginTime.TypeProcess equals 195.
            ' The three tables above are created whatever the process type.
            If LoginTime.TypeProcess = 195 Then
                For i = 1 To 6
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' i is concatenated into the column name, giving sysR1 through sysR6. Each
                        ' runs in its own transaction, so an existing sysR3 does not block sysR4.
                        cmdsqlStr = " ALTER TABLE   PNM_Cmb5  ADD sysR" & i & " float null "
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
        End If
    End Sub

    Public Sub Update2016_11()
        ' Because of AndAlso, the process test is evaluated only when the stored value is 287 or
        ' lower. The ShiftCode change then runs for P204_Soltazo or whenever LoginTime.EWH is
        ' true.
        If ckLase_UpdateinDataBase <= 287 AndAlso (LoginTime.TypeProcess = EmName_VB.P204_Soltazo Or LoginTime.EWH) Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' varchar(11) matches the width given to the DS and DB columns of TAM_Work in
                ' Update2016_10.
                cmdsqlStr = " ALTER TABLE   TAM_TimeDay  ALTER COLUMN ShiftCode varchar(11) null  "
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
    ''' Runs thresholds 282 to 286. The 285 block replaces the TAP_TmpSpecial key in three dependent
    ''' steps, and the 283 block issues 62 separate ALTER COLUMN statements.
    ''' </summary>
    Public Sub Update2016_10()
        If ckLase_UpdateinDataBase <= 282 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAP_WorkPigeon  ADD  InCom1  float null "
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
                cmdsqlStr = " ALTER TABLE  TAP_WorkPigeon  ADD  InCom2  float null "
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

        If ckLase_UpdateinDataBase <= 283 Then
            ' Builds the names DS1 through DS31 from the loop counter. A missing column, or
            ' existing data longer than 11 characters, fails only that one iteration.
            For i = 1 To 31
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DS" & i & " varchar(11) null  "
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

            ' The DB1 to DB31 columns get the same change in a second loop, so a full pass opens
            ' and closes 62 connections.
            For i = 1 To 31
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DB" & i & " varchar(11) null  "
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
        If ckLase_UpdateinDataBase <= 284 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The column is nullable, so existing rows take null for SAT_OTDAY and no default
                ' is needed.
                cmdsqlStr = " ALTER TABLE  TMP_SEECalToPayroll  ADD  SAT_OTDAY  float null "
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
        If ckLase_UpdateinDataBase <= 285 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Drop, alter and add must run in this order. A table holds one primary key, so
                ' the old key goes before the new one. A column must be NOT NULL before it can
                ' join a key. If the drop fails, the later steps also fail and are skipped. If
                ' the new key cannot be added, the old key is put back.
                cmdsqlStr = "ALTER TABLE TAP_TmpSpecial DROP CONSTRAINT PK_TAP_TmpSpecial "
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
                ' This succeeds only if no existing row holds a null in CK_ShiftOrder2. If one
                ' does, the change is rolled back and the key step that follows has nothing it can
                ' use.
                cmdsqlStr = "ALTER TABLE TAP_TmpSpecial ALTER COLUMN CK_ShiftOrder2 varchar(1) not null "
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
                ' The new key adds CK_ShiftOrder2 to PersonID and Date_OTSpecial. One person can
                ' then hold two rows for the same date as long as CK_ShiftOrder2 differs, such as
                ' '1' and '2'.
                cmdsqlStr = " ALTER TABLE TAP_TmpSpecial ADD CONSTRAINT NEWPK_TAP_TmpSpecial PRIMARY KEY  (PersonID,Date_OTSpecial,CK_ShiftOrder2)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                ' The restore has its own empty Try, so an error there does not escape the outer
                ' Catch and Close still runs. One such error is the old key still being present
                ' because the drop failed. The SQL is passed straight to ExecuteNonQuery instead
                ' of through sqlStr.
                Try : cExecute.ExecuteNonQuery("ALTER TABLE TAP_TmpSpecial ADD CONSTRAINT PK_TAP_TmpSpecial PRIMARY KEY CLUSTERED (PersonID,Date_OTSpecial)") : Catch ex2 As Exception : End Try
            End Try
            cExecute.Close()
        End If
        If ckLase_UpdateinDataBase <= 286 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key on PersonID, Year and Month allows one confirmation row per person per
                ' month. A second insert for the same month is rejected by the key.
                cmdsqlStr = " CREATE TABLE [TAP_ConfirmData_THUS] ( [PersonID] [numeric](18, 0) NOT NULL, [Year] [int] NOT NULL, [Month] [int] NOT NULL, [Data_Save] [datetime] NULL,  [CreateBy] [numeric](18,0) NULL,   CONSTRAINT [PK_TAP_ConfirmData_THUS] PRIMARY KEY CLUSTERED ([Personid] ASC,[Year] ASC ,[Month] ASC) ) "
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
    ''' Creates TAP_WorkProject and then adds S_M as a separate statement. If the table already
    ''' exists, the create rolls back but the S_M addition is still attempted.
    ''' </summary>
    Public Sub Update2016_9()
        If ckLase_UpdateinDataBase <= 281 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key (PersonID, WorkDate_, No_) lets one person hold several numbered entries
                ' on the same date. WorkH, Late_, OT1 to OT6, LeaveI and LeaveD are nvarchar(6)
                ' text, so arithmetic on them needs a conversion first.
                cmdsqlStr = " CREATE TABLE  [TAP_WorkProject]( 	[PersonID] [numeric](18, 0) NOT NULL,	[WorkDate_] [datetime] NOT NULL,	[No_] [int] NOT NULL,	[CMID] [numeric](18, 0) NULL,	[WorkH] [nvarchar](6) NULL,	[Late_] [nvarchar](6) NULL,	[OT1] [nvarchar](6) NULL,	[OT2] [nvarchar](6) NULL,	[OT3] [nvarchar](6) NULL,	[OT4] [nvarchar](6) NULL,	[OT5] [nvarchar](6) NULL,	[OT6] [nvarchar](6) NULL,	[Incom1] [float] NULL,	[Incom2] [float] NULL,	[Incom3] [float] NULL,	[Deduct1] [float] NULL,	[Deduct2] [float] NULL,	[Deduct3] [float] NULL,	[Note_] [nvarchar](100) NULL,	[ID_Leave] [numeric](18, 0) NULL,	[LeaveI] [nvarchar](6) NULL,	[LeaveD] [nvarchar](6) NULL,	[User_] [nvarchar](100) NULL ,   [TotalDay] [float] NULL,	[H_Money] [float] NULL ,	[TotalOT] [float] NULL ,	[OT_Money] [float] NULL ,     CONSTRAINT [PK_TAP_WorkProject] PRIMARY KEY CLUSTERED  (	[PersonID] ASC,	[WorkDate_] ASC, 	[No_] ASC ) ) ON [PRIMARY] "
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
                cmdsqlStr = " ALTER TABLE  TAP_WorkProject ADD  S_M  float null "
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
    ''' Threshold 281 also appears in Update2016_9. Both run for the same stored values but touch
    ''' different tables, so their order relative to each other does not matter.
    ''' </summary>
    Public Sub Update2016_8()
        If ckLase_UpdateinDataBase <= 280 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Its key (PersonID, Time_) allows only one row per person for each exact
                ' timestamp.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_TimeAudit](	[PersonID] [numeric](18, 0) NOT NULL, 	[Time_] [datetime] NOT NULL, 	[Shift] [nvarchar](20) NULL, [ShiftInout] [nvarchar](20) NULL,	[Date_] [datetime] NULL,  CONSTRAINT [PK_Tmp_TimeAudit] PRIMARY KEY CLUSTERED  (	[PersonID] ASC, 	[Time_] ASC ) ) ON [PRIMARY] "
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
                ' Keyed on PersonID and Date, so a person has at most one row per datetime value.
                ' Money is int here, not float.
                cmdsqlStr = "CREATE TABLE TAP_Request_Heat( [PersonID] [numeric](18, 0) NOT NULL,  [Date] [datetime] NOT NULL,  [Money] [int] NULL, [LastUpdate] [varchar](100) NULL, [CreateBy] [numeric](18, 0) NULL,  [CreateDate] [datetime] NULL,  [Log] [varchar](600) NULL,  CONSTRAINT [PK_TAP_Request_Heat] PRIMARY KEY CLUSTERED  ( [PersonID] ASC,  [Date] ASC ) ) ON [PRIMARY] "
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
        If ckLase_UpdateinDataBase <= 281 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAM_SetDiligent ADD  CK_reduceLevel  bit null "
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
    Public Sub Update2016_7()
        If ckLase_UpdateinDataBase <= 278 Then
            Dim ds As New DataSet, MydataAccess As Mydata
            ' The existence check reads through Mydata on adoConn, not connExecute. The result
            ' lands in ds under the name ADM_Program, which the count test below reads.
            MydataAccess = New Mydata(adoConn, "", "")
            sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'TACKAler'"
            MydataAccess.GetDataset(ds, sqlStr, "ADM_Program", False)
            ' Zero rows for 'TACKAler' means the entry is missing, so it is inserted. With one or
            ' more rows the insert is skipped, so repeated runs do not depend on the INSERT
            ' failing.
            If ds.Tables("ADM_Program").Rows.Count <= 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The same text goes into both ProName and ProName_E.
                    cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E)  VALUES('TACKAler', 'ไม่ต้องแสดงการแจ้งเตือนการอนุมัติ (ระบบเวลา)', 'ไม่ต้องแสดงการแจ้งเตือนการอนุมัติ (ระบบเวลา)')"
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

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This sits outside the row-count check, so MEMO_ is attempted whether or not the
                ' insert above ran.
                cmdsqlStr = " ALTER TABLE  TAP_Request_Special ADD  MEMO_ varchar(250) null "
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

        If ckLase_UpdateinDataBase <= 279 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Both note columns use the text type, which SQL Server cannot compare with = or
                ' sort directly in a query.
                cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany  ADD  Note_ObmevikShift text null "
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
                cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany  ADD  Note_ObmevikHoliday text null "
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
