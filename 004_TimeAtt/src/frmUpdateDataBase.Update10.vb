' Upgrades the database schema by one step, running a fixed series of SQL statements, each in its
' own connExecute object and its own transaction. Every statement uses the same call order:
' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit, and Rollback
' in the handler when anything throws. Each failure is caught and dropped, so a statement that
' fails because its table or column already exists is skipped and the method can run again without
' stopping partway. The shared fields cExecute, cmdsqlStr and adoConn hold the connection object,
' the SQL text and the switch for the position-related changes.
Imports TimeAtt.clsConnectionSql
Imports System.IO
Imports TimeAtt.clsConnectionSqlNet
Imports System.Security.Permissions
Imports System.Data.SqlClient
Imports Newtonsoft.Json


Partial Public Class frmUpdateDataBase

    ''' <summary>
    ''' No error from any statement reaches the caller, so a caller cannot tell which steps took
    ''' effect, only that the sub finished. The steps do not depend on each other, and a failed step
    ''' does not stop the next. Only the ISNULL update further down needs earlier steps to have
    ''' succeeded.
    ''' </summary>
    Public Sub update10()
        Try
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            ' Clearing the table first means that, when the delete and the three inserts succeed,
            ' the table ends up with just the CheckCase rows 1, 2 and 3 on every run, instead of
            ' gaining three more rows each time.
            cmdsqlStr = "  DELETE FROM TAM_BenifitJALTELIX "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' A rollback here leaves the old rows in place, and the loop below still runs and adds
            ' its rows to them.
            cExecute.Rollback()
        End Try

        ' Each value gets its own transaction, so if the insert for L = 2 fails, rows 1 and 3 are
        ' still committed.
        For L As Integer = 1 To 3

            Try
                cExecute = New connExecute("")

                cExecute.BeginTransaction()
                ' L is an Integer, so the concatenation gives plain SQL such as values(2) on the
                ' second pass.
                cmdsqlStr = "   Insert into  TAM_BenifitJALTELIX ( CheckCase )  values(" & L & ")   "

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
            ' This and the next three columns go to TAP_BenifitJALTELIX, not the TAM_ table reset
            ' above. All four are nullable floats, so existing rows hold NULL.
            cmdsqlStr = " ALTER TABLE   TAP_BenifitJALTELIX  Add  TotalDayOT  float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            ' On a second run this ALTER fails because TotalDayOT already exists; the handler
            ' rolls back and the next column is still tried.
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' From here on, every block closes its connExecute after the Try, whether the statement
        ' committed or was rolled back.
        cExecute.Close()

        Try
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            ' B1, B2 and B3 are added in separate blocks, so one column that already exists does
            ' not stop the others from being created.
            cmdsqlStr = " ALTER TABLE   TAP_BenifitJALTELIX  Add  B1  float  Null "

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
            cmdsqlStr = " ALTER TABLE   TAP_BenifitJALTELIX  Add  B2  float  Null "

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
            cmdsqlStr = " ALTER TABLE   TAP_BenifitJALTELIX  Add  B3  float  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()


        '......Create  Table 
        Try
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            ' CREATE TABLE fails if the table already exists, so on reruns this block only rolls
            ' back. Companyid here is an IDENTITY primary key, so the database numbers rows 1, 2,
            ' 3 and so on, and inserts must not supply it. Columns left out of an insert take
            ' their 0 defaults.
            cmdsqlStr = " CREATE TABLE [TAM_ConfigBonusSelrozo] " & _
            "([Companyid] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
            "[WorkLife] [int] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_WorkLife] DEFAULT (0)," & _
            "[PayRateStd] [float] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_PayRateStd] DEFAULT (0)," & _
            vbTab & "[PayRateTemporary] [float] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_PayRateTemporary] DEFAULT (0)," & _
            "[BenefitRate] [float] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_BenefitRate] DEFAULT (0)," & _
            "[BenefitBath] [float] NULL CONSTRAINT [DF_TAM_ConfigBonusSelrozo_BenefitBath] DEFAULT (0)," & _
            "CONSTRAINT [PK_TAM_ConfigBonusSelrozo] PRIMARY KEY  CLUSTERED " & _
            "([Companyid]) " & _
            " ON [PRIMARY]) ON [PRIMARY]"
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
            ' Here Companyid is an ordinary nullable column with no foreign key, so the schema
            ' does not tie a rate row to a TAM_ConfigBonusSelrozo row; the row key is the separate
            ' IDENTITY id. The text columns use Thai_CI_AS, so comparisons on them ignore case but
            ' not accents. The vbTab pieces only add whitespace inside the SQL text and do not
            ' change the table.
            cmdsqlStr = " CREATE TABLE [TAM_ConfigRateBonusSelrozo] ([id] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
            "[Companyid] [numeric](18, 0) NULL ," & _
            "[id_Leave] [int] NULL ," & _
            vbTab & "[LeaveType] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[C1Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[C2Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[C3Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[C4Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[C5Leave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[ConsiderTopic] [nvarchar] (100) COLLATE Thai_CI_AS NULL ," & _
            "CONSTRAINT [PK_TAM_ConfigRateBonusSelrozo] PRIMARY KEY  CLUSTERED " & _
            "([id])  ON [PRIMARY] ) ON [PRIMARY]"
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
            ' The composite key allows one row per person, year, month, period and company, and
            ' inserting the same five values twice fails on the primary key. The counts L1 to L6
            ' sit beside matching L1text to L6text labels, and none of these columns has a
            ' default.
            cmdsqlStr = "CREATE TABLE [TAP_BonusSelrozo] (" & _
            "[PersonID] [numeric](11, 0) NOT NULL ," & _
            "[Year_] [int] NOT NULL ," & _
            "[Month_] [int] NOT NULL ," & _
            "[Period_] [int] NOT NULL ," & _
            "[Companyid] [numeric](18, 0) NOT NULL ," & _
            vbTab & "[ABsent] [int] NULL ," & _
            "[Not_inOUT] [int] NULL ," & _
            "[Late] [int] NULL ," & _
            "[Early] [int] NULL ," & _
            "[L1] [int] NULL ," & _
            "[L2] [int] NULL ," & _
            "[L3] [int] NULL ," & _
            "[L4] [int] NULL ," & _
            "[L5] [int] NULL ," & _
            "[L6] [int] NULL ," & _
            "[Total_Cout] [int] NULL ," & _
            "[Total_] [float] NULL ," & _
            vbTab & "[L1text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[L2text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[L3text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[L4text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[L5text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[L6text] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[ABsenttext] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            vbTab & "[Latetext] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            vbTab & "[Earlytext] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            vbTab & "[Not_inOUTtext] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[Condition] [nvarchar] (500) COLLATE Thai_CI_AS NULL ," & _
            vbTab & "[BonusBase] [float] NULL ," & _
            "[Bonus] [float] NULL ," & _
            "[BonusPersent] [float] NULL ," & _
            vbTab & "[Salary] [float] NULL ," & _
            vbTab & "CONSTRAINT [PK_TAP_BonusSelrozo] PRIMARY KEY  CLUSTERED " & vbTab & "([PersonID],[Year_],[Month_],[Period_],[Companyid])  ON [PRIMARY] ) ON [PRIMARY]"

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
            ' This uses the same five-column key as TAP_BonusSelrozo, so benefit and bonus rows
            ' for one person and period can be matched on it.
            cmdsqlStr = " CREATE TABLE [TAP_BenefitSelrozo] (" & _
            "[PersonID] [numeric](11, 0) NOT NULL ," & _
            vbTab & "[Year_] [int] NOT NULL ," & _
            vbTab & "[Month_] [int] NOT NULL ," & _
            vbTab & "[Period_] [int] NOT NULL ," & _
            vbTab & "[Companyid] [numeric](18, 0) NOT NULL ," & _
            vbTab & "[Benefit] [float] NULL CONSTRAINT [DF_TAP_BenefitSelrozo_Benefit] DEFAULT (0)," & _
            vbTab & "CONSTRAINT [PK_TAP_BenefitSelrozo] PRIMARY KEY  CLUSTERED " & _
            vbTab & "([PersonID],[Year_],[Month_],[Period_],[Companyid]" & vbTab & ")  ON [PRIMARY] ) ON [PRIMARY]"

            ' Benefit becomes 0 when an insert leaves it out, unlike the TAP_BonusSelrozo columns,
            ' which become NULL.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        '188 add setting on position
        If adoConn = 1 Then
            ' The PNM_Position and TAP_DataTime changes run only when adoConn equals 1. For any
            ' other value the whole block is skipped, and the empty Else does nothing.
            Try
                cExecute = New connExecute("")

                cExecute.BeginTransaction()
                ' A nullable column added with a DEFAULT gives the rows already in the table NULL,
                ' and gives 0 to later inserts that leave it out.
                cmdsqlStr = " Alter table PNM_Position add  StatusBonusSelrozo  Bit DEFAULT (0)"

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
                cmdsqlStr = "  Alter table PNM_Position add  StatusBenefitRateSelrozo  Bit DEFAULT (0)"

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
                cmdsqlStr = "  Alter table PNM_Position add  StatusBenefitBathSelrozo  Bit DEFAULT (0)"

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
                ' This must run after the three column adds. If any of the three columns is
                ' missing, the whole update fails and is rolled back. It runs on every call and
                ' touches every position row, but only NULL flags become 0, so flags set after an
                ' earlier run are kept.
                cmdsqlStr = "  update PNM_Position Set StatusBonusSelrozo = ISNULL(StatusBonusSelrozo, 0) ,StatusBenefitRateSelrozo = ISNULL(StatusBenefitRateSelrozo, 0) ,StatusBenefitBathSelrozo = ISNULL(StatusBenefitBathSelrozo, 0)"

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
                ' Unlike the three position flags, this column gets no ISNULL backfill, so rows
                ' already in TAP_DataTime keep NULL while new rows without a value get 0.
                cmdsqlStr = "  Alter table  TAP_DataTime  add  Ck_BonusSelrozo  Bit DEFAULT (0)"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()


        Else
        End If
        '20091002-----------------------------------------------------------------------------------------------------

        Try
            cExecute = New connExecute("")

            cExecute.BeginTransaction()
            ' This column and the next are added whatever adoConn holds. They are plain nullable
            ' ints with no default, so every existing and new row holds NULL until a value is
            ' written.
            cmdsqlStr = "  Alter table   TAM_Leave  add  AlertDay   int  Null "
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
            ' If TAM_TimeDay already has BaseHPD, the ALTER fails and is rolled back. Since this
            ' is the last step, the sub then returns with cExecute closed.
            cmdsqlStr = "  Alter table  TAM_TimeDay  add  BaseHPD   int  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        '20091002-----------------------------------------------------------------------------------------------------
    End Sub

End Class
