' Records HR confirmations or returns of evaluations on EVP_MainEvolution rows and sends
' notification mail over SMTP. LoadConfig reads the company's SMTP settings into the form's text
' boxes and the TLS setting. sendEmail reads those boxes, so they must hold the settings before
' mail goes out. Button2_Click walks the grid-bound "Person" table in ds_Table. For each row it
' either confirms or returns the evaluation, calls sendEmail with mode 1 or 2 unless chkpl is
' "PHL", and then writes the new state to the database. ValidateEmailAddress checks an address box
' and throws on failure.
Imports Janus.Windows.GridEX
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security
Imports System.Text
Imports System.Net
Imports ExcelAccess = Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Imports Ionic.Zip

Partial Public Class frmAddevaPL_Fn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the SMTP boxes from the TAM_SETUPCompany row for LoginTime.ID_Company, then sets the
    ''' process-wide TLS protocols. It expects at least one matching row: with none, Rows(0) throws
    ''' and the exception reaches the caller.
    ''' </summary>
    Public Sub LoadConfig()
        Dim i As Integer
        Dim Str(40) As String

        Try
            ' Clearing first keeps an earlier load's rows out of Rows(0); the Catch covers the
            ' first call, when the table does not exist yet.
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception

        End Try

        ModulClass.sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)

        txtHost.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpHost") & ""
        txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUserName") & ""
        txtFrom.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpFrom") & ""
        txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUserName") & ""
        txtPassword.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtppassword") & ""
        Try
            ' A DBNull in smtpUsessl cannot convert to Boolean and throws, so the Catch treats a
            ' missing value as no SSL.
            chkSSL.Checked = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUsessl")
        Catch ex As Exception
            chkSSL.Checked = False
        End Try

        ' Val returns 0 for a null or non-numeric column, so the box then shows "0" rather than
        ' staying blank.
        numPort.Text = Val(ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpPort") & "")

        Try
            ' As with smtpUsessl, a null ck_webservice lands in the Catch and counts as False.
            _useWebservice = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("ck_webservice")
        Catch ex As Exception
            _useWebservice = False
        End Try


        Try
            ' Either branch ends with ServicePointManager.SecurityProtocol set to Tls, Tls11 and
            ' Tls12 combined. It is assigned only when it differs, and the setting applies to
            ' every later connection in the process.
            If _useWebservice = True Then
                Dim val As Boolean = Net.ServicePointManager.SecurityProtocol = (Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12 Or Net.SecurityProtocolType.Tls)
                If val Then

                Else
                    Net.ServicePointManager.SecurityProtocol = (Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12 Or Net.SecurityProtocolType.Tls)
                End If
            Else
                If Net.ServicePointManager.SecurityProtocol = (Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12) Then

                Else
                    Net.ServicePointManager.SecurityProtocol = (Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Sends one mail per "Person" row whose mev_code equals dr1. With dr2 = 1 it sends only for
    ''' rows with HRProve ticked: a confirmation to the address looked up from per1. Any other dr2
    ''' sends a return notice with Hrreason to the row's own Email. A failed send shows a message
    ''' box naming the person and the loop goes on to the next row.
    ''' </summary>
    Private Sub sendEmail(ByVal dr1 As String, ByVal dr2 As Double)

        Try
            ' Creates the TmpSendMail folder under the startup path; the error raised when it
            ' already exists is ignored.
            MkDir(Application.StartupPath & "\TmpSendMail")
        Catch ex As Exception

        End Try

        Dim i(2) As Long

        i(0) = 0
        i(1) = 0
        i(2) = 0

        Me.XtraProgressBar1.BarValue = 0
        ' With zero matching rows the loop below never runs, so the percentage is never divided by
        ' zero.
        i(0) = ds_Table.Tables("Person").Select("mev_code = '" & dr1 & "'").Length

        Me.xgp1.Visible = True
        Me.xgp2.Visible = True

        XtraProgressBar1.TextBegin = ""

        For Each dr As DataRow In ds_Table.Tables("Person").Select("mev_code = '" & dr1 & "'")

            ' i(1) counts rows handled so far; with 4 rows the bar goes 25, 50, 75, 100, and the
            ' BarMax check stops further updates once the maximum is reached.
            i(1) = i(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' i(0) holds the number of rows, so the bar reaches 100 on the last row.
                XtraProgressBar1.BarValue = Int((i(1) / i(0)) * 100)
                XtraProgressBar1.TextBegin = dr("autoid") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            ' The form field autoname feeds the body of the mode 1 mail.
            autoname = "โดยMGR of MGR คือ  " & dr("autoid")

            If dr2 = 1 Then

                If dr("HRProve") = True Then

                    Dim mailMessage As Net.Mail.MailMessage = Nothing
                    Dim mailClient As Net.Mail.SmtpClient = Nothing
                    ' create simple mail ...
                    Dim str As New StringBuilder
                    str.Append("The following email was sent to you from the Send Mail sample application:")
                    str.Append(ControlChars.CrLf)
                    str.Append(ControlChars.CrLf)
                    str.Append("SUBJECT: ")
                    str.Append(Trim(txtSubject.Text))
                    str.Append(ControlChars.CrLf)
                    str.Append(ControlChars.CrLf)
                    str.Append("MESSAGE: ")
                    str.Append(Trim(txtBody.Text))
                    str.Append(ControlChars.CrLf)

                    Try
                        ' create mail message object ...
                        mailMessage = New Net.Mail.MailMessage
                        ' create mail client ...

                        mailClient = New Net.Mail.SmtpClient

                        ' Code page 874 is used to encode the body text.
                        mailMessage.BodyEncoding = System.Text.Encoding.GetEncoding(874)


                        Try
                            ds_Table.Tables("per1").Clear()
                        Catch ex As Exception

                        End Try

                        ' The RIGHT OUTER JOIN returns the person even without a PNT_PersonDetail
                        ' row, with Email then null. autoid is built from the person code and
                        ' first and last names. Val turns a non-numeric per1 into 0.
                        ModulClass.sqlStr = "select PNT_PersonDetail.Email,PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT" & _
                                            " AS autoid " & _
                                            " from   PNT_PersonDetail RIGHT OUTER JOIN " & _
                                            "  PNT_Person ON PNT_PersonDetail.PersonID = PNT_Person.PersonID" & _
                                            " where  PNT_Person.Personid=" & Val(dr("per1"))
                        da_Table.GetDataset(ds_Table, sqlStr, "per1", False)


                        ' A blank or null detail address falls back to the Email column of the
                        ' grid row. If the query returns no row, Rows(0) throws and the Catch
                        ' below reports it.
                        If Trim(ds_Table.Tables("per1").Rows(0)("Email") & "") <> "" Then
                            mailMessage.To.Add(ds_Table.Tables("per1").Rows(0)("Email").Trim)
                        Else
                            mailMessage.To.Add(dr("Email").Trim)
                        End If

                        mailMessage.From = New Net.Mail.MailAddress(txtFrom.Text.Trim)
                        mailMessage.Subject = Trim(txtSubject.Text.Trim) & ""
                        ' IsBodyHtml is set below, so the <br /> renders as a line break between
                        ' the subject and the approval line.
                        mailMessage.Body = txtSubject.Text.Trim & " <br />  " & autoname & "  อนุมัติโดย HC เรียบร้อย"

                        ' setup mail client ...
                        mailClient.Host = txtHost.Text.Trim

                        ' create credentials
                        If chkSSL.Checked Then
                            mailClient.EnableSsl = True
                        End If
                        ' Credentials are attached only when a From address is entered; the test
                        ' is on txtFrom, not on the user name.
                        If txtFrom.Text.Trim <> "" Then
                            mailClient.Credentials = New Net.NetworkCredential(txtUsername.Text.Trim, txtPassword.Text.Trim)
                        End If

                        ' A blank port falls back to 25; any other text is converted to the
                        ' Integer port on assignment.
                        If numPort.Text.Trim = "" Then
                            mailClient.Port = 25
                        Else
                            mailClient.Port = numPort.Text.Trim
                        End If

                        ' send simple message ...
                        mailMessage.IsBodyHtml = True
                        mailClient.Send(mailMessage)

                    Catch ex As Exception
                        Dim perName As String = ""
                        Try
                            ' Guarded separately because per1 may hold no row when the lookup
                            ' itself caused the failure; the name then stays empty.
                            perName = Trim(ds_Table.Tables("per1").Rows(0)("autoid") & "")
                        Catch ex1 As Exception
                        End Try
                        MessageBox.Show("สถานะการส่ง : ไม่สามารถส่ง Email ได้ กรุณาตรวจสอบ พนักงาน : " & perName & " " & "", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Finally
                        ' Both objects are disposed whether or not the send succeeded.
                        If mailMessage IsNot Nothing Then mailMessage.Dispose()
                        If mailClient IsNot Nothing Then mailClient.Dispose()
                    End Try

                End If

            Else
                Dim mailMessage1 As Net.Mail.MailMessage = Nothing
                Dim mailClient1 As Net.Mail.SmtpClient = Nothing

                Dim str1 As New StringBuilder
                ' The return notice greets the row's autoid and quotes the HR reason from the grid
                ' row.
                str1.Append("เรียน  คุณ  " & dr("autoid") & "")
                str1.Append("<br />")
                str1.Append("ทางฝ่ายทรัพยากรมนุษย์ขอให้ท่านเข้าไปพิจารณาการประเมินของพนักงานในระบบอีกครั้ง ตามข้อเสนอแนะนี้  : " & dr("Hrreason") & " <br/>")
                str1.Append("<br />")
                str1.Append("         จึงเรียนมาเพื่อดำเนินการ        <br/>")
                str1.Append("           ฝ่ายทรัพยากรมนุษย์         ")

                Try
                    ' create mail message object ...
                    mailMessage1 = New Net.Mail.MailMessage
                    ' create mail client ...

                    mailClient1 = New Net.Mail.SmtpClient

                    mailMessage1.BodyEncoding = System.Text.Encoding.GetEncoding(874)


                    ' Unlike mode 1, no per1 lookup is done; the address comes only from the grid
                    ' row.
                    mailMessage1.To.Add(dr("Email").Trim)
                    mailMessage1.From = New Net.Mail.MailAddress(txtFrom.Text.Trim)
                    mailMessage1.Subject = (txtSubject.Text.Trim & "")
                    mailMessage1.Body = str1.ToString

                    ' setup mail client ...
                    mailClient1.Host = txtHost.Text.Trim

                    ' create credentials
                    If chkSSL.Checked Then
                        mailClient1.EnableSsl = True
                    End If
                    If txtFrom.Text.Trim <> "" Then
                        ' The return mail logs in with txtUsername, as the confirm mail does.
                        mailClient1.Credentials = New Net.NetworkCredential(txtUsername.Text.Trim, txtPassword.Text.Trim)
                    End If

                    If numPort.Text.Trim = "" Then
                        mailClient1.Port = 25
                    Else
                        mailClient1.Port = numPort.Text.Trim
                    End If

                    ' send simple message ...
                    mailMessage1.IsBodyHtml = True
                    mailClient1.Send(mailMessage1)

                Catch ex As Exception

                    MessageBox.Show("สถานะการส่ง : ไม่สามารถส่ง Email ได้ กรุณาตรวจสอบ พนักงาน : " & dr("autoid") & " " & "", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Finally
                    If mailMessage1 IsNot Nothing Then mailMessage1.Dispose()
                    If mailClient1 IsNot Nothing Then mailClient1.Dispose()
                End Try

            End If

        Next

        Me.xgp1.Visible = False
        Me.xgp2.Visible = False

    End Sub


    ''' <summary>
    ''' Saves the HR decisions from the grid. With chkpl "AKE" it only flags approved rows in the
    ''' database, with no mail. Otherwise it confirms or returns each changed row, mailing first
    ''' unless chkpl is "PHL", and then updating EVP_MainEvolution.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If chkpl = "AKE" Then
            ' Commits the grid's pending edit so the loop reads the latest HRProve and reason
            ' values.
            Me.GridEX1.UpdateData()

            Try
                For Each dr As DataRow In ds_Table.Tables("Person").Rows

                    ' Only a ticked HRProve counts, as long as no reason is entered.
                    If Not IsDBNull(dr("HRProve")) AndAlso dr("HRProve") = True AndAlso Trim(dr("hrreason") & "") = "" Then
                        Try
                            ' sendtoper4 and HRProve are both set to 1 for the row's evaluation;
                            ' quotes in mev_code are doubled.
                            cmdsqlStr = " update EVP_MainEvolution set sendtoper4 = 1 ,HRProve = 1 " & _
                            "where mev_code = '" & Replace(dr("mev_code") & "", "'", "''") & "'   "
                            cExecute.sqlStr = cmdsqlStr
                            cExecute.cmdConnection()
                            cExecute.ExecuteNonQuery()
                        Catch ex As Exception
                            ' A failure on one row is reported and the loop moves on to the next
                            ' row.
                            MsgBox("ไม่สามารถบันทึกได้ ท่านยังไม่มีข้อมูลในตารางสรุปการประเมิน", , Nothing)
                        End Try
                    End If

                Next



            Catch ex As Exception
                ' Only an error outside the per-row Try reaches here; it leaves without the
                ' success message.
                MsgBox("ไม่สามารถบันทึกได้", , Nothing)
                Exit Sub
            End Try
            MsgBox("ยืนยันเรียบร้อย", , Nothing)
        Else
            Me.GridEX4.UpdateData()

            Dim Strsql As String
            Dim reason As String
            For Each dr4 As DataRow In ds_Table.Tables("Person").Rows

                ' A row with HRProve False and no reason passes this test but matches neither
                ' inner branch, so nothing is done for it.
                If Trim(dr4("hrreason") & "") <> "" Or Not IsDBNull(dr4("HRProve")) Then
                    ' A row with an approval and no reason is a confirm. A row with a reason goes
                    ' to the return branch even when HRProve is also set.
                    If Not IsDBNull(dr4("HRProve")) AndAlso dr4("HRProve") = True AndAlso Trim(dr4("hrreason") & "") = "" Then
                        ' Asks whether the database already holds HRProve = 1 for this evaluation,
                        ' so repeated clicks do not resend the mail.
                        Strsql = "SELECT  * FROM EVP_MainEvolution  WHERE mev_code = '" & Replace(dr4("mev_code") & "", "'", "''") & "'  " & _
                                "and HRProve  = 1  "

                        Try
                            ds.Tables("1_HRProve").Clear()
                        Catch ex As Exception

                        End Try
                        Try
                            da.GetDataset(ds, Strsql, "1_HRProve", False)

                            ' Exactly one match means it is already confirmed and the row is
                            ' skipped; zero or several matches go on to mail and update.
                            If ds.Tables("1_HRProve").Rows.Count = 1 Then
                            Else
                                Try
                                    txtSubject.Text = "ยืนยันผลการประเมินที่ท่านได้ประเมินพนักงาน " & dr4("FnameTP1") & "  จาก HC "
                                Catch ex As Exception
                                    txtSubject.Text = "ยืนยันผลการประเมินที่ท่านได้ประเมินพนักงาน จาก HC "
                                End Try

                                If chkpl = "PHL" Then

                                Else
                                    ' The mail goes out before the update below, so a failed
                                    ' update leaves the mail sent and the record unchanged. The
                                    ' same check then lets the next click send again.
                                    sendEmail(dr4("mev_code"), 1)
                                End If

                                Try
                                    ' Confirming clears any earlier HR reason stored for the
                                    ' evaluation.
                                    cmdsqlStr = " update EVP_MainEvolution set HRProve = 1 ,HRReason = '' " & _
                                    "where mev_code = '" & Replace(dr4("mev_code") & "", "'", "''") & "'  "
                                    cExecute.sqlStr = cmdsqlStr
                                    cExecute.cmdConnection()
                                    cExecute.ExecuteNonQuery()
                                Catch ex As Exception
                                    MsgBox("ไม่สามารถบันทึกได้", , Nothing)
                                End Try
                            End If
                        Catch ex As Exception
                            MsgBox("ไม่สามารถบันทึกได้", , Nothing)
                        End Try

                    Else
                        If Trim(dr4("hrreason") & "") <> "" Then
                            ' Skips the return when the same reason text is already stored; the
                            ' comparison is on the exact string, so an edited reason counts as
                            ' new.
                            Strsql = "SELECT  * FROM EVP_MainEvolution  WHERE mev_code = '" & Replace(dr4("mev_code") & "", "'", "''") & "'  " & _
                                    "and HRreason = '" & Replace(dr4("HRreason") & "", "'", "''") & "'  "

                            Try
                                ds.Tables("1_HRProve").Clear()
                            Catch ex As Exception

                            End Try
                            Try
                                da.GetDataset(ds, Strsql, "1_HRProve", False)

                                If ds.Tables("1_HRProve").Rows.Count = 1 Then
                                Else
                                    Try
                                        txtSubject.Text = "ส่งกลับการประเมินที่ท่านได้ประเมินคุณ " & dr4("FnameTP1") & " จาก HC "
                                    Catch ex As Exception
                                        txtSubject.Text = "ส่งกลับการประเมินที่ท่านได้ประเมินคุณ จาก HC "
                                    End Try

                                    If chkpl = "PHL" Then

                                    Else
                                        sendEmail(dr4("mev_code"), 2)
                                    End If

                                    Try
                                        ' Storing the reason resets HRProve and sendtoper4 to 0
                                        ' for the evaluation.
                                        cmdsqlStr = " update EVP_MainEvolution set HRReason = '" & Replace(dr4("HRReason") & "", "'", "''") & "'    , HRProve = 0 , sendtoper4 = 0     " & _
                                        "where mev_code = '" & Replace(dr4("mev_code") & "", "'", "''") & "'  "
                                        cExecute.sqlStr = cmdsqlStr
                                        cExecute.cmdConnection()
                                        cExecute.ExecuteNonQuery()
                                    Catch ex As Exception
                                        MsgBox("ไม่สามารถบันทึกได้", , Nothing)
                                    End Try
                                End If
                            Catch ex As Exception
                                MsgBox("ไม่สามารถบันทึกได้", , Nothing)
                            End Try
                        End If
                    End If

                    Try
                        ' A DBNull reason makes this assignment throw; the Catch ignores it.
                        reason = dr4("hrreason")
                    Catch ex As Exception

                    End Try

                End If

            Next

            ' Shown after every row is processed, even if some rows showed error messages.
            MsgBox("ยืนยันเรียบร้อย", , Nothing)

        End If

    End Sub


    ''' <summary>
    ''' Throws with a user-facing message instead of returning a result, so callers must catch to
    ''' show it.
    ''' </summary>
    Private Sub ValidateEmailAddress(ByVal txt As TextBox)
        ' must have value
        If txt.TextLength = 0 Then
            Throw New Exception("Email address is a required field")
        End If
        ' Only checks that both "." and "@" appear somewhere: "a.b@c" passes and "a@b" fails.
        If txt.Text.IndexOf(".") = -1 Or _
            txt.Text.IndexOf("@") = -1 Then
            Throw New Exception("E-mail address must be valid e-mail address format." & Chr(13) & "For example 'someone@microsoft.com'")
        End If

    End Sub

End Class
