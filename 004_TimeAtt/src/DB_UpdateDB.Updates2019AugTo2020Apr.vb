' Applies schema, menu and seed-data changes to the SQL Server database in stages. Each stage is
' guarded by a comparison against ckLase_UpdateinDataBase, so it runs only while the recorded
' update level is at or below that stage's threshold. Most stages repeat one sequence on the
' shared cExecute and cmdsqlStr fields: a fresh connExecute, the SQL text, cmdConnection, optional
' transaction calls, ExecuteNonQuery and, where a transaction was begun, Commit. Each statement
' sits in its own Try, so a failure does not stop the statements after it. The InsertCase methods
' read TAM_FoodShiftCase through a Mydata dataset and insert only the rows whose FunctionCase is
' not present yet.
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Holds two stages, guarded at 399 and 400. With a recorded level of 399 both stages run, with
    ''' 400 only the second runs, and with 401 or more nothing runs.
    ''' </summary>
    Sub Update2020_4()
        If ckLase_UpdateinDataBase <= 399 Then
            Try
                ' A new connExecute is created for every statement and replaces whatever the
                ' shared cExecute field held before.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAP_ConfigMachineToProject keeps at most one row per company, date and SN,
                ' because all three columns form the clustered key. ID_Project is nullable.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_ConfigMachineToProject](" &
                            " [ID_Company] [numeric](18, 0) NOT NULL," &
                            " [Date_] [date] NOT NULL," &
                            " [SN] [nvarchar](20) NOT NULL," &
                            " [ID_Project] [numeric](18, 0) NULL," &
                            " CONSTRAINT [PK_TAP_ConfigMachineToProject] PRIMARY KEY CLUSTERED" &
                            " ( [ID_Company] ASC, [Date_] ASC, [SN] ASC)" &
                            " ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                ' The order BeginTransaction, cmdConnection, Transaction, ExecuteNonQuery, Commit
                ' is repeated unchanged in every transactional stage below. If any of these calls
                ' throws, the empty Catch discards the exception and Commit is skipped.
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If

        If ckLase_UpdateinDataBase <= 400 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Keys one row on year, month, PersonID, CMID and Type_, and gives it 31 D and 31
                ' M float columns. The M columns are declared in descending order, which only sets
                ' their physical order. The vbTab pieces are plain whitespace to SQL Server.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_ReportSTI](" &
                            " [TYear] [int] NOT NULL," & vbTab &
                            "[TMonth] [int] NOT NULL," & vbTab &
                            "[PersonID] [numeric](18, 0) NOT NULL," & vbTab &
                            "[CMID] [numeric](18, 0) NOT NULL," & vbTab &
                            "[Type_] [nvarchar](2) NOT NULL," & vbTab &
                            "[ProjectCode] [nvarchar](50) NULL," & vbTab &
                            "[NameProject] [nvarchar](200) NULL," & vbTab &
                            "[D1] [float] NULL," & vbTab &
                            "[D2] [float] NULL," & vbTab &
                            "[D3] [float] NULL," & vbTab &
                            "[D4] [float] NULL," & vbTab &
                            "[D5] [float] NULL," & vbTab &
                            "[D6] [float] NULL," & vbTab &
                            "[D7] [float] NULL," & vbTab &
                            "[D8] [float] NULL,[D9] [float] NULL," & vbTab &
                            "[D10] [float] NULL," & vbTab &
                            "[D11] [float] NULL," & vbTab &
                            "[D12] [float] NULL,[D13] [float] NULL,[D14] [float] NULL,[D15] [float] NULL,[D16] [float] NULL,[D17] [float] NULL,[D18] [float] NULL,[D19] [float] NULL,[D20] [float] NULL,[D21] [float] NULL,[D22] [float] NULL,[D23] [float] NULL,[D24] [float] NULL,[D25] [float] NULL,[D26] [float] NULL,[D27] [float] NULL,[D28] [float] NULL,[D29] [float] NULL,[D30] [float] NULL,[D31] [float] NULL," &
                            "[M31] [float] NULL,[M30] [float] NULL,[M29] [float] NULL,[M28] [float] NULL,[M27] [float] NULL,[M26] [float] NULL,[M25] [float] NULL,[M24] [float] NULL,[M23] [float] NULL,[M22] [float] NULL,[M21] [float] NULL,[M20] [float] NULL,[M19] [float] NULL,[M18] [float] NULL,[M17] [float] NULL,[M16] [float] NULL,[M15] [float] NULL,[M14] [float] NULL,[M13] [float] NULL,[M12] [float] NULL,[M11] [float] NULL,[M10] [float] NULL,[M9] [float] NULL," & vbTab &
                            "[M8] [float] NULL," & vbTab & "[M7] [float] NULL," & vbTab & "[M6] [float] NULL," & vbTab & "[M5] [float] NULL," & vbTab & "[M4] [float] NULL," & vbTab & "[M3] [float] NULL," & vbTab & "[M2] [float] NULL," & vbTab & "[M1] [float] NULL," &
                            " CONSTRAINT [PK_Tmp_ReportSTI_1] PRIMARY KEY CLUSTERED ([TYear] ASC,[TMonth] ASC,[PersonID] ASC, [CMID] ASC, [Type_] ASC)" &
                            ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' tmpConfigSTI holds one row per ID_Company, with four nullable text columns L4 to
                ' L1.
                cmdsqlStr = "CREATE TABLE [dbo].[tmpConfigSTI](" & vbTab & "[ID_Company] [nchar](10) NOT NULL,[L4] [nvarchar](250) NULL," & vbTab & "[L3] [nvarchar](250) NULL," & vbTab & "[L2] [nvarchar](250) NULL," & vbTab & "[L1] [nvarchar](250) NULL," &
                            " CONSTRAINT [PK_tmpConfigSTI] PRIMARY KEY CLUSTERED ([ID_Company] ASC)" &
                            " ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try


            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' This statement runs in its own Try, so it is still attempted when one or both
                ' CREATE TABLE statements above failed.
                cmdsqlStr = " ALTER TABLE  PNM_Cmb3 add  StartDate  Datetime null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If

    End Sub
    Sub Update2020_2()

        ' A single stage, which runs only at a recorded level of 398 or below.
        If ckLase_UpdateinDataBase <= 398 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_TimeInOut is an identity that starts at 1 and steps by 1. StatusDel is the
                ' only NOT NULL column apart from the key, and it has no default, so every insert
                ' must supply it.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_TimeInOut_Food](" &
                            " [ID_TimeInOut] [numeric](18, 0) IDENTITY(1,1) NOT NULL," &
                            " [ID_Card] [varchar](20) NULL," &
                            " [DateI] [datetime] NULL," &
                            " [DateInOut] [datetime] NULL," &
                            " [ID_SInOut] [int] NULL," &
                            " [UserChange] [varchar](100) NULL," &
                            " [MachineNo] [varchar](10) NULL," &
                            " [AddMemo] [varchar](200) NULL," &
                            " [StatusDel] [bit] NOT NULL," & vbTab &
                            "[ID_TimeInOut_Approve] [numeric](18, 0) NULL," &
                            " [SyncStatus] [varchar](1) NULL," &
                            " CONSTRAINT [PK_TAP_TimeInOut2] PRIMARY KEY CLUSTERED" &
                            " ( [ID_TimeInOut] ASC )" &
                            " ) ON [PRIMARY]   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If

    End Sub

    Public Sub Update2020_1()
        ' At level 397 or below this stage adds an index on TAM_TimeDay_tmp and then registers one
        ' more entry through code_ and InsertInot.
        If ckLase_UpdateinDataBase <= 397 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The index orders PersonID, WorkDay, No_ofShift and CM2_User in that sequence, so
                ' it serves lookups that filter on PersonID first.
                cmdsqlStr = " CREATE NONCLUSTERED INDEX [FK_TAM_TimeDay_tmp] ON [dbo].[TAM_TimeDay_tmp] " &
                            " ([PersonID] ASC, [WorkDay] ASC, [No_ofShift] ASC, [CM2_User] ASC ) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try


            ' This part runs after the index Try, whether or not the index was created.
            Dim tmpColl As Integer = 101
            Dim tmpTableJoin As String = "  INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID "
            ' The entry is one comma-separated string made of tmpColl, NV, the column
            ' TAP_DataTime.LeaveLevel, a Thai label, the join text, 1, 0 and an English label. The
            ' join text links PNT_Person to TAP_DataTime on PersonID, so the LeaveLevel column can
            ' be reached from person rows.
            code_(1) = CStr(tmpColl) & ",NV,TAP_DataTime.LeaveLevel,ระดับการลา ," & tmpTableJoin & ",1,0,Leave Level"
            InsertInot(1, 1)

        End If
    End Sub

    Public Sub Update2019_12()
        ' At level 396 or below this stage first adds a menu entry and then creates
        ' tmp_FoodSeldeTro.
        If ckLase_UpdateinDataBase <= 396 Then
            ' j is reset to 0 before add_J picks the code_ slot. UpMenu_Program then receives the
            ' resulting j.
            j = 0

            ' The entry is a comma-separated record made of a number, the TA group and a Thai
            ' caption.
            code_(add_J()) = "1540,TA,อนุมัติการลงเวลา web"
            ' This call is outside any Try. If it throws, the exception leaves the method and the
            ' table below is not created.
            Call UpMenu_Program(CInt(j))

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key on PersonID and Work_ allows one row per person for each Work_ value.
                ' NoPrint takes 1 whenever an insert leaves it out.
                cmdsqlStr = " CREATE TABLE [tmp_FoodSeldeTro](" &
                            " [PersonID] [numeric](18, 0) NOT NULL," &
                            " [Work_] [datetime] NOT NULL," &
                            " [Time_] [datetime] NULL," &
                            " [FoodName] [nvarchar](50) NULL," &
                            " [Food1] [int] NULL," &
                            " [Food2] [int] NULL," &
                            " [Food3] [int] NULL," &
                            " [Type] [nvarchar](3) NULL," & vbTab & "[NoPrint] [int] NULL CONSTRAINT [DF_tmp_FoodSeldeTro_NoPrint]  DEFAULT ((1))," &
                            " CONSTRAINT [PK_tmp_TestFood] PRIMARY KEY CLUSTERED  ( [PersonID] ASC, [Work_] ASC ) " &
                            ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Sub Update2019_11()
        ' Three stages follow, guarded at 393, 394 and 395. At level 394, for example, the first
        ' stage is skipped and the other two run.
        If ckLase_UpdateinDataBase <= 393 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  PNM_Cmb3  add ManchineNoforWorkCenter varchar(250) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try

        End If

        If ckLase_UpdateinDataBase <= 394 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' tmpDiligenInterubble is keyed by PersonID, Y_, M_ and P_. It carries five
                ' weekly-style float columns W1 to W5 next to Total and totalSalary.
                cmdsqlStr = "CREATE TABLE  [tmpDiligenInterubble]([PersonID] [numeric](18, 0) NOT NULL,[Y_] [int] NOT NULL,[M_] [int] NOT NULL,[P_] [int] NOT NULL,[CM1] [nvarchar](250) NULL,[CM2] [nvarchar](250) NULL,[CM3] [nvarchar](250) NULL,[Salary] [float] NULL,[W1] [float] NULL," & vbTab & "[W2] [float] NULL," & vbTab & "[W3] [float] NULL," & vbTab & "[W4] [float] NULL," & vbTab & "[W5] [float] NULL,[Total] [float] NULL,[totalSalary] [float] NULL,[Note_] [nvarchar](250) NULL," &
                            " CONSTRAINT [PK_tmpDiligenInterubble] PRIMARY KEY CLUSTERED ([PersonID] ASC,[Y_] ASC,[M_] ASC,[P_] ASC )" &
                            " ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If

        If ckLase_UpdateinDataBase <= 395 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " Alter Table  TAM_CutTime  add OverLateTimeM  int  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                ' Unlike the earlier stages, this Catch calls Rollback on the failed transaction
                ' instead of leaving the Catch empty.
                cExecute.Rollback()
            End Try


        End If
    End Sub

    Sub Update2019_10()
        ' These stages skip BeginTransaction, Transaction and Commit, and go straight from
        ' cmdConnection to ExecuteNonQuery.
        If ckLase_UpdateinDataBase <= 391 Then
            Try
                cExecute = New connExecute("")
                ' TAM_ConfigGalravan is keyed by company, shift template and WorkingH. StandBaht
                ' and MaxBaht may be null.
                cmdsqlStr = " CREATE TABLE [dbo].[TAM_ConfigGalravan]" &
                            "( [ID_Company] [nchar](10) NOT NULL, [ID_Shifttemplate] [numeric](18, 0) NOT NULL, " & vbTab & "[WorkingH] [int] NOT NULL, [StandBaht] [float] NULL, [MaxBaht] [float] NULL, " &
                            " CONSTRAINT [PK_TAM_ConfigGalravan_1] PRIMARY KEY CLUSTERED " &
                            " ( [ID_Company] ASC, [ID_Shifttemplate] ASC, [WorkingH] ASC ) " &
                            ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Each ALTER has its own Try, so the TAM_Shifttemplate column and both Tmp_WorkLoss
            ' columns are each attempted even if an earlier statement failed.
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TAM_Shifttemplate  Add  setHour  varchar(200) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  Tmp_WorkLoss  Add  ID_Shifttemplate  [numeric](18, 0)  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  Tmp_WorkLoss  Add  Rate_  varchar(20) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' This stage runs only at a recorded level of 392 or below, so at 391 both blocks of this
        ' method run.
        If ckLase_UpdateinDataBase <= 392 Then
            Try
                cExecute = New connExecute("")
                cmdsqlStr = " ALTER TABLE  TAP_OTSpecial  Add  ID_JobOT   [numeric](18, 0)  NULL  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

    End Sub

    Sub Update2019_8()
        ' Three thresholds follow, 388, 389 and 390. The first stage adds two nullable bit columns
        ' and changes one column type.
        If ckLase_UpdateinDataBase <= 388 Then
            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TAM_CutTime  Add  HCKLate bit NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TAM_CutTime  Add  HCKElary bit NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ALTER COLUMN fails if existing CompatrOTBreakToMoney values cannot convert to
                ' varchar(200). In that case the Catch rolls the transaction back.
                cmdsqlStr = " ALTER TABLE   TAM_Shift  ALTER COLUMN CompatrOTBreakToMoney varchar(200) null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close is called once after the three statements, on the connExecute that was created
            ' last.
            cExecute.Close()
        End If


        If ckLase_UpdateinDataBase <= 389 Then
            ' Update_Menu is called with no Try around it. An exception from it leaves this method
            ' and skips the 390 stage.
            Call Update_Menu()
        End If

        If ckLase_UpdateinDataBase <= 390 Then


            ' The connExecute is created before the Try, so Rollback and Close in this stage act
            ' on this object. A failing constructor propagates to the caller.
            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                ' Tmp_TransferOT_Leave4 allows one row per PersonID and Y_ pair.
                cmdsqlStr = " CREATE TABLE  [Tmp_TransferOT_Leave4]( [PersonID] [numeric](18, 0) NOT NULL," &
                                " [Y_] [int] NOT NULL, [TmpOT] [nvarchar](100) NULL, [TmpLeave4] [nvarchar](100) NULL," &
                                " CONSTRAINT [PK_Tmp_TransferOT_Leave4] PRIMARY KEY CLUSTERED" &
                                " ( [PersonID] ASC, [Y_] ASC ) " &
                                ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()

            cExecute = New connExecute("")
            Try
                cExecute.BeginTransaction()
                ' DateTran is a date without time, so the key allows one row per person per
                ' calendar day.
                cmdsqlStr = "CREATE TABLE [tmp_TransferL4](" &
                           " [PersonID] [numeric](18, 0) NOT NULL, [DateTran] [date] NOT NULL, [L4] [nvarchar](100) NULL," &
                           vbTab & "[RangDate] [nvarchar](50) NULL," &
                           " CONSTRAINT [PK_tmp_TransferL4] PRIMARY KEY CLUSTERED" &
                           " ( [PersonID] ASC, [DateTran] ASC ) " &
                           ") ON [PRIMARY] "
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

    End Sub

    ''' <summary>
    ''' Seeds TAM_FoodShiftCase with the rows for customer case 35 and skips any FunctionCase
    ''' already stored, so repeated runs add no duplicates. Only a TypeProcess of 35 fills the
    ''' statements. For any other value nVal stays 0 and the loop body never runs.
    ''' </summary>
    Public Sub InsertCase35()
        Dim nVal, nCase As Integer
        Dim mydb As Mydata
        Dim insertSql(30) As String
        Dim ds As DataSet
        Dim ck As Integer

        ds = New DataSet
        ' Reads go through Mydata on adoConn, while each insert goes through its own connExecute.
        mydb = New Mydata(adoConn, "", "")

        Select Case LoginTime.TypeProcess
            Case 35
                insertSql(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',240,35,'01')"
                insertSql(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าค่าอาหาร','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',240,35,'02')"
                nVal = 2
                nCase = 35
        End Select

        ' ck is the index into insertSql and, formatted as two digits, the FunctionCase to look
        ' up. For example, ck = 2 gives '02', which matches the last value in insertSql(2).
        For ck = 1 To nVal
            Try
                ' On the first pass the dataset has no ck table, so Tables returns Nothing, Clear
                ' throws, and the empty Catch absorbs it. On later passes Clear empties the
                ' previous result, so the row count below reflects only the current query.
                ds.Tables("ck").Clear()
            Catch ex As Exception

            End Try
            sqlStr = "SELECT TAM_FoodShiftCase.FunctionCase FROM  TAM_FoodShiftCase" &
                      " WHERE  CustomerCase ='" & nCase & "' " &
                     " and FunctionCase='" & Format(ck, "00") & "'"
            mydb.GetDataset(ds, sqlStr, "ck", False)
            ' An empty result means this FunctionCase is missing for the case. Only then is the
            ' matching statement inserted, in its own transaction.
            If ds.Tables("ck").Rows.Count <= 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = insertSql(ck)
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
        Next ck

        ' Close acts on whichever connExecute cExecute holds once the loop ends.
        cExecute.Close()
    End Sub

    ''' <summary>
    ''' Follows the same check-then-insert pattern for case 51 with six rows. Its FunctionCase
    ''' values jump from 03 to 11, so they cannot be formatted from ck and are read from each
    ''' statement instead.
    ''' </summary>
    Sub InsertCase36()
        Dim nVal, nCase As Integer
        Dim mydb As Mydata
        Dim insertSql(30) As String
        Dim ds As DataSet
        Dim ck As Integer

        ds = New DataSet
        mydb = New Mydata(adoConn, "", "")
        ' Only TypeProcess 51 fills insertSql. Any other value leaves nVal at 0, and the loop is
        ' skipped.
        Select Case LoginTime.TypeProcess
            Case 51
                insertSql(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ทำงานเกิน','360','51','01')"
                insertSql(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','51','02')"
                insertSql(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ทำงานน้อยกว่า','240','51','03')"
                insertSql(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ทำงานกิน','360','51','11')"
                insertSql(5) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','51','12')"
                insertSql(6) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน  ทำงานน้อยกว่า','240','51','13')"
                nVal = 6
                nCase = 51
        End Select
        ' The code extraction below relies on each insert string ending with the two-digit code
        ' followed by a quote and a closing parenthesis. For example, the text ending '51','13')
        ' yields 13.
        For ck = 1 To nVal
            Try
                ' The first Clear throws because the ck table does not exist yet. Later calls
                ' empty the previous lookup result.
                ds.Tables("ck").Clear()
            Catch ex As Exception

            End Try
            ' Existing rows are matched by CustomerCase and the FunctionCase written at the end of
            ' insertSql(ck), e.g. ck = 1 gives '01' and ck = 4 gives '11'.
            sqlStr = "SELECT TAM_FoodShiftCase.FunctionCase FROM  TAM_FoodShiftCase" &
                      " WHERE  CustomerCase ='" & nCase & "' " &
                     " and FunctionCase='" & insertSql(ck).Substring(insertSql(ck).Length - 4, 2) & "'"
            mydb.GetDataset(ds, sqlStr, "ck", False)
            ' An insert runs only when no row with this CustomerCase and FunctionCase was found.
            If ds.Tables("ck").Rows.Count <= 0 Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = insertSql(ck)
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            End If
        Next ck

        ' Closes the connExecute that cExecute holds after the loop.
        cExecute.Close()
    End Sub

End Class
