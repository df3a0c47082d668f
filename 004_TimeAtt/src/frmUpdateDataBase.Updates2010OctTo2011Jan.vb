' Applies incremental schema changes to the SQL Server database, grouped by the stored update
' level in ckLase_UpdateinDataBase. Each block runs only when that level is at or below its
' threshold, so a database already past a level skips that block. Every change is its own step: it
' builds a fresh connExecute, calls BeginTransaction, puts one CREATE TABLE or ALTER TABLE ... ADD
' statement into sqlStr, and then calls cmdConnection, Transaction, ExecuteNonQuery and Commit in
' that order. A failing step is rolled back in its Catch and swallowed, so later steps still run
' and the caller sees no error. The three methods share the cExecute and cmdsqlStr fields, and
' each step overwrites them.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TimeAtt.FormatConver
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Data
#End Region

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs two tiers. At level 141 or below it creates Tmp_Shift_Time1_48 and adds two bit columns
    ''' to TAP_DataTime; at level 142 or below it adds SB1 to SB4 to TAM_CutTime. The checks are
    ''' separate If blocks, so a level of 141 runs both tiers, 142 runs only the second, and 143
    ''' runs neither.
    ''' </summary>
    Sub Update2011_1()
        If ckLase_UpdateinDataBase <= 141 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite key on personid and Time_ allows one row per person for each Time_
                ' value, and each row holds the nullable integer columns D1 to D32. If the table
                ' already exists, the server rejects the CREATE and the Catch rolls this step
                ' back.
                cmdsqlStr = " CREATE TABLE [Tmp_Shift_Time1_48] ( " & _
"[personid] [numeric](18, 0) NOT NULL ," & _
"[Time_] [int] NOT NULL ," & _
"[D1] [int] NULL ," & _
"[D2] [int] NULL ," & _
"[D3] [int] NULL ," & _
"[D4] [int] NULL ," & _
"[D5] [int] NULL," & _
"[D6] [int] NULL," & _
"[D7] [int] NULL  ," & _
"[D8] [int] NULL ," & _
"[D9] [int] NULL  ," & _
"[D10] [int] NULL," & _
"[D11] [int] NULL  ," & _
"[D12] [int] NULL," & _
"[D13] [int] NULL  ," & _
"[D14] [int] NULL ," & _
"[D15] [int] NULL ," & _
"[D16] [int] NULL ," & _
"[D17] [int] NULL ," & _
"[D18] [int] NULL ," & _
"[D19] [int] NULL ," & _
"[D20] [int] NULL ," & _
"[D21] [int] NULL," & _
"[D22] [int] NULL  ," & _
"[D23] [int] NULL ," & _
"[D24] [int] NULL ," & _
"[D25] [int] NULL," & _
"[D26] [int] NULL  ," & _
"[D27] [int] NULL  ," & _
"[D28] [int] NULL ," & _
"[D29] [int] NULL ," & _
"[D30] [int] NULL ," & _
"[D31] [int] NULL ," & _
"[D32] [int] NULL  ," & _
"CONSTRAINT [PK_Tmp_Shift_Time1_48] PRIMARY KEY  CLUSTERED " & _
"(" & _
"[personid]," & _
"[Time_]" & _
")  ON [PRIMARY] " & _
") ON [PRIMARY]"

                cExecute.sqlStr = cmdsqlStr
                ' Every step in these methods assigns sqlStr first and then calls cmdConnection,
                ' Transaction and ExecuteNonQuery in this order, with Commit last.
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                ' The exception is neither logged nor rethrown. Rolling back here lets the next
                ' Try run, so one rejected statement, such as adding a column that already exists,
                ' does not stop the remaining changes.
                cExecute.Rollback()

            End Try
            Try
                ' A new connExecute is built for this column, so its success or failure is
                ' independent of the table creation above; every later step repeats this pattern.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Both bit columns are nullable and have no default, so existing TAP_DataTime rows
                ' get NULL in them.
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
        ' This is checked separately from the 141 block, so an update level of exactly 142 reaches
        ' only these four TAM_CutTime columns.
        If ckLase_UpdateinDataBase <= 142 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' SB1 to SB4 are each nullable varchar(100). Each one gets its own transaction, so
                ' if SB2 already exists, SB3 and SB4 are still attempted.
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
    ''' Runs two tiers. At level 139 or below it adds four columns to Tmp_Shift and creates Tmp_Sp1
    ''' and Tmp_Sp2; at level 140 or below it adds Sp1 to Sp4 to TAM_CutTime. For example, a level
    ''' of 140 skips the first tier and runs only the second.
    ''' </summary>
    Sub Update2010_12()
        If ckLase_UpdateinDataBase <= 139 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' HDay and HOT are float, while HDayC and HOTC below are integer; all four are
                ' nullable, so existing Tmp_Shift rows get NULL.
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
                ' The key on personid, Y, M and P allows one row per person for each Y, M and P
                ' combination, and a second row with the same four values is rejected. The vbTab
                ' characters only separate column definitions and the server reads them as
                ' whitespace.
                cmdsqlStr = "   CREATE TABLE [Tmp_Sp1] ( " & _
