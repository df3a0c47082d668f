' Brings a database schema forward through update levels 92 to 101 using DDL statements: new
' tables, dropped and recreated tables, and nullable columns added to existing tables. Each method
' covers a range of levels. Each block inside a method runs only when the shared
' ckLase_UpdateinDataBase value is at or below that block's level. Every statement gets its own
' connExecute instance and transaction through the shared cExecute and cmdsqlStr fields. A failing
' statement is rolled back and its exception dropped, so later statements and levels still run.
Imports System.Data.SqlClient
Partial Public Class DB_UpdateDB

#Region "Update 2009_12"

    ''' <summary>
    ''' Handles levels 100 and 101. A stored level of 100 or lower runs both blocks, a stored level
    ''' of exactly 101 runs only the second block, and any higher level runs neither.
    ''' </summary>
    Public Sub Update2009_12()


        If ckLase_UpdateinDataBase <= 100 Then
            Try
                '==================================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The column is added as nullable bit, so existing TAM_TimeDay rows get NULL
                ' rather than a default value, and code that reads Doc_Sick must accept NULL.
                cmdsqlStr = " Alter table  TAM_TimeDay  add   Doc_Sick  bit  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        '==========================================01.13==================================================
        If ckLase_UpdateinDataBase <= 101 Then
            ' Level 101 adds two columns in two separate try blocks. If adding LockInOutDay fails,
            ' for instance because the column is already present, LockOTDay is still attempted.
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table  TAM_SETUPCompany  add LockInOutDay   int  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' This block has its own transaction. A rollback here cannot undo the LockInOutDay
            ' column that the previous block has already committed.
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = " Alter table  TAM_SETUPCompany  add LockOTDay   int  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()


                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
    End Sub

#End Region

#Region "Update 2009_11"

    ''' <summary>
    ''' Handles levels 97 to 99 in rising order. With ckLase_UpdateinDataBase at 98, the level 97
    ''' block is skipped and the blocks for 98 and 99 run.
    ''' </summary>
    Public Sub Update2009_11()

        If ckLase_UpdateinDataBase <= 97 Then
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' If the table does not exist, the DROP raises an error, which is rolled back and
                ' ignored. Control then still reaches the CREATE below, so the step works whether
                ' or not the table was there before.
                cmdsqlStr = "  DROP Table  TAP_BonusBrilanix"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The drop and the create are committed separately, so the drop stays in effect
                ' whatever happens here. The primary key spans IDCompany, Y_, M_ and P_, allowing
                ' one row per combination of the four values. The text column Data_ is stored on
                ' the PRIMARY filegroup through TEXTIMAGE_ON.
                cmdsqlStr = "  CREATE TABLE [TAP_BonusBrilanix] ( [IDCompany] [numeric](18, 0) NOT NULL ," _
                            & "	[Y_] [int] NOT NULL ," _
                            & "[M_] [int] NOT NULL ," _
                            & "[P_] [int] NOT NULL ," _
                            & "[Data_] [text] COLLATE Thai_CI_AS NULL ," _
                            & " CONSTRAINT [PK_TAP_BonusBrilanix] PRIMARY KEY  CLUSTERED  ([IDCompany],[Y_],[M_],[P_] )  ON [PRIMARY] " _
                            & ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' This is the same drop-then-create as TAP_BonusBrilanix, so existing holiday rows
                ' are lost.
                cmdsqlStr = "  DROP Table  TAP_HolidayYear_Emp"
                ' Same pattern as the bonus table: a missing table makes the DROP fail harmlessly,
                ' and the CREATE in the next block still runs.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The key on PersonID and DateH_ allows one row per person per date. CKDel is a
                ' nullable bit kept in the row rather than a deletion, so readers of this table
                ' may need to check it.
                cmdsqlStr = " CREATE TABLE [TAP_HolidayYear_Emp] (" _
                            & "	[PersonID] [numeric](18, 0) NOT NULL ," _
                            & "[DateH_] [datetime] NOT NULL ," _
                            & "	[Note_] [nvarchar] (250) COLLATE Thai_CI_AS NULL  ," _
                            & "[CKDel] [bit] NULL ," _
                            & "	[UserAddDatd] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," _
                            & "CONSTRAINT [PK_TAP_HolidayYear_Emp] PRIMARY KEY  CLUSTERED  " _
                            & "	([PersonID],[DateH_])  ON [PRIMARY] " _
                            & ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Close acts on the connExecute instance that cExecute holds at this point, which is
            ' the one created by the latest step in this level block.
            cExecute.Close()

        End If

        '=======================10===========================
        If ckLase_UpdateinDataBase <= 98 Then
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Existing TAP_OT_Old_Period rows get NULL in Food_P. Level 105 adds SP1 to the
                ' same table in the same way.
                cmdsqlStr = "    Alter table  TAP_OT_Old_Period  add   Food_P   float  null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 99 Then
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The key is ID_Card plus DateInOut, so the same card can appear many times with
                ' different timestamps, but an identical card and timestamp pair is rejected.
                ' DateI is nullable, while DateInOut is not, because it is part of the key.
                cmdsqlStr = "  CREATE TABLE [TAP_TimeinoutTemp] (" _
                                   & "[ID_Card] [varchar] (20) COLLATE Thai_CI_AS NOT NULL ," _
                                   & "[DateI] [datetime] NULL ," _
                                   & "[DateInOut] [datetime] NOT NULL ," _
                                   & "[MachineNo] [varchar] (10) COLLATE Thai_CI_AS NULL ," _
                                   & "[AddMemo] [varchar] (200) COLLATE Thai_CI_AS NULL ," _
                                   & "CONSTRAINT [PK_TAP_TimeinoutTemp] PRIMARY KEY  CLUSTERED  " _
                                   & "([ID_Card],[DateInOut])  ON [PRIMARY] " _
                                   & ") ON [PRIMARY]  "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The table holds one row per PersonID and Com pair. All eleven value columns, L9
                ' down to L1 and Tpoint, are nullable varchar(50), so any numbers stored in them
                ' are kept as text.
                cmdsqlStr = "CREATE TABLE [TAP_tmppointReport] (" _
                            & "[PersonID] [numeric](18, 0) NOT NULL," _
                                & "[Com] [varchar] (50) COLLATE Thai_CI_AS NOT NULL ," _
                                & "[L9] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "	[L8] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "[L7] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "[L6] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "[L5] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "[L4] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "[L3] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "[L2] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "[L1] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "[Tpoint] [varchar] (50) COLLATE Thai_CI_AS NULL ," _
                                & "CONSTRAINT [PK_TAP_tmppointReport] PRIMARY KEY  CLUSTERED  ([PersonID],[Com] )  ON [PRIMARY]  " _
                                & ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

    End Sub
