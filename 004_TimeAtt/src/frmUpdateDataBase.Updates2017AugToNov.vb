' Applies a series of schema changes to the database, each guarded by comparing
' ckLase_UpdateinDataBase with a step number, so a database already past a step skips it. Every
' statement gets a fresh connExecute. The SQL text passes through the shared cmdsqlStr field into
' sqlStr, then cmdConnection is called and ExecuteNonQuery runs it. The transactional blocks also
' call BeginTransaction before and Transaction after cmdConnection, then Commit, with Rollback in
' the Catch. Errors are swallowed, so a column or table that already exists fails only its own
' statement, or the statements grouped with it, and later steps still run.
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs steps 313 to 316 in ascending order; since each guard is "less than or equal", a stored
    ''' value of 314 skips step 313 and runs 314, 315 and 316, a value of 316 runs only the last
    ''' block, and any value above 316 runs nothing.
    ''' </summary>
    Public Sub Update2017_11()

        ' Both TAM_SETUPCompany columns share one transaction, so if the first ALTER throws (for
        ' example because the column is already there) the second is never attempted and the block
        ' is rolled back as a whole.
        If ckLase_UpdateinDataBase <= 313 Then
            Try

                '  T.H
                cExecute = New connExecute("")
                ' Each statement below repeats the sqlStr, cmdConnection, Transaction,
                ' ExecuteNonQuery sequence on this same instance, and a single Commit follows the
                ' last one.
                cExecute.BeginTransaction()

                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  OTS_forWEB_Th varchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                ' E.N.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  OTS_forWEB_Eng varchar(50) null "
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

        ' Unlike step 313, most columns here get their own connExecute and transaction, so one
        ' failing ALTER rolls back only itself and the following ones still run; only the two
        ' break-time columns at the top are paired in one transaction.
        If ckLase_UpdateinDataBase <= 314 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' The last three statements of this step target TAM_Shift rather than TAM_TimeDay,
                ' still one transaction each.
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
            cExecute.Close()
        End If

        ' Step 315 adds a single bit column to TAM_SETUPCompany in its own transaction and closes
        ' the connection afterwards.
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

        ' Step 316 adds three nvarchar(100) text columns to TAP_Label, one transaction each, and
        ' then creates the TAP_LabelMaster table; nvarchar lets these columns hold Unicode text.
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
            ' TAP_LabelMaster opens and closes its own connExecute, and it runs only after the
            ' three label columns have been committed or rolled back.
            Call TAP_LabelMaster()
            cExecute.Close()

        End If

    End Sub
    ''' <summary>
    ''' Creates TAP_LabelMaster, keyed on Frm_ and holding Thai and English name columns, inside one
    ''' transaction. If the table already exists the CREATE throws, the transaction is rolled back,
    ''' and the method returns after Close without raising anything to the caller.
    ''' </summary>
    Public Sub TAP_LabelMaster()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The vbTab characters between column definitions count as whitespace to SQL Server,
            ' so the statement parses the same as with spaces; the clustered primary key makes
            ' each Frm_ value unique.
            cmdsqlStr = "CREATE TABLE  [TAP_LabelMaster](" & vbTab & "[Frm_] [nvarchar](50) NOT NULL," & vbTab & "[Frm_Thai] [nvarchar](100) NULL,[Frm_Eng] [nvarchar](100) NULL, CONSTRAINT [PK_TAP_LabelMaster] PRIMARY KEY CLUSTERED  ( [Frm_] ASC ) ) ON [PRIMARY]"
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
    End Sub
    ''' <summary>
    ''' Handles step 312 only: three varchar(100) columns, Shift_SP1 to Shift_SP3, are added to
    ''' TAP_DataTime in one transaction, so a failure on any of them rolls back all three and skips
    ''' the rest.
    ''' </summary>
    Public Sub Update2017_10()


        If ckLase_UpdateinDataBase <= 312 Then '31  ต.ค. 2560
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
                cExecute.Rollback()
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Step 311 adds one column each to TAM_Holiday and TAM_CutTime. Neither statement is preceded
    ''' by BeginTransaction, and each gets a fresh connExecute that is closed right after its Try
    ''' block, whether or not the statement failed.
    ''' </summary>
    Public Sub Update2017_9()

        If ckLase_UpdateinDataBase <= 311 Then '26 ก.ย 2560
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAM_Holiday Add Ck_PayRate float  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAM_CutTime Add ck_notCalOTH_HD  bit  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

        End If

    End Sub
    ''' <summary>
    ''' Holds three independent steps, 308, 309 and 310, checked in that order; a database at 307
    ''' gets all of them in one call, while one at 310 gets only the last.
    ''' </summary>
    Public Sub Update2017_8()


        ' Each of the seven statements in step 308 runs on its own connExecute without
        ' BeginTransaction and is closed straight after its Try block, so a failing ALTER or
        ' CREATE does not stop the next one. The approver columns are varchar(100) and their memo
        ' columns varchar(250).
        If ckLase_UpdateinDataBase <= 308 Then
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve4 varchar(100) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve5 varchar(100) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve6 varchar(100) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve4Memo varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve5Memo varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE TAP_TimeInOut_Approve Add User_Approve6Memo varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()


            Try
                cExecute = New connExecute("")
                ' TMP_ClosePeriod takes its key ID_CloseP from an IDENTITY(1,1) column, so inserts
                ' leave it out and rows are numbered 1, 2, 3 and so on; ID_User, ID_Company, Y_,
                ' M_ and P_ are required, while UserSave and statusDel may be null.
                cmdsqlStr = "CREATE TABLE [TMP_ClosePeriod]([ID_CloseP] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[ID_User] [numeric](18, 0) NOT NULL,[ID_Company] [numeric](18, 0) NOT NULL,[Y_] [int] NOT NULL,[M_] [int] NOT NULL,[P_] [int] NOT NULL,[UserSave] [nvarchar](250) NULL, [statusDel] [bit] NULL,  CONSTRAINT [PK_TMP_ClosePeriod_1] PRIMARY KEY CLUSTERED  ( [ID_CloseP] ASC ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

        End If

        If ckLase_UpdateinDataBase <= 309 Then

            ' Step 309 fills entries 47 to 49 of the code_ array with the code 101 and hands them
            ' to InsertInot.
            Dim codeL As Integer
            Dim innerJoinStr As String
            codeL = 101
            innerJoinStr = "  INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID "
            ' Each entry is one comma-separated string: code, type tag, column, Thai label, join
            ' clause, then 1 and 0, then the English label. Entry 48, for example, begins
            ' "101,F,TAP_DataTime.OT_per_Month," and ends ",1,0,OT(Charter)/Month". The join
            ' clause contains no comma, so it stays a single field between its commas.
            code_(47) = codeL & ",NV,TAP_DataTime.HperUser,ฐานชั่วโมงการทำงานต่อวัน ," & innerJoinStr & ",1,0,Working base per day"
            code_(48) = codeL & ",F,TAP_DataTime.OT_per_Month,โอทีเหมา/เดือน," & innerJoinStr & ",1,0,OT(Charter)/Month"
            code_(49) = codeL & ",NV,TAP_DataTime.HourOT_PerMonth,บังคับโอทีหลังเลิกงาน/เดือน," & innerJoinStr & ",1,0,Forced overtime after work/Month"

            ' The arguments are the highest and lowest indices just filled, 49 then 47, in that
            ' order.
            Call InsertInot(49, 47)

            ' Only when LoginTime.Type_CaseProgram equals 1 are existing ADM_ExcelTAM rows for
            ' Code_L 101 relabelled. The Thai and English texts match those placed in code_(48)
            ' and code_(49), so both sources agree after this step.
            If LoginTime.Type_CaseProgram = 1 Then

                Try

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Matches on Code_L and Columns_Excel together; if no row matches, the UPDATE
                    ' affects nothing and still commits.
                    cmdsqlStr = " Update ADM_ExcelTAM set Columns_T='โอทีเหมา/เดือน',Columns_E='OT(Charter)/Month'   WHERE Code_L = 101  and Columns_Excel='TAP_DataTime.OT_per_Month'"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' Runs in a separate transaction from the first update, so a failure there does
                ' not prevent this one.
                Try

                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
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

        ' Step 310 creates Tmp_EvvivoActing in a transaction and then adds eight float columns to
        ' TAP_TimeSheet.
        If ckLase_UpdateinDataBase <= 310 Then

            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' StatusDel is declared NOT NULL with no default, so every insert into this table
                ' must supply it; ActingID is generated by IDENTITY(1,1).
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_EvvivoActing]([ActingID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[PersonID] [numeric](18, 0) NULL,[Spare_DateS] [datetime] NULL,[Spare_DateE] [datetime] NULL,[ActingB] [float] NULL," & vbTab & "[StatusDel] [bit] NOT NULL,[UserChange] [varchar](100) NULL, CONSTRAINT [PK_Tmp_EvvivoActing] PRIMARY KEY CLUSTERED  ( [ActingID] ASC ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Builds each column name from the loop counter, so h = 3 gives "ALTER TABLE
            ' TAP_TimeSheet Add  Tmp3  float  null". Each pass has its own Try, so an existing Tmp
            ' column fails alone and the loop goes on, ending with Tmp8.
            For h As Integer = 1 To 8

                Try
                    cExecute = New connExecute("")
                    cmdsqlStr = "ALTER TABLE TAP_TimeSheet Add  Tmp" & h & "  float  null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.ExecuteNonQuery()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                ' Close runs on every pass, after success or failure, before the next instance is
                ' created.
                cExecute.Close()

            Next

        End If
    End Sub

End Class
