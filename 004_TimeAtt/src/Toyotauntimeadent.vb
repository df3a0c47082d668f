' Button6 opens the email configuration form as a modal dialog.
Imports System.Data.SqlClient
Public Class Toyotauntimeadent

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim obj As New frmSetConfigEmail_com
        obj.ShowDialog()

    End Sub

End Class
