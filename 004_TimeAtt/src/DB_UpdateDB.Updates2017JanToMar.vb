' Brings a database schema forward through steps 292 to 301 by creating tables and adding nullable
' columns. Each method compares the shared ckLase_UpdateinDataBase value with a step number using
' <=, so a database recorded at a lower number also runs every later block. Every statement runs
' on a new connExecute stored in the shared cExecute field, inside its own transaction and Try, so
' one failed statement does not stop the ones after it. Some steps depend on earlier ones:
' TmpCostACC is created in Update2017_1 and extended in the other two methods, and TAP_TranferCost
' is created at step 299 and extended at 301. On a rerun, statements that were already applied
' raise errors, which are caught, and execution carries on.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography


Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Applies schema steps 298 to 301. The blocks are not exclusive: a database recorded at 299
    ''' fails the 298 test, then runs the 299, 300 and 301 blocks in that order.
    ''' </summary>
    Sub Update2017_3()
        ' Step 298 issues three independent statements, so the two ALTERs still run if the CREATE
        ' TABLE fails, for example because the table already exists.
        If ckLase_UpdateinDataBase <= 298 Then

            Try
                ' Every block in this class uses the same sequence: a new connExecute,
                ' BeginTransaction, the SQL passed through sqlStr, cmdConnection, Transaction,
                ' ExecuteNonQuery, then Commit. New steps added here should keep that order.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAM_Work_request has an identity key ID_Work and five column sets numbered 1 to
                ' 31: DS and DB are nullable varchar(11), while CKH, CKOTDS and CKOTDB are bit NOT
                ' NULL. None of those 93 bit columns has a DEFAULT, so any INSERT into this table
                ' has to supply a value for every one of them or SQL Server rejects the row.
                cmdsqlStr = "CREATE TABLE  [TAM_Work_request] ( [ID_Work] [numeric](18, 0) IDENTITY(1,1) NOT NULL," + _
                             "	[Work_Year] [int] NULL,	[work_Month] [int] NULL,	[CMID] [numeric](18, 0) NULL," + _
                             "	[PersonID] [numeric](18, 0) NULL,	[DS1] [varchar](11) NULL,	[DS2] [varchar](11) NULL,	[DS3] [varchar](11) NULL," + _
                             "	[DS4] [varchar](11) NULL,	[DS5] [varchar](11) NULL,	[DS6] [varchar](11) NULL,	[DS7] [varchar](11) NULL,	[DS8] [varchar](11) NULL," + _
                             "	[DS9] [varchar](11) NULL,[DS10] [varchar](11) NULL,	[DS11] [varchar](11) NULL,	[DS12] [varchar](11) NULL," + _
                             "	[DS13] [varchar](11) NULL,	[DS14] [varchar](11) NULL,	[DS15] [varchar](11) NULL,	[DS16] [varchar](11) NULL,	[DS17] [varchar](11) NULL,	[DS18] [varchar](11) NULL,	[DS19] [varchar](11) NULL,	[DS20] [varchar](11) NULL,	[DS21] [varchar](11) NULL," + _
                             "	[DS22] [varchar](11) NULL,	[DS23] [varchar](11) NULL,	[DS24] [varchar](11) NULL,	[DS25] [varchar](11) NULL,	[DS26] [varchar](11) NULL,	[DS27] [varchar](11) NULL,	[DS28] [varchar](11) NULL,	[DS29] [varchar](11) NULL," + _
                             "	[DS30] [varchar](11) NULL,	[DS31] [varchar](11) NULL,	[DB1] [varchar](11) NULL,	[DB2] [varchar](11) NULL,	[DB3] [varchar](11) NULL,	[DB4] [varchar](11) NULL,	[DB5] [varchar](11) NULL,	[DB6] [varchar](11) NULL,	[DB7] [varchar](11) NULL,	[DB8] [varchar](11) NULL,	[DB9] [varchar](11) NULL,	[DB10] [varchar](11) NULL,	[DB11] [varchar](11) NULL,	[DB12] [varchar](11) NULL," + _
                             "	[DB13] [varchar](11) NULL,	[DB14] [varchar](11) NULL,	[DB15] [varchar](11) NULL,	[DB16] [varchar](11) NULL,	[DB17] [varchar](11) NULL,	[DB18] [varchar](11) NULL,	[DB19] [varchar](11) NULL,	[DB20] [varchar](11) NULL,	[DB21] [varchar](11) NULL,	[DB22] [varchar](11) NULL,	[DB23] [varchar](11) NULL,	[DB24] [varchar](11) NULL,	[DB25] [varchar](11) NULL,	[DB26] [varchar](11) NULL,	[DB27] [varchar](11) NULL,	[DB28] [varchar](11) NULL,	[DB29] [varchar](11) NULL,	[DB30] [varchar](11) NULL,	[DB31] [varchar](11) NULL,	[CKH1] [bit] NOT NULL,	[CKH2] [bit] NOT NULL,	[CKH3] [bit] NOT NULL,	[CKH4] [bit] NOT NULL,	[CKH5] [bit] NOT NULL,	[CKH6] [bit] NOT NULL,	[CKH7] [bit] NOT NULL,	[CKH8] [bit] NOT NULL,	[CKH9] [bit] NOT NULL,	[CKH10] [bit] NOT NULL,	[CKH11] [bit] NOT NULL,	[CKH12] [bit] NOT NULL," + _
                             "	[CKH13] [bit] NOT NULL,	[CKH14] [bit] NOT NULL,	[CKH15] [bit] NOT NULL,	[CKH16] [bit] NOT NULL,	[CKH17] [bit] NOT NULL,	[CKH18] [bit] NOT NULL,	[CKH19] [bit] NOT NULL,	[CKH20] [bit] NOT NULL,	[CKH21] [bit] NOT NULL,	[CKH22] [bit] NOT NULL,	[CKH23] [bit] NOT NULL,	[CKH24] [bit] NOT NULL,	[CKH25] [bit] NOT NULL,	[CKH26] [bit] NOT NULL,	[CKH27] [bit] NOT NULL,	[CKH28] [bit] NOT NULL,	[CKH29] [bit] NOT NULL,	[CKH30] [bit] NOT NULL,	[CKH31] [bit] NOT NULL," + _
                             "	[CKOTDS1] [bit] NOT NULL,	[CKOTDS2] [bit] NOT NULL,	[CKOTDS3] [bit] NOT NULL,	[CKOTDS4] [bit] NOT NULL,	[CKOTDS5] [bit] NOT NULL,	[CKOTDS6] [bit] NOT NULL,	[CKOTDS7] [bit] NOT NULL,	[CKOTDS8] [bit] NOT NULL,	[CKOTDS9] [bit] NOT NULL,	[CKOTDS10] [bit] NOT NULL,	[CKOTDS11] [bit] NOT NULL,	[CKOTDS12] [bit] NOT NULL,	[CKOTDS13] [bit] NOT NULL,	[CKOTDS14] [bit] NOT NULL,	[CKOTDS15] [bit] NOT NULL,	[CKOTDS16] [bit] NOT NULL,	[CKOTDS17] [bit] NOT NULL,	[CKOTDS18] [bit] NOT NULL,	[CKOTDS19] [bit] NOT NULL,	[CKOTDS20] [bit] NOT NULL,	[CKOTDS21] [bit] NOT NULL,	[CKOTDS22] [bit] NOT NULL,	[CKOTDS23] [bit] NOT NULL,	[CKOTDS24] [bit] NOT NULL,	[CKOTDS25] [bit] NOT NULL,	[CKOTDS26] [bit] NOT NULL,	[CKOTDS27] [bit] NOT NULL,	[CKOTDS28] [bit] NOT NULL,	[CKOTDS29] [bit] NOT NULL,	[CKOTDS30] [bit] NOT NULL,	[CKOTDS31] [bit] NOT NULL,	[CKOTDB1] [bit] NOT NULL,	[CKOTDB2] [bit] NOT NULL,	[CKOTDB3] [bit] NOT NULL,	[CKOTDB4] [bit] NOT NULL,	[CKOTDB5] [bit] NOT NULL,	[CKOTDB6] [bit] NOT NULL,	[CKOTDB7] [bit] NOT NULL,	[CKOTDB8] [bit] NOT NULL," + _
                             "	[CKOTDB9] [bit] NOT NULL,	[CKOTDB10] [bit] NOT NULL,	[CKOTDB11] [bit] NOT NULL,	[CKOTDB12] [bit] NOT NULL,	[CKOTDB13] [bit] NOT NULL,	[CKOTDB14] [bit] NOT NULL,	[CKOTDB15] [bit] NOT NULL,	[CKOTDB16] [bit] NOT NULL,	[CKOTDB17] [bit] NOT NULL,	[CKOTDB18] [bit] NOT NULL,	[CKOTDB19] [bit] NOT NULL,	[CKOTDB20] [bit] NOT NULL,	[CKOTDB21] [bit] NOT NULL,	[CKOTDB22] [bit] NOT NULL,	[CKOTDB23] [bit] NOT NULL,	[CKOTDB24] [bit] NOT NULL,	[CKOTDB25] [bit] NOT NULL,	[CKOTDB26] [bit] NOT NULL,	[CKOTDB27] [bit] NOT NULL,	[CKOTDB28] [bit] NOT NULL,	[CKOTDB29] [bit] NOT NULL,	[CKOTDB30] [bit] NOT NULL,	[CKOTDB31] [bit] NOT NULL," + _
                             "	[SyncStatus] [varchar](1) NULL,	[ConfirmShift] [bit] NULL,[ConfirmBy] [numeric](18, 0) NULL,[ConfirmDate] [datetime] NULL," + _
                             " CONSTRAINT [PK_TAM_Work_request] PRIMARY KEY CLUSTERED  " + _
                             " ( " + _
                             " [ID_Work] ASC " + _
                             " ) " + _
                             " ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The rollback targets the instance assigned in this Try. The exception is then
                ' dropped, so the method goes on to the next statement and no error is reported.
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adding a nullable column without a DEFAULT leaves it NULL in every existing
                ' PNM_Position row.
                cmdsqlStr = " ALTER TABLE  PNM_Position  Add  TAM_Position_GroupReport   varchar(10)   NULL "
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
                ' CM_CostID is declared as plain numeric, so SQL Server gives it its default
                ' precision and scale of (18, 0).
                cmdsqlStr = " ALTER TABLE  Tmp_Shift  Add  CM_CostID  numeric NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' Step 299 creates TAP_TranferCost. Step 301 below adds TypeCost to it, so that ALTER
        ' depends on this CREATE having succeeded at some point.
        If ckLase_UpdateinDataBase <= 299 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite primary key on PersonID and DateS allows at most one row per
                ' person per date. Writing a second row for the same pair fails with a key
                ' violation.
                cmdsqlStr = " CREATE TABLE  [TAP_TranferCost] ( [PersonID] [numeric](18, 0) NOT NULL, " + _
                              "	[DateS] [date] NOT NULL, " + _
                              "	[CMID] [numeric](18, 0) NULL," + _
                              " CONSTRAINT [PK_TAP_TranferCost] PRIMARY KEY CLUSTERED   (" + _
                              " [PersonID] ASC, " + _
                              " [DateS] ASC " + _
                              ") ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' Step 300 adds seven bit flags to TAM_SETUPCompany and then sets each newly added flag to
        ' 1 in every row.
        If ckLase_UpdateinDataBase <= 300 Then
            ' Each column is added in its own transaction and Try. If one ALTER fails, for example
            ' because the column already exists, the other columns are still added.
            Dim addedCols As String = ""
            ' The array order decides only the order of the ALTERs and of the assignments in the
            ' UPDATE built below. Each name is added on its own.
            For Each colName As String In New String() {"ot_show_s", "ot_show_e", "ot_show_b", "leave_show_full", "leave_show_rang", "leave_show_half1", "leave_show_half2"}
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " Alter table  TAM_SETUPCompany  add " & colName & " bit null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    ' This line runs only after Commit returns, so a name is recorded only if its
                    ' ALTER went through. For example, if only ot_show_s and leave_show_full are
                    ' added, addedCols becomes "ot_show_s=1,leave_show_full=1".
                    addedCols &= If(addedCols = "", "", ",") & colName & "=1"
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next

            ' This has no WHERE clause, so it sets every row to 1, but only for the columns that
            ' were newly added above. On a rerun where the columns already exist, stored values
            ' are left untouched.
            If addedCols <> "" Then
                ' If this UPDATE fails after its columns were added, those flags stay NULL. A
                ' rerun does not retry it, because the ALTERs then fail and addedCols stays empty.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' With the example value above, the statement reads " update TAM_SETUPCompany
                    ' set ot_show_s=1,leave_show_full=1".
                    cmdsqlStr = " update TAM_SETUPCompany  set " & addedCols
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If

        End If
        ' Step 301 extends TAP_TranferCost from step 299 and TmpCostACC from step 292 in
        ' Update2017_1. Each ALTER succeeds only if its table already exists.
        If ckLase_UpdateinDataBase <= 301 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This catch and the next two are empty. A failure is dropped without a Rollback
                ' call, and the following statement still runs.
                cmdsqlStr = "Alter table TAP_TranferCost add TypeCost varchar(1) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' OT6H is added as float, while the OT1H to OT5H columns created in Update2017_1
                ' are int.
                cmdsqlStr = "ALTER TABLE  TmpCostACC  add  OT6H  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TmpCostACC  add  OT6B  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try

            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Unlike the three statements before it, this one calls Rollback when it fails.
                cmdsqlStr = "ALTER TABLE  TMP_Service add  MoneySos  float NULL"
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
    ''' Applies schema steps 295 to 297, which only add nullable columns. A database at 295 runs all
    ''' three blocks, and one at 297 runs only the last.
    ''' </summary>
    Sub Update2017_2()
        If ckLase_UpdateinDataBase <= 295 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAM_Leave  Add  LeaveLimitAge  float NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


        End If
        ' Step 296 adds the same two float columns, ACC_Pay and ACC_TotalTime, to both
        ' TAP_WorkPigeon and TmpCostACC. It uses four separate statements, so each can fail alone.
        ' None of the four catches rolls back; a failed ALTER is simply ignored.
        If ckLase_UpdateinDataBase <= 296 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add ACC_Pay  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add ACC_TotalTime  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TmpCostACC comes from step 292 in Update2017_1. If that table does not exist,
                ' this ALTER and the next one fail and are ignored.
                cmdsqlStr = "ALTER TABLE  TmpCostACC  add ACC_Pay  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TmpCostACC  add ACC_TotalTime  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
        ' Step 297 adds OverLimitColor to TAP_otnormal and L10 to TAP_tmppointReport. Each runs in
        ' its own Try with an empty catch.
        If ckLase_UpdateinDataBase <= 297 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Alter table TAP_otnormal add OverLimitColor int null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Alter table TAP_tmppointReport add L10 varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies schema steps 292 to 294. Step 292 creates TmpCostACC, which steps 296 and 301 in the
    ''' other two methods extend. On a database at 292 or below, those later ALTERs can succeed only
    ''' once this CREATE has run.
    ''' </summary>
    Sub Update2017_1()
        If ckLase_UpdateinDataBase <= 292 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TmpCostACC has an identity key TmpAcc, and all its other columns are nullable.
                ' WorkH and OT1H to OT5H are int, while WorkB and OT1B to OT5B are float; the time
                ' fields Work_TimeS, Work_TimeE and Work_TimeTotal are varchar(6).
                cmdsqlStr = " CREATE TABLE [dbo].[TmpCostACC]([TmpAcc] [numeric](18, 0) IDENTITY(1,1) NOT NULL," + _
                                        "	[PersonID] [numeric](18, 0) NULL,[WorkD] [datetime] NULL,[Group1] [numeric](18, 0) NULL,[Group2] [numeric](18, 0) NULL,[typeAcc] [int] NULL,[Work_TimeS] [varchar](6) NULL,[Work_TimeE] [varchar](6) NULL,[Work_TimeTotal] [varchar](6) NULL,[RateMoney] [float] NULL,[WorkB] [float] NULL,[WorkH] [int] NULL,[OT1B] [float] NULL,[OT1H] [int] NULL,[OT2B] [float] NULL,[OT2H] [int] NULL,[OT3B] [float] NULL,[OT3H] [int] NULL,[OT4B] [float] NULL,[OT4H] [int] NULL,[OT5B] [float] NULL,[OT5H] [int] NULL,[LeaveI] [float] NULL,	[LeaveD] [float] NULL,[Absent] [float] NULL,	[Late] [float] NULL,[Beforce] [float] NULL,[S1] [float] NULL,[S2] [float] NULL,[S3] [float] NULL,[InCom1] [float] NULL,[InCom2] [float] NULL," + _
                                        " CONSTRAINT [PK_TmpCostACC] PRIMARY KEY CLUSTERED  ( [TmpAcc] ASC )) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' This line sits after the Try, so it runs whether the CREATE committed or was rolled
            ' back. It closes the instance that the CREATE step left in cExecute.
            cExecute.Close()
        End If
        ' Step 293 adds sum11 and sum12 to TAM_ConfigSummerClass and Nchow1 and Nchow2 to
        ' TAM_Shift as four independent statements, each with its own rollback.
        If ckLase_UpdateinDataBase <= 293 Then
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummerClass  add  sum11 [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummerClass  add  sum12 [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_Shift add Nchow1  varchar(50) null"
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
                cmdsqlStr = "ALTER TABLE  TAM_Shift add Nchow2  varchar(50) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        ' A database at 294 or below gets both the Tmp_TimeAudit columns and the CkH flag on
        ' TAP_ObmevikShift_Approve.
        If ckLase_UpdateinDataBase <= 294 Then
            ' Each of the six columns gets its own transaction. If T3 already exists, only its
            ' ALTER fails, and T4 to T6 are still tried.
            For i As Integer = 1 To 6
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The loop counter is joined into the column name. For i = 1 the statement is
                    ' "ALTER TABLE  Tmp_TimeAudit  add  T1 [varchar] (6) NULL", and the same
                    ' pattern continues through T6.
                    cmdsqlStr = "ALTER TABLE  Tmp_TimeAudit  add  T" & i & " [varchar] (6) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()

                End Try
            Next
            ' This runs after the loop no matter how its six ALTERs ended, because every failure
            ' inside the loop is caught there.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_ObmevikShift_Approve  add  CkH  Bit NULL"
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
