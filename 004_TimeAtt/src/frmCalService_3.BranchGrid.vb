' Clicking a link cell in grdBranch lists every Service row for that row's branch and group with a
' positive value in the clicked column, then shows each person's quantity and amount and the two
' totals in a message box.
Imports Janus.Windows.GridEX

Partial Public Class frmCalService_3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used as the loop variable, so after a click it still holds the last matched row.
    ''' </summary>
    Dim dr As DataRow

    Private Sub grdBranch_LinkClicked(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles grdBranch.LinkClicked
        ' Apostrophes are doubled so names containing them keep the Select filter valid.
        Dim _select As String = " CMBName='" & Convert.ToString(grdBranch.GetValue("CMBName")).Replace("'", "''") & "' and JG ='" & Convert.ToString(grdBranch.GetValue("GroupName")).Replace("'", "''") & "' and  " & e.Column.Key & " >0 "
        Dim r() As DataRow = ds_Table.Tables("Service").Select(_select)
        Dim sData As String = ""
        Dim sumQty, sumAmount As Double
        sumQty = 0
        sumAmount = 0
        If r.Length > 0 Then
            For Each dr In r
                If sData = "" Then
                    ' The amount column is the clicked key with D replaced by B, e.g. D3 pairs
                    ' with B3.
                    sData = dr("PersonCode") & "  " & dr("Name_Surname") & " = " & dr(e.Column.Key) & " = " & dr(e.Column.Key.Replace("D", "B")) & vbCr
                Else
                    sData += dr("PersonCode") & "  " & dr("Name_Surname") & " = " & dr(e.Column.Key) & " = " & dr(e.Column.Key.Replace("D", "B")) & vbCr
                End If
                ' Val turns a non-numeric or empty cell into 0, so such cells add nothing to the
                ' totals.
                sumQty += Val(dr(e.Column.Key))
                sumAmount += Val(dr(e.Column.Key.Replace("D", "B")))
            Next
        End If
        ' If no rows match, no message box is shown.
        If Not sData = "" Then
            sData &= "รวม = " & sumQty & vbCr
            sData &= "จำนวนเงิน = " & sumAmount
            MessageBox.Show(sData, "ยอด")
        End If
    End Sub

    Private Sub grdBranch_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdBranch.FormattingRow

    End Sub
End Class
