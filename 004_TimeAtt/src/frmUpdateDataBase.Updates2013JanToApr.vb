' These are schema upgrade steps for the database. Each block compares ckLase_UpdateinDataBase
' against a step number and runs its statements when the stored level is at or below that number.
' For example, a level of 203 runs the 203 step in Update2013_03 and every step in Update2013_04,
' but skips 201 and 202. Every statement gets a new connExecute in the shared field cExecute, with
' its text staged in cmdsqlStr. Each statement has its own Try, so a failure, such as a column
' that already exists, calls Rollback and later statements still run.
Imports AxZKFPEngXControl
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Covers steps 204 to 206. Nothing in this method reads or changes ckLase_UpdateinDataBase; it
    ''' only compares against it.
    ''' </summary>
    Public Sub Update2013_04()
        ' Uses <= rather than <, so a database recorded at exactly 204 still gets this step.
        If ckLase_UpdateinDataBase <= 204 Then
            Try
                ' Unlike the statements after it, this CREATE runs without BeginTransaction,
                ' Transaction or Commit; only cmdConnection and ExecuteNonQuery are called before
                ' execution.
                cExecute = New connExecute("")
                cmdsqlStr = "CREATE TABLE [tmp_ConfigBang](" & _
                            "[N1] [nvarchar](50) NULL," & _
                            "[N2] [nvarchar](50) NULL," & _
                            "[N3] [nvarchar](50) NULL) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The leading spaces and tabs in the text are whitespace to SQL Server. The
                ' composite key (Ord, LeaveType) allows one row per pair, so the same Ord can
                ' appear once for each LeaveType. LeaveType has an explicit Thai_CI_AS collation,
                ' which fixes how it compares and sorts whatever the database default is.
                cmdsqlStr = "   CREATE TABLE [TAM_ConfigBonusBrilanix] (" & _
                            "[Ord] [int] NOT NULL ," & _
                            "	[LeaveType] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," & _
                            "	[BFrom] [float] NULL ," & _
                            "	[BTo] [float] NULL ," & _
                            "	[BRate] [float] NULL ," & _
                            "	CONSTRAINT [PK_TAM_ConfigBonusBrilanix] PRIMARY KEY  CLUSTERED " & _
                            "	(" & _
                            "[Ord]," & _
                            "[LeaveType]" & _
                            ")  ON [PRIMARY] " & _
                            ") ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                ' Across these subs the transactional sequence is BeginTransaction, set sqlStr,
                ' cmdConnection, Transaction, ExecuteNonQuery, then Commit. Each block that begins
                ' a transaction keeps this order.
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' This is the only Close call in these subs. It runs after both 204 statements,
            ' whether or not either one failed, since both Catch blocks fall through to it.
            cExecute.Close()
        End If

        If ckLase_UpdateinDataBase <= 205 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The column is nullable with no default, so the ALTER succeeds on a populated
                ' table and existing rows get NULL.
                cmdsqlStr = "ALTER TABLE  TAM_SetDiligent  add CaseZalneTor nvarchar(50) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 206 Then
            ' j is cleared before the four code_(add_J) assignments, and its value afterwards is
            ' what UpMenu_Program receives.
            j = 0
            ' Each entry has three comma-separated fields: a numeric code, the TA tag and a
            ' caption. The codes 1541 to 1544 are consecutive.
            code_(add_J) = "1541,TA,อนุมัติ ใบลาจาก web"
            code_(add_J) = "1542,TA,อนุมัติ การขอโอทีจาก Web"
            code_(add_J) = "1543,TA,อนุมัติ การขอโอทีพิเศษจาก Web"
            code_(add_J) = "1544,TA,ส่งวันทำงานไประบบเงินเดือน Text File"
            ' Called once, after all four entries are assigned, so UpMenu_Program sees the whole
            ' batch.
            Call UpMenu_Program(j)
        End If


    End Sub
    ''' <summary>
    ''' Covers steps 201 to 203. As in the other subs, the blocks appear in ascending order.
    ''' </summary>
    Public Sub Update2013_03()
        If ckLase_UpdateinDataBase <= 201 Then
            Try
                cExecute = New connExecute("")
                ' ID_Leave is the primary key, so each leave id can have at most one picture row.
                cmdsqlStr = "CREATE TABLE [TAM_Leave_Picture](" & _
                            "[ID_Leave] [numeric](10, 0) NOT NULL Primary key," & _
                            "[Picture] [image] NULL," & _
                            "[PictureFileName] [varbinary](500) NULL) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
                ' Seeds ID_Leave 1 through 21 with Picture and PictureFileName left NULL, using
                ' cmdTxt instead of cmdConnection. The loop shares the CREATE's Try. If the table
                ' already exists, the CREATE throws and no rows are inserted. If insert number 5
                ' hit a duplicate key, inserts 6 to 21 would be skipped.
                For I As Integer = 1 To 21
                    cExecute.sqlStr = "insert into TAM_Leave_Picture(ID_Leave) select " & I
                    cExecute.cmdTxt()
                    cExecute.ExecuteNonQuery()
                Next
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 202 Then
            Try
                cExecute = New connExecute("")
                ' The key is (PersonID, Date_cut), so each person can have only one row per cut
                ' date.
                cmdsqlStr = "CREATE TABLE [Tmp_SummerCutMove](" & _
                            " [PersonID] [numeric](18, 0) NOT NULL," & _
                            " [Date_cut] [datetime] NOT NULL," & _
                            "	[UserSumer] [nvarchar](15) NULL," & _
                            "	[MoveSummer] [nvarchar](15) NULL," & _
                            "	[TotalMoveSummer] [nvarchar](50) NULL," & _
                            "	[Status] [bit] NULL," & _
                            " CONSTRAINT [PK_Tmp_SummerCutMove_1] PRIMARY KEY CLUSTERED " & _
                            " ([PersonID] ASC," & _
                            "[Date_cut] ASC " & _
                            ") " & _
                            ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 203 Then
            ' Each iteration builds its own statement. For example, I = 3 gives "ALTER TABLE
            ' TAP_DataChie  add fL3 float null". The Try sits inside the loop, so one column that
            ' already exists does not stop the others from being added.
            For I As Integer = 1 To 6
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_DataChie  add fL" & I & " float null  "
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
                ' fABsent is added separately from the fL1 to fL6 loop, in its own transaction,
                ' but within the same 203 step.
                cmdsqlStr = "ALTER TABLE  TAP_DataChie  add fABsent float null  "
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
    ''' Covers steps 197 to 200. Blocks in this sub depend on each other through Tmp_GALRAVIOReport.
    ''' </summary>
    Public Sub Update2013_02()

        If ckLase_UpdateinDataBase <= 197 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TimeOT and MemoTimeOT are added in separate statements, so either can succeed
                ' without the other.
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay_tmp  add TimeOT nvarchar(20) null "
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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay_tmp  add MemoTimeOT nvarchar(255) null "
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
                ' Tmp_GALRAVIOReport starts with L1 only. L2 is added in this block and L3 in the 198
                ' block, so a database already past 197 must have the table from earlier.
                cmdsqlStr = " CREATE TABLE [dbo].[Tmp_GALRAVIOReport](" & _
                            "[PersonID] [numeric](18, 0) NOT NULL," & _
                            "	[L1] [int] NULL," & _
                            " CONSTRAINT [PK_Tmp_GALRAVIOReport] PRIMARY KEY CLUSTERED" & _
                            " (" & _
                            "[PersonID] ASC" & _
                            ")" & _
                            " ) ON [PRIMARY]"
                ' This CREATE names the dbo schema explicitly. The other statements use
                ' unqualified names and so resolve against the connection's default schema.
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
                ' This runs right after the CREATE in the same step, so a database upgraded from
                ' 197 or below ends this block with PersonID, L1 and L2.
                cmdsqlStr = "ALTER TABLE  Tmp_GALRAVIOReport  add L2 int null "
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
                ' Money_2 to Money_5 are added one column per statement and transaction. A failure
                ' on one leaves the others in place, and the columns are appended in numeric
                ' order.
                cmdsqlStr = "ALTER TABLE  TAM_Shift_LanleNex  add  Money_2  float null "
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
                cmdsqlStr = "ALTER TABLE  TAM_Shift_LanleNex  add  Money_3  float null "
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
                cmdsqlStr = "ALTER TABLE  TAM_Shift_LanleNex  add  Money_4  float null "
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
                cmdsqlStr = "ALTER TABLE  TAM_Shift_LanleNex  add  Money_5  float null "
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
                ' A database at 198 skips the 197 block, so this ALTER needs Tmp_GALRAVIOReport to be
                ' there already.
                cmdsqlStr = "ALTER TABLE  Tmp_GALRAVIOReport  add L3 int null "
                ' Running after the 197 block in the same call means that, on a database below
                ' 197, the table already has L1 and L2 when L3 is added.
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
                ' Memo_ is nullable nvarchar(255), so existing TAP_SUMMER rows keep their data and
                ' get NULL in the new column.
                cmdsqlStr = "ALTER TABLE  TAP_SUMMER  add  Memo_  nvarchar(255) null "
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
                ' Step 200 is the last step in this sub; step 201 continues in Update2013_03.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime  add  Type_Process_E_Tiger int null "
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
    ''' Covers steps 194 to 196, the earliest steps in this set.
    ''' </summary>
    Public Sub Update2013_01()
        If ckLase_UpdateinDataBase <= 194 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The bit column has no default, so rows that exist when it is added start as
                ' NULL. The backfill below then replaces those NULLs.
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm  add  ck_Leaveregulations bit null"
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
                ' This runs as its own committed statement after the ALTER, so the column exists
                ' when the UPDATE is compiled. It touches only NULL rows, so values already set
                ' are left alone. Rows inserted later without a value will still be NULL, because
                ' the column has no default.
                cmdsqlStr = "Update  TAP_LeaveForm  set ck_Leaveregulations =0 Where  ck_Leaveregulations is null "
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
                ' Period_Spical holds at most three characters. Longer values would be rejected on
                ' insert or update.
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
        If ckLase_UpdateinDataBase <= 195 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The XML literal lets the multi-line CREATE be written without string
                ' concatenation. Its text content becomes the SQL.
                Dim StringSQL As XElement = _
                            <x>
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
                            </x>
                ' .Value returns the element's text, including the newlines and tabs, which SQL
                ' Server accepts as whitespace. Calling ToString on that String returns the same
                ' text.
                cmdsqlStr = StringSQL.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                ' Because CodeID is IDENTITY(1,1), the server numbers inserted rows 1, 2, 3 and so
                ' on, and callers must not supply CodeID themselves.
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        If ckLase_UpdateinDataBase <= 196 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The three ASHIMORI columns are each nvarchar(3) and each is added in its own
                ' transaction. If ASHIMORI_OTN1 already exists, ASHIMORI_OTH1 and ASHIMORI_OTH2
                ' are still attempted.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  ASHIMORI_OTN1 nvarchar(3) null "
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  ASHIMORI_OTH1 nvarchar(3) null "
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
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add  ASHIMORI_OTH2 nvarchar(3) null "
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
