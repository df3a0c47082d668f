' Upgrades the time-attendance SQL Server schema in numbered stages, with each public method
' grouping the stages for one period and each stage guarded by comparing the class field
' ckLase_UpdateinDataBase with the stage number. Every statement runs the same sequence on a new
' connExecute held in the shared field cExecute: BeginTransaction, copy the shared field cmdsqlStr
' into sqlStr, cmdConnection, Transaction, ExecuteNonQuery, then Commit. Any exception is caught,
' Rollback is called, and execution moves on to the next statement, so one failed statement
' neither stops the method nor reports an error. Long DDL text is written as multi-line string
' literals wrapped in an XElement and read back through its Value.
Imports System.Data

Imports System.Data.SqlClient

Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Applies stages 194 to 196. The guards use &lt;=, so a database whose recorded level is 195
    ''' skips the 194 block and runs the 195 and 196 blocks, while a level of 194 or lower runs all
    ''' three. Update2012_12 also has a 194 block, so at level 194 both methods apply their 194
    ''' changes.
    ''' </summary>
    Public Sub Update2013_01()



        ' Stage 194 adds the leave-form flag, backfills it, then adds a column to TAP_DataTime,
        ' each in its own transaction so each can succeed or fail alone.
        If ckLase_UpdateinDataBase <= 194 Then

            Try
                ' Each statement assigns a new connExecute to the shared cExecute, and the Catch
                ' below calls Rollback through that same field.
                cExecute = New connExecute("")
                ' BeginTransaction comes before sqlStr and cmdConnection, and Transaction comes
                ' after them; every block in the file keeps this order, and a new block should
                ' copy it.
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm  add  ck_Leaveregulations bit null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' The exception is neither logged nor rethrown, so the method continues with the
                ' next block whatever the cause, whether the column already exists or the
                ' connection failed.
                cExecute.Rollback()
            End Try


            ' The backfill must follow the ALTER above, because adding the bit column leaves
            ' existing rows NULL and this sets them to 0. If the ALTER failed because the column
            ' already exists, this still runs and changes only rows that are still NULL. If the
            ' column is missing, the UPDATE fails and is caught.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Update  TAP_LeaveForm  set ck_Leaveregulations =0 Where  ck_Leaveregulations is null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' TAP_DataTime gets a nullable three-character column, and no backfill follows, so
            ' existing rows keep NULL.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_DataTime  add Period_Spical  nvarchar(3) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' Stage 195 creates TAM_ConfigNito with an identity key CodeID, a CompanyID, a NameCode
        ' and fourteen nvarchar(50) columns: M1 to M12, DayAll and DayOT. If the table already
        ' exists, CREATE TABLE fails, the error is swallowed and the existing table is left as it
        ' is.
        If ckLase_UpdateinDataBase <= 195 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The XElement only carries the multi-line literal, and its name x is never used.
                ' Value returns the literal's text with its line breaks and indentation, which SQL
                ' Server treats as whitespace.
                Dim DelElement As New XElement("x",
                                           	"
                                            CREATE TABLE  [TAM_ConfigNito](
	                                            [CodeID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,
	                                            [CompanyID] [numeric](18, 0) NULL,
	                                            [NameCode] [nvarchar](50) NULL,
	                                            [M1] [nvarchar](50) NULL,
	                                            [M2] [nvarchar](50) NULL,
	                                            [M3] [nvarchar](50) NULL,
	                                            [M4] [nvarchar](50) NULL,
	                                            [M5] [nvarchar](50) NULL,
	                                            [M6] [nvarchar](50) NULL,
	                                            [M7] [nvarchar](50) NULL,
	                                            [M8] [nvarchar](50) NULL,
	                                            [M9] [nvarchar](50) NULL,
	                                            [M10] [nvarchar](50) NULL,
	                                            [M11] [nvarchar](50) NULL,
	                                            [M12] [nvarchar](50) NULL,
	                                            [DayAll] [nvarchar](50) NULL,
	                                            [DayOT] [nvarchar](50) NULL,
                                             CONSTRAINT [PK_TAM_ConfigNito] PRIMARY KEY CLUSTERED 
                                            (
	                                            [CodeID] ASC
                                            ) 
                                            ) ON [PRIMARY]
                            ")
                cmdsqlStr = DelElement.Value.ToString

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If



        ' Stage 196 adds three nullable nvarchar(3) columns to TAM_SETUPCompany, each in its own
        ' Try block, so if one column already exists the other two are still added.
        If ckLase_UpdateinDataBase <= 196 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Existing rows get NULL; unlike ck_Leaveregulations, no backfill step follows for
                ' the three DORDEVO columns.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  DORDEVO_OTN1 nvarchar(3) null "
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  DORDEVO_OTH1 nvarchar(3) null "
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  DORDEVO_OTH2 nvarchar(3) null "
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
    ''' Applies stages 191 to 194, running each block when the recorded level is at or below its
    ''' number. For example, a level of 193 runs the 193 block (Dec_Late) and the 194 block
    ''' (Tmp_CaseSentTopayroll) and skips the 191 and 192 blocks.
    ''' </summary>
    Public Sub Update2012_12()


        ' Stage 191 rebuilds TMP_DocEV by dropping it first, because CREATE TABLE fails while a
        ' table of that name exists, so any rows in the old table are lost. If the table does not
        ' exist yet, the DROP throws, is rolled back and ignored, and the CREATE still runs
        ' because it has its own Try.
        If ckLase_UpdateinDataBase <= 191 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "DROP Table   TMP_DocEV "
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
                ' The new layout makes PersonID the clustered primary key, so there is one row per
                ' person, with fourteen varchar(250) columns N1 to N14.
                Dim DelElement As New XElement("x",
                                           "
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
                            ")
                cmdsqlStr = DelElement.Value.ToString

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' Stage 192 creates Tmp_NoteSPS keyed on PersonID and WorkDate_ together, so a person has
        ' at most one note row per work date. The constraint name does not match the table name.
        If ckLase_UpdateinDataBase <= 192 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim DelElement As New XElement("x",
                                            "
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

                            ")
                cmdsqlStr = DelElement.Value.ToString

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try


        End If

        ' Stage 193 adds Dec_Late, an nvarchar(5) column that stays NULL for existing TAM_CutTime
        ' rows.
        If ckLase_UpdateinDataBase <= 193 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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


        ' Stage 194 creates Tmp_CaseSentTopayroll from a single-line literal that names the dbo
        ' schema. The table is keyed on ID_Compay plus Case_, so each company has at most one row
        ' per Case_ value.
        If ckLase_UpdateinDataBase <= 194 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_CaseSentTopayroll](	[ID_Compay] [numeric](18, 0) NOT NULL,	[Case_] [int] NOT NULL,	[In_wh] [nvarchar](50) NULL,	[De_Wh] [nvarchar](50) NULL, CONSTRAINT [PK_Tmp_CaseSentTopayroll] PRIMARY KEY CLUSTERED  ([ID_Compay] ASC,[Case_] ASC )) ON [PRIMARY] "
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
    ''' Applies stages 189 and 190. The two tables in stage 189 are created in separate Try blocks,
    ''' so a failure on Tmp_Report does not stop Tmp_reportCh_Behave from being created.
    ''' </summary>
    Public Sub Update2012_11()

        If ckLase_UpdateinDataBase <= 189 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Tmp_Report is keyed on Com together with PersonID, so the same PersonID can
                ' appear once under each Com value.
                Dim DelElement As New XElement("x", _
                                           	"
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
                          
                            ")
                cmdsqlStr = DelElement.Value.ToString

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
                ' Tmp_reportCh_Behave holds one row per IDCompany with three numeric values, V1 to
                ' V3.
                Dim DelElement As New XElement("x", _
                                         	"
                                CREATE TABLE [Tmp_reportCh_Behave](
	                                [IDCompany] [numeric](18, 0) NOT NULL,
	                                [V1] [numeric](18, 0) NULL,
	                                [V2] [numeric](18, 0) NULL,
	                                [V3] [numeric](18, 0) NULL,
                                 CONSTRAINT [PK_Tmp_reportCh_Behave] PRIMARY KEY CLUSTERED 
                                (
	                                [IDCompany] ASC
                                ) ) ON [PRIMARY]

                            ")
                cmdsqlStr = DelElement.Value.ToString

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If


        ' Stage 190 adds four From/To day pairs to TAM_ApproveLeaveLevel_Pelraren in a single
        ' ALTER statement. The eight columns are therefore added together, or none are added if
        ' any one fails, for example because it already exists.
        If ckLase_UpdateinDataBase <= 190 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                Dim DelElement As New XElement("x", _
                                           	"
                                 ALTER TABLE TAM_ApproveLeaveLevel_Pelraren 
Add  [LeaveOT_DayFrom1] [int] NULL,
[LeaveOT_DayTo1] [int] NULL,
[LeaveOT_DayFrom2] [int] NULL,
[LeaveOT_DayTo2] [int] NULL,
[LeaveOT_DayFrom3] [int] NULL,
[LeaveOT_DayTo3] [int] NULL,
[LeaveOT_DayFrom4] [int] NULL,
[LeaveOT_DayTo4] [int] NULL
                            ")
                cmdsqlStr = DelElement.Value.ToString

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
                ' Seeds the four bands on every row, since there is no WHERE clause: days 1 to 3,
                ' 4 to 5, 6 to 7, and 8 up to 999. Each From is the previous To plus one, so the
                ' bands leave no gaps. Whenever this stage runs, it replaces any values already
                ' stored in these columns.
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
    ''' Applies stage 188 only. The early exit takes the place of the If block used by the other
    ''' methods: any level above 188 returns at once, and a level of 188 or lower creates both
    ''' approval tables.
    ''' </summary>
    Public Sub Update2012_9()


        If ckLase_UpdateinDataBase > 188 Then
            Exit Sub
        End If

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The identity primary key is ID_HolidayYear. Each row stores a person, two required
            ' dates, a one-character Approve code, and an HR approver plus six numbered approvers,
            ' each with a 100-character user column and a 250-character memo column.
            Dim DelElement As New XElement("x", _
                                       	"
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
                            ")
            cmdsqlStr = DelElement.Value.ToString

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
        End Try

        ' This table is created even if the one above failed, because it has its own Try. Its
        ' columns from Approve through User_Approve6Memo match the holiday approval table column
        ' for column and type for type.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' PersonID1, PersonID2 and DateObmevik are required, while DateToObmevik and the shift
            ' columns may be NULL. The oldShift columns hold 6 characters but NewShift holds only
            ' 5.
            Dim DelElement As New XElement("x", _
                                   	"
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
                            ")
            cmdsqlStr = DelElement.Value.ToString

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
