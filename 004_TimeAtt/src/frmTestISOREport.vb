''' <summary>
''' The ISO settings of the time reports (ADM_Report rows of program TA): each report's code with
''' the form number (TigerNo) and ISO number (ISONo) printed on it.
''' </summary>
Public Class frmTestISOREport
    Inherits frmTableEdit

    Public Sub New()
        MyBase.New()
        Me.Text = "ตั้งค่ารายงาน ISO"
        TableName = "ADM_Report"
        Where = "Report_Prog = 'TA'"
        OrderBy = "Report_Code"
        Defaults.Add("Report_Prog", "TA")
        Hidden.Add("Report_Prog")
        Captions.Add("Report_Code", "รหัสรายงาน")
        Captions.Add("TigerNo", "เลขที่แบบฟอร์ม")
        Captions.Add("ISONo", "ISO No.")
    End Sub
End Class
