' Brings the database schema up to date for one span of update levels and lets the user start an
' update from the form. Each UpdateYYYY method compares the shared level ckLase_UpdateinDataBase
' with its own threshold and runs its DDL statements only when the level is at or below that
' threshold. Some blocks also require a particular LoginTime.TypeProcess value. Button4_Click sets
' that level from TextBox1 before calling DB_UpdateDB.UP_DB. Every statement runs through the same
' sequence on a fresh connExecute stored in the shared cExecute, with cmdsqlStr holding the SQL
' text, and every step is in its own Try so that a failing statement is rolled back and the next
' step still runs.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO.Directory
Imports Ionic.Zip
Imports FileHelpers

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds ADM_ExcelTAM from scratch, so any rows it held before are lost each time this runs.
    ''' Unlike the UpdateYYYY methods, it is not gated by the update level.
    ''' </summary>
    Sub Create()
        Try
            ' The DROP gets its own transaction and Try. When the table does not exist yet, the
            ' error is caught and rolled back, and the CREATE below still runs.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = "DROP TABLE ADM_ExcelTAM"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' A second, independent connExecute is used so that the CREATE is not tied to the outcome
        ' of the DROP transaction.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' adoConn chooses the SQL dialect. With 1 the statement uses bracketed names,
            ' IDENTITY(1,1), Thai_CI_AS collation and ON [PRIMARY]. Any other value takes the
            ' branch below, and both branches build the same ten columns.
            If adoConn = 1 Then
                cmdsqlStr = "CREATE TABLE [ADM_ExcelTAM] ([ID_Excel] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
            "[Code_L] [int] NULL ," & _
            "[Type_Columns] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
            "[Columns_Excel] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
            "[Columns_T] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
            "[Columns_E] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
            "[Join_Table] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & vbTab & _
            "[TA] [bit] NULL ,[PN] [bit] NULL ,[PR] [bit] NULL ,CONSTRAINT [PK_ADM_ExcelTAM] PRIMARY KEY  CLUSTERED " & _
            " ([ID_Excel])  ON [PRIMARY] " & _
            ") ON [PRIMARY] "
            Else

                ' This dialect qualifies the table with the DBA owner, uses DEFAULT autoincrement
                ' for ID_Excel and varchar without collation. The column names, sizes and primary
                ' key match the other branch.
                cmdsqlStr = "CREATE TABLE DBA.ADM_ExcelTAM (ID_Excel numeric(18,0) NOT NULL DEFAULT autoincrement,Code_L integer NULL,Type_Columns varchar(5) NULL,Columns_Excel varchar(50) NULL,Columns_T varchar(50) NULL,Columns_E varchar(50) NULL,Join_Table varchar(250) NULL,TA bit NULL,PN bit NULL,PR bit NULL,PRIMARY KEY (ID_Excel));"
            End If

            ' The same call order is repeated for every statement in this file: BeginTransaction,
            ' set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit. Keep that
            ' order when adding steps.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Any exception from the steps above ends up here, so failures are never reported to
            ' the caller. A failed CREATE leaves no ADM_ExcelTAM table after the earlier DROP.
            cExecute.Rollback()
        End Try

    End Sub
   
    ''' <summary>
    ''' Runs the database update for the level typed by the user, confirms it with a message box,
    ''' and may run a follow-up check and close the form.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Val turns the text into a number, and an empty or non-numeric entry gives 0. Because
        ' every threshold in this file is 445 or more, 0 makes every gated step eligible. For
        ' example, "450" skips Update2023_4, Update2023_6 and the first block of Update2023_7 but
        ' runs the rest.
        ckLase_UpdateinDataBase = Val(TextBox1.Text & "")
        Dim d As New DB_UpdateDB
        d.UP_DB()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ' The TAM_TimeDay_tmp check runs only for program type 1, after UP_DB has returned and the
        ' message has been shown.
        If LoginTime.Type_CaseProgram = 1 Then
            Ck_TAM_TimeDay_tmp()
        End If
        ' The form closes only when the shared flag ck equals 1. Otherwise it stays open for
        ' another run.
        If ck = 1 Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Reads the Ck_updateTAM_TimeDay_tmp flag from TAM_ConfigProgramTime and opens frmCk_DBCost as
    ''' a modal dialog when that flag is not set.
    ''' </summary>
    Sub Ck_TAM_TimeDay_tmp()
        Dim Rs As New DataSet,
            ClsOraDA As Mydata
        ClsOraDA = New Mydata(adoConn, "", "")

        Try
            Rs.Tables("ck").Clear()
        Catch ex As Exception
        End Try

        ' No WHERE clause is used, and only the first returned row is checked below, so the table
        ' is treated as holding one configuration row.
        sqlStr = "SELECT Ck_updateTAM_TimeDay_tmp   FROM  TAM_ConfigProgramTime  "
        ClsOraDA.GetDataset(Rs, sqlStr, "ck", False)
        If Rs.Tables("ck").Rows.Count > 0 Then
            ' A NULL column concatenated with "" becomes "", which Val turns into 0. So a NULL
            ' flag opens the dialog just as 0 does, while any non-zero number skips it. An empty
            ' result set shows nothing.
            If Val(Rs.Tables("ck").Rows(0).Item("Ck_updateTAM_TimeDay_tmp") & "") = 0 Then
                Dim d As New frmCk_DBCost
                d.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds the Type_Process_DorbeLio column to TAM_ConfigProgramTime for databases at level 455 or
    ''' below.
    ''' </summary>
    Sub Update2024_01()
        ' With <= the step also runs when the level equals 455. A rerun makes the ALTER fail, and
        ' that error is caught and rolled back, leaving the existing column unchanged.
        If ckLase_UpdateinDataBase <= 455 Then
            Try
                ' ============================================================
                '   Alter table  TAM_ConfigProgramTime
                ' ============================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Unlike Create, there is no adoConn branch here. The statement is sent as written
                ' whatever the dialect.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime   Add  Type_Process_DorbeLio  int null"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The rollback also covers the case where the column already exists, so the method
                ' never throws to its caller.
                cExecute.Rollback()
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Adds the tmp_Leave4 integer column to TAP_DataTime for levels up to 454. It follows the same
    ''' single-statement pattern as Update2024_01.
    ''' </summary>
    Sub Update2023_11_02()
        If ckLase_UpdateinDataBase <= 454 Then
            Try
                ' ============================================================
                '   Alter table  TAP_DataTime
                ' ============================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The new column is nullable, so existing TAP_DataTime rows get NULL and no
                ' default needs to be supplied.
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
    ''' <summary>
    ''' For levels up to 453 and only when TypeProcess is 224, creates two tables and then extends
    ''' TAP_GarvoRiaIncom with a default and three columns. There are six steps, each committed or
    ''' rolled back on its own.
    ''' </summary>
    Sub Update2023_9()
        If ckLase_UpdateinDataBase <= 453 Then
            ' Databases of any other process type skip every step here, even when their level
            ' qualifies.
            If LoginTime.TypeProcess = 224 Then
                Try
                    ' ============================================================
                    '   Create table  TAM_ConFigGarvoRia
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' ID_ is an identity key. The three Incom columns are floats stored per
                    ' ID_Company and LevelID pair, but the schema does not enforce that pair as
                    ' unique.
                    cmdsqlStr = "CREATE TABLE  [TAM_ConFigGarvoRia]([ID_] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[ID_Company] [numeric](18, 0) NULL,[LevelID] [numeric](18, 0) NULL,[Incom_1] [float] NULL," & vbTab & "[Incom_2] [float] NULL," & vbTab & "[Incom_3] [float] NULL, CONSTRAINT [PK_TAM_ConfileGarvoRia] PRIMARY KEY CLUSTERED ([ID_] ASC)) ON [PRIMARY] "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    ' ============================================================
                    '   Create table    TAP_GarvoRiaIncom
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' StatusDel is the only NOT NULL column besides the key, so every insert into
                    ' this table must supply it. Approval data is kept in six numbered user
                    ' columns, each with a matching memo column.
                    cmdsqlStr = "CREATE TABLE  [TAP_GarvoRiaIncom]([ID_GarvoRia] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & vbTab & "[PersonID] [numeric](18, 0) NULL,[Date_] [datetime] NULL,[ID_JobOT] [numeric](18, 0) NULL,[Cmb5ID] [numeric](18, 0) NULL," & vbTab & "[Type_] [bit] NULL,[Allowance] [float] NULL,[Accommodation_cost] [float] NULL," & _
                    "[File_] [varchar](250) NULL,[StatusDel] [bit] NOT NULL,[UserObmevik] [varchar](100) NULL,[Approve] [varchar](1) NULL,[Nmemo] [varchar](250) NULL,[Data_Save] [datetime] NULL,[HR_Approve] [varchar](250) NULL,[HR_Memo] [varchar](250) NULL,[User_Approve] [varchar](150) NULL,[User_Approve2] [varchar](150) NULL,[User_Approve3] [varchar](150) NULL,[User_Approve4] [varchar](150) NULL,[User_Approve5] [varchar](150) NULL,[User_Approve6] [varchar](150) NULL,[User_Approve1Memo] [varchar](250) NULL,[User_Approve2Memo] [varchar](250) NULL,[User_Approve3Memo] [varchar](250) NULL,[User_Approve4Memo] [varchar](250) NULL,[User_Approve5Memo] [varchar](250) NULL,[User_Approve6Memo] [varchar](250) NULL, CONSTRAINT [PK_TAP_GarvoRiaIncom] PRIMARY KEY CLUSTERED ([ID_GarvoRia] ASC)) ON [PRIMARY]"


                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    ' ============================================================
                    '  Update TAP_GarvoRiaIncom
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' This needs TAP_GarvoRiaIncom from the step above. If that table already
                    ' existed, this constraint and the columns added below may already exist too,
                    ' and those errors are swallowed the same way.
                    cmdsqlStr = "ALTER TABLE  [TAP_GarvoRiaIncom] ADD  CONSTRAINT [DF_TAP_GarvoRiaIncom_Data_Save]  DEFAULT (getdate()) FOR [Data_Save]"


                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    ' ============================================================
                    '    Update TAP_GarvoRiaIncom
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' The column is added as nullable, so rows saved before this step keep NULL in
                    ' CreateBy. DeleteBy and DateDelete below follow the same rule.
                    cmdsqlStr = "ALTER TABLE  [TAP_GarvoRiaIncom] ADD   CreateBy numeric(18, 0) null"


                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    ' ============================================================
                    '  Update    TAP_GarvoRiaIncom
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  [TAP_GarvoRiaIncom] ADD  DeleteBy numeric(18, 0)  null"


                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    ' ============================================================
                    '    Update  TAP_GarvoRiaIncom
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "ALTER TABLE  [TAP_GarvoRiaIncom] ADD    DateDelete DateTime null"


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
    End Sub

    ''' <summary>
    ''' For levels up to 452, adds Royal_Per to TAM_ConfigLeave and creates TAM_ConfigRoyal. The two
    ''' steps are independent, so either can fail without blocking the other.
    ''' </summary>
    Sub Update2023_8()
        If ckLase_UpdateinDataBase <= 452 Then

            Try
                ' ============================================================
                '   Alter table  TAM_ConfigLeave
                ' ============================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Royal_Per is a nullable float, so existing leave configurations start with NULL
                ' until it is set.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigLeave  add  Royal_Per  float null"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                ' ============================================================
                '   Create table  TAM_ConfigRoyal
                ' ============================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ID_Company is the whole primary key, so the table holds at most one row per
                ' company, carrying six nullable text values L1 to L6.
                cmdsqlStr = " CREATE TABLE  [TAM_ConfigRoyal]([ID_Company] [int] NOT NULL,[L1] [nvarchar](50) NULL,[L2] [nvarchar](50) NULL,[L3] [nvarchar](50) NULL,[L4] [nvarchar](50) NULL,[L5] [nvarchar](50) NULL,[L6] [nvarchar](50) NULL, CONSTRAINT [PK_TAM_ConfigRoyal] PRIMARY KEY CLUSTERED  ([ID_Company] ASC ) ) ON [PRIMARY] "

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
    ''' Holds three independent gates with thresholds 449, 450 and 451. A level of 450 skips
    ''' TAM_EarlyCuttoABS but still registers the reports and creates TAP_MicroTotalLeave, while 451
    ''' runs only the last block.
    ''' </summary>
    Sub Update2023_7()

        If ckLase_UpdateinDataBase <= 449 Then
            Try
                ' ============================================================
                '   Create table  TAM_EarlyCuttoABS
                ' ============================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Each row stores the integers S_, E_ and To_ under an identity ID with a nullable
                ' ID_Company. Nothing in the schema stops several rows from sharing one company.
                cmdsqlStr = "CREATE TABLE [TAM_EarlyCuttoABS]([ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[ID_Company] [numeric](18, 0) NULL,[S_] [int] NULL,[E_] [int] NULL,[To_] [int] NULL, CONSTRAINT [PK_TAM_EarlyCuttoABS] PRIMARY KEY CLUSTERED ([ID] ASC) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 450 Then
            ' The two OT reports are registered only when Ck_TypeProgram_Telrovik is 2. The last
            ' argument of each call is passed as given.
            If Ck_TypeProgram_Telrovik = 2 Then
                InsertReport_Telrovik("TA", "TAR5_10", "รายงานการทำโอที แยกตาม  JOB", "OT working report by JOB", 428.1)
                InsertReport_Telrovik("TA", "TAR5_11", "รายงานการทำโอที สรุป ตาม  JOB", "OT working report summarized by JOB", 428.2)
            End If
        End If

        If ckLase_UpdateinDataBase <= 451 Then
            Try
                ' ============================================================
                '   Create table  TAP_MicroTotalLeave
                ' ============================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The key is PersonID plus TSYear, TSMonth and TSPeriod, all stored as varchar(4),
                ' so one row exists per person per period. Leave1I to Leave21I hold 21 float
                ' values, with SDate and EDate bounding the period.
                cmdsqlStr = " CREATE TABLE [TAP_MicroTotalLeave](" &
                    " [PersonID] [numeric](18, 0) NOT NULL," &
                    "[TSYear] [varchar](4) NOT NULL," &
                    vbTab & "[TSMonth] [varchar](4) NOT NULL," &
                    "[TSPeriod] [varchar](4) NOT NULL," &
                    "[WorkLife] [nvarchar](20) NULL," &
                    vbTab & "[Leave1I] [float] NULL," &
                    vbTab & "[Leave2I] [float] NULL," &
                    vbTab & "[Leave3I] [float] NULL," &
                    vbTab & "[Leave4I] [float] NULL," &
                    vbTab & "[Leave5I] [float] NULL," &
                    vbTab & "[Leave6I] [float] NULL," &
                    vbTab & "[Leave7I] [float] NULL," &
                    vbTab & "[Leave8I] [float] NULL," &
                    vbTab & "[Leave9I] [float] NULL," &
                    vbTab & "[Leave10I] [float] NULL," &
                    "[Leave11I] [float] NULL," &
                    "[Leave12I] [float] NULL," &
                    "[Leave13I] [float] NULL," &
                    "[Leave14I] [float] NULL," &
                    "[Leave15I] [float] NULL," &
                    "[Leave16I] [float] NULL," &
                    "[Leave17I] [float] NULL," &
                    "[Leave18I] [float] NULL," &
                    "[Leave19I] [float] NULL," &
                    "[Leave20I] [float] NULL," &
                    "[Leave21I] [float] NULL," &
                    "[SDate] [datetime] NULL," &
                    "[EDate] [datetime] NULL, CONSTRAINT [PK_TAP_MicroTotalLeave_1] PRIMARY KEY CLUSTERED (" &
                    " [PersonID] ASC," &
                    " [TSYear] ASC," &
                    vbTab & "[TSMonth] ASC," &
                    vbTab & "[TSPeriod] ASC" &
                    ") ) ON [PRIMARY]    "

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
    ''' For levels up to 447 and only when TypeProcess is 351, creates three tables, each in its own
    ''' transaction.
    ''' </summary>
    Sub Update2023_6()
        If ckLase_UpdateinDataBase <= 447 Then
            If LoginTime.TypeProcess = 351 Then
                Try
                    ' ============================================================
                    '   Create table   TAM_ConfigSummerBang
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' The composite key of IDcompany and Y_ allows one Count value per company per
                    ' year.
                    cmdsqlStr = "CREATE TABLE [TAM_ConfigSummerBang]([IDcompany] [numeric](18, 0) NOT NULL,[Y_] [int] NOT NULL,[Count] [float] NULL, CONSTRAINT [PK_TAM_ConfigSummerBang] PRIMARY KEY CLUSTERED " &
    "([IDcompany] ASC,[Y_] ASC )" &
    " ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    ' ============================================================
                    '   Create table  Tmp_SummerObririo
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' The key is IDcomnpany, Year and Month, so each company can have one row per
                    ' month, recording UserTranfer and Date_. Use the column name IDcomnpany
                    ' exactly as spelled here in any queries.
                    cmdsqlStr = "   CREATE TABLE  [Tmp_SummerObririo]( [IDcomnpany] [numeric](18, 0) NOT NULL, " &
                        " [Year] [int] NOT NULL,[Month] [int] NOT NULL," &
                        " [UserTranfer] nvarchar(50) NULL," & vbTab & "[Date_] [datetime] NULL, CONSTRAINT [PK_Tmp_SummerObririo] PRIMARY KEY CLUSTERED " &
    " ( [IDcomnpany] ASC, [Year] ASC, [Month] ASC )  ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    ' ============================================================
                    '   Create table  Tmp_SummerObririoDetial
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' This table mirrors the one above with PersonID in place of the company
                    ' column, giving one row per person per year and month.
                    cmdsqlStr = " CREATE TABLE [Tmp_SummerObririoDetial](" &
    " [PersonID] [numeric](18, 0) NOT NULL,[Year] [int] NOT NULL,[Month] [int] NOT NULL,[UserTranfer] [nvarchar](50) NULL," &
    " [Date_] [datetime] NULL, CONSTRAINT [PK_Tmp_SummerObririoDetial] PRIMARY KEY CLUSTERED" &
    "([PersonID] ASC,[Year] ASC,[Month] ASC ) ) ON [PRIMARY] "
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
    End Sub
    ''' <summary>
    ''' For levels up to 445 and only when TypeProcess is 346, creates the View_OT view over daily
    ''' time records.
    ''' </summary>
    Sub Update2023_4()
        If ckLase_UpdateinDataBase <= 445 Then
            If LoginTime.TypeProcess = 346 Then
                Try
                    ' ============================================================
                    '   Create View     View_OT
                    ' ============================================================

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' An XML literal holds the multi-line SQL, and .Value returns its text
                    ' content. The view joins people to their company, six Cmb lookups, position,
                    ' initial and TAM_TimeDay, all with INNER JOIN. A person or day lacking a
                    ' match in any of those tables is therefore left out of the view.
                    cmdsqlStr = <x>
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

                                </x>.Value
                    ' CREATE VIEW fails when View_OT already exists. The failure is rolled back
                    ' below, so an existing view is kept as it is, not replaced.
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


    End Sub

End Class
