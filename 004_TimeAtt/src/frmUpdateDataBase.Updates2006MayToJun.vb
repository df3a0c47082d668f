' Brings an existing database schema up to date by running a fixed series of CREATE TABLE, CREATE
' VIEW and ALTER TABLE statements, one at a time. Both methods work through shared fields of the
' form: cmdsqlStr holds the SQL text, cExecute is replaced by a new connExecute for each
' statement, and adoConn picks SQL Server syntax (1) or Sybase syntax (2) where a CREATE TABLE
' differs. Each statement runs in its own transaction, which commits on success or rolls back on
' any exception. The exception is then dropped, so a failing statement, for example one whose
' table or column already exists, does not stop the ones after it. The two methods read no value
' from each other, so either can run without the other.
#Region " Imports "

Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

#End Region

Partial Public Class frmUpdateDataBase
    Inherits Form

    'เดือน พค
    Sub May2006()
        ' Every step in both methods has the same shape: create a new connExecute, begin a
        ' transaction, set sqlStr, then call cmdConnection, Transaction, ExecuteNonQuery and
        ' Commit, with Rollback in the Catch. A new step should keep this call order, since every
        ' block here uses it unchanged.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' adoConn 1 builds the SQL Server statement and 2 builds the Sybase one. The key on
            ' company, date and shift allows one row per shift per day per company.
            If adoConn = 1 Then cmdsqlStr = " CREATE TABLE [TAP_ObmevikLate] ([ID_Company] [numeric](18, 0) NOT NULL ," & _
                                       "[Date_Obmevik] [datetime] NOT NULL ," & _
                                       "[Shift] [nchar] (5) COLLATE Thai_CI_AS NOT NULL ," & _
                                       "[Time_Obmevik] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
                                       "	[Note_Obmevik] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                                       "	CONSTRAINT [PK_TAP_ObmevikLate] PRIMARY KEY  CLUSTERED " & _
                                       " (" & _
                                       "[ID_Company]," & _
                                       "[Date_Obmevik]," & _
                                       "[Shift]" & _
                                       ")  ON [PRIMARY] " & _
                                        ") ON [PRIMARY]"
            ' This is the Sybase form of the same table: numeric(30,0) instead of (18,0),
            ' timestamp instead of datetime, and no collation. Keep both definitions in step when
            ' a column changes.
            If adoConn = 2 Then cmdsqlStr = " CREATE TABLE DBA.TAP_ObmevikLate (ID_Company numeric(30,0) NOT NULL," & _
                                            "Date_Obmevik timestamp NOT NULL,Shift varchar(5) NOT NULL,Time_Obmevik varchar(5) NULL," & _
                                            "Note_Obmevik varchar(50) NULL,PRIMARY KEY ( ID_Company, Date_Obmevik, Shift ));"

            ' Only adoConn values 1 and 2 assign cmdsqlStr above. With any other value the shared
            ' field keeps whatever text it held before, and that text is what gets executed.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' If the CREATE fails, for example because the table already exists, the rollback
            ' discards it and the next step still runs.
            cExecute.Rollback()
        End Try
        ' Closes the connection used by the CREATE TABLE step before the column loops below start
        ' working with new connExecute objects.
        cExecute.Close()


        ' Adds CutOT9_D through CutOT12_D. Each column gets its own transaction, so one that
        ' already exists does not stop the others.
        For j = 9 To 12

            ' The loop variable goes straight into the column name. With j = 9 the text sent is "
            ' ALTER TABLE  TAM_CutTime  Add CutOT9_D  varchar(50) Null ", and j = 12 gives
            ' CutOT12_D. The statement has no adoConn switch, so both back ends receive the same
            ' text.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add CutOT" & j & "_D " & " varchar(50) Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        Next

        ' Adds L1 through L20 to TAP_TimeSheet. The ALTER text is the same for both back ends.
        For l As Integer = 1 To 20
            ' With l = 1 the statement adds L1 and with l = 20 it adds L20, each as varchar(8),
            ' which holds at most eight characters. If only some L columns exist, a run still ends
            ' with all twenty: the missing ones are added, and the ones already present fail and
            ' roll back on their own.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE TAP_TimeSheet  Add  L" & l & "   varchar(8)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


        Next
        ' Shiftorder is added as varchar(4), so it holds text rather than a number, and sorting on
        ' it compares strings, where "10" comes before "9".
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_ObmevikShift   Add  Shiftorder  varchar(4) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' The view text has no adoConn switch, so SQL Server and Sybase receive the same
        ' statement. Each half selects PersonID followed by every TAP_TimeInOut column, which
        ' gives both halves the same column count, as UNION requires.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The first half matches punches by the person's own card and the second by a card
            ' listed in TAP_SpareCard. UNION also drops rows that are identical in both halves. On
            ' SQL Server the column list behind TAP_TimeInOut.* is fixed when the view is created,
            ' so columns added to TAP_TimeInOut later appear only after the view is recreated or
            ' refreshed. If any of the three tables is missing, the CREATE fails and is skipped
            ' without notice.
            cmdsqlStr = "  CREATE VIEW TimeInOut  AS (SELECT    PNT_Person.PersonID, TAP_TimeInOut.*  FROM  PNT_Person JOIN   TAP_TimeInOut ON PNT_Person.PersonCardID = TAP_TimeInOut.ID_Card) UNION  (SELECT  PNT_Person.PersonID, TAP_TimeInOut.*  FROM  PNT_Person JOIN   TAP_SpareCard ON PNT_Person.PersonID = TAP_SpareCard.PersonID JOIN    TAP_TimeInOut ON TAP_SpareCard.PersonCardID = TAP_TimeInOut.ID_Card)"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try


        ' StatusinOut is a nullable varchar(20) added without a default, so rows already in
        ' TAM_TimeDay get NULL in it, and code reading those rows must allow for NULL.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  StatusinOut  varchar(20) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' Nmemo on TAP_OTSpecial is varchar(20), so it holds at most 20 characters, the same width
        ' as StatusinOut above.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_OTSpecial  Add  Nmemo  varchar(20) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try


        ' H_real is an integer column, unlike the text columns added to TAM_TimeDay around it, so
        ' the values written to it must be whole numbers.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAM_TimeDay  Add  H_real  integer Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' ckCalOTAutoShift is a nullable bit, so each TAM_Shift row can hold 0, 1 or NULL, and
        ' existing rows start at NULL rather than 0.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAM_Shift  Add  ckCalOTAutoShift  bit  Null"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' CkAddSummer is declared integer rather than bit, so unlike ckCalOTAutoShift above it is
        ' not limited to 0 and 1.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_ConfigSummerClass  Add  CkAddSummer   integer  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub
    ''' <summary>
    ''' June changes. They use the same pattern as May2006: one transaction per change, skipped on
    ''' error.
    ''' </summary>
    Sub jun2006()
        ' jun2006 uses the same shared fields as May2006. Running both in one session just
        ' overwrites cExecute and cmdsqlStr at each step, and neither method reads a value left by
        ' the other.
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Keyed on ID_Company alone, so the table holds at most one row per company.
            If adoConn = 1 Then cmdsqlStr = "CREATE TABLE [TAM_service] ([ID_Company] [numeric](18, 0) NOT NULL ," & _
                                            "[Absen] [bit] NULL ," & _
                                            "[Leave] [bit] NULL ," & _
                                            "[Late] [bit] NULL ," & _
                                            "[Beforce] [bit] NULL ," & _
                                            "[ProRate] [bit] NULL ," & _
                                        "CONSTRAINT [PK_TAM_service] PRIMARY KEY  CLUSTERED " & _
                                            "(" & _
                                            "[ID_Company]" & _
                                            ")  ON [PRIMARY]  ) ON [PRIMARY] "
            ' As in May2006, the Sybase definition widens ID_Company to numeric(30,0) and puts the
            ' table under the DBA owner. The SQL Server form uses numeric(18,0) and leaves the
            ' owner unqualified.
            If adoConn = 2 Then cmdsqlStr = " CREATE TABLE DBA.TAM_service (ID_Company numeric(30,0) NOT NULL,Absen bit NULL,Leave bit NULL,Late bit NULL,Beforce bit NULL,ProRate bit NULL,PRIMARY KEY ( ID_Company ));"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' CkTimeLeave is a nullable bit on TAM_SETUPCompany, so rows already present get NULL
        ' there, which is neither true nor false.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany  Add  CkTimeLeave  Bit  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' TMP_Service gets Late and Beforce as varchar(8) text, while TAM_service created above
        ' has bit columns with the same names. These are two distinct tables, and their like-named
        ' columns do not share a type.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TMP_Service Add Late  varchar(8) Null "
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
            cmdsqlStr = " ALTER TABLE  TMP_Service Add  Beforce  varchar(8) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' STin, STout, STBin and STBout are each added in a separate step as varchar(6). A failure
        ' on one of them, such as a column that already exists, does not stop the other three from
        ' being added.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add STin  varchar(6) Null "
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
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add STout  varchar(6) Null "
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
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add STBin  varchar(6) Null "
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
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add STBout  varchar(6) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' LCode on TAM_Leave is varchar(6), the same width as the four TAM_TimeDay columns just
        ' above.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAM_Leave Add LCode varchar(6) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' CK_ShiftOrder2 is varchar(1), so it holds at most a single character.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_OTSpecial Add CK_ShiftOrder2 varchar(1) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Closes the connection used by the last ALTER step before the two identity-keyed tables
        ' are created through new connExecute objects.
        cExecute.Close()

        ' As with TAP_ObmevikLate, only adoConn values 1 and 2 set cmdsqlStr. Any other value
        ' leaves the CK_ShiftOrder2 ALTER text from the step above in place, and that text is what
        ' runs here.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' SaveMemoID is an identity column. Inserts must leave it out, and the database
            ' numbers rows from 1 upward.
            If adoConn = 1 Then cmdsqlStr = " CREATE TABLE [TAM_memoName] ([SaveMemoID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                                        "	[NameMemo] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                                        "[UserObmevik] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                                        "	[DateObmevik] [datetime] NULL ," & _
                                    "CONSTRAINT [PK_TAM_memoName] PRIMARY KEY  CLUSTERED " & _
                                    "(" & _
                                    "[SaveMemoID]" & _
                                    ")  ON [PRIMARY] " & _
                                    ") ON [PRIMARY] "
            ' DEFAULT autoincrement is the Sybase counterpart of IDENTITY(1,1), so inserts again
            ' omit SaveMemoID.
            If adoConn = 2 Then cmdsqlStr = "CREATE TABLE DBA.TAM_memoName (SaveMemoID numeric(30,0) NOT NULL DEFAULT autoincrement,NameMemo varchar(50) NULL,UserObmevik varchar(50) NULL,DateObmevik timestamp NULL," & _
                                         "	PRIMARY KEY ( SaveMemoID ));"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' TAP_NoteMemo has its own identity key, DataMemoID, so many notes can share one
        ' SaveMemoID and one PersonID. The database enforces uniqueness only on DataMemoID.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' No foreign key is declared on SaveMemoID or PersonID, so the database does not check
            ' these values against any other table.
            If adoConn = 1 Then cmdsqlStr = " CREATE TABLE [TAP_NoteMemo] ([DataMemoID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                                    "	[SaveMemoID] [numeric](18, 0) NULL ," & _
                                    "	[PersonID] [numeric](18, 0) NULL ," & _
                                    "	[Date_Save] [datetime] NULL ," & _
                                    "	[Note_] [nvarchar] (255) COLLATE Thai_CI_AS NULL ," & _
                                    "	CONSTRAINT [PK_TAP_NoteMemo] PRIMARY KEY  CLUSTERED " & _
                                    "	(" & _
                                        "		[DataMemoID]" & _
                                    "	)  ON [PRIMARY] " & _
                                    ") ON [PRIMARY] " & _
                                    " "
            ' Note_ is varchar(250) here but nvarchar(255) on SQL Server, so notes meant to work
            ' on both back ends must stay within 250 characters.
            If adoConn = 2 Then cmdsqlStr = " CREATE TABLE DBA.TAP_NoteMemo (DataMemoID numeric(30,0) NOT NULL DEFAULT autoincrement,SaveMemoID numeric(30,0) NULL,PersonID numeric(30,0) NULL" & _
                                            ",Date_Save timestamp NULL,Note_ varchar(250) NULL,PRIMARY KEY ( DataMemoID ));"

            ' As in every other step, any error raised here is caught and rolled back without
            ' reaching the caller, so the method gives no sign of which steps took effect.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
    End Sub

End Class
