Imports System.Data.SqlClient
Public Class frmReportC
  
    ''' <summary>
    ''' _case picks the report, and both the Load handler and Button1 branch on it. Button1 runs a
    ''' report for 1, 2, 3, 4, 41, 5 and 20. Load sets a title for all of these except 20. Any other
    ''' value sets only the connection and formulas 20 and 21, and runs nothing.
    ''' </summary>
    Public _case As Integer
    ''' <summary>
    ''' Code_Report is passed to LoginTime.Ck_ReportISO only when Ck_TypeProgram_Telrovik is 1.
    ''' </summary>
    Public Code_Report As String

    Sub LoadLang()
        ' Labels are replaced only when Lang is "E". Otherwise the designer text stays.
        If ModulClass.Lang = "E" Then
            With LoginTime
                ' LoadLabel is called with this form's name before Ck_Label reads entries 1 to 3
                ' for the same name.
                .LoadLabel(Me.Name)
                Me.Text = .Ck_Label(Me.Name, 1)
                Button1.Text = .Ck_Label(Me.Name, 2)
                Button2.Text = .Ck_Label(Me.Name, 3)
            End With
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Sets the connection and the shared formulas, then fills the report file, query and
    ''' case-specific formulas. Setting Action to 1 runs the report with everything assigned so far.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Connects through the ODBC data source "cperson", using the user id and password held in
        ' ModulClass.
        cry1.Connect = "dsn=cperson;uid=" & ModulClass.TUID & ";pwd=" & ModulClass.TPW
        If Ck_TypeProgram_Telrovik = 1 Then
            ' Appending "" turns a Nothing Code_Report into an empty string before the call.
            LoginTime.Ck_ReportISO(Code_Report & "")
        End If
      
        ' Formulas 20 and 21 are set before the Select, so every case receives TigerNo and ISONo.
        ' Slots 1 to 6 are filled per case.
        cry1.Formulas(20) = "TigerNo = '" & ModulClass.T_TigerNo & "'"
        cry1.Formulas(21) = "ISONo = '" & ModulClass.T_ISONo & "'"
        Select Case _case
          
            Case 1
                cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\rptTAM_SETUPCompany.rpt"
                ' Only a FROM/WHERE clause is given, limited to the logged-in company's
                ' ID_Company. Case 3, by contrast, supplies a complete SELECT.
                cry1.SQLQuery = " FROM TAM_SETUPCompany Where TAM_SETUPCompany.ID_Company=" & LoginTime.ID_Company
                cry1.Formulas(1) = "TXT_ReportName = '" & Report_Name.รายงานการตั้งค่าบริษัท & "'"
                cry1.Formulas(2) = "TXT_Company = '" & LoginTime.Company_Name & "'"
                cry1.Formulas(3) = "Lang = '" & LoginTime.Lang & "'"
                cry1.Formulas(4) = "txt25 = '" & LoginTime.Name_Special1 & "'"
                cry1.Formulas(5) = "txt26 = '" & LoginTime.Name_Special2 & "'"
                cry1.Formulas(6) = "txt27= '" & LoginTime.Name_Special3 & "'"
                cry1.Action = 1

            Case 2
                cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\rptTAM_Shift.rpt"
                cry1.SQLQuery = " FROM TAM_Shift Where TAM_Shift.ID_Company=" & LoginTime.ID_Company
                cry1.Formulas(1) = "TXT_ReportName = '" & Report_Name.รายงานการตั้งค่ากะงาน & "'"
                cry1.Formulas(2) = "TXT_Company = '" & LoginTime.Company_Name & "'"
                cry1.Formulas(3) = "Lang = '" & LoginTime.Lang & "'"
                cry1.Action = 1

            Case 3
                cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\rptShiftTemplate.rpt"

                ' The title is the report name, four spaces, then TextBox2's text. This is the
                ' year that Load placed there unless the user changed it.
                cry1.Formulas(1) = "TXT_ReportName = '" & Report_Name.รายงานการตั้งกะแม่แบบ & "    " & TextBox2.Text & "'"
                cry1.Formulas(2) = "TXT_Company = '" & LoginTime.Company_Name & "'"
                ' Val reads the leading number of TextBox2, so "12ab" gives 12 and non-numeric
                ' text gives 0. Rows are sorted by sName, then Work_month.
                cry1.SQLQuery = " select * from rptShiftTemplate  Where Work_Year =" & Val(TextBox2.Text) & "  and ID_Company=" & LoginTime.ID_Company & " order by sName , Work_month "

                cry1.Action = 1

            Case 4
                cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\rptTAM_Shift2.rpt"
                ' Same query and formulas as case 2; only the report file differs.
                cry1.SQLQuery = " FROM TAM_Shift Where TAM_Shift.ID_Company=" & LoginTime.ID_Company
                cry1.Formulas(1) = "TXT_ReportName = '" & Report_Name.รายงานการตั้งค่ากะงาน & "'"
                cry1.Formulas(2) = "TXT_Company = '" & LoginTime.Company_Name & "'"
                cry1.Formulas(3) = "Lang = '" & LoginTime.Lang & "'"
                cry1.Action = 1
            Case 41
                ' Uses a report under the hotel subfolder and a fixed English title instead of a
                ' Report_Name value. The query matches cases 2 and 4.
                cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\hotel\rptTAM_Shift3.rpt"
                cry1.SQLQuery = " FROM TAM_Shift Where TAM_Shift.ID_Company=" & LoginTime.ID_Company
                cry1.Formulas(1) = "TXT_ReportName = 'Report - Working Shift Table with Comment '"
                cry1.Formulas(2) = "TXT_Company = '" & LoginTime.Company_Name & "'"
                cry1.Formulas(3) = "Lang = '" & LoginTime.Lang & "'"
                cry1.Action = 1

          

            Case 5
                cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\rptConfigLeave.rpt"
                cry1.SQLQuery = "  FROM   TAM_ConfigLeave INNER JOIN TAM_Leave ON  TAM_ConfigLeave.ID_Leave = TAM_Leave.ID_Leave  Where TAM_ConfigLeave.ID_Company=" & LoginTime.ID_Company & " order by TAM_ConfigLeave.Leave_Level , TAM_Leave.ID_Leave "
                cry1.Formulas(1) = "TXT_ReportName = '" & Report_Name.รายงานการตั้งค่าเรื่องการลา & "'"
                cry1.Formulas(2) = "TXT_Company = '" & LoginTime.Company_Name & "'"
                cry1.Formulas(3) = "Lang = '" & LoginTime.Lang & "'"
                cry1.Action = 1
            Case 20

                cry1.ReportFileName = Application.StartupPath & "\Reports\ReportTime\test.rpt"
                ' Only formulas 20 and 21 reach this report, and Load gives it no title.
                cry1.SQLQuery = " FROM  PNT_Person Where PNT_Person.ID_Company=" & LoginTime.ID_Company

                cry1.Action = 1
            
          
        End Select
    End Sub

    ''' <summary>
    ''' LoadLang runs first. TextBox1 then shows the same title that Button1 passes for the chosen
    ''' case.
    ''' </summary>
    Private Sub frmReportC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        Select Case _case
            Case 1
                TextBox1.Text = Report_Name.รายงานการตั้งค่าบริษัท
            Case 2
                TextBox1.Text = Report_Name.รายงานการตั้งค่ากะงาน
            Case 3
                TextBox1.Text = Report_Name.รายงานการตั้งกะแม่แบบ
                ' Only case 3 reveals Label1 and TextBox2, because only its query filters on a
                ' year.
                Label1.Visible = True
                TextBox2.Visible = True
                ' Defaults the year to the current year. Now.Year is an Integer implicitly
                ' converted to text.
                TextBox2.Text = Now.Year

            Case 4
                TextBox1.Text = Report_Name.รายงานการตั้งค่ากะงาน
            Case 41
                TextBox1.Text = "Report - Working Shift Table with Comment "
            Case 5
                TextBox1.Text = Report_Name.รายงานการตั้งค่าเรื่องการลา
            
        End Select
       
    End Sub

  

End Class
