' Applies incremental schema and reference-data changes to the connected SQL Server database,
' guarded by the version held in ckLase_UpdateinDataBase and sometimes by LoginTime.TypeProcess.
' Each public Sub handles a range of versions and is built from independent blocks. Each block
' creates a fresh connExecute, begins a transaction, runs one statement through ExecuteNonQuery
' and commits; if anything throws, its Catch rolls back and execution continues with the next
' block. Because errors are discarded, a repeated ALTER or CREATE that fails only because the
' object already exists is silently skipped. The Subs share the class-level cExecute and cmdsqlStr
' and only read ckLase_UpdateinDataBase, never assigning it.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class DB_UpdateDB


#Region "Update2022_8"
    ''' <summary>
    ''' Covers versions 433 to 437. The guards are separate inclusive checks rather than an
    ''' If/ElseIf chain, so an older database runs every later block as well. For example, with
    ''' ckLase_UpdateinDataBase = 435, the 433 and 434 blocks are skipped, the 435 block runs, the
    ''' 436 block runs only when TypeProcess is 216, and the 437 block runs.
    ''' </summary>
    Public Sub Update2022_8()
        If ckLase_UpdateinDataBase <= 433 Then
            ' Each statement sits in its own Try, so a failure here, such as the column already
            ' existing, does not stop the ALTER on PNM_Cmb3 below.
            Try
                cExecute = New connExecute("")
                ' Every block uses the same call order: BeginTransaction, set sqlStr,
                ' cmdConnection, Transaction, ExecuteNonQuery, then Commit. New blocks should copy
                ' it unchanged.
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ckLORBETOR_Summer bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is neither logged nor rethrown, so a failed change leaves no trace
                ' apart from the missing column.
                cExecute.Rollback()
            End Try
            ' A new connExecute replaces cExecute for this block, so the Rollback in this Catch
            ' acts on this block's object and not on the previous one.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  PNM_Cmb3  Add  Show_STI bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If


        ' With the inclusive guard, a database at 433 or lower also receives this column after the
        ' 433 block above.
        If ckLase_UpdateinDataBase <= 434 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  OTP_Obnedor int  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        ' These seven bit columns are added one per transaction. If one already exists, only that
        ' ALTER fails and the others are still added.
        If ckLase_UpdateinDataBase <= 435 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ck_Show_Shift  bit  null"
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ck_Show_Food  bit  null"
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ck_Show_OT6B  bit  null"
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ck_Show_SP1  bit  null"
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ck_Show_SP2  bit  null"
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ck_Show_SP3  bit  null"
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ck_Show_SP4  bit  null"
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add  ck_Show_OTBreak  bit  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        ' The version check and the TypeProcess check must both pass. A database at 436 or below
        ' with any other TypeProcess gets nothing from this block.
        If ckLase_UpdateinDataBase <= 436 Then
            ' Update2022_5 adds the same three TAP_DataTime columns for TypeProcess 138. If both
            ' paths run on one database, the second set of ALTERs fails and is rolled back.
            If LoginTime.TypeProcess = 216 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  Add  tmp_1 int null"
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
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  Add  tmp_2 int null"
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
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  Add  tmp_3 int null"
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

        ' This block does not depend on TypeProcess, so every database at 437 or below gets the
        ' table.
        If ckLase_UpdateinDataBase <= 437 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The clustered key (ID_Company, Year_, Month_, Day_) allows one row per company
                ' per calendar day. A second insert for the same day fails with a key violation.
                ' Memo_ is required, while Now_ may be null.
                cmdsqlStr = "  CREATE TABLE [dbo].[tmpTranferSummerDate](" & _
                            "[ID_Company] [numeric](18, 0) NOT NULL," & _
                            "[Year_] [int] NOT NULL," & _
                            "[Month_] [int] NOT NULL," & _
                            "[Day_] [int] NOT NULL," & _
                            "[Memo_] [nvarchar](250) NOT NULL," & _
                            "[Now_] [date] NULL," & _
                            " CONSTRAINT [PK_tmpTranferSummer_1] PRIMARY KEY CLUSTERED " & _
                            "([ID_Company] ASC,[Year_] ASC,[Month_] ASC,[Day_] ASC) )" & _
                            " ON [PRIMARY] "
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
#End Region

