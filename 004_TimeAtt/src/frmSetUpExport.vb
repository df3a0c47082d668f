' Keeps one row of export settings in TAM_ConfigKIM and edits it on this form. On load, AddTable
' makes sure the table and its PathImportLeave column exist. The form then reads the row for
' IDcompany 1 into the text boxes, or inserts that row if it is missing. Button1 writes the boxes
' back. Each write builds a new shared cExecute and then sets sqlStr, connection and transaction
' in that order.
Imports System.Data.SqlClient
Public Class frmSetUpExport

    ''' <summary>
    ''' Runs CREATE TABLE and then ALTER TABLE, each in its own transaction. When either fails, for
    ''' example because the table or column already exists, it is rolled back and the error is
    ''' ignored, so this can run on every load.
    ''' </summary>
    Public Sub AddTable()
        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = "CREATE TABLE [dbo].[TAM_ConfigKIM]([IDcompany] [numeric](18, 0) NOT NULL, [Shift1] [nvarchar](250) NULL, [Level1] [nvarchar](250) NULL, [Shift2] [nvarchar](250) NULL, [Level2] [nvarchar](250) NULL, [Level3] [nvarchar](250) NULL , [PathFile1] [nvarchar](250) NULL , [PathFile2] [nvarchar](250) NULL  CONSTRAINT [PK_TAM_ConfigKIM] PRIMARY KEY CLUSTERED ( [IDcompany] ASC ) ) ON [PRIMARY] "
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()
        Catch ex As Exception
            cExecute.Rollback()
        End Try
        ' Runs even if the CREATE failed, so a table made before PathImportLeave existed still
        ' gains that column.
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
        ' Must come before the SELECT, because reading PathImportLeave below needs that column to
        ' exist.
        AddTable()

        Dim ds As New DataSet, c_data_get As Mydata
        c_data_get = New Mydata(adoConn, "", "")
        sqlStr = " SELECT * FROM TAM_ConfigKIM  Where IDcompany=1"
        c_data_get.GetDataset(ds, sqlStr, "TAM_ConfigKIM", False)

        If ds.Tables("TAM_ConfigKIM").Rows.Count > 0 Then
            ' Appending "" turns a DBNull column into an empty string, since the columns are
            ' nullable.
            Shift1.Text = ds.Tables("TAM_ConfigKIM").Rows(0)("Shift1") & ""
            Shift2.Text = ds.Tables("TAM_ConfigKIM").Rows(0)("Shift2") & ""
            Level1.Text = ds.Tables("TAM_ConfigKIM").Rows(0)("Level1") & ""
            Level2.Text = ds.Tables("TAM_ConfigKIM").Rows(0)("Level2") & ""
            Level3.Text = ds.Tables("TAM_ConfigKIM").Rows(0)("Level3") & ""
            PathFile1.Text = ds.Tables("TAM_ConfigKIM").Rows(0)("PathFile1") & ""
            PathFile2.Text = ds.Tables("TAM_ConfigKIM").Rows(0)("PathFile2") & ""
            PathImportLeave.Text = ds.Tables("TAM_ConfigKIM").Rows(0)("PathImportLeave") & ""
        Else
            ' With no row for company 1, only the key is inserted, so a later Update has a row to
            ' change.
            Try
                cExecute = New connExecute("")
                cExecute.BeginTransaction()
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
        ' Closes the form without saving.
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cExecute = New connExecute("")
        ' There is no WHERE clause, so every row in the table is updated. The parameters below are
        ' added in the same order as the ? placeholders.
        cmdsqlStr = " Update  TAM_ConfigKIM  set  Shift1=?  , Shift2=? , Level1=? , Level2=? , Level3=? , PathFile1=? , PathFile2=? ,PathImportLeave=?  "
        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        cExecute.sqlParameter_Value("@p1", "NV", Shift1.Text & "")
        cExecute.sqlParameter_Value("@p2", "NV", Shift2.Text & "")
        cExecute.sqlParameter_Value("@p3", "NV", Level1.Text & "")
        cExecute.sqlParameter_Value("@p4", "NV", Level2.Text & "")
        cExecute.sqlParameter_Value("@p5", "NV", Level3.Text & "")
        cExecute.sqlParameter_Value("@p6", "NV", PathFile1.Text & "")
        cExecute.sqlParameter_Value("@p7", "NV", PathFile2.Text & "")
        cExecute.sqlParameter_Value("@p8", "NV", PathImportLeave.Text & "")
        ' Runs without the Begin/Commit transaction used by the other writes.
        cExecute.ExecuteNonQuery()
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
