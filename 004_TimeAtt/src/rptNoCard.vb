' Lets the user pick a date range and runs a report of cards missing from the person data,
' filtered on DateI between the two dates. Loading sets both dates to now and applies English
' labels when Lang is E.
Imports System.Resources
Public Class rptNoCard

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cry1.Connect = "dsn=cperson;uid=" & TUID & ";pwd=" & TPW
        LoginTime.Ck_ReportISO("111")
        cry1.Formulas(20) = "TigerNo = '" & T_TigerNo & "'"
        cry1.Formulas(21) = "ISONo = '" & T_ISONo & "'"
        cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\rptCardNotinPerson.rpt"
        ' BETWEEN includes both ends, so the default range, with both pickers set to Now on load,
        ' covers just that one converted date.
        cry1.SQLQuery = " FROM rptCardNotPerson  Where " & _
                        " DateI between  '" & ConvertDate(ccb1.Value) & "' and '" & ConvertDate(ccb2.Value) & "' "
        cry1.Formulas(1) = "TXT_ReportName = '" & ModulBut.Report_Name.รายงานบัตรที่ไม่มีในฐานข้อมูล & "'"
        cry1.Formulas(2) = "TXT_Company = '" & LoginTime.Company_Name & "'"
        cry1.Formulas(3) = "Lang = '" & LoginTime.Lang & "'"
        ' Action is set last so the report runs only after the connection, file, query and every
        ' formula are in place.
        cry1.Action = 1
    End Sub

    Public Sub LoadLang()
        ' For any other Lang value the designer texts stay unchanged.
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Me.Text = LoginTime.Ck_Label(Me.Name, 2)
            Me.GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 1)
            Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Me.Button2.Text = LoginTime.Ck_Label(Me.Name, 4)
        End If
    End Sub
    
    Private Sub rptNoCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ccb1.Value = Now()
        ccb2.Value = Now()
        LoadLang()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
