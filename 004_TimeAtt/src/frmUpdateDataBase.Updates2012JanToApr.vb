' Applies a series of numbered schema changes to a SQL Server attendance database. The changes are
' split across four methods that cover update levels 166–168, 169–172, 173 and 174–180. Each block
' runs only when the class field ckLase_UpdateinDataBase is at or below that block's level, so a
' database at a lower level receives every later change in one pass. Every statement gets its own
' new connExecute in the class field cExecute and its own transaction, with the SQL staged in
' cmdsqlStr. Any exception is rolled back and discarded, so a change that is already present (for
' example a column that exists) fails quietly and the following statements still run.
Imports System.Data.SqlClient
Imports System.Management
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Covers levels 174 to 180: six nullable int columns on TMP_ReportAgility, one on
    ''' TAM_SETUPCompany, a seeded leave-approval table, a per-person per-day table of OT flags, a
    ''' creator column on TAP_LeaveForm and two product-group tables. For example, a stored level of
    ''' 178 skips the blocks for 174 through 177 and runs the blocks for 178, 179 and 180.
    ''' </summary>
    Sub Update2012_4()
        ' The six columns are added by six separate statements, each in its own Try, rather than
        ' by one multi-column ALTER. If one column already exists, only that statement is rolled
        ' back and the remaining five are still attempted.
        If ckLase_UpdateinDataBase <= 174 Then
            Try
                ' The whole file repeats this order for every statement: a new connExecute with an
                ' empty-string argument, then BeginTransaction, assign sqlStr, cmdConnection,
                ' Transaction, ExecuteNonQuery and Commit. Keep this order when adding a step,
                ' because Commit and the Rollback in the Catch are both called on the object that
                ' is assigned to cExecute here.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The column is nullable, so SQL Server can add it to a table that already holds
                ' rows; existing rows get NULL in New_Annal_D.
                cmdsqlStr = " ALTER TABLE TMP_ReportAgility add New_Annal_D int null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' The exception is dropped after the rollback without a message, so the only way
                ' to see that this change did not apply is to inspect the schema itself.
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " ALTER TABLE TMP_ReportAgility add New_Annal_H int null "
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

                cmdsqlStr = " ALTER TABLE TMP_ReportAgility add New_Annal_M int null "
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

                cmdsqlStr = " ALTER TABLE TMP_ReportAgility add Move_Annal_D int null "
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

                cmdsqlStr = " ALTER TABLE TMP_ReportAgility add Move_Annal_H int null "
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

                cmdsqlStr = " ALTER TABLE TMP_ReportAgility add Move_Annal_M int null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' Level 175 adds one nullable int column to TAM_SETUPCompany; existing company rows read
        ' NULL in it until a value is written.
        If ckLase_UpdateinDataBase <= 175 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "  ALTER TABLE TAM_SETUPCompany add  QuateRioGroup_PositionMinute int null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 176 Then
        End If
        ' Level 177 creates TAM_ApproveLeaveLevel_Pelraren and then fills it with one default row,
        ' in two separate transactions.
        If ckLase_UpdateinDataBase <= 177 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The XML literal lets the multi-line DDL be written verbatim, and .Value returns
                ' only its text content, meaning the SQL without the x tags. ID is a plain int
                ' primary key with no IDENTITY, so every insert must supply its own ID. The
                ' columns form three numbered sets per category: the Before sets carry DayFrom,
                ' DayTo and LeaveBefore, while the Leave sets carry only DayFrom and DayTo. All
                ' columns are NOT NULL, so an insert has to give a value for each one.
                cmdsqlStr = <x>
                                CREATE TABLE [TAM_ApproveLeaveLevel_Pelraren](
	                                [ID] [int] NOT NULL PRIMARY KEY,
	                                [BeforeVocation_DayFrom1] [int] NOT NULL,
	                                [BeforeVocation_DayTo1] [int] NOT NULL,
	                                [BeforeVocation_LeaveBefore1] [int] NOT NULL,
	                                [BeforeVocation_DayFrom2] [int] NOT NULL,
	                                [BeforeVocation_DayTo2] [int] NOT NULL,
	                                [BeforeVocation_LeaveBefore2] [int] NOT NULL,
	                                [BeforeVocation_DayFrom3] [int] NOT NULL,
	                                [BeforeVocation_DayTo3] [int] NOT NULL,
	                                [BeforeVocation_LeaveBefore3] [int] NOT NULL,
	                                [BeforeBusiness_DayFrom1] [int] NOT NULL,
	                                [BeforeBusiness_DayTo1] [int] NOT NULL,
	                                [BeforeBusiness_LeaveBefore1] [int] NOT NULL,
	                                [BeforeBusiness_DayFrom2] [int] NOT NULL,
	                                [BeforeBusiness_DayTo2] [int] NOT NULL,
	                                [BeforeBusiness_LeaveBefore2] [int] NOT NULL,
	                                [BeforeBusiness_DayFrom3] [int] NOT NULL,
	                                [BeforeBusiness_DayTo3] [int] NOT NULL,
	                                [BeforeBusiness_LeaveBefore3] [int] NOT NULL,
	                                [LeaveVocation_DayFrom1] [int] NOT NULL,
	                                [LeaveVocation_DayTo1] [int] NOT NULL,
	                                [LeaveVocation_DayFrom2] [int] NOT NULL,
	                                [LeaveVocation_DayTo2] [int] NOT NULL,
	                                [LeaveVocation_DayFrom3] [int] NOT NULL,
	                                [LeaveVocation_DayTo3] [int] NOT NULL,
	                                [LeaveBusiness_DayFrom1] [int] NOT NULL,
	                                [LeaveBusiness_DayTo1] [int] NOT NULL,
	                                [LeaveBusiness_DayFrom2] [int] NOT NULL,
	                                [LeaveBusiness_DayTo2] [int] NOT NULL,
	                                [LeaveBusiness_DayFrom3] [int] NOT NULL,
	                                [LeaveBusiness_DayTo3] [int] NOT NULL,
	                                [LeaveSick_DayFrom1] [int] NOT NULL,
	                                [LeaveSick_DayTo1] [int] NOT NULL,
	                                [LeaveSick_DayFrom2] [int] NOT NULL,
	                                [LeaveSick_DayTo2] [int] NOT NULL,
	                                [LeaveSick_DayFrom3] [int] NOT NULL,
	                                [LeaveSick_DayTo3] [int] NOT NULL,
                                 ) ON [PRIMARY]
                            </x>.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close is called on the creating object before the insert makes a new connExecute.
            ' Apart from the insert block just below, no other block in this file calls Close.
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Seeds the single row with ID 1, supplying 37 values in the listed column order.
                ' Traced through: the BeforeVocation columns take 1,2,1 / 3,7,7 / 8,999,15. That
                ' gives ranges 1–2, 3–7 and 8–999, with LeaveBefore values of 1, 7 and 15.
                ' BeforeBusiness repeats the same nine values. Each Leave category takes 1,2 / 3,7
                ' / 8,999. Because ID is the primary key, running this insert again fails on the
                ' duplicate key and is rolled back, so the table keeps exactly one seeded row.
                cmdsqlStr = <x>
