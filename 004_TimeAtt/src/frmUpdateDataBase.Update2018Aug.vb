' Applies one batch of schema upgrades to the SQL Server database, gated by the stored update
' counter ckLase_UpdateinDataBase so that only steps at or above the recorded level run. Each DDL
' statement goes through a connExecute instance: the SQL text is placed in sqlStr, cmdConnection
' prepares the command, and ExecuteNonQuery runs it. Some steps are also wrapped in
' BeginTransaction, Transaction and Commit. Every statement sits in its own Try, so an error such
' as a column that already exists is caught and the method moves on to the next statement instead
' of stopping. The three gates are independent If blocks, so a lower counter runs every later
' block as well.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Dialogs
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Net.NetworkInformation
Imports System

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The gates compare with &lt;=, so a counter of 343 runs all three blocks, 344 runs the 344
    ''' and 345 blocks, and 345 runs only the last one; any value above 345 makes the method do
    ''' nothing.
    ''' </summary>
    Sub Update2018_8()
        If ckLase_UpdateinDataBase <= 343 Then
            Try
                ' A fresh connExecute for this statement keeps the change in its own transaction,
                ' so the Rollback in the catch concerns only this ALTER.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Sets Shift_Code to varchar(11) and makes it nullable in the same statement.
                cmdsqlStr = " ALTER TABLE   TAM_Shift  ALTER COLUMN Shift_Code varchar(11) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Every transactional step in this method keeps the same order: BeginTransaction,
                ' cmdConnection, Transaction, ExecuteNonQuery, then Commit.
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
                ' CM1 and CM2 are added in separate Try blocks, so CM2 is still attempted if CM1
                ' already exists.
                cmdsqlStr = "ALTER TABLE  Tmp_exportV  add  CM1   [nvarchar](250)  Null "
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
                cmdsqlStr = "ALTER TABLE  Tmp_exportV  add  CM2   [nvarchar](250)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' The menu item is inserted only when the database type code is 45, and other
            ' installations skip it; the same label is passed for both text arguments, with 110 as
            ' the last argument.
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = 45 Then
                InsertMenu_Telrovik("TA", "TA2_10", "สรุปผลวันทำงาน/Export", "สรุปผลวันทำงาน/Export", 110)
            End If

            ' Adds T21 through T50, 30 columns in all. For example, i = 21 builds "ALTER TABLE
            ' tmp_ShuttleServiceTotal Add  T21 [nvarchar](20) NULL". Each column gets its own
            ' connection and Try, so columns that already exist are skipped one at a time without
            ' halting the loop.
            For i As Integer = 21 To 50
                cExecute = New connExecute("")
                Try
                    cmdsqlStr = "ALTER TABLE tmp_ShuttleServiceTotal Add  T" & i & " [nvarchar](20) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next

            ' Adds BusCount1 through BusCount50, 50 columns in all, with the same per-column
            ' handling; i = 7 gives the column BusCount7.
            For i As Integer = 1 To 50
                cExecute = New connExecute("")
                Try
                    cmdsqlStr = "ALTER TABLE tmp_ShuttleServiceTotal Add BusCount" & i & " [nvarchar](20) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next

            ' The four tmp_ShuttleService columns below follow one pattern: no transaction, a new
            ' connection for each statement, and Close after the attempt.
            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  GroupTime [nvarchar](20) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  Ckount [nvarchar](1) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  Station [nvarchar](50) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  Mobile_ [nvarchar](20) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' From here to the Close after Food3, one connExecute instance is reused for six
            ' statements. Each Try only swaps sqlStr and calls cmdConnection again, so a failure
            ' in one statement does not stop the rest.
            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE TAP_BusChange Add  note_ [nvarchar](20) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                ' Changes Type_Food to a nullable varchar(3). SQL Server refuses the change if a
                ' stored value is longer than three characters, and the catch then leaves the
                ' column as it was.
                cmdsqlStr = "ALTER TABLE  Tmp_Eltezo_setFood  ALTER  COLUMN Type_Food varchar(3) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                ' type_food gets the same varchar(3) width as Tmp_Eltezo_setFood.Type_Food
                ' above.
                cmdsqlStr = "   Alter TABLE [tap_otnormal] add type_food varchar(3) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                ' Food1 to Food3 are each varchar(50) and are added one statement at a time, so an
                ' existing column does not block the others.
                cmdsqlStr = "   Alter TABLE [tmp_FoodElteZo] add Food1 varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cmdsqlStr = "   Alter TABLE [tmp_FoodElteZo] add Food2 varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cmdsqlStr = "   Alter TABLE [tmp_FoodElteZo] add Food3 varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Closes the instance shared by the six statements that began with TAP_BusChange.
            cExecute.Close()


        End If

        ' Runs for counters up to 344, which includes installations that also ran the 343 block
        ' above.
        If ckLase_UpdateinDataBase <= 344 Then

            cExecute = New connExecute("")
            Try
                ' ShowStartLeaveWEB is a nullable datetime, so existing company rows receive NULL
                ' and no default is required.
                cmdsqlStr = "ALTER TABLE TAM_SETUPCompany Add  ShowStartLeaveWEB  [datetime] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                ' Status is a nullable bit on both product group tables, and existing rows start
                ' as NULL rather than 0 or 1.
                cmdsqlStr = "ALTER TABLE TAM_GroupProduct1  Add  Status  [bit] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                cmdsqlStr = "ALTER TABLE TAM_GroupProduct2 Add  Status  [bit] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If

        ' Creates two tables and then extends them. The ALTERs on tmp_CostJob depend on its CREATE
        ' having succeeded, either in this pass or in an earlier one.
        If ckLase_UpdateinDataBase <= 345 Then

            cExecute = New connExecute("")
            Try
                ' The composite primary key on PersonID and TAM_GroupProduct2ID allows one row per
                ' person and group pair, so a second insert of the same pair is rejected. If the
                ' table already exists, CREATE fails and the catch moves on.
                cmdsqlStr = " CREATE TABLE  [Tmp_InDirect](" & _
                            " [PersonID] [numeric](18, 0) NOT NULL," & _
                            " [TAM_GroupProduct2ID] [numeric](18, 0) NOT NULL," & _
                            " CONSTRAINT [PK_Tmp_InDirect] PRIMARY KEY CLUSTERED " & _
                            " (" & _
                            " [PersonID] ASC," & _
                            "	[TAM_GroupProduct2ID] ASC" & _
                            " )" & _
                            " ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()


            cExecute = New connExecute("")
            Try
                ' The six-column clustered key allows one row per year, month, both product group
                ' IDs, TypeID and person. The H/SH and O/SO float pairs numbered 1 to 3 are
                ' nullable, so a row can be inserted with only its key values.
                cmdsqlStr = "CREATE TABLE  [tmp_CostJob](" & _
                            "	[Y_] [int] NOT NULL," & _
                            "	[M_] [int] NOT NULL," & _
                            "	[TAM_GroupProduct1ID] [numeric](18, 0) NOT NULL," & _
                            "	[TAM_GroupProduct2ID] [numeric](18, 0) NOT NULL," & _
                            "	[TypeID] [nvarchar](10) NOT NULL," & _
                            "	[PersonID] [numeric](18, 0) NOT NULL," & _
                            "	[H1] [float] NULL," & _
                            "	[SH1] [float] NULL," & _
                            "	[H2] [float] NULL," & _
                            "	[SH2] [float] NULL," & _
                            "	[H3] [float] NULL," & _
                            "	[SH3] [float] NULL," & _
                            " [O1] [float] NULL," & _
                            "	[SO1] [float] NULL," & _
                            "	[O2] [float] NULL," & _
                            "	[SO2] [float] NULL," & _
                            "	[O3] [float] NULL," & _
                            "	[SO3] [float] NULL," & _
                            " CONSTRAINT [PK_tmp_CostJob] PRIMARY KEY CLUSTERED " & _
                            "(" & _
                            "	[Y_] ASC," & _
                            "	[M_] ASC," & _
                            "	[TAM_GroupProduct1ID] ASC," & _
                            "	[TAM_GroupProduct2ID] ASC," & _
                            "	[TypeID] ASC," & _
                            "	[PersonID] ASC" & _
                            " )" & _
                            "  ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Account_CodeOT goes on TAM_GroupProduct2, the same table that gained Status in
                ' the 344 block.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  Account_CodeOT   nvarchar(20)  Null "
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
                ' SHP and OTP add two more nullable float columns to tmp_CostJob alongside the H
                ' and O pairs. Both statements fail into their catch if the table does not exist.
                cmdsqlStr = "ALTER TABLE  tmp_CostJob  add  SHP   float  Null "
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
                cmdsqlStr = "ALTER TABLE  tmp_CostJob  add  OTP   float  Null "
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
                ' CM1 and CM2 here are nvarchar(50), narrower than the nvarchar(250) columns with
                ' the same names on Tmp_exportV.
                cmdsqlStr = "ALTER TABLE  tmp_CostJob  add  CM1  nvarchar(50)  Null "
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
                cmdsqlStr = "ALTER TABLE  tmp_CostJob  add  CM2  nvarchar(50)  Null "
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
                ' SN, SN_SDate and SN_EDate give each product group a text value plus a nullable
                ' date range. Each is a separate step, so one column can exist without the others
                ' if a step fails.
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  SN   nvarchar(200)  Null "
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
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  SN_SDate  [datetime] NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_GroupProduct2  add  SN_EDate  [datetime] NULL"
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
