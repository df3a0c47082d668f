' Applies a series of SQL Server schema changes, grouped by release into the methods Update2019_10
' through Update2020_7. Each method compares ckLase_UpdateinDataBase with thresholds from 391 to
' 404. It runs only the blocks whose threshold is at or above the stored number, so an older
' database receives every later block. Every SQL statement goes through its own new connExecute
' instance inside a separate Try, and any exception is caught, rolled back and discarded, so one
' failed statement never stops the next. The methods share the cExecute and cmdsqlStr variables
' rather than locals, and two of them also fill code_ entries and hand them to InsertInot or
' UpMenu_Program.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Janus.Windows.GridEX

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

#Region "2020"

    ''' <summary>
    ''' Runs when the stored update number is 404 or lower. The loop issues four separate ALTER
    ''' statements, so a B column that already exists fails and rolls back alone while the rest are
    ''' still attempted.
    ''' </summary>
    Sub Update2020_7()
        If ckLase_UpdateinDataBase <= 404 Then '2020_3
            For i As Integer = 1 To 4
                Try
                    ' A fresh connExecute per statement keeps each change in its own transaction.
                    ' The sequence BeginTransaction, set sqlStr, cmdConnection, Transaction,
                    ' ExecuteNonQuery, Commit is repeated unchanged in almost every block below.
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    ' For i = 3 this builds "Alter table tmpConfigSTI add B3 varchar(250) null".
                    ' The loop yields B1 to B4 beside the L1 to L4 columns that Update2020_4
                    ' creates in the same table.
                    cmdsqlStr = "Alter table tmpConfigSTI   add B" & i & " varchar(250) null "
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex As Exception
                    ' The exception is discarded after the rollback, so a failure such as adding a
                    ' column that already exists is not reported, and the next iteration proceeds.
                    cExecute.Rollback()
                End Try
            Next
        End If

    End Sub
    Sub Update2020_6()
        ' Widens MachineNo in TAP_TimeinoutTemp to varchar(50) at 403 or lower. This matches the
        ' width given to the TAP_TimeInOut and TAM_TimeDay machine columns in Update2020_5.
        If ckLase_UpdateinDataBase <= 403 Then '2020_3
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "Alter table TAP_TimeinoutTemp alter column  MachineNo  varchar(50)"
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

    Sub Update2020_5()

        ' The three thresholds are checked independently. A database at 400 runs all three blocks,
        ' one at 402 runs only the 402 and 403 blocks, and one at 404 runs none.
        If ckLase_UpdateinDataBase <= 401 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds the same nullable Memo_ varchar(250) column to TAP_OTNormal, TAP_TimeInOut
                ' and TAP_TimeInOut_Approve, one table per block, so a table that already has it
                ' does not stop the others.
                cmdsqlStr = "ALTER TABLE  TAP_OTNormal  add Memo_ varchar(250) null "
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
                cmdsqlStr = "ALTER TABLE  TAP_TimeInOut  add Memo_ varchar(250) null "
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
                cmdsqlStr = "ALTER TABLE  TAP_TimeInOut_Approve  add Memo_ varchar(250) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 402 Then '2020_4
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Machine_In is the first of four TAM_TimeDay columns widened to varchar(50). Each
                ' ALTER COLUMN is separate, so one that fails leaves the others to run.
                cmdsqlStr = "Alter table TAM_TimeDay alter column Machine_In varchar(50)"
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
                cmdsqlStr = "Alter table TAM_TimeDay alter column Machine_Out varchar(50)"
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
                cmdsqlStr = "Alter table TAM_TimeDay alter column Machine_OutBreak  varchar(50)"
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
                cmdsqlStr = "Alter table TAM_TimeDay alter column Machine_inBreak  varchar(50)"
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
                ' TAP_TimeInOut.MachineNo gets the same varchar(50) width here; Update2020_6
                ' applies it to TAP_TimeinoutTemp at the next threshold.
                cmdsqlStr = "Alter table TAP_TimeInOut alter column  MachineNo  varchar(50)"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If

        ' Renames the StartDate column that Update2020_4 adds to PNM_Cmb3 to StartDate_STI. If
        ' StartDate is absent or already renamed, sp_rename raises an error that is rolled back
        ' and ignored.
        If ckLase_UpdateinDataBase <= 403 Then '2020_3  
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "EXEC sp_rename '[pnm_cmb3].StartDate', 'StartDate_STI', 'COLUMN';"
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
    Sub Update2020_4()
        ' Creates TAP_ConfigMachineToProject at 399 or lower. Its clustered key on ID_Company,
        ' Date_ and SN allows one ID_Project per company, date and SN, and a second insert with
        ' the same three values is rejected.
        If ckLase_UpdateinDataBase <= 399 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_ConfigMachineToProject]( " _
                          & "[ID_Company] [numeric](18, 0) NOT NULL," _
                          & " [Date_] [date] NOT NULL," _
                          & " [SN] [nvarchar](20) NOT NULL," _
                          & " [ID_Project] [numeric](18, 0) NULL," _
                          & " CONSTRAINT [PK_TAP_ConfigMachineToProject] PRIMARY KEY CLUSTERED " _
                          & "( [ID_Company] ASC, [Date_] ASC, [SN] ASC)" _
                          & " ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        ' At 400 or lower, creates the Tmp_ReportSTI and tmpConfigSTI tables and adds StartDate to
        ' PNM_Cmb3, each in its own transaction.
        If ckLase_UpdateinDataBase <= 400 Then '2020_3
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The vbTab characters inside the text are plain whitespace to SQL Server. Columns
                ' D1 to D31 and M31 down to M1 are nullable floats. Rows are keyed by TYear,
                ' TMonth, PersonID, CMID and Type_, so each person can hold one row per CMID and
                ' two-character Type_ in a given month.
                cmdsqlStr = "CREATE TABLE [dbo].[Tmp_ReportSTI]( " _
                & "[TYear] [int] NOT NULL," _
                & vbTab & "[TMonth] [int] NOT NULL," _
                & vbTab & "[PersonID] [numeric](18, 0) NOT NULL," _
                & vbTab & "[CMID] [numeric](18, 0) NOT NULL," _
                & vbTab & "[Type_] [nvarchar](2) NOT NULL," _
                & vbTab & "[ProjectCode] [nvarchar](50) NULL," _
                & vbTab & "[NameProject] [nvarchar](200) NULL," _
                & vbTab & "[D1] [float] NULL," _
                & vbTab & "[D2] [float] NULL," _
                & vbTab & "[D3] [float] NULL," _
                & vbTab & "[D4] [float] NULL," _
                & vbTab & "[D5] [float] NULL," _
                & vbTab & "[D6] [float] NULL," _
                & vbTab & "[D7] [float] NULL," _
                & vbTab & "[D8] [float] NULL," _
                & "[D9] [float] NULL," _
                & vbTab & "[D10] [float] NULL," _
                & vbTab & "[D11] [float] NULL," _
                & vbTab & "[D12] [float] NULL," _
                & "[D13] [float] NULL," _
                & "[D14] [float] NULL," _
                & "[D15] [float] NULL," _
                & "[D16] [float] NULL," _
                & "[D17] [float] NULL," _
                & "[D18] [float] NULL," _
                & "[D19] [float] NULL," _
                & "[D20] [float] NULL," _
                & "[D21] [float] NULL," _
                & "[D22] [float] NULL," _
                & "[D23] [float] NULL," _
                & "[D24] [float] NULL," _
                & "[D25] [float] NULL," _
                & "[D26] [float] NULL," _
                & "[D27] [float] NULL," _
                & "[D28] [float] NULL," _
                & "[D29] [float] NULL," _
                & "[D30] [float] NULL," _
                & "[D31] [float] NULL," _
                & "[M31] [float] NULL," _
                & "[M30] [float] NULL," _
                & "[M29] [float] NULL," _
                & "[M28] [float] NULL," _
                & "[M27] [float] NULL," _
                & "[M26] [float] NULL," _
                & "[M25] [float] NULL," _
                & "[M24] [float] NULL," _
                & "[M23] [float] NULL," _
                & "[M22] [float] NULL," _
                & "[M21] [float] NULL," _
                & "[M20] [float] NULL," _
                & "[M19] [float] NULL," _
                & "[M18] [float] NULL," _
                & "[M17] [float] NULL," _
                & "[M16] [float] NULL," _
                & "[M15] [float] NULL," _
                & "[M14] [float] NULL," _
                & "[M13] [float] NULL," _
                & "[M12] [float] NULL," _
                & "[M11] [float] NULL," _
                & "[M10] [float] NULL," _
                & "[M9] [float] NULL," _
                & vbTab & "[M8] [float] NULL," _
                & vbTab & "[M7] [float] NULL," _
                & vbTab & "[M6] [float] NULL," _
                & vbTab & "[M5] [float] NULL," _
                & vbTab & "[M4] [float] NULL," _
                & vbTab & "[M3] [float] NULL," _
                & vbTab & "[M2] [float] NULL," _
                & vbTab & "[M1] [float] NULL," _
                & " CONSTRAINT [PK_Tmp_ReportSTI_1] PRIMARY KEY CLUSTERED " _
                & "([TYear] ASC,[TMonth] ASC,[PersonID] ASC, [CMID] ASC, [Type_] ASC)" _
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
                ' ID_Company is nchar(10), so shorter values are stored padded with spaces to ten
                ' characters. The single-column key gives one row per company.
                cmdsqlStr = "CREATE TABLE [dbo].[tmpConfigSTI](" _
                          & vbTab & "[ID_Company] [nchar](10) NOT NULL,[L4] [nvarchar](250) NULL," _
                          & vbTab & "[L3] [nvarchar](250) NULL," _
                          & vbTab & "[L2] [nvarchar](250) NULL," _
                          & vbTab & "[L1] [nvarchar](250) NULL," _
                          & " CONSTRAINT [PK_tmpConfigSTI] PRIMARY KEY CLUSTERED " _
                          & "([ID_Company] ASC) ) ON [PRIMARY]"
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
                ' StartDate is added here and later renamed to StartDate_STI by the 403 block of
                ' Update2020_5.
                cmdsqlStr = " ALTER TABLE  PNM_Cmb3 add  StartDate  Datetime null"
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


    Sub Update2020_2()
        ' Creates TAP_TimeInOut_Food at 398 or lower. ID_TimeInOut is an identity starting at 1
        ' with step 1, and StatusDel is NOT NULL with no default, so every insert must supply it.
        ' The key constraint is named PK_TAP_TimeInOut2. Constraint names must be unique within a
        ' schema, so if that name is already taken, the CREATE fails and is rolled back.
        If ckLase_UpdateinDataBase <= 398 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "CREATE TABLE [dbo].[TAP_TimeInOut_Food]( " _
                          & "[ID_TimeInOut] [numeric](18, 0) IDENTITY(1,1) NOT NULL," _
                          & " [ID_Card] [varchar](20) NULL," _
                          & " [DateI] [datetime] NULL," _
                          & " [DateInOut] [datetime] NULL," _
                          & " [ID_SInOut] [int] NULL," _
                          & " [UserChange] [varchar](100) NULL," _
                          & " [MachineNo] [varchar](10) NULL," _
                          & " [AddMemo] [varchar](200) NULL," _
                          & " [StatusDel] [bit] NOT NULL," _
                          & vbTab & "[ID_TimeInOut_Approve] [numeric](18, 0) NULL," _
                          & " [SyncStatus] [varchar](1) NULL," _
                          & " CONSTRAINT [PK_TAP_TimeInOut2] PRIMARY KEY CLUSTERED ( [ID_TimeInOut] ASC ) " _
                          & ") ON [PRIMARY]   "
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
    Sub Update2020_1()
        If ckLase_UpdateinDataBase <= 397 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Indexes TAM_TimeDay_tmp on PersonID, WorkDay, No_ofShift and CM2_User in that
                ' order, so lookups that filter on PersonID first can use it. A rerun fails
                ' because the index name already exists, and that error is swallowed.
                cmdsqlStr = " CREATE NONCLUSTERED INDEX [FK_TAM_TimeDay_tmp] ON [dbo].[TAM_TimeDay_tmp] " _
                          & " ([PersonID] ASC, [WorkDay] ASC, [No_ofShift] ASC, [CM2_User] ASC ) "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try

            ' The index step's outcome does not affect this part. The record in code_(1) is built
            ' and InsertInot(1, 1) is called even if the CREATE INDEX failed.
            Dim Key As Integer = 101
            Dim Table As String = "  INNER JOIN TAP_DataTime ON  PNT_Person.PersonID =  TAP_DataTime.PersonID "
            ' The record is one comma-separated string: key 101, NV, the column
            ' TAP_DataTime.LeaveLevel, a Thai caption, the join clause, 1, 0 and the English
            ' caption Leave Level. The join clause contains no comma, so it occupies exactly one
            ' field.
            code_(1) = Key & ",NV,TAP_DataTime.LeaveLevel,ระดับการลา ," & Table & ",1,0,Leave Level"
            InsertInot(1, 1)

        End If
    End Sub

    Sub Update2019_12()
        ' At 396 or lower, registers menu entry 1540 and then creates tmp_FoodSeldeTro.
        If ckLase_UpdateinDataBase <= 396 Then
            ' j is cleared before add_J() chooses the code_ slot and before j is passed to
            ' UpMenu_Program, so no value left in j by earlier code carries into this call.
            j = 0
            ' The entry holds the id 1540, the code TA and a Thai label, separated by commas.
            code_(add_J()) = "1540,TA,อนุมัติการลงเวลา web"
            UpMenu_Program(j)

            '' Tmp Food
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' There is no comma between the NoPrint column and its DEFAULT constraint, so the
                ' constraint is declared on that column, and a row inserted without NoPrint gets
                ' 1. The key on PersonID and Work_ allows one row per person per Work_ value.
                cmdsqlStr = " CREATE TABLE [tmp_FoodSeldeTro](" _
                            & " [PersonID] [numeric](18, 0) NOT NULL, [Work_] [datetime] NOT NULL, [Time_] [datetime] NULL," _
                            & " [FoodName] [nvarchar](50) NULL, [Food1] [int] NULL, [Food2] [int] NULL, [Food3] [int] NULL," _
                            & " [Type] [nvarchar](3) NULL," _
                            & vbTab & "[NoPrint] [int] NULL" _
                            & " CONSTRAINT [DF_tmp_FoodSeldeTro_NoPrint]  DEFAULT ((1))," _
                            & " CONSTRAINT [PK_tmp_TestFood] PRIMARY KEY CLUSTERED " _
                            & " ( [PersonID] ASC, [Work_] ASC )" _
                            & " ) ON [PRIMARY] "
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

    Sub Update2019_11()

        ' Thresholds 393, 394 and 395 are tested separately. For example, a database at 394 skips
        ' the ManchineNoforWorkCenter column but still gets tmpDiligenInterubble and
        ' OverLateTimeM.
        If ckLase_UpdateinDataBase <= 393 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                cmdsqlStr = "ALTER TABLE  PNM_Cmb3  add ManchineNoforWorkCenter varchar(250) null "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 394 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Rows are keyed by PersonID, Y_, M_ and P_, so a person has one row per year,
                ' month and P_ value. W1 to W5, Total and totalSalary are nullable floats.
                cmdsqlStr = "CREATE TABLE  [tmpDiligenInterubble](" _
& "[PersonID] [numeric](18, 0) NOT NULL," _
& "[Y_] [int] NOT NULL," _
& "[M_] [int] NOT NULL," _
& "[P_] [int] NOT NULL," _
& "[CM1] [nvarchar](250) NULL," _
& "[CM2] [nvarchar](250) NULL," _
& "[CM3] [nvarchar](250) NULL," _
& "[Salary] [float] NULL," _
& "[W1] [float] NULL," _
& vbTab & "[W2] [float] NULL," _
& vbTab & "[W3] [float] NULL," _
& vbTab & "[W4] [float] NULL," _
& vbTab & "[W5] [float] NULL," _
& "[Total] [float] NULL," _
& "[totalSalary] [float] NULL," _
& "[Note_] [nvarchar](250) NULL," _
& " CONSTRAINT [PK_tmpDiligenInterubble] PRIMARY KEY CLUSTERED " _
& "([PersonID] ASC,[Y_] ASC,[M_] ASC,[P_] ASC ) " _
& ") ON [PRIMARY]"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()

            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If
        If ckLase_UpdateinDataBase <= 395 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Adds the nullable int column OverLateTimeM to TAM_CutTime. Existing rows receive
                ' NULL, since no default is given.
                cmdsqlStr = " Alter Table  TAM_CutTime  add OverLateTimeM  int  null "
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

    Sub Update2019_10()
        ' Creates TAM_ConfigGalravan and adds setHour, ID_Shifttemplate and Rate_ at 391 or lower,
        ' and ID_JobOT at 392 or lower.
        If ckLase_UpdateinDataBase <= 391 Then
            Try
                cExecute = New connExecute("")
                ' The key spans ID_Company, ID_Shifttemplate and WorkingH, so one company and
                ' shift template can hold several rows that differ in WorkingH, each with its own
                ' StandBaht and MaxBaht.
                cmdsqlStr = " CREATE TABLE [dbo].[TAM_ConfigGalravan](" _
                & " [ID_Company] [nchar](10) NOT NULL," _
                & " [ID_Shifttemplate] [numeric](18, 0) NOT NULL," _
                & " " & vbTab & "[WorkingH] [int] NOT NULL," _
                & " [StandBaht] [float] NULL," _
                & " [MaxBaht] [float] NULL, " _
                & " CONSTRAINT [PK_TAM_ConfigGalravan_1] PRIMARY KEY CLUSTERED " _
                & " (" _
                & " [ID_Company] ASC," _
                & " [ID_Shifttemplate] ASC," _
                & " [WorkingH] ASC" _
                & " )" _
                & " ) ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try


            Try
                cExecute = New connExecute("")
                cmdsqlStr = "ALTER TABLE  TAM_Shifttemplate  Add  setHour  varchar(200) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
            Try
                cExecute = New connExecute("")
                ' ID_Shifttemplate here uses numeric(18, 0), the same type as ID_Shifttemplate in
                ' TAM_ConfigGalravan above.
                cmdsqlStr = "ALTER TABLE  Tmp_WorkLoss  Add  ID_Shifttemplate  [numeric](18, 0)  null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

            Try
                cExecute = New connExecute("")
                ' Rate_ is varchar(20) rather than a numeric type, so its values are stored as
                ' text.
                cmdsqlStr = "ALTER TABLE  Tmp_WorkLoss  Add  Rate_  varchar(20) null"
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try
        End If


        If ckLase_UpdateinDataBase <= 392 Then
            Try
                cExecute = New connExecute("")
                ' Adds ID_JobOT to TAP_OTSpecial as a nullable numeric(18, 0). Existing rows
                ' receive NULL.
                cmdsqlStr = " ALTER TABLE  TAP_OTSpecial  Add  ID_JobOT   [numeric](18, 0)  NULL  "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.ExecuteNonQuery()
            Catch ex As Exception
                cExecute.Rollback()
            End Try

        End If

    End Sub

#End Region

End Class
