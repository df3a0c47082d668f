' Applies incremental schema and menu changes to a SQL Server database, grouping them into methods
' and guarding each group by comparing the shared value ckLase_UpdateinDataBase against a fixed
' threshold. Every schema step follows the same call order on a fresh connExecute:
' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit. Each step
' sits in its own Try block whose Catch is empty, so a failing statement, such as adding a column
' that already exists, skips only that step's Commit and lets the rest run. Menu and report rows
' are staged in the shared code_ array through add_J and the shared counter j before being handed
' to UpMenu_Program or UpMenu_Report.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Web
Imports TimeAtt.clsClass

Partial Public Class DB_UpdateDB

    Public Sub Update2016_6()
        ' The test is only an upper bound, so a database whose stored value is 270 runs this block
        ' and every later block whose threshold is 270 or more.
        If ckLase_UpdateinDataBase <= 276 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Creates an approval table keyed by an identity column, with one user column and
                ' one memo column for HR and for each of six approval levels.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_ObmevikShift_Approve](	[ID_ObmevikShift] [numeric](18, 0) IDENTITY(1,1) NOT NULL,	[PersonID] [numeric](18, 0) NULL,	[Date_ObmevikShift] [datetime] NULL,	[Old_Shift] [varchar](6) NULL,	[New_Shift] [varchar](6) NULL,	[Memo_Shift] [varchar](200) NULL,	[Status_Del] [bit] NOT NULL,	[Shiftorder] [varchar](4) NULL,	[Approve] [varchar](1) NULL,	[User_Save] [varchar](150) NULL,	[Data_Save] [datetime] NULL,	[CreateBy] [numeric](18, 0) NULL,	[User_Delete] [varchar](150) NULL,	[User_ApproveHR] [varchar](150) NULL,	[User_Approve1] [varchar](150) NULL,	[User_Approve2] [varchar](150) NULL,	[User_Approve3] [varchar](150) NULL,	[User_Approve4] [varchar](150) NULL,	[User_Approve5] [varchar](150) NULL,	[User_Approve6] [varchar](150) NULL,	[User_ApproveHRMemo] [varchar](250) NULL,	[User_Approve1Memo] [varchar](250) NULL,	[User_Approve2Memo] [varchar](250) NULL,	[User_Approve3Memo] [varchar](250) NULL,	[User_Approve4Memo] [varchar](250) NULL,	[User_Approve5Memo] [varchar](250) NULL,	[User_Approve6Memo] [varchar](250) NULL, CONSTRAINT [PK_TAP_ObmevikShift_Approve] PRIMARY KEY CLUSTERED  ( [ID_ObmevikShift] ASC )) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try

        End If
        ' This block both creates TAP_Request_Special and extends it, so a stored value of 277 or
        ' lower runs the create and all column additions together.
        If ckLase_UpdateinDataBase <= 277 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The composite primary key of PersonID, Work_ and S_Date allows one row per
                ' person, work date and start date, and the column additions below depend on this
                ' table existing.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_Request_Special](" & _
                             " [PersonID] [numeric](18, 0) NOT NULL," & _
                             "	[Work_] [datetime] NOT NULL," & _
                             "	[S_Date] [datetime] NOT NULL," & _
                             " 	[E_Date] [datetime] NULL,  [Status] [nchar](1) NULL," & _
                             " CONSTRAINT [PK_TAP_Request_Sp] PRIMARY KEY CLUSTERED " & _
                             " ( [PersonID] ASC,  [Work_] ASC, [S_Date] ASC" & _
                             " ) " & _
                             ") " & _
                             "ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
            ' Kept in its own Try so that a failed CREATE TABLE above does not stop this column
            ' addition.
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

            End Try
            ' Holds the column definitions that are added one at a time to TAP_Request_Special,
            ' and only indexes 0 to 18 are filled and read.
            Dim coll(20) As String

            coll(0) = " [StatusDel] [bit] NULL"
            coll(1) = " [User_Save] [varchar](150) NULL"
            coll(2) = " [Data_Save] [datetime] NULL"
            coll(3) = " [CreateBy] [numeric](18,0) NULL"
            coll(4) = " [User_Delete] [varchar](150) NULL"
            coll(5) = "[User_ApproveHR] [varchar](150) NULL"
            coll(6) = " [User_Approve1] [varchar](150) NULL"
            coll(7) = " [User_Approve2] [varchar](150) NULL"
            coll(8) = " [User_Approve3] [varchar](150) NULL"
            coll(9) = " [User_Approve4] [varchar](150) NULL"
            coll(10) = " [User_Approve5] [varchar](150) NULL"
            coll(11) = " [User_Approve6] [varchar](150) NULL"
            coll(12) = " [User_ApproveHRMemo] [varchar](250) NULL"
            coll(13) = " [User_Approve1Memo] [varchar](250) NULL"
            coll(14) = " [User_Approve2Memo] [varchar](250) NULL"
            coll(15) = " [User_Approve3Memo] [varchar](250) NULL"
            coll(16) = " [User_Approve4Memo] [varchar](250) NULL"
            coll(17) = " [User_Approve5Memo] [varchar](250) NULL"
            coll(18) = " [User_Approve6Memo] [varchar](250) NULL"

            ' Each column gets its own connection and transaction, so if some columns already
            ' exist their ALTER fails alone and the missing ones are still added. For example,
            ' rerunning after index 5 exists still adds index 6.
            For i As Integer = 0 To 18
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = " ALTER TABLE  TAP_Request_Special ADD  " & coll(i)

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception

                End Try
            Next
        End If
    End Sub
    ''' <summary>
    ''' Creates a cost-center request table and registers one program menu entry and six report
    ''' entries, each behind its own threshold.
    ''' </summary>
    Public Sub Update2016_5()
        If ckLase_UpdateinDataBase <= 274 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Uses the same composite key layout as TAP_Request_Special (PersonID, Work_,
                ' S_Date), and adds note, saving-user and CMID columns.
                cmdsqlStr = " CREATE TABLE  [TAP_Request_CostCenter](" & _
                            "	[PersonID] [numeric](18, 0) NOT NULL," & _
                            "	[Work_] [datetime] NOT NULL," & _
                            "	[S_Date] [datetime] NOT NULL," & _
                            "	[E_Date] [datetime] NULL," & _
                            "	[Note_] [nvarchar](250) NULL," & _
                            "	[PersonID_Save] [numeric](18, 0) NULL," & _
                            "	[UserSave] [nvarchar](200) NULL," & _
                            "	[CMID] [numeric](18, 0) NULL," & _
                            " CONSTRAINT [PK_TAP_Request_CostCenter] PRIMARY KEY CLUSTERED (" & _
                            "[PersonID] ASC," & _
                            " [Work_] ASC," & _
                            "[S_Date] ASC" & _
                            " )) ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
        If ckLase_UpdateinDataBase <= 276 Then

            ' j must be reset before each batch because add_J increments it before returning, so
            ' the first entry lands in code_(1) rather than code_(0).
            j = 0
            ' Entries are comma-separated strings in the form code, TA, label. After this line j
            ' is 1, which is the count passed to UpMenu_Program.
            code_(add_J()) = "1211,TA,เปลี่ยนบริษัทการทำงาน"
            UpMenu_Program(CInt(j))

            ' Resetting j here starts the report batch at code_(1) again, overwriting the program
            ' entry, which UpMenu_Program has already consumed.
            j = 0
            code_(add_J()) = "4001,TA,รายงานพนักงานที่ไม่จ่ายวันหยุดประจำปี"
            code_(add_J()) = "2111,TA,ตารางเวรจัดกลุ่มตามตำแหน่ง"
            code_(add_J()) = "1571,TA,รายงานแยกตามพนักงาน แบบที่ 11"
            code_(add_J()) = "1572,TA,รายงานแยกตามพนักงาน แบบที่ 12"
            code_(add_J()) = "1573,TA,รายงานแยกตามพนักงาน แบบที่ 13"
            code_(add_J()) = "1574,TA,รายงานจำนวนพนักงานแยกตามสายรถ"

            ' Six add_J calls leave j at 6, so UpMenu_Report receives entries code_(1) through
            ' code_(6).
            UpMenu_Report(CInt(j))

        End If
    End Sub
    Public Sub Update2016_4()
        If ckLase_UpdateinDataBase <= 272 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Changes the type of N1 in place to varchar(250) rather than adding a column, so
                ' existing rows keep their values unless they cannot convert.
                cmdsqlStr = "  ALTER TABLE  Tmp_Report  ALTER COLUMN  N1 varchar(250) null "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
    End Sub
    Public Sub Update2016_3()

        If ckLase_UpdateinDataBase <= 268 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Both additions in this block are nullable bits, so existing rows get NULL and no
                ' default is needed.
                cmdsqlStr = "  ALTER TABLE  TAM_ConfigProgramTime  add Type_ETiger_for_Hotel  bit null"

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
                cmdsqlStr = "  ALTER TABLE  TAP_Config_servicLeave  add DecServiceProrate  bit null"

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
        If ckLase_UpdateinDataBase <= 269 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Resizes Remark to varchar(2000) with ALTER COLUMN, and a rerun simply restates
                ' the same definition.
                cmdsqlStr = "ALTER TABLE  TAM_LeaveRemark  ALTER COLUMN  Remark varchar(2000) null "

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
                cmdsqlStr = "ALTER TABLE  TAM_Leave_SetTime  ALTER COLUMN  Note_ varchar(250) null "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
        If ckLase_UpdateinDataBase <= 270 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable ck_Security flag to TAP_DataTime for stored values of 270 or
                ' lower.
                cmdsqlStr = "ALTER TABLE  TAP_DataTime ADD ck_Security bit null "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If

    End Sub
    Public Sub Update2016_2()

        If ckLase_UpdateinDataBase <= 267 Then
        End If
    End Sub
    ''' <summary>
    ''' Increments the shared counter j and returns the new value, giving the next free index in
    ''' code_ and, after the last call, the number of entries staged.
    ''' </summary>
    Function add_J() As Integer
        j = j + 1
        Return CInt(j)
    End Function
    Public Sub Update2016_1()

        ' All five steps in this block share threshold 264, and each sits in its own Try, so one
        ' failure does not block the others.
        If ckLase_UpdateinDataBase <= 264 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The same two float columns, Contribution and NigthShift, are added to both
                ' TAP_TimSheet_LogWorkOT and TMP_SEECalToPayroll, keeping the two tables in step.
                cmdsqlStr = "  ALTER TABLE  TAP_TimSheet_LogWorkOT  add Contribution   float null"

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
                cmdsqlStr = "  ALTER TABLE  TAP_TimSheet_LogWorkOT  add NigthShift   float null"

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
                cmdsqlStr = "  ALTER TABLE  TMP_SEECalToPayroll  add Contribution   float null"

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
                cmdsqlStr = "  ALTER TABLE  TMP_SEECalToPayroll  add NigthShift   float null"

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
                ' Creates a scalar function that reads the leading digits of a string as a float.
                ' For '12abc', PATINDEX finds the first non-digit in '12abcx' at 3, LEFT keeps 2
                ' characters, and the result is 12. For '345', the appended 'x' puts the match at
                ' 4, giving 345. A NULL input makes every step NULL, and COALESCE turns that into
                ' 0.
                cmdsqlStr = "CREATE FUNCTION  [dbo].[val]" & _
"(" & _
"@p varchar(100)" & _
")" & _
"RETURNS float" & _
" AS " & _
" BEGIN " & _
 " return " & _
" coalesce(CAST(LEFT(@p," & _
" Patindex('%[^0-9]%', @p + 'x') - 1) AS float),0)    " & _
" End"

                ' CREATE FUNCTION fails if val already exists, and the empty Catch then leaves the
                ' existing definition unchanged.
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
        ' Adds a nullable nvarchar(500) column to TAM_ConfigProgramTime, the same table that
        ' Update2016_3 extends at threshold 268.
        If ckLase_UpdateinDataBase <= 265 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "  ALTER TABLE  TAM_ConfigProgramTime  add HttpProcess_Onweb   nvarchar(500) null"
                'เก็บที่ตั้ง httpAPI สำหรับ Process on web

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
        If ckLase_UpdateinDataBase <= 266 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' S1, S2 and S3 are added in three separate transactions, so an existing S1 does
                ' not prevent S2 and S3 from being created.
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add S1  float null "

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
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add S2  float null "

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
                cmdsqlStr = "ALTER TABLE  TAP_WorkPigeon  add S3  float null "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If
    End Sub

End Class
