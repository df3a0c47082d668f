' Applies a fixed series of schema changes to the database: it adds nullable columns to existing
' tables, creates two keyed tables, and drops four columns only when adoConn equals 2. Each
' statement runs in its own connExecute instance and transaction, so a failing statement is rolled
' back without stopping the ones after it. Every block calls the same sequence (BeginTransaction,
' set sqlStr, cmdConnection, Transaction, ExecuteNonQuery, Commit) and calls Close after the Try.
' The shared fields cExecute and cmdsqlStr are overwritten by each block, so no block relies on an
' earlier one's state.
Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form
    
    Sub update11()
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The column is nullable, so rows already in the table get NULL and the ALTER succeeds
            ' on a non-empty table. If the column already exists, the statement errors, is rolled
            ' back, and the method moves on, so running the method again does not halt on it.
            cmdsqlStr = "  Alter table  TAP_TmpSpecial  add  Meno_   nvarchar(200)  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' The catch swallows the exception after rolling back, so the caller never learns
            ' which change failed.
            cExecute.Rollback()
        End Try
        ' Close sits outside the Try, so it runs after both the commit path and the rollback path.
        cExecute.Close()


        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' The composite primary key (ID_Company, LCode) allows one row per LCode within each
            ' company. If the table already exists, CREATE TABLE errors and is rolled back here.
            cmdsqlStr = "   CREATE TABLE [TAM_ConFigEvteLorBonus] ([ID_Company] [numeric](18, 0) NOT NULL ," & _
"[LCode] [int]  NOT NULL ,[LName] [nvarchar] (50) COLLATE Thai_CI_AS NULL ," & _
"[CK] [bit] NULL ,CONSTRAINT [PK_TAM_ComFigEvteLorBonus] PRIMARY KEY  CLUSTERED " & _
"	([ID_Company],[LCode])  ON [PRIMARY] ) ON [PRIMARY]"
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
            ' Rows are keyed on (PersonID, Y_, M_, P_), so a second insert for the same person and
            ' the same three values breaks the key. The L1 to L21 columns and the other counters
            ' are all nullable ints.
            cmdsqlStr = "   CREATE TABLE [TAP_DiligentEvtelor] (" & _
"	[PersonID] [numeric](18, 0) NOT NULL ," & _
"	[Y_] [int] NOT NULL ,[M_] [int] NOT NULL ,[P_] [int] NOT NULL ," & _
"[OldGrad] [nvarchar] (1) COLLATE Thai_CI_AS NULL ,[CoutGrad] [int] NULL ,[Grad_] [nvarchar] (1) COLLATE Thai_CI_AS NULL ," & _
"[Late_C] [int] NULL ,	[Late_] [int] NULL ,[Early_C] [int] NULL ,[Early_] [int] NULL ," & _
"[L21] [int] NULL ,[L20] [int] NULL ,[L19] [int] NULL ,[L18] [int] NULL ,[L17] [int] NULL ," & _
"[L16] [int] NULL ,[L15] [int] NULL ,[L14] [int] NULL ,[L13] [int] NULL ,[L12] [int] NULL ," & _
"[L11] [int] NULL ,[L10] [int] NULL ,[L9] [int] NULL ,[L8] [int] NULL ,[L7] [int] NULL ," & _
"[L6] [int] NULL ,[L5] [int] NULL ,[L4] [int] NULL ,[L3] [int] NULL ,[L2] [int] NULL ," & _
"[L1] [int] NULL  ,[ToTal_Leave] [int] NULL ," & _
"[B_diligent] [float] NULL  ,CONSTRAINT [PK_TAP_DiligentEvtelor] PRIMARY KEY  CLUSTERED " & _
"	([PersonID],[Y_],[M_],[P_])  ON [PRIMARY] ) ON [PRIMARY] "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()


        ' Each of the six columns gets its own transaction, so one column that already exists does
        ' not block the others from being added.
        Dim i As Integer
        For i = 1 To 6
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' i is concatenated straight into the column name, so for example i = 3 gives
                ' "Ck_CoutdaySp3"; the loop yields Ck_CoutdaySp1 through Ck_CoutdaySp6.
                cmdsqlStr = "  Alter table  TAM_ConfigHospital   add  Ck_CoutdaySp" & i & "   bit  Null "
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
            cmdsqlStr = " ALTER TABLE  TAM_ConfigProgramTime  Add  PathBackupDataBase  varchar(250) Null "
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
            cmdsqlStr = " ALTER TABLE  ADM_Report  Add  ISOCode  varchar(20) Null "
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
            cmdsqlStr = " ALTER TABLE  TAM_CutTime   Add  ck_SumBreakLate  bit Null  "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Only when adoConn equals 2 do the four DROP statements run; any other value skips them
        ' and goes straight to the TAM_Shift change.
        If adoConn = 2 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Dropping a column that no longer exists errors and is rolled back. Each drop is
                ' separate, so later drops still run after one fails.
                cmdsqlStr = " ALTER TABLE  PNM_Position  DROP StatusBonusSelrozo"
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
                cmdsqlStr = " ALTER TABLE  PNM_Position  DROP StatusBenefitRateSelrozo "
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
                cmdsqlStr = " ALTER TABLE  PNM_Position  DROP  StatusBenefitBathSelrozo"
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
                ' This drop targets TAP_DataTime rather than PNM_Position but uses the same
                ' per-statement transaction pattern.
                cmdsqlStr = " ALTER TABLE   TAP_DataTime   DROP  Ck_BonusSelrozo"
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
       
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' This runs whatever the adoConn value, since it follows the End If.
            cmdsqlStr = " ALTER TABLE  TAM_Shift  Add  Crotron_Shift    varchar(50) Null "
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
            ' This is the last change. Like the others, it is nullable and independent, so a
            ' failure here rolls back only this column.
            cmdsqlStr = " ALTER TABLE   TAM_SETUPCompany  Add  ck_processLeavSave   bit Null  "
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

End Class
