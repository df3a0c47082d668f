Imports System.Data.SqlClient
Imports System.Net.Mail

''' <summary>
''' The automatic mail of the day-processing run (process type 198): each working employee of the
''' company who was absent or late between S_Date and E_Date gets a mail listing those days. The
''' texts are the absence and late subjects and bodies kept in TAM_Email_BrireRo (the same as the
''' absence mail screen, {พนักงาน} standing for the list, {จาก} and {ถึง} for the dates); the mail
''' server is the company's in TAM_SETUPCompany.
''' </summary>
Public Class sendEmail_Ralvebex
    Public CompanyID As Integer
    Public S_Date As Date
    Public E_Date As Date

    Public Sub Send()
        Dim da As New Mydata(adoConn, "", "")
        Dim dtSetup As DataTable = da.GetDataTable("select * from TAM_SETUPCompany where ID_Company = @c", "TAM_SETUPCompany", _
                                                   New SqlParameter() {New SqlParameter("@c", CompanyID)})
        Dim dtText As DataTable = da.GetDataTable("select * from TAM_Email_BrireRo", "TAM_Email_BrireRo")
        If dtSetup.Rows.Count = 0 OrElse dtText.Rows.Count = 0 Then Exit Sub
        Dim setup As DataRow = dtSetup.Rows(0)
        Dim texts As DataRow = dtText.Rows(0)

        Dim smtp As New SmtpClient(setup("smtpHost") & "")
        smtp.Port = If(Val(setup("smtpPort") & "") > 0, CInt(Val(setup("smtpPort") & "")), 25)
        smtp.EnableSsl = (setup("smtpUsessl") & "").ToLower = "true"
        If setup("smtpFrom") & "" <> "" Then smtp.Credentials = New System.Net.NetworkCredential(CStr(setup("smtpFrom") & ""), CStr(setup("smtppassword") & ""))

        SendEach(da, smtp, setup("smtpFrom") & "", "TAM_TimeDay.C_DayAbs_D > 0", texts("SubjectAbsence") & "", texts("BodyAbsence") & "", "ขาดงาน")
        SendEach(da, smtp, setup("smtpFrom") & "", "TAM_TimeDay.Late_TimeIn > 0", texts("SubjectLate") & "", texts("BodyLate") & "", "สาย (นาที)")
    End Sub

    Private Sub SendEach(ByVal da As Mydata, ByVal smtp As SmtpClient, ByVal From As String, ByVal Condition As String, _
                         ByVal Subject As String, ByVal Body As String, ByVal Caption As String)
        Dim dt As DataTable = da.GetDataTable("select PNT_Person.PersonID, PNT_Person.FnameT, PNT_Person.LnameT, PNT_PersonDetail.Email, " & _
            " TAM_TimeDay.WorkDay, TAM_TimeDay.Late_TimeIn from TAM_TimeDay inner join PNT_Person on TAM_TimeDay.PersonID = PNT_Person.PersonID " & _
            " inner join PNT_PersonDetail on PNT_Person.PersonID = PNT_PersonDetail.PersonID " & _
            " where PNT_Person.ResignStatus = 1 and PNT_Person.chkDeletePerson = 1 and PNT_Person.CompanyID = @c " & _
            " and TAM_TimeDay.WorkDay >= @s and TAM_TimeDay.WorkDay <= @e and " & Condition & _
            " order by PNT_Person.PersonID, TAM_TimeDay.WorkDay", "Person", _
            New SqlParameter() {New SqlParameter("@c", CompanyID), New SqlParameter("@s", S_Date.Date), New SqlParameter("@e", E_Date.Date)})
        Dim i As Integer = 0
        While i < dt.Rows.Count
            Dim first As DataRow = dt.Rows(i)
            Dim list As String = "<table style='border-collapse: collapse;width:600px;'><tr><th align='left'>" & first("FnameT") & " " & first("LnameT") & _
                "</th><th align='center'>" & Caption & "</th></tr>"
            While i < dt.Rows.Count AndAlso dt.Rows(i)("PersonID").Equals(first("PersonID"))
                Dim r As DataRow = dt.Rows(i)
                list &= "<tr><td>" & CDate(r("WorkDay")).ToString("d MMMM yyyy", CITH) & "</td><td align='center'>" & _
                    If(Caption = "ขาดงาน", "1", r("Late_TimeIn") & "") & "</td></tr>"
                i += 1
            End While
            list &= "</table>"
            If first("Email") & "" = "" Then Continue While
            Try
                Using Mail As New MailMessage()
                    Mail.BodyEncoding = System.Text.Encoding.UTF8
                    Mail.IsBodyHtml = True
                    Mail.To.Add((first("Email") & "").Trim)
                    Mail.From = New MailAddress(From)
                    Mail.Subject = Subject
                    Mail.Body = Body.Replace("{พนักงาน}", list).Replace("{จาก}", S_Date.ToString("d MMMM yyyy", CITH)).Replace("{ถึง}", E_Date.ToString("d MMMM yyyy", CITH))
                    smtp.Send(Mail)
                End Using
            Catch ex As Exception
                ' One address that fails does not stop the others.
            End Try
        End While
    End Sub
End Class
