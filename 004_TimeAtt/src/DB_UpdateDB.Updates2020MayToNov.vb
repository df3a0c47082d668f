' Applies step-by-step SQL Server schema changes, adding columns, widening or renaming columns and
' creating tables. Each public Update2020_ method compares the shared field
' ckLase_UpdateinDataBase with fixed thresholds from 401 to 412, and runs the statements of every
' threshold the value is at or below. Every statement runs through the same call sequence on a new
' connExecute held in the shared cExecute field, with its text in the shared cmdsqlStr field. Each
' statement sits in its own Try with an empty Catch, so one failing statement is skipped and the
' rest still run. Some steps also depend on LoginTime.TypeProcess.
Imports System.Data.SqlClient

Partial Public Class DB_UpdateDB

    ''' <summary>
    ''' Runs the 410, 411 and 412 steps. The checks are independent Ifs, not ElseIf, so a low value
    ''' runs several blocks in order. With ckLase_UpdateinDataBase = 409, all three blocks run. With
    ''' 411, the 410 block is skipped and 411 and 412 run. With 413, nothing runs.
    ''' </summary>
    Public Sub Update2020_11()

        ' The comparison is <=, so a value exactly equal to the threshold still applies this step.
        If ckLase_UpdateinDataBase <= 410 Then
            Try
                ' Every step builds a fresh connExecute and calls BeginTransaction, sets sqlStr,
                ' then calls cmdConnection, Transaction, ExecuteNonQuery and Commit in that order.
                ' New steps should keep the same sequence. If any call throws, control jumps to
                ' the Catch, so Commit is not reached and nothing else is called on that object.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' SQL Server rejects ADD for a column that already exists. On a rerun, the
                ' exception is caught by the empty Catch and the method moves on.
                cmdsqlStr = "ALTER TABLE  TAM_ConfigProgramTime  Add KeyCodeUser [nvarchar](250) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
            End Try

        End If
        If ckLase_UpdateinDataBase <= 411 Then
            ' The whole 411 block is for Payroll installations only. Other installation types
            ' never get these PNM_Cmb4 columns or TAP_ConfigServiceBrilanix from this method.
            If LoginTime.TypeProcess = typeProcess.Payroll Then
                ' The four PNM_Cmb4 columns are added in separate Try blocks, so an error on one
                ' column does not stop the others from being attempted.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add Budget [float] NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex2 As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add Budget_percentage [float] NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex2 As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add percentageGroup1 [float] NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex2 As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  PNM_Cmb4  Add percentageGroup2 [float] NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex2 As Exception
                End Try
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The fragments are joined with no separator. The leading and trailing spaces
                    ' inside each literal are what keep keywords and names apart in the final SQL
                    ' text.
                    cmdsqlStr = " CREATE TABLE [TAP_ConfigServiceBrilanix](" & _
                          "[Id_Company] [numeric](18, 0) NOT NULL," & _
                    " [CMID] [numeric](18, 0) NOT NULL," & _
                    "[Y_] [int] NOT NULL," & _
                    "[M_] [int] NOT NULL," & _
                    "[Sales] [float] NULL," & _
                    "[Sales_Per] [float] NULL," & _
                    "[CommissionsGroup1] [float] NULL," & _
                    "[CommissionsGroup2] [float] NULL," & _
                    " Budget [float] NULL," & _
                     " Budget_percentage [float] NULL," & _
                     " percentageGroup1 [float] NULL," & _
                    "percentageGroup2 [float] NULL " & _
                     " ,Budget_total [float] NULL  " & _
                      " CONSTRAINT [PK_TAP_ConfigServiceBrilanix] PRIMARY KEY CLUSTERED " & _
                    " (" & _
                        "[Id_Company] ASC," & _
                        "[CMID] ASC," & _
                        "[Y_] ASC," & _
                        "[M_] ASC" & _
                    ") " & _
                       " ) ON [PRIMARY] "

                    ' These calls run the CREATE TABLE text just built, using the same sequence as
                    ' the ALTER steps.
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()


                Catch ex As Exception
                End Try
            End If
        End If

        ' This step is not limited to any installation type, unlike the 411 block above.
        If ckLase_UpdateinDataBase <= 412 Then
            ' The loop adds one single-character column per value of i, named H1 through H31. For
            ' example, i = 5 produces "ALTER TABLE Tmp_ReportSTI Add H5 [nvarchar](1) NULL".
            For i As Integer = 1 To 31
                ' The Try is inside the loop, so a column that already exists (for example H7)
                ' fails alone and H8 onward are still attempted.
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE Tmp_ReportSTI Add H" & i & " [nvarchar](1) NULL"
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
    ''' Runs the 407, 408 and 409 steps. As in the other methods, each threshold is tested
    ''' separately and in increasing order.
    ''' </summary>
    Public Sub Update2020_9()


        If ckLase_UpdateinDataBase <= 407 Then
            ' Adds CM1 through CM6 to tmp_PayrollSTO. That table is created by the 406 step of
            ' Update2020_8. If the table does not exist, each ALTER fails and is ignored.
            For i As Integer = 1 To 6
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' The loop index is concatenated into the column name. For example, i = 3
                    ' yields "ALTER TABLE tmp_PayrollSTO Add CM3 [nvarchar](250) NULL".
                    cmdsqlStr = "ALTER TABLE tmp_PayrollSTO Add CM" & i & " [nvarchar](250) NULL"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                End Try
            Next

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The IF NOT EXISTS test on sysobjects with xtype 'U' skips creation when a user
                ' table of that name is already present. This lets the statement run again without
                ' raising an error, unlike the bare CREATE TABLE statements elsewhere in this
                ' class.
                cmdsqlStr = "IF NOT EXISTS (SELECT * FROM sysobjects where name='tap_afterprocess_fn' and xtype='U') " & _
                " create table dbo.TAP_AfterProcess_FN(PersonID [numeric](18, 0)  not null," & _
                "Pay_Year int not null," & _
                "Pay_Month tinyint not null," & _
                "ConfirmDate datetime not null," & _
                "Approve varchar(10) null," & _
                "ApproveDate datetime null," & _
                "ApproveBy [numeric](18, 0) null,  CONSTRAINT [PK_TAP_AfterProcess_FN] PRIMARY KEY CLUSTERED " & _
                "(" & _
                vbTab & "PersonID ASC,Pay_Year ASC ,Pay_Month ASC))"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
            End Try
        End If

        ' This column is added for every installation type. The 409 change below runs only for
        ' Velvadex.
        If ckLase_UpdateinDataBase <= 408 Then
            ' Same call sequence as the other steps. A column that already exists on TAM_TimeDay
            ' makes the ADD fail, and the failure is swallowed.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE TAM_TimeDay Add ShiftCodeType [nvarchar](1) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
            End Try
        End If

        ' Both conditions must hold. An installation of another type that passes 409 never
        ' receives this column change from this method, even if it later switches type.
        If ckLase_UpdateinDataBase <= 409 Then
            If LoginTime.TypeProcess = typeProcess.Velvadex Then
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' ALTER COLUMN changes the type of the existing Unfinish_Work column and keeps
                    ' it nullable. SQL Server raises an error if existing values cannot be
                    ' converted, and that error is caught here.
                    cmdsqlStr = "ALTER TABLE  TAM_TimeDay  ALTER COLUMN  Unfinish_Work  varchar(100) null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the 405 and 406 steps. The 406 step creates tmp_PayrollSTO, which the 407 step in
    ''' Update2020_9 extends.
    ''' </summary>
    Public Sub Update2020_8()

        If ckLase_UpdateinDataBase <= 405 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds a nullable column, so existing TAM_SETUPCompany rows keep working and read
                ' NULL for Url_Mobile.
                cmdsqlStr = "ALTER TABLE TAM_SETUPCompany Add Url_Mobile varchar(400) Null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
            End Try
        End If
        If ckLase_UpdateinDataBase <= 406 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The CREATE TABLE text is written as an XML literal so it can span many lines
                ' without string concatenation. Only the text content inside the x element is used
                ' later. Newlines and indentation stay in the text, and SQL Server treats them as
                ' ordinary whitespace.
                Dim xcreateTable As XElement = <x>
                                CREATE TABLE [dbo].[tmp_PayrollSTO](
                                    [ID_tmp] [numeric](18, 0) IDENTITY(1,1) NOT NULL,
                                    [ID_Company] [numeric](18, 0) NOT NULL,
                                    [PersonID] [numeric](18, 0) NOT NULL,
                                    [Y_] [int] NOT NULL,
                                    [M_] [int] NOT NULL,
                                    [P_] [int] NOT NULL,
                                    [TAM_GroupProduct1ID] [numeric](18, 0) NULL,
                                    [Project_Code] [nvarchar](50) NULL,
                                    [Work_Project] [nvarchar](250) NULL,
                                    [PersonCode] [nvarchar](50) NULL,
                                    [Name_Surname] [nvarchar](200) NULL,
                                    [TypeWork] [nvarchar](50) NULL,
                                    [Working_Hour] [float] NULL,
                                    [Working_HourTotal] [float] NULL,
                                    [Working_HourPer] [float] NULL,
                                    [OT1] [float] NULL,
                                    [OT2] [float] NULL,
                                    [OT3] [float] NULL,
                                    [OT4] [float] NULL,
                                    [OT5] [float] NULL,
                                    [OT1_Total] [float] NULL,
                                    [OT2_Total] [float] NULL,
                                    [OT3_Total] [float] NULL,
                                    [OT4_Total] [float] NULL,
                                    [OT5_Total] [float] NULL,
                                    [OT1_HourPer] [float] NULL,
                                    [OT2_HourPer] [float] NULL,
                                    [OT3_HourPer] [float] NULL,
                                    [OT4_HourPer] [float] NULL,
                                    [OT5_HourPer] [float] NULL,
                                    [A2] [float] NULL,
                                    [A3] [float] NULL,
                                    [A4] [float] NULL,
                                    [A5] [float] NULL,
                                    [A6] [float] NULL,
                                    [TotalOT] [float] NULL,
                                    [Col_In20] [float] NULL,
                                    [Col_In19] [float] NULL,
                                    [Col_In18] [float] NULL,
                                    [Col_In17] [float] NULL,
                                    [Col_In16] [float] NULL,
                                    [Col_In15] [float] NULL,
                                    [Col_In14] [float] NULL,
                                    [Col_In13] [float] NULL,
                                    [Col_In12] [float] NULL,
                                    [Col_In11] [float] NULL,
                                    [Col_In10] [float] NULL,
                                    [Col_In9] [float] NULL,
                                    [Col_In8] [float] NULL,
                                    [Col_In7] [float] NULL,
                                    [Col_In6] [float] NULL,
                                    [Col_In5] [float] NULL,
                                    [Col_In4] [float] NULL,
                                    [Col_In3] [float] NULL,
                                    [Col_In2] [float] NULL,
                                    [Col_In1] [float] NULL,
                                    [Col_De20] [float] NULL,
                                    [Col_De19] [float] NULL,
                                    [Col_De18] [float] NULL,
                                    [Col_De17] [float] NULL,
                                    [Col_De16] [float] NULL,
                                    [Col_De15] [float] NULL,
                                    [Col_De14] [float] NULL,
                                    [Col_De13] [float] NULL,
                                    [Col_De12] [float] NULL,
                                    [Col_De11] [float] NULL,
                                    [Col_De10] [float] NULL,
                                    [Col_De9] [float] NULL,
                                    [Col_De8] [float] NULL,
                                    [Col_De7] [float] NULL,
                                    [Col_De6] [float] NULL,
                                    [Col_De5] [float] NULL,
                                    [Col_De4] [float] NULL,
                                    [Col_De3] [float] NULL,
                                    [Col_De2] [float] NULL,
                                    [Col_De1] [float] NULL,
                                    [A0] [float] NULL,
                                 CONSTRAINT [PK_tmp_PayrollSTO_1] PRIMARY KEY CLUSTERED 
                                (
                                    [ID_tmp] ASC
                                ) 
                                ) ON [PRIMARY]
                            </x>




                ' Value returns the concatenated text of the literal, which is the bare SQL
                ' without the surrounding x tags.
                cmdsqlStr = xcreateTable.Value.ToString
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
            End Try

            ' This Try is separate from the CREATE above. If the table already existed and the
            ' CREATE failed, the Position column is still attempted, so an older tmp_PayrollSTO
            ' also gets it.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE tmp_PayrollSTO Add Position [nvarchar](250) NULL"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception

            End Try
        End If


    End Sub

    ''' <summary>
    ''' Runs only the 404 step.
    ''' </summary>
    Public Sub Update2020_7()

        If ckLase_UpdateinDataBase <= 404 Then

            ' Adds B1 through B4 to tmpConfigSTI. For example, I = 2 yields "Alter table
            ' tmpConfigSTI   add B2 varchar(250) null ". Each column has its own Try, so one
            ' existing column does not block the rest.
            For I As Integer = 1 To 4
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "Alter table tmpConfigSTI   add B" & I & " varchar(250) null "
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
    ''' Runs only the 403 step, for TAP_TimeinoutTemp. Update2020_5 has its own 403 step for a
    ''' different table.
    ''' </summary>
    Public Sub Update2020_6()
        If ckLase_UpdateinDataBase <= 403 Then

            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Changes MachineNo to varchar(50). SQL Server rejects the change if existing data
                ' cannot be converted or would be truncated, and that failure is swallowed here.
                cmdsqlStr = "Alter table TAP_TimeinoutTemp alter column  MachineNo  varchar(50)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs the 401, 402 and 403 steps. Within each threshold, every statement has its own Try, so
    ''' all of them are attempted regardless of earlier failures.
    ''' </summary>
    Public Sub Update2020_5()

        If ckLase_UpdateinDataBase <= 401 Then
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The 401 step adds the same nullable Memo_ varchar(250) column to three tables:
                ' TAP_OTNormal, TAP_TimeInOut and TAP_TimeInOut_Approve.
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  add Memo_ varchar(250) null "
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
                cmdsqlStr = "ALTER TABLE  TAP_TimeInOut  add Memo_ varchar(250) null "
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
                cmdsqlStr = "ALTER TABLE  TAP_TimeInOut_Approve  add Memo_ varchar(250) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
            End Try


        End If
        If ckLase_UpdateinDataBase <= 402 Then
            Try

                ' The 402 step sets the machine columns of TAM_TimeDay (Machine_In, Machine_Out,
                ' Machine_OutBreak, Machine_inBreak) and MachineNo in TAP_TimeInOut to
                ' varchar(50). The Update2020_6 step applies the same size to TAP_TimeinoutTemp.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Alter table TAM_TimeDay alter column Machine_In varchar(50)"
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
                cmdsqlStr = "Alter table TAM_TimeDay alter column Machine_Out varchar(50)"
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
                cmdsqlStr = "Alter table TAM_TimeDay alter column Machine_OutBreak  varchar(50)"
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
                cmdsqlStr = "Alter table TAM_TimeDay alter column Machine_inBreak  varchar(50)"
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
                cmdsqlStr = "Alter table TAP_TimeInOut alter column  MachineNo  varchar(50)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
            End Try
        End If
        If ckLase_UpdateinDataBase <= 403 Then
            Try

                ' sp_rename renames the StartDate column of pnm_cmb3 to StartDate_STI. After one
                ' successful run, StartDate no longer exists, so a repeat call fails and the error
                ' is caught by the empty Catch.
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "EXEC sp_rename '[pnm_cmb3].StartDate', 'StartDate_STI', 'COLUMN';"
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
