' Applies a fixed sequence of schema changes to the database: it adds columns, creates two tables,
' and, when adoConn is 2, drops four columns. Every change runs the same sequence: a new
' connExecute(""), BeginTransaction, setting sqlStr, cmdConnection, Transaction, ExecuteNonQuery,
' Commit, and finally Close. Each statement gets its own connection and transaction, so a failure
' rolls back only that statement and the method moves on to the next one. cExecute and cmdsqlStr
' are class-level fields that every step reuses and overwrites.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Data.OleDb


Partial Public Class DB_UpdateDB


    ''' <summary>
    ''' Errors are caught and discarded, so a second run finishes without reporting anything. For
    ''' example, on SQL Server, adding a column that already exists raises an error, which is rolled
    ''' back and skipped.
    ''' </summary>
    Public Sub update11()


        ' Loop counter that builds the six numbered TAM_ConfigHospital column names below.
        Dim t As Integer
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The column is added as nullable with no default, so existing rows receive NULL.
            cmdsqlStr = "  Alter table  TAP_TmpSpecial  add  Meno_   nvarchar(200)  Null "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            ' Undoes only this statement. The exception is dropped, so the steps that follow still
            ' run.
            cExecute.Rollback()
        End Try
        ' Runs after both the commit path and the rollback path, releasing this step's connection
        ' before the next step opens a new one.
        cExecute.Close()

        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()

            ' The composite primary key (ID_Company, LCode) allows at most one row per code per
            ' company. Text uses the Thai_CI_AS collation.
            cmdsqlStr = "   CREATE TABLE [TAM_ConFigEvteLorBonus] ([ID_Company] [numeric](18, 0) NOT NULL ,[LCode] [int]  NOT NULL ,[LName] [nvarchar] (50) COLLATE Thai_CI_AS NULL ,[CK] [bit] NULL ,CONSTRAINT [PK_TAM_ComFigEvteLorBonus] PRIMARY KEY  CLUSTERED 	([ID_Company],[LCode])  ON [PRIMARY] ) ON [PRIMARY]"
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

            ' The key (PersonID, Y_, M_, P_) holds one row per person for each Y_/M_/P_
            ' combination. L1 through L21 are separate nullable int columns, not a child table.
            cmdsqlStr = "   CREATE TABLE [TAP_DiligentEvtelor] (	[PersonID] [numeric](18, 0) NOT NULL ,	[Y_] [int] NOT NULL ,[M_] [int] NOT NULL ,[P_] [int] NOT NULL ,[OldGrad] [nvarchar] (1) COLLATE Thai_CI_AS NULL ,[CoutGrad] [int] NULL ,[Grad_] [nvarchar] (1) COLLATE Thai_CI_AS NULL ,[Late_C] [int] NULL ,	[Late_] [int] NULL ,[Early_C] [int] NULL ,[Early_] [int] NULL ,[L21] [int] NULL ,[L20] [int] NULL ,[L19] [int] NULL ,[L18] [int] NULL ,[L17] [int] NULL ,[L16] [int] NULL ,[L15] [int] NULL ,[L14] [int] NULL ,[L13] [int] NULL ,[L12] [int] NULL ,[L11] [int] NULL ,[L10] [int] NULL ,[L9] [int] NULL ,[L8] [int] NULL ,[L7] [int] NULL ,[L6] [int] NULL ,[L5] [int] NULL ,[L4] [int] NULL ,[L3] [int] NULL ,[L2] [int] NULL ,[L1] [int] NULL  ,[ToTal_Leave] [int] NULL ,[B_diligent] [float] NULL  ,CONSTRAINT [PK_TAP_DiligentEvtelor] PRIMARY KEY  CLUSTERED 	([PersonID],[Y_],[M_],[P_])  ON [PRIMARY] ) ON [PRIMARY] "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        cExecute.Close()

        ' Builds six column names from t. For example, t = 3 gives "Alter table TAM_ConfigHospital
        ' add Ck_CoutdaySp3 bit Null". Each iteration has its own transaction, so if one column
        ' already exists, the remaining ones are still added.
        For t = 1 To 6
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                cmdsqlStr = "  Alter table  TAM_ConfigHospital   add  Ck_CoutdaySp" & t & "   bit  Null "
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

            ' Holds up to 250 non-Unicode characters and is nullable for existing rows.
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

            ' Nullable varchar(20), so existing report rows get NULL.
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
        ' These four drops run only when adoConn equals 2. For any other value they are skipped
        ' entirely, while the adds before and after this block always run.
        If adoConn = 2 Then
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Each drop is its own step, so if one column is absent, only that drop fails and
                ' rolls back.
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

                ' Unlike the three drops above, this one targets TAP_DataTime, not PNM_Position.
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

            ' Runs regardless of adoConn, after the optional drops.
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

            ' Last change in the sequence. Like the others, it is nullable, so existing
            ' TAM_SETUPCompany rows need no value.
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