INSERT INTO [TAM_ApproveLeaveLevel_Pelraren]
           ([ID]
           ,[BeforeVocation_DayFrom1]
           ,[BeforeVocation_DayTo1]
           ,[BeforeVocation_LeaveBefore1]
           ,[BeforeVocation_DayFrom2]
           ,[BeforeVocation_DayTo2]
           ,[BeforeVocation_LeaveBefore2]
           ,[BeforeVocation_DayFrom3]
           ,[BeforeVocation_DayTo3]
           ,[BeforeVocation_LeaveBefore3]
           ,[BeforeBusiness_DayFrom1]
           ,[BeforeBusiness_DayTo1]
           ,[BeforeBusiness_LeaveBefore1]
           ,[BeforeBusiness_DayFrom2]
           ,[BeforeBusiness_DayTo2]
           ,[BeforeBusiness_LeaveBefore2]
           ,[BeforeBusiness_DayFrom3]
           ,[BeforeBusiness_DayTo3]
           ,[BeforeBusiness_LeaveBefore3]
           ,[LeaveVocation_DayFrom1]
           ,[LeaveVocation_DayTo1]
           ,[LeaveVocation_DayFrom2]
           ,[LeaveVocation_DayTo2]
           ,[LeaveVocation_DayFrom3]
           ,[LeaveVocation_DayTo3]
           ,[LeaveBusiness_DayFrom1]
           ,[LeaveBusiness_DayTo1]
           ,[LeaveBusiness_DayFrom2]
           ,[LeaveBusiness_DayTo2]
           ,[LeaveBusiness_DayFrom3]
           ,[LeaveBusiness_DayTo3]
           ,[LeaveSick_DayFrom1]
           ,[LeaveSick_DayTo1]
           ,[LeaveSick_DayFrom2]
           ,[LeaveSick_DayTo2]
           ,[LeaveSick_DayFrom3]
           ,[LeaveSick_DayTo3])
     VALUES
           (1,1,2,1,3,7,7,8,999,15,1,2,1,3,7,7,8,999,15,1,2,3,7,8,999,1,2,3,7,8,999,1,2,3,7,8,999)
          </x>.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' If the CREATE above failed because the table already exists, this insert still
                ' runs against the existing table. It only succeeds when no row with ID 1 is
                ' present.
                cExecute.Rollback()
            End Try
            cExecute.Close()
        End If

        ' Level 178 creates TAP_TmpOTAutobyday, whose OTB and OTA columns are nullable bit flags.
        If ckLase_UpdateinDataBase <= 178 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The clustered primary key on (PersonID, Date_) allows at most one row per person
                ' per date. A second insert for the same pair fails, so writers must update the
                ' existing row instead.
                cmdsqlStr = " CREATE TABLE [TAP_TmpOTAutobyday] ([PersonID] [numeric](18, 0) NOT NULL ,[Date_] [datetime] NOT NULL ,[OTB] [bit] NULL ,	[OTA] [bit] NULL ,CONSTRAINT [PK_TAP_TmpOTAutobyday] PRIMARY KEY  CLUSTERED ([PersonID],[Date_])  ON [PRIMARY] ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' Level 179 adds Createby to TAP_LeaveForm as a nullable varchar(100); leave forms already
        ' stored read NULL in it.
        If ckLase_UpdateinDataBase <= 179 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "   ALTER TABLE TAP_LeaveForm add Createby varchar(100) null   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        '180
        If ckLase_UpdateinDataBase <= 180 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The key TAM_GroupProduct1ID is an IDENTITY(1,1) numeric, so the first row gets
                ' 1, the next 2, and so on, and inserts must not supply it. Code_ (up to 10
                ' characters) and NameProduct are both optional. The primary key constraint is
                ' named PK_TAM_.
                cmdsqlStr = <x>
                                    CREATE TABLE [dbo].[TAM_GroupProduct1](
	                                    [TAM_GroupProduct1ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,
	                                    [Code_] [nvarchar](10) NULL,
	                                    [NameProduct] [nvarchar](200) NULL,
                                     CONSTRAINT [PK_TAM_] PRIMARY KEY CLUSTERED 
                                    (
	                                    [TAM_GroupProduct1ID] ASC
                                    )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
                                   ) ON [PRIMARY]
                            </x>
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' TAM_GroupProduct2 is created in its own transaction, so it is still attempted even
            ' if TAM_GroupProduct1 already existed and its CREATE was rolled back.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' TAM_GroupProduct1ID here is a nullable numeric column with no foreign key
                ' declared. A row may therefore point at a group that does not exist in
                ' TAM_GroupProduct1, or at none. Code_ allows 20 characters, against 10 in the
                ' first table.
                cmdsqlStr = <x>
                                CREATE TABLE [dbo].[TAM_GroupProduct2](
	                                [TAM_GroupProduct2ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,
	                                [TAM_GroupProduct1ID] [numeric](18, 0) NULL,
	                                [Code_] [nvarchar](20) NULL,
	                                [Name_] [nvarchar](200) NULL,
                                 CONSTRAINT [PK_TAM_GroupProduct2] PRIMARY KEY CLUSTERED 
                                (
	                                [TAM_GroupProduct2ID] ASC
                                )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
                                ) ON [PRIMARY]
                            </x>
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
    ''' Covers level 173 only, with three independent steps: a leave-form remark column, a
    ''' configuration flag and a new per-person per-day table.
    ''' </summary>
    Sub Update2012_3()
        If ckLase_UpdateinDataBase <= 173 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Remark_Holiday uses the legacy text type. Comparing or grouping it in SQL needs
                ' a cast to varchar or nvarchar, as the view in Update2012_1 does for Day_MemoE.
                cmdsqlStr = " ALTER TABLE TAP_LeaveForm add Remark_Holiday text null "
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

                ' Ck_LeaveTotalNoHoliday is a nullable bit, so readers of TAM_ConfigProgramTime
                ' see three states: 1, 0 and NULL for rows that existed before this change.
                cmdsqlStr = " ALTER TABLE TAM_ConfigProgramTime add Ck_LeaveTotalNoHoliday Bit null "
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

                ' The primary key on (PersonID, Date_) keeps one row per person per date.
                ' TotalTime is held as text of up to 10 characters alongside an optional integer
                ' TotalMinute. TotalTime and Note_ are NOT NULL and use the Thai_CI_AS collation,
                ' which makes comparisons on them case-insensitive and accent-sensitive under Thai
                ' sorting rules.
                cmdsqlStr = "CREATE TABLE [TAP_CasinoBeforce] ([PersonID] [numeric](18, 0) NOT NULL ,[Date_] [dateTime] NOT NULL,[TotalTime] [nvarchar] (10) COLLATE Thai_CI_AS NOT NULL ,[Note_] [nvarchar](200)  COLLATE Thai_CI_AS NOT NULL ,[TotalMinute] [int] NULL,CONSTRAINT [PK_TAP_CasinoBeforce] PRIMARY KEY  CLUSTERED ([PersonID],[Date_])  ON [PRIMARY] ) ON [PRIMARY]"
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
    ''' Covers levels 169 to 172, with one schema change per level, each in its own transaction.
    ''' </summary>
    Sub Update2012_2()
        If ckLase_UpdateinDataBase <= 169 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' TormevexOT is added to TAM_Shift as a nullable varchar(50); existing shifts read
                ' NULL in it.
                cmdsqlStr = "ALTER TABLE  TAM_Shift add TormevexOT  varchar(50) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()


            End Try
        End If
        If ckLase_UpdateinDataBase <= 170 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' CKSumOT_LeaveOT is a nullable bit on TAM_SETUPCompany, so code reading it has to
                ' handle NULL as well as 1 and 0.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany add CKSumOT_LeaveOT  Bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()


            End Try
        End If
        If ckLase_UpdateinDataBase <= 171 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Both columns are added by one ALTER TABLE, with the parts joined by vbCrLf. SQL
                ' Server treats this as one statement, so if either column already exists the
                ' whole statement fails and neither column is added on that run.
                cmdsqlStr = "ALTER TABLE TAM_SetDiligent add Diligent_Age int null" & vbCrLf & _
                            ",Diligent_AddMoney float null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()


            End Try
        End If
        If ckLase_UpdateinDataBase <= 172 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Cout_TotalSP is added as a nullable int on TAP_DataChie; existing rows read NULL
                ' in it.
                cmdsqlStr = "ALTER TABLE TAP_DataChie add Cout_TotalSP int null "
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
    ''' Covers levels 166 to 168: two nullable columns and a view over TAM_TimeDay.
    ''' </summary>
    Sub Update2012_1()
        If ckLase_UpdateinDataBase <= 166 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Distance_Food is a nullable float on SKIP_JobDay, so existing job days read NULL
                ' rather than zero.
                cmdsqlStr = "ALTER TABLE  SKIP_JobDay add Distance_Food  float null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()


            End Try
        End If
        If ckLase_UpdateinDataBase <= 167 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' ckpay_AfterOT is a nullable bit on TAP_OTNormal; existing rows read NULL in it.
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal add ckpay_AfterOT  Bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()


            End Try
        End If
        If ckLase_UpdateinDataBase <= 168 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The view passes TAM_TimeDay columns through by name and adds derived ones.
                ' Total_Break is DATEDIFF in minutes from TimeOut_Break to TimeIn_Break: a break
                ' out at 12:00 and back at 13:00 gives 60, and the result is NULL when either time
                ' is NULL. Day_MemoE is cast to varchar(250), and IsAbNormal is the first
                ' character of Day_MemoE cast to varchar. The SQL is assembled from concatenated
                ' pieces, each ending in a comma and space or starting with a space, so keep those
                ' separators when editing the list.
                cmdsqlStr = " CREATE VIEW [dbo].[TAM_TimeDay_Pritara] AS SELECT     ID_TimeDay, PersonID, WorkDay, No_ofShift, ShiftCode, TimeIN, TimeOut_Break, TimeIn_Break, TimeOut, Late_TimeIn, Late_TimeIn_Break, Beforce_TimeOut_Break, Beforce_TimeOut, Late_TimeIn_Cut, Beforce_TimeOut_Cut, ckNo_TimeIn, ckNo_TimeBreakS, ckNo_TimeBreakE, " & _
                                 " ckNo_TimeOut, TypeOT, OTH1, OTH2, OTH3, OTH4, OTH5, OTH6, OTHB, OTH6B, OTHA1, OTHA2, OTHA3, OTHA4, OTHA5, OTHA6, OTHAB, OTHB1, OTHB2, OTHB3, OTHB4, OTHB5, OTHB6, OTHBB, OTHH1, OTHH2, OTHH3, OTHH4, OTHH5, OTHH6, OTHHB, " & _
                                 "LeaveI1, LeaveI2, LeaveI3, LeaveI4, LeaveI5, LeaveI6, LeaveI7, LeaveI8, LeaveI9, LeaveI10, LeaveI11, LeaveI12, LeaveI13, LeaveI14, LeaveI15, LeaveI16, LeaveI17, LeaveI18, LeaveI19, LeaveI20, " & _
                                 "LeaveD1, LeaveD2, LeaveD3, LeaveD4, LeaveD5, LeaveD6, LeaveD7, LeaveD8, LeaveD9, LeaveD10, LeaveD11, LeaveD12, LeaveD13, LeaveD14, LeaveD15, LeaveD16, LeaveD17, LeaveD18, LeaveD19, LeaveD20, TLeaveD, TLeaveI, ETLeaveD, ETLeaveI, Day_Food, Day_WagesOT, " & _
                                 " Day_Food_OverOT, Day_Wages_OverOT, Day_Special, Special1, Special2, Special3, Special4, Day_Memo, C_DayH_D, C_DayInc_D, C_DayInc_S, C_DayAbs_D, C_DayAbs_S, Ck_Day_Dec, C_Late, C_Beforce, CAST(Day_MemoE AS varchar(250)) AS Day_MemoE, ID_JobOT, Type_OT, " & _
                                 " CKRequestOT, ckMoveOTTDK, NoPayDiligentI, NoPayDiligentO, LeaveI21, LeaveD21, UserObmevik, ckpayOT, StatusinOut, H_real, STin, STout, STBin, " & _
                                 " STBout, Machine_In, Machine_Out, Machine_OutBreak, Machine_inBreak, Ck_EditRecord, TimeInsID, TimeoutsID, TimeBInsID, TimeBoutsID, TotalTimeOutnoOT, BaseHPD, OTP1, OTP2, OTP3, OTP4, OTP5, OTP6, Pay_Shutdown, " & _
                                 "Doc_Sick, Leave_Type, Day_FoodOT, Day_Wages, DATEDIFF(n,TimeOut_Break, TimeIn_Break) AS Total_Break, LEFT(CAST(Day_MemoE AS varchar), 1) AS IsAbNormal   " & _
                                 " FROM  TAM_TimeDay "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()

                ' CREATE VIEW fails when the view already exists. On a repeat run that error is
                ' caught and rolled back, and the existing view definition is left unchanged.
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()


            End Try
        End If
    End Sub
End Class
