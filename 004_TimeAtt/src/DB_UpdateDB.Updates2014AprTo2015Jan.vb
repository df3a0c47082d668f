' Applies a series of schema changes and one pair of data updates to a SQL Server database, each
' gated by the version number in Module_Telrovik.ckLase_UpdateinDataBase, so a block runs only
' when that number is at or below the block's threshold. Each statement goes through the shared
' cExecute and cmdsqlStr members: a new connExecute is created, given the SQL text, executed and
' committed, and the Catch calls Rollback. Statements sit in separate Try blocks, so one that
' fails, for example because the column or table already exists, is undone and the rest still run.
' No Catch rethrows, so callers never see a failure. Update2014_04 differs: it adds a column
' without a transaction and then fills it row by row through a DataSet.
Imports System.Data.SqlClient

Partial Public Class DB_UpdateDB




    ''' <summary>
    ''' Covers thresholds 241 to 244 with independent If blocks, not ElseIf, so every block whose
    ''' threshold is reached runs. A database at 242 skips the 241 block and runs the 242, 243 and
    ''' 244 blocks; one at 245 or higher runs nothing.
    ''' </summary>
    Public Sub Update2015_1()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 241 Then
            Try
                ' The same call order is used by each block in this method: new connExecute,
                ' BeginTransaction, set sqlStr, cmdConnection, Transaction, ExecuteNonQuery,
                ' Commit. New blocks copy that order as it stands.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' The composite primary key on PersonID and Y allows one row per person per Y
                ' value, so a second insert for the same pair is rejected. The CREATE fails if the
                ' table already exists.
                cmdsqlStr = "CREATE TABLE  [TMP_IxvibexSummer](" & _
                            "[PersonID] [numeric](18, 0) NOT NULL, " & _
                            " [Y] [int] NOT NULL," & _
                            " [D1] [float] NULL," & _
                            " [D2] [float] NULL," & _
                            " [D3] [float] NULL," & _
                            " CONSTRAINT [PK_TMP_IxvibexSummer] PRIMARY KEY CLUSTERED " & _
                            " ([PersonID] ASC," & _
                            " [Y] ASC" & _
                            " )) ON [PRIMARY] "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()

            Catch ex As Exception
                ' Reached when the CREATE fails, for example on a rerun where the table exists.
                ' The rollback leaves the database unchanged, and execution still moves on to the
                ' two TAP_SUMMER columns below.
                cExecute.Rollback()

            End Try


            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' TmpData1 and TmpData2 are added in separate transactions, so an existing
                ' TmpData1 does not stop TmpData2 from being added.
                cmdsqlStr = "ALTER TABLE  TAP_SUMMER  add TmpData1 varchar(5) null"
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
                cmdsqlStr = "ALTER TABLE  TAP_SUMMER  add TmpData2 varchar(5) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 242 Then
            ' Issues one ALTER per day column, D1 through D31, each in its own transaction. For i
            ' = 7 the text is "ALTER TABLE Tmp_Shift ALTER COLUMN D7 varchar(6) null". A column
            ' that is missing, or that holds a value longer than six characters, fails on its own
            ' and the loop continues.
            For i As Integer = 1 To 31
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  Tmp_Shift  ALTER COLUMN  " & _
                                "D" & CStr(i) & " varchar(6) null " & _
                                " "

                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    ' Swallowing the error here is what lets the loop go on to the next Dn after a
                    ' failure.
                    cExecute.Rollback()

                End Try
            Next

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable column, so existing TAP_DataTime rows get NULL in Shift_ShowWeb.
                cmdsqlStr = "ALTER TABLE  TAP_DataTime  add Shift_ShowWeb varchar(500) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()

            End Try

        End If
        If Module_Telrovik.ckLase_UpdateinDataBase <= 243 Then
            ' Runs eight passes (i = 9 to 16) with three ADDs each, giving 24 float columns: A9 to
            ' A16, B9 to B16 and C9 to C16.
            For i As Integer = 9 To 16
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For i = 9 this yields "ALTER TABLE TAM_PrinenoSP2 ADD A9 [float] NULL".
                    ' Because A, B and C each have their own Try, an existing A9 does not stop B9
                    ' or C9 from being added.
                    cmdsqlStr = "ALTER TABLE  TAM_PrinenoSP2  ADD " & _
                  " A" & CStr(i) & " [float] NULL " & _
                  " "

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
                    cmdsqlStr = "ALTER TABLE  TAM_PrinenoSP2  ADD " & _
                  " B" & CStr(i) & " [float] NULL " & _
                  " "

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
                    cmdsqlStr = "ALTER TABLE  TAM_PrinenoSP2  ADD  " & _
                  " C" & CStr(i) & " [float] NULL " & _
                  " "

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
        ' The 244 block runs four independent statements: it creates TAP_ObmevikTime, changes the
        ' type of two TAM_TimeDay columns, and creates TAM_ConfigRoundInOut.
        If Module_Telrovik.ckLase_UpdateinDataBase <= 244 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_ObmevikTime is an identity column, so inserts must not supply it. PersonID and
                ' the date are nullable and have no uniqueness rule, so one person can have
                ' several rows for the same day.
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_ObmevikTime](" & _
                            "	[ID_ObmevikTime] [numeric](18, 0) IDENTITY(1,1) NOT NULL," & _
                            "	[PersonID] [numeric](18, 0) NULL," & _
                            "	[Date_ObmevikTime] [date] NULL," & _
                            "	[TimeIn] [nvarchar](5) NULL," & _
                            "	[TimeOut] [nvarchar](5) NULL," & _
                            " CONSTRAINT [PK_TAP_ObmevikTime] PRIMARY KEY CLUSTERED " & _
                            " ([ID_ObmevikTime] ASC" & _
                            " ) ) ON [PRIMARY]"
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
                ' Sets Machine_In to varchar(20) and makes it nullable. If existing data cannot be
                ' converted or is longer than 20 characters, the statement fails and only this
                ' change is rolled back.
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  ALTER  COLUMN Machine_In varchar(20) null " & _
                            " "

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
                ' Machine_Out is changed in its own transaction, so it does not depend on whether
                ' the Machine_In change succeeded.
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  ALTER  COLUMN Machine_Out varchar(20) null " & _
                            " "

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
                ' ID_Company is the only key, so the table holds at most one row per company. The
                ' 24 settings columns are declared as numeric with no precision, which SQL Server
                ' treats as numeric(18,0), so fractional values are rounded to whole numbers when
                ' stored.
                cmdsqlStr = " CREATE TABLE [dbo].[TAM_ConfigRoundInOut](" & _
                                            "	[ID_Company] [numeric](30, 0) NOT NULL," & _
                                            "	[IS1] [numeric] NULL," & _
                                            "	[IF1]  [numeric] NULL," & _
                                            "	[IR1]  [numeric] NULL," & _
                                            "	[IS2]  [numeric] NULL," & _
                                            "	[IF2]  [numeric] NULL," & _
                                            "	[IR2]  [numeric] NULL," & _
                                            "	[IS3]  [numeric] NULL," & _
                                            "	[IF3]  [numeric] NULL," & _
                                            "	[IR3]  [numeric] NULL," & _
                                            "	[IS4]  [numeric] NULL," & _
                                            " [IF4]  [numeric] NULL," & _
                                            "	[IR4]  [numeric] NULL," & _
                                            "	[OS1]  [numeric] NULL," & _
                                            "	[OF1]  [numeric] NULL," & _
                                            "	[OR1]  [numeric] NULL," & _
                                            "	[OS2]  [numeric] NULL," & _
                                            "	[OF2]  [numeric] NULL," & _
                                            "	[OR2]  [numeric] NULL," & _
                                            "	[OS3]  [numeric] NULL," & _
                                            "	[OF3]  [numeric] NULL," & _
                                            "	[OR3]  [numeric] NULL," & _
                                            "	[OS4]  [numeric] NULL," & _
                                            "	[OF4]  [numeric] NULL," & _
                                            "	[OR4]  [numeric] NULL," & _
                                            " CONSTRAINT [PK_TAM_ConfigRoundInOut] PRIMARY KEY CLUSTERED " & _
                                            " ( [ID_Company] ASC 	) ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                ' If the table already exists, the CREATE fails and is rolled back here, leaving
                ' the existing table and its rows untouched.
                cExecute.Rollback()

            End Try


        End If

    End Sub
    ''' <summary>
    ''' Does work only when the stored version is 240 or lower; at any higher value it returns
    ''' before opening a connection.
    ''' </summary>
    Public Sub Update2014_12()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 240 Then

        Else
            Exit Sub
        End If

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Updates the label columns Columns_T and Columns_E of ADM_ExcelTAM rows whose
            ' Columns_Excel matches the given key. If no row matches, nothing changes and no error
            ' occurs. Running it again writes the same values, so a rerun is harmless.
            cmdsqlStr = " Update ADM_ExcelTAM  set Columns_T = '1 ไม่หักเงิน' , Columns_E ='Payment' Where  Columns_Excel = 'TAP_LeaveForm.Type_Money'"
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
    ''' Covers thresholds 237, 238 and 239 with independent If blocks. A database at 238 skips the
    ''' table creation and runs the two column additions.
    ''' </summary>
    Public Sub Update2014_11()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 237 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' ID_TimeSheet is the primary key but has no IDENTITY, so every insert must supply
                ' a unique value. The key constraint is unnamed, so SQL Server generates its name.
                ' TSYear, TSMonth and TSPeriod are stored as text of up to four characters, not as
                ' numbers.
                cmdsqlStr = " CREATE TABLE [TAP_TimeSheet_Confirm](" & _
                            " [ID_TimeSheet] [numeric](18, 0) NOT NULL Primary key, " & _
                            " [TSYear] [varchar](4) NULL, " & _
                            " [TSMonth] [varchar](4) NULL," & _
                            " [TSPeriod] [varchar](4) NULL," & _
                            "[PersonID] [numeric](18, 0) NULL," & _
                            " [ApprovePersonID] [numeric](18, 0) NULL," & _
                            " [ApproveDateTime] [datetime] NULL," & _
                            " [Memo] [varchar](600) NULL" & _
                            ") "

                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If
        If Module_Telrovik.ckLase_UpdateinDataBase <= 238 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Confirm_Day is added as nullable text of up to five characters, so existing
                ' TAM_SETUPCompany rows get NULL.
                cmdsqlStr = "ALTER TABLE  TAM_SETUPCompany  add Confirm_Day varchar(5) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

        If Module_Telrovik.ckLase_UpdateinDataBase <= 239 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Year_Leave4 is added as nullable varchar(10). If the column already exists the
                ' statement fails and is rolled back with no other effect.
                cmdsqlStr = "ALTER TABLE  TAP_DataTime  add Year_Leave4 varchar(10) null"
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
    ''' Handles versions 230 and 231. The three tmp_ZenvolorFood columns are added one at a time, so
    ''' one existing column does not stop the others.
    ''' </summary>
    Public Sub Update2014_06()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 230 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' A nullable column, so every existing TAM_Shift row starts with NULL in
                ' CompatrOTBreakToMoney.
                cmdsqlStr = "ALTER TABLE  TAM_Shift  add CompatrOTBreakToMoney varchar(50) null " & _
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 231 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' All three tmp_ZenvolorFood columns are floats and nullable, so existing rows
                ' hold NULL until code writes to them.
                cmdsqlStr = "ALTER TABLE  tmp_ZenvolorFood  add Food_Day  float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  tmp_ZenvolorFood  add Food_OVOT  float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  tmp_ZenvolorFood  add Count_OVOT  float null " & _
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
    End Sub
    ''' <summary>
    ''' Covers thresholds 227, 228 and 229. A database at 227 gets eight new TAM_TimeDay columns,
    ''' the TimeOT change and the TAP_OTNormal column; one at 229 gets only the TAP_OTNormal column.
    ''' </summary>
    Public Sub Update2014_05()
        If Module_Telrovik.ckLase_UpdateinDataBase <= 227 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' tmp_1 to tmp_8 are added in eight separate transactions, written out one by one.
                ' If some columns already exist, those ADDs fail and the missing ones are still
                ' created.
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_1 float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_2 float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_3 float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_4 float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_5 float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_6 float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_7 float null " & _
                           " "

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
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay  add tmp_8 float null " & _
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 228 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Sets TimeOT on TAM_TimeDay_tmp to nullable varchar(25). The change fails and is
                ' rolled back if existing values cannot be converted to that type and length.
                cmdsqlStr = "ALTER TABLE  TAM_TimeDay_tmp  ALTER COLUMN  TimeOT varchar(25) null " & _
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

        If Module_Telrovik.ckLase_UpdateinDataBase <= 229 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable DateTime column, so OT records that already exist have no
                ' approval date recorded.
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  add User_Approve_Date DateTime null " & _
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


    End Sub

    ''' <summary>
    ''' Runs only at threshold 226 or lower. It adds Pwd2 to ADM_User and then fills it, for each
    ''' user that has a password, with the MyCrypt.Encrypt result of that password.
    ''' </summary>
    Public Sub Update2014_04()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 226 Then
            Try
                ' Unlike the other methods, this step uses no BeginTransaction or Commit. If the
                ' ALTER throws, for example because Pwd2 already exists, control jumps straight to
                ' the outer Catch and the row-filling below never runs.
                cExecute = New connExecute("")
                cmdsqlStr = "alter table ADM_User add Pwd2 varchar(250) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()

                Dim cencrypt As New MyCrypt
                Dim DAdm_User As Mydata
                DAdm_User = New Mydata(adoConn, "", "")
                Dim DsAdm_User As New DataSet
                ' The SELECT * runs after the ALTER, so the loaded DataTable includes the new pwd2
                ' column; reading drADM_User("pwd2") depends on that order.
                DAdm_User.GetDataset(DsAdm_User, "SELECT * FROM ADM_User", "DataLoad", False)

                For Each drADM_User As DataRow In DsAdm_User.Tables("DataLoad").Rows
                    ' The per-row Try means one row that throws is left unchanged and the loop
                    ' moves on to the next user.
                    Try
                        ' Concatenating with "" makes a NULL value compare as an empty string.
                        ' Example: pwd "abc" and pwd2 NULL gives pwd2 = Encrypt("abc"); pwd "abc"
                        ' and pwd2 already filled leaves the row as is; pwd NULL is skipped.
                        If drADM_User("pwd") & "" <> "" AndAlso drADM_User("pwd2") & "" = "" Then
                            ' Only pwd2 is assigned; the pwd column in the row is not changed.
                            drADM_User("pwd2") = cencrypt.Encrypt(drADM_User("pwd") & "")
                        End If

                    Catch ex As Exception

                    End Try
                Next drADM_User
                ' Passes the edited "DataLoad" table back through the same Mydata instance that
                ' loaded it. A failure here lands in the empty outer Catch, so nothing is
                ' reported.
                DAdm_User.Update(DsAdm_User, "DataLoad")

            Catch ex As Exception

            End Try
        End If
    End Sub

End Class
