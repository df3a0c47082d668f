' Applies four SQL Server schema changes, one for each update level from 102 to 105: a new
' TAM_LeaveBlockDate table keyed by company and date, two nullable text columns on TAP_DataTime,
' and a float column on TAP_OT_Old_Period. Each step is gated by comparing the shared
' ckLase_UpdateinDataBase value with its level. Each step runs in its own connExecute transaction,
' so a failing step is rolled back without stopping the next one.
Imports System.Data.SqlClient
Partial Public Class DB_UpdateDB

#Region "Update 2010"

    ''' <summary>
    ''' The checks use &lt;=, so every block at or above the stored level runs. With
    ''' ckLase_UpdateinDataBase at 103, the blocks for 103, 104 and 105 run and 102 is skipped. At
    ''' 101 or below, all four run.
    ''' </summary>
    Public Sub Update2010_1()
        If ckLase_UpdateinDataBase <= 102 Then
            Try
                '==================================================================

                cExecute = New connExecute("")
                ' Every step uses the same call order: begin the transaction, set sqlStr, attach
                ' the connection and then the transaction, execute, and commit. The other blocks
                ' repeat this order exactly.
                cExecute.BeginTransaction()


                ' The composite primary key on CompanyID and Date permits only one row per company
                ' per date, so inserting the same pair twice fails.
                cmdsqlStr = " CREATE TABLE [dbo].[TAM_LeaveBlockDate]( [CompanyID] [numeric](18, 0) NOT NULL,[Date] [datetime] NOT NULL,	[Remark] [varchar](255) NULL, " _
                            & "CONSTRAINT [PK_TAM_LeaveBlockDate] PRIMARY KEY CLUSTERED  ([CompanyID] ASC,[Date] ASC)ON [PRIMARY]" _
                            & ") ON [PRIMARY] "
                cExecute.sqlStr = cmdsqlStr
                cExecute.cmdConnection()
                cExecute.Transaction()
                cExecute.ExecuteNonQuery()

                cExecute.Commit()

                '==================================================================
            Catch ex As Exception
                ' After the rollback the exception is dropped. The method therefore carries on to
                ' level 103 even when this CREATE fails, for example because the table already
                ' exists.
                cExecute.Rollback()
            End Try
        End If

        If ckLase_UpdateinDataBase <= 103 Then
            Try
                '==================================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()


                cmdsqlStr = "  Alter table  TAP_DataTime  add  " _
                              & "OTSum_Year  varchar(10)   null "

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

        If ckLase_UpdateinDataBase <= 104 Then
            Try
                '==================================================================

                cExecute = New connExecute("")
                cExecute.BeginTransaction()


                cmdsqlStr = "  Alter table  TAP_DataTime  add  " _
                              & "Year_OTSum  varchar(4)   null "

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

        '=======================10===========================
        If ckLase_UpdateinDataBase <= 105 Then
            Try
                '==================================================================
                cExecute = New connExecute("")
                cExecute.BeginTransaction()


                '=============================================

                cmdsqlStr = "  Alter table  TAP_OT_Old_Period  add  " _
                              & "SP1  Float  null "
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
