''' <summary>
''' Shows a prepared Crystal report in a viewer: the caller must set _ReportFile and DisplayTree
''' before the form loads, because each Load handler copies one of them onto the viewer.
''' </summary>
Public Class FrmReportView

    Public _ReportFile As ReportClass
    Public DisplayTree As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FrmReportView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CrystalReportViewer1.ReportSource = _ReportFile
        CrystalReportViewer1.Show()
    End Sub

    Private Sub CrystalReportViewer1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrystalReportViewer1.Load
        CrystalReportViewer1.DisplayGroupTree = DisplayTree
    End Sub
End Class
