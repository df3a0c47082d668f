' Brings an existing SQL Server database schema up to date by running fixed DDL and data
' statements through connExecute. Each public method handles one batch of steps. Most steps are
' gated on ckLase_UpdateinDataBase, a shared value that is read but never written here, so a step
' runs only when that value is at or below its threshold. Each step builds a fresh connExecute in
' the shared cExecute field, puts the text in sqlStr, calls cmdConnection, and runs
' ExecuteNonQuery, usually between BeginTransaction/Transaction and Commit. Errors are caught
' inside each try block and either rolled back or dropped, so a failing statement, such as adding
' a column that already exists, does not stop the try blocks after it.
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports System.Math
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Applies the steps for thresholds 223 to 225, plus one table that only Solar installs get.
    ''' The thresholds are checked with &lt;=, so a database at 222 runs every gated block here,
    ''' while one at 224 skips the WorkHour column and runs only the 224 and 225 blocks.
    ''' </summary>
    Public Sub Update2014_03()

        If ckLase_UpdateinDataBase <= 223 Then
            ' This step has no transaction, and the empty catch drops any error, so if WorkHour
            ' already exists on TAP_TmpSpecial the method simply carries on.
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TmpSpecial Add WorkHour varchar(5) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If
        If ckLase_UpdateinDataBase <= 224 Then
            Try
                cExecute = New connExecute("")
                ' Every transactional step in this file uses the same call order:
                ' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery,
                ' Commit. The catch calls Rollback on the same cExecute, so a failed ALTER commits
                ' nothing from this block.
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add " & _
                              " Ck_processTranferCompany [bit] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' The backfill runs in its own try after the ALTER, so it still runs when the ALTER
            ' failed because the column was already there. It sets 1 only where the value is null,
            ' so rows already holding 0 or 1 keep their value and a second run changes nothing. If
            ' the column is missing, the UPDATE fails and is rolled back.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Update TAM_SETUPCompany  " & _
                            " set  Ck_processTranferCompany =1  " & _
                            " FROM    TAM_SETUPCompany  " & _
                            " Where Ck_processTranferCompany is null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' This block is chosen by the process type, not by ckLase_UpdateinDataBase, so it runs on
        ' every call for ForSolar installs. Once the table exists, CREATE TABLE fails, and the
        ' catch rolls back and moves on.
        If LoginTime.TypeProcess = TypeSend.ForSolar Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite primary key on PositionID and ID_Company allows one row per
                ' position within each company. The same PositionID may repeat across different
                ' companies.
                cmdsqlStr = " CREATE TABLE  [TAP_Position_Cyretix]" & _
                            "([PositionID] [numeric](18, 0) NOT NULL," & _
                            "	[ID_Company] [numeric](18, 0) NOT NULL," & _
                            "	[N_Hour] [nvarchar](10) NULL," & _
                            "	[H_Hour] [nvarchar](10) NULL," & _
                            "	[O11] [nvarchar](10) NULL," & _
                            "	[O12] [nvarchar](10) NULL," & _
                            "	[O13] [nvarchar](10) NULL," & _
                            "	[O21] [nvarchar](10) NULL," & _
                            "	[O22] [nvarchar](10) NULL," & _
                            "	[O23] [nvarchar](10) NULL," & _
                            "	[O31] [nvarchar](10) NULL," & _
                            "	[O32] [nvarchar](10) NULL," & _
                            "	[O33] [nvarchar](10) NULL," & _
                            "	[O41] [nvarchar](10) NULL," & _
                            "	[O42] [nvarchar](10) NULL," & _
                            "	[O43] [nvarchar](10) NULL," & _
                            "	[O51] [nvarchar](10) NULL," & _
                            "	[O52] [nvarchar](10) NULL," & _
                            "	[O53] [nvarchar](10) NULL," & _
                            " CONSTRAINT [PK_TAP_Position_Cyretix] PRIMARY KEY CLUSTERED " & _
                            " ([PositionID] ASC,[ID_Company] ASC  )" & _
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

        ' Late_TimeIn_Cut and Beforce_TimeOut_Cut are added in separate try blocks, so if one
        ' already exists the other is still added.
        If ckLase_UpdateinDataBase <= 225 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE   TAP_TmpSpecial add  Late_TimeIn_Cut [int] NULL "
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
                cmdsqlStr = "ALTER TABLE   TAP_TmpSpecial add  Beforce_TimeOut_Cut [int] NULL "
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
    ''' Applies the threshold 222 steps. Unlike most steps in this file, these run without
    ''' BeginTransaction or Commit, and each empty catch drops its error. Each ALTER or CREATE
    ''' therefore stands on its own, and a rerun against an updated database ends quietly.
    ''' </summary>
    Public Sub Update2014_02()
        If ckLase_UpdateinDataBase <= 222 Then
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_ApproveHRMemo varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_ApproveHR varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAM_SETUPCompany Add CkHR_AlertTimeInOut bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' ID_TimeInOutHistory is an IDENTITY column starting at 1 and stepping by 1, so
            ' inserts into this table do not supply it. ID_TimeInOut, DateSave and PersonID are
            ' all NOT NULL, so each history row must carry all three.
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "CREATE TABLE [TAP_TimeInOutHistory]" & _
                                           "([ID_TimeInOutHistory] [numeric](18, 0) IDENTITY(1,1) NOT NULL PRIMARY KEY " & _
                                           ",[ID_TimeInOut] [numeric](18, 0) NOT NULL" & _
                                           ",[DateSave] [datetime] NOT NULL" & _
                                           ",[PersonID] [numeric](18, 0) NOT NULL" & _
                                           ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Applies the steps for thresholds 218, 220 and 221, each ALTER in its own try and
    ''' transaction. A database at 219 skips the sum11 and sum12 block and adds only UserObmevik and
    ''' Ck_TimeIn_outNot_Show.
    ''' </summary>
    Public Sub Update2014_01()
        If ckLase_UpdateinDataBase <= 218 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add " & " sum11 [varchar] (100) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' sum12 is added separately from sum11, so an existing sum11 does not stop sum12 from
            ' being added.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add " & " sum12 [varchar] (100) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' UserObmevik goes on TAP_Datatime as varchar(50). A database already at 221 or above
        ' skips it.
        If ckLase_UpdateinDataBase <= 220 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_Datatime  add " & " UserObmevik varchar(50) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 221 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add " & " Ck_TimeIn_outNot_Show [bit] NULL"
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
    ''' Applies the threshold 217 steps: it rebuilds the view, adds a program row for forWK
    ''' installs, and creates TAM_ConfigChie.
    ''' </summary>
    Public Sub Update2013_12()
        If ckLase_UpdateinDataBase <= 217 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Dropping the view first lets the CREATE VIEW below replace any earlier
                ' definition. If the view is missing, the DROP fails and is rolled back, and the
                ' CREATE in the next try still runs.
                cmdsqlStr = "  DROP VIEW  rptTimeinOutShowDay1 "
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
                ' The CROSS JOIN pairs every person with every date in TAT_R_Date, so 3 people and
                ' 30 dates give 90 rows. DISTINCT then removes only exact repeats of the four
                ' selected columns.
                cmdsqlStr = "   CREATE VIEW rptTimeinOutShowDay1 AS " & _
                            "  SELECT DISTINCT TAT_R_Date.T_Date, PNT_Person.PersonCardID, PNT_Person.CompanyID, PNT_Person.PersonID " & _
                            " FROM  PNT_Person CROSS JOIN     TAT_R_Date  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close runs outside any try, after both view steps. The forWK branch and the table
            ' step below each build a new connExecute before using it.
            cExecute.Close()
            If LoginTime.TypeProcess = TypeSend.forWK Then
                Dim Data As New DataSet
                ' This lookup goes through Mydata and adoConn rather than connExecute. Unlike the
                ' steps around it, the read is outside any try block, so an exception from it is
                ' not caught in this method.
                Dim myAdapter As New Mydata(adoConn, "", "")
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program" & _
                          "   WHERE ProCode = 'TACKDi'"
                myAdapter.GetDataset(Data, sqlStr, "ADM_Program", False)
                ' The insert runs only when no ADM_Program row has ProCode 'TACKDi', so the row is
                ' not added a second time when this method runs again.
                If Data.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' ProName and ProName_E are given the same text.
                        cmdsqlStr = " INSERT INTO ADM_Program" & _
                                    " (ProCode" & _
                                    ", ProName " & _
                                    ", ProName_E" & _
                                    ")" & _
                             "  VALUES('TACKDi'" & _
                                    ", 'มองเห็นเงินเบี้ยขยัน'" & _
                                    ", 'มองเห็นเงินเบี้ยขยัน')"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                End If
            End If
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' CompanyID alone is the primary key, so this table holds at most one
                ' configuration row per company. The nvarchar columns use the Thai_CI_AS
                ' collation, which compares text case-insensitively and accent-sensitively.
                cmdsqlStr = "  CREATE TABLE [TAM_ConfigChie] " & _
                            "(	[CompanyID] [numeric](18, 0) NOT NULL ," & _
                            "	[ConfigMoney] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config1] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config2] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config3] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config4] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config5] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config6] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config7] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config8] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config9] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config10] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config11] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[Config12] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[ConfigMoneyDe] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[TopDeMoney] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "	[L1] [int] NULL ," & _
                            "	[L2] [int] NULL ," & _
                            "	[L3] [int] NULL ," & _
                            "	[L4] [int] NULL ," & _
                            "	[L5] [int] NULL ," & _
                            "	[L6] [int] NULL ," & _
                            "	CONSTRAINT [PK_TAM_ConfigChie] PRIMARY KEY  CLUSTERED " & _
                            "	([CompanyID]	)  ON [PRIMARY] " & _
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
        End If
    End Sub
    ''' <summary>
    ''' Applies the thresholds 215 and 216. N15, N16 and N17 are each added to TMP_DocEv in their
    ''' own transaction, so an existing N15 does not block N16 or N17.
    ''' </summary>
    Public Sub Update2013_11()
        If ckLase_UpdateinDataBase <= 215 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TMP_DocEv  Add N15 varchar(250) null  "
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
                cmdsqlStr = "ALTER TABLE  TMP_DocEv  Add N16 varchar(250) null  "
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
                cmdsqlStr = "ALTER TABLE  TMP_DocEv  Add N17 varchar(250) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close is called once, after the three column steps. The SF_travel step that follows
            ' creates its own connExecute.
            cExecute.Close()
        End If
        If ckLase_UpdateinDataBase <= 216 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  Add SF_travel varchar(250) null  "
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
    ''' Applies the thresholds 212, 213 and 214. Some steps here group several statements under one
    ''' transaction and one try, so the group either completes or stops at its first error, unlike
    ''' the single-statement steps elsewhere.
    ''' </summary>
    Public Sub Update2013_10()
        If ckLase_UpdateinDataBase <= 212 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The loop builds one ALTER per column by joining the counter into the name. For
                ' example, i = 3 gives ALTER COLUMN L3 varchar(250) null, and the second loop does
                ' the same for T1 through T10.
                For i = 1 To 10
                    cmdsqlStr = "ALTER TABLE  TAM_SetManHour  ALTER COLUMN L" & i & " varchar(250) null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' cmdConnection and Transaction are called again for each statement, in the
                    ' same order used for single statements, while BeginTransaction ran only once
                    ' before both loops.
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                Next
                For i = 1 To 10
                    cmdsqlStr = "ALTER TABLE  TAM_SetManHour  ALTER COLUMN T" & i & " varchar(250) null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                Next
                ' Commit is reached only after all twenty ALTER COLUMN statements succeed. An
                ' error on any of them jumps straight to Rollback, and the remaining columns are
                ' not altered.
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 213 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_TimeSheet  Add Brilanix_MLI varchar(20) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                ' Both columns are added under one try and one commit. An error on the first
                ' ALTER, for example because Brilanix_MLI already exists, jumps to Rollback, so
                ' Brilanix_MLD and the commit are skipped.
                cmdsqlStr = "ALTER TABLE  TAP_TimeSheet  Add Brilanix_MLD varchar(20) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 214 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This runs before the TAM_Travel_Rentador table is created and in its own
                ' transaction, so it succeeds or fails independently of that table.
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  Add Travel_Rentador tinyint null  "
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
                ' The XElement only carries a multi-line string literal. Its Value returns that
                ' text, line breaks and indentation included, and the text becomes the CREATE
                ' TABLE statement.
                Dim sql As New XElement("x")
                ' ID and ID_Company together form the clustered key, so an ID may repeat across
                ' companies but not within one company.
                sql.Add("
                                CREATE TABLE  [TAM_Travel_Rentador](
	                                [ID] [numeric](18, 0) NOT NULL,
	                                [ID_Company] [numeric](18, 0) NOT NULL,
	                                [GN1] [nvarchar](5) NULL,
	                                [GN2] [float] NULL,
	                                [GH1] [nvarchar](5) NULL,
	                                [GH2] [float] NULL,
	                                [R1] [nvarchar](50) NULL,
	                                [R2] [nvarchar](50) NULL,
	                                [R3] [nvarchar](50) NULL,
	                                [R4] [nvarchar](50) NULL,
	                                [R5] [nvarchar](50) NULL,
	                                [R6] [nvarchar](50) NULL,
	                                [R7] [nvarchar](50) NULL,
	                                [R8] [nvarchar](50) NULL,
	                                [R9] [nvarchar](50) NULL,
	                                [R10] [nvarchar](50) NULL,
                                 CONSTRAINT [PK_TAM_Travel_Rentador] PRIMARY KEY CLUSTERED 
                                (
	                                [ID] ASC,
	                                [ID_Company] ASC
                                ) 
                                ) ON [PRIMARY]
                            ")
                cmdsqlStr = sql.Value.ToString()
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
