''' <summary>
''' Previews and prints the grid handed in Ojb as it stands (its visible columns and rows), with
''' HStr_ as the page header, the columns fitted to the page width.
''' </summary>
Public Class frmPrintGrex
    Public Ojb As Janus.Windows.GridEX.GridEX
    Public HStr_ As String = ""

    Private Sub frmPrintGrex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GridEXPrintDocument1.GridEX = Ojb
        GridEXPrintDocument1.PageHeaderCenter = HStr_
        GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.ExpandCurrentColumn
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub chkLandscape_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLandscape.CheckedChanged
        GridEXPrintDocument1.DefaultPageSettings.Landscape = chkLandscape.Checked
        PrintPreviewControl1.InvalidatePreview()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Using dlg As New PrintDialog
            dlg.Document = GridEXPrintDocument1
            If dlg.ShowDialog() = DialogResult.OK Then GridEXPrintDocument1.Print()
        End Using
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
