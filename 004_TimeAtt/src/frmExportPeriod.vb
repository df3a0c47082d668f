''' <summary>
''' The common body of the small export screens: a period picked by two dates, the rows of the
''' period shown in a grid (Show) and written to an Excel workbook (Export). A screen gives its
''' caption and the rows of a period (GetData).
''' </summary>
Public Class frmExportPeriod
    Inherits System.Windows.Forms.Form

    Protected WithEvents Panel1 As New Panel
    Protected dtpStart As New DateTimePicker
    Protected dtpEnd As New DateTimePicker
    Protected WithEvents btnShow As New Button
    Protected WithEvents btnExport As New Button
    Protected WithEvents btnClose As New Button
    Protected gexData As New Janus.Windows.GridEX.GridEX
    Protected da As New Mydata(adoConn, "", "")
    Protected Data As DataTable

    Public Sub New()
        MyBase.New()
        Dim lbl As New Label
        lbl.Text = "ช่วงวันที่"
        lbl.AutoSize = True
        lbl.Location = New Point(10, 13)
        dtpStart.Format = DateTimePickerFormat.Short
        dtpStart.SetBounds(70, 10, 100, 20)
        dtpStart.Value = New Date(Today.Year, Today.Month, 1)
        dtpEnd.Format = DateTimePickerFormat.Short
        dtpEnd.SetBounds(180, 10, 100, 20)
        dtpEnd.Value = dtpStart.Value.AddMonths(1).AddDays(-1)
        btnShow.SetBounds(290, 7, 80, 26)
        btnShow.Text = "แสดง"
        btnExport.SetBounds(380, 7, 100, 26)
        btnExport.Text = "Export Excel"
        btnClose.SetBounds(490, 7, 80, 26)
        btnClose.Text = "ปิด"
        Panel1.Dock = DockStyle.Top
        Panel1.Height = 40
        Panel1.Controls.AddRange(New Control() {lbl, dtpStart, dtpEnd, btnShow, btnExport, btnClose})
        gexData.Dock = DockStyle.Fill
        gexData.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.ClientSize = New Size(760, 450)
        Me.Controls.Add(gexData)
        Me.Controls.Add(Panel1)
    End Sub

    ''' <summary>The rows of the period from ts to te, both days included.</summary>
    Protected Overridable Function GetData(ByVal ts As Date, ByVal te As Date) As DataTable
        Return New DataTable
    End Function

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShow.Click
        ShowData()
    End Sub

    Protected Sub ShowData()
        Me.Cursor = Cursors.WaitCursor
        Try
            Data = GetData(dtpStart.Value.Date, dtpEnd.Value.Date)
            Data.TableName = "Data"
            gexData.SetDataBinding(Data, "")
            gexData.RetrieveStructure()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If Data Is Nothing Then ShowData()
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Excel (*.xlsx)|*.xlsx"
        sfd.FileName = Me.Text & " " & dtpStart.Value.ToString("yyyyMMdd") & "-" & dtpEnd.Value.ToString("yyyyMMdd") & ".xlsx"
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
        Using wb As New ClosedXML.Excel.XLWorkbook()
            wb.Worksheets.Add(Data, "Data")
            wb.SaveAs(sfd.FileName)
        End Using
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
