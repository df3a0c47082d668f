' Brings an existing SQL Server database up to a newer schema through a chain of numbered steps,
' each guarded by a comparison against ckLase_UpdateinDataBase. A value of N runs every block
' whose threshold is N or higher, so the thresholds rise within each method and later blocks can
' rely on earlier ones. Every step creates a fresh connExecute on adoConnSysAdmin and runs one
' statement between BeginTransaction and Commit. On any exception it calls Rollback and discards
' the error, so one failed step never stops the next. The methods share the cExecute and cmdsqlStr
' fields, and each step overwrites them before use.
Imports TimeAtt.clsSysMaintenanceClass
Imports TimeAtt.clsUpdateDatabaseClass
Imports TimeAtt.ModulClass
Imports Library.BizRules.BCalendars.Calendar
Imports System.Drawing.Printing
Partial Public Class frmUpdateDataBase
    Inherits Form

    ''' <summary>
    ''' Runs steps 191 to 194. Example: with ckLase_UpdateinDataBase = 192, the 191 block is skipped
    ''' while the 192, 193 and 194 blocks all run; with 195 or more, nothing here runs.
    ''' </summary>
    Public Sub Update2012_12()
        If ckLase_UpdateinDataBase <= 191 Then
            Try
                ' Every step in these methods follows the same call order: a new connExecute over
                ' adoConnSysAdmin, BeginTransaction, set sqlStr, cmdConnection, Transaction,
                ' ExecuteNonQuery, then Commit.
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' TMP_DocEV is dropped first because CREATE TABLE fails when the table already
                ' exists. The drop has its own Try, so on a database without the table its error
                ' is rolled back and ignored, and the create below still runs.
                cmdsqlStr = "DROP Table   TMP_DocEV "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is neither logged nor rethrown, so a failed step is silent and
                ' execution continues with the next block.
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' The SQL is the text of an XML literal so it can span many lines without
                ' concatenation. The line breaks and tabs it keeps are whitespace that SQL Server
                ' ignores. Any SQL placed here must not contain a raw < or &, which the XML
                ' literal would read as markup. The table holds one row per PersonID, its
                ' clustered key, plus fourteen optional varchar(250) columns.
                Dim sqlXml As XElement = <x>
                                    CREATE TABLE  [TMP_DocEV](
	                                    [PersonID] [numeric](18, 0) NOT NULL,
	                                    [N1] [varchar](250) NULL,
	                                    [N2] [varchar](250) NULL,
	                                    [N3] [varchar](250) NULL,
	                                    [N4] [varchar](250) NULL,
	                                    [N5] [varchar](250) NULL,
	                                    [N6] [varchar](250) NULL,
	                                    [N7] [varchar](250) NULL,
	                                    [N8] [varchar](250) NULL,
	                                    [N9] [varchar](250) NULL,
	                                    [N10] [varchar](250) NULL,
	                                    [N11] [varchar](250) NULL,
	                                    [N12] [varchar](250) NULL,
	                                    [N13] [varchar](250) NULL,
	                                    [N14] [varchar](250) NULL,
	 
                                     CONSTRAINT [PK_TMP_DocEV] PRIMARY KEY CLUSTERED 
                                    ([PersonID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
                                    ) ON [PRIMARY]
                            </x>
                ' Value returns the joined text content of the <x> element. That is already a
                ' String, so ToString hands back the same text.
                cmdsqlStr = sqlXml.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 192 Then
            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' The key on (PersonID, WorkDate_) allows at most one Note_SPS per person per
                ' date; a second insert for the same pair violates the key.
                Dim sqlXml As XElement = <x>
                                CREATE TABLE  [Tmp_NoteSPS](
	                                [PersonID] [numeric](18, 0) NOT NULL,
	                                [WorkDate_] [date] NOT NULL,
	                                [Note_SPS] [nvarchar](200) NULL,
                                 CONSTRAINT [PK_Tap_NoteSPS] PRIMARY KEY CLUSTERED 
                                (
	                                [PersonID] ASC,
	                                [WorkDate_] ASC
                                ) 
                                ) ON [PRIMARY]

                            </x>
                cmdsqlStr = sqlXml.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 193 Then
            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' The column is nullable, so existing rows take NULL and the ALTER succeeds on a
                ' populated TAM_CutTime. If Dec_Late already exists, the ALTER throws and the
                ' catch discards it, leaving the table as it was.
                cmdsqlStr = "ALTER TABLE  TAM_CutTime  add  Dec_Late [nvarchar](5)  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        If ckLase_UpdateinDataBase <= 194 Then
            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' Built by concatenation instead of an XML literal, so each piece must end or
                ' begin with a space, tab or bracket to keep tokens apart, as with "CLUSTERED "
                ' followed by " (". The key (ID_Compay, Case_) gives one row per Case_ for each
                ' ID_Compay value. The schema [dbo] is named here, while most other CREATE
                ' statements use the connection's default schema.
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_CaseSentTopayroll](" &
                    vbTab & "[ID_Compay] [numeric](18, 0) NOT NULL," &
                    vbTab & "[Case_] [int] NOT NULL," &
                    vbTab & "[In_wh] [nvarchar](50) NULL," &
                    vbTab & "[De_Wh] [nvarchar](50) NULL," &
                    " CONSTRAINT [PK_Tmp_CaseSentTopayroll] PRIMARY KEY CLUSTERED " &
                    " (" &
                    "[ID_Compay] ASC," &
                    "[Case_] ASC " &
                    ")) ON [PRIMARY] "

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
    ''' Runs steps 189 and 190. The two tables of step 189 are created in separate Try blocks, so if
    ''' Tmp_Report already exists, that failure does not keep Tmp_reportCh_Behave from being
    ''' created.
    ''' </summary>
    Public Sub Update2012_11()
        If ckLase_UpdateinDataBase <= 189 Then
            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()

                ' The key is (Com, PersonID), so the same PersonID may appear once under each Com
                ' value.
                Dim sqlXml As XElement = <x>
                                 CREATE TABLE  [Tmp_Report](
	                                [Com] [nvarchar](50) NOT NULL,
	                                [PersonID] [numeric](18, 0) NOT NULL,
	                                [N1] [nvarchar](50) NULL,
	                                [N2] [nvarchar](50) NULL,
	                                [N3] [nvarchar](50) NULL,
	                                [N4] [nvarchar](50) NULL,
	                                [N5] [nvarchar](50) NULL,
	                                [N6] [nvarchar](50) NULL,
	                                [N7] [nvarchar](50) NULL,
	                                [N8] [nvarchar](50) NULL,
                                 CONSTRAINT [PK_Tmp] PRIMARY KEY CLUSTERED 
                                (
	                                [Com] ASC,
	                                [PersonID] ASC
                                ) 
                                ) ON [PRIMARY]
                          
                            </x>
                cmdsqlStr = sqlXml.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()

                ' One row per IDCompany, with three optional numeric(18,0) values.
                Dim sqlXml As XElement = <x>
                                CREATE TABLE [Tmp_reportCh_Behave](
	                                [IDCompany] [numeric](18, 0) NOT NULL,
	                                [V1] [numeric](18, 0) NULL,
	                                [V2] [numeric](18, 0) NULL,
	                                [V3] [numeric](18, 0) NULL,
                                 CONSTRAINT [PK_Tmp_reportCh_Behave] PRIMARY KEY CLUSTERED 
                                (
	                                [IDCompany] ASC
                                ) ) ON [PRIMARY]

                            </x>
                cmdsqlStr = sqlXml.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 190 Then
            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()

                ' Eight nullable int columns, four From/To pairs, are added in one ALTER
                ' statement. Because it is a single statement, if any one of them already exists
                ' the whole ALTER fails and none of the eight are added.
                Dim sqlXml As XElement = <x>
                                 ALTER TABLE TAM_ApproveLeaveLevel_Pelraren 
Add  [LeaveOT_DayFrom1] [int] NULL,
[LeaveOT_DayTo1] [int] NULL,
[LeaveOT_DayFrom2] [int] NULL,
[LeaveOT_DayTo2] [int] NULL,
[LeaveOT_DayFrom3] [int] NULL,
[LeaveOT_DayTo3] [int] NULL,
[LeaveOT_DayFrom4] [int] NULL,
[LeaveOT_DayTo4] [int] NULL
                            </x>
                cmdsqlStr = sqlXml.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' Runs as a separate command after the ALTER above has committed, because SQL
                ' Server compiles a batch before running it and would reject the new column names
                ' in the same batch. The UPDATE has no WHERE clause, so every row gets the same
                ' contiguous ranges 1–3, 4–5, 6–7 and 8–999, overwriting existing values each time
                ' step 190 runs. Example: 5 falls in the second pair (From2=4, To2=5), while 1000
                ' falls in none.
                cmdsqlStr = "update TAM_ApproveLeaveLevel_Pelraren set LeaveOT_DayFrom1=1,LeaveOT_DayTo1=3,LeaveOT_DayFrom2=4,LeaveOT_DayTo2=5,LeaveOT_DayFrom3=6,LeaveOT_DayTo3=7,LeaveOT_DayFrom4=8,LeaveOT_DayTo4=999"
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
    ''' Runs step 188 only, creating two tables that share one approval layout: an HR slot and
    ''' levels 1 to 6, each with a user column and a memo column.
    ''' </summary>
    Public Sub Update2012_9()
        If ckLase_UpdateinDataBase <= 188 Then

            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' ID_HolidayYear is an IDENTITY(1,1) primary key, so the database numbers rows 1,
                ' 2, 3 and so on, and inserts leave it out unless IDENTITY_INSERT is switched on.
                ' No other key is declared, so the same PersonID and dates may be stored more than
                ' once.
                Dim sqlXml As XElement = <x>
                              CREATE TABLE [TAP_HolidayYear_Emp_Approve](
	                            [ID_HolidayYear] [numeric](18, 0) IDENTITY(1,1) NOT NULL Primary key,

	                            [PersonID] [numeric](18, 0) NOT NULL,
	                            [DateH_] [datetime] NOT NULL,
	                            [DateH2_] [datetime] NOT NULL,
	                            [Note_] [nvarchar](250) NULL,
	                            [CKDel] [bit] NULL,
	                            [UserAddDatd] [nvarchar](50) NULL,
	                            [Type_Holiday] [varchar](1) NULL,
                            	
	                            [Approve] [varchar](1) NULL,
	                            [AlertStatus] [bit] NULL,
	                            [Data_Save] [datetime] NULL,	
	                            [CreateBy] [numeric](18,0) NULL,	
	                            [StatusDel] [bit] NULL,
                            	
	                            [User_Delete] [varchar](100) NULL,
	                            [User_ApproveHR] [varchar](100) NULL,
	                            [User_Approve1] [varchar](100) NULL,
	                            [User_Approve2] [varchar](100) NULL,
	                            [User_Approve3] [varchar](100) NULL,
	                            [User_Approve4] [varchar](100) NULL,
	                            [User_Approve5] [varchar](100) NULL,
	                            [User_Approve6] [varchar](100) NULL,	
	                            [User_ApproveHRMemo] [varchar](250) NULL,
	                            [User_Approve1Memo] [varchar](250) NULL,
	                            [User_Approve2Memo] [varchar](250) NULL,
	                            [User_Approve3Memo] [varchar](250) NULL,
	                            [User_Approve4Memo] [varchar](250) NULL,
	                            [User_Approve5Memo] [varchar](250) NULL,
	                            [User_Approve6Memo] [varchar](250) NULL
                            ) 
                            </x>
                cmdsqlStr = sqlXml.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' Each row links two people, PersonID1 and PersonID2, with a start date and a new
                ' and old shift code for each person. DateObmevik is required while DateToObmevik
                ' may be NULL. The oldShift columns allow six characters and the NewShift columns
                ' five.
                Dim sqlXml As XElement = <x>
                    CREATE TABLE [TAP_ObmevikHoliday_Approve](
	                    [ID_ObmevikHoliday] [numeric](18, 0) IDENTITY(1,1) NOT NULL Primary key,

	                    [PersonID1] [numeric](18, 0) NOT NULL,
	                    [PersonID2] [numeric](18, 0) NOT NULL,
                    	
	                    [DateObmevik] [datetime] NOT NULL,
	                    [DateToObmevik] [datetime] NULL,
                    	
	                    [NewShift] [varchar](5) NULL,
	                    [NewShift2] [varchar](5) NULL,
                    	
	                    [oldShift] [varchar](6) NULL,
	                    [oldShift2] [varchar](6) NULL,
                    	
	                    [Note_] [nvarchar](100) NULL,
                    	
	                    [Approve] [varchar](1) NULL,
	                    [AlertStatus] [bit] NULL,
	                    [Data_Save] [datetime] NULL,	
	                    [CreateBy] [numeric](18,0) NULL,	
	                    [StatusDel] [bit] NULL,
                    	
	                    [User_Delete] [varchar](100) NULL,
	                    [User_ApproveHR] [varchar](100) NULL,
	                    [User_Approve1] [varchar](100) NULL,
	                    [User_Approve2] [varchar](100) NULL,
	                    [User_Approve3] [varchar](100) NULL,
	                    [User_Approve4] [varchar](100) NULL,
	                    [User_Approve5] [varchar](100) NULL,
	                    [User_Approve6] [varchar](100) NULL,	
	                    [User_ApproveHRMemo] [varchar](250) NULL,
	                    [User_Approve1Memo] [varchar](250) NULL,
	                    [User_Approve2Memo] [varchar](250) NULL,
	                    [User_Approve3Memo] [varchar](250) NULL,
	                    [User_Approve4Memo] [varchar](250) NULL,
	                    [User_Approve5Memo] [varchar](250) NULL,
	                    [User_Approve6Memo] [varchar](250) NULL
                    ) 
                            </x>
                cmdsqlStr = sqlXml.Value.ToString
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
    ''' Runs steps 185 to 187.
    ''' </summary>
    Public Sub Update2012_8()
        If ckLase_UpdateinDataBase <= 185 Then

            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()

                ' The key (PersonID, DateS, DateE) lets one person have several rows as long as
                ' each start/end pair differs. There is no ON [PRIMARY] clause, so the table goes
                ' to the database's default filegroup.
                Dim sqlXml As XElement = <x>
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
                            </x>
                cmdsqlStr = sqlXml.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 186 Then

            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()
                ' FoodMMthD and FoodMMthM are added by separate statements in separate Try blocks,
                ' so an existing FoodMMthD does not stop FoodMMthM from being added.
                cmdsqlStr = "ALTER TABLE  TAM_Shift  add  FoodMMthD [nvarchar](5)  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute(adoConnSysAdmin)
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

        If ckLase_UpdateinDataBase <= 187 Then
            ' In step 187, the TAPS program row and the payroll log table are set up only when
            ' LoginTime.TypeProcess is SalaryProcess. TAM_SetSPCI_Group, further down, is created
            ' in every mode.
            If LoginTime.TypeProcess = TypeProcess.SalaryProcess Then


                Dim Ds As New DataSet
                ' The existence check reads ADM_Program through Mydata on adoConn, while the
                ' insert writes through adoConnSysAdmin. The check means a rerun of step 187 does
                ' not attempt a second TAPS insert.
                Dim MydatASS_INS As Mydata = New Mydata(adoConn, "", "")
                sqlStr = "SELECT * FROM  " & "ADM_Program " & " Where ProCode='TAPS' "
                MydatASS_INS.GetDataset(Ds, sqlStr, "ADM_Program", False)
                If Ds.Tables("ADM_Program").Rows.Count <= 0 Then
                    ' Unlike the other steps, this insert calls neither BeginTransaction nor
                    ' Commit and is not inside a Try. An exception here therefore leaves
                    ' Update2012_8 before the log table and TAM_SetSPCI_Group steps below can run.
                    cExecute = New connExecute(adoConnSysAdmin)
                    cmdsqlStr = " INSERT INTO ADM_Program(ProCode,ProName,ProName_E) VALUES('TAPS','ประมวลผลเวลาการทำงานส่งเงินเดือน','ประมวลผลเวลาการทำงานส่งเงินเดือน')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                End If

                Try
                    cExecute = New connExecute(adoConnSysAdmin)
                    cExecute.BeginTransaction()

                    ' DateProcess is part of the key, so the same company, year, month and period
                    ' can be logged several times at different process times. UserProcess is
                    ' nchar(10), so shorter values are stored padded with spaces to ten
                    ' characters.
                    Dim sqlXml As XElement = <x>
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
                            </x>
                    cmdsqlStr = sqlXml.Value.ToString
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If
            Try
                cExecute = New connExecute(adoConnSysAdmin)
                cExecute.BeginTransaction()

                ' The key is (Cm, ID_Company). ID_Company is fixed-length nchar(10), so '1' is
                ' stored as '1' followed by nine spaces; SQL Server equality comparisons ignore
                ' trailing spaces, so a lookup by '1' still matches.
                Dim sqlXml As XElement = <x>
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

                                </x>
                cmdsqlStr = sqlXml.Value.ToString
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
    ''' Runs step 184 only.
    ''' </summary>
    Public Sub Update2012_7()
        If ckLase_UpdateinDataBase <= 184 Then
            ' Each pass adds two columns, 24 in all: CutOT_A1 to CutOT_A12 and CutOT_B1 to
            ' CutOT_B12. Example: for i = 3, the & operator turns the Integer into text and builds
            ' "ALTER TABLE  TAM_CutTime add CutOT_A3 [nvarchar](50)  null".
            For i As Integer = 1 To 12
                ' Each column gets its own transaction and Try. If some columns already exist,
                ' only their ALTERs fail and the remaining columns are still added.
                Try
                    cExecute = New connExecute(adoConnSysAdmin)
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_CutTime" & " add CutOT_A" & i & " [nvarchar](50)  null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                Try
                    cExecute = New connExecute(adoConnSysAdmin)
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_CutTime" & " add CutOT_B" & i & " [nvarchar](50)  null"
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
    ''' The body is empty, so calling it changes nothing.
    ''' </summary>
    Public Sub Update2012_6()


    End Sub
End Class