#Region "Update2022_6"
    ''' <summary>
    ''' Unlike the other Subs, this one uses a single early-exit guard, so it applies only at
    ''' version 432 or below. For example, a database at 433 returns immediately.
    ''' </summary>
    Public Sub Update2022_6()
        ' The check is strict: a database at exactly 432 still creates the trigger.
        If ckLase_UpdateinDataBase > 432 Then Exit Sub

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()


            ' The trigger is written as a VB XML literal so the multi-line T-SQL needs no string
            ' concatenation or quote escaping. It fires after a delete on TAM_SetDiligent and
            ' reads ID_Diligent from the deleted pseudo-table. If the value is NULL or 1, it
            ' raises a severity-16 error and rolls the delete back. For example, deleting the row
            ' with ID_Diligent = 1 is refused, while deleting ID_Diligent = 5 goes through.
            Dim sqlElement = <x>
                            CREATE TRIGGER [dbo].[TAM_SetDiligent_Del] ON [dbo].[TAM_SetDiligent] FOR DELETE  AS 
                            DECLARE     @check   numeric(9,0) 
                            SELECT @check=deleted.ID_Diligent 	FROM deleted 
                            if @check IS NULL or @check = 1
                             begin      
	                             RAISERROR ('You not have delete permitsion.' ,16,1)    
	                             ROLLBACK TRANSACTION 
                             end
                            </x>


            ' Value returns the element's inner text, including the literal's leading line breaks
            ' and indentation, which SQL Server treats as whitespace.
            cmdsqlStr = sqlElement.Value.ToString

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            ' CREATE TRIGGER must be the only statement in its batch, so it runs alone. On a
            ' re-run the trigger already exists, and the resulting error is rolled back and ignored
            ' in the Catch.
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Sub
#End Region

