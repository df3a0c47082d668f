' Applies step-by-step schema changes to the time-attendance SQL Server database by adding
' nullable columns to existing tables and creating new tables. Each step is guarded by a
' comparison of ckLase_UpdateinDataBase against a step number, and runs when the stored level is
' at or below that number. Every SQL statement runs on a fresh connExecute instance held in the
' shared field cExecute, with its text staged in the shared field cmdsqlStr, inside its own
' transaction that is committed on success or rolled back on any exception. Exceptions are
' swallowed, so a failing statement, for example one adding a column that already exists, never
' stops the statements after it. The three methods do not call one another, so the caller decides
' which of them run and in what order.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports ClosedXML
Imports ClosedXML.Excel
Partial Public Class frmUpdateDataBase
	Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Covers thresholds 47 through 54. A stored level of 46 runs every block here, while a level
    ''' of 51 skips the 47, 48 and 50 blocks and runs only those for 51, 52, 53 and 54.
    ''' </summary>
    Public Sub UpDate2008_09()
        ' The test is inclusive, so a database already at 47 still gets this block.
        If ckLase_UpdateinDataBase <= 47 Then
            Try
                ' Each statement gets a new connExecute, replacing whatever cExecute held from an
                ' earlier step or method.
                cExecute = New connExecute("")
                ' Every step in this file uses the same call order: BeginTransaction, set sqlStr,
                ' cmdConnection, Transaction, ExecuteNonQuery, Commit. A new step should copy that
                ' order, because it is the only order this code uses.
                cExecute.BeginTransaction()

                ' The column is nullable with no default, so SQL Server fills existing company
                ' rows with NULL.
                cmdsqlStr = " Alter table   TAM_SETUPCompany  add  CK_Late_Leave  bit  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is dropped after the rollback. A failed step gives the user no
                ' sign and leaves no record, and the method moves on to the next step.
                cExecute.Rollback()
            End Try
            ' Close sits after End Try, so it runs whether the step committed or rolled back.
            cExecute.Close()
            ' Each of the six columns gets its own connection and transaction. If j = 3 fails, the
            ' columns for 4, 5 and 6 are still attempted.
            For j = 1 To 6 Step 1
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()


                    ' CStr(j) builds the column name, so j = 2 yields Money_Food2NotINout. All six
                    ' are nullable float columns on TAP_DataTime.
                    cmdsqlStr = " Alter table   TAP_DataTime  add  Money_Food" & CStr(j) & "NotINout   float   NULL "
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
        ''Update 2009-11-27: เพิ่มคอลัมค์หมายเหตุ OT ลงตาราง TAP_OTNormal
        If ckLase_UpdateinDataBase <= 48 Then
            ' The four OT columns are added in separate transactions, so any one of them can be
            ' present without the others.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table   TAP_OTNormal add OT_Check   nvarchar(6)  Null "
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

                cmdsqlStr = " Alter table   TAP_OTNormal add OT_Use  nvarchar(6)  Null "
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

                cmdsqlStr = " Alter table   TAP_OTNormal add OT_Remain  nvarchar(6)  Null "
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

                cmdsqlStr = " Alter table   TAP_OTNormal add  OT_comment nvarchar(250) Null "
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

                ' NOTE_OT is the clustered primary key, so it cannot be NULL and each note text is
                ' stored once, up to 50 characters. Under the case-insensitive Thai_CI_AS
                ' collation, notes that differ only in letter case count as duplicates.
                cmdsqlStr = " CREATE TABLE [TAM_NOTEOT] ([NOTE_OT] [nvarchar] (50) COLLATE Thai_CI_AS NOT NULL ,CONSTRAINT [PK_TAM_NOTEOT] PRIMARY KEY  CLUSTERED  ([NOTE_OT] )  ON [PRIMARY]  ) ON [PRIMARY]"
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
        ' This block uses the same threshold of 48 as the one above, so both always run together
        ' as the level-48 changes.
        If ckLase_UpdateinDataBase <= 48 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ID_ is a plain int key rather than an identity, so every insert must supply it.
                ' The vbTab pieces in the concatenation only add whitespace to the SQL.
                cmdsqlStr = "  CREATE TABLE [TAM_ConFigWeB] ( [ID_] [int] NOT NULL ,[Date_LockEditOTWEB] [datetime] NOT NULL ," & _
                            vbTab & "CONSTRAINT [PK_TAM_ConFigWeB] PRIMARY KEY  CLUSTERED " & _
                            " " & vbTab & "([ID_])  ON [PRIMARY]" & _
                            "  ) ON [PRIMARY]"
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
        ' Adds the nvarchar(10) TShiftRam column to TAM_Shift for databases at level 50 or below.
        If ckLase_UpdateinDataBase <= 50 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table  TAM_Shift  add  TShiftRam   nvarchar(10)  Null"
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
        If ckLase_UpdateinDataBase <= 51 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The composite key (PersonID, Date_, Shift_) allows one row per person, day and
                ' single-character shift. A second record for the same shift on the same day would
                ' violate the key.
                cmdsqlStr = " CREATE TABLE [TAP_Unfinish_Work] (" & _
                            vbTab & "[PersonID] [numeric](18, 0) NOT NULL ," & _
                            "[Date_] [datetime] NOT NULL ," & _
                            "[Shift_] [nvarchar] (1) COLLATE Thai_CI_AS NOT NULL ,[Note_] [nvarchar] (150) COLLATE Thai_CI_AS NULL ," & _
                            "[Time_] [nvarchar] (10) COLLATE Thai_CI_AS NULL , [Type_] [bit] NULL ," & vbTab & "CONSTRAINT [PK_TAP_Unfinish_Work] PRIMARY KEY  CLUSTERED " & _
                            " ([PersonID],[Date_]," & _
                            vbTab & "[Shift_])  ON [PRIMARY]" & _
                            "  ) ON [PRIMARY]"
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

                cmdsqlStr = "  Alter table   TAP_DataTime  add  CK_RAM_Saturday  bit  Null "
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

                ' CK_RAM_Saturday_HperMonth is an int, unlike the bit flag above it, and both
                ' start as NULL on existing rows.
                cmdsqlStr = "  Alter table   TAP_DataTime  add  CK_RAM_Saturday_HperMonth  int  Null "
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
        If ckLase_UpdateinDataBase <= 52 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' OT_per_Month is a nullable float, so existing TAP_DataTime rows read NULL until
                ' they are written.
                cmdsqlStr = "  Alter table   TAP_DataTime  add OT_per_Month  float  Null "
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
        If ckLase_UpdateinDataBase <= 53 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ID_ is IDENTITY(1,1), so the server numbers rows 1, 2, 3 and so on, and inserts
                ' must leave it out unless identity insert is enabled.
                cmdsqlStr = "   CREATE TABLE [TAM_Productivity] (" & _
                            "[ID_] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "[IDGroup] [numeric](18, 0) NULL ," & _
                            "[USO_Name] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & "[Order_G] [int] NULL ," & _
                            "[Order_] [int] NULL ,[STDHR] [float] NULL , CONSTRAINT [PK_TAM_Productivity] PRIMARY KEY  CLUSTERED " & _
                            " " & _
                            vbTab & "([ID_])" & _
                            "  ON [PRIMARY] " & _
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

                ' Rows are keyed by year Y_, month M_ and ID_, allowing one row per ID_ per month,
                ' for example (2009, 7, 5). Every value column is a nullable float.
                cmdsqlStr = "  CREATE TABLE [TMP_rptProdupctivity] ( [Y_] [int] NOT NULL ,[M_] [int] NOT NULL ," & _
                    "[ID_] [numeric](18, 0) NOT NULL ,[UOSthisMonth] [float] NULL , [STDHR] [float] NULL ,[TargetHr] [float] NULL ," & _
                    "[HrPerHr] [float] NULL ,[OfnonProHr] [float] NULL ,[Work_pro_Non] [float] NULL , [ProRatatio] [float] NULL , [Everage] " & _
                    "[float] NULL ,CONSTRAINT [PK_TMP_rptProdupctivity] PRIMARY KEY  CLUSTERED  ([Y_],[M_]," & _
                    "[ID_])  ON [PRIMARY] ) ON [PRIMARY]"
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
        If ckLase_UpdateinDataBase <= 54 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The key (PersonID, Date_) allows one shutdown record per person per day.
                ' TypeShoutDown holds a single character and RateShoutDown a float, and both are
                ' nullable.
                cmdsqlStr = "    CREATE TABLE [TAP_Work_Shutdown] ([PersonID] [numeric](18, 0) NOT NULL ,[Date_] [datetime] NOT NULL ," & _
                            "[TypeShoutDown] [nvarchar] (1) COLLATE Thai_CI_AS NULL ,[RateShoutDown] [float] NULL ,[Note_] [nvarchar] " & _
                            "(50) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAP_Work_Shutdown] PRIMARY KEY  CLUSTERED  ([PersonID],[Date_])  " & _
                            "ON [PRIMARY] " & _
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
    End Sub
    ''' <summary>
    ''' Covers thresholds 44 and 45. A stored level of 44 runs both blocks, and a level of 45 runs
    ''' only the second.
    ''' </summary>
    Public Sub UpDate2008_08()
        If ckLase_UpdateinDataBase <= 44 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Adds the nullable bit flag CK_TotalOT6ALL to TAP_DataTime, following the same
                ' per-statement transaction pattern.
                cmdsqlStr = " Alter table   TAP_DataTime  add  CK_TotalOT6ALL  bit  Null "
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
        If ckLase_UpdateinDataBase <= 45 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Adds the nullable bit CkHR_AlertOT to TAM_SETUPCompany. Because it sits in its
                ' own transaction, it does not depend on the level-44 step succeeding.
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
        End If
    End Sub
    ''' <summary>
    ''' Covers thresholds 41 through 43. The blocks run in ascending order, so a stored level of 40
    ''' creates the holiday table first and the leave-note table last.
    ''' </summary>
    Public Sub UpDate2008_07()
        If ckLase_UpdateinDataBase <= 41 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()


                ' NHoliDat is the clustered primary key, so each name appears once, up to 50
                ' characters, compared case-insensitively under Thai_CI_AS.
                cmdsqlStr = " CREATE TABLE [TAM_HoliDayYear_Emp] ([NHoliDat] [nvarchar] (50) COLLATE Thai_CI_AS NOT NULL ," & _
                            "CONSTRAINT [PK_TAM_HoliDayYear_Emp] PRIMARY KEY  CLUSTERED  (" & _
                            "[NHoliDat])  ON [PRIMARY] ) ON [PRIMARY] "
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
        If ckLase_UpdateinDataBase <= 42 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()


                ' SQL keywords are not case-sensitive, so the lowercase alter table behaves like
                ' the other statements. The new Ck_webService column is a nullable bit.
                cmdsqlStr = "alter table  TAM_SETUPCompany  add  Ck_webService   Bit  NULL "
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
        ''Update 2009-07-25: Table เอาไว้บันทึก หมายเหตุการลา
        If ckLase_UpdateinDataBase <= 43 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ID_NOTELeav is IDENTITY(1,1) and assigned by the server. ID_Leave is nullable
                ' and has no foreign key declared, so the schema does not tie a note to an
                ' existing leave row.
                cmdsqlStr = " CREATE TABLE [TAM_Leave_Note] ([ID_NOTELeav] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "[ID_Leave] [numeric](18, 0) NULL ,[NOTE_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAM_Leave_Note] " & _
                            "PRIMARY KEY  CLUSTERED  ([ID_NOTELeav])  ON [PRIMARY]  ) ON [PRIMARY]"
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
