' Keeps one row per company in TAM_ConfigEVVETIA that holds the Shift1 value edited on this form.
' On load the form first tries to create the table. It then reads the current company's row, or
' inserts a row holding only IDcompany when none exists. Saving writes the Shift1 text box back to
' that row; the other columns are not read or written here.
Imports System.Data.SqlClient
Public Class frmSetUpExportCalrivel
    Public Sub AddTable()
        ' The CREATE runs in a transaction. If it fails, for example because the table already
        ' exists from an earlier load, the catch rolls it back and the form carries on.
        cExecute = New connExecute("")
        Try
            cExecute.BeginTransaction()
            cmdsqlStr = "CREATE TABLE [dbo].[TAM_ConfigEVVETIA](" & _
                        "[IDcompany] [numeric](18, 0) NOT NULL, " & _
                        "[Shift1] [nvarchar](250) NULL, " & _
                        "[Level1] [nvarchar](250) NULL, " & _
                         "[Shift2] [nvarchar](250) NULL, " & _
                          "[Level2] [nvarchar](250) NULL, " & _
                           "[Level3] [nvarchar](250) NULL , " & _
                           "[PathFile1] [nvarchar](250) NULL , " & _
                           "[PathFile2] [nvarchar](250) NULL  " & _
                           "CONSTRAINT [PK_TAM_ConfigEVVETIA] PRIMARY KEY CLUSTERED ( " & _
                        "[IDcompany] ASC " & _
                        ") " & _
                        ") ON [PRIMARY] "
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
        AddTable()
        Dim dsMain As New DataSet
        Dim db As Mydata
        db = New Mydata(adoConn, "", "")
        sqlStr = " SELECT * FROM TAM_ConfigEVVETIA     " & _
              "Where IDcompany = " & LoginTime.ID_Company
        db.GetDataset(dsMain, sqlStr, "TAM_ConfigEVVETIA", False)
        ' IDcompany is the primary key, so at most one row can match and only row 0 is used.
        If dsMain.Tables("TAM_ConfigEVVETIA").Rows.Count > 0 Then
            ' Appending an empty string turns a DBNull column into an empty text value.
            Shift1.Text = dsMain.Tables("TAM_ConfigEVVETIA").Rows(0)("Shift1") & ""
        Else

            Try

                cExecute = New connExecute("")
                cExecute.BeginTransaction()
                ' Seeds the company's row with all other columns NULL, so that the UPDATE in
                ' Button1_Click has a row to match.
                cmdsqlStr = " insert into TAM_ConfigEVVETIA(IDcompany)  Values (" & LoginTime.ID_Company & ") "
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
        cmdsqlStr = " Update  TAM_ConfigEVVETIA  set  Shift1=?  Where IDcompany = " & LoginTime.ID_Company

        cExecute.sqlStr = cmdsqlStr
        cExecute.cmdConnection()
        ' Shift1 is bound as a parameter, while the company ID is concatenated into the SQL. The
        ' success message shows without checking how many rows changed.
        cExecute.sqlParameter_Value("@p1", "NV", Shift1.Text & "")

        cExecute.ExecuteNonQuery()

        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
