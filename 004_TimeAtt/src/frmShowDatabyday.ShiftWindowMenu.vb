' Opens the shift-setting window for the person and work day in the row currently selected in
' gexTime, from a menu item of frmShowDatabyday.
Imports TimeAtt.ModulClass
Imports Janus.Windows.GridEX
Imports TimeAtt.CommonReport
Imports System.Data.SqlClient

Partial Public Class frmShowDatabyday
    Inherits System.Windows.Forms.Form

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Try

            ' The window is shown non-modally with its button bar hidden; any exception while
            ' reading the selected row's values is caught and ignored, so nothing opens.
            Dim fType As New frmsetShift
            fType.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            fType.Text = gexTime.GetValue("NName")
            fType.ButtonBar1.Visible = False
            fType.ck_show = 1   'Private ระบบ
            fType.tmpID = gexTime.GetValue("PersonID")
            fType.Left = 5
            fType.Width = 620
            fType.ckDate = gexTime.GetValue("WorkDay")

            fType.StartPosition = FormStartPosition.CenterScreen
            fType.Show()
        Catch ex As Exception


        End Try

    End Sub

End Class
