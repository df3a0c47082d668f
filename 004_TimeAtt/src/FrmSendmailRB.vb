' Drives an e-mail sending form whose SMTP settings come from the company's row in
' TAM_SETUPCompany. It also builds a filtered list of people who have an e-mail address. On load,
' the form reads the settings, fills ds_Table with person codes and the CM1–CM6 lookup tables, and
' wires the filter radio buttons and range combos. Load_DataOption turns the chosen filter (all, a
' group range or a person-code range) into a SQL fragment and reloads the "Person" table.
' Send_mail sends one message per call through System.Web.Mail, using the host, port, credentials
' and SSL flag shown in the text boxes. save writes the SMTP fields to a text file beside the
' executable.
Imports System.IO

Imports System.Net.Mail
Partial Public Class FrmSendmailRB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Window message and system command values compared in WndProc to detect the title-bar Close
    ''' command.
    ''' </summary>
    Dim WM_SYSCOMMAND As Integer = &H112
    Dim SC_CLOSE As Integer = &HF060
    Dim LoadTableMaster As New ConnLoadTableMaster
    ''' <summary>
    ''' Shared cache of every lookup table the form binds to, keyed by table name (Rdb_IDEmp,
    ''' CM1–CM6, TAM_SelectGroup, Person, TAM_SETUPCompany).
    ''' </summary>
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(ModulClass.adoConn, "", "")
    Dim GetMasterData As New GetMasterData
    Dim ds As New DataSet
    Dim da As New Mydata(ModulClass.adoConn, "", "")
    ''' <summary>
    ''' Becomes True once the employee combos are bound, so SetEmp binds them only once per load.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Suffix appended to every subject in Send_mail; empty unless assigned elsewhere.
    ''' </summary>
    Dim autoname As String = ""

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
    Friend WithEvents ccb2 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccb1 As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents lstAttachments As System.Windows.Forms.ListBox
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
    Friend WithEvents MultiColumnCombo3 As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents odlgAttachment As System.Windows.Forms.OpenFileDialog
    Friend WithEvents erpEmailAddresses As System.Windows.Forms.ErrorProvider

    ''' <summary>
    ''' Only checks that a "." and an "@" appear somewhere, in any order: "a.b@c" passes, while
    ''' "someone@host" fails with the format message.
    ''' </summary>
    Private Sub ValidateEmailAddress(ByVal txt As TextBox)
        If txt.TextLength = 0 Then
            Throw New Exception("Email address is a required field")

        ElseIf txt.Text.IndexOf(".") = -1 Or txt.Text.IndexOf("@") = -1 Then
            Throw New Exception("E-mail address must be valid e-mail address format." & vbCr & "For example 'someone@microsoft.com'")
        End If
    End Sub
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            'We need to suppress the call to System.Windows.Forms.Form.ValidateChildren
            'when the SystemMenu has been clicked on. If we don't, when the form is closed
            'using the SystemMenu Close button, we'll gain focus and try to set focus to the
            'next enabled Control on the form. However, clicking on the SystemMenu Close button 
            'will disabled the entire form, therefore we can't set focus to the next enabled
            'Control on the Form and we get an ArgumentException. So, we need to make sure that
            'we're not disabling the Form before we retest the validity of all the Form's children.
        If m.Msg = WM_SYSCOMMAND Then
            ' Exact match, so only this command value switches off txtFrom validation; other
            ' system commands validate normally.
            If m.WParam.ToInt32() = SC_CLOSE Then
                ' User clicked on the SystemMenu Close button, turn off Validation for the txtFrom address on the Form
                txtFrom.CausesValidation = False
            End If
        End If

        ' Continue processing this Message
        MyBase.WndProc(m)
    End Sub
    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        With odlgAttachment
            .InitialDirectory = "C:\"
            .Filter = "All Files (*.*)|*.*|HTML Files (*.htm;*.html)|*.htm|" & _
              "Microsoft Mail Documents (*.msg)|*.msg|" & _
              "Word Documents (*.doc)|*.doc|" & _
              "Excel Files(*.xl*)|*.xl*|" & _
              "Excel Worksheets (*.xls)|*.xls|" & _
              "Excel Charts (*.xlc)|*.xlc|" & _
              "PowerPoint Presentations (*.ppt)|*.ppt|" & _
              "Text Files (*.txt)|*.txt"
            .FilterIndex = 1

            ' A cancelled dialog adds nothing; each OK appends the full path, and picking the same
            ' file twice lists it twice.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                lstAttachments.Items.Add(.FileName)
            End If
        End With
    End Sub

    Private Sub emailAddresses_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An empty message clears the error icon that the Validating handler set on the same box.
        erpEmailAddresses.SetError(CType(sender, TextBox), "")
    End Sub

    Private Sub emailAddresses_Validating(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs)
        Dim txt As TextBox = CType(sender, TextBox)

        Try
            Me.ValidateEmailAddress(txt)

        Catch ex As Exception
            ' Cancelling keeps focus in the box, and the whole text is selected so the user can
            ' retype it.
            e.Cancel = True
            txt.Select(0, txt.Text.Length)
            Me.erpEmailAddresses.SetError(txt, ex.Message)

        End Try
    End Sub

    Private Sub frmSendMailrb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' LoadConfig must run first: it fills txtUsername and txtFrom, which the From fallback on
        ' the next lines relies on.
        LoadConfig()
        ckcomboEmp = False
        ccb1.Value = Now
        ccb2.Value = Now
        mon()
        year()
        LoadLang()
        txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
        If txtFrom.Text.Trim = "" Then txtFrom.Text = txtUsername.Text
        With cboPriority
            ' Item order matches System.Web.Mail.MailPriority (Normal = 0, Low = 1, High = 2),
            ' because Send_mail assigns SelectedIndex directly as the priority.
            .Items.AddRange(New Object() {"Normal", "Low", "High"})
            .SelectedIndex = 0
        End With
        Call Load_DataSelect()
        setOptinClick()
        getmev()

        Call GetMasterData.GetCmb2(ds, da)
        MultiColumnCombo3.DataSource = ds.Tables("Cmb2")
    End Sub
    Sub Load_DataSelect()
        Try
            ' On the first load the table does not exist yet, so Tables returns Nothing; the
            ' resulting exception is swallowed, as in each of the blocks below.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' Person IDs and codes for the employee range combos; they are bound lazily by SetEmp
        ' rather than here.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " + LoginTime.sqlForm + LoginTime.L_Wh + "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm1 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' CM1 is the default group table for the range combos; mcc_SelectGroup_CloseUp rebinds
        ' them to another CMn table.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 + LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' Loads the group choices whose numeric Value selects both a CMn table and the matching
        ' PNT_Person.CmbnID column.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub

    Sub SetEmp()
        If ckcomboEmp = False Then
            ' Pumps pending window messages before the first binding of the person table.
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(sender As Object, e As EventArgs)
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(sender As Object, e As EventArgs)
        SetEmp()
    End Sub
    Sub setOptinClick()
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub

    Private Sub rdb_Click(sender As Object, e As EventArgs)
    End Sub
    Private Sub mcc_SelectGroup_CloseUp(sender As Object, e As EventArgs)
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        ' A group value N rebinds both range combos to table "CM" & N (for example, 3 gives CM3).
        ' Data appears only when N matches one of the CM1–CM6 tables loaded in Load_DataSelect.
        ' Clearing the text first drops any range picked from the previous group.
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    Private Sub mcc_CloseUp(sender As Object, e As EventArgs)
        Dim cobH As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        cobH = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        ' Dispatch is by control Name, so renaming a combo silently stops it from selecting its
        ' filter mode.
        Select Case cobH.Name

            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds ds_Table "Person" from the checked filter; only people whose PersonDetail.Email is
    ''' not empty are returned.
    ''' </summary>
    Sub Load_DataOption()
        Dim Textwhere As String
        If rdb_All.Checked = True Then
            Textwhere = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With group mode checked but no group chosen, the method returns early and leaves the
            ' previous Person table untouched.
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                Exit Sub
            End If
            If mcc_SelectGroup.Value > 0 Then
                ' Example: group 2, start value 5, end value 9 gives " and (PNT_Person.Cmb2ID
                ' between 5 and 9) ". An empty combo value turns into 0 through Val.
                Textwhere = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Single quotes are doubled, so a code O'N becomes 'O''N' inside the literal; the
            ' range compares codes as text.
            Textwhere = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "

        End If
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' The fragment starts with " and", so it relies on LoginTime.L_Wh already supplying the
        ' WHERE clause.
        sqlStr = " SELECT PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName, PNT_Person.PersonCode, PNT_Person.PersonID ,PNT_PersonDetail.Email  " & LoginTime.sqlForm & "       INNER Join PNT_PersonDetail ON  PNT_Person.PersonID =  PNT_PersonDetail.PersonID " & LoginTime.L_Wh & "   and PNT_PersonDetail.Email <>''   " & Textwhere & "  Order by PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)
    End Sub
    ''' <summary>
    ''' Returns True only after SmtpMail.Send succeeds. An invalid From address shows the error icon
    ''' and leaves through Exit Function, so the result is False. A blank host or port throws out of
    ''' this function instead of returning False.
    ''' </summary>
    Function Send_mail(mail_to As String) As Boolean
        Try
            ValidateEmailAddress(txtFrom)
        Catch ex As Exception
            txtFrom.Select(0, txtFrom.Text.Length)
            erpEmailAddresses.SetError(txtFrom, ex.Message)
            Exit Function
        End Try

        Dim body As New Text.StringBuilder
        body.Append("The following email was sent to you from the Send Mail How-To sample application:")
        body.Append(ControlChars.CrLf)
        body.Append(ControlChars.CrLf)
        body.Append("SUBJECT: ")
        body.Append(Trim(txtSubject.Text))
        body.Append(ControlChars.CrLf)
        body.Append(ControlChars.CrLf)
        body.Append("MESSAGE: ")
        body.Append(Trim(txtBody.Text))
        body.Append(ControlChars.CrLf)

        ' Settings are taken from the form's current text boxes at each call, not from
        ' TAM_SETUPCompany directly, so user edits take effect immediately.
        Dim msg As New System.Web.Mail.MailMessage
        With msg
            If txtHost.Text.Trim = "" Then Throw New Exception("กรุณาใส่ Host")
            ' SmtpServer is a shared static setting, so it applies to every later System.Web.Mail
            ' send in the process.
            System.Web.Mail.SmtpMail.SmtpServer = txtHost.Text.Trim

            If numPort.Text.Trim = "" Then Throw New Exception("กรุณาใส่ Port")
            .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", numPort.Value)
            If txtUsername.Text.Trim <> "" Then
                ' CDO fields: send through the network port (2) with basic authentication (1),
                ' using the given user name and password. They are added only when a user name is
                ' present; otherwise no credentials are sent.
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", 2)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", txtUsername.Text.Trim)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", txtPassword.Text.Trim)
            End If
            If chkSSL.Checked = True Then
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", "true")
            End If

            .From = txtFrom.Text.Trim()
            .To = mail_to.Trim()
            .Subject = txtSubject.Text.Trim() + "" + autoname + ""
            .Body = body.ToString

            ' Index 0–2 maps onto MailPriority through the item order set in the Load handler.
            .Priority = cboPriority.SelectedIndex
        End With
        Try
            ' Any send failure is collapsed to False; the exception message is discarded.
            System.Web.Mail.SmtpMail.Send(msg)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Sub LoadLang()
        ' Only English replaces the captions; in other cases the designer text stays.
        If Lang = "E" Then
            T2.Checked = True
            ' Indices 1–6 are read after loading label set "G", and indices 1–7 after loading this
            ' form's own set. Moving a line across the second LoadLabel call therefore changes
            ' which set supplies its caption.
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)

            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 6)
            LoginTime.LoadLabel(Me.Name)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label8.Text = LoginTime.Ck_Label(Me.Name, 3)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 4)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 5)
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 6)
            Me.Text = LoginTime.Ck_Label(Me.Name, 7)
            Button3.Text = "Setting  Email"
            CheckBox1.Text = "Send Working day"
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        ' Opened modally; this form does not call LoadConfig again afterwards, so its fields keep
        ' the values read at load.
        Dim F As New FrmSetemailRB
        F.ShowDialog()

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs)
        ' ">>" marks the narrow layout: clicking widens the form from 560 to 790 pixels, and the
        ' height stays 372 both ways.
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
    Sub LoadConfig()
        Dim myFile As FileStream
        Dim b As Integer
        Dim objReader As StreamReader

        Dim sp() As String = New String(40) {}
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception

        End Try
        ' Expects at least one row for the current company; Rows(0) throws if the query returns
        ' none.
        sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        ' Appending "" turns a DBNull column into an empty string instead of throwing.
        txtHost.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpHost") & ""
        txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUserName") & ""
        txtPassword.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtppassword") & ""
        txtFrom.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpFrom") & ""
        Try
            ' A NULL or non-boolean value fails the conversion and falls back to unchecked.
            chkSSL.Checked = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUsessl")
        Catch ex As Exception
            chkSSL.Checked = False
        End Try


        ' Val yields 0 for an empty or non-numeric port.
        numPort.Text = Val(ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpPort") & "")


    End Sub
    ''' <summary>
    ''' Writes five lines in a fixed order: host, user name, password, SSL flag as "0" or "1", and
    ''' port. A reader must expect the same order. The From address is not written.
    ''' </summary>
    Sub save()

        Try


            ' A failed delete is ignored; FileMode.Create below truncates an existing file anyway,
            ' and errors from opening it are not caught.
            If System.IO.File.Exists(Application.StartupPath & "\ConfigSendmail.txt") = True Then
                System.IO.File.Delete(Application.StartupPath & "\ConfigSendmail.txt")
            End If
        Catch ex As Exception
        End Try


        Dim myFile As New FileStream(Application.StartupPath & "\ConfigSendmail.txt", FileMode.Create, FileAccess.Write, FileShare.Read)

        Dim objWriter As New StreamWriter(myFile)
        objWriter.WriteLine(txtHost.Text)
        objWriter.WriteLine(txtUsername.Text)
        objWriter.WriteLine(txtPassword.Text)
        If chkSSL.Checked = False Then
            objWriter.WriteLine("0")
        Else
            objWriter.WriteLine("1")
        End If

        objWriter.WriteLine(numPort.Text)

        ' Closing the writer flushes the buffered lines before the underlying stream is closed.
        objWriter.Close()
        myFile.Close()

        MessageBox.Show(TMsg.การติดตั้งค่า & TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ)

    End Sub

    Private Sub BSave_Click(sender As Object, e As EventArgs)

        save()

    End Sub

End Class
