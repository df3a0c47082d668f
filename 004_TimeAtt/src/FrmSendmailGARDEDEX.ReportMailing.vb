' Builds one working-day PDF report per selected employee and emails it to each of them from a
' form whose SMTP settings come from the company setup table. On load, the form fills its filter
' combos (employee code range or group range) from several dataset tables. The send button first
' reloads the Person table through Load_DataOption using the chosen filter. For each row, it
' exports the report to a file under TmpSendMail, stores that path in m_attachFile and calls
' Send_mail, which attaches the file. The shared ds_Table, da_Table and sqlStr carry the queries
' and results between these methods.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Imports System.Web.Mail


Partial Public Class FrmSendmailGARDEDEX
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Path of the PDF being sent for the current person. Button1_Click sets it before calling
    ''' Send_mail, which attaches it only when it is non-empty. The Finally block resets it to "",
    ''' so a later Send_mail call attaches nothing.
    ''' </summary>
    Private m_attachFile As String = ""

    Private Sub ValidateEmailAddress(ByVal txt As TextBox)

        '********************************************************************
        '*
        '*  Verify only that the text box isn't empty and that it contains 
        '*  at least an "@" and a "." character.
        '*

        If txt.TextLength = 0 Then
            ' An empty box fails here before the format check runs, so the user sees the
            ' "required" message rather than the format message.
            Throw New Exception("Email address is a required field")
        End If

        ' Or evaluates both IndexOf calls. The check needs both characters but not their order:
        ' "someone@host" fails for lack of a ".", while "a.b@c" passes.
        If txt.Text.IndexOf(".") = -1 Or txt.Text.IndexOf("@") = -1 Then
            Throw New Exception("E-mail address must be valid e-mail address format." & ControlChars.Cr _
                                & "For example 'someone@microsoft.com'")
        End If

    End Sub


    '****************************************************************************
    '*
    '*  This subclasses the form to handle the WM_SYSCOMMAND Windows message. If 
    '*  the close command is requested, the sender address text box disables 
    '*  validation. This guarantees the form will close even if the address 
    '*  has bad data.
    '*

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Clearing CausesValidation before the base handler runs means closing from the system
        ' menu or title bar does not fire txtFrom's Validating handler. That handler would
        ' otherwise cancel and keep focus in the box.
        If m.Msg = WM_SYSCOMMAND Then
            If m.WParam.ToInt32() = SC_CLOSE Then
                Me.txtFrom.CausesValidation = False
            End If
        End If
        ' Every message, including the close command, still reaches the base form after the flag
        ' is cleared.
        MyBase.WndProc(m)
    End Sub

    '****************************************************************************
    '*
    '*  This event handler populates the attachments list box.
    '*

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With odlgAttachment
            .InitialDirectory = "C:\"
            ' Filter pairs are "label|pattern"; FilterIndex 1 selects the first pair, All Files.
            .Filter = "All Files (*.*)|*.*|HTML Files (*.htm;*.html)|*.htm" _
                    & "|Microsoft Mail Documents (*.msg)|*.msg|Word Documents (*.doc)|*.doc" _
                    & "|Excel Files(*.xl*)|*.xl*|Excel Worksheets (*.xls)|*.xls" _
                    & "|Excel Charts (*.xlc)|*.xlc|PowerPoint Presentations (*.ppt)|*.ppt" _
                    & "|Text Files (*.txt)|*.txt"
            .FilterIndex = 1

            If .ShowDialog() = DialogResult.OK Then
                ' Only the chosen path is added to the list. Choosing the same file twice adds it
                ' twice.
                lstAttachments.Items.Add(.FileName)
            End If
        End With
    End Sub


    '****************************************************************************
    '*
    '*  The following two event handlers provide validation of the email addresses.
    '* 

    Private Sub emailAddresses_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Runs only after Validating did not cancel, so an error shown earlier is cleared once the
        ' address passes.
        erpEmailAddresses.SetError(CType(sender, TextBox), "")

    End Sub

    Private Sub emailAddresses_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim txtEmail As TextBox
        Dim ex As Exception

        txtEmail = CType(sender, TextBox)

        Try
            ValidateEmailAddress(txtEmail)

        Catch ex

            ' Cancelling keeps focus in the box. Selecting all its text lets the user retype it at
            ' once, and the error provider shows the reason beside the box.
            e.Cancel = True
            txtEmail.Select(0, txtEmail.Text.Length)
            erpEmailAddresses.SetError(txtEmail, ex.Message)

        End Try

    End Sub

    '****************************************************************************
    '*
    '*  Initialize the email priority combo box.
    '*

    Private Sub FrmSendmailNC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' LoadConfig must run before txtFrom is set below, because the sender address is copied
        ' from the SMTP user name it loads.
        LoadConfig()
        ' Resets the flag so the employee combos are bound lazily on their first click, through
        ' SetEmp.
        ckcomboEmp = False
        ccb1.Value = Now
        ccb2.Value = Now
        mon()
        year()
        LoadLang()
        txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
        txtFrom.Text = txtUsername.Text

        With cboPriority
            .Items.AddRange(New String() {"Normal", "Low", "High"})
            ' Index 0 is "Normal". Send_mail passes SelectedIndex straight to MailPriority, whose
            ' values 0, 1 and 2 are Normal, Low and High, matching the order of these items.
            .SelectedIndex = 0
        End With


        Load_DataSelect()
        setOptinClick()
        getmev()

        Me.GetMasterData.GetCmb2(ds, da)
        MultiColumnCombo3.DataSource = ds.Tables("Cmb2")

        If LoginTime.TypeProcess = TypeN.GARDEDEX Then
            CheckBox2.Visible = False
            CheckBox3.Visible = False
            CheckBox4.Visible = False
            CheckBox5.Visible = False
            GroupBox5.Visible = False
        End If
        Try
            sqlStr = " SELECT * from TN_icom   "
            da_Table.GetDataset(ds_Table, sqlStr, "fn", False)
            ' Any failure here, such as no rows in TN_icom, is swallowed and TextBox2 keeps its
            ' previous text.
            TextBox2.Text = ds_Table.Tables("fn").Rows(0)("Hos1")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rpt As ReportClass

        Try
            ' MkDir throws when the folder already exists; the empty Catch lets later runs reuse
            ' it.
            FileSystem.MkDir(Application.StartupPath & "\TmpSendMail")

        Catch ex As Exception

        End Try
        ' Requeries Person with the current filter, so the loop sends only to people with a
        ' non-empty Email who match the chosen range.
        Load_DataOption()
        Dim dRow As DataRow
        Dim D(2) As Long
        D(0) = 0
        D(1) = 0
        D(2) = 0
        XtraProgressBar1.BarValue = 0
        ' D(0) is the total and D(1) the running count. With no rows the loop body never runs, so
        ' the division below never sees zero.
        D(0) = ds_Table.Tables("Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = ""

        For Each dRow In ds_Table.Tables("Person").Rows
            Dim fs As FileStream = Nothing
            Dim m_fileData As Byte()
            Dim mStream As MemoryStream = Nothing

            rpt = New ReportClass
            Try
            D(1) = D(1) + 1

            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Percentage done after this row: with 4 people, the third gives Int(3 / 4 * 100)
                ' = 75.
                XtraProgressBar1.BarValue = Int(D(1) / D(0) * 100)
                XtraProgressBar1.TextBegin = dRow("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If

            rpt.Load(Application.StartupPath & "\Reports\ReportTime\rptTimeProcessDayByEmpSendMail.rpt")
            ' Each report gets its own person row and that person's TAM_TimeDay rows between the
            ' two picked dates, ordered by WorkDay.
            rpt._Table("PNT_Person", "  SELECT PNT_Person.* From PNT_Person Where Personid=" & dRow("personID") & "")
            rpt._Table("TAM_TimeDay", "  SELECT TAM_TimeDay.* From TAM_TimeDay " & _
            " Where  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value.Date) & "' and '" & ConvertDate(ccb2.Value.Date) & "' " & _
            ")     and   TAM_TimeDay.Personid=" & dRow("personID") & " Order by TAM_TimeDay.WorkDay")

            ' Formula field text is a formula expression, so literal values are wrapped in single
            ' quotes.
            rpt.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
            rpt.DataDefinition.FormulaFields("TXT_ReportName").Text = "'รายงานวันทำงาน'"
            ' T1 checked selects the "T" report language; otherwise "E" is used.
            If T1.Checked = False Then
                rpt.DataDefinition.FormulaFields("Lang").Text = "'E'"
            Else
                rpt.DataDefinition.FormulaFields("Lang").Text = "'T'"
            End If
            If LoginTime.TypeProcess = TypeN.Standard Then
                rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLegal
                rpt.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
            End If
            mStream = CType(rpt.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat), MemoryStream)
            ' ReDim takes the upper bound, so Length - 1 gives an array of exactly Length bytes.
            ReDim m_fileData(mStream.Length - 1)
            mStream.Read(m_fileData, 0, m_fileData.Length)
            ' The file is named after the person's code, so two rows with the same code would
            ' overwrite each other's file.
            m_attachFile = Application.StartupPath & "\TmpSendMail" & "\" & dRow("personCode") & ".pdf"
            fs = New FileStream(m_attachFile, FileMode.Create, FileAccess.Write)
            fs.Write(m_fileData, 0, m_fileData.Length)
            fs.Flush()
            fs.Close()
            ' Setting m_attachFile before this call is what makes Send_mail attach the PDF. On the
            ' first failure the loop stops, but the Finally block still closes the file, disposes
            ' the report and clears the path.
            If Send_mail(dRow("Email")) = False Then
                MessageBox.Show(TMsg.การส่งผิดพลาด, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                xgp1.Visible = False
                xgp2.Visible = False
                Exit Sub
            End If
            Finally
                ' Closing again after the Close above is harmless for a FileStream. This line also
                ' covers exceptions thrown before the first Close.
                If fs IsNot Nothing Then fs.Close()
                rpt.Dispose()
                m_attachFile = ""
            End Try
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Sub Load_DataSelect()
        Try
            ' Tables("Rdb_IDEmp") returns Nothing before the table's first load, so Clear throws
            ' there. The empty Catch lets the first load proceed.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' LoginTime.sqlForm and L_Wh supply the FROM part and the base WHERE clause shared by the
        ' queries in this form.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' CM1 to CM6 are named so that "CM" & mcc_SelectGroup.Value picks the matching table in
        ' mcc_SelectGroup_CloseUp.
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        ' Only CM1 is bound at load; the range combos switch to another CM table when a group is
        ' chosen.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        Try
            ds_Table.Tables("CM2").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        Try
            ds_Table.Tables("CM3").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        Try
            ds_Table.Tables("CM4").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        Try
            ds_Table.Tables("CM5").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        Try
            ds_Table.Tables("CM6").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)

        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    Sub SetEmp()
        ' Binding happens once, on the first click of either employee combo; later clicks return
        ' here.
        If ckcomboEmp = True Then Exit Sub
        ' Lets pending UI messages run before the possibly large table is bound.
        System.Windows.Forms.Application.DoEvents()
        mccE_Emp.SetDataBinding(Me.ds_Table, "Rdb_IDEmp")
        mccS_Emp.SetDataBinding(Me.ds_Table, "Rdb_IDEmp")
        ckcomboEmp = True
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetEmp()
    End Sub
    Sub setOptinClick()
        ' These handlers are attached in code rather than with Handles. rdb_Click has an empty
        ' body, so the radio clicks currently do nothing extra.
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp

    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Choosing a group always switches the filter to the group-range option, even when the
        ' group text is empty.
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Exit Sub
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            ' Group value 3 rebinds both range combos to CM3, and Load_DataOption then filters on
            ' PNT_Person.Cmb3ID.
            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)

        End If
    End Sub
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mcc As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(sender, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
        ' Picking a value in a range combo turns on its matching option, so Load_DataOption uses
        ' the range the user just touched.
        Select Case mcc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub
    Sub Load_DataOption()
        Dim Where As String
        ' The option checks run in order and the employee check is last, so it wins if set. With
        ' no option set, Where stays Nothing, which concatenates as an empty string.
        If rdb_All.Checked = True Then Where = ""
        If rdb_Cm1.Checked = True Then
            ' With the group option chosen but no group picked, Person is reloaded with no
            ' rows, so nobody is mailed.
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                Where = " and 1=0 "
            ElseIf mcc_SelectGroup.Value > 0 Then
                ' Val turns an empty combo into 0. For group 2 with values 5 and 9 this gives "
                ' and (PNT_Person.Cmb2ID between 5 and 9) ".
                Where = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " _
                & Val(mccS_Cm1.Value & "") & " and " _
                & Val(mccE_Cm1.Value & "") _
                & ") "
            End If
        End If

        If rdb_IDEmp.Checked = True Then
            ' Quotes in the codes are doubled before they go inside the SQL literals; the range
            ' compares codes as text.
            Where = " and (PNT_Person.PersonCode between '" & _
            Trim(mccS_Emp.Text + "").Replace("'", "''") & "' and '" & _
            Trim(mccE_Emp.Text + "").Replace("'", "''") & "') "
        End If


        Try
            ds_Table.Tables("Person").Clear()
            FileSystem.Reset()
        Catch ex As Exception

        End Try
        ' The inner join and the Email <> '' test mean people without a detail row or an address
        ' never reach the sending loop.
        sqlStr = " SELECT PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName, PNT_Person.PersonCode, " & _
        "PNT_Person.PersonID ,PNT_PersonDetail.Email  " & LoginTime.sqlForm & _
        "       INNER Join PNT_PersonDetail ON  PNT_Person.PersonID =  PNT_PersonDetail.PersonID " & _
        LoginTime.L_Wh & "   and PNT_PersonDetail.Email <>''   " & Where & "  Order by PNT_Person.PersonCode  "


        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

    End Sub

   
    ' เป็น function ที่โปรแกรมจะใช้ในการ สร้าง message email ขึ้น
    Public Function Send_mail(ByVal mail_to As String) As Boolean

        Dim ex As Exception

        Try
            ' A bad sender address shows the error and leaves through Exit Function without
            ' setting a result, so the function returns False.
            ValidateEmailAddress(txtFrom)

        Catch ex
            txtFrom.Select(0, txtFrom.Text.Length)
            erpEmailAddresses.SetError(txtFrom, ex.Message)
            Exit Function
        End Try

        Dim sb As StringBuilder

        ' สร้าง text message
        sb = New StringBuilder
        sb.Append("The following email was sent to you from the Send Mail How-To sample application:")
        sb.Append(ControlChars.NewLine)
        sb.Append(ControlChars.NewLine)
        sb.Append("SUBJECT: ")
        sb.Append(Trim(txtSubject.Text))
        sb.Append(ControlChars.NewLine)
        sb.Append(ControlChars.NewLine)
        sb.Append("MESSAGE: ")
        sb.Append(Trim(txtBody.Text))
        sb.Append(ControlChars.NewLine)

        'สร้าง object message ขึ้น
        Dim msg As New System.Web.Mail.MailMessage()

        'ก่อนจะใช้ object msg นี้ได้ ต้อง add email ที่จะใช้ส่ง
        'ตั้งค่า email ไว้ในเครื่อง server ด้วยว่า ให้พร้อมจะส่ง mail
        With msg
            'end เครื่องของผุ้ส่ง ใช้ server อะไร
            If txtHost.Text.Trim = "" Then
                MessageBox.Show("กรุณาใส่ Host")
                Return False
            End If
            ' SmtpMail.SmtpServer is a shared setting, so every send in the loop uses the host
            ' currently in the box.
            SmtpMail.SmtpServer = txtHost.Text.Trim

            ' A missing host or port shows a message and returns False, which the caller's
            ' False check handles.
            If numPort.Text.Trim = "" Then
                MessageBox.Show("กรุณาใส่ Port")
                Return False
            End If
            ' These CDO configuration fields travel with each message. The port is added here and
            ' authentication or SSL only when needed.
            .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", numPort.Value)

            'ต้องการ authen หรือไม่ ถ้าใส่ username แปลว่าต้อง authen
            If txtUsername.Text.Trim <> "" Then
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", 2)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", txtUsername.Text.Trim)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", txtPassword.Text.Trim)
            End If


            'ต้องการคุย ssl ไหม
            If chkSSL.Checked = True Then
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", "true")
            End If


            'กำหนดผู้ที่ส่งออกไป และ ผู้รับ
            .From = txtFrom.Text.Trim
            .To = mail_to.Trim
            ' autoname is appended to the subject as it stands.
            .Subject = txtSubject.Text.Trim + "" + autoname + ""
            .Body = sb.ToString
            If m_attachFile <> "" Then .Attachments.Add(New MailAttachment(m_attachFile))

            'กำหนด Email Priority
            .Priority = cboPriority.SelectedIndex
        End With

        Try


            'โยน message object เข้าไป ที่ static method Send ของ SmtpMail เพื่อส่งออก
            SmtpMail.Send(msg)

            ' Assigning 1 or 0 to the Boolean result converts them to True and False, which is
            ' what Button1_Click tests.
            Send_mail = 1
        Catch ee As Exception
            Send_mail = 0
        End Try


    End Function
    Sub LoadLang()
        ' Captions change only for "E"; for any other value the designer text stays.
        If Lang = "E" Then
            T2.Checked = True
            ' Indices 1 to 7 are reused after the second LoadLabel call, so each block reads its
            ' own labels. Moving a line across that call changes which caption it gets.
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
   
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FrmSetemailRB
        frm.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The button text records the current state: ">>" widens the form to 790 to show more
        ' controls, and "<<" shrinks it back to 560. The height stays 372 either way.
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

    Public Sub LoadConfig()
        Dim line(40) As String
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception

        End Try
        ' The query expects a row for the current company; Rows(0) below throws if none is
        ' returned.
        sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)

        ' Appending "" turns a DBNull column into an empty string instead of throwing.
        txtHost.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpHost") & ""
        txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUserName") & ""
        txtPassword.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtppassword") & ""
        Try
            ' A DBNull or non-boolean value cannot convert, so the Catch leaves SSL unchecked.
            chkSSL.Checked = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpUsessl")
        Catch ex As Exception
            chkSSL.Checked = 0
        End Try

        ' Val gives 0 for an empty or non-numeric port, for example "587" becomes 587 and ""
        ' becomes 0.
        numPort.Text = Val(ds_Table.Tables("TAM_SETUPCompany").Rows(0)("smtpPort") & "")

    End Sub

End Class
