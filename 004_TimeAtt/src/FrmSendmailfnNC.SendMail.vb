Imports System.Web.Mail
Partial Public Class FrmSendmailfnNC
    Inherits System.Windows.Forms.Form
    ' The PDF that Button1 wrote for the person being mailed; Send_mail attaches it.
    Private reportFile As String = ""

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents T2 As System.Windows.Forms.RadioButton
    Friend WithEvents numPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents mcc_SelectGroup As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Cm1 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccE_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents mccS_Emp As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents rdb_Cm1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_IDEmp As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_All As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents erpEmailAddresses As System.Windows.Forms.ErrorProvider

    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim WM_SYSCOMMAND As Integer = &H112
    Dim SC_CLOSE As Integer = &HF060
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim GetMasterData As New GetMasterData
    Dim ckcomboEmp As Boolean
    Dim Casefn As String = ""
    Dim h1, h2, h3, h4, h5 As Integer
    Dim t0 As String = ""
    Dim autoname As String
    Dim _useWebservice

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)

        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
            Exit Sub
        End If
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub mcc_CloseUp(ByVal _sender As Object, ByVal e As EventArgs)
        Dim sender As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        sender = CType(_sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)

        Select Case sender.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    Sub Load_DataOption()
        Dim sqlw As String
        If rdb_All.Checked = True Then
            sqlw = ""
        End If

        If rdb_Cm1.Checked = True Then
            If Trim(Me.mcc_SelectGroup.Value & "") = "" Then
                sqlw = " and 1=0 "
            ElseIf mcc_SelectGroup.Value > 0 Then
                sqlw = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            sqlw = " and (PNT_Person.PersonCode between '" & Replace(Trim(Me.mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(Me.mccE_Emp.Text & ""), "'", "''") & "') "
        End If

        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try

        sqlStr = " SELECT PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName, PNT_Person.PersonCode, PNT_Person.PersonID ,PNT_PersonDetail.Email  " & _
LoginTime.sqlForm & "       INNER Join PNT_PersonDetail ON  PNT_Person.PersonID =  PNT_PersonDetail.PersonID " & _
LoginTime.L_Wh & "   and PNT_PersonDetail.Email <>''   " & sqlw & "  Order by PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
    End Sub

    Function Send_mail(ByVal mail_to As String) As Boolean

        'Create a message object and populate it with the data entered in the form
        Try
            ValidateEmailAddress(txtFrom)
        Catch ex As Exception
            txtFrom.Select(0, txtFrom.Text.Length)
            Me.erpEmailAddresses.SetError(txtFrom, ex.Message)
            Exit Function
        End Try

#Region " Parse Addresses "
        Dim sBuilder As New System.Text.StringBuilder()
        sBuilder.Append("The following email was sent to you from the Send Mail How-To sample application:")
        sBuilder.Append(ControlChars.CrLf)
        sBuilder.Append(ControlChars.CrLf)
        sBuilder.Append("SUBJECT: ")
        sBuilder.Append(Trim(txtSubject.Text))
        sBuilder.Append(ControlChars.CrLf)
        sBuilder.Append(ControlChars.CrLf)
        sBuilder.Append("MESSAGE: ")
        sBuilder.Append(Trim(txtBody.Text))
        sBuilder.Append(ControlChars.CrLf)

#End Region

        Dim eMsg As New MailMessage

        With eMsg
            If txtHost.Text.Trim = "" Then
                Return False
            End If

            SmtpMail.SmtpServer = txtHost.Text.Trim

            If numPort.Text.Trim = "" Then
                Return False
            End If
            .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", numPort.Value)

            If txtUsername.Text.Trim <> "" Then
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", 2)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", txtUsername.Text.Trim)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", txtPassword.Text.Trim)
            End If
            If chkSSL.Checked Then
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", "true")
            End If

            .From = txtFrom.Text.Trim
            .To = mail_to.Trim
            .Subject = txtSubject.Text.Trim & " " & autoname & " "
            .Body = sBuilder.ToString()
            If reportFile <> "" Then .Attachments.Add(New MailAttachment(reportFile))
            .Priority = CType(cboPriority.SelectedIndex, MailPriority)
        End With

        ' Try to send the email it and process any errors
        Try
            SmtpMail.Send(eMsg)
            Send_mail = True

        Catch ex As Exception
            Send_mail = False
        End Try

    End Function
    Sub LoadLang()
        If Lang = "E" Then
            T2.Checked = True
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Name, 5)
            Label5.Text = LoginTime.Ck_Label(Name, 6)

            LoginTime.LoadLabel(Name)
            Label6.Text = LoginTime.Ck_Label(Name, 1)
            Label7.Text = LoginTime.Ck_Label(Name, 2)
            Label8.Text = LoginTime.Ck_Label(Name, 3)
            Button1.Text = LoginTime.Ck_Label(Name, 4)
            Button2.Text = LoginTime.Ck_Label(Name, 5)
            GroupBox2.Text = LoginTime.Ck_Label(Name, 6)
            Me.Text = LoginTime.Ck_Label(Name, 7)

            Button3.Text = "Setting  Email"
            CheckBox1.Text = "Send Working day"

        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FrmSetEmail As New FrmSetemailRB
        FrmSetEmail.ShowDialog()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Button4.Text = ">>" Then
            Me.Width = 790
            Me.Height = 372
            Button4.Text = "<<"
        Else
            Me.Width = 560
            Me.Height = 372
            Button4.Text = ">>"
        End If
    End Sub
#Region ".config settings"
    Sub LoadConfig()
        Dim line(40) As String
        Dim lRd As IO.FileStream
        Dim i As Integer

        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception

        End Try

        sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        txtHost.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpHost") & ""
        txtFrom.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpFrom") & ""
        txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpUserName") & ""
        txtPassword.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtppassword") & ""

        Try
            chkSSL.Checked = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpUsessl")
        Catch ex As Exception
            chkSSL.Checked = False
        End Try

        numPort.Text = Val(ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpPort") & "")
        Try
            _useWebservice = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("ck_webservice")
        Catch ex As Exception
            _useWebservice = False
        End Try
        Try
            If _useWebservice = True Then
                If System.Net.ServicePointManager.SecurityProtocol = (Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or
                        Net.SecurityProtocolType.Tls12) Then

                Else
                    System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or
                         Net.SecurityProtocolType.Tls12
                End If
            Else
                If System.Net.ServicePointManager.SecurityProtocol = (Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or
                        Net.SecurityProtocolType.Tls12) Then

                Else
                    System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls Or Net.SecurityProtocolType.Tls11 Or
                         Net.SecurityProtocolType.Tls12
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    Sub save()
        Dim lwt As IO.FileStream
        Dim txt As IO.StreamWriter

        Try
            If IO.File.Exists(Application.StartupPath & "\ConfigSendmail.txt") = True Then
                IO.File.Delete(Application.StartupPath & "\ConfigSendmail.txt")
            End If
        Catch ex As Exception

        End Try


        lwt = New IO.FileStream(Application.StartupPath & "\ConfigSendmail.txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        txt = New IO.StreamWriter(lwt)
        txt.WriteLine(txtHost.Text)
        txt.WriteLine(txtUsername.Text)
        txt.WriteLine(txtPassword.Text)
        If chkSSL.Checked = False Then
            txt.WriteLine("0")
        Else
            txt.WriteLine("1")
        End If
        txt.WriteLine(numPort.Text)
        txt.Close()
        lwt.Close()
        MessageBox.Show(TMsg.การติดตั้งค่า & TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ)
    End Sub
#End Region
    Private Sub BSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        save()
    End Sub
End Class
