' Upgrades a SQL Server schema in place by running DDL and data statements in blocks, each run
' only when ckLase_UpdateinDataBase is at or below that block's level, so an older stored level
' replays more blocks. Every statement gets its own connExecute instance and transaction: it is
' committed on success, rolled back on any exception, then closed. A failing statement, such as
' adding a column that already exists, is skipped and the rest still run. The class-level fields
' cExecute and cmdsqlStr are reused by every block. After the gated blocks, Newup calls a fixed
' chain of further update routines in list order, plus a few menu and report inserts that depend
' on program-type flags.
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Entry point for the upgrade. This method reads ckLase_UpdateinDataBase only in comparisons
    ''' and never assigns it, so the level it tests stays the same for the whole call. Which blocks
    ''' run therefore depends only on that starting value, and which of them commit depends on which
    ''' objects already exist. Blocks run top to bottom, and an exception raised inside a block's
    ''' Try is caught there, so the method goes on to the next block.
    ''' </summary>
    Public Sub Newup()
        ' Shared by every Catch below: each block catches into this one local rather than
        ' declaring its own. Nothing reads it after the catch, so a failure has two effects only:
        ' the rollback, and the move on to the next block.
        Dim ex As Exception
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 12 Then
            Try
                ' A new connExecute is built for each statement, with an empty string argument,
                ' and it replaces the instance the field held from the previous block, which that
                ' block already closed.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_ApproveGroup. groupid is an identity starting at 1 and stepping by
                ' 1, so inserts never supply it. The unique key covers groupcode together with
                ' companyid: two companies may reuse a code, but within one company a second row
                ' with the same code is rejected. Because Thai_CI_AS is case-insensitive, 'ab' and
                ' 'AB' count as the same code. personid1 is required; personid2 and personid3 may
                ' be NULL.
                cmdsqlStr = "   CREATE TABLE [TAM_ApproveGroup] (" & _
                                "	[groupid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                                " [groupcode] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," & _
                                " [personid1] [numeric](18, 0) NOT NULL ," & _
                                "	 [personid2] [numeric](18, 0) NULL ," & _
                                "[personid3] [numeric](18, 0) NULL ," & _
                                "[remark] [varchar] (250) COLLATE Thai_CI_AS NULL ," & _
                                " [companyid] [numeric](18, 0) NOT NULL ," & _
                                "CONSTRAINT [PK_TAM_ApproveGroup] PRIMARY KEY  CLUSTERED " & _
                                " (" & _
                                "[groupid] " & _
                                ")  ON [PRIMARY] ," & _
                                "	CONSTRAINT [IX_TAM_ApproveGroup] UNIQUE  NONCLUSTERED " & _
                                " 	(" & _
                                "[groupcode],[companyid] " & _
                                ")  ON [PRIMARY] " & _
                                " ) ON [PRIMARY] "
                ' Every block repeats this sequence inside its Try: BeginTransaction, then sqlStr
                ' from cmdsqlStr, cmdConnection, Transaction, ExecuteNonQuery and finally Commit.
                ' A new block should copy the sequence unchanged, keeping BeginTransaction first
                ' and Commit last.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                ' Reached when any call in the Try throws, including ExecuteNonQuery rejecting the
                ' statement because the table or column already exists. The rollback undoes only
                ' this block's statement; earlier blocks have already committed and stay applied.
                cExecute.Rollback()
            End Try
            ' Placed after End Try, so the connection object is closed on both the commit path and
            ' the rollback path before the next block builds its own.
            cExecute.Close()
        End If

        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 13 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_ApproveCmb with a two-column primary key on CmbID and groupid, so a
                ' given pairing can be stored only once. One CmbID may still appear with several
                ' groupid values, and the reverse. Both columns are required, and neither is an
                ' identity.
                cmdsqlStr = " CREATE TABLE [TAM_ApproveCmb] (" & _
                                "[CmbID] [numeric](18, 0) NOT NULL ," & _
                                "[groupid] [numeric](18, 0) NOT NULL ," & _
                                "" & _
                                "	CONSTRAINT [PK_TAM_ApproveCmb] PRIMARY KEY  CLUSTERED " & _
                                " (" & _
                                "[CmbID]," & _
                                "	[groupid] " & _
                                "	)  ON [PRIMARY] " & _
                                ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 14 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds ApproveOtGroup as a nullable tinyint, which holds 0 to 255 in SQL Server.
                ' Existing company rows get NULL here. The level-17 block later fills those NULLs
                ' with 1, so the two blocks must stay in this order.
                cmdsqlStr = " Alter table   TAM_SETUPCompany  add [ApproveOtGroup] [tinyint] NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 15 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds User_Approve2 to TAP_OTNormal as varchar(50). The next block adds
                ' User_Approve3 in a separate transaction, so a database that already has one of
                ' the two columns still receives the other.
                cmdsqlStr = " Alter table   TAP_OTNormal  add  User_Approve2	varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 16 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This step has its own level-16 gate. A database recorded at 16 therefore
                ' receives User_Approve3 but skips the level-15 block that adds User_Approve2.
                cmdsqlStr = " Alter table   TAP_OTNormal  add  User_Approve3	varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 17 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Fills only rows whose ApproveOtGroup is still NULL, so a value already chosen
                ' for a company survives a rerun. Example: rows holding NULL, 2 and 1 become 1, 2
                ' and 1. A database at level 14 or lower runs the level-14 block that adds the
                ' column earlier in this same call.
                cmdsqlStr = " Update   TAM_SETUPCompany  set  ApproveOtGroup = 1 WHERE  ApproveOtGroup IS NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 18 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds ck_OTAutoHDbyEmp to TAP_DataTime as a nullable bit. Rows already present
                ' read NULL, not 0, until something writes them.
                cmdsqlStr = " ALTER TABLE   TAP_DataTime  Add  ck_OTAutoHDbyEmp   bit Null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 19 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAP_BirthDate keyed on PersonID alone, so a person can hold at most one
                ' row and one DateBirthDateHDNEW value. A second insert for the same PersonID is
                ' rejected by the primary key.
                cmdsqlStr = "CREATE TABLE [TAP_BirthDate] (" & _
                                " [PersonID] [numeric](18, 0) NOT NULL ," & _
                                "	[DateBirthDateHDNEW] [datetime] NULL ," & _
                                "CONSTRAINT [PK_TAP_BirthDate] PRIMARY KEY  CLUSTERED " & _
                                "(" & _
                                "[PersonID]" & _
                                ")  ON [PRIMARY] " & _
                                ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 20 Then
            ' Six consecutive blocks share the '<= 20' gate, one for each column OTP1 to OTP6 on
            ' TAM_TimeDay, each a nullable float in its own transaction. A stored level of 20 runs
            ' all six; 21 runs none. Because the blocks are separate, an OTP3 that already exists
            ' only rolls back its own block, and OTP4 to OTP6 are still added.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE   TAM_TimeDay  Add  OTP1   float  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 20 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE   TAM_TimeDay  Add  OTP2   float  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 20 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE   TAM_TimeDay  Add  OTP3   float  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 20 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE   TAM_TimeDay  Add  OTP4   float  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 20 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE   TAM_TimeDay  Add  OTP5   float  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 20 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Last of the six '<= 20' blocks. The level-21 block that follows targets
                ' TAP_DataTime instead of TAM_TimeDay.
                cmdsqlStr = " ALTER TABLE   TAM_TimeDay  Add  OTP6   float  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 21 Then
            ' Adds seven nvarchar(5) columns to TAP_DataTime, one per pass, with a fresh
            ' connection and transaction each time. The column name is built by concatenating the
            ' counter, so ii_ = 3 yields Shift_D3, and the seven passes produce Shift_D1 through
            ' Shift_D7.
            For ii_ = 1 To 7
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE   TAP_DataTime  Add  Shift_D" & ii_ & "   nvarchar(5)  Null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex
                    ' Inside the loop the rollback covers just the current column. The For
                    ' continues with the next value of ii_, so one existing column does not stop
                    ' the remaining ones.
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next

            ' A second pass over the same 1 to 7 range adds the bit columns Shift_HD1 to
            ' Shift_HD7. All the Shift_D columns are attempted before any Shift_HD column, so in
            ' TAP_DataTime's column order the fourteen columns appear as two groups of seven
            ' rather than interleaved.
            For ii_ = 1 To 7
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE   TAP_DataTime  Add  Shift_HD" & ii_ & "   bit Null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 22 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds Ck123_ShiftAuto as a nullable bit on TAP_DataTime. Existing rows read NULL.
                cmdsqlStr = " ALTER TABLE   TAP_DataTime  Add  Ck123_ShiftAuto   bit Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 23 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds Ck_IN_Manchine to TAM_SETUPCompany as varchar(20), spelled exactly as it
                ' stands. Any query reading the column must use the same spelling.
                cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany   Add  Ck_IN_Manchine  varchar(20) Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 24 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds User_Approve3 to TAP_LeaveForm as varchar(100). That is wider than the
                ' varchar(50) column of the same name added to TAP_OTNormal in the level-16 block,
                ' so a value that fits here can be too long for the OT table.
                cmdsqlStr = "  alter table TAP_LeaveForm add User_Approve3 varchar(100) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds ApproveOtTimeOut as a nullable integer. An update near the end of this same
                ' block sets it on every company row, so this step must stay before that update.
                cmdsqlStr = "  alter table TAM_SETUPCompany add ApproveOtTimeOut integer null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds ApproveLeaveTimeOut the same way. The update that closes this block sets
                ' it.
                cmdsqlStr = "  alter table TAM_SETUPCompany add ApproveLeaveTimeOut integer null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_ApproveLeaveGroup with the same columns, identity and unique
                ' (groupcode, companyid) rule as TAM_ApproveGroup. Its primary and unique
                ' constraints carry their own names because SQL Server requires constraint names
                ' to be unique within a schema; reusing PK_TAM_ApproveGroup here would make the
                ' CREATE fail.
                cmdsqlStr = " CREATE TABLE [TAM_ApproveLeaveGroup] (" & _
                            " [groupid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "[groupcode] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," & _
                            "[personid1] [numeric](18, 0) NOT NULL ," & _
                            "[personid2] [numeric](18, 0) NULL ," & _
                            "[personid3] [numeric](18, 0) NULL ," & _
                            "[remark] [varchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[companyid] [numeric](18, 0) NOT NULL ," & _
                            "CONSTRAINT [PK_TAM_ApproveLeaveGroup] PRIMARY KEY  CLUSTERED " & _
                            "	(" & _
                            "[groupid]" & _
                            "	)  ON [PRIMARY] ," & _
                            "	CONSTRAINT [IX_TAM_ApproveLeaveGroup] UNIQUE  NONCLUSTERED " & _
                            "(" & _
                            "[groupcode],[companyid]" & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_ApproveLeaveCmb with the same composite key on CmbID and groupid as
                ' TAM_ApproveCmb, under its own constraint name.
                cmdsqlStr = "  CREATE TABLE [TAM_ApproveLeaveCmb] (" & _
                            "[CmbID] [numeric](18, 0) NOT NULL ," & _
                            "	[groupid] [numeric](18, 0) NOT NULL ," & _
                            "	CONSTRAINT [PK_TAM_ApproveLeaveCmb] PRIMARY KEY  CLUSTERED " & _
                            " 	(" & _
                            "[CmbID]," & _
                            "	[groupid]" & _
                            "	)  ON [PRIMARY] " & _
                            " ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This update has no WHERE clause, so every company row gets 1, including rows
                ' that already held another value. Example: rows with NULL, 5 and 1 all end as 1.
                ' The level-17 update, by contrast, touches only NULLs.
                cmdsqlStr = "  update TAM_SETUPCompany set  ApproveOtTimeOut = 1 "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Same unconditional assignment for ApproveLeaveTimeOut. It runs whenever this
                ' block runs, including when the ALTER above failed because the column was already
                ' there.
                cmdsqlStr = "  update TAM_SETUPCompany set  ApproveLeaveTimeOut =1"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 25 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds User_Approve3Memo to TAP_LeaveForm as a nullable varchar(250).
                cmdsqlStr = " alter table TAP_LeaveForm add User_Approve3Memo varchar(250) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds AlertStatus as a nullable bit on TAP_LeaveForm, in its own transaction,
                ' separate from the memo column above.
                cmdsqlStr = " alter table TAP_LeaveForm add AlertStatus bit null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' InsertCase35 runs only inside the level-25 gate, after both TAP_LeaveForm columns
            ' above have been attempted. It is called whether or not those ALTERs committed, since
            ' their failures are caught before this point.
            InsertCase35()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 26 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds MFC_ApprovePersonCode to TAP_LeaveForm as a nullable varchar(50). It is the
                ' only step under the level-26 gate.
                cmdsqlStr = "alter table TAP_LeaveForm add MFC_ApprovePersonCode varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If

        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 27 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Starts eight one-column blocks that give TAM_SETUPCompany its SMTP settings: two
                ' bit switches, then host, port, user name, password, SSL flag and sender address.
                ' Each column is nullable and each has its own transaction, so a column that
                ' already exists skips only its own block.
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  smtpSendEmailForLeave  Bit  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  smtpSendEmailForOT  Bit  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  smtpHost   varchar(100)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' smtpPort is a nullable integer, so a company row with no port stored reads NULL,
                ' not 0.
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  smtpPort   integer  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  smtpUserName   varchar(100)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  smtppassword   varchar(100)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' smtpUsessl is a nullable bit and so has three states, NULL, 0 and 1. NULL is
                ' what every existing company row holds right after this block.
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  smtpUsessl   bit   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  smtpFrom   varchar(100)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_RenbeTra with one row per company, keyed on ID_Company, and
                ' twenty-one nullable bit columns. They are declared from CT21 down to CT1, and
                ' that declaration order becomes the table's column order.
                cmdsqlStr = "CREATE TABLE [TAM_RenbeTra] (" & _
                                "[ID_Company] [numeric](18, 0) NOT NULL ," & _
                                "[CT21] [bit] NULL ," & _
                                "[CT20] [bit] NULL ," & _
                                "[CT19] [bit] NULL ," & _
                                "	[CT18] [bit] NULL ," & _
                                "	[CT17] [bit] NULL ," & _
                                "	[CT16] [bit] NULL ," & _
                                "	[CT15] [bit] NULL ," & _
                                "	[CT14] [bit] NULL ," & _
                                "	[CT13] [bit] NULL ," & _
                                "	[CT12] [bit] NULL ," & _
                                "	[CT11] [bit] NULL ," & _
                                "	[CT10] [bit] NULL ," & _
                                "	[CT9] [bit] NULL ," & _
                                "	[CT8] [bit] NULL ," & _
                                "	[CT7] [bit] NULL ," & _
                                "	[CT6] [bit] NULL ," & _
                                "	[CT5] [bit] NULL ," & _
                                "	[CT4] [bit] NULL ," & _
                                "	[CT3] [bit] NULL ," & _
                                "	[CT2] [bit] NULL ," & _
                                "	[CT1] [bit] NULL ," & _
                                "	CONSTRAINT [PK_TAM_RenbeTra] PRIMARY KEY  CLUSTERED " & _
                                "	(" & _
                                "[ID_Company]" & _
                                "	)  ON [PRIMARY] " & _
                                ") ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds Data_Save as a nullable datetime. It is the last step of the level-27 block
                ' and does not depend on the SMTP or TAM_RenbeTra steps before it.
                cmdsqlStr = " alter table TaP_OTNormal add Data_Save datetime null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 28 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds CkNoProcessDayToPayroll as a nullable bit on TAP_DataTime. It is the only
                ' step under the level-28 gate.
                cmdsqlStr = "alter table  TAP_DataTime  add  CkNoProcessDayToPayroll bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 29 Then
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Each ElnoZo_Sp column is added to both TAP_DataTime and TAP_Diligent: Sp1 and
                ' Sp2 here, Sp3 and Sp4 in the "<= 32" block. A new one belongs in both tables.
                cmdsqlStr = "alter table  TAP_DataTime  add  ElnoZo_Sp1   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAP_DataTime  add  ElnoZo_Sp2   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAP_Diligent gets ElnoZo_Sp2 before ElnoZo_Sp1, the reverse of TAP_DataTime
                ' above. ALTER TABLE ADD appends columns, so the two tables list these columns in
                ' different orders, and any positional INSERT or SELECT * spanning them has to
                ' allow for that.
                cmdsqlStr = "alter table  TAP_Diligent  add  ElnoZo_Sp2   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAP_Diligent  add  ElnoZo_Sp1   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_SETConFig_Elnozo keyed on ID_Company, one row per company, with N1
                ' to N4 as char(10). char is fixed-width, so a stored 'AB' reads back as 'AB'
                ' followed by eight spaces. SQL Server comparisons ignore trailing spaces, but a
                ' plain VB string comparison on the fetched value does not.
                cmdsqlStr = "CREATE TABLE [TAM_SETConFig_Elnozo] (" & _
                                "[ID_Company] [numeric](18, 0) NOT NULL ," & _
                                "[N1] [char] (10) COLLATE Thai_CI_AS NULL ," & _
                                "	[N2] [char] (10) COLLATE Thai_CI_AS NULL ," & _
                                "[N3] [char] (10) COLLATE Thai_CI_AS NULL ," & _
                                "[N4] [char] (10) COLLATE Thai_CI_AS NULL ," & _
                                "CONSTRAINT [PK_TAM_SETConFig_Elnozo] PRIMARY KEY  CLUSTERED " & _
                                " (" & _
                                "[ID_Company]" & _
                                ")  ON [PRIMARY] " & _
                                ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            '==================================================================================================================
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 30 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates the view TAP_AllLeaveEvtelor as a UNION of TAM_TimeDay and
                ' TAP_LeaveHistory. UNION needs both SELECTs to list the same number of columns in
                ' the same order, so each side fills what its table lacks with constants. The
                ' TAM_TimeDay side supplies 0 as Year_ and Late_Alert; the history side supplies
                ' NULL WorkDay, 'N' TypeOT, empty StatusinOut and ShiftCode, and zero OTH1 to
                ' OTH6. UNION drops rows identical in every column. CREATE VIEW is sent alone
                ' because SQL Server requires it to be the only statement in its batch.
                cmdsqlStr = " CREATE VIEW  TAP_AllLeaveEvtelor AS ( select PersonID,Late_TimeIn,C_Late,Beforce_TimeOut,C_Beforce,C_DayAbs_D,LeaveI1,LeaveI2,LeaveI3,LeaveI4,LeaveI5,LeaveI6,LeaveI7,LeaveI8,LeaveI9,LeaveI10,LeaveI11,LeaveI12,LeaveI13,LeaveI14,LeaveI15,LeaveI16,LeaveI17,LeaveI18,LeaveI19,LeaveI20,LeaveD1,LeaveD2,LeaveD3,LeaveD4,LeaveD5,LeaveD6,LeaveD7,LeaveD8,LeaveD9,LeaveD10,LeaveD11,LeaveD12,LeaveD13,LeaveD14,LeaveD15,LeaveD16,LeaveD17,LeaveD18,LeaveD19,LeaveD20,WorkDay,0 as Year_ , TypeOT,C_DayInc_D,ckno_Timein,ckno_Timeout,StatusinOut ,ShiftCode , 0 AS Late_Alert  ,OTH1 ,OTH2 ,OTH3 ,OTH4 ,OTH5 ,OTH6  from    TAM_TimeDay union select PersonID,LATE_TimeIN,C_Late,Beforce_TimeOUT,C_Beforce,C_DayABS_D,LeaveI1,LeaveI2,LeaveI3,LeaveI4,LeaveI5,LeaveI6,LeaveI7,LeaveI8,LeaveI9,LeaveI10,LeaveI11,LeaveI12,LeaveI13,LeaveI14,LeaveI15,LeaveI16,LeaveI17,LeaveI18,LeaveI19,LeaveI20,LeaveD1,LeaveD2,LeaveD3,LeaveD4,LeaveD5,LeaveD6,LeaveD7,LeaveD8,LeaveD9,LeaveD10,LeaveD11,LeaveD12,LeaveD13,LeaveD14,LeaveD15,LeaveD16,LeaveD17,LeaveD18,LeaveD19,LeaveD20,null as WorkDay,Year_ ,'N' as TypeOT,0 as C_DayInc_D,0 as ckno_Timein,0 as ckno_Timeout,'' as StatusinOut ,'' as ShiftCode,  Late_Alert,0 as OTH1  ,0 as OTH2 ,0 as OTH3 ,0 as OTH4 ,0 as OTH5 ,0 as OTH6  from TAP_LeaveHistory)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '=========================================================================================================================================
        If ckLase_UpdateinDataBase <= 31 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_ConFigReportLeaveHistory with an identity IDREPORT, a NameReport and
                ' fifty-six further columns: L28 down to L1 as nvarchar(50) and LS28 down to LS1
                ' as nvarchar(250). Each range is declared from 28 down to 1, which fixes the
                ' table's column order.
                cmdsqlStr = " CREATE TABLE [TAM_ConFigReportLeaveHistory] ( [IDREPORT] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "	[NameReport] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "	[L28] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L27] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L26] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L25] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L24] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L23] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L22] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L21] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L20] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L19] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L18] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L17] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L16] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L15] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L14] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L13] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L12] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L11] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L10] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L9] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L8] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L7] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L6] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L5] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L4] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L3] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L2] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L1] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[LS28] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS27] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS26] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS25] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS24] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS23] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS22] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS21] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS20] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS19] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS18] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS17] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS16] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS15] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS14] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS13] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS12] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS11] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS10] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS9] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS8] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS7] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS6] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS5] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS4] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS3] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS2] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "[LS1] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                            "CONSTRAINT [PK_TAM_ConFigReportLeaveHistory] PRIMARY KEY  CLUSTERED " & _
                            "(" & _
                            "[IDREPORT]" & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAP_EscLoginHistory. hisTime is NOT NULL with a default of getdate(), so
                ' an INSERT that names only PersonCode is stamped with the server's current time.
                ' hisID is an identity, so each insert gets the next number, starting at 1.
                cmdsqlStr = " CREATE TABLE [TAP_EscLoginHistory] ([hisID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "[PersonCode] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," & _
                            "[hisTime] [datetime] NOT NULL CONSTRAINT [DF_TAP_EscLoginHistory_hisTime] DEFAULT (getdate())," & _
                            "	CONSTRAINT [PK_TAP_EscLoginHistory] PRIMARY KEY  CLUSTERED " & _
                            "(" & _
                            "	[hisID]" & _
                            "	)  ON [PRIMARY] " & _
                            ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 32 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Unlike the Sp1 and Sp2 pair, ElnoZo_Sp3 goes to TAP_DataTime first and
                ' TAP_Diligent second, each in its own transaction.
                cmdsqlStr = "alter table  TAP_DataTime  add  ElnoZo_Sp3   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAP_Diligent  add  ElnoZo_Sp3   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' PelvaRa_D1 and PelvaRa_D2 go only to TAP_DataTime, unlike the ElnoZo columns,
                ' which are paired with TAP_Diligent.
                cmdsqlStr = "alter table  TAP_DataTime  add  PelvaRa_D1   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "alter table  TAP_DataTime  add  PelvaRa_D2   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_ConPelvaRa, one row per company keyed on ID_Company. It holds
                ' twenty-one nullable bit columns, CkL21 down to CkL1, followed by nullable
                ' nvarchar(50) columns L1 to L4, T1 to T5 and TXT1 to TXT3.
                cmdsqlStr = " CREATE TABLE [TAM_ConPelvaRa] ([ID_Company] [numeric](18, 0) NOT NULL ," & _
                            "[CkL21] [bit] NULL ," & _
                            "[CkL20] [bit] NULL ," & _
                            "[CkL19] [bit] NULL ," & _
                            "[CkL18] [bit] NULL ," & _
                            "[CkL17] [bit] NULL ," & _
                            "[CkL16] [bit] NULL ," & _
                            "	[CkL15] [bit] NULL ," & _
                            "	[CkL14] [bit] NULL ," & _
                            "	[CkL13] [bit] NULL ," & _
                            "	[CkL12] [bit] NULL ," & _
                            "	[CkL11] [bit] NULL ," & _
                            "[CkL10] [bit] NULL ," & _
                            "	[CkL9] [bit] NULL ," & _
                            "	[CkL8] [bit] NULL ," & _
                            "	[CkL7] [bit] NULL ," & _
                            "	[CkL6] [bit] NULL ," & _
                            "	[CkL5] [bit] NULL ," & _
                            "	[CkL4] [bit] NULL ," & _
                            "	[CkL3] [bit] NULL ," & _
                            "	[CkL2] [bit] NULL ," & _
                            "	[CkL1] [bit] NULL ," & _
                            "	[L1] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L2] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L3] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L4] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[T1] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[T2] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[T3] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[T4] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[T5] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[TXT1] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[TXT2] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[TXT3] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "CONSTRAINT [PK_TAM_ConPelvaRa] PRIMARY KEY  CLUSTERED " & _
                            "(" & _
                            "[ID_Company]" & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY]  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ElnoZo_Sp4 is added after the PelvaRa columns, so TAP_DataTime's order runs
                ' ElnoZo_Sp3, PelvaRa_D1, PelvaRa_D2, ElnoZo_Sp4. This method adds nothing else to
                ' TAP_Diligent between its Sp3 and Sp4.
                cmdsqlStr = "alter table  TAP_DataTime  add  ElnoZo_Sp4   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Final step of the level-32 gate. The next gate, 33, adds the two position-group
                ' tables.
                cmdsqlStr = "alter table  TAP_Diligent  add  ElnoZo_Sp4   float   NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        If ckLase_UpdateinDataBase <= 33 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAM_PositionGroup, which maps each PositionID to at most one
                ' PositionGroup integer; that integer may be NULL.
                cmdsqlStr = " CREATE TABLE [TAM_PositionGroup] ([PositionID] [numeric](18, 0) NOT NULL , [PositionGroup] [int] NULL ," & _
                            "CONSTRAINT [PK_TAM_PositionGroup] PRIMARY KEY  CLUSTERED " & _
                            " (" & _
                            "[PositionID]" & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '==================================================================================================================
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates TAP_PositionGroup with a four-part key of PositionID, Y_, M_ and P_. One
                ' position can hold many rows as long as the Y_, M_, P_ combination differs. The
                ' three key parts are char(10), so values are padded to ten characters, and RateM,
                ' RateMSp, RateD and RateH are nullable floats.
                cmdsqlStr = " CREATE TABLE [TAP_PositionGroup] (" & _
                            "[PositionID] [numeric](18, 0) NOT NULL ," & _
                            "[Y_] [char] (10) COLLATE Thai_CI_AS NOT NULL ," & _
                            "[M_] [char] (10) COLLATE Thai_CI_AS NOT NULL ," & _
                            "[P_] [char] (10) COLLATE Thai_CI_AS NOT NULL ," & _
                            "[RateM] [float] NULL ," & _
                            "[RateMSp] [float] NULL ," & _
                            "[RateD] [float] NULL ," & _
                            "[RateH] [float] NULL ," & _
                            "CONSTRAINT [PK_TAP_PositionGroup] PRIMARY KEY  CLUSTERED " & _
                            "(" & _
                            "[PositionID]," & _
                            "[Y_]," & _
                            "[M_]," & _
                            "[P_]" & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        '==================================================================================================================
        UpDate2008_05()
        ' From here the calls run on every invocation of Newup, in the order listed, with no level
        ' test in this method. Any check on whether a step has already been applied lives inside
        ' the called routine. They start only after every gated block above has finished.
        UpDate2008_07()
        UpDate2008_08()
        UpDate2008_09()
        UpDate2008_10()
        UpDate2008_11()
        UpDate2009_1()
        UpDate2009_3()
        UpDate2009_4()
        UpDate2009_5()
        UpDate2009_6()
        UpDate2009_7()
        UpDate2009_8()
        Update2009_10()
        Update2009_11()
        Update2009_12()
        '=======================================================================================================

        Update2010_1()
        Update2010_3()
        Update2010_4()
        Update2010_5()
        Update2010_6()
        Update2010_7()
        Update2010_8()
        Update2010_9()
        Update2010_10()
        Update2010_11()
        Update2010_12()
        '=======================================================
        Update2011_1()
        Update2011_2()
        Update2011_3()
        Update2011_5()
        Update2011_6()
        Update2011_7()
        Update2011_9()
        Update2011_10()
        '=====================================================================
        Update2012_1()
        Update2012_2()
        Update2012_3()
        Update2012_4()
        Update2012_5()
        Update2012_6()
        Update2012_7()
        Update2012_8()
        Update2012_9()
        Update2012_11()
        Update2012_12()
        '=================================================
        Update2013_01()
        Update2013_02()
        Update2013_03()
        Update2013_04()
        Update2013_06()
        Update2013_07()
        Update2013_10()
        Update2013_11()
        Update2013_12()
        '=============================================================
        Update2014_01()
        Update2014_02()
        Update2014_03()
        Update2014_04()
        Update2014_05()
        Update2014_06()
        Update2014_09()
        Update2014_10()
        Update2014_11()
        Update2014_12()
        '=============================================================
        Update2015_1()
        Update2015_2()
        ' ADDMENUHotel runs only when Ck_TypeProgram_Telrovik_Hotel is exactly 1, between Update2015_2
        ' and Update2015_4. Any other value skips it.
        If Ck_TypeProgram_Telrovik_Hotel = 1 Then
            ADDMENUHotel()
        End If
        Update2015_4()
        Update2015_6()
        Update2015_7()
        Update2015_8()
        Update2015_9()
        Update2015_11()
        Update2015_12()
        Update2016_1()
        ' AddTable_MicrosoftDataBase is the only call in this chain that does not follow the
        ' Update/UpDate naming. It runs at this fixed point, after the calls above it and before
        ' the group that follows.
        AddTable_MicrosoftDataBase()

        Update2016_2()
        Update2016_3()
        Update2016_4()
        Update2016_5()
        Update2016_6()
        Update2016_7()
        Update2016_8()
        Update2016_9()
        Update2016_10()
        Update2016_11()
        Update2016_12()

        Update2017_1()
        Update2017_2()
        Update2017_3()
        Update2017_4()
        Update2017_5()
        Update2017_7()
        Update2017_8()
        Update2017_9()
        Update2017_10()
        Update2017_11()
        Update2017_12()

        Update2018_1()
        Update2018_2()
        Update2018_3()
        Update2018_4()
        ' Only when Ck_TypeProgram_Telrovik is exactly 2. The report code, the Thai and English
        ' captions and the trailing number are passed through as written. This runs after
        ' Update2018_4 and before Update2018_5.
        If Ck_TypeProgram_Telrovik = 2 Then
            InsertReport_Telrovik("TA", "TAR4_17", "อนุมัติการลงเวลา web", "Approval Raw data web-HR", 470)
        End If
        Update2018_5()
        Update2018_6()
        Update2018_7()
        Update2018_8()
        Update2018_9()
        Update2018_10()
        Update2018_11()
        Update2018_12()

        Update2019_1()
        Update2019_2()
        Update2019_3()
        Update2019_4()
        Update2019_5()
        Update2019_6()
        Update2019_7()
        Update2019_8()
        Update2019_10()
        Update2019_11()
        Update2019_12()

        Update2020_1()
        Update2020_2()
        Update2020_4()
        Update2020_5()
        Update2020_6()
        Update2020_7()
        Update2020_8()
        Update2020_9()
        Update2020_11()
        Update2020_12()
        Update2021_01()
        Update2021_03()
        Update2021_07()
        Update2021_09()
        Update2021_11()
        Update2021_12()

        Update2022_1()
        Update2022_3()
        Update2022_4()
        Update2022_5()
        Update2022_6()
        Update2022_8()
        Update2022_10()
        Update2022_11()

        Update2023_1()
        Update2023_3()
        ' Second check of this program-type flag, again for exactly 2. When it matches, one report
        ' and two menu entries are inserted at this point in the chain; any other value skips all
        ' three calls.
        If Ck_TypeProgram_Telrovik = 2 Then
            InsertReport_Telrovik("TA", "TAR1_4", "รายงานการลงเวลา (Web)", "Raw data report(web)", 404)
            ' Both menu calls pass the same caption string for both caption arguments, while the
            ' report call above passes two different captions. Each call's trailing number is
            ' passed through as written.
            InsertMenu_Telrovik("TA", "TA4_4_5", "การคำนวณพักร้อนประจำเดือน (พนักงานเริ่มงานในปี  Prorate)", "การคำนวณพักร้อนประจำเดือน (พนักงานเริ่มงานในปี  Prorate)", 205)
            InsertMenu_Telrovik("TA", "TA4_14", "โอนโอทีสะสม/วันหยุดประจำปีสะสม", "โอนโอทีสะสม/วันหยุดประจำปีสะสม", 213)
        End If
        Update2023_4()
        Update2023_6()
        Update2023_7()
        Update2023_8()
        Update2023_9()
        Update2023_11_02()

        Update2024_01()
        Update2024_02()
        Update2024_04()
        Update2024_05()
        Update2024_06()
        Update2024_07()
        Update2024_08()
        Update2024_09()
        Update2024_10()
        Update2025_01()
        ' Last call of the chain. Steps run strictly in list order, so a routine that depends on
        ' objects created by another must come after it, and a routine added here runs after all
        ' the others.
        Update2025_02()
    End Sub
End Class
