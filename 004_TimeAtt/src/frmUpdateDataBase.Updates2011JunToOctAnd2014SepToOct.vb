' Applies numbered schema upgrades to a time-attendance SQL Server database. Each method groups
' several steps, and each step runs only when ckLase_UpdateinDataBase is at or below that step's
' number. Because the tests use "<=", a database with a lower marker runs every later block too.
' Each statement gets its own connExecute object and transaction: BeginTransaction, set sqlStr,
' cmdConnection, Transaction, ExecuteNonQuery, then Commit. Any exception, such as adding a column
' that already exists, is rolled back and swallowed, so one failed step never stops the steps
' after it. The shared fields cExecute and cmdsqlStr are overwritten by every step.
Imports System.Data.SqlClient
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Covers marker values 233 through 236. For example, a database at 233 runs all four blocks,
    ''' while one at 236 runs only the TAP_SUMMERMonth creation.
    ''' </summary>
    Sub Update2014_10()
        If ckLase_UpdateinDataBase <= 233 Then
            Try
                ' Every step below repeats this same call order on a fresh connExecute. Keep that
                ' order when adding a step, because a step only commits through its own instance.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The identity column ID_Machine is the clustered primary key, so PersonID and
                ' N_MachineID may repeat and may be null. If the table already exists, the CREATE
                ' fails and that step is rolled back.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_NameMachine_RaldaVan]( " & _
                    "[ID_Machine] [numeric](18, 0) IDENTITY(1,1) NOT NULL, " & _
                    "[PersonID] [numeric](18, 0) NULL, " & _
                    "[N_MachineID] [varchar](10) NULL,  CONSTRAINT [PK_TAP_NameMachine_RaldaVan] PRIMARY KEY CLUSTERED  " & _
                    "( [ID_Machine] ASC ) " & _
                    ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 234 Then
            ' Adds three float and varchar pairs, one pair per value of i. Each ALTER sits in its
            ' own Try, so a failure when i is 2 still lets the shift column and the i = 3 columns
            ' be added.
            For i = 1 To 3
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For example, when i is 2 the string becomes "ALTER TABLE  TAP_DataTime add
                    ' RatOT6_SP2  float null".
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime add RatOT6_SP" & i & "  float null"
                    cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception : cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime add ShiftRatOT6_SP" & i & " varchar(50) null"
                    cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception : cExecute.Rollback()
                End Try
            Next
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The OTBPlus pair is added once, after the loop, and each of the two columns
                ' commits or rolls back on its own.
                cmdsqlStr = "ALTER TABLE  TAP_DataTime add S_OTBPlus  float null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_DataTime add Shift_OTBPlus varchar(50) null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 235 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ALTER COLUMN sets SummerLeave to varchar(250) on TAP_TimeSheet, and the next
                ' step does the same on PRT_TimeSheet. If one table or column is missing, only
                ' that table's step is rolled back.
                cmdsqlStr = "ALTER TABLE  TAP_TimeSheet  ALTER COLUMN  SummerLeave varchar(250) null  "
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  PRT_TimeSheet  ALTER COLUMN  SummerLeave varchar(250) null  "
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add EditShift_Day varchar(5) null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 236 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The whole table is one CREATE statement. The vbTab concatenated mid-string is
                ' only whitespace to SQL Server, so it does not change the definition.
                cmdsqlStr = "CREATE TABLE  [TAP_SUMMERMonth]([ID_Summer] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[PersonID] [numeric](18, 0) NOT NULL,[Y_] [int] NULL,[Age_P] [float] NULL,[Day_P] [int] NULL,[Month_P] [int] NULL,[NewSummer] [float] NULL,[OldSummer] [nvarchar](50) NULL,[UserSumer] [nvarchar](50) NULL,[MoveSummer] [nvarchar](50) NULL,[TotalMoveSummer] [nvarchar](50) NULL,[TTotalMoveSummer] [nvarchar](50) NULL," & vbTab & "[CkMoveSummer] [bit] NULL,[CutL1] [varchar](10) NULL,[TotalSalaryPay] [float] NULL,[Meno_] [nvarchar](255) NULL,[Memo_] [nvarchar](255) NULL, CONSTRAINT [PK_TAP_SUMMERMonth] PRIMARY KEY CLUSTERED  ([ID_Summer] ASC )  ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The 232 check guards an empty block, so running this method does not change the database.
    ''' </summary>
    Sub Update2014_09()
        If ckLase_UpdateinDataBase <= 232 Then

        End If

    End Sub
    ''' <summary>
    ''' Covers markers 163 and 164, each column in its own transaction.
    ''' </summary>
    Sub Update2011_10()
        If ckLase_UpdateinDataBase <= 163 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_DataTime add pay_SundaySolnedex  float null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_DataChie add Note_ varchar(250) null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If
        ' SKIP_JobDay is created by the 161 block of Update2011_9. On a database at 161 or below,
        ' that block must have run before these ALTERs, or they fail and are silently rolled back.
        If ckLase_UpdateinDataBase <= 164 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  SKIP_JobDay add PositionB  float null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  SKIP_JobDay add MoneyNight  float null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' cmd and ds are used only for the empty-table check before seeding TAM_setReportLanvebex.
    ''' </summary>
    Sub Update2011_9()
        Dim cmd As Mydata
        Dim ds As New DataSet
        ' The Mydata reader is built on adoConn even when the 160 block below is skipped.
        cmd = New Mydata(adoConn, "", "")
        If ckLase_UpdateinDataBase <= 159 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConFigProcessTime  add  [LockDateMonth] [datetime] NULL"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 160 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The table has no key. If it already exists the CREATE fails and is rolled back,
                ' but the seeding check below still runs, so an existing table is seeded only when
                ' it is empty.
                cmdsqlStr = " CREATE TABLE [TAM_setReportLanvebex] ([L1] [int] NULL ,[L2] [int] NULL ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                ' On the freshly created DataSet, ds.Tables returns Nothing for an unknown name,
                ' so Clear throws and the empty Catch absorbs it. The clear only has an effect if
                ' ds already holds this table.
                ds.Tables("TAM_setReportLanvebex").Clear()

            Catch ex As Exception

            End Try
            ' This query uses sqlStr rather than cmdsqlStr, because it goes through Mydata instead
            ' of connExecute.
            sqlStr = " select * from TAM_setReportLanvebex  "
            ' GetDataset loads the rows under the table name "TAM_setReportLanvebex". The
            ' Rows.Count test on the next line looks the table up by that same name, so both names
            ' must match.
            cmd.GetDataset(ds, sqlStr, "TAM_setReportLanvebex", False)
            ' The row (2,3) is inserted only when the table has no rows. Running this block again
            ' on a seeded database therefore adds no duplicate row.
            If ds.Tables("TAM_setReportLanvebex").Rows.Count = 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into [TAM_setReportLanvebex](L1,L2) values (2,3) "
                    cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception : cExecute.Rollback()
                End Try
            End If
        End If
        If ckLase_UpdateinDataBase <= 161 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' One statement adds fourteen columns at once. If any one of them already exists,
                ' the whole ALTER fails and none of the fourteen is added.
                cmdsqlStr = "  ALTER TABLE TAP_OTSpecial add Data_Save DateTime null ,HR_Approve varchar(250) null ,User_Approve varchar(50) null ,User_Approve2 varchar(50) null ,User_Approve3 varchar(50) null ,User_Approve4 varchar(50) null ,User_Approve5 varchar(50) null ,User_Approve6 varchar(50) null ,User_Approve1Memo varchar(250) null , User_Approve2Memo varchar(250) null ,User_Approve3Memo varchar(250) null ,User_Approve4Memo varchar(250) null ,User_Approve5Memo varchar(250) null ,User_Approve6Memo varchar(250) null "
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite primary key (PersonID, job_ID, workDate) allows one row per
                ' person, job and day. The 162 and 164 blocks add further columns to this table.
                cmdsqlStr = " CREATE TABLE [SKIP_JobDay] ([PersonID] [numeric](18, 0) NOT NULL ,[job_ID] [numeric](18, 0) NOT NULL ,[workDate] [smalldatetime] NOT NULL ,[workTime] [int] NOT NULL ,[OT1] [int] NULL ,[OT2] [int] NULL ,[OT3] [int] NULL ,[OT4] [int] NULL ,[OT5] [int] NULL ,[OT6] [int] NULL ,CONSTRAINT [PK_SKIP_JobDay] PRIMARY KEY  CLUSTERED ([PersonID],[job_ID],[workDate])  ON [PRIMARY] ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try

        End If
        If ckLase_UpdateinDataBase <= 162 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Both time columns are added in one statement, so they succeed or fail together.
                cmdsqlStr = "  ALTER TABLE SKIP_JobDay add  TimeofJobS varchar(10) null  , TimeofJobE varchar(10) null "
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The six float OT columns and workdayB are added atomically in one ALTER. Because
                ' of that, a database that already has any one of them gets none of the rest.
                cmdsqlStr = "  ALTER TABLE SKIP_JobDay add  OT1B  float null  , OT2B  float null , OT3B  float null , OT4B  float null  , OT5B  float null , OT6B  float null ,workdayB   float null    "
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If

    End Sub
    Sub Update2011_7()
        ' A single step for marker 158, adding a nullable bit column to TAM_Shift.
        If ckLase_UpdateinDataBase <= 158 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_Shift  add  ckShiftkiTo  [bit]  null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try

        End If

    End Sub
    Sub Update2011_6()
        ' This block and the next both use threshold 155. insertREport therefore runs after the
        ' TAP_ObmevikHoliday step whether that step committed or was rolled back.
        If ckLase_UpdateinDataBase <= 155 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_ObmevikHoliday  add  oldShift   [varchar](6)  null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 155 Then
            insertREport()
        End If
        ' The same Welnovio bit column is added to TAM_StatusInout and to TAM_Leave in separate
        ' transactions.
        If ckLase_UpdateinDataBase <= 156 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_StatusInout  add  Welnovio  [bit]  null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_Leave  add  Welnovio  [bit]  null"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            ' code_tmp is the leading field of each record built below, and fromTime1 is the join
            ' to TAP_DataTime appended to each record's own join.
            Dim code_tmp As Integer = 101
            Dim fromTime1 As String = "  INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID "
            ' The record is a comma-separated string: 101, NV, the column expression, a label, the
            ' join text, then 1, 0 and a key. The join fragments contain no commas, which keeps
            ' the fields aligned. For example, slot 47 begins
            ' "101,NV,TAM_Shifttemplate.Shifttemplate_Name,".
            code_(47) = code_tmp & ",NV,TAM_Shifttemplate.Shifttemplate_Name,แม่แบบกะงาน," & _
                         "  LEFT OUTER JOIN TAM_Shifttemplate ON TAP_DataTime.ID_Shifttemplate =" & _
                         " TAM_Shifttemplate.ID_Shifttemplate - " & _
                         fromTime1 & _
                         ",1,0,Shifttemplate"
            ' InsertInot_2 receives the index of the slot just filled, so each code_ assignment
            ' must come before its call.
            InsertInot_2(47)
            code_(48) = code_tmp & ",NV,TAM_PlateHoliday.NamePlateHoliday,แม่แบบวันหยุดประจำปี," & _
                         "   LEFT OUTER JOIN TAM_PlateHoliday ON " & _
                         " TAP_DataTime.ID_PlateHoliday = " & _
                         " TAM_PlateHoliday.ID_PlateHoliday - " & _
                         fromTime1 & _
                         ",1,0,PlateHoliday"
            InsertInot_2(48)
        End If

        ' sum10 is added to both TAM_ConfigSummer and TAM_ConfigSummerClass, each in its own
        ' transaction.
        If ckLase_UpdateinDataBase <= 157 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add  sum10 [varchar] (100) NULL"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummerClass  add  sum10 [varchar] (100) NULL"
                cExecute.sqlStr = cmdsqlStr : cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


            Catch ex As Exception : cExecute.Rollback()
            End Try
        End If
    End Sub

End Class
