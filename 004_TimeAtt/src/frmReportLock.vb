''' <summary>
''' Runs a Crystal report of rows from the payroll-send processing log for the logged-in company,
''' dated between c1 and c2. Button3 sets the connection, report file, query and two header formulas
''' before starting the report, and Button4 closes the form.
''' </summary>
Public Class frmReportLock

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        'Report 
        cry1.Connect = "dsn=cperson;" & "uid=" & TUID & ";pwd=" & TPW
        cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\rptLojR.rpt"
        ' The upper bound is the day after c2, excluded, so entries timed during the last selected day still
        ' fall inside the range.
        cry1.SQLQuery = " FROM  TAP_LogProcessSentTopayroll  " & _
                 "Where  IDCompany=" & LoginTime.ID_Company & _
                 " and DateProcess >= '" & M_Num.ConvertDate(c1.Value) & _
                 "' AND DateProcess < '" & M_Num.ConvertDate(c2.Value.AddDays(1)) & "'   order by DateProcess  "
        cry1.set_Formulas(1, "TXT_ReportName = 'รายงานผู้ประมวลผลเวลาการทำงานส่งระบบเงินเดือน'")
        cry1.set_Formulas(2, "TXT_Company = '" & LoginTime.Company_Name & "'")

        ' This is set last so that the connection, file, query and formulas are all in place when
        ' the report runs.
        cry1.Action = 1

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '-- ออกจากหน้านี้
        Me.Close()
    End Sub

    Private Sub frmReportLock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both pickers start at now, so an untouched form reports only the current day.
        Me.c1.Value = Now
        Me.c2.Value = Now
    End Sub

End Class
