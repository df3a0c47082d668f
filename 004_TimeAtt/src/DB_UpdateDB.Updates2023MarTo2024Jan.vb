' Brings an existing SQL Server schema forward by running DDL statements (new tables, added or
' altered columns, a default constraint and a view) and by registering reports, each step gated on
' the stored update number ckLase_UpdateinDataBase. Every gate compares with <=, so a database at
' or below a threshold receives that step, and a lower number receives more steps. Some steps also
' require one specific LoginTime.TypeProcess value or Ck_TypeProgram_Telrovik = 2. Every SQL
' statement runs in its own Try block with a fresh connExecute and the same call order:
' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit. A failing
' statement does not stop the ones after it; some Catch blocks call Rollback and others do
' nothing.
Partial Public Class DB_UpdateDB

    Sub Update2024_01()
        ' The two thresholds are tested independently. A stored number of 454 runs both blocks
        ' because 454 <= 455 and 454 <= 456, while 456 runs only the second.
        If ckLase_UpdateinDataBase <= 455 Then
            Try
                ' Each statement gets its own connExecute and transaction, so a failure here is
                ' confined to this one CREATE TABLE.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " CREATE TABLE  [TAM_ckCom]( [ckCom] [varchar](200) NULL ) ON [PRIMARY]  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' Reached when any call in the Try throws, for example because TAM_ckCom already
                ' exists. After the rollback, execution continues with the next threshold check.
                cExecute.Rollback()

            End Try
        End If

        If ckLase_UpdateinDataBase <= 456 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite key allows one row per PersonID and SP pair. A second insert with
                ' the same pair is rejected, while the same person with a different SP is
                ' accepted.
                cmdsqlStr = "  CREATE TABLE  [Tmp_PaySp1_3]([PersonID] [numeric](18, 0) NOT NULL,[SP] [int] NOT NULL, [DateS] [date] NULL , CONSTRAINT [PK_Tmp_PaySp1_3] PRIMARY KEY CLUSTERED  ([PersonID] ASC, [SP] ASC )) ON [PRIMARY]   "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
            Try
                ' This runs in a separate Try from the table creation above, so the column is
                ' still added when the CREATE TABLE fails.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The new column is nullable, so existing PNM_Cmb5 rows receive NULL and the ALTER
                ' succeeds on a table that already holds data.
                cmdsqlStr = "ALTER TABLE  PNM_Cmb5   Add  OT_Micro  int null"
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

    Sub Update2023_11_02()
        ' Runs only for a stored number of 454 or lower. A database at 455 or above skips it.
        If ckLase_UpdateinDataBase <= 454 Then


            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' If tmp_Leave4 is already present, SQL Server rejects the ALTER, and the Catch
                ' rolls back without stopping the caller.
                cmdsqlStr = "ALTER TABLE  TAP_DataTime   Add  tmp_Leave4  int null"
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

    Sub Update2023_9()
        If ckLase_UpdateinDataBase <= 453 Then
            ' Both conditions must hold: the stored number must be 453 or lower and TypeProcess
            ' must equal exactly 224. Any other process type skips all six statements.
            If LoginTime.TypeProcess = 224 Then


                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' ID_ is an identity column starting at 1 and rising by 1, so inserts must
                    ' leave it out. Each row ties ID_Company and LevelID to three Incom amounts.
                    cmdsqlStr = "CREATE TABLE  [TAM_ConFigGarvoRia]([ID_] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[ID_Company] [numeric](18, 0) NULL,[LevelID] [numeric](18, 0) NULL,[Incom_1] [float] NULL,	[Incom_2] [float] NULL,	[Incom_3] [float] NULL, CONSTRAINT [PK_TAM_ConfileGarvoRia] PRIMARY KEY CLUSTERED ([ID_] ASC)) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' StatusDel is the only nullable-free column besides the identity key, and it
                    ' has no default, so every insert must supply a value for it or be rejected.
                    cmdsqlStr = "CREATE TABLE  [TAP_GarvoRiaIncom]([ID_GarvoRia] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[PersonID] [numeric](18, 0) NULL,[Date_] [datetime] NULL,[ID_JobOT] [numeric](18, 0) NULL,[Cmb5ID] [numeric](18, 0) NULL,	[Type_] [bit] NULL,[Allowance] [float] NULL,[Accommodation_cost] [float] NULL,[File_] [varchar](250) NULL,[StatusDel] [bit] NOT NULL,[UserObmevik] [varchar](100) NULL,[Approve] [varchar](1) NULL,[Nmemo] [varchar](250) NULL,[Data_Save] [datetime] NULL,[HR_Approve] [varchar](250) NULL,[HR_Memo] [varchar](250) NULL,[User_Approve] [varchar](150) NULL,[User_Approve2] [varchar](150) NULL,[User_Approve3] [varchar](150) NULL,[User_Approve4] [varchar](150) NULL,[User_Approve5] [varchar](150) NULL,[User_Approve6] [varchar](150) NULL,[User_Approve1Memo] [varchar](250) NULL,[User_Approve2Memo] [varchar](250) NULL,[User_Approve3Memo] [varchar](250) NULL,[User_Approve4Memo] [varchar](250) NULL,[User_Approve5Memo] [varchar](250) NULL,[User_Approve6Memo] [varchar](250) NULL, CONSTRAINT [PK_TAP_GarvoRiaIncom] PRIMARY KEY CLUSTERED ([ID_GarvoRia] ASC)) ON [PRIMARY]"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' This depends on the TAP_GarvoRiaIncom table created just above. The default
                    ' fills Data_Save only when an insert leaves that column out; an explicit NULL
                    ' is still stored as NULL.
                    cmdsqlStr = "ALTER TABLE  [TAP_GarvoRiaIncom] ADD  CONSTRAINT [DF_TAP_GarvoRiaIncom_Data_Save]  DEFAULT (getdate()) FOR [Data_Save]"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' CreateBy, DeleteBy and DateDelete are added after the CREATE TABLE rather
                    ' than inside it. They are therefore applied both when the table was just
                    ' created and when it already existed without them.
                    cmdsqlStr = "ALTER TABLE  [TAP_GarvoRiaIncom] ADD   CreateBy numeric(18, 0) null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  [TAP_GarvoRiaIncom] ADD  DeleteBy numeric(18, 0)  null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' If any of these three columns already exists, its ALTER fails inside its own
                    ' Try, and the other two are unaffected.
                    cmdsqlStr = "ALTER TABLE  [TAP_GarvoRiaIncom] ADD    DateDelete DateTime null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try


            End If
        End If

    End Sub

    Sub Update2023_8()
        ' A stored number of 452 or lower runs both statements, with no process-type condition.
        If ckLase_UpdateinDataBase <= 452 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Royal_Per is nullable, so existing TAM_ConfigLeave rows keep working with NULL
                ' until a value is set.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigLeave  add  Royal_Per  float null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_Company alone is the key, so each company holds at most one row of the six L
                ' columns.
                cmdsqlStr = " CREATE TABLE  [TAM_ConfigRoyal]([ID_Company] [int] NOT NULL,[L1] [nvarchar](50) NULL,[L2] [nvarchar](50) NULL,[L3] [nvarchar](50) NULL,[L4] [nvarchar](50) NULL,[L5] [nvarchar](50) NULL,[L6] [nvarchar](50) NULL, CONSTRAINT [PK_TAM_ConfigRoyal] PRIMARY KEY CLUSTERED  ([ID_Company] ASC ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

        End If

    End Sub

    Sub Update2023_7()
        ' Three independent thresholds (449, 450, 451) are checked in turn. A database at 449
        ' receives all three steps, at 450 the last two, and at 451 only the TAP_MicroTotalLeave
        ' table.
        If ckLase_UpdateinDataBase <= 449 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' S_, E_ and To_ are plain nullable ints tied to a company through ID_Company,
                ' with ID as the identity key.
                cmdsqlStr = "CREATE TABLE [TAM_EarlyCuttoABS]([ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[ID_Company] [numeric](18, 0) NULL,[S_] [int] NULL,[E_] [int] NULL,[To_] [int] NULL, CONSTRAINT [PK_TAM_EarlyCuttoABS] PRIMARY KEY CLUSTERED ([ID] ASC) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

        End If

        ' The two reports are registered only when Ck_TypeProgram_Telrovik is 2. Meeting the version
        ' threshold alone does not add them.
        If ckLase_UpdateinDataBase <= 450 Then
            'เพิ่มรายงาน
            If Ck_TypeProgram_Telrovik = 2 Then
                ' The two calls differ only in report code, Thai and English titles and the final
                ' number. They run outside any Try block here.
                InsertReport_Telrovik("TA", "TAR5_10", "รายงานการทำโอที แยกตาม  JOB", "OT working report by JOB", 428.1)
                InsertReport_Telrovik("TA", "TAR5_11", "รายงานการทำโอที สรุป ตาม  JOB", "OT working report summarized by JOB", 428.2)
            End If
        End If

        If ckLase_UpdateinDataBase <= 451 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key allows one row per person per TSYear, TSMonth and TSPeriod. Because
                ' those three are varchar(4), the clustered order compares them as text, so a
                ' month stored as "10" sorts before "9".
                cmdsqlStr = " CREATE TABLE [TAP_MicroTotalLeave]( [PersonID] [numeric](18, 0) NOT NULL,[TSYear] [varchar](4) NOT NULL,	[TSMonth] [varchar](4) NOT NULL,[TSPeriod] [varchar](4) NOT NULL,[WorkLife] [nvarchar](20) NULL,	[Leave1I] [float] NULL,	[Leave2I] [float] NULL,	[Leave3I] [float] NULL,	[Leave4I] [float] NULL,	[Leave5I] [float] NULL,	[Leave6I] [float] NULL,	[Leave7I] [float] NULL,	[Leave8I] [float] NULL,	[Leave9I] [float] NULL,	[Leave10I] [float] NULL,[Leave11I] [float] NULL,[Leave12I] [float] NULL,[Leave13I] [float] NULL,[Leave14I] [float] NULL,[Leave15I] [float] NULL,[Leave16I] [float] NULL,[Leave17I] [float] NULL,[Leave18I] [float] NULL,[Leave19I] [float] NULL,[Leave20I] [float] NULL,[Leave21I] [float] NULL,[SDate] [datetime] NULL,[EDate] [datetime] NULL, CONSTRAINT [PK_TAP_MicroTotalLeave_1] PRIMARY KEY CLUSTERED ( [PersonID] ASC, [TSYear] ASC,	[TSMonth] ASC,	[TSPeriod] ASC) ) ON [PRIMARY]    "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

        End If
    End Sub

    Sub Update2023_6()

        If ckLase_UpdateinDataBase <= 447 Then
            ' Runs only when the stored number is 447 or lower and TypeProcess equals 351.
            If LoginTime.TypeProcess = 351 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The key IDcompany plus Y_ allows one Count value per company per year. A
                    ' duplicate year for the same company is rejected.
                    cmdsqlStr = "CREATE TABLE [TAM_ConfigSummerBang]([IDcompany] [numeric](18, 0) NOT NULL,[Y_] [int] NOT NULL,[Count] [float] NULL, CONSTRAINT [PK_TAM_ConfigSummerBang] PRIMARY KEY CLUSTERED ([IDcompany] ASC,[Y_] ASC ) ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The key allows one row per company, year and month, with UserTranfer and
                    ' Date_ as optional extra data.
                    cmdsqlStr = "   CREATE TABLE  [Tmp_SummerObririo]( [IDcomnpany] [numeric](18, 0) NOT NULL,  [Year] [int] NOT NULL,[Month] [int] NOT NULL, [UserTranfer] nvarchar(50) NULL,	[Date_] [datetime] NULL, CONSTRAINT [PK_Tmp_SummerObririo] PRIMARY KEY CLUSTERED  ( [IDcomnpany] ASC, [Year] ASC, [Month] ASC )  ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Unlike the block just above, this Catch rolls back the transaction before
                    ' execution moves on.
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' This is the per-person counterpart of Tmp_SummerObririo, keyed by PersonID,
                    ' year and month.
                    cmdsqlStr = " CREATE TABLE [Tmp_SummerObririoDetial]( [PersonID] [numeric](18, 0) NOT NULL,[Year] [int] NOT NULL,[Month] [int] NOT NULL,[UserTranfer] [nvarchar](50) NULL, [Date_] [datetime] NULL, CONSTRAINT [PK_Tmp_SummerObririoDetial] PRIMARY KEY CLUSTERED ([PersonID] ASC,[Year] ASC,[Month] ASC ) ) ON [PRIMARY] "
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

        If ckLase_UpdateinDataBase <= 448 Then

        End If
    End Sub

    Sub Update2023_4()
        If ckLase_UpdateinDataBase <= 445 Then
            ' The view is created only for TypeProcess 346 and a stored number of 445 or lower.
            ' CREATE VIEW fails if View_OT already exists, and the empty Catch then ignores that
            ' failure.
            If LoginTime.TypeProcess = 346 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The XML literal holds the multi-line SQL as element text. The SQL inside
                    ' must not contain < or & characters, because VB would read them as markup.
                    Dim xRoot As XElement = <x>
                                    CREATE VIEW [dbo].[View_OT]
                                    AS
                                    SELECT        dbo.TAM_TimeDay.WorkDay, dbo.COM_Company.Company_NameT, dbo.PNM_Cmb1.Cmb1NameT, dbo.PNM_Cmb2.Cmb2NameT, dbo.PNM_Cmb3.Cmb3NameT, dbo.PNM_Cmb4.Cmb4NameT, dbo.PNM_Cmb5.Cmb5NameT, 
                                                             dbo.PNM_Cmb6.Cmb6NameT, dbo.PNM_Position.PositionNameT, dbo.PNT_Person.PersonCode, dbo.PNM_Initial.InitialT, dbo.PNT_Person.FnameT, dbo.PNT_Person.LnameT, dbo.TAM_TimeDay.TimeIN, 
                                                             dbo.TAM_TimeDay.TimeOut, dbo.TAM_TimeDay.OTH1, dbo.TAM_TimeDay.OTH2, dbo.TAM_TimeDay.OTH3, dbo.TAM_TimeDay.OTH4, dbo.TAM_TimeDay.OTH5, dbo.TAM_TimeDay.tmp_1, dbo.TAM_TimeDay.tmp_2, 
                                                             dbo.TAM_TimeDay.tmp_3, dbo.TAM_TimeDay.tmp_4, dbo.TAM_TimeDay.tmp_5
                                    FROM            dbo.PNM_Cmb1 INNER JOIN
                                                             dbo.PNT_Person ON dbo.PNM_Cmb1.Cmb1ID = dbo.PNT_Person.Cmb1ID INNER JOIN
                                                             dbo.PNM_Cmb2 ON dbo.PNT_Person.Cmb2ID = dbo.PNM_Cmb2.Cmb2ID INNER JOIN
                                                             dbo.PNM_Cmb3 ON dbo.PNT_Person.Cmb3ID = dbo.PNM_Cmb3.Cmb3ID INNER JOIN
                                                             dbo.PNM_Cmb4 ON dbo.PNT_Person.Cmb4ID = dbo.PNM_Cmb4.Cmb4ID INNER JOIN
                                                             dbo.PNM_Cmb5 ON dbo.PNT_Person.Cmb5ID = dbo.PNM_Cmb5.Cmb5ID INNER JOIN
                                                             dbo.PNM_Cmb6 ON dbo.PNT_Person.cmb6ID = dbo.PNM_Cmb6.cmb6ID INNER JOIN
                                                             dbo.PNM_Position ON dbo.PNT_Person.PositionID = dbo.PNM_Position.PositionID INNER JOIN
                                                             dbo.PNM_Initial ON dbo.PNT_Person.InitialID = dbo.PNM_Initial.InitialID INNER JOIN
                                                             dbo.COM_Company ON dbo.PNT_Person.CompanyID = dbo.COM_Company.ID_Company INNER JOIN
                                                             dbo.TAM_TimeDay ON dbo.PNT_Person.PersonID = dbo.TAM_TimeDay.PersonID

                                </x>

                    ' Value returns the text inside <x>, including its leading newlines and
                    ' indentation. SQL Server ignores that whitespace, so CREATE VIEW is still the
                    ' first statement of the batch.
                    cmdsqlStr = xRoot.Value

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
            End If
        End If


    End Sub
    Sub Update2023_3()
        If ckLase_UpdateinDataBase <= 444 Then
            ' All three tmpManpower columns need both a stored number of 444 or lower and
            ' TypeProcess 327.
            If LoginTime.TypeProcess = 327 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Each column is added in its own Try, so an existing OT_DayTime does not stop
                    ' ShiftA_OT_H or ShiftB_OT_H from being added.
                    cmdsqlStr = "ALTER TABLE  tmpManpower  Add   OT_DayTime  float null"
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
                    cmdsqlStr = "ALTER TABLE  tmpManpower  Add   ShiftA_OT_H  float null"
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
                    cmdsqlStr = "ALTER TABLE  tmpManpower  Add   ShiftB_OT_H  float null"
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
        ' This block has no TypeProcess condition, so every installation at 445 or lower runs it.
        If ckLase_UpdateinDataBase <= 445 Then
            ' k runs from 1 to 7 and builds the column names Shift_D1 through Shift_D7. For
            ' example, k = 3 gives "ALTER TABLE TAP_DataTime ALTER COLUMN Shift_D3 varchar(11)
            ' null".
            For k As Integer = 1 To 7
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' If a stored value in that column does not fit in varchar(11), or the column
                    ' is absent, SQL Server rejects the change. The empty Catch then skips it, and
                    ' the loop continues with the next k.
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime  ALTER COLUMN  Shift_D" & k & "  varchar(11) null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                End Try
            Next

        End If

    End Sub


End Class
