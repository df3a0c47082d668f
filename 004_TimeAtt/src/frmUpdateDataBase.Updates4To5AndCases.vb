' Applies schema upgrades and seed rows to the time-attendance database, one SQL statement at a
' time. Update5 and Update4 run fixed sequences of ALTER TABLE, CREATE TABLE and UPDATE
' statements. InsertCase35 and InsertCase36 insert TAM_FoodShiftCase rows only when no row with
' the same CustomerCase and FunctionCase exists. Each statement runs through a new connExecute in
' the shared cExecute field, in its own transaction whose failure is rolled back and swallowed, so
' a step that fails because its column or table already exists does not stop later steps. The
' adoConn field picks between two SQL dialects, and LoginTime.TypeProcess gates customer-specific
' tables and rows.
Partial Public Class frmUpdateDataBase
    Inherits Form

    ''' <summary>
    ''' Each Try block below stands alone: it builds its own connExecute, sets the statement and
    ''' commits or rolls back before the next block starts, so order only matters where a later
    ''' statement uses a column an earlier one adds.
    ''' </summary>
    Sub Update5()
        Try
            ' Every block repeats this call order: new connExecute, BeginTransaction, set sqlStr,
            ' cmdConnection, Transaction, ExecuteNonQuery, then Commit on success.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' adoConn 1 selects the bracketed dialect with ALTER COLUMN, ON [PRIMARY], IDENTITY
            ' and Thai_CI_AS collation; adoConn 2 selects the dialect with a DBA owner prefix,
            ' Modify and DEFAULT autoincrement.
            If adoConn = 1 Then
                cmdsqlStr = " ALTER TABLE [TAP_SUMMER] ALTER COLUMN NewSummer  float"
            End If
            If adoConn = 2 Then
                cmdsqlStr = "ALTER TABLE [TAP_SUMMER] Modify  NewSummer  float"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Any error, including the one raised when the change is already in place, is rolled
            ' back and dropped with no message, and execution moves on to the next block.
            cExecute.Rollback()
        End Try
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' M_StartSummer is added as a nullable int here and on TAM_ConfigSummerClass below, so
            ' existing rows need no default value and keep NULL.
            cmdsqlStr = " ALTER TABLE TAM_ConfigSummer " & _
                        " Add  M_StartSummer  int  Null "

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
            cmdsqlStr = " ALTER TABLE  TAM_ConfigSummerClass " & _
                        " Add  M_StartSummer  int  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' The two work tables below are only created when TypeProcess is 23; any other value skips
        ' both blocks.
        If LoginTime.TypeProcess = 23 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                If adoConn = 1 Then
                    cmdsqlStr = " CREATE TABLE [TMP_TmpElnozo] " & _
                                "( " & _
                                "[PersonID] [numeric](18, 0) NOT NULL ," & _
                                "[Tmp1] [int] NULL ," & _
                                "	[Tmp2] [int] NULL ," & _
                                "	CONSTRAINT [PK_TMP_] PRIMARY KEY  CLUSTERED " & _
                                "(" & _
                                "[PersonID]" & _
                                ")  ON [PRIMARY] " & _
                                ") ON [PRIMARY] "
                End If
                If adoConn = 2 Then
                    cmdsqlStr = " CREATE TABLE DBA.TMP_TmpElnozo (PersonID numeric(18,0) NOT NULL, Tmp1 integer NULL,Tmp2 integer NULL,PRIMARY KEY ( PersonID ) );"
                End If
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Closing here releases this step's connection before the next block assigns a new
            ' connExecute to the shared field.
            cExecute.Close()
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                If adoConn = 1 Then
                    cmdsqlStr = " CREATE TABLE [TAM_TmpSETElnozo] " & _
                                "([IDCompany] [numeric](18, 0) NOT NULL ," & _
                                "[V1] [numeric](18, 0) NULL ," & _
                                "	[V2] [numeric](18, 0) NULL ," & _
                                "	CONSTRAINT [PK_TAM_TmpSETElnozo] PRIMARY KEY  CLUSTERED " & _
                                "(" & _
                                "[IDCompany]" & _
                                ")  ON [PRIMARY] " & _
                                ") ON [PRIMARY]"
                End If
                If adoConn = 2 Then
                    cmdsqlStr = "CREATE TABLE DBA.TAM_TmpSETElnozo (	IDCompany numeric(18,0) NOT NULL,	" & _
                                "V1 numeric(18,0) NULL,	V2 numeric(18,0) NULL,	PRIMARY KEY ( IDCompany ));"
                End If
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

        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The UPDATE that follows depends on this column, so this ALTER must come first.
            cmdsqlStr = " ALTER TABLE  TAP_LeaveForm " & _
                        " Add  Shift_Order Bit  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Backfills Shift_Order to 1 on existing leave forms. It also runs when the ALTER
            ' above failed because the column already existed, and since it only touches NULL
            ' rows, values written after an earlier run are left as they are.
            cmdsqlStr = "update  TAP_LeaveForm " & _
                        " set  Shift_Order =1 " & _
                        " Where Shift_Order  is  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany " & _
                        " Add  ShowStartLeave     DateTime  Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' ID_ is generated by the database, starting at 1 and stepping by 1; the second
                ' dialect gets the same effect with DEFAULT autoincrement.
                cmdsqlStr = " CREATE TABLE [TAM_Obnedor_Sp123] " & _
                            "(" & _
                            "	[ID_] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "[IDCompany] [numeric](18, 0) NULL ," & _
                            "	[Shift] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
                            "CONSTRAINT [PK_TAM_Obnedor_Sp123] PRIMARY KEY  CLUSTERED " & _
                            "	(" & _
                            "[ID_]" & _
                            ")  ON [PRIMARY] " & _
                            " ) ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                cmdsqlStr = "CREATE TABLE DBA.TAM_Obnedor_Sp123 " & _
                            "(ID_ numeric(30,0) NOT NULL DEFAULT autoincrement," & _
                            "IDCompany numeric(30,0) NULL," & _
                            "Shift numeric(30,0) NULL," & _
                            "PRIMARY KEY ( ID_ )); "

            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()


        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                cmdsqlStr = "  CREATE TABLE [TAM_ObnedorCutTime] " & _
                            "(" & _
                            "	[Id_Company] [numeric](18, 0) NOT NULL ," & _
                            "[SP_ConFig] [int] NULL ," & _
                            "[Cut_config] [nvarchar] (100) COLLATE Thai_CI_AS NULL ," & _
                            "	CONSTRAINT [PK_TAM_ObnedorCutTime] PRIMARY KEY  CLUSTERED " & _
                            "	(" & _
                            "[Id_Company] " & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                cmdsqlStr = "  CREATE TABLE DBA.TAM_ObnedorCutTime " & _
                            "(Id_Company numeric(30,0) NOT NULL DEFAULT autoincrement," & _
                            "SP_ConFig integer NULL," & _
                            "Cut_config varchar(100) NULL," & _
                            "PRIMARY KEY ( Id_Company )); "


            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                cmdsqlStr = "  CREATE TABLE [TAM_ShiftTimeDay] " & _
                            "( " & _
                            "[Shift_Code] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," & _
                            "	CONSTRAINT [PK_TAM_ShiftTimeDay] PRIMARY KEY  CLUSTERED " & _
                            "(" & _
                            "[Shift_Code]" & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY]"
            End If
            If adoConn = 2 Then
                cmdsqlStr = "CREATE TABLE DBA.TAM_ShiftTimeDay " & _
                            "( " & _
                            "Shift_Code varchar(50) NOT NULL,Money_ float NULL,	" & _
                            "PRIMARY KEY ( Shift_Code ) );  "
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        ' Adds twelve columns named by appending i to Diligent_B2: i = 1 gives Diligent_B21 and i
        ' = 12 gives Diligent_B212. Each column has its own transaction, so one that already
        ' exists only fails its own ALTER.
        For i As Integer = 1 To 12
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE   TAM_SetDiligent " & _
                            " Add   Diligent_B2" & i & "   int  Null "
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

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Start_EndDate and SummerLeave are added in separate blocks, so an existing
            ' Start_EndDate does not stop SummerLeave from being added.
            cmdsqlStr = " ALTER TABLE   TAP_TimeSheet " & _
                        " Add   Start_EndDate   varchar(20) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE   TAP_TimeSheet " & _
                        " Add   SummerLeave   varchar(20) Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()
        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' Changes AVG_ to float in place, as done for NewSummer at the start of this
                ' method; dialect 1 uses ALTER COLUMN and dialect 2 uses Modify.
                cmdsqlStr = " ALTER TABLE  TAP_DataChie  ALTER COLUMN AVG_  float"
            End If
            If adoConn = 2 Then
                cmdsqlStr = "ALTER TABLE  TAP_DataChie Modify AVG_ float"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAP_DataTime " & _
                        " Add  Ck_DiligentChi  bit Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Sub

    ''' <summary>
    ''' Creates TAM_FoodShiftCase, which InsertCase35 and InsertCase36 fill, then adds two nullable
    ''' columns. Each of the three statements commits or rolls back on its own, as in Update5.
    ''' </summary>
    Sub Update4()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' FSID is generated by the database (IDENTITY in dialect 1, DEFAULT autoincrement
                ' in dialect 2), which is why the insert statements in this class never supply it.
                cmdsqlStr = "CREATE TABLE [TAM_FoodShiftCase] " & _
                "(" & _
                "	[FSID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                "[FoodShiftType] [nvarchar] (200) COLLATE Thai_CI_AS NULL ," & _
                "[CaseDetail] [varchar] (200) COLLATE Thai_CI_AS NULL ," & _
                "	[nMinute] [int] NULL ," & _
                "[CustomerCase] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                "[FunctionCase] [varchar] (200) COLLATE Thai_CI_AS NULL ," & _
                "CONSTRAINT [PK_TAM_FoodShiftCase] PRIMARY KEY  CLUSTERED " & _
                "(" & _
                "[FSID]" & _
                ")  ON [PRIMARY] " & _
                " ) ON [PRIMARY] "
            End If
            If adoConn = 2 Then
                cmdsqlStr = " CREATE TABLE DBA.TAM_FoodShiftCase (	FSID numeric(18,0) NOT NULL DEFAULT autoincrement," & _
                            "	FoodShiftType varchar(200) NULL," & _
                            "	CaseDetail varchar(200) NULL," & _
                            "	nMinute integer NULL,	CustomerCase varchar(50) NULL," & _
                            "	FunctionCase varchar(250) NULL," & _
                            " PRIMARY KEY ( FSID ) );"
            End If
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_Shift " & _
                        " Add   ckShiftFood_Leave  Bit  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        Try

            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE TMP_Service " & _
                        " Add Note_  varchar(100)  Null "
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
    ''' Seeds the TAM_FoodShiftCase rows for TypeProcess 35. Each prepared insert runs only if its
    ''' CustomerCase and FunctionCase pair is missing, so running this again adds no duplicates.
    ''' </summary>
    Sub InsertCase35()

        Dim cusCode As Integer
        Dim dt As New DataSet
        Dim mydata As New Mydata(adoConn, "", "")
        ' Statements are stored from index 1; index 0 and every index above kk stay Nothing and
        ' are never read.
        Dim MyCase(30) As String
        Dim kk, nid As Integer
        ' With any other TypeProcess, kk keeps its default of 0, and since nid starts at 1 the
        ' loop below runs zero times.
        If LoginTime.TypeProcess = 35 Then

            MyCase(1) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่ากะ','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',240,35,'01')"
            MyCase(2) = " insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('ค่าค่าอาหาร','ไม่จ่ายเงิน ถ้าทำงานไม่ครบ',240,35,'02')"
            kk = 2
            cusCode = 35
        End If
        ' nid is both the MyCase index and, padded to two digits, the FunctionCase looked up: nid
        ' = 2 gives '02', the code inserted by MyCase(2).
        nid = 1
        Do Until nid > kk
            Try
                ' On the first pass no ck table exists yet, so the lookup returns Nothing and
                ' Clear throws, which the empty Catch absorbs. On later passes it empties the
                ' previous query's rows so the count below reflects only the current lookup.
                dt.Tables("ck").Clear()
            Catch ex As Exception
            End Try
            ' CustomerCase is compared as text, so cusCode 35 becomes '35', matching the value
            ' stored by the insert statements.
            sqlStr = "SELECT TAM_FoodShiftCase.FunctionCase FROM  TAM_FoodShiftCase " & _
                       "WHERE  CustomerCase ='" & cusCode & "'  " & _
                       "and FunctionCase='" & Format(nid, "00") & "'"
            mydata.GetDataset(dt, sqlStr, "ck", False)
            ' The check relies on GetDataset leaving a table named ck; no matching row means this
            ' case is not seeded yet, so only then is the insert run.
            If dt.Tables("ck").Rows.Count <= 0 Then

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = MyCase(nid)
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If
            nid += 1
        Loop
        cExecute.Close()

    End Sub
    ''' <summary>
    ''' Follows the same seeding pattern as InsertCase35, but for TypeProcess 51, with six rows
    ''' whose FunctionCase codes form two groups, 01 to 03 and 11 to 13.
    ''' </summary>
    Sub InsertCase36()

        Dim cusCode As Integer
        Dim dt As New DataSet
        Dim mydata As New Mydata(adoConn, "", "")
        Dim MyCase(30) As String
        Dim kk, nid As Integer
        If LoginTime.TypeProcess = 51 Then

            MyCase(1) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ทำงานเกิน','360','51','01')"
            MyCase(2) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','51','02')"
            MyCase(3) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายวัน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน ทำงานน้อยกว่า','240','51','03')"
            MyCase(4) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินเต็ม ทำงานกิน','360','51','11')"
            MyCase(5) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','จ่ายเงินครึ่งหนึ่ง มากกว่าหรือเท่ากับ','240','51','12')"
            MyCase(6) = "Insert into TAM_FoodShiftCase(FoodShiftType, CaseDetail, nMinute, CustomerCase, FunctionCase) values('พนักงานรายเดือน ค่ากะ (วันปกติ)','ไม่จ่ายเงิน  ทำงานน้อยกว่า','240','51','13')"

            ' kk is the count of prepared statements; with any other TypeProcess it stays 0 and
            ' nothing is queried or inserted.
            kk = 6
            cusCode = 51
        End If
        nid = 1
        Do Until nid > kk
            Try
                ' The same first-pass exception and clearing as in InsertCase35 apply here,
                ' keeping each existence check separate from the last.
                dt.Tables("ck").Clear()
            Catch ex As Exception
            End Try
            ' Maps the array index to the FunctionCase code: nid 1 to 3 stay 1 to 3, while nid 4
            ' to 6 add 7 to become 11 to 13. For example nid = 5 gives 12, formatted as '12', the
            ' code stored by MyCase(5).
            Dim caseCode As Integer = nid
            If nid > 3 Then caseCode = nid + 7
            sqlStr = "SELECT TAM_FoodShiftCase.FunctionCase FROM  TAM_FoodShiftCase " & _
                       "WHERE  CustomerCase ='" & cusCode & "'  " & _
                       "and FunctionCase='" & Format(caseCode, "00") & "'"
            mydata.GetDataset(dt, sqlStr, "ck", False)
            ' An insert runs only when the lookup for this caseCode returns no rows, so rows
            ' seeded by an earlier run are not duplicated.
            If dt.Tables("ck").Rows.Count <= 0 Then

                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = MyCase(nid)
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try

            End If
            nid += 1
        Loop
        cExecute.Close()

    End Sub

End Class
