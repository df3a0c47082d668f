' Brings an existing time-attendance database schema forward through schema versions 252 to 259,
' and registers menu and report entries. Each UpdateYYYY_M method compares ckLase_UpdateinDataBase
' with a version number and runs every block at or above it. A database recorded at 255 therefore
' reaches every block from 255 to 259 in Update2015_11, and none in the other three methods. Every
' statement runs on a fresh connExecute held in the shared cExecute field, inside its own
' transaction. Any exception is rolled back and discarded, so one failing statement, such as an
' existing column, never stops the ones after it. Blocks depend on each other through the schema:
' FoodDEC at 254 goes into TMP_SEECalToPayroll created at 252, and the Time_ columns added at 257
' are widened at 259.
Imports System
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Drawing.Printing
Imports TimeAtt.clsConnFunctionTimAttSQL
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The five version checks are cumulative and run in ascending order. The 259 block widens
    ''' columns the 257 block creates, so the blocks must stay in this order. A stored value of 258
    ''' skips the 257 block but still runs 258 and 259.
    ''' </summary>
    Sub Update2015_11()
        If ckLase_UpdateinDataBase <= 255 Then
            Try
                cExecute = New connExecute
                ' Every statement in this file uses the same call order: BeginTransaction, set
                ' sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit.
                cExecute.BeginTransaction()

                ' The column is nullable, so existing TAM_SETUPCompany rows get NULL and no
                ' default is needed.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add CKLateOTSP1 bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' An exception from any step lands here, for example when the column already
                ' exists on a rerun. The error is discarded and the method goes on to the next
                ' version block.
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 256 Then
            ' The menu row is added only for the one ENum_E_TigerTypeCase_ForDatabase member
            ' tested here. Other type cases skip it but still reach the 257 block.
            If LoginTime.E_Tiger.E_TigerTypeCase_ForDatabase = ENum_E_TigerTypeCase_ForDatabase.อัพเดทปกติ_แต่ละบริษัท Then
                Try
                    Dim ds As New DataSet
                    Dim MyA As New Mydata(adoConn, "", "")
                    ' Existence check on Menu_Code TA4_15 under Menu_Prog TA, read through Mydata
                    ' on adoConn rather than through connExecute.
                    sqlStr = "SELECT * FROM  ADM_Menu_Telrovik  Where Menu_Code='TA4_15' and Menu_Prog='TA' "
                    MyA.GetDataset(ds, sqlStr, "ADM_Menu_Telrovik")
                    ' A count of 0 means no such row. The insert then stores the same text in both
                    ' name columns, with Ord 212.
                    If ds.Tables("ADM_Menu_Telrovik").Rows.Count <= 0 Then
                        cExecute = New connExecute
                        cmdsqlStr = " INSERT INTO ADM_Menu_Telrovik(Menu_Code,Menu_NameT,Menu_NameE,Menu_Prog,Ord) VALUES('TA4_15','อนุมัติการขอเปลี่ยนวันหยุด','อนุมัติการขอเปลี่ยนวันหยุด','TA',212)"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
        End If

        If ckLase_UpdateinDataBase <= 257 Then
            ' The DRAVOFEN permission, columns and note table below are added only when
            ' LoginTime.TypeProcess is 174.
            If LoginTime.TypeProcess = 174 Then
                ' Reads ADM_Program through Mydata on adoConn, separately from the connExecute
                ' used for the writes below.
                Dim dsQueryL_9_ As New DataSet
                Dim MyA As New Mydata(adoConn, "", "")
                sqlStr = "SELECT ADM_Program.* FROM ADM_Program   WHERE ProCode = 'DRAVOFENJob'"
                MyA.GetDataset(dsQueryL_9_, sqlStr, "ADM_Program")
                ' The permission row is inserted only if ProCode 'DRAVOFENJob' is not already
                ' present, so a rerun leaves a single row.
                If dsQueryL_9_.Tables("ADM_Program").Rows.Count <= 0 Then
                    Try
                        cExecute = New connExecute
                        cExecute.BeginTransaction()
                        cmdsqlStr = " INSERT INTO ADM_Program (ProCode, ProName , ProName_E)  VALUES('DRAVOFENJob', 'สามารถเห็นเงิน Job(DRAVOFEN)', 'สามารถเห็นเงิน Job(DRAVOFEN)')"
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                End If
                ' Three passes add nine columns: Doc_1 to Doc_3 as varchar(50), Company_1 to
                ' Company_3 as varchar(100), and Time_1 to Time_3 as varchar(30). For example, i =
                ' 2 builds "add Doc_2 varchar(50) null". Each ALTER has its own try, so an
                ' existing column skips only that statement.
                For i As Integer = 1 To 3
                    Try
                        cExecute = New connExecute
                        cExecute.BeginTransaction()
                        cmdsqlStr = "ALTER TABLE  TAP_Job_DRAVOFEN  add Doc_" & i & " varchar(50) null "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                    Try
                        cExecute = New connExecute
                        cExecute.BeginTransaction()
                        cmdsqlStr = "ALTER TABLE  TAP_Job_DRAVOFEN  add Company_" & i & " varchar(100) null "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                    Try
                        cExecute = New connExecute
                        cExecute.BeginTransaction()
                        cmdsqlStr = "ALTER TABLE  TAP_Job_DRAVOFEN  add Time_" & i & " varchar(30) null "
                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex As Exception
                        cExecute.Rollback()
                    End Try
                Next
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    ' NOTE_ is the clustered primary key, so each note text can appear once. Under
                    ' the Thai_CI_AS collation, texts that differ only in letter case count as
                    ' duplicates. On a rerun the CREATE fails because the table exists, and it is
                    ' rolled back.
                    cmdsqlStr = " CREATE TABLE [TAM_NoteDRAVOFEN] ([NOTE_] [nvarchar] (100) COLLATE Thai_CI_AS NOT NULL ,CONSTRAINT [PK_TAM_NoteDRAVOFEN] PRIMARY KEY  CLUSTERED  ([NOTE_] )  ON [PRIMARY]  ) ON [PRIMARY]"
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
            ' These two TAM_SETUPCompany datetime columns are added whatever TypeProcess is,
            ' whenever the version is 257 or lower.
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  DateLeave1_M  datetime  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  DateLeaveOther_M  datetime  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 258 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' The composite key PersonID plus Com allows one row per person per Com value. The
                ' leave columns are added afterwards rather than in the CREATE. On a rerun the
                ' CREATE fails, but any columns still missing are added by the loop.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_ReportLeave](  [PersonID] [numeric](18, 0) NOT NULL, 	[Com] [nvarchar](50) NOT NULL,  CONSTRAINT [PK_Tmp_ReportLeave] PRIMARY KEY CLUSTERED  ([PersonID] ASC, [Com] ASC )) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' kT1 runs from 1 to 21 and adds 63 varchar(20) columns: Leave1 to Leave21, LeaveUse1
            ' to LeaveUse21, and LeaveTotal1 to LeaveTotal21. For example, kT1 = 7 adds Leave7,
            ' LeaveUse7 and LeaveTotal7.
            For kT1 As Integer = 1 To 21
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  Tmp_ReportLeave  add Leave" & kT1 & " varchar(20) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  Tmp_ReportLeave  add LeaveUse" & kT1 & " varchar(20) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  Tmp_ReportLeave  add LeaveTotal" & kT1 & " varchar(20) null "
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

        If ckLase_UpdateinDataBase <= 259 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' This uses the same nullable datetime pattern as DateLeave1_M. A rerun fails on
                ' the existing column and is rolled back.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  ShowStartLeaveM  datetime  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Widens the Time_1..3 columns added in the version 257 block from varchar(30) to
            ' varchar(60). Where TAP_Job_DRAVOFEN does not exist (TypeProcess other than 174),
            ' each ALTER fails and is rolled back.
            For T1 As Integer = 1 To 3
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    ' Widening varchar(30) to varchar(60) keeps the stored values, because no
                    ' value can exceed the new length. For example, T1 = 3 builds "ALTER COLUMN
                    ' Time_3 varchar(60) null".
                    cmdsqlStr = "ALTER TABLE  TAP_Job_DRAVOFEN  ALTER COLUMN Time_" & T1 & " varchar(60) null "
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
    ''' Single step for version 254. It adds FoodDEC to TMP_SEECalToPayroll, the table that
    ''' Update2015_7 creates in its 252 block. If that table is missing, the ALTER fails and is
    ''' rolled back.
    ''' </summary>
    Sub Update2015_9()
        If ckLase_UpdateinDataBase <= 254 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TMP_SEECalToPayroll  add FoodDEC float null"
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
    ''' Single step for version 253, using the same nullable bit pattern as CKLateOTSP1 in
    ''' Update2015_11.
    ''' </summary>
    Sub Update2015_8()
        If ckLase_UpdateinDataBase <= 253 Then
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add CkDEC_CutOT bit null"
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
    ''' Version 252 step. It reshapes Tmp_Shift and TAP_TimSheet_LogWorkOT and then creates two
    ''' tables, with each statement isolated so that failures are skipped one by one.
    ''' </summary>
    Sub Update2015_7()
        If ckLase_UpdateinDataBase <= 252 Then
            ' Alters the 31 columns D1 to D31 to varchar(10). SQL Server rejects the change for a
            ' column that holds a value longer than 10 characters. Only that column's statement is
            ' rolled back, and the loop goes on to the next.
            For kT As Integer = 1 To 31
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE   Tmp_Shift  ALTER COLUMN D" & kT & " varchar(10) null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' Close runs after every pass, before the next connExecute replaces the cExecute
                ' field.
                cExecute.Close()
            Next
            ' Adds twelve varchar(15) columns, M1 to M12, to TAP_TimSheet_LogWorkOT, one statement
            ' and one Close per pass.
            For kT As Integer = 1 To 12
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Alter table  TAP_TimSheet_LogWorkOT  add  M" & kT & "  varchar(15)    NULL "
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
            ' Adds four more varchar(15) columns, H1 to H4, in the same way as the M loop.
            For kT As Integer = 1 To 4
                Try
                    cExecute = New connExecute
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Alter table  TAP_TimSheet_LogWorkOT  add  H" & kT & "  varchar(15)    NULL "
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
            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' Three single columns follow, each in its own transaction: UserObmevik
                ' varchar(100), UpdateTime datetime and TotalSalary varchar(100).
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
                cExecute = New connExecute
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
                cExecute = New connExecute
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

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' The primary key on PersonID, Year_, Month_ and Period_ allows one row per person
                ' per period of a month. For example, person 1001 can hold periods 1 and 2 for
                ' 2015 month 7, but not two period-1 rows. M1 to M12 here are float, while the
                ' same-named columns in Tmp_SEEObmevikSalary are nvarchar(20).
                cmdsqlStr = " CREATE TABLE  [TMP_SEECalToPayroll](	[PersonID] [numeric](11, 0) NOT NULL,	[Year_] [int] NOT NULL,	[Month_] [int] NOT NULL,	[Period_] [int] NOT NULL,	[RangDate] [nvarchar](20) NULL,	[WorkDay_Month] [int] NULL,	[Holiday_Month] [int] NULL,	[Salary] [float] NULL,	[TotalSalary] [float] NULL,	[M12] [float] NULL,	[M11] [float] NULL,	[M10] [float] NULL,	[M9] [float] NULL,	[M8] [float] NULL,	[M7] [float] NULL,	[M6] [float] NULL,	[M5] [float] NULL,	[M4] [float] NULL,	[M3] [float] NULL,	[M2] [float] NULL,	[M1] [float] NULL,	[UserObmevik] [nvarchar](100) NULL,	[DateObmevik] [datetime] NULL,	[CkNew] [int] NULL,	[Absent] [float] NULL,	[Food] [float] NULL,	[Diligent] [float] NULL,	[traveling_De] [float] NULL,	[Medical] [float] NULL,	[OverDay] [float] NULL,	[OT] [float] NULL,	[Holiday] [float] NULL,	[TotalAbsent] [float] NULL,	[TotalWorkDay] [float] NULL,	[TotalHoliday] [float] NULL,	[TotalHolidayYear] [float] NULL,	[EmpType] [nvarchar](20) NULL, CONSTRAINT [PK_TMP_SEECalToPayroll] PRIMARY KEY CLUSTERED  ([PersonID] ASC,  [Year_] ASC, [Month_] ASC, [Period_] ASC ) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute
                cExecute.BeginTransaction()
                ' The key is PersonID and DateObmevik, so one person can have several rows as long
                ' as the change times differ.
                cmdsqlStr = "  CREATE TABLE [dbo].[Tmp_SEEObmevikSalary](	[PersonID] [numeric](18, 0) NOT NULL,	[DateObmevik] [datetime] NOT NULL,	[M12] [nvarchar](20) NULL,	[M11] [nvarchar](20) NULL,	[M10] [nvarchar](20) NULL,	[M9] [nvarchar](20) NULL,	[M8] [nvarchar](20) NULL,	[M7] [nvarchar](20) NULL,	[M6] [nvarchar](20) NULL,	[M5] [nvarchar](20) NULL,	[M4] [nvarchar](20) NULL,	[M3] [nvarchar](20) NULL,	[M2] [nvarchar](20) NULL,	[M1] [nvarchar](20) NULL,	[UserObmevik] [nvarchar](250) NULL, CONSTRAINT [PK_TmpSEEObmevikSalary] PRIMARY KEY CLUSTERED (	[PersonID] ASC,	[DateObmevik] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY] "
                ' A rerun fails here because the table already exists, and only this CREATE is
                ' rolled back.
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
    ''' Registers TA menu and report entries through InsertMenu_Telrovik and InsertReport_Telrovik.
    ''' Each call passes the program code, the item code, two name texts and an ordering number.
    ''' Unlike the UpdateYYYY_M methods, this method has no ckLase_UpdateinDataBase check.
    ''' </summary>
    Sub ADDMENUHotel()
        ' TA4_13 gets order 212, the same Ord that Update2015_11 gives TA4_15. TA4_14 follows at
        ' 213.
        Call InsertMenu_Telrovik("TA", "TA4_13", "คำนวณเงิน ค่าเซอร์วิส", "Cal Service", 212)
        Call InsertMenu_Telrovik("TA", "TA4_14", "โอนโอทีสะสม/วันหยุดประจำปีสะสม", "โอนโอทีสะสม/วันหยุดประจำปีสะสม", 213)
        ' The report order numbers run without gaps from 467 for TAR9_5 to 479 for TAR4_14,
        ' covering thirteen report entries.
        Call InsertReport_Telrovik("TA", "TAR9_5", "ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป", "ตรวจสอบสิทธิ์การลาคงเหลือใช้ไป", 467)
        Call InsertReport_Telrovik("TA", "TAR10_7", "รายงานสลับเปลี่ยนวันหยุด", "รายงานสลับเปลี่ยนวันหยุด", 468)

        ' The TAR4_4 to TAR4_14 calls pass the same English text in both name positions, while the
        ' two calls above pass Thai text in both.
        Call InsertReport_Telrovik("TA", "TAR4_4", "Daily Attendance Statistic", "Daily Attendance Statistic", 469)
        Call InsertReport_Telrovik("TA", "TAR4_5", "Daily Attendance, Late Arrival", "Daily Attendance, Late Arrival", 470)
        Call InsertReport_Telrovik("TA", "TAR4_6", "Daily Attendance, Early  Arrival", "Daily Attendance, Early  Arrival", 471)
        Call InsertReport_Telrovik("TA", "TAR4_7", "Daily Attendance Absent", "Daily Attendance Absent", 472)
        Call InsertReport_Telrovik("TA", "TAR4_8", "Daily Attendance Not Punch", "Daily Attendance Not Punch", 473)
        Call InsertReport_Telrovik("TA", "TAR4_9", "Daily Attendance Punch on Day Off", "Daily Attendance Punch on Day Off", 474)
        Call InsertReport_Telrovik("TA", "TAR4_10", "Daily Attendance  Punch on Leave", "Daily Attendance  Punch on Leave", 475)
        Call InsertReport_Telrovik("TA", "TAR4_11", "Daily Leave Report", "Daily Leave Report", 476)
        Call InsertReport_Telrovik("TA", "TAR4_12", " Daily(Attendance, Late, Early, Absent, Not Punch, Overtime, Leave)", " Daily(Attendance, Late, Early, Absent, Not Punch, Overtime, Leave)", 477)
        Call InsertReport_Telrovik("TA", "TAR4_13", "Working Shift Table with Comment", "Working Shift Table with Comment", 478)
        Call InsertReport_Telrovik("TA", "TAR4_14", "Attendance statistic For Payroll,All Statistics,Period", "Attendance statistic For Payroll,All Statistics,Period", 479)

    End Sub
End Class
