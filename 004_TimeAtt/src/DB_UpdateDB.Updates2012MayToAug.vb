' Brings the time-attendance SQL Server schema up to later update levels. Each public method
' compares the stored level ckLase_UpdateinDataBase against fixed thresholds from 181 to 187 and
' runs CREATE TABLE, ALTER TABLE ADD or UPDATE statements for every threshold the level has not
' passed. Every statement goes through the shared fields cExecute and cmdsqlStr, which are
' overwritten with a new connExecute and new text at each step, always in the order
' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit. Nearly every
' step has its own Try, so a failure rolls back only that step and the method carries on.
' Multi-line SQL is written as VB string literals, placed in a throwaway XElement and read back as
' text.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Runs the steps for levels 185, 186 and 187 in that order, each guarded by its own threshold
    ''' test, so one call can apply all three or only the later ones.
    ''' </summary>
    Public Sub Update2012_8()

        ' The test is <= rather than =, so it also fires for any older database; for example, a
        ' level of 184 passes this test and the 186 and 187 tests as well.
        If ckLase_UpdateinDataBase <= 185 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The element serves only as a text holder: Add stores the multi-line literal as
                ' the element's text content, and Value hands back that same text with its line
                ' breaks.
                Dim xmlDoc As New XElement(XName.Get("x", ""))
                xmlDoc.Add("
                                    CREATE TABLE  [Tmp_SkillMelveNia](
	                                    [PersonID] [numeric](18, 0) NOT NULL,
	                                    [DateS] [dateTime] NOT NULL,
	                                    [DateE] [dateTime] NOT NULL,
                                     CONSTRAINT [PK_Tmp_SkillMelveNia] PRIMARY KEY CLUSTERED 
                                    (
	                                    [PersonID] ASC,
	                                    [DateS] ASC,
	                                    [DateE] ASC
                                    ) )
                            ")
                ' Value already returns a String, so ToString passes it through unchanged; the
                ' text ends up in both cmdsqlStr and cExecute.sqlStr.
                cmdsqlStr = xmlDoc.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                ' This call order is repeated in every transactional step in the file; a new step
                ' should follow the same order so it runs inside the transaction opened by
                ' BeginTransaction.
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is swallowed after the rollback, so a CREATE TABLE that fails (for
                ' instance, because the table already exists when a level is rerun) does not stop
                ' the 186 and 187 blocks.
                cExecute.Rollback()
            End Try

        End If

        ' The two shift columns are added by separate ALTER statements, each in its own
        ' transaction, rather than by one statement listing both.
        If ckLase_UpdateinDataBase <= 186 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_Shift  add  FoodMMthD [nvarchar](5)  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Because this is a separate Try, FoodMMthM is still added when the FoodMMthD
            ' statement fails, and the reverse also holds.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_Shift  add  FoodMMthM [nvarchar](5)  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 187 Then ' ลงในวันที่ 12-01-2012  
            ' The program entry and the payroll log table are set up only when the current login
            ' runs the salary process; other process types skip straight to the TAM_SetSPCI_Group
            ' step.
            If LoginTime.TypeProcess = TypeProcess.SalaryProcess Then ' กรณีที่ Caiผ่านโปรแกรม SalaryPrcheck
                Dim ds As New DataSet
                Dim dtc As New Mydata(adoConn, "", "")
                ' The lookup fills a DataSet table named ADM_Program, which the row count on the
                ' next line reads.
                sqlStr = "SELECT * FROM  ADM_Program  Where ProCode='TAPS' "
                dtc.GetDataset(ds, sqlStr, "ADM_Program", False)
                ' An insert happens only when no TAPS row exists, so repeated runs of this level
                ' do not add a duplicate program entry.
                If ds.Tables("ADM_Program").Rows.Count <= 0 Then
                    ' This insert does not call BeginTransaction, Transaction or Commit and has no
                    ' Try of its own, so an exception here leaves Update2012_8 rather than being
                    ' rolled back and skipped.
                    cExecute = New connExecute("")
                    cmdsqlStr = " INSERT INTO ADM_Program(ProCode,ProName,ProName_E) VALUES('TAPS','ประมวลผลเวลาการทำงานส่งเงินเดือน','ประมวลผลเวลาการทำงานส่งเงินเดือน')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                End If

                ' The payroll log table's key combines company, process date, year, month and
                ' period, so each combination can be logged only once.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    Dim xmlDoc As New XElement(XName.Get("x", ""))
                    xmlDoc.Add("
                                    CREATE TABLE [dbo].[TAP_LogProcessSentTopayroll](
	                                    [IDCompany] [numeric](18, 0) NOT NULL,
	                                    [DateProcess] [datetime] NOT NULL,
	                                    [Year_] [int] NOT NULL,
	                                    [Month_] [int] NOT NULL,
	                                    [Period] [int] NOT NULL,
	                                    [Com_Name] [nvarchar](50) NULL,
	                                    [UserProcess] [nchar](10) NULL,
	                                    [Note_] [nvarchar](250) NULL,
                                     CONSTRAINT [PK_TAP_LogProcessSentTopayroll] PRIMARY KEY CLUSTERED 
                                    (
	                                    [IDCompany] ASC,
	                                    [DateProcess] ASC,
	                                    [Year_] ASC,
	                                    [Month_] ASC,
	                                    [Period] ASC
                                    ) )
                            ")
                    cmdsqlStr = xmlDoc.Value.ToString
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
            ' This step is outside the SalaryProcess branch, so every process type creates
            ' TAM_SetSPCI_Group when the level is 187 or lower.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim xmlDoc As New XElement(XName.Get("x", ""))
                xmlDoc.Add("
                                                                CREATE TABLE [dbo].[TAM_SetSPCI_Group](
	                                                                [Cm] [numeric](18, 0) NOT NULL,
	                                                                [ID_Company] [nchar](10) NOT NULL,
	                                                                [Sp1] [int] NULL,
	                                                                [Sp2] [int] NULL,
	                                                                [Sp3] [int] NULL,
                                                                 CONSTRAINT [PK_TAM_SetSPCI_Group] PRIMARY KEY CLUSTERED 
                                                                (
	                                                                [Cm] ASC,
	                                                                [ID_Company] ASC
                                                                ))

                                ")
                cmdsqlStr = xmlDoc.Value.ToString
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
    ''' Adds 24 text columns to TAM_CutTime for level 184, in twelve pairs.
    ''' </summary>
    Public Sub Update2012_7()
        If ckLase_UpdateinDataBase <= 184 Then
            ' Each pass adds one A column and one B column; for i = 3 the statements read "ALTER
            ' TABLE  TAM_CutTime add CutOT_A3 [nvarchar](50)  null" and the matching CutOT_B3
            ' form, giving CutOT_A1 to CutOT_A12 and CutOT_B1 to CutOT_B12 in total.
            For i As Integer = 1 To 12
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The column name is built by concatenating the loop counter, and each column
                    ' gets its own transaction, so one existing column does not block the
                    ' remaining 23.
                    cmdsqlStr = "ALTER TABLE  TAM_CutTime add CutOT_A" & i & " [nvarchar](50)  null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' The B column is tried even when the A column with the same number failed and was
                ' rolled back.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_CutTime add CutOT_B" & i & " [nvarchar](50)  null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next

        End If

    End Sub

    ''' <summary>
    ''' The body is empty, so calling this method changes nothing in the database.
    ''' </summary>
    Public Sub Update2012_6()

    End Sub
    ''' <summary>
    ''' Runs the level 181 leave-approval changes first and then the level 182 company setting and
    ''' new table, each under its own threshold.
    ''' </summary>
    Public Sub Update2012_5()

        If ckLase_UpdateinDataBase <= 181 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim xmlDoc As New XElement(XName.Get("x", ""))
                ' The inline -- remarks are valid SQL only because the literal keeps its line
                ' breaks; each remark then ends at its own line instead of commenting out the rest
                ' of the column list.
                xmlDoc.Add("
                                ALTER TABLE TAM_ApproveLeaveLevel_Pelraren 
                                ADD 
                                BeforeVocation_DayFrom4 int NULL, --ลาพักร้อนล่วงหน้า ระดับ  4
                                BeforeVocation_DayTo4 int NULL,
                                BeforeVocation_LeaveBefore4 int NULL,
                                LeaveVocation_DayFrom4 int NULL,-- ลาพักร้อนขั้นการอนุมัติ  ระดับ  4
                                LeaveVocation_DayTo4 int NULL,
                                LeaveSick_DayFrom4 int NULL, --ลาป่วย ขั้นการอนุมัติ ระดับ  4
                                LeaveSick_DayTo4 int NULL,
                                LeaveBirth_DayFrom1 int NULL, --ระดับการอนุมัติ ลาคลอด 4 ระดับ  
                                LeaveBirth_DayTo1 int NULL,
                                LeaveBirth_DayFrom2 int NULL,
                                LeaveBirth_DayTo2 int NULL,
                                LeaveBirth_DayFrom3 int NULL,
                                LeaveBirth_DayTo3 int NULL,
                                LeaveBirth_DayFrom4 int NULL, 
                                LeaveBirth_DayTo4 int NULL,
                                LeaveMilitary_DayFrom1 int NULL, --ระดับการอนุมัติ กรณีลาไปรับราชการทหาร 4 ระดับ
                                LeaveMilitary_DayTo1 int NULL,
                                LeaveMilitary_DayFrom2 int NULL,
                                LeaveMilitary_DayTo2 int NULL,
                                LeaveMilitary_DayFrom3 int NULL,
                                LeaveMilitary_DayTo3 int NULL,
                                LeaveMilitary_DayFrom4 int NULL,
                                LeaveMilitary_DayTo4 int NULL,
                                LeaveMonk_DayFrom1 int NULL, --ลาบวช ขั้นการอนุมัติ 4  ระดับ  
                                LeaveMonk_DayTo1 int NULL,
                                LeaveMonk_DayFrom2 int NULL, 
                                LeaveMonk_DayTo2 int NULL,
                                LeaveMonk_DayFrom3 int NULL,
                                LeaveMonk_DayTo3 int NULL,
                                LeaveMonk_DayFrom4 int NULL, 
                                LeaveMonk_DayTo4 int NULL,
                                BeforeMonk_DayFrom1 int NULL, --ลาบวช ล่วงหน้า 5  ระดับ  
                                BeforeMonk_DayTo1 int NULL,
                                BeforeMonk_LeaveBefore1 int NULL,
                                BeforeMonk_DayFrom2 int NULL, 
                                BeforeMonk_DayTo2 int NULL,
                                BeforeMonk_LeaveBefore2 int NULL,
                                BeforeMonk_DayFrom3 int NULL, 
                                BeforeMonk_DayTo3 int NULL,
                                BeforeMonk_LeaveBefore3 int NULL,
                                BeforeMonk_DayFrom4 int NULL, 
                                BeforeMonk_DayTo4 int NULL,
                                BeforeMonk_LeaveBefore4 int NULL,
                                BeforeMonk_DayFrom5 int NULL, 
                                BeforeMonk_DayTo5 int NULL,
                                BeforeMonk_LeaveBefore5 int NULL,
                                LeaveNoPay_DayFrom1 int NULL, --ลาโดยไม่รับค่าจ้าง ขั้นการอนุมัติ 4  ระดับ  
                                LeaveNoPay_DayTo1 int NULL,
                                LeaveNoPay_DayFrom2 int NULL, 
                                LeaveNoPay_DayTo2 int NULL,
                                LeaveNoPay_DayFrom3 int NULL,
                                LeaveNoPay_DayTo3 int NULL,
                                LeaveNoPay_DayFrom4 int NULL, 
                                LeaveNoPay_DayTo4 int NULL,
                                BeforeNoPay_DayFrom1 int NULL, --ลาโดยไม่รับค่าจ้าง ล่วงหน้า 4  ระดับ  
                                BeforeNoPay_DayTo1 int NULL,
                                BeforeNoPay_LeaveBefore1 int NULL,
                                BeforeNoPay_DayFrom2 int NULL, 
                                BeforeNoPay_DayTo2 int NULL,
                                BeforeNoPay_LeaveBefore2 int NULL,
                                BeforeNoPay_DayFrom3 int NULL, 
                                BeforeNoPay_DayTo3 int NULL,
                                BeforeNoPay_LeaveBefore3 int NULL,
                                BeforeNoPay_DayFrom4 int NULL, 
                                BeforeNoPay_DayTo4 int NULL,
                                BeforeNoPay_LeaveBefore4 int NULL
                            ")

                ' The ALTER runs without a Commit, so the added columns stay inside the open
                ' transaction until the Commit after the UPDATE below.
                cmdsqlStr = xmlDoc.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                ' A new element is needed here; calling Add on the old one would append the UPDATE
                ' text after the ALTER text, and Value would then return both statements joined
                ' together.
                xmlDoc = New XElement(XName.Get("x", ""))
                ' The UPDATE has no WHERE clause, so every row of TAM_ApproveLeaveLevel_Pelraren
                ' gets these defaults. It also sets level 4 columns that the ALTER above has just
                ' added, so it must run after that ALTER in the same transaction. Tier ranges are
                ' contiguous: for example, BeforeVocation uses 1–3, 4–7, 8–15 and 16–999, so a
                ' value of 10 falls in tier 3 with LeaveBefore3 = 15. Tiers set to 0–0, such as
                ' LeaveBirth tiers 2 and 3, hold no range.
                xmlDoc.Add("
                                UPDATE [TAM_ApproveLeaveLevel_Pelraren]
                               SET [BeforeVocation_DayFrom1] = 1
                                  ,[BeforeVocation_DayTo1] = 3
                                  ,[BeforeVocation_LeaveBefore1] = 1
                                  ,[BeforeVocation_DayFrom2] = 4
                                  ,[BeforeVocation_DayTo2] = 7
                                  ,[BeforeVocation_LeaveBefore2] = 7
                                  ,[BeforeVocation_DayFrom3] = 8
                                  ,[BeforeVocation_DayTo3] = 15
                                  ,[BeforeVocation_LeaveBefore3] = 15
                                  ,[BeforeVocation_DayFrom4] = 16
                                  ,[BeforeVocation_DayTo4] = 999  
                                  ,[BeforeVocation_LeaveBefore4]=30      
                                  ,[BeforeBusiness_DayFrom1] = 1
                                  ,[BeforeBusiness_DayTo1] = 3
                                  ,[BeforeBusiness_LeaveBefore1] = 1
                                  ,[BeforeBusiness_DayFrom2] =4 
                                  ,[BeforeBusiness_DayTo2] = 999
                                  ,[BeforeBusiness_LeaveBefore2] = 7
                                  ,[BeforeBusiness_DayFrom3] = 0
                                  ,[BeforeBusiness_DayTo3] = 0
                                  ,[BeforeBusiness_LeaveBefore3] = 0
                                  ,[LeaveVocation_DayFrom1] = 1
                                  ,[LeaveVocation_DayTo1] = 3
                                  ,[LeaveVocation_DayFrom2] =4 
                                  ,[LeaveVocation_DayTo2] = 7
                                  ,[LeaveVocation_DayFrom3] =8 
                                  ,[LeaveVocation_DayTo3] = 15
                                  ,[LeaveVocation_DayFrom4] = 16
                                  ,[LeaveVocation_DayTo4] = 999  
                                  ,[LeaveBusiness_DayFrom1] =1 
                                  ,[LeaveBusiness_DayTo1] = 3
                                  ,[LeaveBusiness_DayFrom2] =4 
                                  ,[LeaveBusiness_DayTo2] = 999
                                  ,[LeaveBusiness_DayFrom3] = 0
                                  ,[LeaveBusiness_DayTo3] = 0
                                  ,[LeaveSick_DayFrom1] = 1
                                  ,[LeaveSick_DayTo1] = 3
                                  ,[LeaveSick_DayFrom2] =4 
                                  ,[LeaveSick_DayTo2] = 15
                                  ,[LeaveSick_DayFrom3] = 16
                                  ,[LeaveSick_DayTo3] = 30
                                  ,[LeaveSick_DayFrom4] =31
                                  ,[LeaveSick_DayTo4] = 999   
                                  ,[LeaveBirth_DayFrom1] = 1
                                  ,[LeaveBirth_DayTo1] = 45
                                  ,[LeaveBirth_DayFrom2] = 0
                                  ,[LeaveBirth_DayTo2] = 0
                                  ,[LeaveBirth_DayFrom3] =0 
                                  ,[LeaveBirth_DayTo3] = 0
                                  ,[LeaveBirth_DayFrom4] =46 
                                  ,[LeaveBirth_DayTo4] = 999   
                                  ,[LeaveMilitary_DayFrom1] = 0
                                  ,[LeaveMilitary_DayTo1] = 0
                                  ,[LeaveMilitary_DayFrom2] =0 
                                  ,[LeaveMilitary_DayTo2] = 0
                                  ,[LeaveMilitary_DayFrom3] =0 
                                  ,[LeaveMilitary_DayTo3] = 0
                                  ,[LeaveMilitary_DayFrom4] = 1
                                  ,[LeaveMilitary_DayTo4] = 999   
                                  ,LeaveMonk_DayFrom1 = 1  --ลาบวช ขั้นการอนุมัติ 4  ระดับ  
                                  ,LeaveMonk_DayTo1 = 3 
                                  ,LeaveMonk_DayFrom2 = 4 
                                  ,LeaveMonk_DayTo2 = 7 
                                  ,LeaveMonk_DayFrom3 = 8
                                  ,LeaveMonk_DayTo3 = 15
                                  ,LeaveMonk_DayFrom4 = 16 
                                  ,LeaveMonk_DayTo4 = 999 
                                  ,BeforeMonk_DayFrom1 = 1  --ลาบวช ล่วงหน้า 5  ระดับ  
                                  ,BeforeMonk_DayTo1 = 3 
                                  ,BeforeMonk_LeaveBefore1 = 1 
                                  ,BeforeMonk_DayFrom2 = 4 
                                  ,BeforeMonk_DayTo2 = 7 
                                  ,BeforeMonk_LeaveBefore2 = 7 
                                  ,BeforeMonk_DayFrom3 = 8 
                                  ,BeforeMonk_DayTo3 = 15 
                                  ,BeforeMonk_LeaveBefore3 = 15 
                                  ,BeforeMonk_DayFrom4 = 16 
                                  ,BeforeMonk_DayTo4 = 30 
                                  ,BeforeMonk_LeaveBefore4 = 30 
                                  ,BeforeMonk_DayFrom5 = 31 
                                  ,BeforeMonk_DayTo5 = 999 
                                  ,BeforeMonk_LeaveBefore5 =45 
                                  ,LeaveNoPay_DayFrom1 =1 --ลาโดยไม่รับค่าจ้าง ขั้นการอนุมัติ 4  ระดับ  
                                  ,LeaveNoPay_DayTo1 =3
                                  ,LeaveNoPay_DayFrom2 =4
                                  ,LeaveNoPay_DayTo2 =7
                                  ,LeaveNoPay_DayFrom3 =8
                                  ,LeaveNoPay_DayTo3 =15
                                  ,LeaveNoPay_DayFrom4 =16
                                  ,LeaveNoPay_DayTo4 =999
                                  ,BeforeNoPay_DayFrom1 =1 --ลาโดยไม่รับค่าจ้าง ล่วงหน้า 4  ระดับ  
                                  ,BeforeNoPay_DayTo1 =3
                                  ,BeforeNoPay_LeaveBefore1 =1
                                  ,BeforeNoPay_DayFrom2 =4
                                  ,BeforeNoPay_DayTo2 =7
                                  ,BeforeNoPay_LeaveBefore2 =7
                                  ,BeforeNoPay_DayFrom3 =8
                                  ,BeforeNoPay_DayTo3 =15
                                  ,BeforeNoPay_LeaveBefore3 =15
                                  ,BeforeNoPay_DayFrom4 =16
                                  ,BeforeNoPay_DayTo4 =999
                                  ,BeforeNoPay_LeaveBefore4 =30
                            ")
                cmdsqlStr = xmlDoc.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                ' The second statement goes through cmdTxt instead of the cmdConnection and
                ' Transaction pair used by every other step, reusing the same cExecute that still
                ' holds the open transaction.
                cExecute.cmdTxt()
                cExecute.ExecuteNonQuery()
                ' The single Commit covers both the ALTER and the UPDATE. If the ALTER throws, the
                ' UPDATE never runs, and the Catch below rolls the step back as a whole.
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        ' เวลา OT เป็นจำนวนชั่วโมง OT
        If ckLase_UpdateinDataBase <= 182 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The company setting column is added in its own transaction, so the
                ' TAP_WorkPigeon table below is still created when this ALTER fails.
                cmdsqlStr = " ALTER TABLE TAM_SETUPCompany add LockOTinHour_Type varchar(1) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' ตารางสำหรับระบบ PC
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key includes Work_TimeS, so one person can have several rows on the same
                ' date for the same pair of product groups, provided their start times differ.
                Dim xmlDoc As New XElement(XName.Get("x", ""))
                xmlDoc.Add("

CREATE TABLE  [TAP_WorkPigeon](
	[PersonID] [numeric](18, 0) NOT NULL,
	[work_Date] [datetime] NOT NULL,
	[TAM_GroupProduct1ID] [numeric](18, 0) NOT NULL,
	[TAM_GroupProduct2ID] [numeric](18, 0) NOT NULL,
	[Work_TimeS] [varchar](6) NOT NULL,
	[Work_TimeE] [varchar](6) NULL,
	[Work_TimeTotal] [varchar](6) NOT NULL,
	[Cmb1ID] [numeric](18, 0) NULL,
	[Cmb2ID] [numeric](18, 0) NULL,
	[Cmb3ID] [numeric](18, 0) NULL,
	[Cmb4ID] [numeric](18, 0) NULL,
	[Cmb5ID] [numeric](18, 0) NULL,
	[Cmb6ID] [numeric](18, 0) NULL,
	[PositionID] [numeric](18, 0) NULL,
	[RateMoney] [float] NULL,
	[WorkB] [float] NULL,
	[WorkH] [int] NULL,
	[OT1B] [float] NULL,
	[OT1H] [int] NULL,
	[OT2B] [float] NULL,
	[OT2H] [int] NULL,
	[OT3B] [float] NULL,
	[OT3H] [int] NULL,
	[OT4B] [float] NULL,
	[OT4H] [int] NULL,
	[OT5B] [float] NULL,
	[OT5H] [int] NULL,
 CONSTRAINT [PK_TAP_WorkPigeon] PRIMARY KEY CLUSTERED 
(
	[PersonID] ASC,
	[work_Date] ASC,
	[TAM_GroupProduct1ID] ASC,
	[TAM_GroupProduct2ID] ASC,
	[Work_TimeS] ASC
)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
) ON [PRIMARY]


                            ")
                ' The element itself is assigned to a String here; the conversion yields the
                ' element's text content, the same text that .Value gives in the other steps.
                cmdsqlStr = xmlDoc
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' As with the other steps, the rollback discards only this CREATE TABLE; the
                ' exception goes no further and the method returns normally.
                cExecute.Rollback()
            End Try
        End If


    End Sub


End Class
