' Brings an existing SQL Server database up to the schema the program expects, in numbered steps
' keyed to Module_Telrovik.ckLase_UpdateinDataBase. Each block runs only when the stored number is
' at or below its step, so a database at 248 skips the 247 block and runs everything from 248 on.
' Every DDL or insert statement gets its own connExecute and transaction, and any exception is
' caught and rolled back, so one failing statement, such as adding a column that already exists,
' never stops the ones after it. Some steps alter tables made by earlier ones, so the methods must
' run in ascending step order. None of these methods change the stored step number.
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Step 252: changes Tmp_Shift's day columns, extends TAP_TimSheet_LogWorkOT, and creates two
    ''' salary working tables.
    ''' </summary>
    Sub Update2015_7()
        ' The check is "at or below", not "equal", so a database left at any older step, e.g. 245,
        ' still gets this block once the earlier methods have run.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 252 Then
            ' Builds one statement per day column, D1 to D31, e.g. i = 17 gives "ALTER COLUMN D17
            ' varchar(10) null". Each gets its own transaction, so a missing or unconvertible D17
            ' does not block D18.
            For i As Integer = 1 To 31
                Try
                    ' A fresh connExecute per statement keeps each transaction separate; the
                    ' shared cExecute is overwritten on every pass.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE   Tmp_Shift  ALTER COLUMN D" & i & " varchar(10) null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' Transaction() follows cmdConnection(), so the command exists before it is
                    ' tied to the transaction BeginTransaction opened.
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Swallowing the error is what makes the step rerunnable: on a second run the
                    ' statement fails on the existing schema, the rollback leaves that schema as
                    ' it is, and the loop moves on.
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next

            ' Adds M1 to M12 to TAP_TimSheet_LogWorkOT as nullable text. That table is only
            ' created in the 248 step of Update2015_4; if that step has not run, all twelve adds
            ' fail and are silently rolled back.
            For i As Integer = 1 To 12
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Alter table  TAP_TimSheet_LogWorkOT  add  M" & i & "  varchar(15)    NULL "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next

            ' Same pattern for H1 to H4: four more nullable varchar(15) columns on the same table.
            For i As Integer = 1 To 4
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Alter table  TAP_TimSheet_LogWorkOT  add  H" & i & "  varchar(15)    NULL "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                cExecute.Close()
            Next


            ' UserObmevik, UpdateTime and TotalSalary are added one statement at a time, so any
            ' one that already exists fails alone and the others still go in.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_TimSheet_LogWorkOT  add UserObmevik varchar(100) null"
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
                cmdsqlStr = "ALTER TABLE  TAP_TimSheet_LogWorkOT  add UpdateTime DateTime null"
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
                cmdsqlStr = "ALTER TABLE  TAP_TimSheet_LogWorkOT  add TotalSalary  varchar(100) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Creates TMP_SEECalToPayroll. Its key of PersonID, Year_, Month_ and Period_ allows
            ' one row per person per period of a month, so a second write for the same four values
            ' is rejected. Here M1 to M12 and TotalSalary are float, while TAP_TimSheet_LogWorkOT
            ' holds them as text; code moving values between the two must convert. On a rerun
            ' CREATE TABLE fails because the table exists and is rolled back.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " CREATE TABLE  [TMP_SEECalToPayroll](" & _
                            "	[PersonID] [numeric](11, 0) NOT NULL,	[Year_] [int] NOT NULL,	[Month_] [int] NOT NULL,	[Period_] [int] NOT NULL,	[RangDate] [nvarchar](20) NULL,	[WorkDay_Month] [int] NULL,	[Holiday_Month] [int] NULL,	[Salary] [float] NULL," & _
                            "	[TotalSalary] [float] NULL,	[M12] [float] NULL,	[M11] [float] NULL,	[M10] [float] NULL,	[M9] [float] NULL,	[M8] [float] NULL,	[M7] [float] NULL,	[M6] [float] NULL,	[M5] [float] NULL,	[M4] [float] NULL,	[M3] [float] NULL,	[M2] [float] NULL,	[M1] [float] NULL,	[UserObmevik] [nvarchar](100) NULL,	[DateObmevik] [datetime] NULL,	[CkNew] [int] NULL,	[Absent] [float] NULL,	[Food] [float] NULL,	[Diligent] [float] NULL," & _
                            "	[traveling_De] [float] NULL,	[Medical] [float] NULL,	[OverDay] [float] NULL,	[OT] [float] NULL,	[Holiday] [float] NULL,	[TotalAbsent] [float] NULL,	[TotalWorkDay] [float] NULL,	[TotalHoliday] [float] NULL,	[TotalHolidayYear] [float] NULL,	[EmpType] [nvarchar](20) NULL," & _
                             " CONSTRAINT [PK_TMP_SEECalToPayroll] PRIMARY KEY CLUSTERED " & _
                            " ([PersonID] ASC, " & _
                            " [Year_] ASC, " & _
                            "[Month_] ASC, " & _
                            "[Period_] ASC " & _
                            ") ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Holds one salary change per person per DateObmevik value. Each row carries twelve
            ' monthly amounts, M1 to M12, stored as text.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' PersonID here is numeric(18, 0) while TMP_SEECalToPayroll uses numeric(11, 0),
                ' so IDs wider than 11 digits fit this table but not that one.
                cmdsqlStr = "  CREATE TABLE [dbo].[Tmp_SEEObmevikSalary](" & _
                            "	[PersonID] [numeric](18, 0) NOT NULL,	[DateObmevik] [datetime] NOT NULL,	[M12] [nvarchar](20) NULL,	[M11] [nvarchar](20) NULL," & _
                            "	[M10] [nvarchar](20) NULL,	[M9] [nvarchar](20) NULL,	[M8] [nvarchar](20) NULL,	[M7] [nvarchar](20) NULL,	[M6] [nvarchar](20) NULL,	[M5] [nvarchar](20) NULL,	[M4] [nvarchar](20) NULL," & _
                            "	[M3] [nvarchar](20) NULL,	[M2] [nvarchar](20) NULL,	[M1] [nvarchar](20) NULL,	[UserObmevik] [nvarchar](250) NULL," & _
                            " CONSTRAINT [PK_TmpSEEObmevikSalary] PRIMARY KEY CLUSTERED (" & _
                            "	[PersonID] ASC," & _
                            "	[DateObmevik] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF," & _
                            " IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " & _
                            "ON [PRIMARY] ) ON [PRIMARY] "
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
    ''' Steps 250 and 251: job rate tables, then changes limited to particular TypeProcess values.
    ''' </summary>
    Sub Update2015_6()
        ' Step 250 creates a job master table and a per-day job assignment table.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 250 Then

            ' JobCode is an identity column, so inserts into TAM_Job_DRAVOFEN must leave it out and let
            ' SQL Server assign it.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "CREATE TABLE [dbo].[TAM_Job_DRAVOFEN](" & _
                        "	[JobCode] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                        "	[JobName] [varchar](10) NOT NULL,	[rates] [float] NULL," & _
                        "	[Job1] [float] NULL,	[Job2] [float] NULL,	[Job3] [float] NULL," & _
                        "	[Note] [varchar](250) NULL,	[OT] [float] NULL," & _
                        " CONSTRAINT [PK_TAM_Job_DRAVOFEN] PRIMARY KEY CLUSTERED " & _
                        " ([JobCode] ASC )) ON [PRIMARY]"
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
                ' TAP_Job_DRAVOFEN holds three job slots per person per day; its key of PersonId
                ' and Date_ allows one row per person per date. Each slot's Job*_Code is
                ' numeric(18, 0), the same type as JobCode in TAM_Job_DRAVOFEN, though no foreign
                ' key is declared.
                cmdsqlStr = " CREATE TABLE [dbo].[TAP_Job_DRAVOFEN](" & _
                            "	[PersonId] [numeric](18, 0) NOT NULL," & _
                            "	[Date_] [date] NOT NULL," & _
                            "	[Job1_Code] [numeric](18, 0) NULL," & _
                            "	[Job1_RatesJob] [float] NULL," & _
                            "	[Job1_Percent] [float] NULL," & _
                            "	[Job1_BathJob] [float] NULL," & _
                            "	[Job1_OT] [varchar](6) NULL," & _
                            "	[Job1_RatesOT] [float] NULL," & _
                            "	[Job1_BathOT] [float] NULL," & _
                            "	[Job2_Code] [numeric](18, 0) NULL," & _
                            "	[Job2_RatesJob] [float] NULL," & _
                            "	[Job2_Percent] [float] NULL," & _
                            "	[Job2_BathJob] [float] NULL," & _
                            "	[Job2_OT] [varchar](6) NULL," & _
                            "	[Job2_RatesOT] [float] NULL," & _
                            "	[Job2_BathOT] [float] NULL," & _
                            "	[Job3_Code] [numeric](18, 0) NULL," & _
                            "	[Job3_RatesJob] [float] NULL," & _
                            "	[Job3_Percent] [float] NULL," & _
                            "	[Job3_BathJob] [float] NULL," & _
                            "	[Job3_OT] [varchar](6) NULL," & _
                            "	[Job3_RatesOT] [float] NULL," & _
                            "	[Job3_BathOT] [float] NULL, " & _
                            "CONSTRAINT [PK_TAP_Job_TAK] PRIMARY KEY CLUSTERED " & _
                            " ( [PersonId] ASC, " & _
                            "	[Date_] ASC )" & _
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

        ' Step 251 checks LoginTime.TypeProcess, so a database at 251 or below changes only for
        ' installations whose process type matches one of the branches; other installations pass
        ' through with no change here.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 251 Then
            ' For this process type only, TAM_Work's DS1 to DS31 and then DB1 to DB31 are set to
            ' nullable varchar(10), one transaction per column as in the Tmp_Shift loop. If
            ' existing data cannot be converted, SQL Server rejects that ALTER and the rollback
            ' leaves the column unchanged.
            If LoginTime.TypeProcess = EmName_VB.P21_Brilanix_Food_Product Then
                For i As Integer = 1 To 31
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DS" & i & " varchar(10) null  "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                    cExecute.Close()
                Next

                For i As Integer = 1 To 31
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " ALTER TABLE   TAM_Work  ALTER COLUMN DB" & i & " varchar(10) null  "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                    cExecute.Close()
                Next
            End If

            ' For process type 41, registers two program codes in ADM_Program unless each is
            ' already present.
            If LoginTime.TypeProcess = 41 Then

                Dim ds As New DataSet
                ' dbc reads through adoConn, while each insert below opens its own connExecute.
                Dim dbc As New Mydata(adoConn, "", "")

                ' The lookup before the insert keeps reruns from inserting a second TAMMI1 row.
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'TAMMI1'"
                dbc.GetDataset(ds, sqlStr, "ADM_Program", False)

                ' Zero rows means the code is not registered yet; when a row exists the insert is
                ' skipped, not retried.
                If ds.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        ' Both ProName and ProName_E receive the same text.
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " & _
                                            " VALUES('TAMMI1', 'รับข้อมูลใบลาเข้าระบบ (HRIQ) Northwind Components', 'รับข้อมูลใบลาเข้าระบบ (HRIQ) " & _
                                        " Northwind Components')"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                End If


                ' The same DataSet and table name are reused for the second lookup, for TAMMI2.
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'TAMMI2'"
                dbc.GetDataset(ds, sqlStr, "ADM_Program", False)

                If ds.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E) " & _
                                            " VALUES('TAMMI2', 'รับข้อมูลใบลาเข้าระบบ (HRIQ) Fabrikam Plastics ', 'รับข้อมูลใบลาเข้าระบบ (HRIQ)" & _
                                            " Fabrikam Plastics ')"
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
        End If



    End Sub

    ''' <summary>
    ''' Steps 247 to 249: Tmp_Shift and Tmp_SumShift changes, then two new tables.
    ''' </summary>
    Sub Update2015_4()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 247 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' CkWH is added as a nullable integer, so rows already in Tmp_Shift get NULL in
                ' it.
                cmdsqlStr = "ALTER TABLE  Tmp_Shift add  CkWH  [integer] NULL"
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
                ' Sets NameShift and TimeShift to nullable varchar(50) and Shift to nullable
                ' varchar(20), each in its own transaction; if existing values do not fit, SQL
                ' Server rejects that change and the column stays as it was.
                cmdsqlStr = "ALTER TABLE  Tmp_SumShift  ALTER COLUMN  NameShift varchar(50) null  "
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
                cmdsqlStr = "ALTER TABLE  Tmp_SumShift  ALTER COLUMN  TimeShift varchar(50) null  "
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
                cmdsqlStr = "ALTER TABLE  Tmp_SumShift  ALTER COLUMN  Shift varchar(20) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


        End If

        '----------------- 248 

        If Module_Telrovik.ckLase_UpdateinDataBase <= 248 Then
            ' Step 248 creates TAP_TimSheet_LogWorkOT with PersonID as its only key, so it holds
            ' one row per person, not per date. Update2015_7 later adds monthly, H and audit
            ' columns to this table.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " CREATE TABLE [TAP_TimSheet_LogWorkOT] " & _
                          "([PersonID] [numeric](18, 0) NOT NULL " & _
                          ",[OT]  varchar(20) null   " & _
                          ",CONSTRAINT [PK_TAP_TimSheet_LogWorkOT] PRIMARY KEY " & _
                          " CLUSTERED  ([PersonID])  ON [PRIMARY] " & _
                          ") ON [PRIMARY] " & _
                          " "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        '-----------------249

        If Module_Telrovik.ckLase_UpdateinDataBase <= 249 Then

            ' Step 249 creates TAP_TimeObmevikTimeout. Its key of PersonID, DateObmevik and
            ' OrderShift allows one row per person per day per shift slot; OrderShift is one
            ' character wide, so the slot code is a single character.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " CREATE TABLE [dbo].[TAP_TimeObmevikTimeout](" & _
                            "	[PersonID] [numeric](18, 0) NOT NULL," & _
                            "	[DateObmevik] [date] NOT NULL," & _
                            "	[OrderShift] [nvarchar](1) NOT NULL," & _
                            "	[TimeObmevik] [nvarchar](50) NULL," & _
                            "	[Note_] [nvarchar](200) NULL," & _
                            " CONSTRAINT [PK_TAP_TimeObmevikTimeout] PRIMARY KEY CLUSTERED" & _
                            " (" & _
                            "[PersonID] ASC," & _
                            "[DateObmevik] ASC," & _
                            "[OrderShift] ASC" & _
                            ")) ON [PRIMARY]"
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
    ''' Steps 245 and 246: a company setting column and an approval tracking table.
    ''' </summary>
    Sub Update2015_2()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 245 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' LockOTInHour2 is a nullable int, so existing TAM_SETUPCompany rows get NULL
                ' until set.
                cmdsqlStr = " Alter table  TAM_SETUPCompany  add LockOTInHour2   int  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        ' Step 246 creates TAM_WorkApprove_Family for approval tracking.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 246 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Keyed by Year, Month and Cmb2ID, so one row per Cmb2ID per month. It holds three
                ' stages, each with its own ToDate, Log, SaveDate, LastDate, PersonID and Complete
                ' flag; only stage 1 also has a FromDate. No ON [PRIMARY] is given, so the table
                ' goes to the database's default filegroup.
                cmdsqlStr = "CREATE TABLE [dbo].[TAM_WorkApprove_Family](" & _
                             " [Year] [int] NOT NULL,	[Month] [int] NOT NULL,	[Cmb2ID] [numeric](18, 0) NOT NULL,	[FromDate1] [datetime] NULL,	[ToDate1] [datetime] NULL,	[Log1] [varchar](200) NULL,	[SaveDate1] [datetime] NULL,	[LastDate1] [datetime] NULL,	[PersonID1] [numeric](18, 0) NULL,	[ToDate2] [datetime] NULL,	[Log2] [varchar](200) NULL,	[SaveDate2] [datetime] NULL,	[LastDate2] [datetime] NULL,	[PersonID2] [numeric](18, 0) NULL,	[ToDate3] [datetime] NULL,	[Log3] [varchar](200) NULL,	[SaveDate3] [datetime] NULL,	[PersonID3] [numeric](18, 0) NULL,	[LastDate3] [datetime] NULL,	[Complete1] [bit] NULL,	[Complete2] [bit] NULL,	[Complete3] [bit] NULL, CONSTRAINT [PK_TAM_WorkApprove_Family] PRIMARY KEY CLUSTERED " & _
                            "(	[Year] ASC," & _
                            "	[Month] ASC,	[Cmb2ID] ASC))"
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
