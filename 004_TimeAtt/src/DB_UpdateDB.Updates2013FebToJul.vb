' Brings an existing SQL Server schema forward through numbered updates, each gated by comparing
' ckLase_UpdateinDataBase with a threshold, so a block runs only when the recorded update number
' is at or below that threshold. Each step builds DDL text in the shared field cmdsqlStr, hands it
' to a new connExecute held in the shared field cExecute, and runs it alone. Most steps run inside
' their own BeginTransaction/Commit pair and call Rollback when an exception is caught, so a
' failing step is swallowed and the next step still runs. Later methods build on earlier ones:
' tmp_ConfigBang is created in Update2013_04, changed in Update2013_06 and extended in
' Update2013_07, so running the methods oldest first lets each ALTER find its table.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' The three gates are independent and not in numeric order. With ckLase_UpdateinDataBase =
    ''' 211, the 212 and 211 blocks run and the 210 block is skipped. With 209, all three blocks
    ''' run.
    ''' </summary>
    Public Sub Update2013_07()
        If ckLase_UpdateinDataBase <= 212 Then
            Try
                ' Every transactional step repeats the same call order: new connExecute,
                ' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery,
                ' Commit. When the table or column already exists, the statement throws, the Catch
                ' calls Rollback, and execution moves to the next step.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TimeLoad is NOT NULL and is the only clustered key column, so each load row
                ' needs a distinct timestamp. The default added in the next step supplies
                ' getdate() when an insert leaves TimeLoad out.
                cmdsqlStr = "CREATE TABLE  [TMP_LoadFileAuto](" _
                    & " [TimeLoad] [datetime] NOT NULL," _
                    & "	[File_] [nvarchar](250) NULL," _
                    & "	[RCont] [int] NULL," _
                    & "	[ECont] [int] NULL," _
                    & "	[SCont] [int] NULL," _
                    & " CONSTRAINT [PK_TMP_LoadFileAuto] PRIMARY KEY CLUSTERED " _
                    & " (" _
                    & " [TimeLoad] ASC" _
                    & " )) ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                ' The default constraint has its own Try, so it is still attempted when the CREATE
                ' above failed because the table already existed. If the constraint already
                ' exists, this ALTER throws and is rolled back.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  [TMP_LoadFileAuto] ADD " _
                          & " CONSTRAINT [DF_TMP_LoadFileAuto_TimeLoad] " _
                          & " DEFAULT (getdate()) FOR [TimeLoad]"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 210 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_Company alone is the clustered key, so the table holds one row per company.
                ' S1 to S5 are fixed-length nchar(50), so stored values come back padded with
                ' trailing spaces to 50 characters.
                cmdsqlStr = "CREATE TABLE  [tmp_CongfigTalmevio](" _
            & "	[ID_Company] [numeric](18, 0) NOT NULL," _
            & " [LateM] [int] NULL," _
            & "	[S1] [nchar](50) NULL," _
            & "	[S2] [nchar](50) NULL," _
            & "	[S3] [nchar](50) NULL," _
            & "	[S4] [nchar](50) NULL," _
            & "	[S5] [nchar](50) NULL," _
            & " CONSTRAINT [PK_tmp_CongfigTalmevio] PRIMARY KEY CLUSTERED " _
            & "( " _
            & "[ID_Company] ASC" _
            & " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " _
            & ") ON [PRIMARY]"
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
                ' The key is the pair (PositionID, CompanyID), so one position can carry a
                ' separate Late value per company. For example, (5, 1) and (5, 2) are two distinct
                ' rows.
                cmdsqlStr = "CREATE TABLE  [Tmp_TalmevioLatePosition](" _
                    & "	[PositionID] [numeric](18, 0) NOT NULL," _
                    & "	[CompanyID] [numeric](18, 0) NOT NULL," _
                    & "	[Late] [float] NULL," _
                    & " CONSTRAINT [PK_Tmp_TalmevioLatePosition] PRIMARY KEY CLUSTERED " _
                    & "(" _
                    & "[PositionID] ASC," _
                    & "	[CompanyID] ASC" _
                    & " )) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 211 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds N4 and then N5 to tmp_ConfigBang in separate steps, so if N4 already exists
                ' and its ALTER fails, N5 is still attempted.
                cmdsqlStr = "ALTER TABLE   tmp_ConfigBang " _
                            & " ADD N4 varchar(250) null  "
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
                cmdsqlStr = "ALTER TABLE   tmp_ConfigBang " _
                            & " ADD N5 varchar(250) null  "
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
    Public Sub Update2013_06()
        ' A database at 207 or below gets the nullable TimeSartToEnd column. Existing
        ' TAP_TimeMachine rows receive NULL in it.
        If ckLase_UpdateinDataBase <= 207 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_TimeMachine " _
                            & " add TimeSartToEnd nvarchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 208 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' N2 was created as nvarchar(50) in Update2013_04. Here it becomes varchar(250),
                ' the same type used for N4 and N5 in Update2013_07.
                cmdsqlStr = "ALTER TABLE   tmp_ConfigBang " _
                            & " ALTER COLUMN N2 varchar(250) null  "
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
                ' The new column is nullable, so existing TAM_SETUPCompany rows hold NULL until
                ' something writes a date into them.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany " _
                            & " add DateSumLateperYear  [datetime] null "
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
    Public Sub Update2013_04()
        If ckLase_UpdateinDataBase <= 204 Then
            Try
                ' This step does not call BeginTransaction, Transaction or Commit, and its Catch
                ' is empty, so any failure is ignored silently. The table declares no key, so
                ' duplicate rows can be inserted.
                cExecute = New connExecute("")
                cmdsqlStr = "CREATE TABLE [tmp_ConfigBang](" _
            & "[N1] [nvarchar](50) NULL," _
            & "[N2] [nvarchar](50) NULL," _
            & "[N3] [nvarchar](50) NULL" _
            & ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The key is (Ord, LeaveType), and LeaveType uses the Thai_CI_AS collation. Key
                ' comparisons are therefore case-insensitive and accent-sensitive, so two
                ' LeaveType values that differ only in case collide for the same Ord.
                cmdsqlStr = "   CREATE TABLE [TAM_ConfigBonusBrilanix] (" _
                   & "[Ord] [int] NOT NULL ," _
                   & "	[LeaveType] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," _
                   & "	[BFrom] [float] NULL ," _
                    & "	[BTo] [float] NULL ," _
                   & "	[BRate] [float] NULL ," _
                   & "	CONSTRAINT [PK_TAM_ConfigBonusBrilanix] PRIMARY KEY  CLUSTERED " _
                   & "	(" _
                   & "[Ord]," _
                    & "[LeaveType]" _
                   & ")  ON [PRIMARY] " _
                   & ") ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close is called only here, after the second step of this gate, and it acts only on
            ' the connExecute created for that step.
            cExecute.Close()
        End If
        If ckLase_UpdateinDataBase <= 205 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The nullable nvarchar(50) column is added to TAM_SetDiligent only for databases
                ' at 205 or below.
                cmdsqlStr = "ALTER TABLE  TAM_SetDiligent " _
                            & " add CaseZalneTor nvarchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        'new update
        If ckLase_UpdateinDataBase <= 206 Then
            ' j is reset to zero before the four entries are stored through code_(add_J), and
            ' afterwards UpMenu_Program receives j converted to Integer. Each entry string packs
            ' three comma-separated fields: a number, the tag TA and a caption.
            j = 0
            'new
            code_(add_J) = "1541,TA,อนุมัติ ใบลาจาก web"
            code_(add_J) = "1542,TA,อนุมัติ การขอโอทีจาก Web"
            code_(add_J) = "1543,TA,อนุมัติ การขอโอทีพิเศษจาก Web"
            code_(add_J) = "1544,TA,ส่งวันทำงานไประบบเงินเดือน Text File"

            UpMenu_Program(CInt(j))
        End If

    End Sub
    Public Sub Update2013_03()
        If ckLase_UpdateinDataBase <= 201 Then

            Try
                cExecute = New connExecute("")
                ' The CREATE and the 21 inserts share one Try with no transaction. If the table
                ' already exists, the CREATE throws and no rows are inserted. If an insert fails
                ' partway through, the earlier rows stay and the later ones are skipped.
                cmdsqlStr = "CREATE TABLE [TAM_Leave_Picture](" _
               & "[ID_Leave] [numeric](10, 0) NOT NULL Primary key," _
               & "[Picture] [image] NULL," _
               & "[PictureFileName] [varbinary](500) NULL" _
               & ") ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
                'add data  '1- 21
                For i As Integer = 1 To 21
                    ' Each pass sends one insert that sets only ID_Leave, leaving Picture and
                    ' PictureFileName NULL; for i = 3 the text is "insert into
                    ' TAM_Leave_Picture(ID_Leave) select 3". The loop reuses the same connExecute
                    ' through cmdTxt instead of cmdConnection.
                    cExecute.sqlStr = "insert into TAM_Leave_Picture(ID_Leave) " _
                    & "select " & i
                    cExecute.cmdTxt()
                    cExecute.ExecuteNonQuery()
                Next
            Catch ex As Exception

            End Try
        End If
        If ckLase_UpdateinDataBase <= 202 Then
            Try
                cExecute = New connExecute("")
                ' The key (PersonID, Date_cut) allows one row per person per cut date. As with the
                ' other untransacted creates, an existing table makes this step a silent no-op.
                cmdsqlStr = "CREATE TABLE [Tmp_SummerCutMove]( " _
                            & "[PersonID] [numeric](18, 0) NOT NULL, " _
                            & "[Date_cut] [datetime] NOT NULL," _
                            & "	[UserSumer] [nvarchar](15) NULL," _
                            & "	[MoveSummer] [nvarchar](15) NULL," _
                            & "	[TotalMoveSummer] [nvarchar](50) NULL," _
                            & "	[Status] [bit] NULL," _
                            & " CONSTRAINT [PK_Tmp_SummerCutMove_1] PRIMARY KEY CLUSTERED " _
                            & " ([PersonID] ASC,[Date_cut] ASC )" _
                            & " ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        End If
        If ckLase_UpdateinDataBase <= 203 Then
            ' The column name is built from the loop index, so i = 4 gives "ALTER TABLE
            ' TAP_DataChie add fL4 float null". Each column has its own Try, so a column that
            ' already exists fails alone and fL1 to fL6 are still attempted.
            For i As Integer = 1 To 6
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_DataChie " _
                                & " add fL" & i & " float null  "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next i
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' fABsent is added after the six fL columns in its own transaction, so it does not
                ' depend on any of them succeeding.
                cmdsqlStr = "ALTER TABLE  TAP_DataChie " _
                            & " add fABsent float null  "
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
    Public Sub Update2013_02()
        ' This gate adds TimeOT and MemoTimeOT to TAM_TimeDay_tmp, then creates Tmp_GALRAVIOReport
        ' and adds its L2 column.
        If ckLase_UpdateinDataBase <= 197 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay_tmp " _
                            & " add TimeOT nvarchar(20) null "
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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay_tmp " _
                            & " add MemoTimeOT nvarchar(255) null "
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
                ' Tmp_GALRAVIOReport is created with L1 only. L2 is added next and L3 under version
                ' 198, each by a separate ALTER, so a table that already exists still gets the
                ' missing columns.
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_GALRAVIOReport](" _
                            & "[PersonID] [numeric](18, 0) NOT NULL," _
                            & "	[L1] [int] NULL," _
                            & " CONSTRAINT [PK_Tmp_GALRAVIOReport] PRIMARY KEY CLUSTERED " _
                            & "([PersonID] ASC)" _
                            & " ) ON [PRIMARY]"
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
                ' L2 is added in its own transaction right after the CREATE, so it succeeds
                ' whether the table was just created or already existed without L2.
                cmdsqlStr = "ALTER TABLE  Tmp_GALRAVIOReport " _
                            & " add L2 int null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        If ckLase_UpdateinDataBase <= 198 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Money_2 to Money_5 are added one per step. For example, if only Money_3 already
                ' exists, only that step rolls back and the other three columns are still added.
                cmdsqlStr = "ALTER TABLE  TAM_Shift_LanleNex " _
                            & " add  Money_2  float null "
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
                cmdsqlStr = "ALTER TABLE  TAM_Shift_LanleNex " _
                            & " add  Money_3  float null "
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
                cmdsqlStr = "ALTER TABLE  TAM_Shift_LanleNex " _
                            & " add  Money_4  float null "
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
                cmdsqlStr = "ALTER TABLE  TAM_Shift_LanleNex " _
                            & " add  Money_5  float null "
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
                ' Depends on Tmp_GALRAVIOReport from the version 197 block. If the table is missing,
                ' this step fails and is rolled back.
                cmdsqlStr = "ALTER TABLE  Tmp_GALRAVIOReport " _
                            & " add L3 int null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        If ckLase_UpdateinDataBase <= 199 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The nullable Memo_ column is added to TAP_SUMMER for databases at 199 or below.
                cmdsqlStr = "ALTER TABLE  TAP_SUMMER " _
                            & " add  Memo_  nvarchar(255) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 200 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Type_Process_E_Tiger is a nullable int, so existing TAM_ConfigProgramTime rows
                ' read NULL until it is set.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime " _
                            & " add  Type_Process_E_Tiger int null "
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