#Region "Update2022_5"
    ''' <summary>
    ''' Covers versions 430 and 431. The second block also requires TypeProcess 138.
    ''' </summary>
    Public Sub Update2022_5()
        ' This adds a float column to TAP_TmpSpecial for every TypeProcess.
        If ckLase_UpdateinDataBase <= 430 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_TmpSpecial  Add  tmp_7 float null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        If ckLase_UpdateinDataBase <= 431 Then
            ' This adds the same tmp_1 to tmp_3 columns that Update2022_8 adds for TypeProcess
            ' 216. Each ALTER fails harmlessly and is rolled back if the column is already
            ' present.
            If LoginTime.TypeProcess = 138 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  Add  tmp_1 int null"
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
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  Add  tmp_2 int null"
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
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  Add  tmp_3 int null"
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


    End Sub
#End Region

#Region "Update2022_4"
    ''' <summary>
    ''' Covers versions 427 to 429. The first two blocks are limited to particular TypeProcess
    ''' values; the third applies to all.
    ''' </summary>
    Public Sub Update2022_4()
        If ckLase_UpdateinDataBase <= 427 Then
            ' The DROP runs only for TypeProcess 138. If the table is absent, the DROP fails and
            ' is rolled back in the Catch.
            If LoginTime.TypeProcess = 138 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " DROP Table  tmpTranferSummer  "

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

        ' This compares against the enum member EmName_VB.P176_dranobex rather than a numeric
        ' literal, unlike the other TypeProcess checks in this file.
        If ckLase_UpdateinDataBase <= 428 Then
            If LoginTime.TypeProcess = EmName_VB.P176_dranobex Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' ID is the whole primary key and is not an identity column, so rows must
                    ' supply it explicitly.
                    cmdsqlStr = " CREATE TABLE [TAM_ConfigMachineNum]( " & _
                                "[ID] [int] NOT NULL," & _
                                "	[Machine] [nvarchar](1000) NULL," & _
                                " CONSTRAINT [PK_TAM_ConfigMachineNum] PRIMARY KEY CLUSTERED " & _
                                " ( [ID] ASC ) ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' Seeds the single row with ID 1 and an empty Machine value. On a re-run, the
                ' CREATE fails because the table exists and this insert fails on the duplicate
                ' key, so the table keeps exactly one seeded row.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into [TAM_ConfigMachineNum]([ID] ,[Machine])  Values (1,'')"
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
        ' Applies to every TypeProcess at version 429 or below.
        If ckLase_UpdateinDataBase <= 429 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ID is IDENTITY(1,1), so inserts omit it and SQL Server numbers rows from 1. The
                ' other columns are nullable and have no uniqueness constraint.
                cmdsqlStr = "CREATE TABLE [dbo].[TAM_LateCuttoABS](" & _
                            "[ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                            " [ID_Company] [numeric](18, 0) NULL," & _
                            " [S_] [int] NULL," & _
                            "[E_] [int] NULL," & _
                            "[To_] [int] NULL," & _
                            " CONSTRAINT [PK_TAM_LateCuttoABS] PRIMARY KEY CLUSTERED " & _
                            " ( [ID] ASC ) ) ON [PRIMARY] " & _
                            " "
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
#End Region

#Region "Update2022_3"
    ''' <summary>
    ''' Applies version 427: four note columns and the TAM_ConfigAlmezo table.
    ''' </summary>
    Public Sub Update2022_3()

        ' Apart from this guard, the block has no TypeProcess condition, so every database at 426
        ' or below receives the four columns and the table.
        If ckLase_UpdateinDataBase <= 426 Then

            ' The loop issues four separate ALTERs, adding Note1 to Note4, each in its own
            ' transaction. A column that already exists fails alone without blocking the rest.
            For i As Integer = 1 To 4
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For i = 3, this builds "ALTER TABLE  TAP_DiligentEvtelor  Add  Note3
                    ' varchar(250) null".
                    cmdsqlStr = "ALTER TABLE  TAP_DiligentEvtelor  Add  Note" & i & "  varchar(250) null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next

            ' Runs after the loop whether or not any of the ALTERs succeeded.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key (ID_Company, Y_, M_, P_) allows one row per company, year, month and P_
                ' value. The nullable start and end date pairs S1 to S4 hold up to four ranges in
                ' that row.
                cmdsqlStr = "CREATE TABLE  [TAM_ConfigAlmezo]( " & _
                            "[ID_Company] [numeric](18, 0) NOT NULL," & _
                            "	[Y_] [int] NOT NULL, " & _
                            "[M_] [int] NOT NULL," & _
                            "	[P_] [int] NOT NULL," & _
                           "	[Money_] [float] NULL, " & _
                            "[S1_S] [date] NULL," & _
                            "	[S1_E] [date] NULL," & _
                            "	[S2_S] [date] NULL," & _
                            "	[S2_E] [date] NULL," & _
                            "	[S3_S] [date] NULL," & _
                            "	[S3_E] [date] NULL," & _
                            "	[S4_S] [date] NULL," & _
                            "	[S4_E] [date] NULL," & _
                            " CONSTRAINT [PK_TAM_ConfigAlmezo] PRIMARY KEY CLUSTERED " & _
                            " ([ID_Company] ASC,[Y_] ASC,[M_] ASC,	[P_] ASC ))" & _
                            " ON [PRIMARY] "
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
#End Region

