' Applies SQL Server schema upgrades in steps grouped by level, and each block runs only when
' ckLase_UpdateinDataBase is at or below its threshold, so a database at a lower level also passes
' every later block. Each DDL statement gets its own connExecute instance and transaction: begin,
' set the SQL text, bind the connection and transaction, execute, commit, roll back if anything
' throws, then close. The exception is dropped, so one failing statement, such as an ALTER for a
' column that already exists, leaves the other steps untouched and the method carries on. Both
' methods overwrite the shared cExecute and cmdsqlStr at every step, and UpDate2009_8 alters
' TAP_TotalCost, which UpDate2009_7 creates.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient


Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Handles levels 90 and 91 by adding nullable columns to tables that already exist. A database
    ''' at level 90 runs both blocks, one at 91 runs only the second, and one at 92 or higher runs
    ''' nothing here. Every new column is declared Null, so SQL Server can add it to tables that
    ''' already hold rows, and those rows read NULL in the new column until something writes to it.
    ''' </summary>
    Public Sub UpDate2009_8()


        ' The test is <= rather than =, so the step is cumulative. While the level stays at 90 or
        ' below, each call repeats this block; the repeated ALTER fails because HperUser already
        ' exists, is rolled back, and does not stop the method.
        If ckLase_UpdateinDataBase <= 90 Then
            Try
                ' A fresh connExecute for each statement keeps each ALTER in its own transaction,
                ' so a failure here cannot undo steps that were already committed.
                cExecute = New connExecute("")
                ' Every step in this file uses the same call order: BeginTransaction, sqlStr,
                ' cmdConnection, Transaction, ExecuteNonQuery, Commit. Keep that order when adding
                ' a step.
                cExecute.BeginTransaction()
                cmdsqlStr = "  ALTER TABLE  TAP_DataTime Add HperUser  varchar(5)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' Rollback discards only this statement's transaction. The exception itself is
                ' swallowed, so the caller is never told that this column was not added.
                cExecute.Rollback()
            End Try
            ' Close sits after End Try, so the connection is closed whether the statement
            ' committed or rolled back.
            cExecute.Close()

        End If

        ' The level 91 block runs fifteen ALTERs across TAM_Leave, TAM_SETUPCompany,
        ' TAP_TotalCost, TAP_CostCenter and TAP_specialday. Each runs and commits on its own, in
        ' the order written.
        If ckLase_UpdateinDataBase <= 91 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' Both TAM_SETUPCompany flags are bit Null, so rows that existed before the ALTER
                ' hold NULL, not 0, until they are set. Code that reads these flags has to treat
                ' NULL as a possible value.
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
                ' TAP_TotalCost is created by UpDate2009_7 at level 86. If this runs on a database
                ' where that table does not exist yet, the ALTER throws and is rolled back without
                ' notice. UpDate2009_7 therefore has to run first for WorkH and WorkR to appear.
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
                ' TAP_CostCenter gets WorkH and OT1 to OT6 as seven separate statements. If one
                ' fails, for example because OT3 already exists, the remaining ones are still
                ' attempted.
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
                ' The three special_f*_S2 columns on TAP_specialday follow the same pattern of one
                ' statement per transaction, so each can succeed or fail independently.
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
    ''' Handles levels 86 to 89 in ascending order: creates report and work tables and adds columns.
    ''' A database at level 86 runs all four blocks, and one at 88 runs only the 88 and 89 blocks.
    ''' The varchar columns use the Thai_CI_AS collation, and every table gets a clustered primary
    ''' key on the PRIMARY filegroup.
    ''' </summary>
    Public Sub UpDate2009_7()

        ' Each CREATE TABLE here fails if its table already exists. That failure is rolled back
        ' and ignored, so repeating the block leaves existing tables and their data as they are.
        If ckLase_UpdateinDataBase <= 86 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' An empty XML literal serves as a text holder. Add appends the SQL string as a
                ' text node and Value returns the concatenated text, so cmdsqlStr ends up equal to
                ' the string passed to Add.
                Dim sqlElement = <x></x>
                ' Rows are keyed by all five columns Y_, M_, P_, personID and CMDID, so a second
                ' row with the same five values is rejected. TimeTotal is the only nullable
                ' column. The vbTab pieces only add whitespace between column definitions.
                sqlElement.Add(" CREATE TABLE [TAP_TotalCost] ( [Y_] [int] NOT NULL ," & _
                       "[M_] [int] NOT NULL ,[P_] [int] NOT NULL ,[personID] [numeric](18, 0) NOT NULL ," & _
                       "[CMDID] [numeric](18, 0) NOT NULL , " & vbTab & _
                       "[TimeTotal] [float] NULL ," & _
                       "CONSTRAINT [PK_TAP_TotalCost] PRIMARY KEY  CLUSTERED  " & _
                       "([Y_],[M_],[P_],[personID],[CMDID])  ON [PRIMARY] ) ON [PRIMARY] ")
                cmdsqlStr = sqlElement.Value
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
                ' sqlElement can be declared again here because the earlier one is scoped to its
                ' own Try block.
                Dim sqlElement = <x></x>
                ' ID_ is an IDENTITY(1,1) column, so the server assigns 1, 2, 3 and so on, and
                ' inserts must leave it out. The other three columns accept NULL.
                sqlElement.Add("  CREATE TABLE [TAM_ConFigProcessTime] ( " & _
                           "[ID_]  [numeric](10, 0) IDENTITY (1, 1) NOT NULL ," & vbTab & _
                           "[Date_LockProcess] [datetime] NULL ," & vbTab & _
                           "[UserSave] [varchar] (50) COLLATE Thai_CI_AS NULL," & _
                           "[ID_Company] [numeric](18, 0) NULL ," & _
                           "CONSTRAINT [PK_TAM_ConFigProcessTime] PRIMARY KEY  CLUSTERED  " & _
                           "([ID_])  ON [PRIMARY]  ) ON [PRIMARY] ")
                cmdsqlStr = sqlElement.Value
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

        ' Level 87 rebuilds TMP_ZENVOLOR. The DROP comes first so that the CREATE does not fail on
        ' an existing table, and any rows in the old table are lost. If the table is absent, the
        ' DROP throws and is rolled back, and the CREATE still runs because each step is
        ' independent.
        If ckLase_UpdateinDataBase <= 87 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' Holds one row per PersonID, its only key column. It has 31 float columns, D31
                ' down to D1, and 31 bit columns, CKH31 down to CKH1, plus total columns.
                ' Declaration order fixes column order, so a SELECT * returns D31 before D1 and
                ' CKH31 before CKH1.
                cmdsqlStr = " CREATE TABLE [TMP_ZENVOLOR] ([PersonID] [numeric](18, 0) NOT NULL ,[Date_To] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                                "[WorkDay] [float] NULL ,[Y] [int] NULL ,[M] [int] NULL ,[P] [int] NULL ,[D31] [float] NULL ," & vbTab & _
                                     "[D30] [float] NULL ," & vbTab & _
                                    "[D29] [float] NULL ," & vbTab & _
                                     "[D28] [float] NULL ," & vbTab & _
                                     "[D27] [float] NULL ," & vbTab & _
                                    "[D26] [float] NULL ," & vbTab & _
                                     "[D25] [float] NULL ," & vbTab & _
                                    "[D24] [float] NULL ," & vbTab & _
                                     "[D23] [float] NULL ," & vbTab & _
                                     "[D22] [float] NULL ," & vbTab & _
                                     "[D21] [float] NULL ," & vbTab & _
                                    "[D20] [float] NULL ," & vbTab & _
                                     "[D19] [float] NULL ," & vbTab & _
                                    "[D18] [float] NULL ," & vbTab & _
                                     "[D17] [float] NULL ," & vbTab & _
                                     "[D16] [float] NULL ," & vbTab & _
                                     "[D15] [float] NULL ," & vbTab & _
                                    "[D14] [float] NULL ," & vbTab & _
                                     "[D13] [float] NULL ," & vbTab & _
                                    "[D12] [float] NULL ," & vbTab & _
                                     "[D11] [float] NULL ," & vbTab & _
                                     "[D10] [float] NULL ," & vbTab & _
                                     "[D9] [float] NULL ," & vbTab & _
                                     "[D8] [float] NULL ," & vbTab & _
                                     "[D7] [float] NULL ," & vbTab & _
                                     "[D6] [float] NULL ," & vbTab & _
                                     "[D5] [float] NULL ," & vbTab & _
                                     "[D4] [float] NULL ," & vbTab & _
                                     "[D3] [float] NULL ," & vbTab & _
                                     "[D2] [float] NULL ," & vbTab & _
                                     "[D1] [float] NULL ,[Work_Over] [int] NULL ,[OT_Over] [float] NULL ,[WorkDaySET] [int] NULL ," & _
                                     "[OT1] [float] NULL ," & vbTab & _
                                    "[OT3] [float] NULL ," & _
                                     "[CKH31] [bit] NULL ," & _
                                    "[CKH30] [bit] NULL ," & _
                                    "[CKH29] [bit] NULL ," & _
                                    "[CKH28] [bit] NULL ," & _
                                    "[CKH27] [bit] NULL ," & _
                                    "[CKH26] [bit] NULL ," & _
                                    "[CKH25] [bit] NULL ," & _
                                    "[CKH24] [bit] NULL ," & _
                                    "[CKH23] [bit] NULL ," & _
                                    "[CKH22] [bit] NULL ," & _
                                    "[CKH21] [bit] NULL ," & _
                                    "[CKH20] [bit] NULL ," & _
                                    "[CKH19] [bit] NULL ," & _
                                    "[CKH18] [bit] NULL ," & _
                                    "[CKH17] [bit] NULL ," & _
                                    "[CKH16] [bit] NULL ," & _
                                    "[CKH15] [bit] NULL ," & _
                                     "[CKH14] [bit] NULL ," & _
                                    "[CKH13] [bit] NULL ," & _
                                     "[CKH12] [bit] NULL ," & _
                                    "[CKH11] [bit] NULL ," & _
                                    "[CKH10] [bit] NULL ," & _
                                     "[CKH9] [bit] NULL ," & vbTab & _
                                    "[CKH8] [bit] NULL ," & vbTab & _
                                     "[CKH7] [bit] NULL ," & vbTab & _
                                     "[CKH6] [bit] NULL ," & vbTab & _
                                    "[CKH5] [bit] NULL ," & vbTab & _
                                     "[CKH4] [bit] NULL ," & vbTab & _
                                     "[CKH3] [bit] NULL ," & vbTab & _
                                     "[CKH2] [bit] NULL ," & vbTab & _
                                     "[CKH1] [bit] NULL," & _
                                      "CONSTRAINT [PK_TMP_ZENVOLOR] PRIMARY KEY  CLUSTERED " & _
                                       "([PersonID])  ON [PRIMARY] " & _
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


        End If
        ' Level 88 adds two nullable float columns to TMP_rptProdupctivity and then creates
        ' TAP_LoanEmployee and TAM_Mission_TimeINOUT. Each step commits separately, so the two
        ' tables are created even if the ALTERs fail.
        If ckLase_UpdateinDataBase <= 88 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' ID_LoanEmp is an IDENTITY key assigned by the server. Approve holds a single
                ' character and the three Loan_Time columns hold at most six characters each, so
                ' code that writes them must stay within those lengths. Every column other than
                ' the key accepts NULL.
                cmdsqlStr = " CREATE TABLE [TAP_LoanEmployee] (" & _
                            vbTab & "[ID_LoanEmp] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            vbTab & "[PersonID_Requst] [numeric](18, 0) NULL ," & _
                            vbTab & "[PersonID_Approve] [numeric](18, 0) NULL ," & _
                            vbTab & "[Requst_PersonID] [numeric](18, 0) NULL ," & _
                            vbTab & "[Cmb2ID] [numeric](10, 0) NULL ," & _
                            vbTab & "[DateStart] [datetime] NULL ," & _
                            vbTab & "[DateEnd] [datetime] NULL ," & _
                            vbTab & "[Loan_DateTotal] [int] NULL ," & _
                            vbTab & "[Loan_TimeS] [varchar] (6) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[Loan_TimeE] [varchar] (6) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[Loan_TimeTotal] [varchar] (6) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[Shift1] [bit] NULL ," & _
                            vbTab & "[Shift2] [bit] NULL ," & _
                            vbTab & "[Memo_Requst] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[Memo_Approve] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[Approve] [varchar] (1) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "CONSTRAINT [PK_TAP_LoanEmployee] PRIMARY KEY  CLUSTERED " & _
                            vbTab & "([ID_LoanEmp])  ON [PRIMARY] " & _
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
                ' StatusDel is bit NOT NULL and has no default, so every INSERT must supply a
                ' value for it. ID_TimeInOut is generated by IDENTITY(1,1) and must be left out of
                ' inserts.
                cmdsqlStr = " CREATE TABLE [TAM_Mission_TimeINOUT] ([ID_TimeInOut] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ,[ID_Card] [varchar] (20) COLLATE Thai_CI_AS NULL ," & _
                            "[DateI] [datetime] NULL ,[DateInOut] [datetime] NULL ,[ID_SInOut] [int] NULL ," & _
                            "[UserChange] [varchar] (100) COLLATE Thai_CI_AS NULL ,[MachineNo] [varchar] (10) COLLATE Thai_CI_AS NULL ," & _
                            "[AddMemo] [varchar] (200) COLLATE Thai_CI_AS NULL ,[StatusDel] [bit] NOT NULL ," & _
                            "[ID_TimeInOut_Approve] [numeric](18, 0) NULL ,[SyncStatus] [varchar] (1) COLLATE Thai_CI_AS NULL ," & _
                            "CONSTRAINT [PK_TAM_Mission_TimeINOUT] PRIMARY KEY  CLUSTERED " & _
                            " ([ID_TimeInOut])  ON [PRIMARY] " & _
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


        End If
        If ckLase_UpdateinDataBase <= 89 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Tmp_ReportCostMis is keyed on the pair Cmid and Computer_Name. For example, (5,
                ' 'A') and (5, 'B') can both exist, but a second (5, 'A') is rejected. Both key
                ' columns are NOT NULL, and total may be NULL.
                cmdsqlStr = "  CREATE TABLE [Tmp_ReportCostMis] ([Cmid] [numeric](18, 0) NOT NULL ,[Computer_Name] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," & _
                            vbTab & "[total] [float] NULL ," & _
                            vbTab & "CONSTRAINT [PK_Tmp_ReportCostMis] PRIMARY KEY  CLUSTERED " & _
                            "([Cmid],[Computer_Name])  ON [PRIMARY] " & _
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
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a third column to TMP_rptProdupctivity, after Request_ and Ues_Request at
                ' level 88. As a separate statement, it is still attempted if those earlier ALTERs
                ' failed.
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
