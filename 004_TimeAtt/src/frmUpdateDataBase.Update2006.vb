' Brings an existing time-attendance database up to a later schema by running a fixed list of DDL
' statements, each in its own guarded block, through a connExecute helper. Each block builds a new
' connExecute, opens a transaction, sets the SQL text, executes it and commits. Any exception
' rolls that block back and the method moves on, so one failing statement does not stop the ones
' after it. The shared adoConn value chooses between two SQL dialects where the syntax differs.
' Because failures are swallowed, rerunning on a database that is already updated is tolerated:
' statements that add existing columns or tables fail and are rolled back.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the steps strictly top to bottom and returns nothing. The caller gets no indication of
    ''' which statements succeeded, because every exception raised inside a Try block is caught and
    ''' discarded.
    ''' </summary>
    Public Sub Update2006()
        Try
            ' A new connExecute is created for each statement and closed after its Try block, so
            ' no transaction spans two statements. cExecute and cmdsqlStr are reused and
            ' overwritten by every block.
            cExecute = New connExecute("")
            ' Every block repeats the same call order: BeginTransaction, set sqlStr,
            ' cmdConnection, Transaction, ExecuteNonQuery, Commit. A new step should follow this
            ' order exactly.
            cExecute.BeginTransaction()
            ' Adding a nullable column leaves existing TAP_OTAuto rows in place with NULL in the
            ' new column. On a second run the column already exists, so the ALTER raises and the
            ' Catch rolls the block back.
            cmdsqlStr = " ALTER TABLE  TAP_OTAuto  Add CK_OTAutoBeforec  bit  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Rollback undoes only this block's transaction. The exception is dropped without
            ' being logged or reported, so a failed step is silent.
            cExecute.Rollback()
        End Try
        ' Close sits after End Try, so it runs on both the commit path and the rollback path
        ' before the next block replaces cExecute.
        cExecute.Close()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_OTAuto  Add CK_OTAutoHorHD  bit  Null "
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
            cmdsqlStr = " ALTER TABLE  TAP_OTAuto  Add OTAutoBeforecMinute    integer Null "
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
            ' Tmp_Shift is dropped first so that the CREATE below builds it with the new layout,
            ' and any rows it held are lost. If the table does not exist, the drop fails and is
            ' rolled back, and the CREATE still runs in its own block.
            cmdsqlStr = " Drop Table Tmp_Shift  "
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
            ' An adoConn of 1 selects the bracketed dialect with IDENTITY and Thai_CI_AS
            ' collation. Any other value falls to the Else branch, which uses DBA-owned names and
            ' DEFAULT autoincrement.
            If adoConn = 1 Then
                ' The table has 96 columns: the identity key, PersonID and OrderShift, then 31
                ' numbered columns in each of three groups. D1 to D31 are 3-character text, H1 to
                ' H31 are bit, and OT1 to OT31 are int. Any change to a group or a width must also
                ' be made in the Else branch.
                cmdsqlStr = "  CREATE TABLE [Tmp_Shift] ( [ID_TmpShift] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
vbTab & "[PersonID] [numeric](18, 0) NULL," & _
vbTab & "[OrderShift] [nvarchar] (1) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D1] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D2] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D3] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D4] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D5] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D6] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D7] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D8] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D9] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D10] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D11] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D12] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D13] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D14] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D15] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D16] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D17] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D18] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D19] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D20] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D21] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D22] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D23] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D24] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D25] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D26] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D27] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D28] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D29] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D30] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[D31] [nvarchar] (3) COLLATE Thai_CI_AS NULL ," & _
vbTab & "[H1] [bit] NULL ," & _
vbTab & "[H2] [bit] NULL ," & _
"[H3] [bit] NULL ," & _
vbTab & "[H4] [bit] NULL ," & _
vbTab & "[H5] [bit] NULL ," & _
vbTab & "[H6] [bit] NULL ," & _
vbTab & "[H7] [bit] NULL ," & _
vbTab & "[H8] [bit] NULL ," & _
vbTab & "[H9] [bit] NULL ," & _
vbTab & "[H10] [bit] NULL ," & _
vbTab & "[H11] [bit] NULL ," & _
vbTab & "[H12] [bit] NULL ," & _
vbTab & "[H13] [bit] NULL ," & _
vbTab & "[H14] [bit] NULL ," & _
vbTab & "[H15] [bit] NULL ," & _
vbTab & "[H16] [bit] NULL ," & _
vbTab & "[H17] [bit] NULL ," & _
vbTab & "[H18] [bit] NULL ," & _
vbTab & "[H19] [bit] NULL ," & _
vbTab & "[H20] [bit] NULL ," & _
vbTab & "[H21] [bit] NULL ," & _
vbTab & "[H22] [bit] NULL ," & _
vbTab & "[H23] [bit] NULL ," & _
vbTab & "[H24] [bit] NULL ," & _
vbTab & "[H25] [bit] NULL ," & _
vbTab & "[H26] [bit] NULL ," & _
vbTab & "[H27] [bit] NULL ," & _
vbTab & "[H28] [bit] NULL ," & _
vbTab & "[H29] [bit] NULL ," & _
vbTab & "[H30] [bit] NULL ," & _
vbTab & "[H31] [bit] NULL ," & _
vbTab & "[OT1] [int] NULL ," & _
vbTab & "[OT2] [int] NULL ," & _
vbTab & "[OT3] [int] NULL ," & _
vbTab & "[OT4] [int] NULL ," & _
vbTab & "[OT5] [int] NULL ," & _
vbTab & "[OT6] [int] NULL ," & _
vbTab & "[OT7] [int] NULL ," & _
vbTab & "[OT8] [int] NULL ," & _
vbTab & "[OT9] [int] NULL ," & _
vbTab & "[OT10] [int] NULL ," & _
vbTab & "[OT11] [int] NULL ," & _
vbTab & "[OT12] [int] NULL ," & _
vbTab & "[OT13] [int] NULL ," & _
vbTab & "[OT14] [int] NULL ," & _
vbTab & "[OT15] [int] NULL ," & _
vbTab & "[OT16] [int] NULL ," & _
vbTab & "[OT17] [int] NULL ," & _
vbTab & "[OT18] [int] NULL ," & _
vbTab & "[OT19] [int] NULL ," & _
vbTab & "[OT20] [int] NULL ," & _
vbTab & "[OT21] [int] NULL ," & _
vbTab & "[OT22] [int] NULL ," & _
vbTab & "[OT23] [int] NULL ," & _
vbTab & "[OT24] [int] NULL ," & _
vbTab & "[OT25] [int] NULL ," & _
vbTab & "[OT26] [int] NULL ," & _
vbTab & "[OT27] [int] NULL ," & _
vbTab & "[OT28] [int] NULL ," & _
vbTab & "[OT29] [int] NULL ," & _
vbTab & "[OT30] [int] NULL ," & _
vbTab & "[OT31] [int] NULL ," & _
vbTab & "CONSTRAINT [PK_Tmp_Shift] PRIMARY KEY  CLUSTERED ([ID_TmpShift])  ON [PRIMARY] " & _
") ON [PRIMARY]"
            Else
                ' Holds the same 96 columns as the other branch, but the types are not identical.
                ' Here the key is numeric(9,0) instead of numeric(18,0), and the text columns use
                ' varchar with no collation. Code that reads this table should not assume the same
                ' precision on both databases.
                cmdsqlStr = "  CREATE TABLE DBA.Tmp_Shift (" & _
"ID_TmpShift numeric(9,0) NOT NULL DEFAULT autoincrement," & _
"PersonID numeric(90,0) NULL," & _
"OrderShift varchar(1) NULL," & _
vbTab & "D1 varchar(3) NULL," & _
"D2 varchar(3) NULL," & _
"D3 varchar(3) NULL," & _
"D4 varchar(3) NULL," & _
"D5 varchar(3) NULL," & _
"D6 varchar(3) NULL," & _
"D7 varchar(3) NULL," & _
"D8 varchar(3) NULL," & _
"D9 varchar(3) NULL," & _
"D10 varchar(3) NULL," & _
"D11 varchar(3) NULL," & _
"D12 varchar(3) NULL," & _
"D13 varchar(3) NULL," & _
"D14 varchar(3) NULL," & _
"D15 varchar(3) NULL," & _
"D16 varchar(3) NULL," & _
"D17 varchar(3) NULL," & _
"D18 varchar(3) NULL," & _
"D19 varchar(3) NULL," & _
"D20 varchar(3) NULL," & _
"D21 varchar(3) NULL," & _
"D22 varchar(3) NULL," & _
"D23 varchar(3) NULL," & _
"D24 varchar(3) NULL," & _
"D25 varchar(3) NULL," & _
"D26 varchar(3) NULL," & _
"D27 varchar(3) NULL," & _
"D28 varchar(3) NULL," & _
"D29 varchar(3) NULL," & _
"D30 varchar(3) NULL," & _
"D31 varchar(3) NULL," & _
"H1 bit NULL," & _
"H2 bit NULL," & _
"H3 bit NULL," & _
"H4 bit NULL," & _
"H5 bit NULL," & _
"H6 bit NULL," & _
"H7 bit NULL," & _
"H8 bit NULL," & _
"H9 bit NULL," & _
"H10 bit NULL," & _
"H11 bit NULL," & _
"H12 bit NULL," & _
"H13 bit NULL," & _
"H14 bit NULL," & _
"H15 bit NULL," & _
"H16 bit NULL," & _
"H17 bit NULL," & _
"H18 bit NULL," & _
"H19 bit NULL," & _
"H20 bit NULL," & _
"H21 bit NULL," & _
"H22 bit NULL," & _
"H23 bit NULL," & _
"H24 bit NULL," & _
"H25 bit NULL," & _
"H26 bit NULL," & _
"H27 bit NULL," & _
"H28 bit NULL," & _
"H29 bit NULL," & _
"H30 bit NULL," & _
"H31 bit NULL," & _
"OT1 integer NULL," & _
"OT2 integer NULL," & _
"OT3 integer NULL," & _
"OT4 integer NULL," & _
"OT5 integer NULL," & _
"OT6 integer NULL," & _
"OT7 integer NULL," & _
"OT8 integer NULL," & _
"OT9 integer NULL," & _
"OT10 integer NULL," & _
"OT11 integer NULL," & _
"OT12 integer NULL," & _
"OT13 integer NULL," & _
"OT14 integer NULL," & _
"OT15 integer NULL," & _
"OT16 integer NULL," & _
"OT17 integer NULL," & _
"OT18 integer NULL," & _
"OT19 integer NULL," & _
"OT20 integer NULL," & _
"OT21 integer NULL," & _
"OT22 integer NULL," & _
"OT23 integer NULL," & _
"OT24 integer NULL," & _
"OT25 integer NULL," & _
"OT26 integer NULL," & _
"OT27 integer NULL," & _
"OT28 integer NULL," & _
"OT29 integer NULL," & _
"OT30 integer NULL," & _
"OT31 integer NULL," & _
"PRIMARY KEY ( ID_TmpShift ));"
            End If
            ' Both branches end here, and whichever CREATE text was chosen goes through the same
            ' execute-and-commit path.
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
            ' Changes OT_PayBH to float. An adoConn of 1 uses ALTER COLUMN and an adoConn of 2
            ' uses Modify; these are the two dialects' forms of the same change. The database
            ' converts existing values as part of the ALTER.
            If adoConn = 1 Then cmdsqlStr = " ALTER TABLE [TAP_DataTime] ALTER COLUMN OT_PayBH float"
            If adoConn = 2 Then cmdsqlStr = "ALTER TABLE [TAP_DataTime] Modify OT_PayBH float"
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
            ' Makes the same float conversion as the block above, this time for OT6perHD.
            If adoConn = 1 Then cmdsqlStr = " ALTER TABLE [TAP_DataTime] ALTER COLUMN OT6perHD float"
            If adoConn = 2 Then cmdsqlStr = "ALTER TABLE [TAP_DataTime] Modify OT6perHD float"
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
            ' Adds a one-character nullable column to TAP_OTNormal. Like the other Add steps, it
            ' fails and is rolled back on a database that already has the column.
            cmdsqlStr = " ALTER TABLE TAP_OTNormal Add CK_ShiftOrder2 varchar(1) Null "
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
            ' Adds a 50-character nullable text column to TAP_DataTime. Any code that reads it
            ' must use the column name exactly as spelled here.
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  ShiftperDayRalmerex varchar(50) Null "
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
            If adoConn = 1 Then
                ' Creates TAM_UserRead with an auto-numbered ID_Message as the clustered key and a
                ' large-text Note_ column. TEXTIMAGE_ON places that large-text data on the PRIMARY
                ' filegroup together with the table.
                cmdsqlStr = " CREATE TABLE [TAM_UserRead] ([ID_Message] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
"[ID_User] [numeric](18, 0) NULL ," & _
"[ID_UserAdd] [numeric](18, 0) NULL ," & _
"[Date_] [datetime] NULL ," & _
"[Note_] [ntext] COLLATE Thai_CI_AS NULL ," & _
"[CkRead] [bit] NULL ," & _
"CONSTRAINT [PK_TAM_UserRead] PRIMARY KEY  CLUSTERED " & _
" (" & _
"[ID_Message]" & _
")  ON [PRIMARY] " & _
") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            Else
                ' Gives the other dialect the same layout, but with wider numeric(30,0) ids,
                ' timestamp for Date_ and text for Note_. Unlike Tmp_Shift, this table is not
                ' dropped first, so if it already exists this step fails and rolls back and the
                ' old table stays as it was.
                cmdsqlStr = " CREATE TABLE DBA.TAM_UserRead(" & _
"ID_Message numeric(30,0) NOT NULL DEFAULT autoincrement," & _
"ID_User numeric(30,0) NULL," & _
"ID_UserAdd numeric(30,0) NULL," & _
"Date_ timestamp NULL," & _
"Note_ text NULL," & _
"CkRead bit NULL,PRIMARY KEY (ID_Message ))"
            End If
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
            ' Year_Annal is a five-character nullable text column. The next two blocks add two
            ' nullable bit flags to the same table, each in its own transaction, so any of the
            ' three additions can succeed without the others.
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  Year_Annal varchar(5) Null "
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
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  ck_CutBahtOTPerShift bit Null "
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
            ' This is the last schema statement in this method. After its Close, cExecute is left
            ' holding a closed helper.
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  ck_SummerAuto  bit Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        ' March and Apr are called in that order once every block above has finished, whether or
        ' not each block's statement succeeded.
        March()
        Apr()
    End Sub
End Class
