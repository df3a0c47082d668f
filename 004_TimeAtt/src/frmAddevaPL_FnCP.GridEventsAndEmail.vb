Imports System.Text
Imports System.Net
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Partial Public Class frmAddevaPL_FnCP
    Inherits System.Windows.Forms.Form

    Private Sub GridEX4_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridEX4.CellValueChanged
        Try
            If chkpl = "AKE" Then
                Exit Sub
            End If
            If GridEX4.GetValue("Column15") = True Then

                GridEX4.RootTable.Columns("Column16").Selectable = False
                GridEX4.SetValue("Column16", "")
            Else
                GridEX4.RootTable.Columns("Column16").Selectable = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GridEX4_RecordUpdated(sender As Object, e As EventArgs) Handles GridEX4.RecordUpdated

    End Sub
    Private Sub GridEX4_SelectionChanged(sender As Object, e As EventArgs) Handles GridEX4.SelectionChanged
    End Sub
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If chkpl = "AKE" Then
            Exit Sub
        End If
        If CheckBox2.Checked = True Then
            GridEX4.RootTable.Columns(0).Visible = True
        Else
            GridEX4.RootTable.Columns(0).Visible = False

        End If
    End Sub
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Evadatacheckresign()
        Else
            If chkpl = "AKE" Then
                EvadataAKE()
            Else
                Evadata()
            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        EvadataCP()

    End Sub
