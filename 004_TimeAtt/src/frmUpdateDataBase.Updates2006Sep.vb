' Upgrades an existing time-attendance database schema in place. The form's two methods run a
' fixed series of ALTER TABLE, CREATE TABLE and UPDATE statements, each in a fresh connExecute
' instance and its own transaction. The fields cExecute and cmdsqlStr hold the current connection
' wrapper and statement text from step to step. adoConn picks the SQL dialect for the CREATE TABLE
' steps. An exception from a statement is caught and rolled back and the method moves on, so a
' second run lets the already-applied ALTER and CREATE steps fail and roll back while the rest
' proceed.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in this order: a bit flag and twelve CutOT columns on TAM_CutTime, a second bit flag,
    ''' then the TAP_tmpLeaveConfig and TAM_NameMachine tables, then four machine columns on
    ''' TAM_TimeDay. Each statement commits or rolls back by itself, so a partial run keeps the
    ''' changes made before the failure.
    ''' </summary>
    Public Sub sep20061()
       

        ' Each block uses the same sequence: new connExecute, BeginTransaction, set sqlStr,
        ' cmdConnection, Transaction, ExecuteNonQuery, Commit, with Rollback in the catch. This is
        ' the only order these two methods call the wrapper in, so a new step should copy it.
        Try
            ' cExecute is replaced at the start of every step, so the Rollback and Close below act
            ' on this step's wrapper.
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The column is nullable, so existing TAM_CutTime rows simply get NULL and no default
            ' is needed. If the column is already there, the ALTER throws and the catch rolls it
            ' back.
            cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add  ck_cutAlltimeOTP  bit Null "


            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' The exception is dropped after the rollback, so nothing reaches the user and
            ' execution continues with the next step.
            cExecute.Rollback()

        End Try
        ' Close sits outside the try, so it runs whether the step committed or rolled back.
        cExecute.Close()



        ' Builds twelve column names from the counter: i = 1 gives CutOT1_P and i = 12 gives
        ' CutOT12_P. Each is a nullable varchar(50).
        For i As Integer = 1 To 12
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The counter is the only variable part of the text. Each column gets its own
                ' transaction, so one column that already exists does not stop the other eleven
                ' from being added.
                cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add  CutOT" & i & "_P   varchar(50) Null "


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try

        Next
        ' Close is called once, after the loop, on the wrapper created in the final iteration (i =
        ' 12).
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' Another nullable bit flag on TAM_CutTime. ALTER TABLE ADD appends columns, so it
            ' lands after the CutOT columns.
            cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add  ck_Late_All_Beforce  bit Null "


            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()

        End Try
        cExecute.Close()


        ' cmdsqlStr is assigned only when adoConn is 1 or 2. With any other value it still holds
        ' the ALTER text from the previous step, and that statement is sent a second time.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' adoConn = 1 gives SQL Server syntax: bracketed names, COLLATE Thai_CI_AS on text
            ' columns and ON [PRIMARY] placement for both table and key.
            If adoConn = 1 Then
                ' ID_ConfigLeave is an IDENTITY(1,1) clustered key, so rows get 1, 2, 3 in insert
                ' order without the caller supplying it. The paired LM1/LD1 through LM20/LD20
                ' columns give forty integers. The vbTab pieces add only whitespace, and the
                ' pieces without one still join cleanly after their trailing comma.
                cmdsqlStr = "  CREATE TABLE [TAP_tmpLeaveConfig] " & _
                                         "([ID_ConfigLeave] [numeric](18, 0) IDENTITY (1, 1) NOT NULL ," & _
                                         "[Computer_Name] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                                         vbTab & "[Leave_Level] [int] NULL ," & _
                                         vbTab & "[LM1] [int] NULL ," & _
                                         vbTab & "[LD1] [int] NULL ," & _
                                         vbTab & "[LM2] [int] NULL ," & _
                                         vbTab & "[LD2] [int] NULL ," & _
                                         vbTab & "[LM3] [int] NULL ," & _
                                         vbTab & "[LD3] [int] NULL ," & _
                                         vbTab & "[LM4] [int] NULL ," & _
                                         vbTab & "[LD4] [int] NULL ," & _
                                         vbTab & "[LM5] [int] NULL ," & _
                                         vbTab & "[LD5] [int] NULL ," & _
                                         vbTab & "[LM6] [int] NULL ," & _
                                         vbTab & "[LD6] [int] NULL ," & _
                                         vbTab & "[LM7] [int] NULL ," & _
                                         vbTab & "[LD7] [int] NULL ," & _
                                         vbTab & "[LM8] [int] NULL ," & _
                                         vbTab & "[LD8] [int] NULL ," & _
                                         vbTab & "[LM9] [int] NULL ," & _
                                         vbTab & "[LD9] [int] NULL ," & _
                                         "[LM10] [int] NULL ," & _
                                         vbTab & "[LD10] [int] NULL ," & _
                                         vbTab & "[LM11] [int] NULL ," & _
                                         vbTab & "[LD11] [int] NULL ," & _
                                         vbTab & "[LM12] [int] NULL ," & _
                                         vbTab & "[LD12] [int] NULL ," & _
                                         vbTab & "[LM13] [int] NULL ," & _
                                         vbTab & "[LD13] [int] NULL ," & _
                                         vbTab & "[LM14] [int] NULL ," & _
                                         vbTab & "[LD14] [int] NULL ," & _
                                         vbTab & "[LM15] [int] NULL ," & _
                                         vbTab & "[LD15] [int] NULL ," & _
                                         vbTab & "[LM16] [int] NULL ," & _
                                         vbTab & "[LD16] [int] NULL ," & _
                                         vbTab & "[LM17] [int] NULL ," & _
                                         vbTab & "[LD17] [int] NULL ," & _
                                         vbTab & "[LM18] [int] NULL ," & _
                                         vbTab & "[LD18] [int] NULL ," & _
                                         vbTab & "[LM19] [int] NULL ," & _
                                         vbTab & "[LD19] [int] NULL ," & _
                                         vbTab & "[LM20] [int] NULL ," & _
                                         vbTab & "[LD20] [int] NULL ," & _
                                       "CONSTRAINT [PK_TAP_tmpLeaveConfig] PRIMARY KEY  CLUSTERED " & _
                                         "([ID_ConfigLeave])  ON [PRIMARY] " & _
                                         ") ON [PRIMARY] "


            End If

            ' adoConn = 2 gives the other dialect: tables are owned by DBA, text columns are plain
            ' varchar with no collation, and the statement ends with a semicolon.
            If adoConn = 2 Then

                ' The key here is numeric(30,0) with DEFAULT autoincrement instead of IDENTITY.
                ' The pairs run to LM21/LD21, two integer columns more than the SQL Server form,
                ' so code used with both dialects can count only on pairs 1 to 20.
                cmdsqlStr = " CREATE TABLE DBA.TAP_tmpLeaveConfig (ID_ConfigLeave numeric(30,0) NOT NULL DEFAULT autoincrement," & _
                        vbTab & "Computer_Name varchar(50) NULL," & _
                        "Leave_Level integer NULL," & _
                        vbTab & "LM1 integer NULL," & _
                        vbTab & "LD1 integer NULL," & _
                        vbTab & "LM2 integer NULL," & _
                        vbTab & "LD2 integer NULL," & _
                        vbTab & "LM3 integer NULL," & _
                        vbTab & "LD3 integer NULL," & _
                        vbTab & "LM4 integer NULL," & _
                        vbTab & "LD4 integer NULL," & _
                        vbTab & "LM5 integer NULL," & _
                        vbTab & "LD5 integer NULL," & _
                        vbTab & "LM6 integer NULL," & _
                        vbTab & "LD6 integer NULL," & _
                        vbTab & "LM7 integer NULL," & _
                        vbTab & "LD7 integer NULL," & _
                        vbTab & "LM8 integer NULL," & _
                        vbTab & "LD8 integer NULL," & _
                        vbTab & "LM9 integer NULL," & _
                        vbTab & "LD9 integer NULL," & _
                        "LM10 integer NULL," & _
                        "LD10 integer NULL," & _
                        "LM11 integer NULL," & _
                        "LD11 integer NULL," & _
                        "LM12 integer NULL," & _
                        "LD12 integer NULL," & _
                        "LM13 integer NULL," & _
                        "LD13 integer NULL," & _
                        "LM14 integer NULL," & _
                        "LD14 integer NULL," & _
                        "LM15 integer NULL," & _
                        "LD15 integer NULL," & _
                        "LM16 integer NULL," & _
                        "LD16 integer NULL," & _
                        "LM17 integer NULL," & _
                        "LD17 integer NULL," & _
                        "LM18 integer NULL," & _
                        "LD18 integer NULL," & _
                        "LM19 integer NULL," & _
                        "LD19 integer NULL," & _
                        "LM20 integer NULL," & _
                        "LD20 integer NULL," & _
                        "LM21 integer NULL," & _
                        "LD21 integer NULL," & _
                        "PRIMARY KEY ( ID_ConfigLeave ));"
            End If

            ' Both branches share this execute sequence. A table that already exists makes
            ' ExecuteNonQuery throw here, and the step is rolled back.
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' A failed CREATE, for instance from an earlier run having made the table, ends up
            ' here and is rolled back.
            cExecute.Rollback()

        End Try
        cExecute.Close()


        ' TAM_NameMachine pairs an ID of up to 10 characters with a name of up to 250. The four
        ' Machine_* columns added to TAM_TimeDay below use the same width of 10.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' N_MachineID is NOT NULL and the clustered primary key, so a second row with the
                ' same ID is rejected.
                cmdsqlStr = " CREATE TABLE [TAM_NameMachine] ([N_MachineID] [nvarchar] (10) COLLATE Thai_CI_AS NOT NULL ," & _
                        "[N_NameMachine] [nvarchar] (250) COLLATE Thai_CI_AS NULL ," & _
                        "CONSTRAINT [PK_TAM_NameMachine] PRIMARY KEY  CLUSTERED " & _
                        " ([N_MachineID])  ON [PRIMARY] " & _
                        ") ON [PRIMARY] "
                                      


            End If

            If adoConn = 2 Then

                ' Same two columns and key in the DBA dialect, with varchar instead of nvarchar.
                ' The vbTab before PRIMARY KEY is whitespace only.
                cmdsqlStr = " CREATE TABLE DBA.TAM_NameMachine (N_MachineID varchar(10) NOT NULL," & _
                        "N_NameMachine varchar(250) NULL," & _
                        vbTab & "PRIMARY KEY ( N_MachineID ));"
            End If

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
            ' Each Machine_* column has its own transaction, so if one already exists the
            ' remaining ones are still added.
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  Machine_In   varchar(10) Null "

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
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  Machine_Out   varchar(10) Null "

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
            ' Machine_OutBreak and Machine_inBreak follow, completing four nullable varchar(10)
            ' columns on TAM_TimeDay. Existing rows get NULL in all four.
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  Machine_OutBreak   varchar(10) Null "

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
            cmdsqlStr = " ALTER TABLE  TAM_TimeDay  Add  Machine_inBreak   varchar(10) Null "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()

        End Try
        cExecute.Close()


    End Sub
    ''' <summary>
    ''' Adds eight CutLate2 and twelve Cut2OT columns to TAM_CutTime and a bit flag to TAP_DataTime,
    ''' creates Tmp_SumShift, adds and backfills ck_LeavePay on TAM_Leave, then creates
    ''' TAP_TmpSpecial. The one ordering inside it that matters is the backfill UPDATE coming after
    ''' the ALTER that adds its column.
    ''' </summary>
    Public Sub sep20062()

        ' Unlike the loop in sep20061, Close is called inside each iteration here, so the wrapper
        ' from every pass is closed.
        For i As Integer = 1 To 8
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The counter is appended right after the literal 2, so i = 1 gives CutLate21_D
                ' and i = 8 gives CutLate28_D. The columns are CutLate21_D through CutLate28_D,
                ' not CutLate1_D.
                cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add CutLate2" & i & "_D  varchar(50) Null "


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
            cExecute.Close()
        Next

        For i As Integer = 1 To 12
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The 2 is fixed after Cut and the counter follows OT, so i = 1 to 12 yields
                ' Cut2OT1_D through Cut2OT12_D, all nullable varchar(50).
                cmdsqlStr = " ALTER TABLE  TAM_CutTime  Add  Cut2OT" & i & "_D  varchar(50) Null "


                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()
                cExecute.Commit()
            Catch ex As Exception
                cExecute.Rollback()

            End Try
            cExecute.Close()
        Next

      
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' A nullable bit flag on TAP_DataTime, a different table from the steps before it.
            ' Existing rows get NULL.
            cmdsqlStr = " ALTER TABLE  TAP_DataTime   Add  ck_typeOT  bit Null "


            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()

        End Try
        cExecute.Close()


        ' adoConn again chooses the dialect. Any other value leaves cmdsqlStr holding the
        ' ck_typeOT ALTER, which is sent again.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            If adoConn = 1 Then
                ' The key is composite (ComName, Num), so a row with a ComName and Num pair
                ' already present is rejected. Both key columns are NOT NULL. After four text
                ' columns come thirty-one integer columns, D1 to D31.
                cmdsqlStr = "  CREATE TABLE [Tmp_SumShift] " & _
                                         "([ComName] [nvarchar] (250) COLLATE Thai_CI_AS NOT NULL ," & _
                                         "[Num] [int] NOT NULL ," & _
                                         "[NameShift] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
                                         vbTab & _
                                         "[TimeShift] [nvarchar] (20) COLLATE Thai_CI_AS NULL ," & _
                                         vbTab & _
                                         "[Name_] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
                                         "[Shift] [nvarchar] (5) COLLATE Thai_CI_AS NULL ," & _
                                         "[D1] [int] NULL ," & _
                                         vbTab & _
                                         "[D2] [int] NULL ," & _
                                         vbTab & _
                                         "[D3] [int] NULL ," & _
                                         vbTab & _
                                         "[D4] [int] NULL ," & _
                                         vbTab & _
                                         "[D5] [int] NULL ," & _
                                         vbTab & _
                                         "[D6] [int] NULL ," & _
                                         vbTab & _
                                         "[D7] [int] NULL ," & _
                                         vbTab & _
                                         "[D8] [int] NULL ," & _
                                         vbTab & _
                                         "[D9] [int] NULL ," & _
                                         vbTab & _
                                         "[D10] [int] NULL ," & _
                                         vbTab & _
                                         "[D11] [int] NULL ," & _
                                         vbTab & _
                                         "[D12] [int] NULL ," & _
                                         vbTab & _
                                         "[D13] [int] NULL ," & _
                                         vbTab & _
                                         "[D14] [int] NULL ," & _
                                         vbTab & _
                                         "[D15] [int] NULL ," & _
                                         vbTab & _
                                         "[D16] [int] NULL ," & _
                                         vbTab & _
                                         "[D17] [int] NULL ," & _
                                         vbTab & _
                                         "[D18] [int] NULL ," & _
                                         vbTab & _
                                         "[D19] [int] NULL ," & _
                                         vbTab & _
                                         "[D20] [int] NULL ," & _
                                         vbTab & _
                                         "[D21] [int] NULL ," & _
                                         vbTab & _
                                         "[D22] [int] NULL ," & _
                                         vbTab & _
                                         "[D23] [int] NULL ," & _
                                         vbTab & _
                                         "[D24] [int] NULL ," & _
                                         vbTab & _
                                         "[D25] [int] NULL ," & _
                                         "[D26] [int] NULL ," & _
                                         "[D27] [int] NULL ," & _
                                         "[D28] [int] NULL ," & _
                                         "[D29] [int] NULL ," & _
                                         "[D30] [int] NULL ," & _
                                         "[D31] [int] NULL ," & _
                                       "CONSTRAINT [PK_Tmp_SumShift] PRIMARY KEY  CLUSTERED " & _
                                         "([ComName],[Num])  ON [PRIMARY] " & _
                                         ") ON [PRIMARY]"


            End If

            If adoConn = 2 Then

                ' The DBA dialect defines the same column set and composite key here, differing
                ' only in varchar for text and the absence of collation.
                cmdsqlStr = "  CREATE TABLE DBA.Tmp_SumShift (ComName varchar(250) NOT NULL,Num integer NOT NULL,NameShift varchar(5) NULL," & _
                        "TimeShift varchar(20) NULL," & _
                        vbTab & "Name_ varchar(50) NULL," & _
                        vbTab & "Shift varchar(5) NULL," & _
                        "D1 integer NULL," & _
                        vbTab & "D2 integer NULL," & _
                        vbTab & "D3 integer NULL," & _
                        vbTab & "D4 integer NULL," & _
                        vbTab & "D5 integer NULL," & _
                        vbTab & "D6 integer NULL," & _
                        vbTab & "D7 integer NULL," & _
                        vbTab & "D8 integer NULL," & _
                        vbTab & "D9 integer NULL," & _
                        vbTab & "D10 integer NULL," & _
                        vbTab & "D11 integer NULL," & _
                        vbTab & "D12 integer NULL," & _
                        vbTab & "D13 integer NULL," & _
                        vbTab & "D14 integer NULL," & _
                        vbTab & "D15 integer NULL," & _
                        vbTab & "D16 integer NULL," & _
                        vbTab & "D17 integer NULL," & _
                        vbTab & "D18 integer NULL," & _
                        vbTab & "D19 integer NULL," & _
                        vbTab & "D20 integer NULL," & _
                        vbTab & "D21 integer NULL," & _
                        vbTab & "D22 integer NULL," & _
                        vbTab & "D23 integer NULL," & _
                        vbTab & "D24 integer NULL," & _
                        vbTab & "D25 integer NULL," & _
                        vbTab & "D26 integer NULL," & _
                        vbTab & "D27 integer NULL," & _
                        vbTab & "D28 integer NULL," & _
                        vbTab & "D29 integer NULL," & _
                        vbTab & "D30 integer NULL," & _
                        vbTab & "D31 integer NULL," & _
                        vbTab & "PRIMARY KEY ( ComName, Num ));"
            End If

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()

        End Try
        cExecute.Close()

        ' ck_LeavePay is added as nullable so the ALTER succeeds on a table that already holds
        ' rows. The next step fills it in.
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            cmdsqlStr = " ALTER TABLE  TAM_Leave  Add  ck_LeavePay  bit Null "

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
            ' Existing leave rows, which got NULL from the ALTER, are set to 1. Rows already
            ' holding 0 or 1 are untouched, so a rerun only changes rows still NULL. If the column
            ' is missing, this statement fails and is rolled back.
            cmdsqlStr = "  update  TAM_Leave  set ck_LeavePay =1 Where ck_LeavePay is Null "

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
            If adoConn = 1 Then
                ' The key is (PersonID, Date_OTSpecial), one row per person per datetime value.
                ' OT1 to OT6 and Special1 to Special4 are floats, followed by two collated varchar
                ' columns.
                cmdsqlStr = " CREATE TABLE [TAP_TmpSpecial] (" & _
                                        vbTab & "[PersonID] [numeric](18, 0) NOT NULL ," & _
                                        "[Date_OTSpecial] [datetime] NOT NULL ," & _
                                        "[OT1] [float] NULL ," & _
                                        vbTab & _
                                        "[OT2] [float] NULL ," & _
                                        vbTab & _
                                        "[OT3] [float] NULL ," & _
                                        vbTab & _
                                        "[OT4] [float] NULL ," & _
                                        vbTab & _
                                        "[OT5] [float] NULL ," & _
                                        vbTab & _
                                        "[OT6] [float] NULL ," & _
                                        vbTab & _
                                        "[Special1] [float] NULL ," & _
                                        vbTab & _
                                        "[Special2] [float] NULL ," & _
                                        vbTab & _
                                        "[Special3] [float] NULL ," & _
                                        vbTab & _
                                        "[Special4] [float] NULL ," & _
                                        vbTab & _
                                        "[UserObmevik] [varchar] (100) COLLATE Thai_CI_AS NULL ," & _
                                        vbTab & _
                                        "[CK_ShiftOrder2] [varchar] (1) COLLATE Thai_CI_AS NULL ," & _
                                        "CONSTRAINT [PK_TAP_TmpSpecial] PRIMARY KEY  CLUSTERED " & _
                                        vbTab & "([PersonID],[Date_OTSpecial]" & vbTab & ")  ON [PRIMARY] " & _
                                        ") ON [PRIMARY]"

            End If

            If adoConn = 2 Then

                ' This dialect differs from the SQL Server form. PersonID is numeric(9,0) instead
                ' of numeric(18,0), and Date_OTSpecial is timestamp. Nine extra columns, Day_Wages
                ' through Day_Special plus Late_TimeIn and Beforce_TimeOut, exist only here.
                cmdsqlStr = " CREATE TABLE DBA.TAP_TmpSpecial (PersonID numeric(9,0) NOT NULL,Date_OTSpecial timestamp NOT NULL," & _
                        vbTab & "OT1 float NULL,OT2 float NULL,OT3 float NULL,OT4 float NULL,OT5 float NULL,OT6 float NULL," & _
                        "Special1 float NULL,Special2 float NULL,Special3 float NULL,Special4 float NULL," & _
                        "UserObmevik varchar(100) NULL,CK_ShiftOrder2 varchar(1) NULL," & _
                        "Day_Wages float NULL,Day_WagesOT float NULL,Day_Wages_OverOT float NULL,Day_Food float NULL,Day_FoodOT float NULL," & _
                        "Day_Food_OverOT float NULL,Day_Special float NULL," & _
                        "Late_TimeIn integer NULL,Beforce_TimeOut integer NULL," & _
                        "PRIMARY KEY ( PersonID, Date_OTSpecial ));"

            End If

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Rolls back whichever CREATE failed, so the TAP_TmpSpecial step leaves no partial
            ' table behind from this transaction.
            cExecute.Rollback()

        End Try
        ' This last Close ends the batch. Every exception was caught and dropped, so the caller
        ' cannot tell from this method whether any step failed.
        cExecute.Close()

    
    End Sub

End Class
