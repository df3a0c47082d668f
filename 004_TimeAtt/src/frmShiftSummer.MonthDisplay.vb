' Fills the twelve ML entries with M values in order, starting at the month picked in mccMonth and
' wrapping past 12; closing the picker reruns this, while the grid and text-box handlers do
' nothing.
Imports System.Data.SqlClient
Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.ExplorerBar
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.GridEX.EditControls
Partial Public Class frmShiftSummer
    Inherits System.Windows.Forms.Form

    Sub ShowMonth()
        Dim mon As Integer
        Dim i As Integer

        ' With no picker text, the ML entries keep their current text.
        If mccMonth.Text = "" Then Exit Sub

        ' Starting one below the picked value lets the first increment land on it; with value 11,
        ' entries 0 to 11 take M indexes 10, 11, 0, 1 and so on up to 9.
        mon = mccMonth.Value - 1

        For i = 1 To 12
            mon = mon + 1
            If mon > 12 Then mon = 1
            ML.Item(i - 1).Text = M(mon - 1)
        Next i
    End Sub

    Private Sub mccMonth_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccMonth.CloseUp
        Call ShowMonth()
    End Sub


    Private Sub gexPerson_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gexPerson.FormattingRow
    End Sub

    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T11_3.TextChanged
    End Sub


    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T11_5.TextChanged
    End Sub


End Class
