' Applies schema upgrades to the time-attendance SQL Server database. Each block is gated on the
' number in ckLase_UpdateinDataBase, so a database whose stored number is at or below a block's
' threshold receives that block's changes. Every step runs the same sequence on the shared
' cExecute field: create a fresh connExecute, BeginTransaction, set sqlStr from cmdsqlStr,
' cmdConnection, Transaction, ExecuteNonQuery, then Commit, with Rollback in the Catch. Steps sit
' in separate Try blocks, so a failing statement, such as adding a column that already exists, is
' swallowed and later steps still run. None of the methods change ckLase_UpdateinDataBase, so
' running a method twice retries its statements and relies on those failures being absorbed.
Imports System.Data.SqlClient
Imports System.Collections.BitArray
Imports System.Math
Imports System.Xml.Linq



Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

#Region "version 2014"

    ''' <summary>
    ''' Adds the 2014 columns. The thresholds 218, 220 and 221 are tested independently, so a
    ''' database at 219 skips the first block but gets the other two. For example, with
    ''' ckLase_UpdateinDataBase = 220 the 218 test is false and both the 220 and 221 tests are true.
    ''' </summary>
    Sub Update2014_01()

        If ckLase_UpdateinDataBase <= 218 Then
            ' sum11 and sum12 get separate transactions, so if sum11 already exists, rolling back
            ' that step does not stop sum12 from being added.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add  sum11 [varchar] (100) NULL"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                ' The exception is discarded after rolling back. Nothing is reported or logged, so
                ' a failed step goes unnoticed.
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add  sum12 [varchar] (100) NULL"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


        End If
        ' Using <= rather than = means any older database also gets this column, not only one
        ' sitting exactly at 220.
        If ckLase_UpdateinDataBase <= 220 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_Datatime  add  UserObmevik varchar(50) NULL"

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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  Ck_TimeIn_outNot_Show [bit] NULL"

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
#End Region

#Region "version 2013"
    ''' <summary>
    ''' Rebuilds the rptTimeinOutShowDay1 view, registers the TACKDi program entry when running in
    ''' Warning mode, and creates TAM_ConfigChie, all under the single threshold of 217.
    ''' </summary>
    Sub Update2013_12()

        If ckLase_UpdateinDataBase <= 217 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Dropping first lets the CREATE VIEW below replace an existing definition. If the
                ' view does not exist, the drop fails and is rolled back, and the create still
                ' runs.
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
                ' The CROSS JOIN pairs every person with every date in TAT_R_Date, giving one row
                ' per person per date. With 3 people and 5 distinct dates the view yields 15 rows.
                ' DISTINCT removes repeats that duplicate date rows would otherwise produce.
                cmdsqlStr = "   CREATE VIEW rptTimeinOutShowDay1 AS   " & _
                  "SELECT DISTINCT TAT_R_Date.T_Date, PNT_Person.PersonCardID, PNT_Person.CompanyID, PNT_Person.PersonID  " & _
                  "FROM  PNT_Person CROSS JOIN     TAT_R_Date  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
            ' Closes the connection used by the view steps before the lookup below, which goes
            ' through Mydata on adoConn rather than through cExecute.
            cExecute.Close()

            ' The program entry is registered only when the login's process type is Warning.
            ' Otherwise this block is skipped and ADM_Program is left unchanged.
            If LoginTime.TypeProcess = ClsTypeProcess.Warning Then
                Dim cTagmydata As Mydata
                Dim _dsTotal As New DataSet
                cTagmydata = New Mydata(adoConn, "", "")
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'TACKDi'"
                cTagmydata.GetDataset(_dsTotal, sqlStr, "ADM_Program", False)
                ' Inserting only when no TACKDi row exists keeps repeated runs from adding
                ' duplicate program entries.
                If _dsTotal.Tables("ADM_Program").Rows.Count <= 0 Then

                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' The same Thai text is stored in both ProName and ProName_E.
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " & _
                        " VALUES('TACKDi', 'มองเห็นเงินเบี้ยขยัน', 'มองเห็นเงินเบี้ยขยัน')"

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
                ' CompanyID is the clustered primary key, so the table holds at most one
                ' configuration row per company. If the table already exists, CREATE fails and the
                ' step is rolled back.
                cmdsqlStr = "  CREATE TABLE [TAM_ConfigChie] (" & _
        "	[CompanyID] [numeric](18, 0) NOT NULL ," & _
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
        "	(" & _
        "[CompanyID]	" & _
        ")  ON [PRIMARY] " & _
        ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Closes whichever connExecute ran most recently. This is the TAM_ConfigChie step,
            ' because the earlier insert block also reassigns cExecute.
            cExecute.Close()
        End If

    End Sub
    ''' <summary>
    ''' Adds columns N15 to N17 to TMP_DocEv for databases at or below 215, and SF_travel to
    ''' TAM_SETUPCompany for those at or below 216.
    ''' </summary>
    Sub Update2013_11()
        If ckLase_UpdateinDataBase <= 215 Then
            ' Each column gets its own transaction, so an existing N15 does not block N16 or N17.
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
            ' Only this block closes cExecute; the 216 block below leaves its connection as it is.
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
    ''' Widens columns on TAM_SetManHour to varchar(250), adds two TAP_TimeSheet columns, and
    ''' creates the travel rate table along with a new TAP_OTNormal column.
    ''' </summary>
    Sub Update2013_10()
        If ckLase_UpdateinDataBase <= 212 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' All twenty ALTER COLUMN statements for L1 to L10 and T1 to T10 share one
                ' transaction. The first failure jumps to the Catch, rolls back, and skips the
                ' rest of both loops.
                For i = 1 To 10

                    ' The column name is built by concatenation, so i = 3 gives ALTER COLUMN L3.
                    cmdsqlStr = "ALTER TABLE  TAM_SetManHour  ALTER COLUMN L" & i & " varchar(250) null  "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' cmdConnection and Transaction are repeated before every ExecuteNonQuery
                    ' after sqlStr changes, in the same order used for single statements.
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
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
        End If

        ' Both TAP_TimeSheet columns share one transaction, so if Brilanix_MLI already exists, the
        ' Brilanix_MLD add is never attempted.
        If ckLase_UpdateinDataBase <= 213 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_TimeSheet  Add Brilanix_MLI varchar(20) null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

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
                ' The XElement only carries the multi-line CREATE TABLE text. Add stores it as the
                ' element's text content, and Value reads it back as one string with its line
                ' breaks and tabs intact.
                Dim _tag As New XElement("x")
                ' The primary key is the pair ID and ID_Company, so the same ID may appear once
                ' for each company.
                _tag.Add("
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


                cmdsqlStr = _tag.Value.ToString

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
    ''' Creates the automatic file-load log table and two Talmevio tables, and adds N4 and N5 to
    ''' tmp_ConfigBang. The blocks run in the order 212, 210, 211, each tested on its own.
    ''' </summary>
    Sub Update2013_07()
        If ckLase_UpdateinDataBase <= 212 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TimeLoad is the clustered primary key, so two load records with the same
                ' timestamp cannot both be stored.
                cmdsqlStr = "CREATE TABLE  [TMP_LoadFileAuto](" & _
          " [TimeLoad] [datetime] NOT NULL," & _
          "	[File_] [nvarchar](250) NULL," & _
          "	[RCont] [int] NULL," & _
          "	[ECont] [int] NULL," & _
          "	[SCont] [int] NULL," & _
          " CONSTRAINT [PK_TMP_LoadFileAuto] PRIMARY KEY CLUSTERED " & _
         " ( " & _
          "[TimeLoad] ASC" & _
          " )) ON [PRIMARY] "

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

                ' The default is added separately from CREATE TABLE because it needs the table to
                ' exist. Being in its own Try, it is still attempted when the create fails because
                ' the table is already there. With it in place, an insert that omits TimeLoad gets
                ' getdate().
                cmdsqlStr = "ALTER TABLE  [TMP_LoadFileAuto] ADD  CONSTRAINT [DF_TMP_LoadFileAuto_TimeLoad] " & _
                            " DEFAULT (getdate()) FOR [TimeLoad]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
        End If

        If ckLase_UpdateinDataBase <= 210 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The ID_Company key allows one configuration row per company. S1 to S5 are
                ' fixed-length nchar(50), so stored values come back padded with spaces to 50
                ' characters.
                cmdsqlStr = "CREATE TABLE  [tmp_CongfigTalmevio](" & _
        "	[ID_Company] [numeric](18, 0) NOT NULL," & _
        " [LateM] [int] NULL," & _
        "	[S1] [nchar](50) NULL," & _
        "	[S2] [nchar](50) NULL," & _
        "	[S3] [nchar](50) NULL," & _
        "	[S4] [nchar](50) NULL," & _
        "	[S5] [nchar](50) NULL," & _
        " CONSTRAINT [PK_tmp_CongfigTalmevio] PRIMARY KEY CLUSTERED " & _
      "( " & _
        "[ID_Company] ASC" & _
      " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
      " ) ON [PRIMARY]"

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
                ' Late values are keyed by position within a company through the composite primary
                ' key of PositionID and CompanyID.
                cmdsqlStr = "CREATE TABLE  [Tmp_TalmevioLatePosition](" & _
      "	[PositionID] [numeric](18, 0) NOT NULL," & _
      "	[CompanyID] [numeric](18, 0) NOT NULL," & _
      "	[Late] [float] NULL," & _
      " CONSTRAINT [PK_Tmp_TalmevioLatePosition] PRIMARY KEY CLUSTERED " & _
     "(" & _
      "[PositionID] ASC," & _
      "	[CompanyID] ASC" & _
     " )) ON [PRIMARY]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If

        ' N4 and N5 are added in separate transactions, so one existing column does not prevent
        ' adding the other.
        If ckLase_UpdateinDataBase <= 211 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE   tmp_ConfigBang  ADD N4 varchar(250) null  "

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
                cmdsqlStr = "ALTER TABLE   tmp_ConfigBang  ADD N5 varchar(250) null  "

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
    ''' Adds TimeSartToEnd to TAP_TimeMachine. For databases at or below 208, it also widens
    ''' tmp_ConfigBang.N2 and adds DateSumLateperYear to TAM_SETUPCompany.
    ''' </summary>
    Sub Update2013_06()

        If ckLase_UpdateinDataBase <= 207 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_TimeMachine  add TimeSartToEnd nvarchar(50) null "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If

        If ckLase_UpdateinDataBase <= 208 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ALTER COLUMN changes N2 in place to varchar(250) NULL. If existing data cannot
                ' be converted to the new type, the statement fails and is rolled back.
                cmdsqlStr = "ALTER TABLE   tmp_ConfigBang  ALTER COLUMN N2 varchar(250) null  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

            ' This sits in a separate Try, so the TAM_SETUPCompany column is still added even when
            ' the N2 change fails.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add DateSumLateperYear  [datetime] null "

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

#End Region
End Class
