''' <summary>
''' The company's report groupings (TAM_GroupReport): up to three levels, Group1 to Group3, each a
''' comma-separated list of the groupings a report is sorted by. Empty levels are kept as empty
''' text, as the report screen reads them.
''' </summary>
Public Class FrmGroupReport
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "กลุ่มรายงาน"
        TableName = "TAM_GroupReport"
        CompanyColumn = "ID_Company"
        Defaults.Add("Group1", "")
        Defaults.Add("Group2", "")
        Defaults.Add("Group3", "")
    End Sub
End Class
