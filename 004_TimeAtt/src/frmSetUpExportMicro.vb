' Keeps one setting, the path for importing leave data, in the TAM_ConfigKIM table under IDcompany
' 1. On load, the form first makes sure the table and its PathImportLeave column exist. It then
' reads that row into the text box, or inserts an empty row if none is found. Button1 writes the
' text box back with a parameterized update, and Button2 closes the form.
Imports Microsoft.Office.Interop
Public Class frmSetUpExportMicro

    Sub AddTable()
        ' Each DDL statement runs in its own transaction. Any exception, such as the table or
        ' column already existing, is caught and rolled back, so the form opens on both new and
        ' existing databases.
        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = "CREATE TABLE [dbo].[TAM_ConfigKIM](" _
                                       & "[IDcompany] [numeric](18, 0) NOT NULL," _
                                                      & " [Shift1] [nvarchar](250) NULL," _
                                                      & " [Level1] [nvarchar](250) NULL," _
                                                      & " [Shift2] [nvarchar](250) NULL," _
                                                      & " [Level2] [nvarchar](250) NULL," _
                                                   & " [Level3] [nvarchar](250) NULL ," _
                                                      & " [PathFile1] [nvarchar](250) NULL ," _
                                                      & " [PathFile2] [nvarchar](250) NULL " _
                                                      & " CONSTRAINT [PK_TAM_ConfigKIM] PRIMARY KEY CLUSTERED " _
                                       & "( [IDcompany] ASC ) ) ON [PRIMARY] "

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' This runs even when the create step failed, so a table that exists without
        ' PathImportLeave still gets the column.
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = "ALTER TABLE  TAM_ConfigKIM add  PathImportLeave [nvarchar](250) NULL"

            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try

    End Sub

    Private Sub frmSetUpExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must come before the select, since the query and the column read below need both
        ' the table and the column.
        AddTable()
        Dim myx As Mydata
        Dim data As New DataSet
        myx = New Mydata(adoConn, "", "")
        sqlStr = " SELECT * FROM TAM_ConfigKIM  Where IDcompany=1"
        myx.GetDataset(data, sqlStr, "TAM_ConfigKIM", False)
        If data.Tables("TAM_ConfigKIM").Rows.Count > 0 Then
            ' Appending "" turns a DBNull into an empty string, so a new row with no path shows a
            ' blank box.
            PathImportLeave.Text = data.Tables("TAM_ConfigKIM").Rows(0).Item("PathImportLeave") & ""

        Else
            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()

                ' Only the key is set, and the other columns stay NULL; this gives the save update
                ' a row to change.
                cmdsqlStr = " insert into TAM_ConfigKIM(IDcompany)  Values (1) "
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

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cExecute = New connExecute("")
        ' With no WHERE clause, every row in the table gets the path.
        cmdsqlStr = " Update  TAM_ConfigKIM  set  PathImportLeave=?  "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", PathImportLeave.Text & "")

        cExecute.ExecuteNonQuery()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
