''' <summary>
''' Deletes one person's day records over a chosen date range after a Yes/No confirmation. The
''' caller sets PersonID and TName first, and Button2 logs the request and then runs a single DELETE
''' on TAM_TimeDay inside a transaction, rolling back and showing the error if it fails.
''' </summary>
Public Class frmDelDay
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Appended directly into the WHERE clause, so it must be set before Button2 is clicked.
    ''' </summary>
    Public PersonID As Double
    Public TName As String

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลระบบใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The log entry is written before the delete runs, so it exists even if the delete fails.
        UpdateLogfile("Delete Data After Process Day  ", ccb1.Value.Date & "", ccb2.Value.Date & "", TName)
        Try
            cExecute = New connExecute("")
            cExecute.BeginTransaction()
            ' BETWEEN includes both ends, so a range from the 1st to the 3rd removes three
            ' workdays; a start later than the end matches nothing.
            cmdsqlStr = " DELETE TAM_TimeDay " & _
               "  WHERE ( TAM_TimeDay.workday  between  '" & ConvertDate(ccb1.Value.Date) & "' and '" & ConvertDate(ccb2.Value.Date) & _
               "'  )  and  PersonID  = " & PersonID
            cExecute.sqlStr = cmdsqlStr
            cExecute.cmdConnection()
            cExecute.Transaction()
            cExecute.ExecuteNonQuery()
            cExecute.Commit()

        Catch ex As Exception
            cExecute.Rollback()
            MessageBox.Show(ex.Message, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On failure the form stays open so the user can retry.
            Exit Sub
        End Try
        cExecute.Close()
        MessageBox.Show(TMsg.ลบ & TMsg.เสร็จเรียบร้อย & " หลังการประมวล  ", TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub frmDelDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#End Region
End Class
