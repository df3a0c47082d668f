' Brings a time-attendance SQL Server database up to date by running a fixed series of schema and
' data statements, each gated on the stored update level in ckLase_UpdateinDataBase. UpDate2009_5
' covers levels 74 to 79, and UpDate2009_6 covers levels 80 to 85. Within each method the gates
' build on one another, so a database at a low level also runs every later block. Each statement
' gets its own connExecute instance and its own transaction, driven by the same sequence of calls.
' Any exception is rolled back and ignored, so the next statement still runs. The values cExecute
' and cmdsqlStr are shared by every step, and each step overwrites them.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Data.OleDb
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the schema changes for update levels 80 to 85. Every gate uses &lt;=, so a database
    ''' at level 80 runs all six blocks, while one at level 84 runs only the 84 and 85 blocks.
    ''' </summary>
    Sub UpDate2009_6()
        ' Level 80 adds a flag column to the company setup table and then sets it on every
        ' existing row.
        If ckLase_UpdateinDataBase <= 80 Then
            ' Each Try wraps exactly one statement. A failure, such as the column already existing
            ' when this level is run again, is rolled back and stays inside that step, and later
            ' steps still run.
            Try
                'Update2009.12.21


                cExecute = New connExecute("")
                ' Every step calls these in the same order: BeginTransaction, set sqlStr,
                ' cmdConnection, Transaction, ExecuteNonQuery, Commit, with Rollback on failure
                ' and Close afterwards. Keep any change to this sequence the same across all
                ' steps.
                cExecute.BeginTransaction()

                ' The Value of the XML literal is the element's text, including the line break and
                ' indentation before the closing tag. SQL Server treats that as ordinary
                ' whitespace.
                cmdsqlStr = <x>ALTER TABLE TAM_SETUPCompany Add smtpEncodingthai [bit] Null
                            </x>.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close runs after the Try whether the statement committed or was rolled back.
            cExecute.Close()

            Try
                'Update2009.12.21


                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' This statement has no WHERE clause, so it sets smtpEncodingthai to 1 on every
                ' company row. It needs the column from the previous step. If that ALTER failed
                ' only because the column already existed, this update still runs and resets every
                ' row to 1.
                cmdsqlStr = <x>update TAM_SETUPCompany set  smtpEncodingthai =1 </x>.Value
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

        ' Level 81 adds two nullable columns to TAP_specialday in separate transactions. If Status
        ' already exists, the UserObmevik column is still attempted.
        If ckLase_UpdateinDataBase <= 81 Then
            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = <x>
                                ALTER TABLE TAP_specialday Add  Status [bit] Null
                            </x>.Value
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

                ' A plain string is used here instead of an XML literal. The extra spaces do not
                ' change the SQL.
                cmdsqlStr = "  Alter table   TAP_specialday  add UserObmevik  varchar(30)  Null "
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
        ' Level 82 creates TAP_DeleNewSP. If the table already exists, CREATE TABLE fails and the
        ' Catch rolls it back.
        If ckLase_UpdateinDataBase <= 82 Then


            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The clustered primary key spans Y_, M_, P_ and PersonID. For example, rows
                ' (2010, 1, 1, 501) and (2010, 1, 2, 501) can coexist, but a second (2010, 1, 1,
                ' 501) is rejected. The concatenated vbTab only adds whitespace between SQL
                ' tokens.
                cmdsqlStr = " CREATE TABLE [TAP_DeleNewSP] ([Y_] [int] NOT NULL ," + _
                "[M_] [int] NOT NULL ," + _
                "[P_] [int] NOT NULL ," + _
                "[PersonID] [numeric](18, 0) NOT NULL ," + _
                "[Ck_Car] [bit] NULL ," + _
                "[count_SendError] [int] NULL ," + _
                "CONSTRAINT [PK_TAP_DeleNewSP] PRIMARY KEY  CLUSTERED " + vbTab + _
                "([Y_],[M_],[P_],[PersonID])  ON [PRIMARY] " + _
                ") ON [PRIMARY]  "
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
        ' Level 83 creates TMP_TmpBKK_to_Sap, which holds two nullable bit flags per person and
        ' date.
        If ckLase_UpdateinDataBase <= 83 Then

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The key is PersonID plus Date_. Because Date_ is datetime, two different times
                ' on the same day count as separate rows, while the same person and exact
                ' timestamp are rejected.
                cmdsqlStr = "  CREATE TABLE [TMP_TmpBKK_to_Sap] ([PersonID] [numeric](18, 0) NOT NULL ," + _
                "[Date_] [datetime] NOT NULL ," + _
                "[C_timeIn] [bit] NULL ," + _
                "[C_timeOut] [bit] NULL ," + _
                "CONSTRAINT [PK_TAP_TmpBKK_to_Sap] PRIMARY KEY  CLUSTERED " + _
                " ([PersonID],[Date_])  ON [PRIMARY] " + _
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

        ' Level 84 creates TAP_CostCenter.
        If ckLase_UpdateinDataBase <= 84 Then

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' One row is allowed per WorkDate, personID and CMDID combination, and TimeTotal
                ' and Shift are optional. Inserting the same three key values twice fails on
                ' PK_TAP_CostCenter.
                cmdsqlStr = " CREATE TABLE [TAP_CostCenter] ([WorkDate] [datetime] NOT NULL ," + _
                "[personID] [numeric](18, 0) NOT NULL ," + _
                "[CMDID] [numeric](18, 0) NOT NULL ," + vbTab + _
                "[TimeTotal] [int] NULL ," + _
                "[Shift] [bit] NULL," + _
                "CONSTRAINT [PK_TAP_CostCenter] PRIMARY KEY  CLUSTERED " + _
                " ([WorkDate],[personID],[CMDID])  ON [PRIMARY] " + _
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
        ' Level 85 adds the same SyncStatus varchar(1) column to seven tables, one transaction per
        ' table. A table that already has the column, or is absent, fails only its own step, and
        ' the remaining tables still get the column.
        If ckLase_UpdateinDataBase <= 85 Then

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table   TAP_LeaveForm  add  SyncStatus  varchar(1)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' SyncStatus is added to TAP_OTNormal as its own step, so the outcome of the
                ' TAP_LeaveForm step above does not affect it.
                cmdsqlStr = " Alter table   TAP_OTNormal  add  SyncStatus  varchar(1)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table   TAM_Work  add  SyncStatus  varchar(1)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table   TAP_DataTime  add  SyncStatus  varchar(1)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table   TAP_TimeInOut  add  SyncStatus  varchar(1)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' PNT_TmpEss gets SyncStatus with the same definition as the TAP and TAM tables,
                ' so all seven can be read the same way.
                cmdsqlStr = " Alter table   PNT_TmpEss  add  SyncStatus  varchar(1)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table   TAP_Logfile  add  SyncStatus  varchar(1)  Null "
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
    ''' Applies the schema changes for update levels 74 to 79, using the same &lt;= gating as
    ''' UpDate2009_6. For example, a database at level 77 runs the 77, 78 and 79 blocks here.
    ''' </summary>
    Sub UpDate2009_5()

        ' Level 74 adds three company setup columns and a link column on TAP_TimeInOut. It then
        ' creates TAP_TimeInOut_Approve and its index, in that order.
        If ckLase_UpdateinDataBase <= 74 Then


            Try
                'Update2009.12.21


                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = <x>ALTER TABLE TAM_SETUPCompany Add smtpSendEmailForTimeInOut [bit] Null
                            </x>.Value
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
                'Update2009.12.21


                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Note_TimeInOut uses the text type, so its length is not capped the way the
                ' varchar columns elsewhere in this code are.
                cmdsqlStr = <x>ALTER TABLE TAM_SETUPCompany Add Note_TimeInOut [text] Null
                            </x>.Value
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
                'Update2009.12.21


                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ApproveTimeInOutTimeOut is a nullable int, so existing company rows get NULL
                ' rather than a number.
                cmdsqlStr = <x>ALTER TABLE TAM_SETUPCompany Add ApproveTimeInOutTimeOut int Null
                            </x>.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ID_TimeInOut_Approve has the same numeric(18, 0) type as the identity key of the
                ' table created next, so the two can hold matching values. No foreign key is
                ' declared between them.
                cmdsqlStr = <x>ALTER TABLE TAP_TimeInOut Add ID_TimeInOut_Approve [numeric](18, 0) Null
                            </x>.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            'Update2010.01.02
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' IDENTITY(1,1) numbers rows 1, 2, 3 and so on, so inserts leave ID_TimeInOut out.
                ' StatusDel is the only other NOT NULL column and has no default, so every insert
                ' must supply it. Three approver name and memo pairs, plus Approve, hold the
                ' approval state for each row.
                cmdsqlStr = <x>
                                CREATE TABLE [TAP_TimeInOut_Approve](
	                                [ID_TimeInOut] [numeric](18, 0) IDENTITY(1,1) NOT NULL Primary key,
	                                [ID_Card] [varchar](20) NULL,
	                                [DateI] [datetime] NULL,
	                                [DateInOut] [datetime] NULL,
	                                [ID_SInOut] [int] NULL,
	                                [UserChange] [varchar](100) NULL,
	                                [MachineNo] [varchar](10) NULL,
	                                [AddMemo] [varchar](200) NULL,
                                [StatusDel] [bit] NOT NULL,
                                User_Approve1 [varchar](100) NULL,
                                User_Approve2 [varchar](100) NULL,
                                User_Approve3 [varchar](100) NULL,
                                User_Approve1Memo [varchar](250) NULL,
                                User_Approve2Memo [varchar](250) NULL,
                                User_Approve3Memo [varchar](250) NULL,
                                Approve [varchar](1) NULL,
                                AlertStatus bit NULL,
                                Data_Save datetime NULL,

                                ) ON [PRIMARY]

                            </x>.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()


            ' This step must run after the CREATE TABLE above. If the table was not created, the
            ' index statement fails and is rolled back.
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Creates a non-unique index on ID_Card, DateI and ID_SInOut, named after its
                ' table. Index names only have to be unique within their table. Re-running this
                ' step fails because the index already exists, and the Catch absorbs the error.
                cmdsqlStr = <x> CREATE  INDEX [TAP_TimeInOut_Approve] ON [TAP_TimeInOut_Approve]([ID_Card], [DateI], [ID_SInOut]) ON [PRIMARY]
                            </x>.Value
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

        ' Level 76 changes four minute-style columns to float so they can hold fractional values.
        ' Existing values are converted in place, and each ALTER COLUMN runs as its own step.
        If ckLase_UpdateinDataBase <= 76 Then
            'Update 2009.12.30
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE [TAP_DataTime] ALTER COLUMN DecLateB float"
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
                cmdsqlStr = "ALTER TABLE [TAP_DataTime] ALTER COLUMN DecBeforceB float"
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
                ' Applies the same float change to TAP_TimeSheet, so LateB and EarlyB there can
                ' carry the fractional values stored in TAP_DataTime.
                cmdsqlStr = "ALTER TABLE [TAP_TimeSheet] ALTER COLUMN LateB float"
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
                cmdsqlStr = "ALTER TABLE [TAP_TimeSheet] ALTER COLUMN EarlyB float"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' Level 77 adds the nullable Doc_Sick bit column to TAM_TimeDay_tmp.
        If ckLase_UpdateinDataBase <= 77 Then

            'Update 2010.01.04
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " ALTER TABLE   TAM_TimeDay_tmp  Add   Doc_Sick   Bit  Null "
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
        ' Level 78 adds three nullable int columns to TAM_TimeDay_tmp, each in its own
        ' transaction, so one existing column does not block the other two.
        If ckLase_UpdateinDataBase <= 78 Then

            'Update 2010.01.04
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " ALTER TABLE   TAM_TimeDay_tmp  Add  Meetting   int  Null "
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

                cmdsqlStr = " ALTER TABLE   TAM_TimeDay_tmp  Add  TrainingCompany   int  Null "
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

                cmdsqlStr = " ALTER TABLE   TAM_TimeDay_tmp  Add  TrainingDepartment   int  Null "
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

        ' Level 79 creates TAP_Delinew.
        If ckLase_UpdateinDataBase <= 79 Then

            'Update 2010.01.26
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ID_Company is the primary key, so the table holds one row per company with
                ' fifteen nullable float columns, L1 to L15. A second insert for the same
                ' ID_Company is rejected, so changing a company's values must be done with an
                ' update. The vbTab pieces are whitespace only.
                cmdsqlStr = "CREATE TABLE [TAP_Delinew] (" + vbTab + _
                "[ID_Company] [numeric](18, 0) NOT NULL ," + vbTab + _
                "[L1] [float] NULL ," + vbTab + _
                "[L2] [float] NULL ," + vbTab + _
                "[L3] [float] NULL ," + vbTab + _
                "[L4] [float] NULL ," + vbTab + _
                "[L5] [float] NULL ," + vbTab + _
                "[L6] [float] NULL ," + vbTab + _
                "[L7] [float] NULL ," + vbTab + _
                "[L8] [float] NULL ," + vbTab + _
                "[L9] [float] NULL ," + vbTab + _
                "[L10] [float] NULL ," + vbTab + _
                "[L11] [float] NULL ," + vbTab + _
                "[L12] [float] NULL ," + vbTab + _
                "[L13] [float] NULL ," + vbTab + _
                "[L14] [float] NULL ," + vbTab + _
                "[L15] [float] NULL ," + vbTab + _
                "CONSTRAINT [PK_TAP_Delinew] PRIMARY KEY  CLUSTERED " + _
                " ([ID_Company])  ON [PRIMARY] " + _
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

    End Sub
End Class
