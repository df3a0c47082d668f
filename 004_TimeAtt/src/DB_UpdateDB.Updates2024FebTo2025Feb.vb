' Brings an existing time-attendance database schema up to date, one numbered step at a time. Each
' public Sub compares ckLase_UpdateinDataBase, the highest update number already applied, with
' fixed thresholds, and runs its SQL only when the stored number is at or below that threshold.
' Most statements get their own connExecute and their own transaction, and follow the same call
' order: BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit. Errors
' are caught and rolled back without being reported, so a statement that fails because its table
' or column already exists does not stop the steps after it. Some steps also check
' LoginTime.TypeProcess, so only matching installations get them.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports TimeAtt.Report_InTime_By_Department
Imports TimeAtt.Report_KPI_Leave_Employee
Imports TimeAtt.Module_Report
Imports CrystalDecisions.Shared
Imports TimeAtt.DateLib
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Runs only when the stored update number is 471 or lower; for example, 471 passes and 472
    ''' exits at once. Both report inserts share one connExecute and use no transaction, so each row
    ''' commits as soon as its statement runs.
    ''' </summary>
    Public Sub Update2025_02()
        If ckLase_UpdateinDataBase > 471 Then Exit Sub
        Try
            cExecute = New connExecute("")
            ' The "if not exists" guard makes the insert repeatable: a second run finds
            ' Report_Code 2174 for program TA and inserts nothing. If this statement throws,
            ' control jumps to Catch and the 2173 insert below is skipped.
            cmdsqlStr = "if not exists (select * from adm_report where Report_Prog='TA' and Report_Code='2174' ) INSERT INTO ADM_Report (Report_Prog, Report_Code ,Report_NameT ,Report_NameE) " & _
                " VALUES('TA','2174','ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป','Authenticate Leave the balance')"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()
            ' This repeats the same guarded pattern for code 2173. It only runs if the 2174
            ' statement did not throw.
            cmdsqlStr = "if not exists (select * from adm_report where Report_Prog='TA' and Report_Code='2173' ) INSERT INTO ADM_Report (Report_Prog, Report_Code ,Report_NameT ,Report_NameE) " & _
              " VALUES('TA','2173','รายงานสิทธิ์การลาคงเหลือใช้ไป','Report Remaining balance left')"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.ExecuteNonQuery()

        Catch ex As Exception
        End Try
        ' Close sits outside the Try, so it runs after success and after a swallowed failure
        ' alike.
        cExecute.Close()
    End Sub

    ''' <summary>
    ''' Runs when the stored number is 470 or lower. If Day_Memo2 already exists, the ALTER fails,
    ''' the Catch rolls back, and the method still closes the connection.
    ''' </summary>
    Public Sub Update2025_01()
        If ckLase_UpdateinDataBase > 470 Then Exit Sub
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " alter table TAM_TimeDay add Day_Memo2 varchar(250) null "
            cExecute.sqlStr = cmdsqlStr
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
    ''' Three independent gates (467, 468, 469) decide which blocks run. A database at 468 skips the
    ''' profit-sharing master table and its default, but gets the detail table and the OT job-type
    ''' changes; a database at 467 gets all of them.
    ''' </summary>
    Public Sub Update2024_10()
        If ckLase_UpdateinDataBase <= 467 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The clustered key (Y_, M_, Code_) allows at most one row per code in a given
                ' year and month.
                cmdsqlStr = " CREATE TABLE [TAM_Profit_Sharing]([Y_] [int] NOT NULL,[M_] [int] NOT NULL,[Code_] [nvarchar](50) NOT NULL," & _
                "[Name_] [nvarchar](250) NULL,[Money_] [numeric](18, 2) NULL,	[Date_] [datetime] NULL,[User_] [nvarchar](250) NULL," & _
                " CONSTRAINT [PK_TAM_Profit_Sharing] PRIMARY KEY CLUSTERED  ([Y_] ASC,[M_] ASC,[Code_] ASC ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' The default constraint is added in its own transaction after the CREATE has
            ' committed. A failure here rolls back only the constraint and leaves the table in
            ' place.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' With this default, an insert that omits Date_ stores the server's current date
                ' and time.
                cmdsqlStr = "ALTER TABLE [TAM_Profit_Sharing] ADD  CONSTRAINT [DF_TAM_Profit_Sharing_Date_]  DEFAULT (getdate()) FOR [Date_]"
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

        ' Gate 468 covers only the per-person profit-sharing table.
        If ckLase_UpdateinDataBase <= 468 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key (PersonID, Profit_Year, Profit_Month, Profit_Period) gives one row per
                ' person for each period of a month.
                cmdsqlStr = " CREATE TABLE  [TAP_Profit_Sharing]([PersonID] [numeric](11, 0) NOT NULL,[Profit_Year] [int] NOT NULL," & _
               "[Profit_Month] [int] NOT NULL,[Profit_Period] [int] NOT NULL,[LateC] [int] NULL,[LateM] [int] NULL,[TDate] [nvarchar](200) NULL," & _
               "[LatePer] [int] NULL,[Absent] [float] NULL,[AbsentPer] [int] NULL,[L2] [float] NULL,[L3] [float] NULL,[Money_] [float] NULL," & _
               "[Money_NET] [float] NULL,[CounTP] [float] NULL,[Money_NET2] [float] NULL,[Memo_] [nvarchar](250) NULL,[TotalDec] [float] NULL," & _
                " CONSTRAINT [PK_TAP_Profit_Sharing] PRIMARY KEY CLUSTERED ([PersonID] ASC,[Profit_Year] ASC,[Profit_Month] ASC,[Profit_Period] ASC ) ) ON [PRIMARY] "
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

        ' Gate 469 creates the OT job-type table and then links TAP_OTNormal to it through a new
        ' column.
        If ckLase_UpdateinDataBase <= 469 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' IDENTITY(1,1) makes the server number ID_JotypeOT automatically, starting at 1
                ' and rising by 1, so inserts must not supply it.
                cmdsqlStr = "  CREATE TABLE  [TAM_JobTypeOT]( [ID_JotypeOT] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                "	[ID_Company] [numeric](18, 0) NULL,[Job_typeName] [nvarchar](250) NULL," & _
                  " CONSTRAINT [PK_TAM_JobTypeOT] PRIMARY KEY CLUSTERED  ([ID_JotypeOT] ASC )  ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            ' The new column is nullable, so existing TAP_OTNormal rows remain valid with no job
            ' type. No foreign key is declared to TAM_JobTypeOT.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "    Alter table  TAP_OTNormal  add  ID_JotypeOT  [numeric](18, 0)  NULL "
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
    ''' Runs when the stored number is 467 or lower and creates three tables, each in its own
    ''' transaction. Unlike most methods here, it never calls cExecute.Close.
    ''' </summary>
    Public Sub Update2024_09()
        If ckLase_UpdateinDataBase <= 467 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Update2024_08 creates this same table without Time1 and Time2 and adds them
                ' afterwards. Whichever method runs first creates the table, and the other
                ' method's CREATE fails and rolls back. Either way, the table ends up with Time1
                ' and Time2, provided the steps that add them are reached.
                cmdsqlStr = "CREATE TABLE  [TAM_ConfigFood]([Code_] [int] NOT NULL,	[Name] [nvarchar](50) NULL,[SN] [nvarchar](250) NULL," & _
                 "[price] [nvarchar](50) NULL,[Person] [nvarchar](50) NULL,[Time1] [nvarchar](250) NULL,[Time2] [nvarchar](250) NULL," & _
                  " CONSTRAINT [PK_TAM_ConfigFood] PRIMARY KEY CLUSTERED  ([Code_] ASC )) ON [PRIMARY] "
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
                ' The four-column key allows one row per person, code, period and date.
                cmdsqlStr = " CREATE TABLE [Tmp_CalFood]( [PersonID] [numeric](18, 0) NOT NULL,[Code_] [int] NOT NULL," & _
                " [Period] [int] NOT NULL," & _
                "[Date_] [datetime] NOT NULL,[Time_] [nvarchar](50) NULL," & _
                " CONSTRAINT [PK_Tmp_CalFood_1] PRIMARY KEY CLUSTERED  " & _
                "([PersonID] ASC,[Code_] ASC,[Period] ASC,[Date_] ASC ) ) ON [PRIMARY] "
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
                ' The string column ID alone is the key, so callers must build a unique ID for
                ' each summary row.
                cmdsqlStr = "  CREATE TABLE [Tmp_CalFood_Total]( [ID] [nvarchar](50) NOT NULL," & _
                "[Code_] [int] NULL,[Date_] [datetime] NULL,[company_ID] [nvarchar](50) NULL,[Period] [int] NULL," & _
                "	[Company_NameT] [nvarchar](250) NULL,	[Time_] [nvarchar](50) NULL," & _
                "	[PersonCont] [int] NULL,	[Rate_] [float] NULL," & _
                "	[TotalMoney] [float] NULL," & _
                " CONSTRAINT [PK_Tmp_CalFood_Total] PRIMARY KEY CLUSTERED " & _
                " ([ID] ASC ) ) ON [PRIMARY]   "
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
    ''' Two gates apply: 465 or lower adds the English name column to TAM_GroupSick1, and 466 or
    ''' lower builds the food configuration table.
    ''' </summary>
    Public Sub Update2024_08()
        If ckLase_UpdateinDataBase <= 465 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_GroupSick1  Add  Name_E  nvarchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 466 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This version of the table has no Time columns; the two ALTER steps below add
                ' them.
                cmdsqlStr = "CREATE TABLE [TAM_ConfigFood]([Code_] [int] NOT NULL,[Name] [nvarchar](50) NULL,[SN] [nvarchar](250) NULL," & _
                 "[price] [nvarchar](50) NULL,[Person] [nvarchar](50) NULL," & _
                  " CONSTRAINT [PK_TAM_ConfigFood] PRIMARY KEY CLUSTERED  ([Code_] ASC )  ) ON [PRIMARY] "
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
                ' Each column is added in its own transaction, so if Time1 already exists, the
                ' attempt to add Time2 still runs.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigFood  Add  Time1  nvarchar(250) null"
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
                cmdsqlStr = "ALTER TABLE  TAM_ConfigFood  Add  Time2  nvarchar(250) null"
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
    ''' Each block needs both the update-number gate and a matching LoginTime.TypeProcess value: 51
    ''' for the 463 block and 307 for the 464 block. Any other TypeProcess value skips the SQL even
    ''' when the number is low enough.
    ''' </summary>
    Public Sub Update2024_07()
        If ckLase_UpdateinDataBase <= 463 Then
            If LoginTime.TypeProcess = 51 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_ConFigVelnoRio  Add  MoneyL20  varchar(10) null"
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
                    ' The key (PersonID, Date_) allows one food entry per person per day.
                    cmdsqlStr = "CREATE TABLE [tmpFandT_FoodL20](	[PersonID] [numeric](18, 0) NOT NULL,[Date_] [datetime] NOT NULL," &
                            "[Food_] [float] NULL,[Note_] [varchar](100) NULL," &
                             " CONSTRAINT [PK_tmpFandT_FoodL20] PRIMARY KEY CLUSTERED  ([PersonID] ASC, [Date_] ASC ) ) ON [PRIMARY]"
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

        If ckLase_UpdateinDataBase <= 464 Then
            If LoginTime.TypeProcess = 307 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' A DELETE that matches no rows succeeds without affecting anything, so this
                    ' step can run more than once.
                    cmdsqlStr = " Delete [ADM_Menu]  Where [Menu_Prog] ='TA' and [Menu_Code]='170' "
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
                    cmdsqlStr = " Delete [ADM_Menu]  Where [Menu_Prog] ='TA' and [Menu_Code]='176' "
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
    ''' This step runs only when the number is 462 or lower and TypeProcess equals
    ''' EmName_VB.P373_CYNENOR.
    ''' </summary>
    Public Sub Update2024_06()
        If ckLase_UpdateinDataBase <= 462 Then
            If LoginTime.TypeProcess = EmName_VB.P373_CYNENOR Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The column becomes varchar(100). If any stored value is longer than that,
                    ' SQL Server refuses the change, and the Catch rolls it back.
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  ALTER COLUMN  Unfinish_Work  varchar(100) null"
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
    ''' Here the connExecute is created before the Try, so an exception from its constructor reaches
    ''' the caller instead of being swallowed.
    ''' </summary>
    Public Sub Update2024_05()
        If ckLase_UpdateinDataBase <= 460 Then
            If LoginTime.TypeProcess = 371 Then
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    ' The key is (CM2, PositionID), and ID is not part of it. The same ID may
                    ' therefore appear on several rows unless other code prevents it.
                    cmdsqlStr = "CREATE TABLE  [TAM_HPosition]([ID] [nvarchar](50) NOT NULL,[CM2] [numeric](18, 0) NOT NULL," &
                      "[PositionID] [numeric](18, 0) NOT NULL, [ID_Company] [numeric](18, 0) NULL," &
                      "CONSTRAINT [PK_TAM_HPosition] PRIMARY KEY CLUSTERED  ([CM2] ASC,[PositionID] ASC ) ) ON [PRIMARY] "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    ' Rows are keyed by (ID, AgeS), so each ID can have one row per starting age.
                    ' IDR is an identity column that the server fills in, but it is not part of
                    ' the key.
                    cmdsqlStr = "  CREATE TABLE  [TAM_HPositiondetial]([ID] [nvarchar](50) NOT NULL,[AgeS] [float] NOT NULL,[AgeE] [float] NULL," &
                     "[F1] [float] NULL,[F2] [float] NULL,[F3] [float] NULL,[F4] [float] NULL,[Note] [nvarchar](250) NULL,[IDR] [numeric](18, 0) IDENTITY(1,1) NOT NULL," &
                     " CONSTRAINT [PK_TAM_HPositiondetial] PRIMARY KEY CLUSTERED  ([ID] ASC,[AgeS] ASC ) ) ON [PRIMARY] "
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

        ' This step runs only when the number is 461 or lower and TypeProcess is 302.
        If ckLase_UpdateinDataBase <= 461 Then
            If LoginTime.TypeProcess = 302 Then
                cExecute = New connExecute("")
                Try
                    cExecute.BeginTransaction()
                    ' The new bit column allows NULL, so existing company rows do not need a
                    ' value.
                    cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany   Add  ckOpenLockOT bit null"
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
    ''' Runs when the stored number is 459 or lower and adds ten float columns in a loop. For I = 3,
    ''' the statement becomes "ALTER TABLE TAP_TimeSheet Add Tmp_Audit3 float null".
    ''' </summary>
    Public Sub Update2024_04()
        If ckLase_UpdateinDataBase <= 459 Then
            For I As Integer = 1 To 10
                ' Each column gets its own connection and transaction, so if some Tmp_Audit
                ' columns already exist, only those ALTERs fail and the rest are still added.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_TimeSheet   Add  Tmp_Audit" & I & "  float null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' Closing inside the loop ends each iteration's connection before the next New
                ' connExecute replaces it.
                cExecute.Close()
            Next
        End If
    End Sub

    ''' <summary>
    ''' Two gates apply: 457 or lower creates the shift report table and the per-company settings
    ''' table, and 458 or lower creates the refund table.
    ''' </summary>
    Public Sub Update2024_02()
        If ckLase_UpdateinDataBase <= 457 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key (Com, PersonID) allows one row per person for each Com value. N1 to N7,
                ' OT1 to OT7 and W1 to W7 are seven parallel slots with totals in TotalOT and
                ' TotalW.
                cmdsqlStr = " CREATE TABLE  [tmp_ReportMicroShift]([Com] [nvarchar](50) NOT NULL,[PersonID] [numeric](18, 0) NOT NULL,[N1] [varchar](250) NULL," &
                "[N2] [nvarchar](50) NULL,[N3] [nvarchar](50) NULL,[N4] [nvarchar](50) NULL,[N5] [nvarchar](50) NULL,[N6] [nvarchar](50) NULL,[N7] [nvarchar](50) NULL,[NNote] [varchar](250) NULL," &
                "[OT7] [float] NULL,[OT6] [float] NULL,[OT5] [float] NULL,[OT4] [float] NULL,[OT3] [float] NULL,[OT2] [float] NULL,[OT1] [float] NULL," &
                "[W7] [float] NULL,[W6] [float] NULL,[W5] [float] NULL,[W4] [float] NULL,[W3] [float] NULL,[W2] [float] NULL,[W1] [float] NULL," &
                "[TotalOT] [float] NULL,[TotalW] [float] NULL,[CkOver] [int] NULL," &
                " CONSTRAINT [PK_tmp_ReportMicroShift] PRIMARY KEY CLUSTERED  ([Com] ASC,[PersonID] ASC )) ON [PRIMARY]   "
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
                ' ID_Company alone is the key, so the table holds at most one settings row per
                ' company.
                cmdsqlStr = "  CREATE TABLE  [TAM_SETUPCompany_ByCustomer]([ID_Company] [numeric](18, 0) NOT NULL," &
                "	[SickRefund] [float] NULL ,[SickRefundYear] [float] NULL," &
                " CONSTRAINT [PK_TAM_SETUPCompany_ByCustomer] PRIMARY KEY CLUSTERED  ( [ID_Company] ASC ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 458 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Status is part of the key, so one person can have several rows in the same year,
                ' month and period, as long as each has a different Status.
                cmdsqlStr = " CREATE TABLE  [TAP_RefundAnnal]([PersonID] [numeric](11, 0) NOT NULL,[Year_] [int] NOT NULL," &
                "[Month_] [int] NOT NULL,[Period_] [int] NOT NULL,[Status] [int] NOT NULL,[Money_Refund] [float] NULL," &
                "[fL1] [nvarchar](50) NULL,[fL2] [nvarchar](50) NULL,[fL3] [nvarchar](50) NULL,[fL4] [nvarchar](50) NULL," &
                "[fL5] [nvarchar](50) NULL,[fL6] [nvarchar](50) NULL,[fL7] [nvarchar](50) NULL,[fL8] [nvarchar](50) NULL,[Note_] [nvarchar](250) NULL,CONSTRAINT [PK_TAP_RefundAnnal] PRIMARY KEY CLUSTERED" &
                " ([PersonID] ASC,[Year_] ASC,[Month_] ASC,[Period_] ASC, [Status] ASC )) ON [PRIMARY] "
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
