' Applies database schema and data changes. The work is split over four methods of the partial
' frmUpdateDataBase form, which together cover update numbers 241 to 251. Each block runs only
' when the stored update number ckLase_UpdateinDataBase is at or below the block's own number. For
' example, a database recorded at 246 runs the blocks for 246 through 251 and skips the earlier
' ones. Every statement runs through a new connExecute held in the shared ModulClass.cExecute
' field, in its own transaction, and any exception is caught and rolled back. None of these
' methods changes ckLase_UpdateinDataBase.
#Region "Imports"
Imports Microsoft.Office.Interop
Imports System.Math
Imports System.Threading
Imports System.Data
Imports System.Data.OleDb
Imports adodb
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars


#End Region
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles update numbers 250 and 251. Number 250 creates two job tables. Number 251 makes
    ''' changes that depend on the login's process type.
    ''' </summary>
    Public Sub Update2015_6()
        ' The check is "at or below", not "equal to". A database that stopped at any earlier
        ' number still gets this block. Example: at 247, this block and the 251 block both run.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 250 Then
            Try
                ' Every step uses the same sequence: a new connExecute, BeginTransaction, set
                ' sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit. Each step
                ' replaces the object in ModulClass.cExecute, so the Rollback in the matching
                ' catch acts on the object created for that step.
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' JobCode is an IDENTITY(1,1) column. The database numbers new job rows 1, 2, 3
                ' and so on, and inserts must not supply JobCode. JobName is required and limited
                ' to ten characters.
                ModulClass.cmdsqlStr = "CREATE TABLE [dbo].[TAM_Job_DRAVOFEN](	[JobCode] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[JobName] [varchar](10) NOT NULL,	" & _
                    "[rates] [float] NULL,	[Job1] [float] NULL,	[Job2] [float] NULL,	[Job3] [float] NULL,	[Note] [varchar](250) NULL,	[OT] [float] NULL, " & _
                    "CONSTRAINT [PK_TAM_Job_DRAVOFEN] PRIMARY KEY CLUSTERED  ([JobCode] ASC )) ON [PRIMARY]"
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ' If the table already exists, CREATE TABLE raises an error. The catch rolls back
                ' and execution moves on to the second table, so running the method again does not
                ' stop here.
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' The key (PersonId, Date_) allows one row per person per day, holding up to three
                ' jobs in the Job1_ to Job3_ column groups. Job1_Code to Job3_Code have the same
                ' numeric(18,0) type as TAM_Job_DRAVOFEN.JobCode. No foreign key is declared, so the
                ' database does not check those codes.
                ModulClass.cmdsqlStr = " CREATE TABLE [dbo].[TAP_Job_DRAVOFEN](	[PersonId] [numeric](18, 0) NOT NULL,	[Date_] [date] NOT NULL,	" & _
                    "[Job1_Code] [numeric](18, 0) NULL,	[Job1_RatesJob] [float] NULL,	[Job1_Percent] [float] NULL,	[Job1_BathJob] [float] NULL,	" & _
                    "[Job1_OT] [varchar](6) NULL,	[Job1_RatesOT] [float] NULL,	[Job1_BathOT] [float] NULL,	[Job2_Code] [numeric](18, 0) NULL,	[Job2_RatesJob] [float] NULL,	" & _
                    "[Job2_Percent] [float] NULL,	[Job2_BathJob] [float] NULL,	[Job2_OT] [varchar](6) NULL,	[Job2_RatesOT] [float] NULL,	[Job2_BathOT] [float] NULL,	" & _
                    "[Job3_Code] [numeric](18, 0) NULL,	[Job3_RatesJob] [float] NULL,	[Job3_Percent] [float] NULL,	[Job3_BathJob] [float] NULL,	" & _
                    "[Job3_OT] [varchar](6) NULL,	[Job3_RatesOT] [float] NULL,	[Job3_BathOT] [float] NULL, CONSTRAINT [PK_TAP_Job_TAK] PRIMARY KEY CLUSTERED " & _
                    " ( [PersonId] ASC, 	[Date_] ASC )) ON [PRIMARY]"

                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
        End If
        ' The 251 block holds two groups. Each group has its own process-type test, so a given
        ' database may get one group, the other, or neither.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 251 Then
            ' The column changes to TAM_Work apply only to installations whose process type
            ' matches this enum member.
            If M_Declared.LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                ' Runs 31 ALTER statements, one per column DS1 to DS31, each in its own
                ' transaction. Example: I = 5 builds "ALTER TABLE TAM_Work ALTER COLUMN DS5
                ' varchar(10) null". A column that fails to convert is rolled back alone, and the
                ' rest still change.
                For I As Integer = 1 To 31
                    Try
                        ModulClass.cExecute = New connExecute("")
                        ModulClass.cExecute.BeginTransaction()
                        ' ALTER COLUMN changes the type of data already stored. If an existing
                        ' value cannot become varchar(10), the statement errors and that column
                        ' keeps its old type.
                        ModulClass.cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DS" & I & " varchar(10) null  "
                        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                        ModulClass.cExecute.cmdConnection()
                        ModulClass.cExecute.Transaction()
                        ModulClass.cExecute.ExecuteNonQuery()
                        ModulClass.cExecute.Commit()
                    Catch ex As Exception
                        ModulClass.cExecute.Rollback()
                    End Try
                    ' Close sits after the Try block. It runs for each column whether the ALTER
                    ' committed or was rolled back.
                    ModulClass.cExecute.Close()
                Next
                ' Runs the same 31-step pass for columns DB1 to DB31, with the same varchar(10)
                ' nullable target.
                For I As Integer = 1 To 31
                    Try
                        ModulClass.cExecute = New connExecute("")
                        ModulClass.cExecute.BeginTransaction()
                        ModulClass.cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DB" & I & " varchar(10) null  "
                        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                        ModulClass.cExecute.cmdConnection()
                        ModulClass.cExecute.Transaction()
                        ModulClass.cExecute.ExecuteNonQuery()
                        ModulClass.cExecute.Commit()
                    Catch ex As Exception
                        ModulClass.cExecute.Rollback()
                    End Try
                    ModulClass.cExecute.Close()
                Next
            End If
            ' This group runs only when TypeProcess equals 41. It adds menu program entries to
            ' ADM_Program instead of changing the schema.
            If M_Declared.LoginTime.TypeProcess = 41 Then
                Dim dtS As New DataSet
                Dim ObjData As New Mydata(ModulClass.adoConn, "", "")
                ' Looks up the row first, so the insert happens only when no TAMMI1 entry exists
                ' yet. Running the update again therefore does not try to add a second row for
                ' that code.
                ModulClass.sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'TAMMI1'"
                ObjData.GetDataset(dtS, ModulClass.sqlStr, "ADM_Program", False)
                ' A result of zero rows means the entry is missing. The INSERT below then supplies
                ' ProCode with both program names.
                If dtS.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try
                        ModulClass.cExecute = New connExecute("")
                        ModulClass.cExecute.BeginTransaction()
                        ModulClass.cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E)  VALUES('TAMMI1', 'รับข้อมูลใบลาเข้าระบบ (HRIQ) GALRAVIO Precision', 'รับข้อมูลใบลาเข้าระบบ (HRIQ)  GALRAVIO Precision')"
                        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                        ModulClass.cExecute.cmdConnection()
                        ModulClass.cExecute.Transaction()
                        ModulClass.cExecute.ExecuteNonQuery()
                        ModulClass.cExecute.Commit()
                    Catch ex As Exception
                        ModulClass.cExecute.Rollback()
                    End Try
                End If
                ' Reuses the same DataSet, Mydata object and table name "ADM_Program" to check for
                ' the TAMMI2 code. The row count on the next line decides whether the second entry
                ' is inserted.
                ModulClass.sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'TAMMI2'"
                ObjData.GetDataset(dtS, ModulClass.sqlStr, "ADM_Program", False)
                If dtS.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try
                        ModulClass.cExecute = New connExecute("")
                        ModulClass.cExecute.BeginTransaction()
                        ' Inserts the TAMMI2 entry with the same three columns as TAMMI1. Only
                        ' ProCode and the names differ.
                        ModulClass.cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E)  VALUES('TAMMI2', 'รับข้อมูลใบลาเข้าระบบ (HRIQ) welrira ', 'รับข้อมูลใบลาเข้าระบบ (HRIQ) welrira ')"
                        ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                        ModulClass.cExecute.cmdConnection()
                        ModulClass.cExecute.Transaction()
                        ModulClass.cExecute.ExecuteNonQuery()
                        ModulClass.cExecute.Commit()
                    Catch ex As Exception
                        ModulClass.cExecute.Rollback()
                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles update numbers 247, 248 and 249. These change the Tmp_Shift and Tmp_SumShift work
    ''' tables and create two tables for timesheet and shift-time data.
    ''' </summary>
    Public Sub Update2015_4()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 247 Then
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' The new CkWH column is nullable, so rows already in Tmp_Shift receive NULL and
                ' the ALTER needs no default value.
                ModulClass.cmdsqlStr = "ALTER TABLE  Tmp_Shift add  CkWH  [integer] NULL"
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' NameShift, TimeShift and Shift are each changed in a separate transaction. A
                ' failure on one column leaves the other two changes in place.
                ModulClass.cmdsqlStr = "ALTER TABLE  Tmp_SumShift  ALTER COLUMN  NameShift varchar(50) null  "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ModulClass.cmdsqlStr = "ALTER TABLE  Tmp_SumShift  ALTER COLUMN  TimeShift varchar(50) null  "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' Shift becomes varchar(20), while NameShift and TimeShift become varchar(50).
                ModulClass.cmdsqlStr = "ALTER TABLE  Tmp_SumShift  ALTER COLUMN  Shift varchar(20) null  "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
        End If

        ' Runs for a database at 248 or below.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 248 Then
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' The key is PersonID alone, so this table holds at most one row per person. It
                ' keeps a single OT value of up to 20 characters for each person.
                ModulClass.cmdsqlStr = " CREATE TABLE [TAP_TimSheet_LogWorkOT] ([PersonID] [numeric](18, 0) NOT NULL ,[OT]  varchar(20) null   ,CONSTRAINT [PK_TAP_TimSheet_LogWorkOT] PRIMARY KEY  CLUSTERED  ([PersonID])  ON [PRIMARY] ) ON [PRIMARY]  "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
        End If
        ' Runs for a database at 249 or below.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 249 Then
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' The key (PersonID, DateObmevik, OrderShift) allows several rows per person per
                ' day, one for each single-character OrderShift value. Example: shifts "1" and "2"
                ' on the same date are two separate rows.
                ModulClass.cmdsqlStr = " CREATE TABLE [dbo].[TAP_TimeObmevikTimeout](	[PersonID] [numeric](18, 0) NOT NULL,	[DateObmevik] [date] NOT NULL,	" & _
                    "[OrderShift] [nvarchar](1) NOT NULL,	[TimeObmevik] [nvarchar](50) NULL,	[Note_] [nvarchar](200) NULL, CONSTRAINT [PK_TAP_TimeObmevikTimeout] PRIMARY KEY CLUSTERED" & _
                    " ([PersonID] ASC,[DateObmevik] ASC,[OrderShift] ASC)) ON [PRIMARY]"
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Handles update numbers 245 and 246. These add a company setting column and create a monthly
    ''' approval table.
    ''' </summary>
    Public Sub Update2015_2()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 245 Then
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' LockOTInHour2 is added as a nullable int, so existing TAM_SETUPCompany rows hold
                ' NULL until a value is saved.
                ModulClass.cmdsqlStr = " Alter table  TAM_SETUPCompany  add LockOTInHour2   int  null "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 246 Then
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' The key (Year, Month, Cmb2ID) gives one row per month for each Cmb2ID value. The
                ' row holds three numbered groups of Log, SaveDate, LastDate, PersonID, ToDate and
                ' Complete. FromDate exists only for the first group.
                ModulClass.cmdsqlStr = "CREATE TABLE [dbo].[TAM_WorkApprove_Family]( " & _
                    "[Year] [int] NOT NULL,	[Month] [int] NOT NULL,	[Cmb2ID] [numeric](18, 0) NOT NULL,	[FromDate1] [datetime] NULL,	[ToDate1] [datetime] NULL,	" & _
                    "[Log1] [varchar](200) NULL,	[SaveDate1] [datetime] NULL,	[LastDate1] [datetime] NULL,	[PersonID1] [numeric](18, 0) NULL,	" & _
                    "[ToDate2] [datetime] NULL,	[Log2] [varchar](200) NULL,	[SaveDate2] [datetime] NULL,	[LastDate2] [datetime] NULL,	[PersonID2] [numeric](18, 0) NULL,	" & _
                    "[ToDate3] [datetime] NULL,	[Log3] [varchar](200) NULL,	[SaveDate3] [datetime] NULL,	[PersonID3] [numeric](18, 0) NULL,	[LastDate3] [datetime] NULL,	" & _
                    "[Complete1] [bit] NULL,	[Complete2] [bit] NULL,	[Complete3] [bit] NULL, CONSTRAINT " & _
                    "[PK_TAM_WorkApprove_Family] PRIMARY KEY CLUSTERED (	[Year] ASC,	[Month] ASC,	[Cmb2ID] ASC))"
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Schema steps for update numbers 241 to 244. This method reads ckLase_UpdateinDataBase
    ''' without the Module_Telrovik qualifier.
    ''' </summary>
    Public Sub Update2015_1()
        ' Runs for a database at 241 or below. It creates TMP_ApecSummer and adds two columns to
        ' TAP_SUMMER.
        If ckLase_UpdateinDataBase <= 241 Then
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' The key (PersonID, Y) allows one row per person per value of Y. D1 to D3 are
                ' nullable floats.
                ModulClass.cmdsqlStr = "CREATE TABLE  [TMP_ApecSummer](" & _
                                  "[PersonID] [numeric](18, 0) NOT NULL, " & _
                                      " [Y] [int] NOT NULL," & _
                                       " [D1] [float] NULL," & _
                                     " [D2] [float] NULL," & _
                                     " [D3] [float] NULL, CONSTRAINT [PK_TMP_ApecSummer] PRIMARY KEY CLUSTERED " & _
                                     " ([PersonID] ASC, [Y] ASC )" & _
                                     ") ON [PRIMARY] "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' TmpData1 and TmpData2 are added as nullable varchar(5) columns in separate
                ' steps. Rows already in TAP_SUMMER get NULL, so no default is needed.
                ModulClass.cmdsqlStr = "ALTER TABLE  TAP_SUMMER  add TmpData1 varchar(5) null"
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ModulClass.cmdsqlStr = "ALTER TABLE  TAP_SUMMER  add TmpData2 varchar(5) null"
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
        End If
        ' Runs for a database at 242 or below.
        If ckLase_UpdateinDataBase <= 242 Then
            ' Changes the 31 Tmp_Shift columns D1 to D31 to nullable varchar(6), one transaction
            ' per column. Example: J = 12 targets column D12.
            For J As Integer = 1 To 31
                Try
                    ModulClass.cExecute = New connExecute("")
                    ModulClass.cExecute.BeginTransaction()
                    ModulClass.cmdsqlStr = "ALTER TABLE  Tmp_Shift  ALTER COLUMN  D" & J & " varchar(6) null  "
                    ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                    ModulClass.cExecute.cmdConnection()
                    ModulClass.cExecute.Transaction()
                    ModulClass.cExecute.ExecuteNonQuery()
                    ModulClass.cExecute.Commit()
                Catch ex As Exception
                    ModulClass.cExecute.Rollback()
                End Try
            Next
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' Adds a nullable varchar(500) column to TAP_DataTime, so existing rows keep NULL.
                ModulClass.cmdsqlStr = "ALTER TABLE  TAP_DataTime  add Shift_ShowWeb varchar(500) null"
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
        End If
        ' Runs for a database at 243 or below.
        If ckLase_UpdateinDataBase <= 243 Then
            ' J runs from 9 to 16, which is eight passes. Each pass adds three float columns, so
            ' the loop adds 24 columns: A9 to A16, B9 to B16 and C9 to C16. Each ADD is its own
            ' transaction, so a column that already exists fails alone.
            For J As Integer = 9 To 16
                Try
                    ModulClass.cExecute = New connExecute("")
                    ModulClass.cExecute.BeginTransaction()
                    ModulClass.cmdsqlStr = "ALTER TABLE  TAM_PrinenoSP2  ADD  A" & J & " [float] NULL  "
                    ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                    ModulClass.cExecute.cmdConnection()
                    ModulClass.cExecute.Transaction()
                    ModulClass.cExecute.ExecuteNonQuery()
                    ModulClass.cExecute.Commit()
                Catch ex As Exception
                    ModulClass.cExecute.Rollback()
                End Try
                Try
                    ModulClass.cExecute = New connExecute("")
                    ModulClass.cExecute.BeginTransaction()
                    ModulClass.cmdsqlStr = "ALTER TABLE  TAM_PrinenoSP2  ADD  B" & J & " [float] NULL  "
                    ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                    ModulClass.cExecute.cmdConnection()
                    ModulClass.cExecute.Transaction()
                    ModulClass.cExecute.ExecuteNonQuery()
                    ModulClass.cExecute.Commit()
                Catch ex As Exception
                    ModulClass.cExecute.Rollback()
                End Try
                Try
                    ModulClass.cExecute = New connExecute("")
                    ModulClass.cExecute.BeginTransaction()
                    ModulClass.cmdsqlStr = "ALTER TABLE  TAM_PrinenoSP2  ADD   C" & J & " [float] NULL  "
                    ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                    ModulClass.cExecute.cmdConnection()
                    ModulClass.cExecute.Transaction()
                    ModulClass.cExecute.ExecuteNonQuery()
                    ModulClass.cExecute.Commit()
                Catch ex As Exception
                    ModulClass.cExecute.Rollback()
                End Try
            Next

        End If

        ' Runs for a database at 244 or below. It creates two tables and changes two TAM_TimeDay
        ' columns.
        If ckLase_UpdateinDataBase <= 244 Then
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' ID_Changtime is an IDENTITY key, and PersonID and Date_ObmevikTime are nullable.
                ' The database therefore allows several rows for the same person and date. TimeIn
                ' and TimeOut hold at most five characters, such as "08:30".
                ModulClass.cmdsqlStr = "CREATE TABLE [dbo].[TAP_ObmevikTime](	" & _
                    "[ID_ObmevikTime] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[PersonID] [numeric](18, 0) NULL,	[Date_ObmevikTime] [date] NULL,	" & _
                    "[TimeIn] [nvarchar](5) NULL,	[TimeOut] [nvarchar](5) NULL, CONSTRAINT [PK_TAP_ObmevikTime] PRIMARY KEY CLUSTERED  ([ID_ObmevikTime] ASC ) )" & _
                    " ON [PRIMARY]"

                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' Machine_In and Machine_Out both become nullable varchar(20), each in its own
                ' step.
                ModulClass.cmdsqlStr = "ALTER TABLE  TAM_TimeDay  ALTER  COLUMN Machine_In varchar(20) null  "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ModulClass.cmdsqlStr = "ALTER TABLE  TAM_TimeDay  ALTER  COLUMN Machine_Out varchar(20) null  "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try
            Try
                ModulClass.cExecute = New connExecute("")
                ModulClass.cExecute.BeginTransaction()
                ' The key ID_Company gives one rounding row per company. There are 24 settings:
                ' the IS/IF/IR groups 1 to 4 and the OS/OF/OR groups 1 to 4. "numeric" with no
                ' precision takes SQL Server's default of (18, 0), so these columns store whole
                ' numbers only. For example, 7.5 would be stored as 8.
                ModulClass.cmdsqlStr = " CREATE TABLE [dbo].[TAM_ConfigRoundInOut](	[ID_Company] [numeric](30, 0) NOT NULL,	[IS1] [numeric] NULL,	[IF1]  [numeric] NULL,	" & _
                "[IR1]  [numeric] NULL,	[IS2]  [numeric] NULL,	[IF2]  [numeric] NULL,	[IR2]  [numeric] NULL,	[IS3]  [numeric] NULL,	[IF3]  [numeric] NULL,	[IR3]  [numeric] NULL,	" & _
                "[IS4]  [numeric] NULL, [IF4]  [numeric] NULL,	[IR4]  [numeric] NULL,	[OS1]  [numeric] NULL,	[OF1]  [numeric] NULL,	" & _
                "[OR1]  [numeric] NULL,	[OS2]  [numeric] NULL,	[OF2]  [numeric] NULL,	[OR2]  [numeric] NULL,	[OS3]  [numeric] NULL,	[OF3]  [numeric] NULL,	" & _
                "[OR3]  [numeric] NULL,	[OS4]  [numeric] NULL,	[OF4]  [numeric] NULL,	[OR4]  [numeric] NULL, CONSTRAINT [PK_TAM_ConfigRoundInOut] " & _
                "PRIMARY KEY CLUSTERED  ( [ID_Company] ASC 	) ) ON [PRIMARY] "
                ModulClass.cExecute.sqlStr = ModulClass.cmdsqlStr
                ModulClass.cExecute.cmdConnection()
                ModulClass.cExecute.Transaction()
                ModulClass.cExecute.ExecuteNonQuery()
                ModulClass.cExecute.Commit()
            Catch ex As Exception
                ModulClass.cExecute.Rollback()
            End Try

        End If

    End Sub

End Class
