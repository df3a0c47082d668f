' Applies incremental schema changes (new tables and new nullable columns) to a SQL Server
' database, each group gated by comparing ckLase_UpdateinDataBase with a fixed level, so a
' database whose recorded level is at or below that number runs the group. Every DDL statement
' runs alone: a new connExecute is assigned to the shared cExecute field, the text is passed
' through the shared cmdsqlStr field, and the same call sequence ends in Commit. Any exception is
' caught, rolled back and discarded, so a statement that fails, for example because its table or
' column already exists, does not stop the statements after it.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient.SqlDataAdapter
Imports System.Management
Imports System.Security.Cryptography
Imports System.Math
Imports System.Data.DataTableExtensions
Imports ClosedXML.Excel


Imports System.Drawing.Printing
Imports Janus.Windows.GridEX
Imports System.Runtime.InteropServices
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Holds two gated groups. With a recorded level of 141 both groups run, with 142 only the
    ''' TAM_CutTime group runs, and with 143 or above nothing runs.
    ''' </summary>
    Public Sub Update2011_1()
        If ckLase_UpdateinDataBase <= 141 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' One row per personid and Time_ pair, enforced by the clustered primary key, with
                ' 32 nullable int columns D1 to D32. If the table already exists, SQL Server
                ' rejects the CREATE and the Catch below rolls it back.
                cmdsqlStr = " CREATE TABLE [Tmp_Shift_Time1_48] ( [personid] [numeric](18, 0) NOT NULL " & _
        ",[Time_] [int] NOT NULL " & _
        ",[D1] [int] NULL " & _
        ",[D2] [int] NULL " & _
        ",[D3] [int] NULL " & _
        ",[D4] [int] NULL " & _
        ",[D5] [int] NULL" & _
        ",[D6] [int] NULL" & _
        ",[D7] [int] NULL  " & _
        ",[D8] [int] NULL " & _
        ",[D9] [int] NULL  " & _
        ",[D10] [int] NULL" & _
        ",[D11] [int] NULL  " & _
        ",[D12] [int] NULL" & _
        ",[D13] [int] NULL  " & _
        ",[D14] [int] NULL " & _
        ",[D15] [int] NULL " & _
        ",[D16] [int] NULL " & _
        ",[D17] [int] NULL " & _
        ",[D18] [int] NULL " & _
        ",[D19] [int] NULL " & _
        ",[D20] [int] NULL " & _
        ",[D21] [int] NULL" & _
        ",[D22] [int] NULL  " & _
        ",[D23] [int] NULL " & _
        ",[D24] [int] NULL " & _
        ",[D25] [int] NULL" & _
        ",[D26] [int] NULL  " & _
        ",[D27] [int] NULL  " & _
        ",[D28] [int] NULL " & _
        ",[D29] [int] NULL " & _
        ",[D30] [int] NULL " & _
        ",[D31] [int] NULL " & _
        ",[D32] [int] NULL  " & _
        ",CONSTRAINT [PK_Tmp_Shift_Time1_48] PRIMARY KEY  CLUSTERED " & _
        "([personid],[Time_])  ON [PRIMARY] " & _
        ") ON [PRIMARY]"
                ' The same call order is kept in every step: construct, BeginTransaction, set
                ' sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit. sqlStr must be
                ' assigned before ExecuteNonQuery, or the previous step's text would be used.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' The exception is neither logged nor rethrown, so failures here are silent and
                ' the next Try block still runs.
                cExecute.Rollback()
            End Try

            ' Each step builds its own connExecute and commits separately, so a failing statement
            ' rolls back only itself and never undoes the column or table committed by an earlier
            ' step.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The new bit column is nullable and has no default, so rows that already exist
                ' get NULL. Code that reads it must handle NULL as well as 0 and 1.
                cmdsqlStr = "ALTER TABLE  TAP_DataTime add  ck_NocutLateTime  [bit] NULL"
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
                cmdsqlStr = "ALTER TABLE  TAP_DataTime add  ck_NocutEarlyTime  [bit] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try


        End If

        ' Runs for levels up to 142. A database at 141 reaches this group straight after the one
        ' above, in the same call.
        If ckLase_UpdateinDataBase <= 142 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' SB1 to SB4 are added by four separate statements rather than one ALTER, so if
                ' one of them already exists the others are still added.
                cmdsqlStr = "ALTER TABLE  TAM_CutTime add  SB1  [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_CutTime add  SB2  [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_CutTime add  SB3  [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_CutTime add  SB4  [varchar] (100) NULL"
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
    ''' Holds two gated groups. At level 139 both run, at 140 only the TAM_CutTime Sp columns are
    ''' added, and at 141 or above nothing runs.
    ''' </summary>
    Public Sub Update2010_12()
        If ckLase_UpdateinDataBase <= 139 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' HDay and HOT are added as float and HDayC and HOTC as integer, all nullable, so
                ' existing Tmp_Shift rows hold NULL in all four.
                cmdsqlStr = "ALTER TABLE  Tmp_Shift add  HDay  [float] NULL"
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
                cmdsqlStr = "ALTER TABLE  Tmp_Shift add  HOT  [float] NULL"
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
                cmdsqlStr = "ALTER TABLE  Tmp_Shift add  HDayC  [integer] NULL"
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
                cmdsqlStr = "ALTER TABLE  Tmp_Shift add  HOTC  [integer] NULL"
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
                ' The composite key allows one row per personid, Y, M and P combination. An insert
                ' that repeats all four values fails with a primary key violation. The embedded
                ' tab characters are only whitespace to SQL Server.
                cmdsqlStr = "   CREATE TABLE [Tmp_Sp1] ( [personid] [numeric](18, 0) NOT NULL" & _
        " ," & vbTab & "[Y] [int] NOT NULL" & _
        " ," & vbTab & "[M] [int] NOT NULL" & _
        " ," & vbTab & "[P] [int] NOT NULL" & _
        " ," & vbTab & "[Money_] [float] NULL" & _
        " ,[Note_] [varchar] (250)  NULL" & _
        " ,[CM] [varchar] (50)   NULL" & _
        " ,CONSTRAINT [PK_Tmp_Sp1] PRIMARY KEY  CLUSTERED " & _
        "([personid],[Y],[M], [P])  ON [PRIMARY] " & _
        ") ON [PRIMARY]"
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
                ' Same layout as Tmp_Sp1. The constraint gets its own name, PK_Tmp_Sp2, because
                ' constraint names must be unique within a schema. Reusing PK_Tmp_Sp1 would make
                ' this CREATE fail.
                cmdsqlStr = "   CREATE TABLE [Tmp_Sp2] ( [personid] [numeric](18, 0) NOT NULL" & _
        " ," & vbTab & "[Y] [int] NOT NULL" & _
        " ," & vbTab & "[M] [int] NOT NULL" & _
        " ," & vbTab & "[P] [int] NOT NULL" & _
        " ," & vbTab & "[Money_] [float] NULL" & _
        " ,[Note_] [varchar] (250)  NULL" & _
        " ,[CM] [varchar] (50)   NULL" & _
        " ,CONSTRAINT [PK_Tmp_Sp2] PRIMARY KEY  CLUSTERED " & _
        "([personid],[Y],[M], [P])  ON [PRIMARY] " & _
        ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try


        End If

        ' Runs for levels up to 140, independent of the group above. A database at 139 gets both
        ' the new tables and these columns in one call.
        If ckLase_UpdateinDataBase <= 140 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Sp1 to Sp4 are nullable varchar(100), each added in its own transaction, so
                ' existing TAM_CutTime rows hold NULL until written.
                cmdsqlStr = "ALTER TABLE  TAM_CutTime add  Sp1  [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_CutTime add  Sp2  [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_CutTime add  Sp3  [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_CutTime add  Sp4  [varchar] (100) NULL"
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
    ''' Three gated groups at levels 130, 131 and 132. For example, a database at 131 skips the
    ''' TMP_Service columns but adds HR_Approve and creates both configuration tables.
    ''' </summary>
    Public Sub Update2010_10()
        If ckLase_UpdateinDataBase <= 130 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The three TMP_Service columns are nullable varchar(30), so any numeric value
                ' stored in them is kept as text.
                cmdsqlStr = "ALTER TABLE  TMP_Service add  DedecPerCen  [varchar] (30) Null"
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
                cmdsqlStr = "ALTER TABLE  TMP_Service add  DedecPer1  [varchar] (30) Null"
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
                cmdsqlStr = "ALTER TABLE  TMP_Service add  DedecPer2  [varchar] (30) Null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try




        End If

        If ckLase_UpdateinDataBase <= 131 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Nullable varchar(250), applied only when the recorded level is at most 131.
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal add  HR_Approve  [varchar] (250) Null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 132 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The primary key on ID_Company allows at most one row per company. The twenty bit
                ' columns are declared from L20 down to L1, followed by two int counters and four
                ' more bit columns, all nullable.
                cmdsqlStr = "  CREATE TABLE [TAP_Config_servicLeave] (" & _
        vbTab & "[ID_Company] [numeric](18, 0) NOT NULL ," & _
        vbTab & "[L20] [bit] NULL ," & _
        vbTab & "[L19] [bit] NULL ," & _
        vbTab & "[L18] [bit] NULL ," & _
        vbTab & "[L17] [bit] NULL ," & _
        vbTab & "[L16] [bit] NULL ," & _
        vbTab & "[L15] [bit] NULL ," & _
        vbTab & "[L14] [bit] NULL ," & _
        vbTab & "[L13] [bit] NULL ," & _
        vbTab & "[L12] [bit] NULL ," & _
        vbTab & "[L11] [bit] NULL ," & _
        vbTab & "[L10] [bit] NULL ," & _
        vbTab & "[L9] [bit] NULL ," & _
        vbTab & "[L8] [bit] NULL ," & _
        vbTab & "[L7] [bit] NULL ," & _
        vbTab & "[L6] [bit] NULL ," & _
        vbTab & "[L5] [bit] NULL ," & _
        vbTab & "[L4] [bit] NULL ," & _
        vbTab & "[L3] [bit] NULL ," & _
        vbTab & "[L2] [bit] NULL ," & _
        vbTab & "[L1] [bit] NULL ," & _
        vbTab & "[Late_Count] [int] NULL ," & _
        vbTab & "[Late_Minute] [int] NULL ," & _
        vbTab & "[CKLate] [bit] NULL ," & _
        vbTab & "[CKHour] [bit] NULL ," & _
        vbTab & "[CKShiftDay] [bit] NULL ," & _
        vbTab & "[CKABs] [bit] NULL ," & _
        "CONSTRAINT [PK_TAP_Config_servicLeave] PRIMARY KEY  CLUSTERED " & _
        vbTab & "(" & _
        "[ID_Company]" & _
        ")  ON [PRIMARY] " & _
        ") ON [PRIMARY] "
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

                ' The CREATE text is added to an XElement as a text node and read back through
                ' Value below. Because it is plain text, the string comes back unchanged.
                Dim sqlElement As XElement = <x></x>
                ' ID_ is an identity column seeded at 1 with step 1, so inserts must not supply
                ' it. UserSave carries an explicit Thai_CI_AS collation rather than the database
                ' default.
                sqlElement.Add("  CREATE TABLE [TAM_ConFigEditTimeWeb] ( [ID_]  [numeric](10, 0) IDENTITY (1, 1) NOT NULL " & _
                        "," & vbTab & "[Date_LockProcess] [datetime] NULL " & _
                        "," & vbTab & "[UserSave] [varchar] (50) COLLATE Thai_CI_AS NULL,[ID_Company] [numeric](18, 0) NULL " & _
                        ",CONSTRAINT [PK_TAM_ConFigEditTimeWeb] PRIMARY KEY  CLUSTERED " & _
                        " (" & _
                        "[ID_]" & _
                        ")  ON [PRIMARY]  " & _
                        ") ON [PRIMARY] ")
                ' Value returns the concatenated text content of the element, which here is just
                ' the single string added above.
                cmdsqlStr = sqlElement.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Closes the connExecute left from the last step. It sits inside the level 132 block,
            ' so it runs only when that block runs.
            cExecute.Close()

        End If


    End Sub
End Class
