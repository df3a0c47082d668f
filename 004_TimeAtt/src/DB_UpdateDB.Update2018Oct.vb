' Applies a cumulative series of SQL Server schema changes to the time-attendance database: it
' adds columns, changes column types and creates one report table. Each group of changes runs only
' when the stored update number in Module_Telrovik.ckLase_UpdateinDataBase is at or below that
' group's threshold. The thresholds run from 353 to 359 and are tested by separate If blocks, so a
' database with a low number runs every later group in order. Every step builds its own
' connExecute, puts its statement into sqlStr, prepares the command and executes it, and most
' steps also begin and commit a transaction. Each step has its own Try, so an exception inside it
' leads to Rollback and the method moves on to the next step.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Office.Interop

Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its inputs are the shared update number and the
    ''' database reached through connExecute, and the method only changes that database's schema.
    ''' </summary>
    Public Sub Update2018_10()
        ' A value of 353 or less runs this block. The later checks are independent Ifs, not
        ' ElseIf, so a database at 353 also runs the 354 to 359 blocks. A database at 356 skips
        ' the first three blocks and starts at the 356 block.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 353 Then
            Try
                ' Each step assigns a new connExecute, built with an empty string, to the
                ' class-level cExecute. That way the Catch below works on this step's object
                ' rather than the previous one.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  PNT_Bus  add  EmpCar  float Null"
                cExecute.sqlStr = cmdsqlStr
                ' Every transactional step in this method keeps the same sequence:
                ' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then
                ' Commit.
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' This Catch is reached, for example, when PNT_Bus already has EmpCar from an
                ' earlier run and the ALTER fails. The step is rolled back and execution continues
                ' with the next Try, so rerunning the method on an updated schema does not stop
                ' it.
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  PNT_Bus  add  NoCar  float Null"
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
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceTotal  add  NoCar_1  float Null"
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
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceTotal  add  Company_Bus  nvarchar(250)  Null "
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
                ' Company_Bus gets the same nvarchar(250) type here, in tmp_ShuttleServiceTotal
                ' and in the new tmp_ShuttleServiceReport table, so values can be copied between
                ' them without truncation.
                cmdsqlStr = "ALTER TABLE  PNT_Bus  add  Company_Bus  nvarchar(250)  Null "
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
                ' The clustered primary key spans IDCompany, Date_, Bus_No and GroupTime. Only one
                ' row may exist per company, date, bus and time group. Two rows for company 1, the
                ' same date, bus "A" and group "07:00" would violate the key, while changing any
                ' one of the four values makes a distinct row. If the table already exists, CREATE
                ' TABLE fails and this step's Catch handles it.
                cmdsqlStr = " CREATE TABLE [dbo].[tmp_ShuttleServiceReport](" & _
                    vbTab & "[IDCompany] [numeric](18, 0) NOT NULL, " & _
                    vbTab & "[Date_] [datetime] NOT NULL," & _
                    vbTab & "[Bus_No] [nvarchar](50) NOT NULL," & _
                    vbTab & "[GroupTime] [nvarchar](20) NOT NULL," & _
                    vbTab & "[TotalCount] [int] NULL," & _
                    vbTab & "[TotalBus] [int] NULL," & _
                    vbTab & "[Company_Bus] [nvarchar](250) NULL," & _
                    " CONSTRAINT [PK_tmp_ShuttleServiceReport] PRIMARY KEY CLUSTERED " & _
                    " ([IDCompany] ASC," & _
                    vbTab & "[Date_] ASC," & _
                    vbTab & "[Bus_No] ASC," & _
                    vbTab & "[GroupTime] ASC" & _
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
        ' Databases at 354 or below run these four steps. They add a second car count and two
        ' person counts to tmp_ShuttleServiceTotal, plus Ptype to tmp_ShuttleService.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 354 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceTotal  add  NoCar_2  float Null"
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
                ' This step calls no BeginTransaction, Transaction or Commit. The statement runs
                ' directly after cmdConnection, and the Catch still calls Rollback as the other
                ' steps do.
                cmdsqlStr = "ALTER TABLE tmp_ShuttleService Add  Ptype [nvarchar](20) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceTotal  add  Count_Person1  int  Null"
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
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceTotal  add  Count_Person2  int  Null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        ' The 355 block changes one column type and adds six nullable columns. Only the first step
        ' is wrapped in a transaction; the others run without BeginTransaction or Commit.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 355 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ALTER COLUMN converts the existing CaseZalneTor values to varchar(250). If any
                ' stored value cannot be converted, SQL Server rejects the statement and this
                ' step's Catch handles it, leaving the column as it was.
                cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  ALTER COLUMN  CaseZalneTor varchar(250) null "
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
                ' Absent_Percent, Ckinout_Percent and Behave_100Percent are created as nvarchar.
                ' Code reading them gets text, not numbers, and must convert any values it
                ' calculates with.
                cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave  Add  Absent_Percent [nvarchar](250) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave  Add  Ckinout_Percent [nvarchar](250) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave  Add  Behave_100Percent [nvarchar](50) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                ' CkService is a nullable bit, so existing rows in TAM_StatusInout start with NULL
                ' rather than 0 or 1. Readers must treat NULL as a third state.
                cmdsqlStr = "ALTER TABLE  TAM_StatusInout  Add  CkService  bit NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleService  Add  Timeout [nvarchar](50) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' The 356 block adds Behave_100Percent to TAM_SetDiligent with the same nvarchar(50) type
        ' used for TAP_Config_servicLeave in the 355 block. It also adds further float car counts
        ' to PNT_Bus and tmp_ShuttleServiceTotal.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 356 Then
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  Add  Behave_100Percent [nvarchar](50) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' NoCar2 sits beside the NoCar column added in the 353 block. Both are nullable
                ' floats, so rows that existed before this update hold NULL in each.
                cmdsqlStr = "ALTER TABLE  PNT_Bus  add  NoCar2  float Null"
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
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceTotal  add  FixNoCar  float Null"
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
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceTotal  add  FixNoCar2  float Null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' These two ALTERs only succeed once tmp_ShuttleServiceReport exists, which the CREATE
        ' TABLE in the 353 block provides. That is why this block must stay after it.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 357 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Note_ and Date_Txt are nullable, so existing report rows are kept. They are not
                ' part of the primary key, so duplicates of them are allowed.
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceReport  add  Note_  [nvarchar](50) NULL"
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
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceReport  add  Date_Txt  [nvarchar](20) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If Module_Telrovik.ckLase_UpdateinDataBase <= 358 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Mobile_ and TypeNote in tmp_ShuttleService are converted to varchar of 100 and
                ' 250 characters. Existing text that cannot be converted makes the statement fail
                ' and roll back, and the other step still runs.
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleService  ALTER COLUMN  Mobile_ varchar(100) null "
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
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleService  ALTER COLUMN  TypeNote varchar(250) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' 359 is the last threshold in this method. A database whose stored number is above 359
        ' runs none of these steps.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 359 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Bus_Workday is a nullable float in tmp_ShuttleServiceTotal. Rows already in the
                ' table get NULL until code writes a value.
                cmdsqlStr = "ALTER TABLE  tmp_ShuttleServiceTotal  add   Bus_Workday   float  Null "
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
