' Applies incremental schema changes to the time-attendance database: it creates tables, adds
' nullable columns, changes column types to float, and backfills or stamps values. Every step uses
' the same pattern on the shared cExecute and cmdsqlStr fields: build a fresh connExecute, begin a
' transaction, set the SQL text, execute it, commit, and on any exception roll back, then close.
' Exceptions are caught per step, so a failing statement, such as creating a table that already
' exists, undoes only its own step and the method goes on to the next. Where the dialects differ,
' adoConn selects the text: 1 gives bracketed T-SQL with IDENTITY and Thai_CI_AS collation, 2
' gives DBA-owned tables with DEFAULT autoincrement. Update3, Update4, Update_ and Update5 do not
' call each other.
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Creates TAP_tmpEmpSELMEDOR, TAP_OT_Old_Period and TAP_BrilanixDeducService, then adds
    ''' SP_Brilanix to TAP_Diligent. Each of the four runs in its own transaction, so a failure in
    ''' one does not undo the others that already committed.
    ''' </summary>
    Sub Update3()
        Try
            ' A new connExecute is built for each step and closed after it, so no connection or
            ' open transaction carries over from one statement into the next.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' TmpID is an identity column counting from 1 in steps of 1 and is the clustered
            ' primary key. All text columns are nvarchar(50) with the Thai case-insensitive
            ' collation.
            If adoConn = 1 Then
                cmdsqlStr = " CREATE TABLE [TAP_tmpEmpSELMEDOR] (" & _
                            "[TmpID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "[PersonID] [numeric](18, 0) NULL ," & _
                            "[Section_code] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[EmpCode] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[EmpNameE] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & _
                            "[Sername] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[Shift] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[RoodCardorNot] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[thaiName] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[ExpirdDate] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "CONSTRAINT [PK_TAP_EmpSELMEDOR] PRIMARY KEY  CLUSTERED " & _
                            "([TmpID])  ON [PRIMARY] " & _
                            " ) ON [PRIMARY] "
            End If
            ' Same table in the adoConn = 2 dialect: DEFAULT autoincrement stands in for IDENTITY,
            ' the columns are varchar with no collation, and PersonID is declared numeric(30,0).
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAP_tmpEmpSELMEDOR (" & vbTab &
                            "tmpID numeric(18,0) NOT NULL DEFAULT autoincrement," & vbTab &
                            "PersonID numeric(30,0) NULL,Section_code varchar(50) NULL,EmpCode varchar(50) NULL," & vbTab &
                            "EmpNameE varchar(50) NULL,Sername varchar(50) NULL," & vbTab &
                            "Shift varchar(50) NULL,RoodCardorNot varchar(50) NULL,thaiName varchar(50) NULL," & vbTab &
                            "ExpirdDate varchar(50) NULL,PRIMARY KEY ( tmpID ));"
            End If
            ' The order sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit is repeated
            ' unchanged in every step of this file. The SQL text must be in sqlStr before
            ' ExecuteNonQuery runs.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Any exception lands here, including the error from re-creating an existing table.
            ' Running Update3 a second time therefore rolls back each duplicate CREATE and moves
            ' on instead of stopping.
            cExecute.Rollback()
        End Try
        ' Close sits outside the Try, so it runs after both a commit and a rollback.
        cExecute.Close()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Year, month and period are stored as text, and OT1 to OT6 hold at most 6 characters
            ' each. The only key is the identity OT_OldPeriod, so nothing stops two rows for the
            ' same person and period.
            If adoConn = 1 Then
                cmdsqlStr = "CREATE TABLE [TAP_OT_Old_Period] (" & _
                        "[OT_OldPeriod] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                        "[personID] [numeric](18, 0) NULL ," & _
                        "[Y_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[M_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[Period_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[OT1] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                        "[OT2] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                        "[OT3] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                        "[OT4] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                        "[OT5] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                        "[OT6] [nvarchar] (6) COLLATE Thai_CI_AS NULL ," & _
                        "[Note_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                        "CONSTRAINT [PK_TAP_OT_Old_Period] PRIMARY KEY  CLUSTERED " & _
                        "([OT_OldPeriod]) ON [PRIMARY] " & _
                         ") ON [PRIMARY]"
            End If
            ' In this dialect the CREATE also declares the float columns Shift_D, Shift_B, Sp2,
            ' Sp3 and Sp4, which the adoConn = 1 text does not include.
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAP_OT_Old_period (" & _
                            "OT_OldPeriod numeric(18,0) NOT NULL DEFAULT autoincrement," & _
                            "personID numeric(18,0) NULL," & _
                            "Y_ varchar(50) NULL,M_ varchar(50) NULL,Period_ varchar(50) NULL," & _
                            vbTab & _
                            "OT1 varchar(6) NULL,OT2 varchar(6) NULL,OT3 varchar(6) NULL,OT4 varchar(6) NULL," & _
                            "OT5 varchar(6) NULL,OT6 varchar(6) NULL,Note_ varchar(250) NULL," & vbTab & _
                            "Shift_D float NULL," & vbTab & _
                            "Shift_B float NULL," & vbTab & _
                            "Sp2 float NULL," & _
                            "Sp3 float NULL,Sp4 float NULL," & _
                            "PRIMARY KEY ( OT_OldPeriod ));"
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
            If adoConn = 1 Then
                ' The composite key (PersonID, Date_Deduc) allows one row per person per
                ' Date_Deduc value. For example, two deductions for person 15 need different
                ' Date_Deduc values, or the second insert fails on the key.
                cmdsqlStr = "CREATE TABLE [TAP_BrilanixDeducService] (" & vbTab & _
                                "[PersonID] [numeric](18, 0) NOT NULL ," & vbTab & _
                                "[Date_Deduc] [datetime] NOT NULL ," & vbTab & _
                                "[Money_Deduc] [float] NULL ," & _
                                "[Memo_] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                                "CONSTRAINT [PK_TAP_BrilanixDeducService] PRIMARY KEY  CLUSTERED " & _
                                " ([PersonID],[Date_Deduc] )  ON [PRIMARY] " & _
                                ") ON [PRIMARY]"
            End If
            If adoConn = 2 Then
                ' Date_Deduc is timestamp here and datetime on the T-SQL side. Both columns are
                ' NOT NULL because they make up the primary key.
                cmdsqlStr = " CREATE TABLE DBA.TAP_BrilanixDeducService (" & vbTab & _
                            "PersonID numeric(18,0) NOT NULL," & vbTab & _
                            "Date_Deduc timestamp NOT NULL," & vbTab & _
                            "Money_Deduc float NULL," & _
                            "Memo_ varchar(250) NULL," & _
                            "PRIMARY KEY ( PersonID, Date_Deduc ));"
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
            ' One statement serves both dialects. The column is nullable, so existing rows simply
            ' get NULL and the ALTER needs no default.
            cmdsqlStr = " ALTER TABLE  TAP_Diligent   Add   SP_Brilanix  float  Null "
            cExecute.sqlStr = (cmdsqlStr)
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
    End Sub
    ''' <summary>
    ''' Creates TAM_FoodShiftCase, then adds ckShiftFood_Leave to TAM_Shift and Note_ to
    ''' TMP_Service. Each runs as its own committed or rolled-back step.
    ''' </summary>
    Sub Update4()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' FoodShiftType is nvarchar while CaseDetail, CustomerCase and FunctionCase are
                ' non-Unicode varchar. nMinute is a plain int, and FSID is the identity key.
                cmdsqlStr = "CREATE TABLE [TAM_FoodShiftCase] (" & vbTab & _
                            "[FSID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "[FoodShiftType] [nvarchar] (200) COLLATE Thai_CI_AS NULL ," & _
                            "[CaseDetail] [varchar] (200) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & _
                            "[nMinute] [int] NULL ," & _
                            "[CustomerCase] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[FunctionCase] [varchar] (200) COLLATE Thai_CI_AS NULL ," & _
                            "CONSTRAINT [PK_TAM_FoodShiftCase] PRIMARY KEY  CLUSTERED " & _
                            "([FSID])  ON [PRIMARY] " & _
                             " ) ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                ' In this dialect FunctionCase is declared varchar(250), and every other column
                ' follows the same order as the T-SQL table.
                cmdsqlStr = " CREATE TABLE DBA.TAM_FoodShiftCase (" & vbTab & _
                            "FSID numeric(18,0) NOT NULL DEFAULT autoincrement," & vbTab & _
                            "FoodShiftType varchar(200) NULL," & vbTab & _
                            "CaseDetail varchar(200) NULL," & vbTab & _
                            "nMinute integer NULL," & vbTab & _
                            "CustomerCase varchar(50) NULL," & vbTab & _
                            "FunctionCase varchar(250) NULL," & _
                            " PRIMARY KEY ( FSID ) );"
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
            ' The nullable Bit column reads NULL, not 0, for every existing shift until a value is
            ' written.
            cmdsqlStr = " ALTER TABLE  TAM_Shift  Add   ckShiftFood_Leave  Bit  Null "
            cExecute.sqlStr = (cmdsqlStr)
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
            ' Adds a nullable varchar(100) Note_ column. If the column already exists, the ALTER
            ' fails and only this step rolls back.
            cmdsqlStr = " ALTER TABLE TMP_Service  Add Note_  varchar(100)  Null "
            cExecute.sqlStr = (cmdsqlStr)
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
    End Sub
    ''' <summary>
    ''' Writes the fixed value 471 into Last_Update on every row of TAM_ConfigProgramTime, because
    ''' the UPDATE has no WHERE clause. The number is joined onto the text, giving "... Last_Update
    ''' =  471".
    ''' </summary>
    Sub Update_()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " Update TAM_ConfigProgramTime  set  Last_Update  =  " & 471
            cExecute.sqlStr = (cmdsqlStr)
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
    End Sub
    ''' <summary>
    ''' Changes the NewSummer and AVG_ column types, adds several nullable columns, creates lookup
    ''' tables and backfills Shift_Order. Two tables are created only for one process type.
    ''' </summary>
    Sub Update5()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' Changes NewSummer to float in place. The database converts the existing values,
                ' and if it refuses, only this step is rolled back.
                cmdsqlStr = " ALTER TABLE [TAP_SUMMER] ALTER COLUMN NewSummer  float"
            End If
            If adoConn = 2 Then
                ' Dialect 2 uses MODIFY instead of ALTER COLUMN to change the type.
                cmdsqlStr = "ALTER TABLE [TAP_SUMMER] Modify  NewSummer  float"
            End If
            cExecute.sqlStr = (cmdsqlStr)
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
            ' M_StartSummer is added to TAM_ConfigSummer and TAM_ConfigSummerClass in separate
            ' steps. The second ALTER still runs if the first table already had the column.
            cmdsqlStr = " ALTER TABLE TAM_ConfigSummer  Add  M_StartSummer  int  Null "
            cExecute.sqlStr = (cmdsqlStr)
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
            cmdsqlStr = " ALTER TABLE  TAM_ConfigSummerClass  Add  M_StartSummer  int  Null "

            cExecute.sqlStr = (cmdsqlStr)
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        ' Both Elnozo tables are created only when LoginTime.TypeProcess is 23. For any other
        ' value the two steps are skipped and no connection is opened for them.
        If LoginTime.TypeProcess = 23 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                If adoConn = 1 Then
                    ' The table holds one row per PersonID with two nullable int slots. Its key
                    ' constraint is named PK_TMP_.
                    cmdsqlStr = " CREATE TABLE [TMP_TmpElnozo] ( [PersonID] [numeric](18, 0) NOT NULL ,[Tmp1] [int] NULL ," + vbTab + "[Tmp2] [int] NULL ," + vbTab + "CONSTRAINT [PK_TMP_] PRIMARY KEY  CLUSTERED ([PersonID])  ON [PRIMARY] ) ON [PRIMARY] "
                End If
                If adoConn = 2 Then
                    cmdsqlStr = " CREATE TABLE DBA.TMP_TmpElnozo (PersonID numeric(18,0) NOT NULL, Tmp1 integer NULL,Tmp2 integer NULL,PRIMARY KEY ( PersonID ) );"
                End If
                cExecute.sqlStr = (cmdsqlStr)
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
                    ' The table holds one row per IDCompany, with V1 and V2 as nullable
                    ' numeric(18,0) values.
                    cmdsqlStr = " CREATE TABLE [TAM_TmpSETElnozo] ([IDCompany] [numeric](18, 0) NOT NULL ,[V1] [numeric](18, 0) NULL ," + vbTab + "[V2] [numeric](18, 0) NULL ," + vbTab + "CONSTRAINT [PK_TAM_TmpSETElnozo] PRIMARY KEY  CLUSTERED ([IDCompany])  ON [PRIMARY] ) ON [PRIMARY]"
                End If
                If adoConn = 2 Then
                    cmdsqlStr = "CREATE TABLE DBA.TAM_TmpSETElnozo (" + vbTab + "IDCompany numeric(18,0) NOT NULL," + vbTab + "V1 numeric(18,0) NULL," + vbTab + "V2 numeric(18,0) NULL," + vbTab + "PRIMARY KEY ( IDCompany ));"
                End If
                cExecute.sqlStr = (cmdsqlStr)
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' This step adds Shift_Order, and the next step fills it in. The backfill depends on
            ' this column, so these two steps must stay in this order.
            cmdsqlStr = " ALTER TABLE  TAP_LeaveForm  Add  Shift_Order Bit  Null "
            cExecute.sqlStr = (cmdsqlStr)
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
            ' This runs as a separate step, so even if the ALTER above rolled back because the
            ' column already existed, the UPDATE still sets every NULL Shift_Order to 1. Rows that
            ' already have 0 or 1 are left unchanged.
            cmdsqlStr = "update  TAP_LeaveForm  set  Shift_Order =1  Where Shift_Order  is  Null "
            cExecute.sqlStr = (cmdsqlStr)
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
            ' Adds a nullable DateTime column. Existing company rows get NULL.
            cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany  Add  ShowStartLeave     DateTime  Null "
            cExecute.sqlStr = (cmdsqlStr)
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
                ' ID_ is the identity key, and Shift is nvarchar(5) here. Several rows may share
                ' the same IDCompany because IDCompany is not part of the key.
                cmdsqlStr = " CREATE TABLE [TAM_Obnedor_Sp123] (" & vbTab & "[ID_] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ,[IDCompany] [numeric](18, 0) NULL ," & vbTab & "[Shift] [nvarchar] (5) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAM_Obnedor_Sp123] PRIMARY KEY  CLUSTERED " & vbTab & "([ID_])  ON [PRIMARY]  ) ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                ' In this dialect ID_, IDCompany and Shift are all numeric(30,0), and ID_ takes
                ' DEFAULT autoincrement.
                cmdsqlStr = "CREATE TABLE DBA.TAM_Obnedor_Sp123 (ID_ numeric(30,0) NOT NULL DEFAULT autoincrement,IDCompany numeric(30,0) NULL,Shift numeric(30,0) NULL,PRIMARY KEY ( ID_ )); "
            End If
            cExecute.sqlStr = (cmdsqlStr)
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
                ' The table holds one row per Id_Company, with an int SP_ConFig and a text
                ' Cut_config of up to 100 characters.
                cmdsqlStr = "  CREATE TABLE [TAM_ObnedorCutTime] (" & vbTab & "[Id_Company] [numeric](18, 0) NOT NULL ,[SP_ConFig] [int] NULL ,[Cut_config] [nvarchar] (100) COLLATE Thai_CI_AS NULL ," & vbTab & "CONSTRAINT [PK_TAM_ObnedorCutTime] PRIMARY KEY  CLUSTERED " & vbTab & "([Id_Company] )  ON [PRIMARY] ) ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                cmdsqlStr = "  CREATE TABLE DBA.TAM_ObnedorCutTime (Id_Company numeric(30,0) NOT NULL DEFAULT autoincrement,SP_ConFig integer NULL,Cut_config varchar(100) NULL,PRIMARY KEY ( Id_Company )); "
            End If
            cExecute.sqlStr = (cmdsqlStr)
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
                ' The T-SQL table has only the Shift_Code key. The dialect 2 text below also
                ' creates a Money_ float column.
                cmdsqlStr = "  CREATE TABLE [TAM_ShiftTimeDay] ( [Shift_Code] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," + vbTab + "CONSTRAINT [PK_TAM_ShiftTimeDay] PRIMARY KEY  CLUSTERED ([Shift_Code])  ON [PRIMARY] ) ON [PRIMARY]"
            End If
            If adoConn = 2 Then
                cmdsqlStr = "CREATE TABLE DBA.TAM_ShiftTimeDay ( Shift_Code varchar(50) NOT NULL,Money_ float NULL," & vbTab & "PRIMARY KEY ( Shift_Code ) );  "
            End If
            cExecute.sqlStr = (cmdsqlStr)
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        ' Adds twelve int columns, each in its own transaction, so a column that already exists
        ' only skips that iteration. The loop index is appended to "Diligent_B2": i = 1 gives
        ' Diligent_B21, i = 10 gives Diligent_B210, and i = 12 gives Diligent_B212.
        For i As Integer = 1 To 12
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE   TAM_SetDiligent  Add   Diligent_B2" & i & "   int  Null "
                cExecute.sqlStr = (cmdsqlStr)
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
        Next
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Start_EndDate and SummerLeave are added to TAP_TimeSheet in two separate steps, each
            ' a nullable varchar(20), so either one can fail without blocking the other.
            cmdsqlStr = " ALTER TABLE   TAP_TimeSheet  Add   Start_EndDate   varchar(20) Null "
            cExecute.sqlStr = (cmdsqlStr)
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
            cmdsqlStr = " ALTER TABLE   TAP_TimeSheet  Add   SummerLeave   varchar(20) Null "
            cExecute.sqlStr = (cmdsqlStr)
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
                ' Changes AVG_ to float using the same ALTER COLUMN versus MODIFY split as
                ' NewSummer above.
                cmdsqlStr = " ALTER TABLE  TAP_DataChie  ALTER COLUMN AVG_  float"
            End If
            If adoConn = 2 Then
                cmdsqlStr = "ALTER TABLE  TAP_DataChie Modify AVG_ float"
            End If
            cExecute.sqlStr = (cmdsqlStr)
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
            ' The last step adds a nullable bit flag to TAP_DataTime. Existing rows read NULL
            ' until they are updated.
            cmdsqlStr = " ALTER TABLE  TAP_DataTime  Add  Ck_DiligentChi  bit Null "
            cExecute.sqlStr = (cmdsqlStr)
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
    End Sub
End Class
