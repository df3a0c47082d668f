' Applies schema and menu changes to SQL Server databases in steps gated by
' ckLase_UpdateinDataBase: each block runs only when that value is at or below its threshold, so a
' lower value replays more blocks. Every statement follows one sequence on a fresh connExecute
' held in the shared cExecute field: BeginTransaction, set sqlStr, cmdConnection, Transaction,
' ExecuteNonQuery, then Commit, with Rollback in the Catch. Exceptions are swallowed, so a
' statement that fails, for example because the table or column already exists, does not stop
' later steps. Most steps use connExecute(""), while AddTable_MicrosoftDataBase builds an explicit
' connection string for the MicrosoftDataBase database.
Imports System.Data.SqlClient
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds two gated groups: with a stored value of 276 or below both run, with 277 only the
    ''' second runs, and from 278 upward the method does nothing.
    ''' </summary>
    Sub Update2016_6()
        ' add TAP_ObmevikShift_Approve

        If ckLase_UpdateinDataBase <= 276 Then
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_ObmevikShift is an identity key, so rows are numbered by the server; apart
                ' from the key, Status_Del is the only NOT NULL column, so every insert must
                ' supply it. Approval is tracked as one user column and one memo column for HR and
                ' for each of levels 1 to 6.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_ObmevikShift_Approve](" & _
                    "	[ID_ObmevikShift] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                    "	[PersonID] [numeric](18, 0) NULL," & _
                    "	[Date_ObmevikShift] [datetime] NULL," & _
                    "	[Old_Shift] [varchar](6) NULL," & _
                    "	[New_Shift] [varchar](6) NULL," & _
                    "	[Memo_Shift] [varchar](200) NULL," & _
                    "	[Status_Del] [bit] NOT NULL," & _
                    "	[Shiftorder] [varchar](4) NULL," & _
                    "	[Approve] [varchar](1) NULL," & _
                    "	[User_Save] [varchar](150) NULL," & _
                    "	[Data_Save] [datetime] NULL," & _
                    "	[CreateBy] [numeric](18, 0) NULL," & _
                    "	[User_Delete] [varchar](150) NULL," & _
                    "	[User_ApproveHR] [varchar](150) NULL," & _
                    "	[User_Approve1] [varchar](150) NULL," & _
                    "	[User_Approve2] [varchar](150) NULL," & _
                    "	[User_Approve3] [varchar](150) NULL," & _
                     "	[User_Approve4] [varchar](150) NULL," & _
                      "	[User_Approve5] [varchar](150) NULL," & _
                       "	[User_Approve6] [varchar](150) NULL," & _
                    "	[User_ApproveHRMemo] [varchar](250) NULL," & _
                    "	[User_Approve1Memo] [varchar](250) NULL," & _
                    "	[User_Approve2Memo] [varchar](250) NULL," & _
                    "	[User_Approve3Memo] [varchar](250) NULL," & _
                     "	[User_Approve4Memo] [varchar](250) NULL," & _
                     "	[User_Approve5Memo] [varchar](250) NULL," & _
                     "	[User_Approve6Memo] [varchar](250) NULL," & _
                    " CONSTRAINT [PK_TAP_ObmevikShift_Approve] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "[ID_ObmevikShift] ASC " & _
                    ")) ON [PRIMARY]"

                ' The same call order is used for every statement in this file; keep it when
                ' adding a step.
                cExecute.sqlStr = cmdsqlStr

                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                ' Rollback undoes only this statement's transaction; control then falls through to
                ' the next gated block.
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 277 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The key is PersonID, Work_ and S_Date together, so one person can hold several
                ' rows for the same Work_ value only when their S_Date values differ.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_Request_Special](" & _
                            " [PersonID] [numeric](18, 0) NOT NULL," & _
                    "	[Work_] [datetime] NOT NULL," & _
                    "	[S_Date] [datetime] NOT NULL, " & _
                    "	[E_Date] [datetime] NULL, " & _
                    " [Status] [nchar](1) NULL," & _
                    " CONSTRAINT [PK_TAP_Request_Sp] PRIMARY KEY CLUSTERED  " & _
                    "(" & _
                    " [PersonID] ASC, " & _
                    " [Work_] ASC," & _
                    " [S_Date] ASC " & _
                    ") ) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                cExecute.Rollback()
            End Try
            ' Runs in its own transaction, so it is still attempted when the CREATE above failed
            ' because TAP_Request_Special already exists.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE  TAM_SETUPCompany ADD  tmpEMailAuto varchar(5000) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                cExecute.Rollback()
            End Try
            ' s(1) to s(18) repeat the audit and approval column definitions of
            ' TAP_ObmevikShift_Approve, so both tables carry the same approval fields. s(0) is
            ' added as NULL; SQL Server rejects adding a NOT NULL column without a default to a
            ' table that already has rows.
            Dim s(20) As String
            s(0) = " [StatusDel] [bit] NULL"
            s(1) = " [User_Save] [varchar](150) NULL"
            s(2) = " [Data_Save] [datetime] NULL"
            s(3) = " [CreateBy] [numeric](18,0) NULL"
            s(4) = " [User_Delete] [varchar](150) NULL"
            s(5) = "[User_ApproveHR] [varchar](150) NULL"
            s(6) = " [User_Approve1] [varchar](150) NULL"
            s(7) = " [User_Approve2] [varchar](150) NULL"
            s(8) = " [User_Approve3] [varchar](150) NULL"
            s(9) = " [User_Approve4] [varchar](150) NULL"
            s(10) = " [User_Approve5] [varchar](150) NULL"
            s(11) = " [User_Approve6] [varchar](150) NULL"
            s(12) = " [User_ApproveHRMemo] [varchar](250) NULL"
            s(13) = " [User_Approve1Memo] [varchar](250) NULL"
            s(14) = " [User_Approve2Memo] [varchar](250) NULL"
            s(15) = " [User_Approve3Memo] [varchar](250) NULL"
            s(16) = " [User_Approve4Memo] [varchar](250) NULL"
            s(17) = " [User_Approve5Memo] [varchar](250) NULL"
            s(18) = " [User_Approve6Memo] [varchar](250) NULL"
            ' One transaction per column: a column that already exists fails only its own ALTER
            ' and the rest are still added. The bound 18 matches the last assigned entry of s.
            For sk As Integer = 0 To 18
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' Each definition is appended directly after ADD, so every entry must be a
                    ' complete column definition: name, type and nullability.
                    cmdsqlStr = " ALTER TABLE  TAP_Request_Special ADD  " & s(sk)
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

    End Sub
    Sub Update2016_5()
        If ckLase_UpdateinDataBase <= 274 Then
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Uses the same composite key shape as TAP_Request_Special (PersonID, Work_,
                ' S_Date); CMID and the fields recording who saved the row are nullable.
                cmdsqlStr = " CREATE TABLE  [TAP_Request_CostCenter]" & _
                "(" & _
                    "	[PersonID] [numeric](18, 0) NOT NULL," & _
                    "	[Work_] [datetime] NOT NULL," & _
                    "	[S_Date] [datetime] NOT NULL," & _
                    "	[E_Date] [datetime] NULL," & _
                    "	[Note_] [nvarchar](250) NULL," & _
                    "	[PersonID_Save] [numeric](18, 0) NULL," & _
                    "	[UserSave] [nvarchar](200) NULL," & _
                    "	[CMID] [numeric](18, 0) NULL," & _
                    " CONSTRAINT [PK_TAP_Request_CostCenter] PRIMARY KEY CLUSTERED " & _
                    "(" & _
                    "[PersonID] ASC," & _
                    " [Work_] ASC," & _
                    "[S_Date] ASC " & _
                    ")) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

                cExecute.Rollback()
            End Try
        End If
        ' A stored value of 275 or 276 skips the table creation above but still registers these
        ' menu entries.
        If ckLase_UpdateinDataBase <= 276 Then
            ' j is reset to 0 before each batch; entries are written through code_(add_J), and the
            ' batch is then handed to UpMenu_Program or UpMenu_Report with CInt(j).
            j = 0
            ' Each entry is one comma-separated string: a numeric menu code, the TA tag, then the
            ' caption shown to users.
            code_(add_J) = "1211,TA,เปลี่ยนบริษัทการทำงาน"
            UpMenu_Program(CInt(j))
            ' Second batch: six report entries, codes 4001, 2111 and 1571 to 1574, registered
            ' together through UpMenu_Report.
            j = 0
            code_(add_J) = "4001,TA,รายงานพนักงานที่ไม่จ่ายวันหยุดประจำปี"
            code_(add_J) = "2111,TA,ตารางเวรจัดกลุ่มตามตำแหน่ง"
            code_(add_J) = "1571,TA,รายงานแยกตามพนักงาน แบบที่ 11"
            code_(add_J) = "1572,TA,รายงานแยกตามพนักงาน แบบที่ 12"

            code_(add_J) = "1573,TA,รายงานแยกตามพนักงาน แบบที่ 13"
            code_(add_J) = "1574,TA,รายงานจำนวนพนักงานแยกตามสายรถ"

            UpMenu_Report(CInt(j))

        End If

    End Sub

    Sub Update2016_4()
        If ckLase_UpdateinDataBase <= 272 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Changes the declared size of the existing column N1 to 250 characters instead of
                ' adding a new column.
                cmdsqlStr = "  ALTER TABLE  Tmp_Report  ALTER COLUMN  N1 varchar(250) null "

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

    Sub Update2016_3()
        ' Values 268 and below also pass the 269 and 270 gates further down, so a database at 268
        ' receives all five changes in this method.
        If ckLase_UpdateinDataBase <= 268 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "  ALTER TABLE  TAM_ConfigProgramTime  add Type_ETiger_for_Hotel  bit null"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            ' Kept in a separate Try from the TAM_ConfigProgramTime change, so a failure on one
            ' table leaves the other column added.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "  ALTER TABLE  TAP_Config_servicLeave  add DecServiceProrate  bit null"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        '     TAM_LeaveRemark
        If ckLase_UpdateinDataBase <= 269 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Each resize runs in its own transaction; if one fails, the other is still
                ' applied.
                cmdsqlStr = "ALTER TABLE  TAM_LeaveRemark  ALTER COLUMN  Remark varchar(2000) null "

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
                cmdsqlStr = "ALTER TABLE  TAM_Leave_SetTime  ALTER COLUMN  Note_ varchar(250) null "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' Adds the nullable bit column ck_Security to TAP_DataTime; existing rows get NULL for it.
        If ckLase_UpdateinDataBase <= 270 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  TAP_DataTime ADD ck_Security bit null "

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
    Sub Update2016_2()
        If ckLase_UpdateinDataBase <= 267 Then


        End If


    End Sub

    ''' <summary>
    ''' Works on the MicrosoftDataBase database on server TSVName with credentials TUID and TPW,
    ''' instead of the connExecute("") used by the other methods.
    ''' </summary>
    Sub AddTable_MicrosoftDataBase()


        If ckLase_UpdateinDataBase <= 264 Then
            ' Constructed before the Try, so an error while building it is not caught here, and
            ' the Rollback in the Catch always acts on this instance.
            cExecute = New connExecute("server=" & TSVName & ";database= MicrosoftDataBase;uid=" & TUID & ";pwd=" & TPW)
            Try
                ' The CREATE TABLE and the three DEFAULT constraints share this one
                ' BeginTransaction and the single Commit below, so a failure in any of the four
                ' statements skips the Commit and reaches the one Rollback.
                cExecute.BeginTransaction()
                ' The key is Time_ plus userID; ID_User, TS and TE are also NOT NULL, so inserts
                ' must supply them. Wh_ is a text column, which is why the statement ends with
                ' TEXTIMAGE_ON.
                cmdsqlStr = "  CREATE TABLE [dbo].[TAM_ProcessLog]( " & _
  " [Time_] [datetime] NOT NULL," & _
  " [userID] [nvarchar](50) NOT NULL, " & _
  "[Time_EndProcess] [datetime]  NULL,  " & _
  " [ID_User] [nvarchar](50) NOT NULL," & _
  "  [Type_Process] [nvarchar](2) NULL," & _
" 	[CompanyID] [numeric](18, 0) NULL," & _
  " [ProcessPercent] [float] NULL," & _
  "	[Wh_] [text] NULL," & _
  "	[Status_] [bit] NULL   " & _
   ",[TS] [datetime] NOT NULL   " & _
   ",[TE] [datetime] NOT NULL  " & _
 ", CONSTRAINT [PK_TAM_ProcessLog] PRIMARY KEY CLUSTERED " & _
" (" & _
	"[Time_] ASC," & _
	"[userID] ASC" & _
")) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                ' With getdate() as the default, inserts may omit Time_ even though it is part of
                ' the key; two inserts for the same userID that receive the same datetime value
                ' would then collide on the key.
                cmdsqlStr = "  ALTER TABLE [dbo].[TAM_ProcessLog] " & _
                "ADD  CONSTRAINT [DF_TAM_ProcessLog_Time_]  " & _
                "DEFAULT (getdate()) FOR [Time_] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                ' ProcessPercent and Status_ default to 0, so a new log row starts at zero
                ' progress with Status_ false unless the insert sets them.
                cmdsqlStr = "ALTER TABLE [dbo].[TAM_ProcessLog] " & _
                "ADD  CONSTRAINT [DF_TAM_ProcessLog_ProcessPercent]  " & _
                "DEFAULT ((0)) FOR [ProcessPercent]" & _
                "   "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cmdsqlStr = " ALTER TABLE [dbo].[TAM_ProcessLog] " & _
                "ADD  CONSTRAINT [DF_TAM_ProcessLog_Status_]  " & _
                "DEFAULT ((0)) FOR [Status_] " & _
                " "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        ' A stored value of 264 or below runs both blocks here. These five columns are each added
        ' in their own transaction on a fresh connExecute, so a column that is already present
        ' fails alone.
        If ckLase_UpdateinDataBase <= 277 Then
            Try
                cExecute = New connExecute("server=" & TSVName & ";database= MicrosoftDataBase;uid=" & TUID & ";pwd=" & TPW)
                cExecute.BeginTransaction()
                ' Memo_ is ntext, so it holds Unicode text of unbounded length, unlike the other
                ' columns added below.
                cmdsqlStr = " ALTER TABLE [TAM_ProcessLog] ADD Memo_ Ntext null  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("server=" & TSVName & ";database= MicrosoftDataBase;uid=" & TUID & ";pwd=" & TPW)
                cExecute.BeginTransaction()
                ' Year_, Month_ and Period_ are stored as nvarchar (10, 5 and 10 characters)
                ' rather than as numbers, so callers write and compare them as text.
                cmdsqlStr = " ALTER TABLE [TAM_ProcessLog] ADD Year_   nvarchar(10)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("server=" & TSVName & ";database= MicrosoftDataBase;uid=" & TUID & ";pwd=" & TPW)
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE [TAM_ProcessLog] ADD Month_   nvarchar(5)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("server=" & TSVName & ";database= MicrosoftDataBase;uid=" & TUID & ";pwd=" & TPW)
                cExecute.BeginTransaction()
                cmdsqlStr = " ALTER TABLE [TAM_ProcessLog] ADD Period_   nvarchar(10)  Null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("server=" & TSVName & ";database= MicrosoftDataBase;uid=" & TUID & ";pwd=" & TPW)
                cExecute.BeginTransaction()
                ' TypeProcess is a separate column from the existing Type_Process, which is
                ' nvarchar(2); this one allows up to 10 characters.
                cmdsqlStr = " ALTER TABLE [TAM_ProcessLog] ADD TypeProcess   nvarchar(10)  Null "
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
