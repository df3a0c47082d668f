' Applies step-by-step SQL Server schema changes (added columns, new tables and a replaced primary
' key), each gated by the stored update level in ckLase_UpdateinDataBase. Each method compares
' that level against inclusive thresholds: 125–126 in Update2010_7, 127–128 in Update2010_8,
' 129–130 in Update2010_9 and 133–137 in Update2010_11. It runs every block whose threshold is at
' or above the level, so a lower level applies more changes. Every DDL statement gets a fresh
' connExecute and goes through BeginTransaction, setting sqlStr, cmdConnection, Transaction,
' ExecuteNonQuery and Commit, inside its own Try whose Catch calls Rollback and carries on.
' Because exceptions are swallowed per statement, one failed change, such as a column that already
' exists, does not stop the rest, and none of these methods changes ckLase_UpdateinDataBase
' itself.
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form
    Public Sub Update2010_11()
        ' Worked example: a stored level of 135 fails this test and the 134 test but passes the
        ' 135, 136 and 137 tests, so only the ThiShift, ValviNiaShift and CKNoCut changes run. A
        ' level of 133 or lower runs all five blocks.
        If ckLase_UpdateinDataBase <= 133 Then
            ' Each pass adds three columns named by concatenating the counter. For example, i = 1
            ' yields Late1S, Late1E and Late1D, and i = 5 yields Late5S, Late5E and Late5D,
            ' fifteen nullable varchar(4) columns in all on TAP_Config_servicLeave.
            For i = 1 To 5
                Try
                    ' A new connExecute is built for each statement, so a failed ALTER only rolls
                    ' back its own transaction and the next column is still attempted.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave add  Late" & i & "S  [varchar] (4) Null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    ' The exception is discarded without being logged or rethrown, so a Late
                    ' column that already exists is skipped silently and the loop moves on to the
                    ' next suffix.
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Same pattern with suffix E, kept in a separate Try so it is attempted even
                    ' when the S column for the same i failed.
                    cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave add  Late" & i & "E  [varchar] (4) Null"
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
                    ' Suffix D completes the trio for this i before the counter advances to the
                    ' next number.
                    cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave add  Late" & i & "D  [varchar] (4) Null"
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
        ' The gate is inclusive, so a stored level of exactly 134 still creates the table.
        If ckLase_UpdateinDataBase <= 134 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The XElement serves only as a string holder. Add with a string appends a text
                ' node and Value returns the concatenated text, so cmdsqlStr ends up equal to the
                ' CREATE TABLE text.
                Dim Querystr As New XElement("x")
                ' The primary key is the pair PersonID and Com, both declared NOT NULL as SQL
                ' Server requires of key columns, so the table holds one row per person per Com
                ' value. Com uses the Thai_CI_AS collation, so key comparisons on it ignore case,
                ' and the vbTab characters are only whitespace to SQL Server.
                Querystr.Add(" CREATE TABLE [TMP_ReportAgility] (  [Com] [varchar] (50) COLLATE Thai_CI_AS not NULL," & _
                             vbTab & "[S] [int] NULL  " & "," & vbTab & "[B] [int] NULL " & ",[PersonID] [numeric](18, 0) not NULL " & _
                             ",CONSTRAINT [PK_TMP_ReportAgility] PRIMARY KEY  CLUSTERED " & _
                             " ( [PersonID],[Com])  ON [PRIMARY]  " & _
                             ") ON [PRIMARY] ")
                cmdsqlStr = Querystr.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close sits after End Try, so it runs whether the statement committed or was rolled
            ' back.
            cExecute.Close()
        End If

        If ckLase_UpdateinDataBase <= 135 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The new varchar(6) column is nullable, so existing PNM_EmpType rows simply get
                ' NULL and no default is needed.
                cmdsqlStr = "ALTER TABLE  PNM_EmpType add  ThiShift  [varchar] (6) Null"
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

        If ckLase_UpdateinDataBase <= 136 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ValviNiaShift is a nullable varchar(20), so existing TAM_Shift rows are left
                ' with NULL in it.
                cmdsqlStr = "ALTER TABLE  TAM_Shift add  ValviNiaShift  [varchar] (20) Null"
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
        ' Each of the three bit columns below gets its own connection, transaction and Close, so
        ' any one of them can fail without blocking the other two.
        If ckLase_UpdateinDataBase <= 137 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Square brackets around the table name are SQL Server identifier quoting. The
                ' column is a nullable bit, so existing rows read NULL rather than 0 until a value
                ' is set.
                cmdsqlStr = "ALTER TABLE  [TAM_CutTime] add  CKNoCut_N   Bit  Null"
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
                cmdsqlStr = "ALTER TABLE  [TAM_CutTime] add  CKNoCut_H   Bit  Null"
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
                cmdsqlStr = "ALTER TABLE  [TAM_CutTime] add  CKNoCut_HD   Bit  Null"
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
    Public Sub Update2010_9()
        ' The thresholds are inclusive. A stored level of 129 runs this block and the 130 block,
        ' 130 runs only the splitShift change, and 131 or higher runs neither.
        If ckLase_UpdateinDataBase <= 129 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' LeaveSum is added as varchar(15), so whatever it holds is stored as text rather
                ' than as a number.
                cmdsqlStr = "ALTER TABLE  TAP_tmpReportLanleNex add  LeaveSum  [varchar] (15) Null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        If ckLase_UpdateinDataBase <= 130 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' splitShift is a nullable bit on TAM_Shift, the same table that Update2010_11
                ' extends with ValviNiaShift at level 136.
                cmdsqlStr = "ALTER TABLE  TAM_Shift add  splitShift  bit Null"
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


    Public Sub Update2010_8()
        ' The three steps in this block run in order: drop the old key, add the new one, then
        ' create TAP_ShiftOTbyShift.
        If ckLase_UpdateinDataBase <= 127 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' A SQL Server table can carry only one primary key, so this drop has to come
                ' before the ADD CONSTRAINT below. If it throws, for instance because the
                ' constraint is already gone, the Catch rolls it back and the add is still tried.
                cmdsqlStr = "ALTER TABLE  TAP_TranferShift  DROP CONSTRAINT PK_TAP_TranferShift  "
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
                ' Uniqueness is enforced over the triple PersonID, Date_ and OrderShift. The add
                ' fails if existing rows repeat a triple or hold NULL in any of these columns, and
                ' that failure is swallowed like the others. The WITH clause sets standard SQL
                ' Server index options.
                cmdsqlStr = "ALTER TABLE  TAP_TranferShift ADD CONSTRAINT  PK_TAP_TranferShift_1 PRIMARY KEY CLUSTERED  ( " & _
                            vbTab & "PersonID," & _
                            vbTab & "Date_," & _
                            vbTab & "OrderShift" & _
                            vbTab & ") WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] "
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
                ' ID is an identity starting at 1 and stepping by 1 and forms the clustered key,
                ' so inserts must omit it. Timein and Timeout are varchar(6) text, and TypeOT
                ' holds a single character.
                cmdsqlStr = "CREATE TABLE [TAP_ShiftOTbyShift] (" & _
                            "[ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            "[IDCompany] [numeric](18, 0) NULL , " & _
                            "[Shift] [varchar] (10) COLLATE Thai_CI_AS NULL ," & _
                            "[Timein] [varchar] (6) COLLATE Thai_CI_AS NULL ," & _
                            "[Timeout] [varchar] (6) COLLATE Thai_CI_AS NULL ," & _
                            "[TotalTime] [nvarchar] (50) COLLATE Thai_CI_AS NULL , " & _
                            "[TypeOT] [varchar] (1) COLLATE Thai_CI_AS NULL , " & _
                            "CONSTRAINT [PK_TAP_ShiftOTbyShift] PRIMARY KEY  CLUSTERED " & _
                            vbTab & "([ID])  ON [PRIMARY] " & _
                            ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' Level 127 or lower runs both this block and the previous one, while level 128 runs only
        ' these three column additions.
        If ckLase_UpdateinDataBase <= 128 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' OTHour is a nullable float, so existing PNM_JG rows start with NULL rather than
                ' zero.
                cmdsqlStr = "ALTER TABLE  PNM_JG   add  OTHour   float  NULL "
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
                ' The two TAM_TimeDay_tmp columns are added in separate transactions, so a failure
                ' on CM2_User does not stop Doc_Cm2_Dep_Manager from being added.
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay_tmp  add  CM2_User   [numeric](18, 0)  NULL "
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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay_tmp  add  Doc_Cm2_Dep_Manager   int  NULL "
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
    Public Sub Update2010_7()
        ' Two table creations run at level 125 or lower. Each is independent, so an existing
        ' TAM_ConfigOT does not prevent TAP_DiligenByPosition from being created.
        If ckLase_UpdateinDataBase <= 125 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID is an identity clustered primary key. OTS, OTE and Total_ are varchar(5), so
                ' these values are stored as text rather than as time or number types.
                cmdsqlStr = "  CREATE TABLE [TAM_ConfigOT] (" & vbTab & _
                            "[ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & vbTab & _
                            "[OTS] [varchar] (5)   NULL ," & vbTab & _
                            "[OTE] [varchar] (5)   NULL ," & vbTab & _
                            "[Total_] [varchar] (5)   NULL ," & vbTab & _
                            "[Note_] [varchar] (50)   NULL ," & vbTab & _
                            "CONSTRAINT [PK_TAM_ConfigOT] PRIMARY KEY  CLUSTERED (" & _
                            "[ID]" & _
                            ")  ON [PRIMARY] " & _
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
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key covers all three columns, so a row is unique only as the full
                ' PositionID, CompanyID and DiligenID combination, and the table stores no non-key
                ' data.
                cmdsqlStr = "    CREATE TABLE [TAP_DiligenByPosition] (" & _
                       "[PositionID] [numeric](18, 0) NOT NULL ," & vbTab & _
                       "[CompanyID] [numeric](18, 0) NOT NULL ," & vbTab & _
                       "[DiligenID] [numeric](18, 0) NOT NULL ," & vbTab & _
                       "CONSTRAINT [PK_TAP_DiligenByPosition] PRIMARY KEY  CLUSTERED (" & _
                       "[PositionID]," & _
                       "[CompanyID]," & _
                       "[DiligenID]" & vbTab & _
                       ")  ON [PRIMARY] " & _
                       ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' This block has three steps: create TAP_Config_ShiftLanleNex, add H48 to it, then create
        ' tmpConfigReportOTsiamI.
        If ckLase_UpdateinDataBase <= 126 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The primary key is ID_Company alone, so the table holds at most one row per
                ' company. The columns L20 down to L1 and the CK flags are nullable bits, and
                ' Late_Count and Late_Minute are nullable ints.
                cmdsqlStr = "  CREATE TABLE [TAP_Config_ShiftLanleNex] (" & vbTab & _
                            "[ID_Company] [numeric](18, 0) NOT NULL ," & vbTab & _
                            "[L20] [bit] NULL ," & vbTab & _
                            "[L19] [bit] NULL ," & vbTab & _
                            "[L18] [bit] NULL ," & vbTab & _
                            "[L17] [bit] NULL ," & vbTab & _
                            "[L16] [bit] NULL ," & vbTab & _
                            "[L15] [bit] NULL ," & vbTab & _
                            "[L14] [bit] NULL ," & vbTab & _
                            "[L13] [bit] NULL ," & vbTab & _
                            "[L12] [bit] NULL ," & vbTab & _
                            "[L11] [bit] NULL ," & vbTab & _
                            "[L10] [bit] NULL ," & vbTab & _
                            "[L9] [bit] NULL ," & vbTab & _
                            "[L8] [bit] NULL ," & vbTab & _
                            "[L7] [bit] NULL ," & vbTab & _
                            "[L6] [bit] NULL ," & vbTab & _
                            "[L5] [bit] NULL ," & vbTab & _
                            "[L4] [bit] NULL ," & vbTab & _
                            "[L3] [bit] NULL ," & vbTab & _
                            "[L2] [bit] NULL ," & vbTab & _
                            "[L1] [bit] NULL ," & vbTab & _
                            "[Late_Count] [int] NULL ," & vbTab & _
                            "[Late_Minute] [int] NULL ," & vbTab & _
                            "[CKLate] [bit] NULL ," & vbTab & _
                            "[CKHour] [bit] NULL ," & vbTab & _
                            "[CKShiftDay] [bit] NULL ," & vbTab & _
                            "[CKABs] [bit] NULL ," & vbTab & _
                            "CONSTRAINT [PK_TAP_Config_ShiftLanleNex] PRIMARY KEY  CLUSTERED " & vbTab & _
                            "([ID_Company])  ON [PRIMARY] " & _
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
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' H48 is added by its own ALTER after the CREATE rather than inside it, so if the
                ' table already exists and the CREATE fails, H48 is still added.
                cmdsqlStr = "     Alter table  TAP_Config_ShiftLanleNex  add  H48  float null "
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
                ' This table has no primary key and every column is a nullable varchar(50), forty
                ' of them running T20 down to T1 and then L20 down to L1, so duplicate rows are
                ' allowed.
                cmdsqlStr = "   CREATE TABLE [tmpConfigReportOTsiamI] ([T20] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T19] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T18] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T17] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T16] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T15] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T14] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T13] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T12] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T11] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T10] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T9] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T8] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T7] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T6] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T5] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T4] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T3] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T2] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[T1] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L20] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L19] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L18] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L17] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L16] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L15] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L14] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L13] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L12] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L11] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        "[L10] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L9] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L8] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L7] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L6] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L5] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L4] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L3] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L2] [varchar] (50) COLLATE Thai_CI_AS NULL ," & vbTab & _
    "[L1] [varchar] (50) COLLATE Thai_CI_AS NULL " & ") ON [PRIMARY] "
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
