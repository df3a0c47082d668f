' Database schema upgrade steps, split into four public methods that each compare
' Module_Telrovik.ckLase_UpdateinDataBase against fixed thresholds and run only the blocks whose
' threshold is at or above the recorded value. Every block uses the same call order on the shared
' cExecute field: create a new connExecute, call BeginTransaction, assign sqlStr, call
' cmdConnection, Transaction and ExecuteNonQuery, then Commit, with Rollback in the Catch. Each
' Catch swallows its exception, so a statement that fails leaves only that step undone and the
' method moves on to the next block. A common example is an ALTER that adds a column already
' present. The SQL text passes through the shared cmdsqlStr field and is built either by string
' concatenation or from the text of an XML literal.
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Runs the steps for thresholds 174 through 180. Every test uses &lt;=, so a database recorded
    ''' at 174 runs all six If blocks. A database at 176 skips the 174 and 175 blocks and runs the
    ''' 177, 178, 179 and 180 ones.
    ''' </summary>
    Public Sub Update2012_4()
        ' The six ALTERs below each sit in their own Try, so adding one column does not depend on
        ' the others. If New_Annal_D already exists, its ALTER fails and is rolled back, but
        ' New_Annal_H through Move_Annal_M are still attempted.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 174 Then
            Try
                ' A fresh connExecute is assigned to the shared cExecute field for each step, so
                ' the Commit or Rollback that follows is called on this step's object and not on
                ' the previous block's.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The column is nullable, so existing TMP_ReportAgility rows receive NULL and no
                ' default value is needed.
                cmdsqlStr = " ALTER TABLE TMP_ReportAgility add New_Annal_D int null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is neither rethrown nor recorded. After the rollback, execution
                ' continues with the next Try block as if the step had succeeded.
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

        ' Adds one nullable int column to TAM_SETUPCompany, so existing company rows get NULL in
        ' QuateRioGroup_PositionMinute until something writes it.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 175 Then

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

        ' Creates a settings table and seeds its single row in two separate transactions. If the
        ' CREATE fails because the table exists, the INSERT still runs, and it then fails on the
        ' primary key if row 1 is already there.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 177 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The SQL is written as an XML literal, so it must stay well-formed XML. A raw "<"
                ' or "&" in the statement would not compile and has to be written as &lt; or
                ' &amp;. The leading newlines and tabs become part of the text, which SQL Server
                ' ignores.
                Dim sqlElement As XElement = <x>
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
                            </x>
                ' Value returns the text content of the element, which is the raw SQL without the
                ' x tags. The ToString call changes nothing because Value is already a String.
                cmdsqlStr = sqlElement.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close sits outside the Try, so it runs after a successful commit and after a
            ' rollback alike.
            cExecute.Close()

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Values are matched to the column list by position: 37 columns and 37 values. In
                ' the BeforeVocation group, DayFrom1=1 and DayTo1=2 pair with LeaveBefore1=1,
                ' DayFrom2=3 and DayTo2=7 pair with LeaveBefore2=7, and DayFrom3=8 and DayTo3=999
                ' pair with LeaveBefore3=15. BeforeBusiness repeats those nine values, and each
                ' Leave group uses the bands 1–2, 3–7 and 8–999. A new column needs its value
                ' inserted at the matching position.
                Dim sqlElement As XElement = <x>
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
          </x>
                ' The ID is fixed at 1. On a database that already has this row, the INSERT
                ' violates the primary key, lands in the Catch and is rolled back, which leaves
                ' the existing row unchanged.
                cmdsqlStr = sqlElement.Value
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

        ' Creates a work table keyed by person and date. It sits in its own If, so it runs for any
        ' recorded value up to 178.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 178 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' PersonID and Date_ together form the clustered primary key, so the table holds
                ' at most one row per person per date. A second row for the same PersonID and the
                ' same Date_ value is rejected. OTB and OTA are nullable bits, so a row may leave
                ' either one unset.
                cmdsqlStr = " CREATE TABLE [TAP_TmpOTAutobyday] " & _
                "([PersonID] [numeric](18, 0) NOT NULL ," & _
                "[Date_] [datetime] NOT NULL ," & _
                "[OTB] [bit] NULL ," & _
                "	[OTA] [bit] NULL ," & _
                "CONSTRAINT [PK_TAP_TmpOTAutobyday] PRIMARY KEY  CLUSTERED " & _
                "([PersonID],[Date_])  ON [PRIMARY] " & _
                ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' Createby is nullable, so existing TAP_LeaveForm rows get NULL and inserts that omit the
        ' column still succeed.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 179 Then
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

        ' Creates the two product-group tables in separate transactions, so the second is still
        ' attempted when the first already exists and its CREATE fails.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 180 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' IDENTITY(1,1) makes the database number TAM_GroupProduct1ID itself, starting at
                ' 1 and rising by 1 with each insert, so inserts normally leave that column out.
                Dim sqlElement As XElement = <x>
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
                ' CStr on an XElement yields the element's Value, so this produces the same SQL
                ' text as the Value calls in the threshold 177 block.
                cmdsqlStr = CStr(sqlElement)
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
                ' TAM_GroupProduct1ID has the same numeric(18,0) type as the key of
                ' TAM_GroupProduct1, but it is nullable and has no FOREIGN KEY clause. The
                ' database therefore accepts any value or NULL in it.
                Dim sqlElement As XElement = <x>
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
                cmdsqlStr = CStr(sqlElement)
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
    ''' Applies the threshold 173 steps. All three sit under one If, each in its own transaction, so
    ''' one failing does not stop the other two.
    ''' </summary>
    Public Sub Update2012_3()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 173 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' text is a large-object type, so Remark_Holiday cannot be compared with = or
                ' sorted without first being cast.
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
                ' TotalTime and Note_ are NOT NULL and carry an explicit Thai_CI_AS collation, so
                ' their comparisons follow that collation whatever the database default is.
                ' TotalMinute is the only nullable non-key column. The composite key again allows
                ' one row per PersonID and Date_.
                cmdsqlStr = "CREATE TABLE [TAP_CasinoBeforce] " & _
                "([PersonID] [numeric](18, 0) NOT NULL ," & _
                "[Date_] [dateTime] NOT NULL," & _
                "[TotalTime] [nvarchar] (10) COLLATE Thai_CI_AS NOT NULL ," & _
                "[Note_] [nvarchar](200)  COLLATE Thai_CI_AS NOT NULL ," & _
                "[TotalMinute] [int] NULL," & _
                "CONSTRAINT [PK_TAP_CasinoBeforce] PRIMARY KEY  CLUSTERED " & _
                "([PersonID],[Date_])  ON [PRIMARY] " & _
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
    End Sub

    ''' <summary>
    ''' Runs thresholds 169 to 172 as four separate If blocks. A database at 171 runs only the 171
    ''' and 172 blocks, and one at 173 runs none.
    ''' </summary>
    Public Sub Update2012_2()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 169 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' An existing TormevexOT column makes this ALTER fail and roll back inside the
                ' Catch, so no error reaches the caller.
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 170 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 171 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Both columns are added in one ALTER statement, so unlike the per-column blocks
                ' in Update2012_4 they succeed or fail together. If Diligent_Age already exists,
                ' the whole statement fails and Diligent_AddMoney is not added either. vbCrLf only
                ' splits the SQL text onto two lines.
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 172 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
    ''' Runs thresholds 166 to 168. The last step creates a view over TAM_TimeDay instead of
    ''' altering a table.
    ''' </summary>
    Public Sub Update2012_1()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 166 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Distance_Food is a nullable float, so existing SKIP_JobDay rows get NULL and the
                ' value is stored as an approximate number.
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 167 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 168 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The view passes most TAM_TimeDay columns through unchanged and derives three.
                ' Day_MemoE is cast to varchar(250), which cuts off longer text. Total_Break is
                ' the minutes from TimeOut_Break to TimeIn_Break, so 12:00 to 13:00 gives 60, and
                ' a NULL break time gives NULL. IsAbNormal is the first character of Day_MemoE.
                ' CREATE VIEW must be the only statement in its batch, which holds here.
                cmdsqlStr = " CREATE VIEW [dbo].[TAM_TimeDay_Pritara] " & _
                            "AS " & _
                            "SELECT     ID_TimeDay, PersonID, WorkDay, No_ofShift, ShiftCode, " & _
                            "TimeIN, TimeOut_Break, TimeIn_Break, TimeOut, " & _
                            "Late_TimeIn, Late_TimeIn_Break, Beforce_TimeOut_Break, " & _
                            "Beforce_TimeOut, Late_TimeIn_Cut, Beforce_TimeOut_Cut, " & _
                            "ckNo_TimeIn, ckNo_TimeBreakS, ckNo_TimeBreakE,  " & _
                            "ckNo_TimeOut, TypeOT, OTH1, OTH2, OTH3, OTH4, OTH5, OTH6, OTHB, OTH6B, " & _
                            "OTHA1, OTHA2, OTHA3, OTHA4, OTHA5, OTHA6, OTHAB, OTHB1, OTHB2, OTHB3, OTHB4, " & _
                            "OTHB5, OTHB6, OTHBB, OTHH1, OTHH2, OTHH3, OTHH4, OTHH5, OTHH6, OTHHB, " & _
                            "LeaveI1, LeaveI2, LeaveI3, LeaveI4, LeaveI5, LeaveI6, LeaveI7, LeaveI8, LeaveI9, LeaveI10, " & _
                            "LeaveI11, LeaveI12, LeaveI13, LeaveI14, LeaveI15, LeaveI16, LeaveI17, LeaveI18, LeaveI19, LeaveI20, " & _
                            "LeaveD1, LeaveD2, LeaveD3, LeaveD4, LeaveD5, LeaveD6, LeaveD7, LeaveD8, LeaveD9, LeaveD10, " & _
                            "LeaveD11, LeaveD12, LeaveD13, LeaveD14, LeaveD15, LeaveD16, LeaveD17, LeaveD18, LeaveD19, LeaveD20, " & _
                            "TLeaveD, TLeaveI, ETLeaveD, ETLeaveI, Day_Food, Day_WagesOT,  Day_Food_OverOT, " & _
                            "Day_Wages_OverOT, Day_Special, Special1, Special2, Special3, Special4, Day_Memo, C_DayH_D, " & _
                            "C_DayInc_D, C_DayInc_S, C_DayAbs_D, C_DayAbs_S, Ck_Day_Dec, C_Late, " & _
                            "C_Beforce, CAST(Day_MemoE AS varchar(250)) AS Day_MemoE, ID_JobOT, " & _
                            "Type_OT,  CKRequestOT, ckMoveOTTDK, NoPayDiligentI, NoPayDiligentO, LeaveI21, " & _
                            "LeaveD21, UserObmevik, ckpayOT, StatusinOut, H_real," & _
                            " STin, STout, STBin,  STBout, Machine_In, Machine_Out, " & _
                            "Machine_OutBreak, Machine_inBreak, Ck_EditRecord, " & _
                            "TimeInsID, TimeoutsID, TimeBInsID, TimeBoutsID, TotalTimeOutnoOT, BaseHPD, " & _
                            "OTP1, OTP2, OTP3, OTP4, OTP5, OTP6, Pay_Shutdown, Doc_Sick, Leave_Type, " & _
                            "Day_FoodOT, Day_Wages, DATEDIFF(n,TimeOut_Break, TimeIn_Break) AS Total_Break," & _
                            " LEFT(CAST(Day_MemoE AS varchar), 1) AS IsAbNormal " & _
                            "   FROM  TAM_TimeDay "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' A failed CREATE VIEW, for example because the view already exists, is rolled
                ' back and not reported. The caller cannot tell from this method whether the view
                ' was created.
                cExecute.Rollback()
            End Try
        End If
    End Sub

End Class
