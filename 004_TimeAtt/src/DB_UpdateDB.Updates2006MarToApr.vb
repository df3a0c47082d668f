' Applies a fixed series of schema changes to the time-attendance database: new columns, new
' tables and one view, grouped into the routines March and Apr. Each statement runs in its own Try
' block with a fresh connExecute, its own transaction, one ExecuteNonQuery and a Commit. When a
' statement throws, that step alone is rolled back and the routine goes on to the next Try.
' adoConn picks the SQL form: 1 gives bracketed names, Thai_CI_AS collation and ON [PRIMARY]; the
' other forms use DBA-owned tables with plain types. The shared fields cExecute and cmdsqlStr are
' overwritten by every step.
Imports System.Data.SqlClient

Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Runs the March changes in order; order matters where a later step alters a table built
    ''' earlier, as with the LeaveD column on TMP_Service.
    ''' </summary>
    Sub March()

        Try
            ' A new connExecute per step means this step's transaction covers only this one
            ' statement.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The column is nullable, so existing TAM_Shift rows need no value when it is added.
            cmdsqlStr = " ALTER TABLE  TAM_Shift Add  Total_TimeinShift   varchar(6) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Any error, such as the column already existing on a second run, undoes only this
            ' step; the exception is dropped and the next Try runs.
            cExecute.Rollback()
        End Try

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' adoConn = 1 takes the bracketed form; every other value takes the DBA-owned form
            ' ending in a semicolon.
            If (adoConn = 1) Then
                ' PersonID alone is the primary key, so the table holds at most one row per
                ' person; it is numeric(18,0) here and numeric(30,0) in the other form.
                cmdsqlStr = " CREATE TABLE [TAM_SETService] ([PersonID] [numeric](18, 0) NOT NULL ,CONSTRAINT [PK_TAM_SETService] PRIMARY KEY  CLUSTERED ([PersonID] )  ON [PRIMARY]  ) ON [PRIMARY]"
            Else
                cmdsqlStr = "CREATE TABLE DBA.TAM_SETService (PersonID numeric(30,0) NOT NULL,PRIMARY KEY ( PersonID ));"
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
            If (adoConn = 1) Then
                ' The clustered key is Y_Service, M_Service and PersonID together, so a person can
                ' have one row for each distinct pair of the other two.
                cmdsqlStr = " CREATE TABLE [TMP_Service] ([Y_Service] [nvarchar] (5) COLLATE Thai_CI_AS NOT NULL ,[M_Service] [nvarchar] (3) COLLATE  Thai_CI_AS NOT NULL ,[PersonID] [numeric](18, 0) NOT NULL ,[Money_Service] [float] NULL ,[DayABS] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TMP_Service] PRIMARY KEY  CLUSTERED ([Y_Service],[M_Service],[PersonID])  ON [PRIMARY] ) ON [PRIMARY]"
            Else
                ' This form already has LeaveD, Late and Beforce and a 5-character M_Service; the
                ' adoConn = 1 form above has none of those three columns and a 3-character
                ' M_Service.
                cmdsqlStr = "CREATE TABLE DBA.TMP_Service (Y_Service varchar(5) NOT NULL,M_Service varchar(5) NOT NULL,PersonID numeric(30,0) NOT NULL,Money_Service float NULL,DayABS varchar(50) NULL,LeaveD varchar(10) NULL,Late varchar(8) NULL,Beforce varchar(8) NULL,PRIMARY KEY ( Y_Service, M_Service, PersonID ));"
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
            If (adoConn = 1) Then
                ' PersonCount, MoneyAll and MoneyEmp are text columns in both forms, so code that
                ' reads them must convert them to numbers; the key is MY_Service plus MM_Service.
                cmdsqlStr = "CREATE TABLE [TAP_MainService] ([MY_Service] [nvarchar] (5) COLLATE Thai_CI_AS NOT NULL ,[MM_Service] [nvarchar] (5) COLLATE Thai_CI_AS NOT NULL ,[PersonCount] [nvarchar] (5) COLLATE Thai_CI_AS NULL ,[MoneyAll] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,	[MoneyEmp] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[M_Note] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,  [ID_Company]  [numeric](18, 0) NULL, [Day_base]  [numeric](18, 0) NULL,CONSTRAINT [PK_TAP_MainService] PRIMARY KEY  CLUSTERED ([MY_Service],[MM_Service]	)  ON [PRIMARY] ) ON [PRIMARY]"
            Else
                cmdsqlStr = "CREATE TABLE DBA.TAP_MainService (MY_Service varchar(5) NOT NULL,MM_Service varchar(5) NOT NULL,PersonCount varchar(5) NULL,MoneyAll varchar(50) NULL,MoneyEmp varchar(50) NULL,M_Note varchar(50) NULL,ID_Company numeric(30,0) NULL,Day_base numeric(30,0) NULL,PRIMARY KEY ( MY_Service, MM_Service ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' LeaveI21 and LeaveD21 go onto both TAM_TimeDay and TAP_LeaveHistory, one column per
        ' step, so a column that already exists does not stop the other three from being added.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add LeaveI21 integer Null "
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
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add LeaveD21 integer Null "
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
            cmdsqlStr = " ALTER TABLE TAP_LeaveHistory  Add LeaveD21 integer Null "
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
            cmdsqlStr = " ALTER TABLE TAP_LeaveHistory  Add LeaveI21 integer Null "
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
            ' The same SQL is used for both forms and needs TAM_Shifttemplate and
            ' TAM_ShifttemplateDetail to exist. The inner join gives one row per detail row whose
            ' ID_Shifttemplate matches a template, with the template name as SName and its
            ' ID_Company added.
            cmdsqlStr = "  CREATE VIEW rptShiftTemplate AS SELECT  TAM_ShifttemplateDetail.*, TAM_Shifttemplate.Shifttemplate_Name AS SName,  TAM_Shifttemplate.ID_Company AS ID_Company  FROM  TAM_Shifttemplate INNER JOIN  TAM_ShifttemplateDetail ON  TAM_Shifttemplate.ID_Shifttemplate = TAM_ShifttemplateDetail.ID_Shifttemplate "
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
            cmdsqlStr = " ALTER TABLE TAM_TimeDay Add  UserObmevik   varchar(50)  Null"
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
            ' A nullable bit column, so rows that already exist get no value for ckpayOT.
            cmdsqlStr = " ALTER TABLE TAM_TimeDay Add ckpayOT  bit  Null"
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
            If (adoConn = 1) Then
                ' personID plus WorkDay is the key, so a person has at most one row for any given
                ' WorkDay value; WorkDay is datetime here and timestamp in the other form.
                cmdsqlStr = "CREATE TABLE [TAP_TmpCkpayoT] ([personID] [numeric](18, 0) NOT NULL ,[WorkDay] [datetime] NOT NULL ,CONSTRAINT [PK_TAP_TmpCkpayoT] PRIMARY KEY  CLUSTERED([personID],[WorkDay])  ON [PRIMARY] ) ON [PRIMARY]"
            Else
                cmdsqlStr = "CREATE TABLE  DBA.TAP_TmpCkpayoT (personID numeric(30,0) NOT NULL,WorkDay  timestamp NOT NULL,	PRIMARY KEY ( personID,WorkDay ));"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try


        ' On the adoConn = 1 table this adds the LeaveD column its CREATE left out. In the other
        ' form LeaveD already exists from the CREATE above, so this ALTER throws and is rolled
        ' back with no effect.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE TMP_Service Add  LeaveD  varchar(10)  Null"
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
            If (adoConn = 1) Then
                ' Y_Sum and M_Sum are int in this form and integer in the other; together with
                ' PersonID they form the key, so each combination holds one SumLeave and Sum_Bath
                ' pair.
                cmdsqlStr = " CREATE TABLE [TAP_LerCALSUMLeave] ([Y_Sum] [int] NOT NULL ,[M_Sum] [int] NOT NULL ,[PersonID] [numeric](18, 0) NOT NULL ,[SumLeave] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[Sum_Bath] [float] NULL ,CONSTRAINT [PK_TAP_LerCALSUMLeave] PRIMARY KEY  CLUSTERED ([Y_Sum],[M_Sum],[PersonID])  ON [PRIMARY] ) ON [PRIMARY]"
            Else
                cmdsqlStr = "CREATE TABLE DBA.TAP_LerCALSUMLeave (Y_Sum integer NOT NULL,M_Sum integer NOT NULL,PersonID numeric(30,0) NOT NULL,SumLeave varchar(50) NULL,Sum_Bath float NULL,PRIMARY KEY ( Y_Sum, M_Sum, PersonID ));"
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
    ''' <summary>
    ''' Runs the April changes with the same one-statement-per-transaction steps as March.
    ''' </summary>
    Sub Apr()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' Here each form is chosen by its own If line, one testing for 1 and one for 2, rather
            ' than by If/Else. Form 1 changes B_Diligent to float with ALTER COLUMN, and form 2
            ' uses Modify.
            If adoConn = 1 Then cmdsqlStr = " ALTER TABLE [TAP_Diligent] ALTER COLUMN B_Diligent float"
            If adoConn = 2 Then cmdsqlStr = "ALTER TABLE [TAP_Diligent] Modify B_Diligent float"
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
            ' PersonID plus DateInput is the key, so a person has at most one TimeIn/TimeOut entry
            ' for each DateInput value; the times are 5-character text.
            If adoConn = 1 Then cmdsqlStr = " CREATE TABLE [TAP_TimeInput] ([PersonID] [numeric](18, 0) NOT NULL ,[DateInput] [datetime] NOT NULL ,[TimeIn] [nvarchar] (5) COLLATE Thai_CI_AS NULL ,[TimeOut] [nvarchar] (5) COLLATE Thai_CI_AS NULL ,[ID_SInOut] [int] NULL , [Memo_] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,CONSTRAINT [PK_TAP_TimeInput] PRIMARY KEY  CLUSTERED ([PersonID],[DateInput])  ON [PRIMARY]) ON [PRIMARY]"
            If adoConn = 2 Then cmdsqlStr = " CREATE TABLE DBA.TAP_TimeInput (PersonID numeric(30,0) NOT NULL,DateInput timestamp NOT NULL,TimeIn varchar(5) NULL,TimeOut varchar(5) NULL,ID_SInOut integer NULL,Memo_ varchar(100) NULL,PRIMARY KEY ( PersonID, DateInput ));"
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
            ' The key is ID_Company, ID_Class and ShiftCode, so each company and class can hold
            ' one ShiftBahtM and ShiftBahtD pair for each shift code.
            If adoConn = 1 Then cmdsqlStr = "CREATE TABLE [TAM_ShiftClass]([ID_Company] [numeric](18, 0) NOT NULL, [ID_Class] [numeric](18, 0) NOT NULL, [ShiftCode] [nvarchar](5) COLLATE Thai_CI_AS NOT  NULL, [ShiftBahtM] [float] NULL, [ShiftBahtD] [float] NULL, CONSTRAINT [PK_TAM_ShiftClass] PRIMARY KEY CLUSTERED ([ID_Company], [ID_Class], [ShiftCode]) ON [PRIMARY]) ON    [PRIMARY] "
            If adoConn = 2 Then cmdsqlStr = " CREATE TABLE DBA.TAM_ShiftClass (	ID_Company numeric(30,0) NOT NULL,ID_Class numeric(30,0) NOT NULL,ShiftCode varchar(5) NOT NULL,ShiftBahtM float NULL,ShiftBahtD float NULL,PRIMARY KEY ( ID_Company, ID_Class, ShiftCode ));"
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
            ' Nullable integer column on TAM_SETUPCompany, so existing company rows stay valid
            ' without a value.
            cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany  Add  ShiftClass  integer Null "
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
            ' Form 1 has Sum1 to Sum9 and a nullable ckTypeDay, keyed on ID_Company plus ID_Class.
            If adoConn = 1 Then cmdsqlStr = "CREATE TABLE [TAM_ConfigSummerClass] ([ID_Company] [numeric](18, 0) NOT NULL ,[ID_Class] [numeric](18, 0) NOT NULL ,	[Sum1] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum2] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum3] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum4] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum5] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum6] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum7] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum8] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[Sum9] [nvarchar] (100) COLLATE Thai_CI_AS NULL ,[ckTypeDay] [bit] NULL ,CONSTRAINT [PK_TAM_ConfigSummerClass] PRIMARY KEY  CLUSTERED ([ID_Company],[ID_Class])  ON [PRIMARY] ) ON [PRIMARY] "
            ' Unlike form 1, this form adds CkAddSummer and makes ckTypeDay NOT NULL, so inserts
            ' here must supply ckTypeDay.
            If adoConn = 2 Then cmdsqlStr = " CREATE TABLE DBA.TAM_ConfigSummerClass (ID_Company numeric(30,0) NOT NULL,ID_Class numeric(30,0) NOT NULL,Sum1 varchar(100) NULL,Sum2 varchar(100) NULL,Sum3 varchar(100) NULL,Sum4 varchar(100) NULL,Sum5 varchar(100) NULL,Sum6 varchar(100) NULL,Sum7 varchar(100) NULL,Sum8 varchar(100) NULL,Sum9 varchar(100) NULL,ckTypeDay bit NOT NULL,CkAddSummer integer NULL,	PRIMARY KEY ( ID_Company, ID_Class ));"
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
            ' Added as a nullable integer after TAM_ConfigSummerClass is created; like every step
            ' here, its failure is rolled back without stopping the routine.
            cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany  Add  SummerClass  integer Null "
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
