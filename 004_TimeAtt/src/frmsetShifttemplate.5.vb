Imports System.Data.OleDb
Imports System.Math

Partial Public Class frmsetShifttemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Day checkboxes share this handler; each Tag holds its tx_Day index.
    ''' </summary>
    Private Sub ckHCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.Checked = True Then
            ' Val reads a non-numeric Tag as 0.
            tx_Day(Val(sender.tag)).BackColor = Color.FromArgb(192, 192, 255)
        Else
            tx_Day(Val(sender.tag)).BackColor = Color.LemonChiffon
        End If
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub
End Class
