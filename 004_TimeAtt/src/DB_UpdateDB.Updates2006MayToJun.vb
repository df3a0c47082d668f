' Brings an existing time-attendance database schema up to date by running a fixed list of DDL
' statements: May2006 creates a table, adds columns and creates a view, and jun2006 creates three
' tables and adds columns. Each statement runs in its own block that builds a fresh connExecute,
' runs the statement in a transaction and commits, and the Catch rolls it back and discards the
' error. A failing statement therefore never stops the ones after it, so either method can be run
' on a database where some of these objects already exist. The shared fields adoConn, cmdsqlStr
' and cExecute carry the dialect choice, the current SQL text and the current executor from step
' to step.
Partial Public Class DB_UpdateDB
    Public Sub May2006()
        Dim a As Integer
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' adoConn picks the SQL dialect: 1 uses bracketed names, Thai_CI_AS collation and a
            ' clustered key on the PRIMARY filegroup, and 2 is handled below. Only the values 1
            ' and 2 assign cmdsqlStr, so for any other value the field keeps the text it already
            ' held, and that text is executed.
            If adoConn = 1 Then
                ' The key is company, date and shift, so the table holds at most one row per shift
                ' for each company and date. Shift is nchar(5), which is fixed length, so a
                ' shorter code such as 'A' is stored padded with spaces to five characters.
                cmdsqlStr = " CREATE TABLE [TAP_ObmevikLate] ([ID_Company] [numeric](18, 0) NOT NULL ," & _
                   "[Date_Obmevik] [datetime] NOT NULL ," & _
                   "[Shift] [nchar] (5) COLLATE Thai_CI_AS NOT NULL ," & _
                   "[Time_Obmevik] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
                   vbTab & "[Note_Obmevik] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                   vbTab & "CONSTRAINT [PK_TAP_ObmevikLate] PRIMARY KEY  CLUSTERED " & _
                   " (" & _
                   "[ID_Company]," & _
                   "[Date_Obmevik]," & _
                   "[Shift]" & _
                   ")  ON [PRIMARY] " & _
                   ") ON [PRIMARY]"
            End If
            If adoConn = 2 Then
                ' The key matches dialect 1, but Date_Obmevik is a timestamp and ID_Company allows
                ' 30 digits instead of 18. Any time part of the date counts toward the key.
                cmdsqlStr = " CREATE TABLE DBA.TAP_ObmevikLate (ID_Company numeric(30,0) NOT NULL," & _
                            "Date_Obmevik timestamp NOT NULL," & _
                            "Shift varchar(5) NOT NULL," & _
                            "Time_Obmevik varchar(5) NULL," & _
                            "Note_Obmevik varchar(50) NULL," & _
                            "PRIMARY KEY ( ID_Company, Date_Obmevik, Shift ));"
            End If
            ' Every step uses this same call order: set the text, then call cmdConnection,
            ' Transaction, ExecuteNonQuery and Commit. Because the Catch rolls back and swallows
            ' the error, the rest of the method still runs when this table already exists.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Close runs once here, after the table step has either committed or rolled back.
        cExecute.Close()

        ' j runs from 9 through 12, so for j = 9 the text is ' ALTER TABLE  TAM_CutTime  Add
        ' CutOT9_D  varchar(50) Null ', and the loop adds CutOT9_D through CutOT12_D. Each column
        ' has its own Try, so a column that already exists does not stop the others.
        For j = 9 To 12
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add CutOT" & j & "_D  varchar(50) Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        Next

        ' Adds L1 through L20 to TAP_TimeSheet, each as nullable varchar(8); for example, a = 7
        ' adds L7. Failures are handled per column, so on a partly upgraded table only the missing
        ' columns are added.
        For a = 1 To 20
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE TAP_TimeSheet  Add  L" & a & "   varchar(8)  Null "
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
            cmdsqlStr = " ALTER TABLE  TAP_ObmevikShift   Add  Shiftorder  varchar(4) Null "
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
            ' The view gives each punch row the PersonID of its owner by matching ID_Card in two
            ' ways: against the person's own PersonCardID, and through TAP_SpareCard for spare
            ' cards. JOIN is an inner join, so a punch whose card matches neither path is left
            ' out. UNION removes rows that are identical in both halves, so a card found both ways
            ' yields one row, not two.
            cmdsqlStr = "  CREATE VIEW TimeInOut  AS (SELECT    PNT_Person.PersonID, TAP_TimeInOut.*  FROM  PNT_Person JOIN " & _
                "  TAP_TimeInOut ON PNT_Person.PersonCardID = TAP_TimeInOut.ID_Card) UNION  " & _
                "(SELECT  PNT_Person.PersonID, TAP_TimeInOut.*  FROM  PNT_Person JOIN  " & _
                " TAP_SpareCard ON PNT_Person.PersonID = TAP_SpareCard.PersonID JOIN    TAP_TimeInOut ON " & _
                "TAP_SpareCard.PersonCardID = TAP_TimeInOut.ID_Card)"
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
            ' This step and the next four each add one nullable column to an existing table. Rows
            ' that are already present get NULL in the new column.
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  StatusinOut  varchar(20) Null "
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
            cmdsqlStr = " ALTER TABLE  TAP_OTSpecial  Add  Nmemo  varchar(20) Null "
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
            cmdsqlStr = " ALTER TABLE   TAM_TimeDay  Add  H_real  integer Null "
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
            ' ckCalOTAutoShift is a bit column, unlike the text and integer columns around it, so
            ' it holds only 0, 1 or NULL.
            cmdsqlStr = " ALTER TABLE   TAM_Shift  Add  ckCalOTAutoShift  bit  Null"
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
    ''' Second batch, using the same one-statement-per-transaction pattern: three new tables, each
    ''' with a form for both dialects, plus single columns added to existing tables.
    ''' </summary>
    Public Sub jun2006()

        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' TAM_service is keyed on ID_Company alone, so it keeps one row of nullable on/off
            ' flags per company. Inserting a second row for the same company fails on the key.
            If adoConn = 1 Then
                cmdsqlStr = "CREATE TABLE [TAM_service] ([ID_Company] [numeric](18, 0) NOT NULL " & _
                ",[Absen] [bit] NULL ,[Leave] [bit] NULL ,[Late] [bit] NULL ,[Beforce] [bit] NULL ," & _
                "[ProRate] [bit] NULL ,CONSTRAINT [PK_TAM_service] PRIMARY KEY  CLUSTERED " & _
                "([ID_Company])  ON [PRIMARY]  ) ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAM_service (ID_Company numeric(30,0) NOT NULL," & _
                            "Absen bit NULL,Leave bit NULL,Late bit NULL,Beforce bit NULL," & _
                            "ProRate bit NULL,PRIMARY KEY ( ID_Company ));"
            End If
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
            cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany  Add  CkTimeLeave  Bit  Null "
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
            ' TMP_Service gets Late and Beforce as varchar(8) text, whereas TAM_service above
            ' holds columns with the same names as bits. The same names therefore carry different
            ' types in the two tables.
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
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' STin, STout, STBin and STBout are added as four separate steps, each varchar(6).
            ' TAM_TimeDay ends up gaining whichever of them did not exist yet.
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
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Adds LCode to TAM_Leave as nullable text of up to six characters, in its own
            ' transaction like the column steps before it.
            cmdsqlStr = " ALTER TABLE   TAM_Leave Add LCode varchar(6) Null "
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
            cmdsqlStr = " ALTER TABLE  TAP_OTSpecial Add CK_ShiftOrder2 varchar(1) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Close runs here, before the two memo tables are created. Each of those steps again
        ' starts from a new connExecute.
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' In both dialects the database numbers SaveMemoID itself. IDENTITY (1, 1) starts at 1
            ' and steps by 1, and DEFAULT autoincrement fills the value when an insert leaves it
            ' out, so inserts normally omit this column.
            If adoConn = 1 Then
                cmdsqlStr = " CREATE TABLE [TAM_memoName] ([SaveMemoID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                    vbTab & "[NameMemo] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                    "[UserObmevik] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                    vbTab & "[DateObmevik] [datetime] NULL ," & _
                    "CONSTRAINT [PK_TAM_memoName] PRIMARY KEY  CLUSTERED " & _
                    "([SaveMemoID])  ON [PRIMARY] " & _
                    ") ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                cmdsqlStr = "CREATE TABLE DBA.TAM_memoName (SaveMemoID numeric(30,0) NOT NULL DEFAULT autoincrement," & _
                    "NameMemo varchar(50) NULL,UserObmevik varchar(50) NULL,DateObmevik timestamp NULL," & _
                    vbTab & "PRIMARY KEY ( SaveMemoID ));"
            End If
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

            If adoConn = 1 Then
                ' DataMemoID is generated the same way as SaveMemoID in TAM_memoName. SaveMemoID
                ' here has the same numeric type as that key, but it is a plain nullable column
                ' with no declared link, so nothing in the schema ties a note to an existing memo
                ' name.
                cmdsqlStr = " CREATE TABLE [TAP_NoteMemo] ([DataMemoID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                vbTab & "[SaveMemoID] [numeric](18, 0) NULL ," & _
                vbTab & "[PersonID] [numeric](18, 0) NULL ," & _
                vbTab & "[Date_Save] [datetime] NULL ," & _
                vbTab & "[Note_] [nvarchar] (255) COLLATE Thai_CI_AS NULL ," & _
                vbTab & "CONSTRAINT [PK_TAP_NoteMemo] PRIMARY KEY  CLUSTERED " & _
                vbTab & "(" & _
                vbTab & vbTab & "[DataMemoID]" & _
                vbTab & ")  ON [PRIMARY] " & _
                ") ON [PRIMARY]  "
            End If
            ' Note_ allows 250 characters in this dialect but 255 in dialect 1, so text of 251 to
            ' 255 characters fits only in the first.
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAP_NoteMemo (DataMemoID numeric(30,0) NOT NULL DEFAULT autoincrement," & _
                    "SaveMemoID numeric(30,0) NULL,PersonID numeric(30,0) NULL," & _
                    "Date_Save timestamp NULL,Note_ varchar(250) NULL," & _
                    "PRIMARY KEY ( DataMemoID ));"
            End If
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