#Region "Update2022_1"
    ''' <summary>
    ''' Covers versions 424 and 425. Only the table creation is limited to TypeProcess 138.
    ''' </summary>
    Public Sub Update2022_1()
        If ckLase_UpdateinDataBase <= 424 Then
            If LoginTime.TypeProcess = 138 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The key (IDcompany, Y_) allows one Count value per company per year. The
                    ' column is spelled IDcompany here, not ID_Company as in the other tables.
                    cmdsqlStr = "CREATE TABLE [TAM_ConfigSummerBang](" & _
                                "[IDcompany] [numeric](18, 0) NOT NULL," & _
                                "[Y_] [int] NOT NULL," & _
                                "[Count] [float] NULL," & _
                                " CONSTRAINT [PK_TAM_ConfigSummerBang] PRIMARY KEY CLUSTERED " & _
                                "([IDcompany] ASC,[Y_] ASC ) " & _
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
        End If
        ' This column is added for every TypeProcess.
        If ckLase_UpdateinDataBase <= 425 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Unlike most blocks here, Update2022_1 has no early-exit guard; its two guards
                ' are inclusive and independent, so a database at 424 can run both blocks.
                cmdsqlStr = "ALTER TABLE  TaM_Leave  add  LeaveCountYear  int null"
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
#End Region

#Region "Update2021_12"
    ''' <summary>
    ''' Registers the Brilanix_JEN export program for TypeProcess 327 on databases at version 423 or
    ''' below.
    ''' </summary>
    Public Sub Update2021_12()
        ' Both conditions must hold. Other TypeProcess values at this version skip the Sub
        ' entirely.
        If ckLase_UpdateinDataBase <= 423 Then
            If LoginTime.TypeProcess = 327 Then
                Dim myd As Mydata
                Dim _DsCheckKey As DataSet
                _DsCheckKey = New DataSet
                ' Existence is checked through Mydata on adoConn outside any transaction. The
                ' result goes into sqlStr, a different field from the cmdsqlStr used by
                ' connExecute.
                myd = New Mydata(adoConn, "", "")

                ' The lookup matches on ProCode alone, so the row is inserted only when no
                ' ADM_Program row carries that code. This makes repeated calls add no duplicate.
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'Brilanix_JEN'"
                myd.GetDataset(_DsCheckKey, sqlStr, "ADM_Program", False)
                ' A count of zero, including an empty ADM_Program table, is the only case that
                ' triggers the insert.
                If _DsCheckKey.Tables("ADM_Program").Rows.Count <= 0 Then

                    Try

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Only ProCode, ProName and ProName_E are supplied. The Thai and English
                        ' names are given the same text.
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " & _
                                    " VALUES('Brilanix_JEN', 'Export Excel เงิน OT (Time)', 'Export Excel เงิน OT (Time)')"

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
        End If

    End Sub
#End Region

#Region "Update2021_11"
    ''' <summary>
    ''' For TypeProcess 324 at version 422 or below, this adds OrderNo to TAM_ConfigOT and registers
    ''' the ExportRalsanex program.
    ''' </summary>
    Public Sub Update2021_11()
        ' Same shape as Update2021_12, but a column is also added before the program registration.
        If ckLase_UpdateinDataBase <= 422 Then
            If LoginTime.TypeProcess = 324 Then
                ' The ALTER has its own Try, so if OrderNo already exists, the registration below
                ' still runs.
                Try

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_ConfigOT  add  OrderNo  int null"

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' The existence check runs after the ALTER block regardless of whether that ALTER
                ' committed or rolled back.
                Dim myd As Mydata
                Dim _DsCheckKey As DataSet
                _DsCheckKey = New DataSet
                myd = New Mydata(adoConn, "", "")

                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'ExportRalsanex'"
                myd.GetDataset(_DsCheckKey, sqlStr, "ADM_Program", False)
                ' Only inserts when no ADM_Program row has ProCode 'ExportRalsanex'. Otherwise the
                ' registration is skipped and nothing else is changed.
                If _DsCheckKey.Tables("ADM_Program").Rows.Count <= 0 Then

                    Try

                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " & _
                                    " VALUES('ExportRalsanex', 'Export การขอใช้รถ', 'Export การขอใช้รถ') "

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
        End If
    End Sub
#End Region

End Class
