' Brings an existing database schema forward and seeds label rows. Each Update2019_n method
' compares the stored level in ckLase_UpdateinDataBase against one or more thresholds and runs
' CREATE TABLE or ALTER TABLE ADD statements only when the level is at or below the threshold.
' Every statement gets its own Try block, so an error (for example, a table or column that already
' exists) is rolled back and swallowed, and the next statement still runs. Most steps share the
' fields cExecute and cmdsqlStr and make the same calls in the same order: new connExecute,
' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit. InsertLabel
' reads comma-separated entries from code_ and inserts each one into TAP_Label only when no row
' with the same Frm_ and Code_ already exists.
Partial Public Class DB_UpdateDB
    ''' <summary>
    ''' Walks code_ from index 1 through y inclusive, so index 0 is never read and code_ needs at
    ''' least y+1 elements. A y of 0 or less does nothing. Each entry splits on commas into form
    ''' name, code, Thai text and English text. A comma inside either text shifts the later fields.
    ''' An entry with fewer than two parts throws at the query line, which is outside any Try, so
    ''' the exception leaves the method.
    ''' </summary>
    Sub InsertLabel(ByVal y As Integer)
        Dim data As New DataSet
        Dim dts As New Mydata(adoConn, "", "")
        For i As Integer = 1 To y
            Dim ss() As String = Split(code_(i), ",")

            ' On the first pass the TAP_Label table does not exist in the DataSet yet, so Clear
            ' throws and the empty Catch ignores it. On later passes, clearing keeps rows from the
            ' previous entry from making this entry's row count nonzero.
            Try
                data.Tables("TAP_Label").Clear()
            Catch ex As Exception

            End Try

            ' For the entry "frmA,7,x,y" this builds SELECT TAP_Label.* FROM TAP_Label WHERE Frm_
            ' = 'frmA' and Code_ =7. The code is placed in the query without quotes, so ss(1) must
            ' be numeric text for the query to parse.
            sqlStr = "SELECT TAP_Label.*  FROM  TAP_Label WHERE  Frm_ = '" & ss(0) & "'  and  Code_ =" & ss(1) & _
                     ""
            dts.GetDataset(data, sqlStr, "TAP_Label", False)
            ' A label that already exists is left as it is and never updated. Running the method
            ' again therefore adds only entries that are still missing.
            If data.Tables("TAP_Label").Rows.Count <= 0 Then
                Try
                    ' A fresh connExecute is created for each inserted row, with the same
                    ' transaction call sequence as the schema steps below.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Single quotes in the two text fields are doubled so they stay inside the SQL
                    ' literals: an English text of it's becomes 'it''s'. An entry with only two or
                    ' three parts fails here, inside the Try.
                    cmdsqlStr = " INSERT INTO TAP_Label(  Frm_,Code_,Text_Thai,Text_Eng) VALUES( '" & ss(0) & "' ," & ss(1) & ",'" & Replace(ss(2), "'", "''") & "','" & Replace(ss(3), "'", "''") & "')"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' A failed insert is rolled back and skipped, and the loop carries on with the
                    ' next entry.
                    cExecute.Rollback()
                End Try
            End If


        Next

    End Sub

    ''' <summary>
    ''' Adds a nullable nvarchar(250) ShowLeaveWeb column to TaM_Leave when the stored level is 387
    ''' or lower.
    ''' </summary>
    Sub Update2019_7()
        ' The threshold here is the highest used by the methods shown. A database already past 387
        ' skips the change entirely.
        If ckLase_UpdateinDataBase <= 387 Then
            Try
                ' Unlike the other steps, this one makes no BeginTransaction, Transaction or
                ' Commit calls, so the ALTER goes through cmdConnection and ExecuteNonQuery alone.
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TaM_Leave  Add  ShowLeaveWeb [nvarchar](250) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Holds four independent groups with thresholds 382, 384, 385 and 386, each checked against
    ''' the same stored level. At level 383 the first group is skipped and the tmp_CalSick,
    ''' TAP_Maternity_leave and TAP_Bio_Torvevex steps all run. At level 386 only TAP_Bio_Torvevex
    ''' is created.
    ''' </summary>
    Sub Update2019_6()
        If ckLase_UpdateinDataBase <= 382 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAM_GroupSick1 has a numeric identity key, so inserts leave TAM_GroupSick1ID to
                ' the server. The vbTab pieces in the string only act as whitespace in the SQL.
                cmdsqlStr = "CREATE TABLE  [TAM_GroupSick1](" & _
               " [TAM_GroupSick1ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
               " [Code_] [varchar](50) NULL," & vbTab & _
               "[Name_] [nvarchar](200) NULL," & _
               " [Status] [bit] NULL," & _
               " CONSTRAINT [PK_TAM_GroupSick1] PRIMARY KEY CLUSTERED " & _
               " ( [TAM_GroupSick1ID] ASC" & _
               ") ) ON [PRIMARY]" & _
               " "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '-----------------------
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TAM_GroupSick2 has a TAM_GroupSick1ID column with the same numeric(18, 0) type
                ' as the first table's key. No foreign key constraint is declared, so the link is
                ' not enforced by the database.
                cmdsqlStr = " CREATE TABLE  [TAM_GroupSick2](" & _
                              " [TAM_GroupSick2ID] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                              " [TAM_GroupSick1ID] [numeric](18, 0) NULL," & _
                              " [Code_] [nvarchar](20) NULL," & _
                              " [Name_] [nvarchar](200) NULL," & _
                              " [Status] [bit] NULL,  CONSTRAINT [PK_TAM_GroupSick2] PRIMARY KEY CLUSTERED  ( [TAM_GroupSick2ID] ASC" & _
                              " ) ) ON [PRIMARY]" & _
                              " "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '------------------
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Both group ids are added to TAP_LeaveForm as nullable columns, so existing leave
                ' forms keep NULL there. Each ALTER has its own Try, so if one column already
                ' exists the other is still added.
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm   Add  TAM_GroupSick1ID   [numeric](18, 0) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '------------------
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm   Add  TAM_GroupSick2ID   [numeric](18, 0) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '------------------------------
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ckType1 and ckType2 are nullable bit columns, so existing rows hold NULL rather
                ' than 0 until they are set.
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm   Add ckType1  bit   null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '------------------------------
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_LeaveForm   Add ckType2  bit   null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        '------------------------TmpSick----
        If ckLase_UpdateinDataBase <= 384 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' tmp_CalSick is keyed on No_, which is a plain int and not an identity. Every
                ' insert must supply a distinct No_ value.
                cmdsqlStr = "CREATE TABLE [dbo].[tmp_CalSick](" & vbTab & _
                "[No_] [int] NOT NULL," & _
                " [T1] [nvarchar](250) NULL," & vbTab & _
                "[T2] [nvarchar](250) NULL," & vbTab & _
                "[T3] [nvarchar](250) NULL," & vbTab & _
                "[T4] [nvarchar](250) NULL," & vbTab & _
                "[T5] [nvarchar](250) NULL," & vbTab & _
                "[T6] [nvarchar](250) NULL," & vbTab & _
                "[T7] [nvarchar](250) NULL," & vbTab & _
                "[T8] [float] NULL," & _
                " CONSTRAINT [PK_tmp_CalSick] PRIMARY KEY CLUSTERED " & _
                " ( [No_] ASC" & _
                " ) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        '-----------------Mater-----------1
        If ckLase_UpdateinDataBase <= 385 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite key on PersonID and DateH_ allows only one row per person for each
                ' exact datetime value.
                cmdsqlStr = "CREATE TABLE  [TAP_Maternity_leave](" & _
                              " [PersonID] [numeric](18, 0) NOT NULL," & _
                              " [DateH_] [datetime] NOT NULL," & _
                              " [Note_] [nvarchar](250) NULL," & _
                              " [CKDel] [bit] NULL," & _
                              " [UserAddDatd] [nvarchar](50) NULL," & _
                              " CONSTRAINT [PK_TAP_Maternity_leave] PRIMARY KEY CLUSTERED " & _
                              " ( [PersonID] ASC," & _
                              " [DateH_] ASC" & _
                              " ) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        '---------------
        If ckLase_UpdateinDataBase <= 386 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' statusdel is part of the key, so the same person and date can appear at most
                ' twice: once with statusdel 0 and once with 1. CreateDate, CreateBy and statusdel
                ' are NOT NULL and must be supplied on every insert.
                cmdsqlStr = "CREATE TABLE [TAP_Bio_Torvevex](" & _
                                    "[PersonID] [numeric](18, 0) NOT NULL," & _
                                    " [DateS] [date] NOT NULL," & _
                                    " [CreateDate] [datetime] NOT NULL," & _
                                    " [CreateBy] [numeric](18, 0) NOT NULL," & _
                                    " [statusdel] [bit] NOT NULL," & _
                                    " [DeleteDate] [datetime] NULL," & _
                                    " [DeleteBy] [numeric](18, 0) NULL," & _
                                    " [Approve] [varchar](1) NULL," & _
                                    " [User_Approve1] [varchar](300) NULL," & _
                                    " [User_Approve2] [varchar](300) NULL," & _
                                    " [User_Approve3] [varchar](300) NULL," & _
                                    " [User_Approve4] [varchar](300) NULL," & _
                                    " [User_Approve5] [varchar](300) NULL," & _
                                    " [User_Approve6] [varchar](300) NULL," & _
                                    " [Date_Approve1] [datetime] NULL," & vbTab & _
                                    "[Date_Approve2] [datetime] NULL," & vbTab & _
                                    "[Date_Approve3] [datetime] NULL," & vbTab & _
                                    "[Date_Approve4] [datetime] NULL," & vbTab & _
                                    "[Date_Approve5] [datetime] NULL," & vbTab & _
                                    "[Date_Approve6] [datetime] NULL," & _
                                    " CONSTRAINT [PK_TAP_Bio_Torvevex] PRIMARY KEY CLUSTERED " & _
                                    " ( [PersonID] ASC," & _
                                    "  [DateS] ASC," & _
                                    "  [statusdel] ASC" & _
                                    " ) ) ON [PRIMARY]"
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
    ''' At level 381 or lower, creates four work tables and then adds Money_ to Tmp_SummerCutMove.
    ''' The work tables share a key of company, person, Y, M and P.
    ''' </summary>
    Sub Update2019_5()
        If ckLase_UpdateinDataBase <= 381 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Tmp_WorkLoss holds at most one row per company, person and Y/M/P combination. It
                ' carries five float columns H1 to H5 plus Money_, all nullable.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_WorkLoss](" & _
                              " [ID_Company] [numeric](18, 0) NOT NULL," & _
                              " [personid] [numeric](18, 0) NOT NULL," & _
                              " [Y] [int] NOT NULL," & _
                              " [M] [int] NOT NULL," & _
                              " [P] [int] NOT NULL," & _
                              " [H1] [float] NULL," & vbTab & _
                              "[H2] [float] NULL," & vbTab & _
                              "[H3] [float] NULL," & vbTab & _
                              "[H4] [float] NULL," & vbTab & _
                              "[H5] [float] NULL," & vbTab & _
                              "[Money_] [float] NULL," & _
                              " CONSTRAINT [PK_Tmp_WorkLoss_1] PRIMARY KEY CLUSTERED " & _
                              " (" & _
                              " [ID_Company] ASC," & _
                              " [personid] ASC," & _
                              " [Y] ASC," & vbTab & _
                              "[M] ASC," & vbTab & _
                              "[P] ASC" & _
                              " ) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '---------------------tmp_WorkExpenses------------
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' tmp_WorkExpenses has the same key and float columns as Tmp_WorkLoss, plus a
                ' nullable Note_.
                cmdsqlStr = "  CREATE TABLE [dbo].[tmp_WorkExpenses](" & _
                              " [ID_Company] [numeric](18, 0) NOT NULL," & _
                              " [personid] [numeric](18, 0) NOT NULL," & _
                              " [Y] [int] NOT NULL," & _
                              " [M] [int] NOT NULL," & _
                              " [P] [int] NOT NULL," & _
                              " [H1] [float] NULL," & vbTab & _
                              "[H2] [float] NULL," & vbTab & _
                              "[H3] [float] NULL," & vbTab & _
                              "[H4] [float] NULL," & vbTab & _
                              "[H5] [float] NULL," & vbTab & _
                              "[Money_] [float] NULL," & _
                              " [Note_] [nvarchar](250) NULL," & _
                              " CONSTRAINT [PK_tmp_WorkExpenses_1] PRIMARY KEY CLUSTERED " & _
                              " (" & _
                              "[ID_Company] ASC," & _
                              "[personid] ASC," & _
                              " [Y] ASC," & vbTab & _
                              "[M] ASC," & vbTab & _
                              "[P] ASC" & _
                                        " ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '----------------tmp_WorkDiligentYear------------------
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' tmp_WorkDiligentYear repeats the tmp_WorkExpenses layout and key exactly, under
                ' its own primary key name.
                cmdsqlStr = "  CREATE TABLE [dbo].[tmp_WorkDiligentYear](" & vbTab & _
                             "[ID_Company] [numeric](18, 0) NOT NULL," & _
                             " [personid] [numeric](18, 0) NOT NULL," & _
                             " [Y] [int] NOT NULL," & _
                             " [M] [int] NOT NULL," & _
                             " [P] [int] NOT NULL," & _
                             " [H1] [float] NULL," & vbTab & _
                             "[H2] [float] NULL," & vbTab & _
                             "[H3] [float] NULL," & vbTab & _
                             "[H4] [float] NULL," & vbTab & _
                             "[H5] [float] NULL," & vbTab & _
                             "[Money_] [float] NULL," & vbTab & _
                             "[Note_] [nvarchar](250) NULL," & _
                             " CONSTRAINT [PK_tmp_WorkDiligentYear] PRIMARY KEY CLUSTERED " & _
                             " (" & _
                             "[ID_Company] ASC," & _
                             " [personid] ASC," & _
                             " [Y] ASC," & vbTab & _
                             "[M] ASC," & vbTab & _
                             "[P] ASC" & _
                             " ) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '----------tmp_ComfigGalravan
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' tmp_ComfigGalravan holds one row per company. Its H columns are declared in the
                ' order H1, H8, H7 down to H2, and the table's column order follows that sequence.
                cmdsqlStr = " CREATE TABLE [dbo].[tmp_ComfigGalravan](" & _
                                      " [ID_Company] [numeric](18, 0) NOT NULL," & vbTab & _
                                      "[H1] [nvarchar](50) NULL," & vbTab & _
                                      "[H8] [nvarchar](50) NULL," & vbTab & _
                                      "[H7] [nvarchar](50) NULL," & vbTab & _
                                      "[H6] [nvarchar](50) NULL," & vbTab & _
                                      "[H5] [nvarchar](50) NULL," & vbTab & _
                                      "[H4] [nvarchar](50) NULL," & vbTab & _
                                      "[H3] [nvarchar](50) NULL," & vbTab & _
                                      "[H2] [nvarchar](50) NULL," & _
                                      " CONSTRAINT [PK_tmp_ComfigGalravan] PRIMARY KEY CLUSTERED " & _
                                      " (" & _
                                      " [ID_Company] ASC" & _
                                      " ) ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            '-------
        End If
        ' Uses the same threshold as the block above, and runs even if every CREATE there failed,
        ' because those failures are swallowed.
        If ckLase_UpdateinDataBase <= 381 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Tmp_SummerCutMove has to exist already for this ALTER to work. If it does not,
                ' the error is caught and rolled back like any other.
                cmdsqlStr = "ALTER TABLE  Tmp_SummerCutMove   Add  Money_   float null"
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
    ''' Uses two thresholds. A database at 379 or lower gets both columns, while one at exactly 380
    ''' gets only ckUploadFile.
    ''' </summary>
    Sub Update2019_4()
        If ckLase_UpdateinDataBase <= 379 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable varchar(200) Note_ column to TAP_TimSheet_LogWork. Existing rows
                ' keep NULL there.
                cmdsqlStr = "ALTER TABLE  TAP_TimSheet_LogWork   Add  Note_   varchar(200) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 380 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ckUploadFile is a nullable bit on TAM_Leave, so existing rows hold NULL rather
                ' than 0 until they are set.
                cmdsqlStr = "ALTER TABLE  TAM_Leave   Add  ckUploadFile  bit   null"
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
    ''' Adds a nullable varchar(100) Note_ column to tmpFandT_Food when the stored level is 378 or
    ''' lower. This is the lowest threshold among the methods shown.
    ''' </summary>
    Sub Update2019_3()
        If ckLase_UpdateinDataBase <= 378 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' If the column already exists, the ALTER fails and the catch rolls back, so
                ' running this again leaves the schema unchanged.
                cmdsqlStr = "ALTER TABLE  tmpFandT_Food   Add  Note_   varchar(100) null"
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
