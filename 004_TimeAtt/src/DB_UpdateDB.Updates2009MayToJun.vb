' Brings the database schema forward by running a fixed series of SQL Server DDL statements,
' grouped into numbered blocks that are gated on Module_Telrovik.ckLase_UpdateinDataBase. A block
' runs when that value is at most the block's number, so a lower value runs more blocks.
' UpDate2009_5 holds blocks 74 and 76 to 79, and UpDate2009_6 holds blocks 80 to 85; within each
' method the blocks run in ascending order. Every statement goes through the same sequence on the
' shared cExecute and cmdsqlStr fields: a new connExecute, BeginTransaction, set sqlStr,
' cmdConnection, Transaction, ExecuteNonQuery and Commit, with Rollback on any exception and Close
' afterwards. Exceptions are caught and dropped per statement, so one failing statement, such as
' adding a column that already exists, does not stop the ones after it.
Imports System.Data.SqlClient
Imports System.Math
Imports System
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Applies blocks 80 to 85. With ckLase_UpdateinDataBase at 83, for example, the 80, 81 and 82
    ''' checks fail, and only the 83, 84 and 85 blocks run: two CREATE TABLE statements and seven
    ''' column additions.
    ''' </summary>
    Public Sub UpDate2009_6()
        ' Block 80 adds a bit column to TAM_SETUPCompany and then fills it. The two steps are
        ' separate transactions, so the UPDATE only sees the column after the ALTER has committed.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 80 Then
            Try
                ' Each statement works on its own connExecute instance, and Close runs after the
                ' Try whether the statement committed or rolled back.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The XML literal is only a multi-line string holder, and .Value returns just the
                ' text inside <x>, including the trailing newline and indentation, which SQL
                ' Server ignores. Any < or & in the SQL must be written as &lt; or &amp;, or the
                ' literal will not compile.
                Dim xmlEle As XElement = <x>ALTER TABLE TAM_SETUPCompany Add smtpEncodingthai [bit] Null
                            </x>
                cmdsqlStr = xmlEle.Value
                ' Every block in this class assigns sqlStr first and then calls cmdConnection,
                ' Transaction and ExecuteNonQuery in that order.
                cExecute.sqlStr = cmdsqlStr

                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                ' Commit is reached only when ExecuteNonQuery did not throw; otherwise control
                ' jumps to Rollback in the Catch.
                cExecute.Commit()

            Catch ex As Exception
                ' The exception is neither rethrown nor recorded here, so the method carries on
                ' with the next statement. A rerun of a block whose column already exists ends up
                ' in this Catch.
                cExecute.Rollback()
            End Try
            cExecute.Close()
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' With no WHERE clause, this sets smtpEncodingthai to 1 on every row of
                ' TAM_SETUPCompany. It runs even if the ALTER above failed, so when the column
                ' already existed, rows holding 0 or NULL are set back to 1.
                Dim xmlEle As XElement = <x>update TAM_SETUPCompany set  smtpEncodingthai =1 </x>
                cmdsqlStr = xmlEle.Value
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
        ' Block 81 adds two nullable columns to TAP_specialday: a bit Status and a varchar(30)
        ' UserObmevik. Because they are separate transactions, one can succeed while the other
        ' fails.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 81 Then
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim xmlEle As XElement = <x>
                                ALTER TABLE TAP_specialday Add  Status [bit] Null
                            </x>
                cmdsqlStr = xmlEle.Value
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
                ' A plain string is enough here because the statement fits on one line; the extra
                ' spaces around the keywords do not affect how SQL Server parses it.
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

        ' Block 82 creates TAP_DeleNewSP. The clustered primary key on Y_, M_, P_ and PersonID
        ' allows one row per person for each Y_, M_, P_ combination, so inserting a second row
        ' with the same four values fails.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 82 Then
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The pieces are joined with & and line continuations. Each piece ends with a
                ' comma or space so the columns stay separated, and vbTab is only whitespace
                ' inside the statement.
                cmdsqlStr = " CREATE TABLE [TAP_DeleNewSP] (" & _
                    "[Y_] [int] NOT NULL ," & _
                    "[M_] [int] NOT NULL ," & _
                    "[P_] [int] NOT NULL ," & _
                    "[PersonID] [numeric](18, 0) NOT NULL ," & _
                    "[Ck_Car] [bit] NULL ," & _
                    "[count_SendError] [int] NULL ," & _
                    "CONSTRAINT [PK_TAP_DeleNewSP] PRIMARY KEY  CLUSTERED " & vbTab & _
                    "([Y_],[M_],[P_],[PersonID])  ON [PRIMARY] ) ON [PRIMARY]  "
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
        ' Block 83 creates TMP_TmpBKK_to_Sap keyed on PersonID and Date_. Because Date_ is
        ' datetime, two rows for the same person clash only when the full date and time match;
        ' 08:00 and 17:00 on the same day are distinct keys.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 83 Then
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key constraint is named PK_TAP_TmpBKK_to_Sap, which differs from the table
                ' name, so any later statement that drops or alters the key has to use this
                ' constraint name.
                cmdsqlStr = "  CREATE TABLE [TMP_TmpBKK_to_Sap] (" & _
                    "[PersonID] [numeric](18, 0) NOT NULL ," & _
                    "[Date_] [datetime] NOT NULL ," & _
                    "[C_timeIn] [bit] NULL ," & _
                    "[C_timeOut] [bit] NULL ," & _
                    "CONSTRAINT [PK_TAP_TmpBKK_to_Sap] PRIMARY KEY  CLUSTERED  " & _
                    "([PersonID],[Date_])  ON [PRIMARY] ) ON [PRIMARY] "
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
        ' Block 84 creates TAP_CostCenter with a clustered key of WorkDate, personID and CMDID.
        ' One person may therefore have several rows on the same WorkDate as long as each has a
        ' different CMDID.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 84 Then
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " CREATE TABLE [TAP_CostCenter] (" & _
                    "[WorkDate] [datetime] NOT NULL ," & _
                    "[personID] [numeric](18, 0) NOT NULL ," & _
                    "[CMDID] [numeric](18, 0) NOT NULL ," & _
                    vbTab & "[TimeTotal] [int] NULL ," & _
                    "[Shift] [bit] NULL," & _
                    "CONSTRAINT [PK_TAP_CostCenter] PRIMARY KEY  CLUSTERED  " & _
                    "([WorkDate],[personID],[CMDID])  ON [PRIMARY] ) ON [PRIMARY] "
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
        ' Block 85 adds the same nullable varchar(1) SyncStatus column to seven tables, one
        ' transaction each. A table that is absent or already has the column fails on its own
        ' without undoing the others.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 85 Then


            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Existing rows get NULL in the new column, because it is nullable and has no
                ' default.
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

            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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

            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
    ''' Applies blocks 74 and 76 to 79. A value of 77, say, skips the 74 and 76 blocks and runs 77,
    ''' 78 and 79, which add four columns to TAM_TimeDay_tmp and create TAP_Delinew.
    ''' </summary>
    Public Sub UpDate2009_5()
        ' Block 74 runs six statements in all: it adds three columns to TAM_SETUPCompany and one
        ' to TAP_TimeInOut, then creates TAP_TimeInOut_Approve and its index.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 74 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim xmlEle As XElement = <x>ALTER TABLE TAM_SETUPCompany Add smtpSendEmailForTimeInOut [bit] Null
                            </x>
                cmdsqlStr = xmlEle.Value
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
                ' Note_TimeInOut uses the text type, which SQL Server cannot compare with = or use
                ' in ORDER BY.
                Dim xmlEle As XElement = <x>ALTER TABLE TAM_SETUPCompany Add Note_TimeInOut [text] Null
                            </x>
                cmdsqlStr = xmlEle.Value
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
                Dim xmlEle As XElement = <x>ALTER TABLE TAM_SETUPCompany Add ApproveTimeInOutTimeOut int Null
                            </x>
                cmdsqlStr = xmlEle.Value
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
                ' ID_TimeInOut_Approve is numeric(18, 0), the same type as the identity column of
                ' the TAP_TimeInOut_Approve table created next, so values from that column fit it
                ' without conversion.
                Dim xmlEle As XElement = <x>ALTER TABLE TAP_TimeInOut Add ID_TimeInOut_Approve [numeric](18, 0) Null
                            </x>
                cmdsqlStr = xmlEle.Value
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
                ' Creates the approval table with an IDENTITY(1,1) primary key, so SQL Server
                ' numbers rows 1, 2, 3 and inserts normally leave ID_TimeInOut out. StatusDel is
                ' NOT NULL with no default, so every insert has to give it a value.
                Dim xmlEle As XElement = <x>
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

                            </x>
                cmdsqlStr = xmlEle.Value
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
                ' The index depends on the table created just before; if that CREATE TABLE failed,
                ' this statement fails too and is rolled back. The index shares the table's name,
                ' which SQL Server accepts because index names are scoped per table.
                Dim xmlEle As XElement = <x> CREATE  INDEX [TAP_TimeInOut_Approve] ON [TAP_TimeInOut_Approve]([ID_Card], [DateI], [ID_SInOut]) ON [PRIMARY]
                            </x>
                cmdsqlStr = xmlEle.Value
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

        ' Block 76 changes four existing columns in TAP_DataTime and TAP_TimeSheet to float. SQL
        ' Server converts the stored values, so an int 15 becomes 15.0 and the column can then
        ' hold fractions such as 7.5.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 76 Then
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
            cExecute.Close()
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
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE [TAP_TimeSheet] ALTER COLUMN LateB float"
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
                cmdsqlStr = "ALTER TABLE [TAP_TimeSheet] ALTER COLUMN EarlyB float"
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


        ' Blocks 77 and 78 both extend TAM_TimeDay_tmp but are gated separately, so a value of 78
        ' skips Doc_Sick and adds only the three int columns below.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 77 Then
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
        ' Each of the three int columns is added in its own transaction. Existing rows hold NULL
        ' in them, and a failure of one column leaves the others in place.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 78 Then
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

        ' Block 79 creates TAP_Delinew with fifteen nullable float columns, L1 to L15, and one row
        ' per ID_Company, enforced by the clustered primary key.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 79 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Every column piece starts with vbTab and ends with a comma, so the joined text
                ' forms one column list; the final piece closes both the key and the table.
                cmdsqlStr = "CREATE TABLE [TAP_Delinew] (" & _
                    vbTab & "[ID_Company] [numeric](18, 0) NOT NULL ," & _
                    vbTab & "[L1] [float] NULL ," & _
                    vbTab & "[L2] [float] NULL ," & _
                    vbTab & "[L3] [float] NULL ," & _
                    vbTab & "[L4] [float] NULL ," & _
                    vbTab & "[L5] [float] NULL ," & _
                    vbTab & "[L6] [float] NULL ," & _
                    vbTab & "[L7] [float] NULL ," & _
                    vbTab & "[L8] [float] NULL ," & _
                    vbTab & "[L9] [float] NULL ," & _
                    vbTab & "[L10] [float] NULL ," & _
                    vbTab & "[L11] [float] NULL ," & _
                    vbTab & "[L12] [float] NULL ," & _
                    vbTab & "[L13] [float] NULL ," & _
                    vbTab & "[L14] [float] NULL ," & _
                    vbTab & "[L15] [float] NULL ," & _
                    vbTab & "CONSTRAINT [PK_TAP_Delinew] PRIMARY KEY  CLUSTERED  " & _
                    "([ID_Company])  ON [PRIMARY] ) ON [PRIMARY]"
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
