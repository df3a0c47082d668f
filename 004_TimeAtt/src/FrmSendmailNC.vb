' Builds and e-mails a PDF working-day report to each selected employee. On load, LoadConfig fills
' the SMTP host, port, user, password and SSL controls from the company setup row, and the
' selection combos are bound to tables in the shared ds_Table and ds datasets. Button1_Click first
' calls Load_DataOption to rebuild the Person table from the chosen filter. For each person it
' exports the report into the TmpSendMail folder and stores the path in _reportFile. It then calls
' Send_mail, which attaches that file and sends it with SmtpMail. LoadConfig must run before any
' send, because Send_mail reads the controls it fills.
Imports Microsoft.Win32
Imports System.IO
Imports System.Data.OleDb
Imports System.Web.Mail
Imports Microsoft.Office.Interop
Imports System.Text
Imports System.Management
Imports System.Security.Cryptography
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.ComponentModel
Imports System.Data.SqlClient 'ใช้เชื่อม ADO.NET' ใช้เชื่อม ADO.NET
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Windows.Forms
Imports Janus.Windows.GridEX.EditControls

Partial Public Class FrmSendmailNC
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Path of the PDF most recently written by Button1_Click; Send_mail attaches it whenever it is
    ''' non-empty, and it keeps the previous person's path between passes.
    ''' </summary>
    Private _reportFile As String = ""

    ' Validates an e-mail address.
    ' Throws exceptions for errors.
    Private Sub ValidateEmailAddress(ByVal txt As TextBox)

        ' Ensure a value is present.
        If txt.TextLength = 0 Then
            ' An empty box is rejected before the format test, so the message calls the field
            ' required rather than malformed.
            Throw New Exception("Email address is a required field")
        End If

        ' Ensure a basic format.
        If txt.Text.IndexOf(".") = - _
            1 Or txt.Text.IndexOf("@") = - _
            1 Then
            ' Only the presence of at least one "." and one "@" anywhere is tested, so "a.b@c"
            ' passes; their order and position are not checked.
            Throw New Exception("E-mail address must be valid e-mail address format." + vbCr +
                                "For example 'someone@microsoft.com'")
        End If
    End Sub

    ''' <summary>
    ''' When the message is WM_SYSCOMMAND with SC_CLOSE in WParam, txtFrom stops raising validation,
    ''' so its Validating handler cannot cancel focus changes and hold the form open while the From
    ''' address is invalid.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_SYSCOMMAND _
            AndAlso m.WParam.ToInt32() = SC_CLOSE Then
            txtFrom.CausesValidation = False
        End If

        ' The base call runs for every message, so closing and all other messages still get
        ' default handling.
        MyBase.WndProc(m)
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The chosen file path is only added to lstAttachments; Send_mail attaches _reportFile,
        ' not the entries in this list.
        With Me.odlgAttachment
            .InitialDirectory = "C:\"
            .Filter = "All Files (*.*)|*.*|HTML Files (*.htm;*.html)|*.htm" _
                & "|Microsoft Mail Documents (*.msg)|*.msg" _
                & "|Word Documents (*.doc)|*.doc" _
                & "|Excel Files(*.xl*)|*.xl*" _
                & "|Excel Worksheets (*.xls)|*.xls" _
                & "|Excel Charts (*.xlc)|*.xlc" _
                & "|PowerPoint Presentations (*.ppt)|*.ppt" _
                & "|Text Files (*.txt)|*.txt"

            ' FilterIndex is 1-based, so the first pair, "All Files", is preselected.
            .FilterIndex = 1

            If .ShowDialog() = DialogResult.OK Then
                Me.lstAttachments.Items.Add(.FileName)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Validated fires only when Validating was not cancelled, so the error icon is cleared only
    ''' once the address passes.
    ''' </summary>
    Private Sub emailAddresses_Validated(ByVal sender As Object, _
            ByVal e As System.EventArgs)
        ' Clear any error.
        Me.erpEmailAddresses.SetError(CType(sender, TextBox), "")
    End Sub

    Private Sub emailAddresses_Validating(ByVal sender As Object, _
            ByVal e As CancelEventArgs)
        Dim txt As TextBox = CType(sender, TextBox)
        Try
            ValidateEmailAddress(txt)
        Catch ex As Exception
            ' Cancelling keeps focus in the box, and selecting all its text lets the user retype
            ' it at once.
            e.Cancel = True
            txt.Select(0, txt.Text.Length)
            Me.erpEmailAddresses.SetError(txt, ex.Message)
        End Try
    End Sub

    Private Sub FrmSendmailNC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadConfig()
        ' Resets the flag so SetEmp binds the employee combos once, on the first click after the
        ' form opens.
        ckcomboEmp = False
        ccb1.Value = Now
        ccb2.Value = Now
        mon()
        year()
        Me.LoadLang()
        txtSubject.Text = "แจ้งเตือนท่านยังไม่ประเมินผลพนักงาน"
        txtFrom.Text = txtUsername.Text
        Dim cbo As ComboBox

        ' Priorities
        cbo = Me.cboPriority
        With cbo.Items
            .AddRange(New String() {"Normal", "Low", "High"})
        End With
        ' Index 0 is "Normal", which is the priority value Send_mail passes on by index.
        cbo.SelectedIndex = 0

        Load_DataSelect()
        setOptinClick()
        getmev()
        Me.GetMasterData.GetCmb2(ds, da)
        MultiColumnCombo3.DataSource = ds.Tables("Cmb2")
        ' For the Nortera process type, the extra check boxes and GroupBox5 are hidden.
        If LoginTime.TypeProcess = EmName_VB.P65_Nortera Then
            CheckBox2.Visible = False
            CheckBox3.Visible = False
            CheckBox4.Visible = False
            CheckBox5.Visible = False
            GroupBox5.Visible = False
        End If

        ' Errors are ignored: if TN_icom has no rows, Rows(0) throws and TextBox2 keeps its
        ' designer text.
        Try
            sqlStr = " SELECT * from TN_icom   "
            da_Table.GetDataset(ds_Table, sqlStr, "fn", False)
            TextBox2.Text = ds_Table.Tables("fn").Rows(0)("Hos1")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Rpt As ReportClass
        Dim R As DataRow
        Try
            ' MkDir throws when the folder already exists; that error is swallowed, so an existing
            ' folder is reused.
            MkDir(Application.StartupPath & "\TmpSendMail")
        Catch ex As Exception
        End Try
        '------These two lines load the data from a Access DB & place into a dataset ------
        Load_DataOption()
        '--------- Use another dataset with the data source of the .RPT's database -------
        Dim L(2) As Long
        L(0) = 0
        L(1) = 0
        L(2) = 0
        XtraProgressBar1.BarValue = 0
        ' L(0) holds the recipient count and L(1) the running position, and together they give the
        ' progress percentage.
        L(0) = ds_Table.Tables("Person").Rows.Count
        xgp1.Visible = True
        xgp2.Visible = True
        XtraProgressBar1.TextBegin = ""
        For Each R In ds_Table.Tables("Person").Rows
            Rpt = New ReportClass
            L(1) = L(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' Example: the 3rd of 8 people gives Int(3 / 8 * 100) = Int(37.5) = 37. An empty
                ' Person table skips the loop, so no division by zero occurs.
                XtraProgressBar1.BarValue = Int(L(1) / L(0) * 100)
                XtraProgressBar1.TextBegin = R("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' Each person gets a fresh report object loaded from the same .rpt file, and it is
            ' disposed at the end of the pass or on failure.
            Rpt.Load(Application.StartupPath & "\Reports\ReportTime\rptTimeProcessDayByEmpSendMail.rpt")
            Rpt._Table("PNT_Person", " " & " SELECT PNT_Person.* From PNT_Person Where Personid=" & R("personID") & "")
            ' The day rows are limited to the two picker dates and ordered by WorkDay, and both
            ' queries are tied to the current person's ID.
            Rpt._Table("TAM_TimeDay", "  SELECT TAM_TimeDay.* From TAM_TimeDay  Where  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value.Date) & "' and '" & ConvertDate(ccb2.Value.Date) & "' )     and   TAM_TimeDay.Personid=" & R("personID") & " Order by TAM_TimeDay.WorkDay")
            Rpt.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
            Rpt.DataDefinition.FormulaFields("TXT_ReportName").Text = "'รายงานวันทำงาน'"
            ' The report's Lang formula gets 'T' when T1 is checked and 'E' otherwise.
            If T1.Checked = False Then
                Rpt.DataDefinition.FormulaFields("Lang").Text = "'E'"
            Else
                Rpt.DataDefinition.FormulaFields("Lang").Text = "'T'"
            End If
            ' For process type 89, the report is set to legal paper in landscape.
            If LoginTime.TypeProcess = 89 Then
                Rpt.PrintOptions.PaperSize = PaperSize.PaperLegal
                Rpt.PrintOptions.PaperOrientation = PaperOrientation.Landscape
            End If
            Dim mms As IO.MemoryStream
            mms = Rpt.ExportToStream(ExportFormatType.PortableDocFormat)
            ' VB array bounds are upper indexes, so this buffer holds mms.Length bytes and all
            ' of them are written to the file.
            Dim ba(mms.Length - 1) As Byte
            mms.Read(ba, 0, ba.Length)
            ' The file is named by person code and opened with FileMode.Create, so a rerun
            ' overwrites earlier files, and people sharing a code share a file.
            _reportFile = Application.StartupPath & "\TmpSendMail" & "\" & R("personCode") & ".pdf"
            Dim fs As FileStream = New System.IO.FileStream(_reportFile, FileMode.Create, FileAccess.Write)
            fs.Write(ba, 0, ba.Length)
            fs.Flush()
            fs.Close()
            ' Send_mail returns False for an invalid From, a blank host or port, or any send
            ' error. The loop stops at the first failure, so people already mailed stay mailed and
            ' the rest are skipped.
            If Send_mail(R("Email")) = False Then
                MessageBox.Show(TMsg.การส่งผิดพลาด, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Rpt.Dispose()
                xgp1.Visible = False
                xgp2.Visible = False
                Return
            End If
            Rpt.Dispose()
        Next
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Reloads the person code list and the six CM tables, each filtered by LoginTime.L_Wh. CM1 is
    ''' bound to the range combos at start, and mcc_SelectGroup_CloseUp later swaps in CM2 to CM6.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ' On first load the table is not yet in ds_Table, so Clear fails and the empty Catch
            ' lets the load continue.
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode  " & LoginTime.sqlForm & LoginTime.L_Wh & "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)
        '---------CM1-------------------
        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        '---------CM2-------------------
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)
        '---------CM3-------------------
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)
        '---------CM4-------------------
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)
        '---------CM5-------------------
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)
        '---------CM6-------------------
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception
        End Try
        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)
        ' Fills TAM_SelectGroup, whose values pick which CM table the range combos show.
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")
    End Sub
    Sub SetEmp()
        If ckcomboEmp = False Then
            ' DoEvents lets pending UI messages run before the potentially slow binding of both
            ' employee combos.
            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            ckcomboEmp = True
        End If
    End Sub
    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetEmp()
    End Sub
    Sub setOptinClick()
        ' rdb_Click has an empty body, so radio clicks only change their own checked state.
        AddHandler rdb_All.Click, AddressOf rdb_Click
        AddHandler rdb_Cm1.Click, AddressOf rdb_Click
        AddHandler rdb_IDEmp.Click, AddressOf rdb_Click

        ' Closing any range combo checks its matching radio button, so the filter follows the last
        ' combo used.
        AddHandler mccE_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Cm1.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccS_Emp.CloseUp, AddressOf mcc_CloseUp
        AddHandler mccE_Emp.CloseUp, AddressOf mcc_CloseUp
    End Sub
    Private Sub rdb_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        ' rdb_Cm1 is checked even when the group text is blank and the method returns early.
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then Return
        If mcc_SelectGroup.Value > 0 Then
            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()
            ' Example: group value 3 rebinds both range combos to table "CM3", filled by
            ' Load_DataSelect; the old text and bindings are cleared first.
            Dim str As String = "CM" & mcc_SelectGroup.Value
            mccS_Cm1.SetDataBinding(ds_Table, str)
            mccE_Cm1.SetDataBinding(ds_Table, str)
        End If
    End Sub

    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mc As MultiColumnCombo = sender
        ' The choice depends on the controls' Name strings, so renaming a combo silently stops it
        ' from setting a radio.
        Select Case mc.Name
            Case "mccE_Cm1", "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select

    End Sub
    Sub Load_DataOption()
        Dim strOption As String
        ' Each checked test overwrites strOption, so the last checked option wins. If none is
        ' checked, strOption stays Nothing and joins the query as empty text, the same as "all".
        If rdb_All.Checked = True Then
            strOption = ""
        End If
        If rdb_Cm1.Checked = True Then
            ' With no group chosen no person matches, so the Person table is reloaded empty.
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                strOption = " and 1=0 "
            Else
                If mcc_SelectGroup.Value > 0 Then
                    ' Example: group 2 with start 5 and end 9 gives " and (PNT_Person.Cmb2ID
                    ' between 5 and 9) ". Val turns a blank combo value into 0.
                    strOption = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' Person codes are compared as text between the two combo texts, and single quotes are
            ' doubled inside the literals.
            strOption = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception
        End Try
        ' Only people with a non-empty Email in PNT_PersonDetail are returned, so every Person row
        ' has an address for Send_mail.
        sqlStr = " SELECT PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName, PNT_Person.PersonCode, PNT_Person.PersonID ,PNT_PersonDetail.Email  " & LoginTime.sqlForm & "       INNER Join PNT_PersonDetail ON  PNT_Person.PersonID =  PNT_PersonDetail.PersonID " & _
                LoginTime.L_Wh & "   and PNT_PersonDetail.Email <>''   " & strOption & "  Order by PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

    End Sub
    Public Function Send_mail(ByVal mail_to As String) As Boolean

        ' Verify that we have a valid from e-mail address
        Try
            ' From is checked before anything else, so a bad From address marks the box and
            ' returns False before the message is built.
            ValidateEmailAddress(Me.txtFrom)
        Catch _err As Exception
            Me.txtFrom.Select(0, Me.txtFrom.Text.Length)
            Me.erpEmailAddresses.SetError(Me.txtFrom, _err.Message)
            Return False
        End Try

        ' Generate the message body.
        Dim sb As New StringBuilder
        ' The body is fixed intro text, followed by the trimmed subject and message box contents.
        sb.Append("The following email was sent to you from the Send Mail How-To sample application:")
        sb.Append(vbCrLf)
        sb.Append(vbCrLf)
        sb.Append("SUBJECT: ")
        sb.Append(Trim(Me.txtSubject.Text))
        sb.Append(vbCrLf)
        sb.Append(vbCrLf)
        sb.Append("MESSAGE: ")
        sb.Append(Trim(Me.txtBody.Text))
        sb.Append(vbCrLf)

        Dim _msg As New MailMessage

        ' Setup the MAIL message.
        With _msg
            ' Configure the mail server.
            With Me
                ' These checks return False, so the caller shows the failure message.
                If Me.txtHost.Text.Trim = "" Then
                    Return False
                End If
                ' SmtpMail.SmtpServer is a shared property, so it is reset from txtHost on every
                ' call.
                SmtpMail.SmtpServer = Me.txtHost.Text.Trim

                If Me.numPort.Text.Trim = "" Then
                    Return False
                End If
                ' The port and the other CDO settings go into the message's Fields collection
                ' rather than onto SmtpMail.
                _msg.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", Me.numPort.Value)
                ' Authentication fields, with sendusing 2 for sending over the network port, are
                ' added only when a user name is set.
                If Me.txtUsername.Text.Trim <> "" Then
                    _msg.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", 2)
                    _msg.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                    _msg.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", Me.txtUsername.Text.Trim)
                    _msg.Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", Me.txtPassword.Text.Trim)
                End If
                If Me.chkSSL.Checked Then
                    _msg.Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", "true")
                End If
            End With

            ' Set from, to, subject, and body.
            .From = Me.txtFrom.Text.Trim
            .To = mail_to.Trim
            .Subject = Me.txtSubject.Text.Trim & "" & autoname & ""
            .Body = sb.ToString
            ' Attaches the PDF that Button1_Click just wrote for this recipient.
            If _reportFile <> "" Then .Attachments.Add(New MailAttachment(_reportFile))

            ' Set the priority (based on the dropdown's index)
            .Priority = Me.cboPriority.SelectedIndex ' index of Normal=0, Low=1, High=2
        End With

        ' Send the message.
        Try
            ' Any exception from sending becomes False, and its details are discarded; the caller
            ' only shows a generic error.
            SmtpMail.Send(_msg)
            Return True
        Catch _err As Exception
            Return False
        End Try

    End Function
    Sub LoadLang()
        ' Only English relabels controls; for any other Lang value the designer text stays.
        ' Ck_Label calls before the second LoadLabel run after LoadLabel("G"), and those after it
        ' run after LoadLabel(Me.Name), so keep that order when moving lines.
        If Lang = "E" Then
            T2.Checked = True
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            '---Option---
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
        Dim FrmsetMailconfig As New FrmSetemailRB

        ' The settings dialog is modal, so this form waits until it closes.
        FrmsetMailconfig.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The button text holds the state: ">>" widens the form from 560 to 790 to show more
        ' controls, and "<<" narrows it back; the height stays 372.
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
        Dim fs As FileStream
        Dim s As Integer
        Dim M As StreamReader
        Dim File() As String = New String(40) {}

        Try
            ' The table is cleared first so Rows(0) reads the current company's row, not one left
            ' from an earlier load.
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        ' Rows(0) is read without a Try, so a company with no setup row throws here; appending ""
        ' turns DBNull into empty text.
        txtHost.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpHost") & ""
        txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpUserName") & ""
        txtPassword.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtppassword") & ""
        Try
            ' When the SSL value cannot be converted, for example when it is DBNull, SSL falls
            ' back to off.
            chkSSL.Checked = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpUsessl")
        Catch ex As Exception
            chkSSL.Checked = False
        End Try
        ' Val makes a missing or non-numeric port 0, so the box shows 0 rather than staying blank.
        numPort.Text = Val(ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpPort") & "")
    End Sub


    Private Sub getmev()
        ' Both evaluation-code combos bind to the same table "N", so they offer identical lists.
        sqlStr = "select distinct mev_code  from EVP_MainEvolution order by mev_code"
        Try
            ds.Tables("N").Clear()
        Catch ex As Exception
        End Try
        da.GetDataset(ds, sqlStr, "N", False)
        MultiColumnCombo1.SetDataBinding(ds, "N")
        MultiColumnCombo2.SetDataBinding(ds, "N")
    End Sub

    Private Sub year()
        sqlStr = "select distinct yea_id ,yea_nameT from EVM_Year order by yea_nameT desc "
        ' The year table is loaded without clearing it first, and it is called once from Load.
        da.GetDataset(ds, sqlStr, "year1", False)
        cmbYear.SetDataBinding(ds, "year1")
    End Sub

    Private Sub mon()
        ' Months are ordered by their names, descending, not by mon_id.
        sqlStr = "select distinct mon_id ,mon_nameT from EVM_month order by mon_nameT desc "
        da.GetDataset(ds, sqlStr, "mon", False)
        ccmMonth.SetDataBinding(ds, "mon")
    End Sub

End Class