Public Function GetCmb1(ByVal dsName As DataSet, ByVal daName As Object) As DataSet
        Dim strSQL As String
        Try
            dsName.Tables("Cmb1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        strSQL = "select * from PNM_Cmb1 Order By Cmb1Code"
        daName.getDataset(dsName, strSQL, "Cmb1")
        Return dsName
End Function
Private Sub GridEX4_UpdatingCell(sender As Object, e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles GridEX4.UpdatingCell

End Sub

    Sub LoadConfig()
        Dim aspa1(40) As String
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
            sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
            da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
            Me.txtHost.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpHost") & ""
            Me.txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUserName") & ""
            Me.txtFrom.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpFrom") & ""
            Me.txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUserName") & ""
            Me.txtPassword.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtppassword") & ""
            Try
                chkSSL.Checked = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUsessl")
            Catch ex As Exception
                chkSSL.Checked = False
            End Try
            numPort.Text = Val(ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpPort") & "")
            '  config tls
            Try
                _useWebservice = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("ck_webservice")
            Catch ex As Exception
                _useWebservice = False
            End Try
            Try
                If _useWebservice = True Then
                    'Technology	OS		TLS
                    '.NET 4.5.x	Windows 7+ & Server 2008 R2+	Yes
                    '.NET 4.0.x	Windows 7+ & Server 2008 R2+	No
                    '.NET 3.5.x	Windows 7+ & Server 2008 R2+	No
                    '.NET 4.5.x	Older Windows OS	No
                    '.NET 4.0.x	Older Windows OS	No
                    '.NET 3.5.x	Older Windows OS	Yes
                    If ServicePointManager.SecurityProtocol = ((System.Net.SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Tls11) Or System.Net.SecurityProtocolType.Tls12) Then
                    Else
                        ServicePointManager.SecurityProtocol = ((System.Net.SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Tls11) Or System.Net.SecurityProtocolType.Tls12)
                    End If

                Else
                    If ServicePointManager.SecurityProtocol = ((System.Net.SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Tls11) Or System.Net.SecurityProtocolType.Tls12) Then
                    Else
                        ServicePointManager.SecurityProtocol = ((System.Net.SecurityProtocolType.Tls Or System.Net.SecurityProtocolType.Tls11) Or System.Net.SecurityProtocolType.Tls12)
                    End If
                End If
            Catch ex As Exception

            End Try

    End Sub
    Private Sub sendEmail(dr1 As String, dr2 As Double)
        Dim iCount(2) As Long


        Try
            MkDir(Application.StartupPath & "\TmpSendMail")
        Catch ex As Exception
        End Try

        iCount(0) = 0 ' no. record
        iCount(1) = 0 ' no. record
        iCount(2) = 0 ' no. record
        XtraProgressBar1.BarValue = 0

        iCount(0) = ds_Table.Tables("Person").Select("mev_code = '" & dr1 & "'").Length


        xgp1.Visible = True
        xgp2.Visible = True


        XtraProgressBar1.TextBegin = ""
        Dim d As DataRow
        For Each d In ds_Table.Tables("Person").Select("mev_code = '" & dr1 & "'")
            iCount(1) = iCount(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = Int(iCount(1) / iCount(0) * 100)
                XtraProgressBar1.TextBegin = d.Item("autoid") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            autoname = "โดยMGR of MGR คือ  " & d.Item("autoid")
            If dr2 = 1 Then
                If d.Item("HRProve") = True Then

                    Dim sb As New StringBuilder
                    sb.Append("The following email was sent to you from the Send Mail sample application:")
                    sb.Append(ControlChars.CrLf)
                    sb.Append(ControlChars.CrLf)
                    sb.Append("SUBJECT: ")
                    sb.Append(Trim(txtSubject.Text))
                    sb.Append(ControlChars.CrLf)
                    sb.Append(ControlChars.CrLf)
                    sb.Append("MESSAGE: ")
                    sb.Append(Trim(txtBody.Text))
                    sb.Append(ControlChars.CrLf)
                    Try
                        Using objEmail As New System.Net.Mail.MailMessage(), objSmtp As New SmtpClient()
                        objEmail.BodyEncoding = System.Text.Encoding.GetEncoding(874)
                        Try
                            ds_Table.Tables("per1").Clear()
                        Catch ex As Exception
                        End Try
                        sqlStr = "select PNT_PersonDetail.Email,PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid  from " & _
                        "  PNT_PersonDetail RIGHT OUTER JOIN " & _
                        "  PNT_Person" & _
                        " ON PNT_PersonDetail.PersonID = PNT_Person.PersonID where  PNT_Person.Personid=" & Val(d.Item("per1"))
                        da_Table.GetDataset(ds_Table, sqlStr, "per1", False)
                        If Trim(ds_Table.Tables("per1").Rows(0)("Email") & "") <> "" Then
                            objEmail.To.Add(ds_Table.Tables("per1").Rows(0)("Email").Trim) ' ทำการ Add Email ของลูกค้าที่ข้อมูลถูกเลือกไว้
                        Else
                            objEmail.To.Add(d("Email").Trim) ' ทำการ Add Email ของลูกค้าที่ข้อมูลถูกเลือกไว้
                        End If

                        objEmail.From = New MailAddress(txtFrom.Text.Trim)
                        objEmail.Subject = txtSubject.Text.Trim & "" ' ใน Subject สามารถเพิ่มชื่อลูกค้าได้เลย
                        objEmail.Body = txtSubject.Text.Trim & " <br />  " & autoname & "  อนุมัติโดย HC เรียบร้อย"
                        objSmtp.Host = txtHost.Text.Trim

                        If chkSSL.Checked = True Then ' check ssl
                            objSmtp.EnableSsl = True
                        End If

                        If Not txtFrom.Text.Trim = "" Then objSmtp.Credentials = New System.Net.NetworkCredential(txtUsername.Text.Trim, txtPassword.Text.Trim)

                        If numPort.Text.Trim = "" Then
                            objSmtp.Port = 25
                        Else
                            objSmtp.Port = numPort.Text.Trim
                        End If

                        objEmail.IsBodyHtml = True

                        objSmtp.Send(objEmail)
                        End Using
                    Catch exp As Exception
                        MessageBox.Show("สถานะการส่ง : ไม่สามารถส่ง Email ได้ กรุณาตรวจสอบ พนักงาน : " & If(ds_Table.Tables("per1").Rows.Count > 0, ds_Table.Tables("per1").Rows(0)("autoid").Trim, d("autoid")) & " " & "", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                End If
            Else
                Dim bs As New StringBuilder

                bs.Append("เรียน" & "  คุณ  " & d("autoid") & "")
                bs.Append("<br />")
                bs.Append("ทางฝ่ายทรัพยากรมนุษย์ขอให้ท่านเข้าไปพิจารณาการประเมินของพนักงานในระบบอีกครั้ง ตามข้อเสนอแนะนี้  : " & d("Hrreason") & " <br/>")
                bs.Append("<br />")
                bs.Append("         จึงเรียนมาเพื่อดำเนินการ        " & "<br/>")
                bs.Append("           ฝ่ายทรัพยากรมนุษย์         ")
                Try
                    Using objEmail As New MailMessage, objSmtp As New SmtpClient()
                    objEmail.BodyEncoding = System.Text.Encoding.GetEncoding(874)
                    objEmail.To.Add(d("Email").Trim) ' ทำการ Add Email ของลูกค้าที่ข้อมูลถูกเลือกไว้
                    objEmail.From = New MailAddress(txtFrom.Text.Trim)
                    objEmail.Subject = txtSubject.Text.Trim & "" ' ใน Subject สามารถเพิ่มชื่อลูกค้าได้เลย
                    objEmail.Body = bs.ToString()
                    objSmtp.Host = txtHost.Text.Trim

                    If chkSSL.Checked = True Then ' check ssl
                        objSmtp.EnableSsl = True
                    End If

                    If Not txtFrom.Text.Trim = "" Then objSmtp.Credentials = New System.Net.NetworkCredential(txtUsername.Text.Trim, txtPassword.Text.Trim)

                    If numPort.Text.Trim = "" Then
                        objSmtp.Port = 25
                    Else
                        objSmtp.Port = numPort.Text.Trim
                    End If

                    objEmail.IsBodyHtml = True

                    objSmtp.Send(objEmail)
                    End Using
                Catch exp As Exception
                    MessageBox.Show("สถานะการส่ง : ไม่สามารถส่ง Email ได้ กรุณาตรวจสอบ พนักงาน : " & d("autoid") & " " & "", "แจ้งเตือน", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        Next

        xgp1.Visible = False
        xgp2.Visible = False
    End Sub

End Class
