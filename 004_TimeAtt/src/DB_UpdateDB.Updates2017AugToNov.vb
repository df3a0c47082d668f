' Brings an existing database schema forward in numbered steps, running table changes and label
' data through the shared cExecute. Each step runs only when ckLase_UpdateinDataBase is at or
' below the step's number. Because every guard uses <=, a database at a lower number also runs
' every later step in the same method. For example, a value of 314 skips the 313 block in
' Update2017_11 and runs 314, 315 and 316. Every statement follows the same path: a new
' connExecute, then sqlStr, then cmdConnection, then ExecuteNonQuery, with BeginTransaction,
' Transaction, Commit and Rollback added in the transactional blocks. Exceptions are caught and
' not rethrown, so a failing statement, such as adding a column that already exists, does not stop
' the steps after it.
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Update2017_11 covers steps 313 to 316. The 313 block puts two ALTERs in one transaction. The
    ''' later blocks mostly give each column its own connection and transaction, so one failure
    ''' leaves the others applied.
    ''' </summary>
    Sub Update2017_11()
        If ckLase_UpdateinDataBase <= 313 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  OTS_forWEB_Th varchar(50) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    ' Inside a BeginTransaction block, Transaction() is called after
                    ' cmdConnection() for every statement, in this fixed order. Blocks that never
                    ' call BeginTransaction skip Transaction() as well.
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  OTS_forWEB_Eng varchar(50) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    ' Commit is reached only if both ALTERs succeeded. An exception from either
                    ' one jumps to the Catch, so TAM_SETUPCompany gets both columns or neither.
                    cExecute.Commit()

                Catch ex As Exception
                ' Rollback undoes whatever this block applied, and the exception is swallowed, so
                ' execution continues to the 314 check.
                cExecute.Rollback()

            End Try
            ' Close runs once after the Try, on whichever instance cExecute holds at that point.
            cExecute.Close()
        End If

        If ckLase_UpdateinDataBase <= 314 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The two break-OT datetime columns share one transaction, so they are added
                    ' together or not at all.
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add  TimeOut_BreakOT  datetime null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add  TimeIn_BreakOT datetime null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' From here on, each column gets its own connExecute and transaction. If LateOT
                ' already exists, for instance, only that ALTER rolls back, and SLateOT is still
                ' attempted.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add  LateOT  int null "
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
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add  SLateOT  varchar(5) null  "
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
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add  SIDTimeOut_BreakOT  int null "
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
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add  SIDTimeIN_BreakOT  int null "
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
                    ' These three columns go to TAM_Shift rather than TAM_TimeDay, each in its own
                    ' transaction. They are nullable, so existing shift rows read NULL for them.
                    cmdsqlStr = "ALTER TABLE  TAM_Shift  add  CkLateOT  Bit null "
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
                    cmdsqlStr = "ALTER TABLE  TAM_Shift  add  BreakOT  int null "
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
                    cmdsqlStr = "ALTER TABLE  TAM_Shift  add  CKnotPayOT  Bit null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try

                ' This Close applies to the last connExecute assigned in the 314 block, the one
                ' from the CKnotPayOT step.
                cExecute.Close()

            End If

        ' Step 315 adds a single nullable bit column to TAM_SETUPCompany in its own transaction.
        ' Existing company rows read NULL until something sets it.
        If ckLase_UpdateinDataBase <= 315 Then
            Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  ckIncYearsummer  Bit null "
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

        ' Step 316 adds three nvarchar(100) text columns to TAP_Label, each in a separate
        ' transaction, so a column that already exists does not block the other two.
        If ckLase_UpdateinDataBase <= 316 Then
            Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_Label   add  Text_Laos  nvarchar(100) null  "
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
                    cmdsqlStr = "ALTER TABLE  TAP_Label   add  Text_Myanmar  nvarchar(100) null  "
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
                    cmdsqlStr = "ALTER TABLE  TAP_Label   add  Text_Cambodia  nvarchar(100) null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()

                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()

                End Try
                ' TAP_LabelMaster is called after all three ALTERs have been attempted, whether or
                ' not they succeeded, and before Close.
                TAP_LabelMaster()
                cExecute.Close()

        End If
    End Sub

    ''' <summary>
    ''' Update2017_10 holds only step 312. The three Shift_SP columns on TAP_DataTime share one
    ''' transaction, so a failure on any of them rolls back all three.
    ''' </summary>
    Sub Update2017_10()
        If ckLase_UpdateinDataBase <= 312 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_DataTime  add  Shift_SP1 varchar(100) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cmdsqlStr = "ALTER TABLE  TAP_DataTime  add  Shift_SP2 varchar(100) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cmdsqlStr = "ALTER TABLE  TAP_DataTime  add  Shift_SP3 varchar(100) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' The exception is swallowed after Rollback, so the caller sees no error even when
                ' none of the three columns was added.
                cExecute.Rollback()

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Update2017_9, step 311, runs each ALTER without BeginTransaction, so every statement stands
    ''' alone. Its Catch is empty: a failure is ignored with no Rollback, and the next ALTER still
    ''' runs.
    ''' </summary>
    Sub Update2017_9()
        If ckLase_UpdateinDataBase <= 311 Then
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAM_Holiday Add Ck_PayRate float  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                ' This is a separate Try from the TAM_Holiday ALTER, so the TAM_CutTime column is
                ' attempted even if the first statement failed.
                cmdsqlStr = "ALTER TABLE TAM_CutTime Add ck_notCalOTH_HD  bit  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Update2017_8 covers steps 308, 309 and 310 in one method. A database at 308 runs all three
    ''' blocks in order, one at 309 runs the last two, and one at 310 runs only the last.
    ''' </summary>
    Sub Update2017_8()
        If ckLase_UpdateinDataBase <= 308 Then
            Try
                cExecute = New connExecute("")
                ' The approval user columns 4 to 6 and their memo columns are each added in their
                ' own Try with no transaction. Any that already exist are skipped without a
                ' message.
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve4 varchar(100) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve5 varchar(100) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve6 varchar(100) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve4Memo varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve5Memo varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve6Memo varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

            Try
                cExecute = New connExecute("")
                ' TMP_ClosePeriod is created with an identity primary key on ID_CloseP. The empty
                ' Catch means an already existing table leaves the step quietly.
                cmdsqlStr = "CREATE TABLE [TMP_ClosePeriod]([ID_CloseP] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[ID_User] [numeric](18, 0) NOT NULL,[ID_Company] [numeric](18, 0) NOT NULL,[Y_] [int] NOT NULL,[M_] [int] NOT NULL,[P_] [int] NOT NULL,[UserSave] [nvarchar](250) NULL, [statusDel] [bit] NULL,  CONSTRAINT [PK_TMP_ClosePeriod_1] PRIMARY KEY CLUSTERED  ( [ID_CloseP] ASC ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()

                cExecute.ExecuteNonQuery()

            Catch ex As Exception
            End Try

        End If

        If ckLase_UpdateinDataBase <= 309 Then
            ' cmCode is the leading field of each entry below, and it matches the Code_L = 101
            ' filter used in the ADM_ExcelTAM updates further down.
            Dim cmCode As Integer = 101
            ' StrFromAdd is spliced in as one comma-separated field, so it must contain no comma.
            ' A comma here would shift every field after it.
            Dim StrFromAdd As String = "  INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID "

            ' Each entry is a comma-joined record of: the code, a type tag (NV or F), the source
            ' column, a Thai label, the join clause, 1, 0 and an English label. For example,
            ' code_(48) becomes 101,F,TAP_DataTime.OT_per_Month, then its Thai label, the join,
            ' 1,0 and OT(Charter)/Month.
            code_(47) = cmCode & ",NV,TAP_DataTime.HperUser,ฐานชั่วโมงการทำงานต่อวัน ," & StrFromAdd & ",1,0,Working base per day"
            code_(48) = cmCode & ",F,TAP_DataTime.OT_per_Month,โอทีเหมา/เดือน," & StrFromAdd & ",1,0,OT(Charter)/Month"
            code_(49) = cmCode & ",NV,TAP_DataTime.HourOT_PerMonth,บังคับโอทีหลังเลิกงาน/เดือน," & StrFromAdd & ",1,0,Forced overtime after work/Month"

            ' InsertInot receives 49 and 47, the highest and lowest of the indices just filled, in
            ' that order.
            InsertInot(49, 47)

            ' Existing ADM_ExcelTAM rows are relabelled only when LoginTime.Type_CaseProgram is 1.
            ' The new texts are the same Thai and English labels used in code_(48) and code_(49),
            ' so both places carry matching wording.
            If M_Declared.LoginTime.Type_CaseProgram = 1 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The WHERE matches on Code_L and Columns_Excel together. If no row matches,
                    ' the UPDATE changes zero rows without raising an error, and Commit still
                    ' runs.
                    cmdsqlStr = " Update ADM_ExcelTAM set Columns_T='โอทีเหมา/เดือน',Columns_E='OT(Charter)/Month'   WHERE Code_L = 101  and Columns_Excel='TAP_DataTime.OT_per_Month'"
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
                    ' This is a separate transaction from the OT_per_Month relabel, so a failure
                    ' here leaves that earlier update committed.
                    cmdsqlStr = " Update ADM_ExcelTAM set Columns_T='บังคับโอทีหลังเลิกงาน/เดือน',Columns_E='Forced overtime after work/Month'   WHERE Code_L = 101  and Columns_Excel='TAP_DataTime.HourOT_PerMonth'"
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
        ' Step 310 first creates Tmp_EvvivoActing inside a transaction. Its StatusDel column is
        ' NOT NULL with no default, so inserts must always supply it.
        If ckLase_UpdateinDataBase <= 310 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_EvvivoActing]([ActingID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[PersonID] [numeric](18, 0) NULL,[Spare_DateS] [datetime] NULL,[Spare_DateE] [datetime] NULL,[ActingB] [float] NULL,	[StatusDel] [bit] NOT NULL,[UserChange] [varchar](100) NULL, CONSTRAINT [PK_Tmp_EvvivoActing] PRIMARY KEY CLUSTERED  ( [ActingID] ASC ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                ' After the Rollback, the loop below still runs, so the TAP_TimeSheet columns are
                ' attempted even when the table creation failed.
                cExecute.Rollback()
            End Try
            ' The loop builds the column names Tmp1 through Tmp8. For i = 3 the statement is ALTER
            ' TABLE TAP_TimeSheet Add Tmp3 float null. Each statement runs without a transaction
            ' and errors are ignored, so columns that already exist do not stop the rest.
            For i As Integer = 1 To 8
                Try
                    cExecute = New connExecute("")
                    cmdsqlStr = "ALTER TABLE TAP_TimeSheet Add  Tmp" & i & "  float  null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

End Class
