' Applies numbered schema updates to the database, each guarded by the stored update number in
' ckLase_UpdateinDataBase so that only steps at or above that number run. Each step writes its SQL
' in a CDATA section of a VB XML literal. It passes the text through the shared cmdsqlStr and
' cExecute fields to a new connExecute and runs it between BeginTransaction and Commit. A failing
' step is rolled back in its Catch and not rethrown, so the method goes on to the next step. The
' first step widens TAM_ApproveLeaveLevel_Pelraren and fills its day ranges. The second adds an OT
' column to TAM_SETUPCompany and creates TAP_WorkPigeon.
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form


#Region "#### UPDATE 2012 ####"

#Region "#### UPDATE 2012.5 ####"

    ''' <summary>
    ''' Both checks are inclusive, so a database whose stored number is 181 runs both blocks, one at
    ''' 182 runs only the second, and one at 183 or higher runs neither. Nothing in this method
    ''' changes ckLase_UpdateinDataBase.
    ''' </summary>
    Public Sub Update2012_5()

        '10/10/2555

        '## อัพเดทระดับการลา 4 ระดับ
        If ckLase_UpdateinDataBase <= 181 Then
            ' One Try covers both the ALTER and the UPDATE. If the ALTER fails, for example
            ' because the columns already exist, the seed values below are skipped too and the
            ' whole transaction is rolled back.
            Try
                ' The Catch below rolls back through cExecute, so the field is pointed at this
                ' block's own instance before any statement runs.
                cExecute = New connExecute("")
                ' The transaction is opened before any command is prepared, and the only Commit
                ' comes after both statements.
                cExecute.BeginTransaction()
                '## 10/10/2554 : เพิ่มฟิลด์ ระดับการอนุมัติการลา
                Dim sqlcreate As XElement = New XElement("x", _
                                    <![CDATA[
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
                            ]]>)
                ' Value returns the CDATA text as written, so the SQL keeps its -- comments and
                ' square brackets with no XML escaping. ToString on that string leaves it
                ' unchanged.
                cmdsqlStr = sqlcreate.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                ' For the first statement in a transaction, cmdConnection and Transaction are
                ' called after sqlStr is set and before ExecuteNonQuery. The later steps repeat
                ' this order.
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' Any SQL error here is raised as an exception and jumps straight to the Catch, so
                ' the UPDATE below never runs on a half-applied ALTER.
                cExecute.ExecuteNonQuery()



                '## 10/10/2554 : เพิ่มข้อมูลฟิลด์ ระดับการอนุมัติการลา
                sqlcreate = New XElement("x", _
                                    <![CDATA[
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
                            ]]>)
                ' The UPDATE has no WHERE clause, so every row of TAM_ApproveLeaveLevel_Pelraren
                ' receives the same ranges. It also sets level 1 to 3 columns, such as
                ' BeforeVocation_DayFrom1 and the BeforeBusiness ones, that the ALTER above does
                ' not add, so the table must already have them.
                cmdsqlStr = sqlcreate.Value.ToString
                ' Each leave type is split into day bands. Vacation runs 1–3, 4–7, 8–15 and 16–999
                ' with LeaveBefore values 1, 7, 15 and 30, so a 5-day vacation falls in level 2
                ' and pairs with 7. Unused levels are set to 0–0. Birth leave jumps from level 1
                ' (1–45) to level 4 (46–999), and military leave has only level 4 (1–999).
                cExecute.sqlStr = cmdsqlStr
                ' cmdTxt is called here in place of cmdConnection and Transaction, so this
                ' statement runs on the same cExecute that ran the ALTER, under the one Commit
                ' that follows.
                cExecute.cmdTxt()
                cExecute.ExecuteNonQuery()

                ' Reached only when both ExecuteNonQuery calls returned without throwing.
                cExecute.Commit()

            Catch ex As Exception
                ' The exception is neither logged nor rethrown, so after the rollback the method
                ' carries on to the 182 check.
                cExecute.Rollback()
            End Try
        End If

        '12/10/2555
        If ckLase_UpdateinDataBase <= 182 Then
            '-- เพิ่มฟิลด์หักชั่วโมงในการทำ OT
            Try
                ' Each step in this block has its own connExecute, transaction and Try, so a
                ' failure adding LockOTinHour_Type does not stop the table creation below.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The column is a nullable single character, so existing TAM_SETUPCompany rows get
                ' NULL. If the column already exists, the ALTER throws and is rolled back.
                cmdsqlStr = " ALTER TABLE TAM_SETUPCompany add LockOTinHour_Type varchar(1) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' The ALTER is the only statement in this transaction, so Commit follows it
                ' directly.
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The error is swallowed here as well, and the table creation still runs.
                cExecute.Rollback()
            End Try


            '## สร้างตาราง การกรองงาน ##
            Try
                ' After this assignment, the Rollback in this block's Catch acts on the new
                ' instance rather than the one already committed for the OT column.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                '## CREATE TABLE [TAP_WorkPigeon ]
                Dim sqlcreate4 As XElement = New XElement("x", _
                                    <![CDATA[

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


                            ]]>)
                ' The primary key is PersonID, work_Date, both group product IDs and Work_TimeS.
                ' One person can have several rows on a date only if the groups or the start time
                ' differ, and a second row with the same five values is rejected. Work_TimeE is
                ' the only nullable time column, and all three times are stored as varchar(6)
                ' text.
                cmdsqlStr = sqlcreate4
                cExecute.sqlStr = cmdsqlStr
                ' Same preparation order as the other first statements: sqlStr, then
                ' cmdConnection, then Transaction.
                cExecute.cmdConnection()
                cExecute.Transaction()
                ' CREATE TABLE has no existence check, so on a database that already has
                ' TAP_WorkPigeon this throws and nothing is committed.
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The error is swallowed here too, and the method then returns normally.
                cExecute.Rollback()
            End Try
            '## สร้างตาราง การกรองงาน ##
        End If

    End Sub


#End Region

#End Region


End Class
