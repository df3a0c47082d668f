' Applies numbered schema changes to a SQL Server database by creating tables and adding nullable
' columns, split over three methods that cover thresholds 292 to 301. Each block runs only when
' ckLase_UpdateinDataBase is at or below its number. A database at 292 therefore receives every
' block, while one at 301 receives just the last. None of the methods change that value, so every
' gate reads the same number. Statements go through the shared cExecute and cmdsqlStr fields, and
' each failure is caught and dropped so a change already present does not stop the rest.
' Update2017_1 creates TmpCostACC, which Update2017_2 and Update2017_3 alter, so on an older
' database it has to run before them.
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports Janus.Windows.CalendarCombo
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Imaging
Imports System.Net.Mail
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles thresholds 298 to 301. Blocks are checked in rising order, and because each gate is
    ''' "at or below", a stored value of 299 skips the 298 block but runs the 299, 300 and 301
    ''' blocks.
    ''' </summary>
    Public Sub Update2017_3()

        If ckLase_UpdateinDataBase <= 298 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAM_Work_request holds five groups of 31 numbered columns next to Work_Year,
                ' work_Month, CMID and PersonID. DS and DB are varchar(11), and CKH, CKOTDS and
                ' CKOTDB are bits. The 93 bit columns are NOT NULL with no default, so every
                ' INSERT into this table must supply a value for each of them. The only key is the
                ' identity ID_Work.
                cmdsqlStr = "CREATE TABLE  [TAM_Work_request] ( [ID_Work] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                "	[Work_Year] [int] NULL,	[work_Month] [int] NULL,	[CMID] [numeric](18, 0) NULL," & _
                "	[PersonID] [numeric](18, 0) NULL,	[DS1] [varchar](11) NULL,	[DS2] [varchar](11) NULL," & _
                "	[DS3] [varchar](11) NULL,	[DS4] [varchar](11) NULL,	[DS5] [varchar](11) NULL," & _
                "	[DS6] [varchar](11) NULL,	[DS7] [varchar](11) NULL,	[DS8] [varchar](11) NULL,	[DS9] [varchar](11) NULL," & _
                "[DS10] [varchar](11) NULL,	[DS11] [varchar](11) NULL,	[DS12] [varchar](11) NULL," & _
                "	[DS13] [varchar](11) NULL,	[DS14] [varchar](11) NULL,	[DS15] [varchar](11) NULL,	[DS16] [varchar](11) NULL," & _
                "	[DS17] [varchar](11) NULL,	[DS18] [varchar](11) NULL,	[DS19] [varchar](11) NULL,	[DS20] [varchar](11) NULL," & _
                "	[DS21] [varchar](11) NULL,	[DS22] [varchar](11) NULL,	[DS23] [varchar](11) NULL,	[DS24] [varchar](11) NULL," & _
                "	[DS25] [varchar](11) NULL,	[DS26] [varchar](11) NULL,	[DS27] [varchar](11) NULL,	[DS28] [varchar](11) NULL," & _
                "	[DS29] [varchar](11) NULL,	[DS30] [varchar](11) NULL,	[DS31] [varchar](11) NULL,	[DB1] [varchar](11) NULL," & _
                "	[DB2] [varchar](11) NULL,	[DB3] [varchar](11) NULL,	[DB4] [varchar](11) NULL,	[DB5] [varchar](11) NULL," & _
                "	[DB6] [varchar](11) NULL,	[DB7] [varchar](11) NULL,	[DB8] [varchar](11) NULL,	[DB9] [varchar](11) NULL," & _
                "	[DB10] [varchar](11) NULL,	[DB11] [varchar](11) NULL,	[DB12] [varchar](11) NULL,	[DB13] [varchar](11) NULL," & _
                "	[DB14] [varchar](11) NULL,	[DB15] [varchar](11) NULL,	[DB16] [varchar](11) NULL,	[DB17] [varchar](11) NULL," & _
                "	[DB18] [varchar](11) NULL,	[DB19] [varchar](11) NULL,	[DB20] [varchar](11) NULL,	[DB21] [varchar](11) NULL," & _
                "	[DB22] [varchar](11) NULL,	[DB23] [varchar](11) NULL,	[DB24] [varchar](11) NULL,	[DB25] [varchar](11) NULL," & _
                "	[DB26] [varchar](11) NULL,	[DB27] [varchar](11) NULL,	[DB28] [varchar](11) NULL,	[DB29] [varchar](11) NULL," & _
                "	[DB30] [varchar](11) NULL,	[DB31] [varchar](11) NULL,	[CKH1] [bit] NOT NULL,	[CKH2] [bit] NOT NULL," & _
                "	[CKH3] [bit] NOT NULL,	[CKH4] [bit] NOT NULL,	[CKH5] [bit] NOT NULL,	[CKH6] [bit] NOT NULL," & _
                "	[CKH7] [bit] NOT NULL,	[CKH8] [bit] NOT NULL,	[CKH9] [bit] NOT NULL,	[CKH10] [bit] NOT NULL," & _
                "	[CKH11] [bit] NOT NULL,	[CKH12] [bit] NOT NULL,	[CKH13] [bit] NOT NULL,	[CKH14] [bit] NOT NULL," & _
                "	[CKH15] [bit] NOT NULL,	[CKH16] [bit] NOT NULL,	[CKH17] [bit] NOT NULL,	[CKH18] [bit] NOT NULL," & _
                "	[CKH19] [bit] NOT NULL,	[CKH20] [bit] NOT NULL,	[CKH21] [bit] NOT NULL,	[CKH22] [bit] NOT NULL," & _
                "	[CKH23] [bit] NOT NULL,	[CKH24] [bit] NOT NULL,	[CKH25] [bit] NOT NULL,	[CKH26] [bit] NOT NULL," & _
                "	[CKH27] [bit] NOT NULL,	[CKH28] [bit] NOT NULL,	[CKH29] [bit] NOT NULL,	[CKH30] [bit] NOT NULL," & _
                "	[CKH31] [bit] NOT NULL,	[CKOTDS1] [bit] NOT NULL,	[CKOTDS2] [bit] NOT NULL,	[CKOTDS3] [bit] NOT NULL," & _
                "	[CKOTDS4] [bit] NOT NULL,	[CKOTDS5] [bit] NOT NULL,	[CKOTDS6] [bit] NOT NULL,	[CKOTDS7] [bit] NOT NULL," & _
                "	[CKOTDS8] [bit] NOT NULL,	[CKOTDS9] [bit] NOT NULL,	[CKOTDS10] [bit] NOT NULL," & _
                "	[CKOTDS11] [bit] NOT NULL,	[CKOTDS12] [bit] NOT NULL,	[CKOTDS13] [bit] NOT NULL," & _
                "	[CKOTDS14] [bit] NOT NULL,	[CKOTDS15] [bit] NOT NULL,	[CKOTDS16] [bit] NOT NULL," & _
                "	[CKOTDS17] [bit] NOT NULL,	[CKOTDS18] [bit] NOT NULL,	[CKOTDS19] [bit] NOT NULL," & _
                "	[CKOTDS20] [bit] NOT NULL,	[CKOTDS21] [bit] NOT NULL,	[CKOTDS22] [bit] NOT NULL," & _
                "	[CKOTDS23] [bit] NOT NULL,	[CKOTDS24] [bit] NOT NULL,	[CKOTDS25] [bit] NOT NULL," & _
                "	[CKOTDS26] [bit] NOT NULL,	[CKOTDS27] [bit] NOT NULL,	[CKOTDS28] [bit] NOT NULL," & _
                "	[CKOTDS29] [bit] NOT NULL,	[CKOTDS30] [bit] NOT NULL,	[CKOTDS31] [bit] NOT NULL," & _
                "	[CKOTDB1] [bit] NOT NULL,	[CKOTDB2] [bit] NOT NULL,	[CKOTDB3] [bit] NOT NULL," & _
                "	[CKOTDB4] [bit] NOT NULL,	[CKOTDB5] [bit] NOT NULL,	[CKOTDB6] [bit] NOT NULL," & _
                "	[CKOTDB7] [bit] NOT NULL,	[CKOTDB8] [bit] NOT NULL,	[CKOTDB9] [bit] NOT NULL," & _
                "	[CKOTDB10] [bit] NOT NULL,	[CKOTDB11] [bit] NOT NULL,	[CKOTDB12] [bit] NOT NULL," & _
                "	[CKOTDB13] [bit] NOT NULL,	[CKOTDB14] [bit] NOT NULL,	[CKOTDB15] [bit] NOT NULL," & _
                "	[CKOTDB16] [bit] NOT NULL,	[CKOTDB17] [bit] NOT NULL,	[CKOTDB18] [bit] NOT NULL," & _
                "	[CKOTDB19] [bit] NOT NULL,	[CKOTDB20] [bit] NOT NULL,	[CKOTDB21] [bit] NOT NULL," & _
                "	[CKOTDB22] [bit] NOT NULL,	[CKOTDB23] [bit] NOT NULL,	[CKOTDB24] [bit] NOT NULL," & _
                "	[CKOTDB25] [bit] NOT NULL,	[CKOTDB26] [bit] NOT NULL,	[CKOTDB27] [bit] NOT NULL," & _
                "	[CKOTDB28] [bit] NOT NULL,	[CKOTDB29] [bit] NOT NULL,	[CKOTDB30] [bit] NOT NULL," & _
                "	[CKOTDB31] [bit] NOT NULL,	[SyncStatus] [varchar](1) NULL,	[ConfirmShift] [bit] NULL," & _
                "[ConfirmBy] [numeric](18, 0) NULL,[ConfirmDate] [datetime] NULL," & _
                " CONSTRAINT [PK_TAM_Work_request] PRIMARY KEY CLUSTERED  " & _
                " ( " & _
                " [ID_Work] ASC " & _
                " )  " & _
                ") ON [PRIMARY]"
                ' Every transactional block keeps the same call order: BeginTransaction, then set
                ' sqlStr, then cmdConnection, Transaction, ExecuteNonQuery and Commit. sqlStr is
                ' always set before cmdConnection is called.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' If the table already exists the CREATE throws, Rollback runs, and the existing
                ' table and its rows are left as they are.
                cExecute.Rollback()
            End Try

            ' Each ALTER gets a fresh connExecute and its own transaction, so a failure here does
            ' not undo the CREATE committed above.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' A bare numeric in SQL Server means numeric(18,0), the same type as the CMID and
                ' PersonID columns in the tables created here.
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

        If ckLase_UpdateinDataBase <= 299 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite key on PersonID and DateS allows at most one row per person per
                ' day. DateS is a date, so no time part can make two rows on the same day
                ' distinct. The table starts without TypeCost, which the 301 block adds.
                cmdsqlStr = " CREATE TABLE  [TAP_TranferCost] ( [PersonID] [numeric](18, 0) NOT NULL, " & _
                 "	[DateS] [date] NOT NULL, 	[CMID] [numeric](18, 0) NULL," & _
                 " CONSTRAINT [PK_TAP_TranferCost] PRIMARY KEY CLUSTERED  " & _
                 " (" & _
                 " [PersonID] ASC, " & _
                 " [DateS] ASC" & _
                 " )" & _
                 " ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
     
        ' Unlike the other blocks, the seven ALTERs and the UPDATE run with no transaction and
        ' no rollback. Each statement has its own Try, so one that fails, for example because
        ' its column already exists, is skipped and the later ALTERs still run.
        ' The error is discarded.
        If ckLase_UpdateinDataBase <= 300 Then
            ' addedCols collects a ",column=1" fragment for each flag actually added in this pass.
            ' Each append follows ExecuteNonQuery and is skipped when that call throws.
            Dim addedCols As String = ""
            Try
                cExecute = New connExecute("")
                cmdsqlStr = " Alter table  TAM_SETUPCompany  add ot_show_s bit null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
                addedCols &= ",ot_show_s=1"
            Catch ex As Exception
            End Try

            Try
                ' From here on, the connExecute created above is reused. Before each statement
                ' only sqlStr is replaced, and cmdTxt is called where the other blocks call
                ' cmdConnection.
                cExecute.sqlStr = " Alter table  TAM_SETUPCompany  add ot_show_e  bit null "
                cExecute.cmdTxt()
                cExecute.ExecuteNonQuery()
                addedCols &= ",ot_show_e=1"
            Catch ex As Exception
            End Try

            Try
                cExecute.sqlStr = " Alter table  TAM_SETUPCompany  add ot_show_b  bit null "
                cExecute.cmdTxt()
                cExecute.ExecuteNonQuery()
                addedCols &= ",ot_show_b=1"
            Catch ex As Exception
            End Try

            Try
                cExecute.sqlStr = " Alter table  TAM_SETUPCompany  add leave_show_full bit  null "
                cExecute.cmdTxt()
                cExecute.ExecuteNonQuery()
                addedCols &= ",leave_show_full=1"
            Catch ex As Exception
            End Try

            Try
                cExecute.sqlStr = " Alter table  TAM_SETUPCompany  add leave_show_rang  bit null "
                cExecute.cmdTxt()
                cExecute.ExecuteNonQuery()
                addedCols &= ",leave_show_rang=1"
            Catch ex As Exception
            End Try

            Try
                cExecute.sqlStr = " Alter table  TAM_SETUPCompany  add leave_show_half1  bit null "
                cExecute.cmdTxt()
                cExecute.ExecuteNonQuery()
                addedCols &= ",leave_show_half1=1"
            Catch ex As Exception
            End Try

            Try
                cExecute.sqlStr = " Alter table  TAM_SETUPCompany  add leave_show_half2  bit null "
                cExecute.cmdTxt()
                cExecute.ExecuteNonQuery()
                addedCols &= ",leave_show_half2=1"
            Catch ex As Exception
            End Try

            ' Worked case: if ot_show_s already existed and the other six were added, addedCols is
            ' ",ot_show_e=1,ot_show_b=1,...,leave_show_half2=1", and Substring(1) drops the
            ' leading comma. When no ALTER succeeded the string is empty and this guard skips the
            ' UPDATE, since Substring(1) on an empty string would throw.
            If addedCols <> "" Then
                Try
                    ' Only rows present at this moment get 1, and only in the flags added in this
                    ' pass; on a rerun stored values stay. The columns were added with no default,
                    ' so rows inserted later get NULL unless the insert sets them.
                    cExecute.sqlStr = " update TAM_SETUPCompany  set " & addedCols.Substring(1)
                    cExecute.cmdTxt()
                    cExecute.ExecuteNonQuery()

                Catch ex As Exception

                End Try
            End If
        End If


        If ckLase_UpdateinDataBase <= 301 Then

            ' This ALTER needs TAP_TranferCost to exist. For a database at 299 or below, the 299
            ' block earlier in this same method creates it before this point.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' OT6H and OT6B give TmpCostACC a sixth pair after OT1B/OT1H to OT5B/OT5H. OT6H is
                ' float while OT1H to OT5H were created as int, so code reading the H columns
                ' should not assume one type for all.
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
                ' The three ALTERs above discard their error without calling Rollback. This one
                ' calls Rollback when it fails.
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
    ''' Handles thresholds 295 to 297 and adds nullable columns only. Each column has its own
    ''' transaction and rolls back on failure, so one that already exists leaves the others
    ''' unaffected.
    ''' </summary>
    Public Sub Update2017_2()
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

        If ckLase_UpdateinDataBase <= 296 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAP_WorkPigeon and TmpCostACC both receive ACC_Pay and ACC_TotalTime as float,
                ' so the two tables carry the same pair. Existing rows get NULL in each new column
                ' because no default is given.
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add ACC_Pay  float null "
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
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add ACC_TotalTime  float null "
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
                ' TmpCostACC is created by the 292 block in Update2017_1. On a database at 292 or
                ' below that method must already have run, or these two ALTERs fail and are rolled
                ' back.
                cmdsqlStr = "ALTER TABLE  TmpCostACC  add ACC_Pay  float null "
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
                cmdsqlStr = "ALTER TABLE  TmpCostACC  add ACC_TotalTime  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        
        ' Both columns in this block are nullable and have no default, so existing rows in
        ' TAP_otnormal and TAP_tmppointReport read NULL until written.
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
                cExecute.Rollback()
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
                cExecute.Rollback()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Handles thresholds 292 to 294 and creates TmpCostACC, the table that Update2017_2 and
    ''' Update2017_3 later extend.
    ''' </summary>
    Public Sub Update2017_1()

        If ckLase_UpdateinDataBase <= 292 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TmpCostACC keys rows only by the identity TmpAcc, so several rows may share a
                ' PersonID and WorkD. Work_TimeS, Work_TimeE and Work_TimeTotal are varchar(6)
                ' text rather than time types. Every column other than TmpAcc is nullable.
                cmdsqlStr = " CREATE TABLE [dbo].[TmpCostACC](" & _
                    "[TmpAcc] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[PersonID] [numeric](18, 0) NULL," & _
                    "[WorkD] [datetime] NULL,[Group1] [numeric](18, 0) NULL,[Group2] [numeric](18, 0) NULL," & _
                    "[typeAcc] [int] NULL,[Work_TimeS] [varchar](6) NULL,[Work_TimeE] [varchar](6) NULL," & _
                    "[Work_TimeTotal] [varchar](6) NULL,[RateMoney] [float] NULL,[WorkB] [float] NULL," & _
                    "[WorkH] [int] NULL,[OT1B] [float] NULL,[OT1H] [int] NULL,[OT2B] [float] NULL," & _
                    "[OT2H] [int] NULL,[OT3B] [float] NULL,[OT3H] [int] NULL,[OT4B] [float] NULL," & _
                    "[OT4H] [int] NULL,[OT5B] [float] NULL,[OT5H] [int] NULL,[LeaveI] [float] NULL," & _
                    "	[LeaveD] [float] NULL,[Absent] [float] NULL,	[Late] [float] NULL,[Beforce] [float] NULL," & _
                    "[S1] [float] NULL,[S2] [float] NULL,[S3] [float] NULL,[InCom1] [float] NULL,[InCom2] [float] NULL," & _
                    " CONSTRAINT [PK_TmpCostACC] PRIMARY KEY CLUSTERED  ( [TmpAcc] ASC )) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close sits outside the Try, so it runs whether the CREATE committed or was rolled
            ' back. None of the later blocks call it.
            cExecute.Close()
        End If

        If ckLase_UpdateinDataBase <= 293 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' sum11 and sum12 are added in separate transactions, so either one can still be
                ' added when the other is already present.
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
                ' Nchow1 and Nchow2 follow the same pattern on TAM_Shift: each is its own
                ' varchar(50) column in its own transaction.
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

        If ckLase_UpdateinDataBase <= 294 Then
            ' Adds T1 to T6 one at a time. With i = 3 the statement reads "ALTER TABLE
            ' Tmp_TimeAudit add T3 [varchar] (6) NULL". If T3 already exists, only that
            ' transaction rolls back and T4 to T6 are still added.
            For i As Integer = 1 To 6
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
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

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' CkH is a nullable bit with no default, so existing rows in
                ' TAP_ObmevikShift_Approve hold NULL rather than 0 until something writes them.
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