#End Region

#Region "Update 2009_10"

    ''' <summary>
    ''' Handles levels 92 and 94 to 96. Within the method the blocks run in rising level order, and
    ''' every block at or above the stored level runs.
    ''' </summary>
    Public Sub Update2009_10()
        '**************Update 2009.10**************************'


        If ckLase_UpdateinDataBase <= 92 Then
            '============================92===================================
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Approve is varchar(1), which holds a single character per row, and it starts as
                ' NULL on existing rows.
                cmdsqlStr = "  Alter table  TAP_OTSpecial  add  Approve  varchar(1)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' Close is called between the two level 92 statements. The next statement therefore
            ' works through a newly constructed connExecute instance rather than the closed one.
            cExecute.Close()
            '================================================================'
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' End_Approve_PersonID uses numeric(18, 0), the same type as the PersonID columns
                ' in the tables created elsewhere in this class.
                cmdsqlStr = "  Alter table  TAP_OTNormal  add  End_Approve_PersonID  [numeric](18, 0)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            cExecute.Close()
            '================================================================='
        End If


        '============================================94==================================
        If ckLase_UpdateinDataBase <= 94 Then
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The level 94 statements each run in their own transaction, so the two
                ' TAP_OTNormal columns and the new table are applied or rejected independently.
                cmdsqlStr = "    Alter table  TAP_OTNormal  add  JALTELIX_User_Approve  varchar(50)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "    Alter table  TAP_OTNormal  add  JALTELIX_Approve_PersonID  [numeric](18, 0)  NULL "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The table has only its key column, so a PersonID is either listed once or
                ' absent, and a second insert of the same PersonID fails on the primary key.
                cmdsqlStr = "    CREATE TABLE [TAP_SETPersonCkAppOT] ( [PersonID] [numeric](18, 0) NOT NULL ," _
                & " CONSTRAINT [PK_TAP_SETPersonCkAppOT] PRIMARY KEY  CLUSTERED  ([PersonID]	)  ON [PRIMARY] " _
                & ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()



                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        '============================================95==================================
        If ckLase_UpdateinDataBase <= 95 Then
            ' The loop issues three ALTER statements per pass, eighteen in all, in the order
            ' TotalOTm, OTm and POTm for each m from 1 to 6. A failure on one column does not stop
            ' the rest.
            For m As Integer = 1 To 6
                Try
                    '==================================================================
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    ' The loop counter is concatenated into the column name. For example, m = 3
                    ' gives "Alter table TAP_TotalCost add TotalOT3 float null".
                    cmdsqlStr = "    Alter table  TAP_TotalCost  add   TotalOT" & m & "  float  null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                    '==================================================================
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    '==================================================================
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "    Alter table  TAP_TotalCost  add   OT" & m & "  float  null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                    '==================================================================
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
                Try
                    '==================================================================
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()

                    cmdsqlStr = "    Alter table  TAP_TotalCost  add   POT" & m & "  float  null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                    '==================================================================
                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next
        End If

        ' Level 96 adds three short text columns to TAP_TotalCost: PM and PP as varchar(2) and PY
        ' as varchar(4). Each is in its own try block, so one failure leaves the others to run.
        If ckLase_UpdateinDataBase <= 96 Then
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "    Alter table  TAP_TotalCost  add  PM varchar(2)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "    Alter table  TAP_TotalCost  add  PP varchar(2)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' PY is varchar(4), twice the width of PM and PP. Like them, it is NULL on
                ' existing rows until the application writes to it.
                cmdsqlStr = "    Alter table  TAP_TotalCost  add  PY varchar(4)   null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
    End Sub
#End Region

End Class