"[personid] [numeric](18, 0) NOT NULL ," & vbTab & _
"[Y] [int] NOT NULL ," & vbTab & _
"[M] [int] NOT NULL ," & vbTab & _
"[P] [int] NOT NULL ," & vbTab & _
"[Money_] [float] NULL ," & _
"[Note_] [varchar] (250)  NULL ," & _
"[CM] [varchar] (50)   NULL ," & _
"CONSTRAINT [PK_Tmp_Sp1] PRIMARY KEY  CLUSTERED " & _
"(" & _
"[personid]," & _
"[Y]," & _
"[M]," & _
" [P]" & _
")  ON [PRIMARY] ) ON [PRIMARY]"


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
                ' The columns and key match Tmp_Sp1 exactly; only the table and constraint names
                ' differ. Like every step, this one fails alone if the table already exists.
                cmdsqlStr = "   CREATE TABLE [Tmp_Sp2] ( " & _
"[personid] [numeric](18, 0) NOT NULL ," & vbTab & _
"[Y] [int] NOT NULL ," & vbTab & _
"[M] [int] NOT NULL ," & vbTab & _
"[P] [int] NOT NULL ," & vbTab & _
"[Money_] [float] NULL ," & _
"[Note_] [varchar] (250)  NULL ," & _
"[CM] [varchar] (50)   NULL ," & _
"CONSTRAINT [PK_Tmp_Sp2] PRIMARY KEY  CLUSTERED " & _
"(" & _
"[personid]," & _
"[Y]," & _
"[M]," & _
" [P]" & _
")  ON [PRIMARY] ) ON [PRIMARY]"


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If

        ' This is independent of the 139 block, so any level from 140 down runs it, including
        ' databases that already had the first tier.
        If ckLase_UpdateinDataBase <= 140 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Sp1 to Sp4 have the same nullable varchar(100) shape as the SB columns that
                ' Update2011_1 adds to this table.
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
    ''' Runs three tiers with thresholds 130, 131 and 132. Each If is independent, so a level of 131
    ''' runs the last two tiers and 132 runs only the last. The 130 tier adds three varchar(30)
    ''' columns to TMP_Service, the 131 tier adds HR_Approve to TAP_OTNormal, and the 132 tier
    ''' creates two configuration tables.
    ''' </summary>
    Sub Update2010_10()
        If ckLase_UpdateinDataBase <= 130 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' DedecPerCen, DedecPer1 and DedecPer2 are each nullable varchar(30), and each is
                ' added in its own transaction.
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
                ' HR_Approve is a nullable varchar(250), so existing TAP_OTNormal rows receive
                ' NULL.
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
                ' ID_Company is the only key column, so this table holds at most one row per
                ' company. That row carries the bit flags L1 to L20, Late_Count, Late_Minute and
                ' the four CK bit columns.
                cmdsqlStr = "  CREATE TABLE [TAP_Config_servicLeave] (" & vbTab & "[ID_Company] [numeric](18, 0) NOT NULL ," & vbTab & _
                "[L20] [bit] NULL ," & vbTab & "[L19] [bit] NULL ," & vbTab & "[L18] [bit] NULL ," & vbTab & _
                "[L17] [bit] NULL ," & vbTab & "[L16] [bit] NULL ," & vbTab & "[L15] [bit] NULL ," & vbTab & "[L14] [bit] NULL ," & vbTab & "[L13] [bit] NULL ," & vbTab & _
                "[L12] [bit] NULL ," & vbTab & "[L11] [bit] NULL ," & vbTab & "[L10] [bit] NULL ," & vbTab & "[L9] [bit] NULL ," & vbTab & "[L8] [bit] NULL ," & vbTab & _
                "[L7] [bit] NULL ," & vbTab & "[L6] [bit] NULL ," & vbTab & "[L5] [bit] NULL ," & vbTab & "[L4] [bit] NULL ," & vbTab & "[L3] [bit] NULL ," & vbTab & _
                "[L2] [bit] NULL ," & vbTab & "[L1] [bit] NULL ," & vbTab & "[Late_Count] [int] NULL ," & vbTab & "[Late_Minute] [int] NULL ," & vbTab & _
                "[CKLate] [bit] NULL ," & vbTab & "[CKHour] [bit] NULL ," & vbTab & "[CKShiftDay] [bit] NULL ," & vbTab & "[CKABs] [bit] NULL ," & _
                "CONSTRAINT [PK_TAP_Config_servicLeave] PRIMARY KEY  CLUSTERED " & vbTab & "([ID_Company])  ON [PRIMARY] " & ") ON [PRIMARY] "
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
                ' An XML literal holds the SQL, so it needs no quote escaping or line joining.
                ' Here &#9; is a tab, the same separator vbTab gives the other statements. ID_ is
                ' an identity and ID_Company has no unique constraint, so one company may have
                ' several rows, unlike in TAP_Config_servicLeave.
                Dim xCreate = <x>  CREATE TABLE [TAM_ConFigEditTimeWeb] ( [ID_]  [numeric](10, 0) IDENTITY (1, 1) NOT NULL ,&#9;[Date_LockProcess] [datetime] NULL ,&#9;[UserSave] [varchar] (50) COLLATE Thai_CI_AS NULL,[ID_Company] [numeric](18, 0) NULL ,CONSTRAINT [PK_TAM_ConFigEditTimeWeb] PRIMARY KEY  CLUSTERED  ([ID_])  ON [PRIMARY]  ) ON [PRIMARY] </x>

                ' Value returns the element's text with &#9; decoded to a tab, and that text is
                ' the SQL sent to the server.
                cmdsqlStr = xCreate.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
            ' Close runs only when the 132 tier runs, after its last step. It sits outside the
            ' Try, so it runs whether the CREATE above succeeded or was rolled back.
            cExecute.Close()
        End If

    End Sub


End Class
