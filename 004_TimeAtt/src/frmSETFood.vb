' Shows the TAP_SETFood rows for the logged-in company in a grid, ordered by Y_. On load, AddDB
' probes the table and creates it when missing, and getNoteLeave then reloads and binds it. The
' table is keyed on IDCompany plus Y_, and the first load seeds rows 0 to 50. Saving writes grid
' edits back through the adapter, reloads the grid and confirms. The grid stamps LastUpdate on
' each record it updates.
Imports Microsoft.VisualBasic.FileSystem
Imports System.Data.SqlClient


Public Class frmSETFood


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private da_Note As New Mydata(adoConn, "", "")
    Private ds_Note As New DataSet
    Sub getNoteLeave()
        ' Existing control bindings are cleared so each reload rebinds the grid from scratch.
        gexStatus.DataBindings.Clear()

        Try
            ' On the first call the table is not yet in the dataset, so Clear fails and the empty
            ' Catch lets loading continue.
            ds_Note.Tables("TAP_SETFood").Clear()
        Catch
        End Try

        sqlStr = "SELECT  * FROM  TAP_SETFood  Where  IDCompany=" & LoginTime.ID_Company & "  order by [Y_] "
        da_Note.GetDataset(ds_Note, sqlStr, "TAP_SETFood", False)
        gexStatus.SetDataBinding(ds_Note, "TAP_SETFood")
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Commits the cell still being edited into the dataset so the adapter's Update includes
        ' it.
        gexStatus.UpdateData()
        da_Note.Update(ds_Note, "TAP_SETFood")
        ' Reloads so the grid shows the stored state after the save.
        getNoteLeave()

        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK)
    End Sub

    Private Sub frmSetOTbyShift_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AddDB runs first so a missing table is created and seeded before getNoteLeave queries
        ' it.
        AddDB()

        getNoteLeave()
    End Sub

    Sub AddDB()
        Try
            ds_Note.Tables("TAP_SETFood").Clear()
        Catch ex As Exception

        End Try
        Try

            sqlStr = "SELECT  * FROM  TAP_SETFood  Where  IDCompany=" & LoginTime.ID_Company & "  order by [Y_] "
            da_Note.GetDataset(ds_Note, sqlStr, "TAP_SETFood", False)
        Catch ex As Exception
            ' Only SQL Server's exact missing-table message triggers creation, and any other load
            ' error is ignored.
            If (ex.Message = "Invalid object name 'TAP_SETFood'.") Then
                Try
                    cExecute = New connExecute("")
                    ' If creating the table fails, it is rolled back, the error is shown and
                    ' seeding is skipped.
                    cExecute.BeginTransaction()
                    cmdsqlStr = " CREATE TABLE  [TAP_SETFood](" & _
                                " [IDCompany] [int] NOT NULL," & _
                                "[Y_] [int] NOT NULL," & _
                                "[Money] [float] NULL," & _
                                "[LastUpdate] [varchar](100) NULL," & _
                                " CONSTRAINT [PK_TAP_SETFood] PRIMARY KEY CLUSTERED " & _
                                "(" & _
                                "[IDCompany] ASC," & _
                                "	[Y_] ASC" & _
                                ")" & _
                                " ) ON [PRIMARY] "



                    cExecute.sqlStr = cmdsqlStr
                    cExecute.cmdConnection()
                    cExecute.Transaction()
                    cExecute.ExecuteNonQuery()
                    cExecute.Commit()
                Catch ex33 As Exception
                    cExecute.Rollback()
                    MessageBox.Show(ex33.Message, TMsg.ข้อความ, MessageBoxButtons.OK)
                    Exit Sub
                End Try

                ' 0 To 50 is inclusive, so the loop inserts 51 rows with Y_ values 0 through 50
                ' and Money 0. Each insert runs in its own transaction, so a failed one is rolled
                ' back alone and the loop goes on.
                For i As Integer = 0 To 50
                    Try
                        cExecute = New connExecute("")
                        cExecute.BeginTransaction()
                        cmdsqlStr = " insert into  [TAP_SETFood]([IDCompany],[Y_],[Money] ) Values(" & LoginTime.ID_Company & "," & i & " ,0 ) "

                        cExecute.sqlStr = cmdsqlStr
                        cExecute.cmdConnection()
                        cExecute.Transaction()
                        cExecute.ExecuteNonQuery()
                        cExecute.Commit()
                    Catch ex33 As Exception
                        cExecute.Rollback()
                    End Try
                Next
            End If

        End Try

    End Sub


    Private Sub gexStatus_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gexStatus.UpdatingRecord
        Try
            ' For example, user name "abc" gives LastUpdate "HR-abc", and errors are ignored so
            ' the update still proceeds.
            gexStatus.SetValue("LastUpdate", "HR-" & Log_userName)
        Catch ex As Exception
        End Try

    End Sub
   
End Class
