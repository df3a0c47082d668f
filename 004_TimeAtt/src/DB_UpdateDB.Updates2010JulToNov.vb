' Brings an older database schema forward by running DDL statements chosen by a stored update
' level read from Module_Telrovik.ckLase_UpdateinDataBase. Each of the four methods holds blocks
' guarded by "level <= N", so a database at a lower level runs every later block too, and the
' blocks inside a method run in rising order. Every step builds one SQL string in cmdsqlStr, hands
' it to a fresh connExecute held in cExecute, executes it inside its own transaction and commits.
' Any exception rolls that one step back and is swallowed, so the next step still runs. Nothing
' here changes the stored level; the guards only read it.
Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Covers levels 133 through 137. Because each guard uses &lt;=, a database at level 133 runs
    ''' all five blocks and one at level 137 runs only the last. All the guards compare the same
    ''' value, and nothing between them changes it.
    ''' </summary>
    Sub Update2010_11()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 133 Then
            ' Five passes of three ALTERs add fifteen varchar(4) columns to
            ' TAP_Config_servicLeave, Late1S through Late5D. Each ALTER has its own Try, so a
            ' column that already exists fails alone and the remaining columns are still
            ' attempted.
            For i As Integer = 1 To 5
                Try
                    ' Each step gets a new connExecute instance, which replaces the one in
                    ' cExecute. Every step in this class uses the same call order:
                    ' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery,
                    ' Commit. A new step should copy that order as it stands.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For i = 2 this builds "ALTER TABLE  TAP_Config_servicLeave add  Late2S
                    ' [varchar] (4) Null". The doubled spaces make no difference to the SQL.
                    cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave add  Late" & i & "S" & "  [varchar] (4) Null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' Any failure, including an ALTER on a column that is already present, is
                    ' rolled back and discarded without logging. Rerunning a block that was
                    ' already applied therefore only produces caught errors.
                    cExecute.Rollback()
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave add  Late" & i & "E" & "  [varchar] (4) Null"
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
                    cmdsqlStr = "ALTER TABLE  TAP_Config_servicLeave add  Late" & i & "D" & "  [varchar] (4) Null"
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


        ' Creates a work table keyed on PersonID plus Com, so each person can hold one row for
        ' each Com value.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 134 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The statement text is added as a text node to a throwaway XElement and read back
                ' through Value, which returns that text. cmdsqlStr therefore ends up holding
                ' exactly the concatenated string.
                Dim sqlElement = New XElement("x")
                ' COLLATE Thai_CI_AS makes Com compare case-insensitively and accent-sensitively.
                ' Because Com is part of the primary key, "ABC" and "abc" for the same PersonID
                ' collide as duplicates.
                sqlElement.Add(" CREATE TABLE [TMP_ReportAgility] (  " & _
                      "[Com] [varchar] (50) COLLATE Thai_CI_AS not NULL," & _
                      vbTab & "[S] [int] NULL  ," & _
                      vbTab & "[B] [int] NULL ," & _
                      "[PersonID] [numeric](18, 0) not NULL ," & _
                      "CONSTRAINT [PK_TMP_ReportAgility] PRIMARY KEY  CLUSTERED  " & _
                      "( [PersonID],[Com])  ON [PRIMARY]  ) ON [PRIMARY] ")
                cmdsqlStr = sqlElement.Value
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Close sits after the Try block, so it runs whether the step committed or rolled
            ' back.
            cExecute.Close()
        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 135 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable varchar(6) column to PNM_EmpType. No default is given, so
                ' existing rows get NULL.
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 136 Then


            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable varchar(20) column to TAM_Shift. Existing shifts read NULL until
                ' something writes the column.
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

        ' Level 137 adds three nullable bit columns to TAM_CutTime: CKNoCut_N, CKNoCut_H and
        ' CKNoCut_HD. Each runs in its own transaction and is followed by Close, so one column
        ' that is already present does not stop the other two.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 137 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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


    ''' <summary>
    ''' Covers levels 129 and 130 with one ALTER each. A database at level 129 runs both, and one at
    ''' level 130 runs only the TAM_Shift change.
    ''' </summary>
    Sub Update2010_9()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 129 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable varchar(15) column to TAP_tmpReportLanleNex.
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 130 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a bit column with no default to TAM_Shift, so existing shifts hold NULL
                ' rather than 0 after this runs.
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

    ''' <summary>
    ''' Covers levels 127 and 128. Level 127 re-keys TAP_TranferShift and creates
    ''' TAP_ShiftOTbyShift; level 128 adds one column to PNM_JG and two to TAM_TimeDay_tmp.
    ''' </summary>
    Sub Update2010_8()


        If Module_Telrovik.ckLase_UpdateinDataBase <= 127 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' One batch drops the old primary key and then adds PK_TAP_TranferShift_1 over
                ' PersonID, Date_ and OrderShift. A table can have only one primary key, so the
                ' drop must come before the add. For example, two rows with the same person and
                ' date but OrderShift 1 and 2 are distinct under the new key.
                cmdsqlStr = "ALTER TABLE  TAP_TranferShift  DROP CONSTRAINT PK_TAP_TranferShift  " & _
                        "ALTER TABLE  TAP_TranferShift ADD CONSTRAINT  PK_TAP_TranferShift_1 PRIMARY KEY CLUSTERED  ( " & _
                        vbTab & "PersonID," & _
                        vbTab & "Date_," & _
                        vbTab & "OrderShift" & vbTab & ") WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Runs only the add. Where the batch above already succeeded, this statement fails
            ' because the table already has a primary key, and it is rolled back. Where that batch
            ' was rolled back, this step can still install the new key.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Needs the existing rows to be unique and non-NULL across PersonID, Date_ and
                ' OrderShift. The step above drops the old key and adds this one in a single
                ' transaction, so if that add fails the drop is rolled back. IGNORE_DUP_KEY = OFF makes a
                ' duplicate insert raise an error instead of being discarded.
                cmdsqlStr = "ALTER TABLE  TAP_TranferShift ADD CONSTRAINT  PK_TAP_TranferShift_1 PRIMARY KEY CLUSTERED  ( " & _
                        vbTab & "PersonID," & _
                        vbTab & "Date_," & _
                        vbTab & "OrderShift" & vbTab & ") WITH( STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] "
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
                ' ID is IDENTITY(1,1), so inserts normally leave it out and receive 1, 2, 3 and so
                ' on. Timein and Timeout are varchar(6), so they hold times as text rather than as
                ' datetime values.
                cmdsqlStr = "CREATE TABLE [TAP_ShiftOTbyShift] (" & _
                        "[ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                        "[IDCompany] [numeric](18, 0) NULL ," & _
                        " [Shift] [varchar] (10) COLLATE Thai_CI_AS NULL ," & _
                        "[Timein] [varchar] (6) COLLATE Thai_CI_AS NULL ," & _
                        "[Timeout] [varchar] (6) COLLATE Thai_CI_AS NULL ," & _
                        "[TotalTime] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                        " [TypeOT] [varchar] (1) COLLATE Thai_CI_AS NULL ," & _
                        " CONSTRAINT [PK_TAP_ShiftOTbyShift] PRIMARY KEY  CLUSTERED " & _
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


        ' Level 128 adds three nullable columns: a float on PNM_JG, and a numeric(18,0) and an int
        ' on TAM_TimeDay_tmp. Each is tried separately, so one that already exists does not block
        ' the others.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 128 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
                ' numeric(18, 0) matches the type this class uses for PersonID, IDCompany and the
                ' other ID columns.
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


    ''' <summary>
    ''' Covers levels 125 and 126. These blocks create two configuration tables, a company-level
    ''' setting table with one added column, and a report work table.
    ''' </summary>
    Sub Update2010_7()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 125 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The only constraint on TAM_ConfigOT is the IDENTITY key, so duplicate OTS/OTE
                ' pairs are accepted. OTS, OTE and Total_ are five-character text fields rather
                ' than numeric or time types.
                cmdsqlStr = "  CREATE TABLE [TAM_ConfigOT] (" & _
                            vbTab & "[ID] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                            vbTab & "[OTS] [varchar] (5)   NULL ," & _
                            vbTab & "[OTE] [varchar] (5)   NULL ," & _
                            vbTab & "[Total_] [varchar] (5)   NULL ," & _
                            vbTab & "[Note_] [varchar] (50)   NULL ," & _
                            vbTab & "CONSTRAINT [PK_TAM_ConfigOT] PRIMARY KEY  CLUSTERED " & _
                            "([ID])  ON [PRIMARY] " & _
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
                ' The composite key over PositionID, CompanyID and DiligenID lets a position link
                ' to several DiligenID values per company. It rejects the same triple a second
                ' time.
                cmdsqlStr = "    CREATE TABLE [TAP_DiligenByPosition] (" & _
                            "[PositionID] [numeric](18, 0) NOT NULL ," & _
                            vbTab & "[CompanyID] [numeric](18, 0) NOT NULL ," & _
                            vbTab & "[DiligenID] [numeric](18, 0) NOT NULL ," & _
                            vbTab & "CONSTRAINT [PK_TAP_DiligenByPosition] PRIMARY KEY  CLUSTERED " & _
                            "([PositionID],[CompanyID],[DiligenID]" & vbTab & ")  ON [PRIMARY] " & _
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


        If Module_Telrovik.ckLase_UpdateinDataBase <= 126 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_Company alone is the key, so the table holds one row per company. The row has
                ' twenty bit flags, L20 down to L1, two int late counters and four more flags, all
                ' nullable.
                cmdsqlStr = "  CREATE TABLE [TAP_Config_ShiftLanleNex] (" & _
                            vbTab & "[ID_Company] [numeric](18, 0) NOT NULL ," & _
                            vbTab & "[L20] [bit] NULL ," & _
                            vbTab & "[L19] [bit] NULL ," & _
                            vbTab & "[L18] [bit] NULL ," & _
                            vbTab & "[L17] [bit] NULL ," & _
                            vbTab & "[L16] [bit] NULL ," & _
                            vbTab & "[L15] [bit] NULL ," & _
                            vbTab & "[L14] [bit] NULL ," & _
                            vbTab & "[L13] [bit] NULL ," & _
                            vbTab & "[L12] [bit] NULL ," & _
                            vbTab & "[L11] [bit] NULL ," & _
                            vbTab & "[L10] [bit] NULL ," & _
                            vbTab & "[L9] [bit] NULL ," & _
                            vbTab & "[L8] [bit] NULL ," & _
                            vbTab & "[L7] [bit] NULL ," & _
                            vbTab & "[L6] [bit] NULL ," & _
                            vbTab & "[L5] [bit] NULL ," & _
                            vbTab & "[L4] [bit] NULL ," & _
                            vbTab & "[L3] [bit] NULL ," & _
                            vbTab & "[L2] [bit] NULL ," & _
                            vbTab & "[L1] [bit] NULL ," & _
                            vbTab & "[Late_Count] [int] NULL ," & _
                            vbTab & "[Late_Minute] [int] NULL ," & _
                            vbTab & "[CKLate] [bit] NULL ," & _
                            vbTab & "[CKHour] [bit] NULL ," & _
                            vbTab & "[CKShiftDay] [bit] NULL ," & _
                            vbTab & "[CKABs] [bit] NULL ," & _
                            vbTab & "CONSTRAINT [PK_TAP_Config_ShiftLanleNex] PRIMARY KEY  CLUSTERED " & _
                            vbTab & "([ID_Company])  ON [PRIMARY] " & _
                            ") ON [PRIMARY] "


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Runs after the CREATE so that H48 lands on the new table. If the CREATE failed
            ' because the table already existed, this ALTER still adds H48 to the existing table.
            ' If H48 is also present, the ALTER fails and is rolled back.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "     Alter table  TAP_Config_ShiftLanleNex  add  H48  float null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try 'config 1
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates a heap with no key, identity or index. It has forty nullable varchar(50)
                ' columns, T20 to T1 and L20 to L1, so duplicate rows are accepted and nothing
                ' orders them.
                cmdsqlStr = "   CREATE TABLE [tmpConfigReportOTsiamI] (" & _
                            "[T20] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T19] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T18] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T17] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T16] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T15] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T14] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T13] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T12] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T11] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T10] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T9] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T8] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T7] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T6] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T5] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T4] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T3] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T2] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[T1] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L20] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L19] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L18] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L17] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L16] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L15] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L14] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L13] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L12] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L11] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            "[L10] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L9] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L8] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L7] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L6] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L5] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L4] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L3] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L2] [varchar] (50) COLLATE Thai_CI_AS NULL ," & _
                            vbTab & "[L1] [varchar] (50) COLLATE Thai_CI_AS NULL " & _
                            ") ON [PRIMARY] "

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
