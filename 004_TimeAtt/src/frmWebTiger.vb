''' <summary>
''' The notice the main window shows when a newer program is found: it tells the user, with the
''' version now running, and closes.
''' </summary>
Public Class frmWebTiger

    Private Sub frmWebTiger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text &= vbCrLf & "(" & Application.ProductVersion & ")"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
