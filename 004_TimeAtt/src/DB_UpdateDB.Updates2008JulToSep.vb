' Brings a SQL Server time-attendance schema up to a newer level by adding nullable columns and
' creating tables, with each change gated on the last update number held in
' ckLase_UpdateinDataBase. The three routines cover consecutive ranges of that number: 41 to 43,
' 44 to 45 and 47 to 54. Within a routine, every block whose threshold is at or above the stored
' value runs, so a database at 42 gets the blocks for 42 and 43 here and every block in the later
' routines they are called for. Each statement runs through the same connExecute sequence in its
' own transaction, reusing the class-level cExecute, cmdsqlStr and j. A failing statement is
' rolled back and the run moves on, so repeating it over an updated schema leaves existing columns
' and tables as they are.
Option Explicit On
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Applies the changes for update numbers 47 through 54, in ascending order, so
    ''' earlier-numbered changes always precede later ones in the same run.
    ''' </summary>
    Sub UpDate2008_09()


        ' The test is "at most", not "equal". A database recorded at 47 runs this block and every
        ' later one in this routine, while one at 49 skips the blocks for 47 and 48.
        If ckLase_UpdateinDataBase <= 47 Then
            Try
                ' The steps run in a fixed order: a fresh connection object, a begun transaction,
                ' the SQL text, the command wired to the connection, then to the transaction,
                ' execution, and commit. Every block in this file repeats this order.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Alter table   TAM_SETUPCompany  add  CK_Late_Leave  bit  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is not rethrown. A statement that fails, for example because the
                ' column already exists from an earlier run, is rolled back and the method
                ' continues with the next change.
                cExecute.Rollback()
            End Try
            ' Close sits after the Try, so the connection is closed whether the statement
            ' committed or was rolled back.
            cExecute.Close()


            ' Loops j from 1 to 6. The column name is built from j, giving Money_Food1NotINout
            ' through Money_Food6NotINout, each added in its own transaction so one failure does
            ' not stop the rest.
            j = 1
            While j <= 6
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " Alter table   TAP_DataTime  add  Money_Food" & j & "NotINout   float   NULL "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
                j = j + 1
            End While
        End If
        ' Update 48 is split across this block and the next one. Both have the same threshold, so
        ' both run for any stored value of 48 or below.
        If ckLase_UpdateinDataBase <= 48 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' All new columns are declared NULL, so existing rows simply receive NULL and the
                ' ALTER succeeds on a populated table without a default value.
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
                ' The single-column primary key means each note text can be stored only once.
                ' Thai_CI_AS compares text case-insensitively and accent-sensitively.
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

        If ckLase_UpdateinDataBase <= 48 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_ is the only key column and is not an identity, so the program must supply
                ' its value for each row.
                cmdsqlStr = "  CREATE TABLE [TAM_ConFigWeB] ( [ID_] [int] NOT NULL ,[Date_LockEditOTWEB] [datetime] NOT NULL ,	CONSTRAINT [PK_TAM_ConFigWeB] PRIMARY KEY  CLUSTERED  	([ID_])  ON [PRIMARY]  ) ON [PRIMARY]"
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
        ' No block is gated at 49, so a database recorded at 49 starts here.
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
                ' The composite key (PersonID, Date_, Shift_) allows at most one row per person,
                ' date and shift. Shift_ holds a single character.
                cmdsqlStr = " CREATE TABLE [TAP_Unfinish_Work] (	[PersonID] [numeric](18, 0) NOT NULL ,[Date_] [datetime] NOT NULL ,[Shift_] [nvarchar] (1) COLLATE Thai_CI_AS NOT NULL ,[Note_] [nvarchar] (150) COLLATE Thai_CI_AS NULL ,[Time_] [nvarchar] (10) COLLATE Thai_CI_AS NULL , [Type_] [bit] NULL ,	CONSTRAINT [PK_TAP_Unfinish_Work] PRIMARY KEY  CLUSTERED  ([PersonID],[Date_],	[Shift_])  ON [PRIMARY]  ) ON [PRIMARY]"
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
                ' This column and the next are added under the same threshold. They run one after
                ' the other as separate transactions, so either can succeed without the other.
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
        ' A database at 52 or below gets the monthly OT column on TAP_DataTime.
        If ckLase_UpdateinDataBase <= 52 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' ID_ is an identity seeded at 1 with step 1, so the database assigns it on insert
                ' and inserts must leave it out.
                cmdsqlStr = "   CREATE TABLE [TAM_Productivity] ([ID_] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ,[IDGroup] [numeric](18, 0) NULL ,[USO_Name] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,	[Order_G] [int] NULL ,[Order_] [int] NULL ,[STDHR] [float] NULL , CONSTRAINT [PK_TAM_Productivity] PRIMARY KEY  CLUSTERED  	([ID_])  ON [PRIMARY] ) ON [PRIMARY]"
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
                ' Keyed on (Y_, M_, ID_), this table holds at most one row per year, month and
                ' ID_.
                cmdsqlStr = "  CREATE TABLE [TMP_rptProdupctivity] ( [Y_] [int] NOT NULL ,[M_] [int] NOT NULL ,[ID_] [numeric](18, 0) NOT NULL ,[UOSthisMonth] [float] NULL , [STDHR] [float] NULL ,[TargetHr] [float] NULL ,[HrPerHr] [float] NULL ,[OfnonProHr] [float] NULL ,[Work_pro_Non] [float] NULL , [ProRatatio] [float] NULL , [Everage] [float] NULL ,CONSTRAINT [PK_TMP_rptProdupctivity] PRIMARY KEY  CLUSTERED  ([Y_],[M_],[ID_])  ON [PRIMARY] ) ON [PRIMARY]"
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
                ' The key (PersonID, Date_) limits this table to one row per person per date.
                cmdsqlStr = "    CREATE TABLE [TAP_Work_Shutdown] ([PersonID] [numeric](18, 0) NOT NULL ,[Date_] [datetime] NOT NULL ,[TypeShoutDown] [nvarchar] (1) COLLATE Thai_CI_AS NULL ,[RateShoutDown] [float] NULL ,[Note_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAP_Work_Shutdown] PRIMARY KEY  CLUSTERED  ([PersonID],[Date_])  ON [PRIMARY] ) ON [PRIMARY] "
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
    ''' Covers update numbers 44 and 45. No block here handles 46, so after this routine the next
    ''' gated change is the one for 47.
    ''' </summary>
    Sub UpDate2008_08()
        ' A database at 44 or below gets the CK_TotalOT6ALL flag column.
        If ckLase_UpdateinDataBase <= 44 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
        ' Runs for stored values up to 45. That includes databases that already ran the block for
        ' 44 in an earlier pass.
        If ckLase_UpdateinDataBase <= 45 Then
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

        End If
    End Sub
    ''' <summary>
    ''' Covers update numbers 41 to 43, with one schema change per number.
    ''' </summary>
    Sub UpDate2008_07()
        If ckLase_UpdateinDataBase <= 41 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The one-column key allows each NHoliDat value to appear at most once.
                cmdsqlStr = " CREATE TABLE [TAM_HoliDayYear_Emp] ([NHoliDat] [nvarchar] (50) COLLATE Thai_CI_AS NOT NULL ,CONSTRAINT [PK_TAM_HoliDayYear_Emp] PRIMARY KEY  CLUSTERED  ([NHoliDat])  ON [PRIMARY] ) ON [PRIMARY] "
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
                ' This adds a nullable bit flag to TAM_SETUPCompany, so existing rows read NULL
                ' until they are set.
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
        If ckLase_UpdateinDataBase <= 43 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_NOTELeav is an identity key seeded at 1. ID_Leave is nullable and has no
                ' constraint declared here, so this table does not enforce any link to a leave
                ' record.
                cmdsqlStr = " CREATE TABLE [TAM_Leave_Note] ([ID_NOTELeav] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ,[ID_Leave] [numeric](18, 0) NULL ,[NOTE_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAM_Leave_Note] PRIMARY KEY  CLUSTERED  ([ID_NOTELeav])  ON [PRIMARY]  ) ON [PRIMARY]"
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
