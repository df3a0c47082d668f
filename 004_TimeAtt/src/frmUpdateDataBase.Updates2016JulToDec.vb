' Brings an existing SQL Server database schema forward in numbered steps: it adds columns,
' changes column types, creates tables, swaps one primary key and inserts one program row. Each
' UpdateYYYY_M method compares the stored level ckLase_UpdateinDataBase with fixed thresholds, so
' a database at a lower level runs every later block in turn; at level 289, for example,
' Update2016_12 skips its 288 block and runs the 289, 290 and 291 blocks. Every statement gets a
' new connExecute in the shared cExecute field and its own transaction, with the same call order
' each time: BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit.
' Any exception is rolled back and discarded, so one failing statement, such as adding a column
' that already exists, does not stop the steps after it.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

Imports TimeAtt.clsClassCustomer
Imports System.Data.SqlClient
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs four blocks gated at levels 288 to 291. Each test is inclusive, so a database at level
    ''' 291 runs only the last block, which creates three tables and may add the PNM_Cmb5 columns.
    ''' </summary>
    Public Sub Update2016_12()
        If ckLase_UpdateinDataBase <= 288 Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' EmergencyDate is nullable, so existing TAM_ConfigProgramTime rows need no value
                ' when the column is added.
                cmdsqlStr = " ALTER TABLE   TAM_ConfigProgramTime   ADD  EmergencyDate  [datetime] NULL   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' This is also the path taken on a rerun: the column already exists, the ALTER
                ' fails, and the failed transaction is rolled back instead of stopping the update.
                cExecute.Rollback()
            End Try
            ' Close sits after the Try, so the connection is closed whether the step committed or
            ' rolled back.
            cExecute.Close()
        End If

        ' The three statements below each have their own Try and transaction. If LockOTInHour3
        ' already exists, LockOTInHour4 and ckOncar are still attempted.
        If ckLase_UpdateinDataBase <= 289 Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                cmdsqlStr = " Alter table  TAM_SETUPCompany  add LockOTInHour3   int  null "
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
                Call cExecute.BeginTransaction()
                cmdsqlStr = " Alter table  TAM_SETUPCompany  add LockOTInHour4   int  null "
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
                Call cExecute.BeginTransaction()
                ' This statement targets TAP_OTNormal rather than TAM_SETUPCompany. It is grouped
                ' with the two statements above only because they share level 289.
                cmdsqlStr = " Alter table  TAP_OTNormal  add ckOncar   bit  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 290 Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' SQL Server rejects this NOT NULL change if any existing row holds NULL in
                ' N_MachineID. In that case the error is rolled back and the column keeps its old
                ' definition.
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


        ' CREATE TABLE fails when the table already exists. A rerun of this block therefore leaves
        ' existing tables and their rows untouched, and each failure is rolled back on its own.
        If ckLase_UpdateinDataBase <= 291 Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' SysId is an IDENTITY key, so the server numbers new rows and inserts must not
                ' supply it. Every other column is nullable.
                cmdsqlStr = "CREATE TABLE  [TAP_Cal_Sys](" &
                    "	[SysId] [numeric](18, 0) IDENTITY(1,1) NOT NULL," &
                    "	[Id_Job] [numeric](18, 0) NULL," &
                    "	[YearJob] [varchar](4) NULL," &
                    "	[MonthJob] [varchar](2) NULL," &
                    "	[PeriodJob] [varchar](2) NULL," &
                    "	[cmb1Id] [numeric](18, 0) NULL," &
                    "	[Volume] [numeric](18, 0) NULL, " &
                    "	[SumTotal] [float] NULL," &
                    "	[TypeJob] [varchar](30) NULL, " &
                    "	[Note_] [varchar](100) NULL, " &
                    "CONSTRAINT [PK_TAP_Cal_Sys] PRIMARY KEY CLUSTERED " &
                    " ( " &
                    "[SysId] ASC " &
                    ") " &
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
                Call cExecute.BeginTransaction()
                ' Id_Job is declared NOT NULL because SQL Server requires every primary key column
                ' to be non-nullable. The key here is the pair CalId and Id_Job.
                cmdsqlStr = "CREATE TABLE  [TAM_SetingCal_Sys](" &
                    "	[CalId] [numeric](18, 0) IDENTITY(1,1) NOT NULL," &
                    "	[Id_Job] [numeric](18, 0) NOT NULL," &
                    "	[JobStart] [numeric](18, 0) NULL," &
                    "	[JobTo] [numeric](18, 0) NULL," &
                    "	[BahtUnit] [float] NULL, " &
                    "CONSTRAINT [PK_TAM_SetingCal_Sys_2] PRIMARY KEY CLUSTERED " &
                    " ( " &
                    "[CalId] ASC," &
                    "	[Id_Job] ASC " &
                    ") " &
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
                Call cExecute.BeginTransaction()
                ' As above, cmb5ID is NOT NULL because it is part of the composite primary key
                ' with the identity column Id_Job.
                cmdsqlStr = "CREATE TABLE  [TAM_NameJob_Sys](" &
                    " [Id_Job] [numeric](18, 0) IDENTITY(1,1) NOT NULL, " &
                    " [cmb5ID] [numeric](18, 0) NOT NULL, " &
                    "[Name_Job] [varchar](100) NULL," &
                    "	[Unit_Job] [varchar](100) NULL, " &
                    "CONSTRAINT [PK_TAM_NameJob_Sys_1] PRIMARY KEY CLUSTERED " &
                    " ( " &
                    "[Id_Job] ASC," &
                    "	[cmb5ID] ASC " &
                    ") " &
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

            ' The PNM_Cmb5 columns are added only when LoginTime.TypeProcess equals 195. Databases
            ' of any other process type skip this loop entirely.
            If LoginTime.TypeProcess = 195 Then
                For n As Integer = 1 To 6
                    Try
                        cExecute = New connExecute("")
                        Call cExecute.BeginTransaction()
                        ' The column name is built from the loop counter. For n = 3, the statement
                        ' is " ALTER TABLE   PNM_Cmb5  ADD sysR3 float null ". The loop runs for
                        ' sysR1 to sysR6.
                        cmdsqlStr = " ALTER TABLE   PNM_Cmb5  ADD " & "sysR" & n & " float null "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        ' A column that already exists fails only its own iteration. The loop then
                        ' continues with the next n.
                        cExecute.Rollback()
                    End Try

                Next
                cExecute.Close()
            End If


        End If



    End Sub

    ''' <summary>
    ''' Does nothing once the level is above 287. Below that, it widens or changes
    ''' TAM_TimeDay.ShiftCode, but only for databases whose process type is P204_Soltazo.
    ''' </summary>
    Public Sub Update2016_11()
        If ckLase_UpdateinDataBase > 287 Then Exit Sub

        If LoginTime.TypeProcess = EmName_VB.P204_Soltazo Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' The column is restated as varchar(11) null, keeping it nullable so existing rows
                ' without a shift code remain valid.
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
    ''' Runs five blocks gated at levels 282 to 286. Each block is independent, so one failure in an
    ''' earlier block does not block a later one.
    ''' </summary>
    Public Sub Update2016_10()
        If ckLase_UpdateinDataBase <= 282 Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' InCom1 and InCom2 are added in separate transactions, so an existing InCom1 does
                ' not prevent InCom2 from being added.
                cmdsqlStr = " ALTER TABLE  TAP_WorkPigeon  ADD  InCom1  float null "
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
                Call cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAP_WorkPigeon  ADD  InCom2  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 283 Then
            ' Alters the 31 columns DS1 to DS31 one at a time. For i = 7, the statement is " ALTER
            ' TABLE   TAM_Work  ALTER COLUMN DS7 varchar(11) null  ". A column that cannot be
            ' converted fails alone and the loop moves on.
            For i As Integer = 1 To 31
                Try
                    cExecute = New connExecute("")
                    Call cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DS" & i & " varchar(11) null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                ' The connection is closed on each iteration, so each of the 31 steps opens and
                ' releases its own connection.
                cExecute.Close()
            Next


            ' Repeats the same change for DB1 to DB31, with the same per-column transaction and
            ' Close as the DS loop.
            For i As Integer = 1 To 31
                Try
                    cExecute = New connExecute("")
                    Call cExecute.BeginTransaction()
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
                Call cExecute.BeginTransaction()
                ' SAT_OTDAY is nullable, so existing TMP_SEECalToPayroll rows need no value when
                ' the column is added.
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
                Call cExecute.BeginTransaction()
                ' Dropping the old key must come before the next two steps. Each step has its own
                ' transaction, so a failure does not stop the ones after it. If the new key below
                ' cannot be added, the old key is put back. On a rerun, this drop fails because the
                ' key now has a different name, and the add below fails because a primary key
                ' already exists. Both are rolled back, so the table is left as it was.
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
                Call cExecute.BeginTransaction()
                ' CK_ShiftOrder2 must be NOT NULL before it can join a primary key, which is why
                ' this step runs before the ADD CONSTRAINT below. If any row still holds NULL,
                ' this step fails and the key step fails with it.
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
                Call cExecute.BeginTransaction()
                ' The new key adds CK_ShiftOrder2, so one PersonID on one Date_OTSpecial may now
                ' have one row per CK_ShiftOrder2 value. For example, rows with the values '1' and
                ' '2' can both exist for the same person and date.
                cmdsqlStr = " ALTER TABLE TAP_TmpSpecial ADD CONSTRAINT NEWPK_TAP_TmpSpecial PRIMARY KEY  (PersonID,Date_OTSpecial,CK_ShiftOrder2)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
                ' The fallback recreates the key under its original name, PK_TAP_TmpSpecial,
                ' clustered on the two columns PersonID and Date_OTSpecial. Its own Try discards
                ' any error, for example when a primary key still exists, so the outer Catch
                ' always completes.
                Try : cExecute.ExecuteNonQuery("ALTER TABLE TAP_TmpSpecial ADD CONSTRAINT PK_TAP_TmpSpecial PRIMARY KEY CLUSTERED (PersonID,Date_OTSpecial)") : Catch ex2 As Exception : End Try
            End Try
            cExecute.Close()

        End If

        ' TAP_ConfirmData_THUS is keyed on PersonID, Year and Month, which allows at most one row
        ' per person per month.
        If ckLase_UpdateinDataBase <= 286 Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                cmdsqlStr = " CREATE TABLE [TAP_ConfirmData_THUS] ( [PersonID] [numeric](18, 0) NOT NULL, [Year] [int] NOT NULL, " &
            "[Month] [int] NOT NULL, [Data_Save] [datetime] NULL,  " &
            "[CreateBy] [numeric](18,0) NULL,   CONSTRAINT [PK_TAP_ConfirmData_THUS] PRIMARY KEY CLUSTERED " &
            "([Personid] ASC,[Year] ASC ,[Month] ASC) ) "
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
    ''' Does nothing once the level is above 281. Otherwise it creates TAP_WorkProject and then adds
    ''' S_M. Because a failed CREATE is discarded, the ADD still runs against a table that already
    ''' exists but lacks S_M.
    ''' </summary>
    Public Sub Update2016_9()
        If ckLase_UpdateinDataBase > 281 Then Exit Sub
        Try
            cExecute = New connExecute("")
            Call cExecute.BeginTransaction()
            ' The key is PersonID, WorkDate_ and No_. One person can hold several rows on one date
            ' as long as each row has a distinct No_.
            cmdsqlStr = " CREATE TABLE " & _
                " [TAP_WorkProject]( " & _
                "	[PersonID] [numeric](18, 0) NOT NULL," & _
                "	[WorkDate_] [datetime] NOT NULL," & _
                "	[No_] [int] NOT NULL," & _
                "	[CMID] [numeric](18, 0) NULL," & _
                "	[WorkH] [nvarchar](6) NULL," & _
                "	[Late_] [nvarchar](6) NULL," & _
                "	[OT1] [nvarchar](6) NULL," & _
                "	[OT2] [nvarchar](6) NULL," & _
                "	[OT3] [nvarchar](6) NULL," & _
                "	[OT4] [nvarchar](6) NULL," & _
                "	[OT5] [nvarchar](6) NULL," & _
                "	[OT6] [nvarchar](6) NULL," & _
                "	[Incom1] [float] NULL," & _
                "	[Incom2] [float] NULL," & _
                "	[Incom3] [float] NULL," & _
                "	[Deduct1] [float] NULL," & _
                "	[Deduct2] [float] NULL," & _
                "	[Deduct3] [float] NULL," & _
                "	[Note_] [nvarchar](100) NULL," & _
                "	[ID_Leave] [numeric](18, 0) NULL," & _
                "	[LeaveI] [nvarchar](6) NULL," & _
                "	[LeaveD] [nvarchar](6) NULL," & _
                "	[User_] [nvarchar](100) NULL ," & _
                "   [TotalDay] [float] NULL," & _
                "	[H_Money] [float] NULL ," & _
                "	[TotalOT] [float] NULL ," & _
                "	[OT_Money] [float] NULL ,   " & _
                "  CONSTRAINT [PK_TAP_WorkProject] PRIMARY KEY CLUSTERED " & _
                " (" & _
                "	[PersonID] ASC," & _
                "	[WorkDate_] ASC, " & _
                "	[No_] ASC " & _
                ") " & _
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
            Call cExecute.BeginTransaction()
            ' S_M is added separately rather than inside the CREATE. A table created by an earlier
            ' run still gets the column, while a table created just above takes it here.
            cmdsqlStr = " ALTER TABLE  TAP_WorkProject ADD  S_M  float null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try


    End Sub

    ''' <summary>
    ''' Runs two blocks gated at levels 280 and 281. At level 280, both the two CREATE TABLE steps
    ''' and the TAM_SetDiligent column step run.
    ''' </summary>
    Public Sub Update2016_8()
        If ckLase_UpdateinDataBase <= 280 Then
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' Tmp_TimeAudit is created in the dbo schema. Its key, PersonID plus Time_, allows
                ' one row per person per exact timestamp.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_TimeAudit](" &
                    "	[PersonID] [numeric](18, 0) NOT NULL, " &
                    "	[Time_] [datetime] NOT NULL, " &
                    "	[Shift] [nvarchar](20) NULL, " &
                    "[ShiftInout] [nvarchar](20) NULL," &
                    "	[Date_] [datetime] NULL,  " &
                    "CONSTRAINT [PK_Tmp_TimeAudit] PRIMARY KEY CLUSTERED " &
                    " (" &
                    "	[PersonID] ASC, " &
                    "	[Time_] ASC " &
                    ") " &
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
                Call cExecute.BeginTransaction()
                ' TAP_Request_Heat is keyed on PersonID and Date, which allows at most one row per
                ' person per date.
                cmdsqlStr = "CREATE TABLE TAP_Request_Heat(" & _
                    " [PersonID] [numeric](18, 0) NOT NULL," & _
                    "  [Date] [datetime] NOT NULL," & _
                    "  [Money] [int] NULL," & _
                    " [LastUpdate] [varchar](100) NULL," & _
                    " [CreateBy] [numeric](18, 0) NULL," & _
                    "  [CreateDate] [datetime] NULL," & _
                    "  [Log] [varchar](600) NULL," & _
                    "  CONSTRAINT [PK_TAP_Request_Heat] PRIMARY KEY CLUSTERED " & _
                    " ( " & _
                    "[PersonID] ASC," & _
                    "  [Date] ASC " & _
                    ") " & _
                    ") ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        If ckLase_UpdateinDataBase <= 281 Then

            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' CK_reduceLevel is a nullable bit, so existing TAM_SetDiligent rows are left as
                ' NULL rather than true or false.
                cmdsqlStr = " ALTER TABLE  TAM_SetDiligent ADD  CK_reduceLevel  bit null "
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

    ''' <summary>
    ''' Runs two blocks gated at levels 278 and 279. The first block inserts the TACKAler program
    ''' row only if it is absent, then adds MEMO_ to TAP_Request_Special. The second block adds two
    ''' text columns to TAM_SETUPCompany.
    ''' </summary>
    Public Sub Update2016_7()
        If ckLase_UpdateinDataBase <= 278 Then
            Dim DtT As New DataSet
            ' The lookup reads through Mydata on adoConn, separately from the connExecute calls
            ' used for the writes below.
            Dim clsDB As New Mydata(adoConn, "", "")

            'กันเหนียว
            sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'TACKAler'"
            ' GetDataset fills DtT with a table named "ADM_Program", which the next line reads by
            ' that name.
            Call clsDB.GetDataset(DtT, sqlStr, "ADM_Program", False)
            ' Zero rows means no ADM_Program row has the code TACKAler. Only then is a row
            ' inserted, so a rerun does not add a second row for the same ProCode.
            If DtT.Tables("ADM_Program").Rows.Count <= 0 Then
                Try
                    cExecute = New connExecute("")
                    Call cExecute.BeginTransaction()
                    ' ProName and ProName_E receive the same text, so the program shows the same
                    ' name in both name columns.
                    cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " & _
              " VALUES('TACKAler', 'ไม่ต้องแสดงการแจ้งเตือนการอนุมัติ (ระบบเวลา)', 'ไม่ต้องแสดงการแจ้งเตือนการอนุมัติ (ระบบเวลา)')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If
            ' This step runs whether or not the insert above happened, because it sits outside the
            ' If that checks for the row.
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' As in the other steps, a failure here is rolled back.
                cmdsqlStr = " ALTER TABLE  TAP_Request_Special ADD  MEMO_ varchar(250) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        If ckLase_UpdateinDataBase <= 279 Then

            'TAM_SETUPCompany
            Try
                cExecute = New connExecute("")
                Call cExecute.BeginTransaction()
                ' Both Note_ columns use the text type and are nullable, and each is added in its
                ' own transaction.
                cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany  ADD  Note_ObmevikShift text null "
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
                Call cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany  ADD  Note_ObmevikHoliday text null "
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
