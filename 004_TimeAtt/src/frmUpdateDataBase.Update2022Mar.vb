' Brings the schema up to step 426 when the stored marker Module_Telrovik.ckLase_UpdateinDataBase
' is at or below it, whatever the TypeProcess value. Each statement gets its own connExecute and
' transaction. It is committed on success, or rolled back with the exception dropped, so the next
' statement still runs.
Imports Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient

Partial Public Class frmUpdateDataBase
    Inherits System.Windows.Forms.Form

    Sub Update2022_3()

        If Module_Telrovik.ckLase_UpdateinDataBase <= 426 Then

            '------ดึงข้อมูลเวลครบ จะได้ตั้งวันที่ไหนก็ได้------- 2022-02-21 
            For ck As Integer = 1 To 4
                Try
                    cExecute = New connExecute("")
                    cExecute.BeginTransaction()
                    cmdsqlStr = "ALTER TABLE  TAP_DiligentEvtelor  Add  Note" & ck & "  varchar(250) null"
                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()

                Catch ex As Exception
                    cExecute.Rollback()
                End Try
            Next

            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' The clustered key on ID_Company, Y_, M_ and P_ allows one row per company, year,
                ' month and P_ value, each holding Money_ and four start/end date pairs.
                cmdsqlStr = "CREATE TABLE  [TAM_ConfigAlmezo](" _
& " [ID_Company] [numeric](18, 0) NOT NULL,	" _
& "[Y_] [int] NOT NULL," _
& " [M_] [int] NOT NULL,	[P_] [int] NOT NULL," _
& "	[Money_] [float] NULL," _
& " [S1_S] [date] NULL,	[S1_E] [date] NULL,	[S2_S] [date] NULL,	[S2_E] [date] NULL,	[S3_S] [date] NULL,	[S3_E] [date] NULL,	[S4_S] [date] NULL,	[S4_E] [date] NULL," _
& " CONSTRAINT [PK_TAM_ConfigAlmezo] PRIMARY KEY CLUSTERED " _
& " ([ID_Company] ASC,[Y_] ASC,[M_] ASC,	[P_] ASC )) ON [PRIMARY] "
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
