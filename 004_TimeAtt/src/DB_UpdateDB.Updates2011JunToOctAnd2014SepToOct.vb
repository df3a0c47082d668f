' Brings an existing SQL Server schema forward in numbered steps. It creates tables, adds or
' resizes columns, seeds one settings row, and registers two code_ entries. Each block runs only
' when ckLase_UpdateinDataBase is at or below its threshold, so a database at level N gets every
' block from N upward, in the order the methods are called. Each statement runs in its own
' connExecute transaction that is committed on success or rolled back on any exception, which is
' then swallowed. Because of this, re-running a step that is already applied (for example adding a
' column that exists) just fails quietly and the method moves on. The methods share the class
' fields cExecute, cmdsqlStr, sqlStr and code_.
Imports System.Data.SqlClient

Partial Public Class DB_UpdateDB

    Sub Update2014_10()
        Dim C_123 As Integer
        ' The thresholds are inclusive and the If blocks are independent. A database at 234 skips
        ' this table creation but still runs the 234, 235 and 236 blocks, while a value of 0 runs
        ' all four.
        If ckLase_UpdateinDataBase <= 233 Then
            Try
                ' Every step uses the same sequence: a fresh connExecute, BeginTransaction, then
                ' assign the SQL to sqlStr, then cmdConnection, Transaction, ExecuteNonQuery and
                ' Commit. The text must be assigned before ExecuteNonQuery, and Commit is reached
                ' only when the statement did not throw.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_Machine is an IDENTITY clustered primary key, and PersonID is nullable with
                ' no uniqueness, so one PersonID may appear in several rows. If the table already
                ' exists, CREATE throws, the catch rolls back, and the next block still runs.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_NameMachine_RaldaVan](" _
                                        & " [ID_Machine] [numeric](18, 0) IDENTITY(1,1) NOT NULL," _
                                        & " [PersonID] [numeric](18, 0) NULL," _
                                        & " [N_MachineID] [varchar](10) NULL," _
                                        & "  CONSTRAINT [PK_TAP_NameMachine_RaldaVan] PRIMARY KEY CLUSTERED " _
                                        & " ( [ID_Machine] ASC )" _
                                        & " ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' The exception is neither logged nor rethrown, so a failed step leaves no trace
                ' except the missing schema change.
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 234 Then
            ' Adds three numbered column pairs. For example, C_123 = 2 produces "ALTER TABLE
            ' TAP_DataTime add RatOT6_SP2 float null" and then ShiftRatOT6_SP2 varchar(50).
            For C_123 = 1 To 3
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The float column and its varchar partner run in separate transactions. One
                    ' of them can be added while the other fails, and a failure never stops the
                    ' rest of the loop.
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime add RatOT6_SP" & C_123 & "  float null"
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
                    cmdsqlStr = "ALTER TABLE  TAP_DataTime add ShiftRatOT6_SP" & C_123 & " varchar(50) null"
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
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Outside the loop, this adds the same float-plus-varchar(50) pairing once more
                ' for the OTBPlus columns.
                cmdsqlStr = "ALTER TABLE  TAP_DataTime add S_OTBPlus  float null"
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
                cmdsqlStr = "ALTER TABLE  TAP_DataTime add Shift_OTBPlus varchar(50) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 235 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Sets SummerLeave to varchar(250). If existing values do not fit the new type,
                ' SQL Server rejects the statement and the catch rolls it back, leaving the old
                ' column unchanged.
                cmdsqlStr = "ALTER TABLE  TAP_TimeSheet " & _
                                " ALTER COLUMN  SummerLeave varchar(250) null  "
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
                ' The identical change to PRT_TimeSheet runs in its own transaction, so a failure
                ' on one timesheet table does not block the other.
                cmdsqlStr = "ALTER TABLE  PRT_TimeSheet " & _
                                " ALTER COLUMN  SummerLeave varchar(250) null  "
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
                ' EditShift_Day is nullable, so rows that already exist get NULL rather than a
                ' default.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany " & _
                                " add EditShift_Day varchar(5) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 236 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAP_SUMMERMonth is keyed only by the identity ID_Summer. Nothing in the schema
                ' stops several rows with the same PersonID and Y_. The vbTab before CkMoveSummer
                ' is only whitespace inside the T-SQL.
                cmdsqlStr = "CREATE TABLE  [TAP_SUMMERMonth]" & _
                                "(" & _
                                   "[ID_Summer] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                                   "[PersonID] [numeric](18, 0) NOT NULL," & _
                                   "[Y_] [int] NULL," & _
                                   "[Age_P] [float] NULL," & _
                                   "[Day_P] [int] NULL," & _
                                   "[Month_P] [int] NULL," & _
                                   "[NewSummer] [float] NULL," & _
                                   "[OldSummer] [nvarchar](50) NULL," & _
                                   "[UserSumer] [nvarchar](50) NULL," & _
                                   "[MoveSummer] [nvarchar](50) NULL," & _
                                   "[TotalMoveSummer] [nvarchar](50) NULL," & _
                                   "[TTotalMoveSummer] [nvarchar](50) NULL," & _
                                   vbTab & "[CkMoveSummer] [bit] NULL," & _
                                   "[CutL1] [varchar](10) NULL," & _
                                   "[TotalSalaryPay] [float] NULL," & _
                                   "[Meno_] [nvarchar](255) NULL," & _
                                   "[Memo_] [nvarchar](255) NULL," & _
                                 " CONSTRAINT [PK_TAP_SUMMERMonth] PRIMARY KEY CLUSTERED " & _
                                " ([ID_Summer] ASC )" & _
                                " ) ON [PRIMARY] "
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
    Sub Update2014_09()

        If ckLase_UpdateinDataBase <= 232 Then
        End If
    End Sub
    ''' <summary>
    ''' Covers thresholds 163 and 164. The 164 block alters SKIP_JobDay, which Update2011_9 creates
    ''' at threshold 161. If that creation has not happened, these ALTERs fail and are silently
    ''' rolled back.
    ''' </summary>
    Sub Update2011_10()

        If ckLase_UpdateinDataBase <= 163 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' pay_SundaySolnedex and the Note_ column on TAP_DataChie are independent steps.
                ' Each commits or rolls back alone.
                cmdsqlStr = "ALTER TABLE  TAP_DataTime " & _
                                   "add pay_SundaySolnedex  float null"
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
                cmdsqlStr = "ALTER TABLE  TAP_DataChie " & _
                                   "add Note_ varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If (ckLase_UpdateinDataBase <= 164) Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' PositionB and MoneyNight are added one statement each, so an existing PositionB
                ' does not keep MoneyNight from being added.
                cmdsqlStr = "ALTER TABLE  SKIP_JobDay " & _
                                   "add PositionB  float null"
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
                cmdsqlStr = "ALTER TABLE  SKIP_JobDay " & _
                                   "add MoneyNight  float null"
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
    ''' Covers thresholds 159 through 162. The DataSet and Mydata reader are created up front on
    ''' every call, but only the 160 block reads through them.
    ''' </summary>
    Sub Update2011_9()
        Dim ds As New DataSet
        Dim d As New Mydata(adoConn, "", "")
        If (ckLase_UpdateinDataBase <= 159) Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' LockDateMonth is a nullable datetime, so the ALTER succeeds on a table that
                ' already has rows.
                cmdsqlStr = "ALTER TABLE  TAM_ConFigProcessTime " & _
                                   " add " & _
                                   " [LockDateMonth] [datetime] NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 160 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAM_setReportLanvebex has no key. Nothing but the row-count check below keeps it
                ' to a single row.
                cmdsqlStr = " CREATE TABLE [TAM_setReportLanvebex] (" & _
                                "[L1] [int] NULL ," & _
                                "[L2] [int] NULL " & _
                                ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                ' The first time through, ds has no table by that name, so the name lookup yields
                ' Nothing and Clear throws. The empty Catch absorbs this so the read below still
                ' runs.
                ds.Tables("TAM_setReportLanvebex").Clear()
            Catch
            End Try
            sqlStr = " select * from TAM_setReportLanvebex  "
            ' Loads the current contents into ds under the same table name that the row-count
            ' check reads next.
            d.GetDataset(ds, sqlStr, "TAM_setReportLanvebex", False)
            ' The default row (2,3) is inserted only when the table is empty, so running this
            ' block again does not add a duplicate row.
            If ds.Tables("TAM_setReportLanvebex").Rows.Count = 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " insert into [TAM_setReportLanvebex](L1,L2) values (2,3) "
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
        If ckLase_UpdateinDataBase <= 161 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' All fifteen columns go in a single ALTER statement. If any one of them already
                ' exists, the whole statement fails and is rolled back, and none of the others are
                ' added by this run.
                cmdsqlStr = "  ALTER TABLE TAP_OTSpecial " & _
                                "add " & _
                                "Data_Save DateTime null " & _
                                ",HR_Approve varchar(250) null " & _
                                ",User_Approve varchar(50) null " & _
                                ",User_Approve2 varchar(50) null " & _
                                ",User_Approve3 varchar(50) null " & _
                                ",User_Approve4 varchar(50) null " & _
                                ",User_Approve5 varchar(50) null " & _
                                ",User_Approve6 varchar(50) null " & _
                                ",User_Approve1Memo varchar(250) null ," & _
                                " User_Approve2Memo varchar(250) null " & _
                                ",User_Approve3Memo varchar(250) null " & _
                                ",User_Approve4Memo varchar(250) null " & _
                                ",User_Approve5Memo varchar(250) null " & _
                                ",User_Approve6Memo varchar(250) null "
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
                ' The clustered primary key is (PersonID, job_ID, workDate), which allows at most
                ' one row per person, job and work date. workTime is required, while OT1 to OT6
                ' may be NULL.
                cmdsqlStr = " CREATE TABLE [SKIP_JobDay]" & _
                                " (" & _
                                "[PersonID] [numeric](18, 0) NOT NULL ," & _
                                "[job_ID] [numeric](18, 0) NOT NULL ," & _
                                "[workDate] [smalldatetime] NOT NULL ," & _
                                "[workTime] [int] NOT NULL ," & _
                                "[OT1] [int] NULL ," & _
                                "[OT2] [int] NULL ," & _
                                "[OT3] [int] NULL ," & _
                                "[OT4] [int] NULL ," & _
                                "[OT5] [int] NULL ," & _
                                "[OT6] [int] NULL ,CONSTRAINT [PK_SKIP_JobDay] PRIMARY KEY  CLUSTERED (" & _
                                "[PersonID],[job_ID],[workDate]" & _
                                ")  ON [PRIMARY] ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If (ckLase_UpdateinDataBase <= 162) Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TimeofJobS and TimeofJobE are added together, so they both succeed or both fail.
                cmdsqlStr = "  ALTER TABLE SKIP_JobDay" & _
                                " add " & _
                                " TimeofJobS varchar(10) null  ," & _
                                " TimeofJobE varchar(10) null "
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
                ' OT1B to OT6B and workdayB are one atomic ALTER. A database that already has any
                ' of these columns gets none of the missing ones from this statement.
                cmdsqlStr = "  ALTER TABLE SKIP_JobDay" & _
                                " add " & _
                                " OT1B  float null  ," & _
                                " OT2B  float null , OT3B  float null ," & _
                                " OT4B  float null  ," & _
                                " OT5B  float null , OT6B  float null ," & _
                                "workdayB   float null   " & _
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
    End Sub
    ''' <summary>
    ''' A single step at threshold 158 that adds a nullable bit column to TAM_Shift.
    ''' </summary>
    Sub Update2011_7()
        If ckLase_UpdateinDataBase <= 158 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_Shift  add  ckShiftkiTo  " & _
                                "[bit] " & _
                                " null"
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
    ''' Covers thresholds 155 through 157. The 155 level is tested twice so that insertREport runs
    ''' only after the oldShift ALTER has been attempted, whether or not that ALTER succeeded.
    ''' </summary>
    Sub Update2011_6()
        If ckLase_UpdateinDataBase <= 155 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_ObmevikHoliday  add  oldShift   " & _
                                "[varchar](6) " & _
                                " null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If (ckLase_UpdateinDataBase <= 155) Then
            ' insertREport is called outside any Try here, so an exception it raises leaves this
            ' method instead of being swallowed.
            insertREport()
        End If
        If (ckLase_UpdateinDataBase <= 156) Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The same Welnovio bit column is added to TAM_StatusInout and to TAM_Leave in
                ' separate transactions.
                cmdsqlStr = "ALTER TABLE  TAM_StatusInout  add  Welnovio  " & _
                                "[bit] " & _
                                " null"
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
                cmdsqlStr = "ALTER TABLE  TAM_Leave  add  Welnovio  " & _
                                "[bit] " & _
                                " null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' C_ is the leading field shared by both code_ entries below.
            Dim C_ As Integer = 101
            ' Each code_ entry is one comma-separated string with the fields C_, NV, the column
            ' expression, its caption, the join text, 1, 0 and a closing name. The join text holds
            ' a LEFT OUTER JOIN, then " - ", then this INNER JOIN from PNT_Person to TAP_DataTime,
            ' and it contains no commas of its own, so the field boundaries stay intact.
            Dim TableInner As String = "  INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID "
            ' Shift
            code_(47) = C_ & ",NV,TAM_Shifttemplate.Shifttemplate_Name,แม่แบบกะงาน, " _
                                & " LEFT OUTER JOIN TAM_Shifttemplate ON TAP_DataTime.ID_Shifttemplate = TAM_Shifttemplate.ID_Shifttemplate" _
                                & " - " & TableInner _
                                & ",1,0,Shifttemplate"
            ' InsertInot_2 is passed the index of the entry just built, so code_(47) has to be
            ' assigned before this call.
            InsertInot_2(47)
            ' This entry uses the same layout for index 48, joining TAM_PlateHoliday through
            ' TAP_DataTime.ID_PlateHoliday with the same INNER JOIN text.
            code_(48) = C_ & ",NV,TAM_PlateHoliday.NamePlateHoliday,แม่แบบวันหยุดประจำปี, " _
                              & "  LEFT OUTER JOIN TAM_PlateHoliday ON  TAP_DataTime.ID_PlateHoliday =  TAM_PlateHoliday.ID_PlateHoliday" _
                              & " - " & TableInner _
                              & ",1,0,PlateHoliday"
            InsertInot_2(48)
        End If
        ' sum10 is added to TAM_ConfigSummer and to TAM_ConfigSummerClass in separate
        ' transactions, so either one can succeed alone.
        If (ckLase_UpdateinDataBase <= 157) Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummer  add  sum10 [varchar] (100) NULL"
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
                cmdsqlStr = "ALTER TABLE  TAM_ConfigSummerClass  add  sum10 [varchar] (100) NULL"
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
