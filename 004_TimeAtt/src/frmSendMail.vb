' Mails each selected employee a PDF of their daily time report over SMTP. On load, the form reads
' the company's SMTP settings from TAM_SETUPCompany into its text boxes, fills the group and
' employee lookup tables in the shared ds_Table, and sets the TLS options and certificate
' callback. Clicking Button1 runs Load_DataOption to rebuild the Person table from the chosen
' option: all, a group-ID range or a PersonCode range. For each person it then fills a Crystal
' report, exports it to TmpSendMail\<personCode>.pdf and passes it to Send_mail. Send_mail reads
' host, port, credentials, SSL, subject, body and priority straight from the form's controls and
' reports failure text through StrMailError.
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Net
Imports System.Net.Mail


Public Class frmSendMail
    ''' <summary>
    ''' Windows message id for system-menu commands, compared against each message in WndProc.
    ''' </summary>
    Private WM_SYSCOMMAND As Integer = &H112   '#Disable close button when alt+F4
    ''' <summary>
    ''' System-command value for closing the window; WndProc compares WParam against it.
    ''' </summary>
    Private SC_CLOSE As Integer = &HF060       '#Disable close button when alt+F4

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Recreated on each Send_mail call, so it holds only the attachment for that call's PDF file.
    ''' </summary>
    Private arlAttachments As ArrayList
    ''' <summary>
    ''' Checks only for non-empty text containing at least one '.' and one '@' anywhere. For
    ''' example, "a.b@c" passes and "a@b" fails. Callers catch the thrown Exception and show its
    ''' Message through erpEmailAddresses.
    ''' </summary>
    Private Sub ValidateEmailAddress(ByVal txt As TextBox)
        'Ensure an email address is present.
        'The below code just makes sure it has a . and a @.
        'Throws an exception if errors occur.  


        If txt.TextLength = 0 Then
            Throw New Exception("Email address is a required field")
        End If

        If (txt.Text.IndexOf(".") = -1) Or _
            (txt.Text.IndexOf("@") = -1) Then
            Throw New Exception("E-mail address must be valid e-mail address format." & _
            vbCr & "For example 'someone@microsoft.com'")
        End If

    End Sub

    ''' <summary>
    ''' ds_Table holds every table this form loads: Rdb_IDEmp, CM1 to CM6, TAM_SelectGroup, Person
    ''' and TAM_SETUPCompany. da_Table fills each table by name from the query placed in sqlStr.
    ''' </summary>
    Dim LoadTableMaster As New ConnLoadTableMaster
    Dim ds_Table As New DataSet
    Dim da_Table As New Mydata(adoConn, "", "")

    ''' <summary>
    ''' A system close command, from Alt+F4 or the close box, turns off validation on txtFrom before
    ''' the message is handled. An invalid From address then cannot cancel the close through
    ''' emailAddresses_Validating. Every message, this one included, still goes on to the base
    ''' handler.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_SYSCOMMAND Then
            If m.WParam.ToInt32() = SC_CLOSE Then
                txtFrom.CausesValidation = False
            End If
        End If

        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Each chosen path is appended to lstAttachments, and Send_mail attaches all of them to every
    ''' employee's mail alongside that employee's PDF. Nothing stops the same file from being added
    ''' twice.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        With odlgAttachment
            .InitialDirectory = "C:\"

            .Filter = "All Files (*.*)|*.*|HTML Files (*.htm;*.html)|*.htm|" & _
                "Microsoft Mail Documents (*.msg)|*.msg|Word Documents " & _
                "(*.doc)|*.doc|Excel Files(*.xl*)|*.xl*|Excel Worksheets " & _
                "(*.xls)|*.xls|Excel Charts (*.xlc)|*.xlc|PowerPoint " & _
                "Presentations (*.ppt)|*.ppt|Text Files (*.txt)|*.txt"

            ' FilterIndex is 1-based, so 1 selects the first pair, All Files.
            .FilterIndex = 1
            If .ShowDialog() = DialogResult.OK Then
                lstAttachments.Items.Add(.FileName)
            End If

        End With
    End Sub

    Private Sub emailAddresses_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrom.Validated
        erpEmailAddresses.SetError(DirectCast(sender, TextBox), "")
    End Sub

    ''' <summary>
    ''' Runs when txtFrom loses focus. On a bad address, setting e.Cancel keeps focus in the box,
    ''' the text is selected for retyping, and the error icon shows the message until
    ''' emailAddresses_Validated clears it.
    ''' </summary>
    Private Sub emailAddresses_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFrom.Validating
        Dim txt As TextBox = DirectCast(sender, TextBox)
        Try
            ValidateEmailAddress(txt)
        Catch exp As Exception
            e.Cancel = True
            txt.Select(0, txt.Text.Length)
            erpEmailAddresses.SetError(txt, exp.Message)
        End Try

    End Sub


    Private Sub frmSendMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BSave.Visible = False
        ' LoadConfig has to come before txtFrom is copied from txtUsername below, because
        ' LoadConfig is what fills txtUsername from the company settings row.
        LoadConfig()
        ' The employee combos are bound lazily by SetEmp; resetting the flag lets the first click
        ' bind them.
        ckcomboEmp = False
        ' Both ends of the report date range start at today.
        ccb1.Value = Now
        ccb2.Value = Now
        LoadLang()

        txtSubject.Text = Report_Name.รายงานสรุปผลการมาทำงาน

        ' Defaults the sender address to the SMTP user name that LoadConfig loaded.
        txtFrom.Text = txtUsername.Text
        With cboPriority
            .Items.AddRange(New String() {"Normal", "Low", "High"})
            .SelectedIndex = 0
        End With

        Load_DataSelect()
        setOptinClick()

        ' Replaces the process-wide callback. It accepts a server certificate only when
        ' SslPolicyErrors is None, so any chain or name error makes the SSL handshake fail.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf TrustAllCertificateCallback

        Try

            ' Both branches leave SecurityProtocol as Tls, Tls11 and Tls12, assigning it only when
            ' the current value differs.
            If _useWebservice = True Then
                If System.Net.ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12) Then

                Else
                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
                End If
            Else
                If System.Net.ServicePointManager.SecurityProtocol = (SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12) Then

                Else
                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns True only for a certificate with no policy errors; the sender, certificate and chain
    ''' arguments are not inspected.
    ''' </summary>
    Shared Function TrustAllCertificateCallback(ByVal sender As Object, ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal errors As System.Net.Security.SslPolicyErrors) As Boolean
        Return errors = System.Net.Security.SslPolicyErrors.None
    End Function


    ''' <summary>
    ''' Sends one mail per row of the Person table, in PersonCode order. XtraProgressBar1 shows the
    ''' current name and percentage, and a completion message appears after the last row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rptAddListAll As New ReportClass

        Dim dra_PNT_Person As DataRow
        Dim d_Conunt(2) As Long

        Try
            ' MkDir throws when the folder already exists; the error is ignored so the folder is
            ' reused.
            MkDir(Application.StartupPath & "\TmpSendMail")
        Catch ex As Exception
        End Try
        ' Rebuilds the Person table from the current selection options before its rows are
        ' counted.
        Load_DataOption()

        d_Conunt(0) = 0
        d_Conunt(1) = 0
        d_Conunt(2) = 0

        XtraProgressBar1.BarValue = 0
        ' d_Conunt(0) holds the number of people to send and d_Conunt(1) counts the people
        ' started, for the percentage below.
        d_Conunt(0) = ds_Table.Tables("Person").Rows.Count

        xgp1.Visible = True
        xgp2.Visible = True

        XtraProgressBar1.TextBegin = ""

        For Each dra_PNT_Person In ds_Table.Tables("Person").Rows

            rptAddListAll = New ReportClass
            d_Conunt(1) = d_Conunt(1) + 1
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                ' The percentage done is truncated, so the 3rd of 8 people gives Int(37.5) = 37.
                ' With zero rows the loop body never runs, so this never divides by zero.
                XtraProgressBar1.BarValue = Int((d_Conunt(1) / d_Conunt(0)) * 100)
                XtraProgressBar1.TextBegin = dra_PNT_Person("NName") & "... "
                XtraProgressBar1.BarPerformStep(False)

            End If

            ' When TypeProcess is 306, a different report file is loaded and its extra group,
            ' position, initial and TAP_DataTime tables and HPM1/HPD1 formulas are filled. Every
            ' other value uses the generic send-mail report.
            If LoginTime.TypeProcess = 306 Then
                rptAddListAll.Load(Application.StartupPath & "\Reports\ReportTime\ByCustomer\Zalleto\rptTimeProcessDayByEmp_32.rpt")

                ' Each _Table call pairs a report table name with a query limited to this row's
                ' personID, so each PDF carries one employee's data.
                rptAddListAll._Table("PNM_Cmb1", " SELECT  PNM_Cmb1.* FROM   PNT_Person INNER JOIN  PNM_Cmb1 ON  PNT_Person.Cmb1ID =  PNM_Cmb1.Cmb1ID Where PNT_Person.Personid=" & dra_PNT_Person.Item("personID") & "")
                rptAddListAll._Table("PNM_Cmb2", " SELECT  PNM_Cmb2.* FROM   PNT_Person INNER JOIN  PNM_Cmb2 ON  PNT_Person.Cmb2ID =  PNM_Cmb2.Cmb2ID Where PNT_Person.Personid=" & dra_PNT_Person.Item("personID") & "")
                rptAddListAll._Table("PNM_Cmb3", " SELECT  PNM_Cmb3.* FROM   PNT_Person INNER JOIN  PNM_Cmb3 ON  PNT_Person.Cmb3ID =  PNM_Cmb3.Cmb3ID Where PNT_Person.Personid=" & dra_PNT_Person.Item("personID") & "")
                rptAddListAll._Table("PNM_Cmb4", " SELECT  PNM_Cmb4.* FROM   PNT_Person INNER JOIN  PNM_Cmb4 ON  PNT_Person.Cmb4ID =  PNM_Cmb4.Cmb4ID Where PNT_Person.Personid=" & dra_PNT_Person.Item("personID") & "")
                rptAddListAll._Table("PNM_Cmb5", " SELECT  PNM_Cmb5.* FROM   PNT_Person INNER JOIN  PNM_Cmb5 ON  PNT_Person.Cmb5ID =  PNM_Cmb5.Cmb5ID Where PNT_Person.Personid=" & dra_PNT_Person.Item("personID") & "")
                rptAddListAll._Table("PNM_Cmb6", " SELECT  PNM_Cmb6.* FROM   PNT_Person INNER JOIN  PNM_Cmb6 ON  PNT_Person.Cmb6ID =  PNM_Cmb6.Cmb6ID Where PNT_Person.Personid=" & dra_PNT_Person.Item("personID") & "")
                rptAddListAll._Table("PNM_Position", " SELECT  PNM_Position.* FROM    PNT_Person INNER JOIN PNM_Position ON  PNT_Person.PositionID =  PNM_Position.PositionID  Where PNT_Person.Personid=" & dra_PNT_Person.Item("personID") & "")
                rptAddListAll._Table("PNM_Initial", " SELECT  PNM_Initial.*  FROM  PNT_Person INNER JOIN  PNM_Initial ON  PNT_Person.InitialID =  PNM_Initial.InitialID  Where PNT_Person.Personid=" & dra_PNT_Person.Item("personID") & "")
                rptAddListAll._Table("TAP_DataTime", " " & _
                                    " SELECT  TAP_DataTime .* " & _
                                    "From  TAP_DataTime " & _
                                    " Where Personid=" & dra_PNT_Person.Item("personID") & "")


                ' Formula text is Crystal formula syntax, so string values are wrapped in single
                ' quotes, while the group numbers and HPM1/HPD1 are assigned unquoted.
                rptAddListAll.DataDefinition.FormulaFields("_SGroup2").Text = "2"
                rptAddListAll.DataDefinition.FormulaFields("_SGroup3").Text = "2"
                rptAddListAll.DataDefinition.FormulaFields("T24").Text = "'" & LoginTime.Name_Special1 & "'"
                rptAddListAll.DataDefinition.FormulaFields("T25").Text = "'" & LoginTime.Name_Special2 & "'"
                rptAddListAll.DataDefinition.FormulaFields("T26").Text = "'" & LoginTime.Name_Special3 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_1").Text = "'" & LoginTime.OT1 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_2").Text = "'" & LoginTime.OT2 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_3").Text = "'" & LoginTime.OT3 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_4").Text = "'" & LoginTime.OT4 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_5").Text = "'" & LoginTime.OT5 & "'"

                rptAddListAll.DataDefinition.FormulaFields("HPM1").Text = LoginTime.HP_M
                rptAddListAll.DataDefinition.FormulaFields("HPD1").Text = LoginTime.HP_D

            Else
                rptAddListAll.Load(Application.StartupPath & "\Reports\ReportTime\rptTimeProcessDayByEmpSendMail.rpt")
                rptAddListAll.DataDefinition.FormulaFields("T24").Text = "'" & LoginTime.Name_Special1 & "'"
                rptAddListAll.DataDefinition.FormulaFields("T25").Text = "'" & LoginTime.Name_Special2 & "'"
                rptAddListAll.DataDefinition.FormulaFields("T26").Text = "'" & LoginTime.Name_Special3 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_1").Text = "'" & LoginTime.OT1 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_2").Text = "'" & LoginTime.OT2 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_3").Text = "'" & LoginTime.OT3 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_4").Text = "'" & LoginTime.OT4 & "'"
                rptAddListAll.DataDefinition.FormulaFields("OT_5").Text = "'" & LoginTime.OT5 & "'"
            End If
            ' Both report layouts take this person's PNT_Person row and TAM_TimeDay rows.
            rptAddListAll._Table("PNT_Person", " " & _
                                               " SELECT PNT_Person.* " & _
                                               "From PNT_Person " & _
                                               "Where Personid=" & dra_PNT_Person.Item("personID") & "")

            ' Keeps days between the two picked dates inclusive, using only their date part,
            ' ordered by WorkDay. Each bound passes through ConvertDate before being quoted into
            ' the SQL.
            rptAddListAll._Table("TAM_TimeDay", " " & _
                                    " SELECT TAM_TimeDay.* " & _
                                    "From TAM_TimeDay " & _
                                    " Where  ( TAM_TimeDay.WorkDay between '" & ConvertDate(ccb1.Value.Date) & "' " & _
                                    "and '" & ConvertDate(ccb2.Value.Date) & "' )     and" & _
                                    "   TAM_TimeDay.Personid=" & dra_PNT_Person.Item("personID") & _
                                    " Order by TAM_TimeDay.WorkDay")

            rptAddListAll.DataDefinition.FormulaFields("TXT_Company").Text = "'" & LoginTime.Company_Name & "'"
            rptAddListAll.DataDefinition.FormulaFields("TXT_ReportName").Text = "'รายงานวันทำงาน'"
            ' The report language follows T1: 'T' when T1 is checked, 'E' otherwise.
            If T1.Checked = False Then
                rptAddListAll.DataDefinition.FormulaFields("Lang").Text = "'E'"
            Else
                rptAddListAll.DataDefinition.FormulaFields("Lang").Text = "'T'"
            End If

            ' Only TypeProcess 89 switches to legal landscape paper; other values keep the paper
            ' settings of the report file.
            If LoginTime.TypeProcess = 89 Then
                rptAddListAll.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLegal
                rptAddListAll.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
            End If


            ' The PDF is written to TmpSendMail\<personCode>.pdf, overwriting any file left from
            ' an earlier run, and Send_mail attaches that same path.
            Dim pdfStream As IO.MemoryStream = rptAddListAll.ExportToStream(ExportFormatType.PortableDocFormat)
            Dim filename As String = Application.StartupPath & "\TmpSendMail" & "\" & dra_PNT_Person.Item("personCode") & ".pdf"
            My.Computer.FileSystem.WriteAllBytes(filename, pdfStream.ToArray, False)

            StrMailError = ""
            ' If txtFrom fails validation, Send_mail returns False without setting StrMailError,
            ' so the message then carries no detail; an empty host or port is named in it. The loop
            ' stops at the first failure, and employees earlier in the list have already been
            ' mailed.
            If Send_mail(dra_PNT_Person.Item("Email"), Application.StartupPath & "\TmpSendMail" & "\" & dra_PNT_Person.Item("personCode") & ".pdf") = False Then
                MessageBox.Show(TMsg.การส่งผิดพลาด & vbNewLine & StrMailError, TMsg.คำเตือน, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Stop)
                xgp1.Visible = False
                xgp2.Visible = False
                rptAddListAll.Dispose()
                Exit Sub
            End If
            ' Disposed on both the success and failure paths, so each report is released before
            ' the next person's report is loaded.
            rptAddListAll.Dispose()

        Next
        xgp1.Visible = False
        xgp2.Visible = False
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Fills the lookup tables behind the selection combos: Rdb_IDEmp for the code range, CM1 to
    ''' CM6 for the group levels, and TAM_SelectGroup. Each Clear is wrapped in Try because on the
    ''' first load the named table is not yet in ds_Table. Tables(name) then returns Nothing, and
    ''' Clear throws.
    ''' </summary>
    Sub Load_DataSelect()
        Try
            ds_Table.Tables("Rdb_IDEmp").Clear()
            Reset()
        Catch ex As Exception

        End Try

        ' The select list is followed by LoginTime.sqlForm and LoginTime.L_Wh, the same pieces
        ' Load_DataOption uses for its Person query.
        sqlStr = "SELECT PNT_Person.PersonID ,PNT_Person.PersonCode " & _
                 " " & LoginTime.sqlForm & LoginTime.L_Wh & _
                 "  Order by PNT_Person.PersonCode"
        da_Table.GetDataset(ds_Table, sqlStr, "Rdb_IDEmp", False)

        Try
            ds_Table.Tables("CM1").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm1 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM1", False)

        ' The group range combos start bound to CM1; mcc_SelectGroup_CloseUp rebinds them to
        ' another level.
        mccS_Cm1.SetDataBinding(ds_Table, "CM1")
        mccE_Cm1.SetDataBinding(ds_Table, "CM1")

        'Cm2
        Try
            ds_Table.Tables("CM2").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm2 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM2", False)

        'Cm3
        Try
            ds_Table.Tables("CM3").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm3 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM3", False)

        'Cm4
        Try
            ds_Table.Tables("CM4").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm4 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM4", False)

        'Cm5
        Try
            ds_Table.Tables("CM5").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm5 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM5", False)

        'Cm6
        Try
            ds_Table.Tables("CM6").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = LoginTime.sqlDistinctCm6 & LoginTime.L_Wh
        da_Table.GetDataset(ds_Table, sqlStr, "CM6", False)


        'Group
        LoadTableMaster.TAM_SelectGroup(ds_Table)
        mcc_SelectGroup.SetDataBinding(ds_Table, "TAM_SelectGroup")

    End Sub

    ''' <summary>
    ''' Becomes True once SetEmp has bound the employee combos; Load sets it back to False.
    ''' </summary>
    Dim ckcomboEmp As Boolean
    ''' <summary>
    ''' Binds both employee range combos to Rdb_IDEmp on the first click only. DoEvents first lets
    ''' pending UI messages run.
    ''' </summary>
    Sub SetEmp()
        If ckcomboEmp = False Then

            Application.DoEvents()
            mccE_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")
            mccS_Emp.SetDataBinding(ds_Table, "Rdb_IDEmp")


            ckcomboEmp = True
        End If
    End Sub


    Private Sub mccE_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccE_Emp.Click
        SetEmp()
    End Sub

    Private Sub mccS_Emp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mccS_Emp.Click
        SetEmp()
    End Sub
    ''' <summary>
    ''' Closing an employee or group range combo selects the matching radio option through
    ''' mcc_CloseUp, so picking a range also picks its option for Load_DataOption.
    ''' </summary>
    Sub setOptinClick()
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

    ''' <summary>
    ''' Choosing a group level N checks the group option and rebinds both range combos to table "CM"
    ''' &amp; N; for example, value 3 binds CM3. A blank choice leaves the bindings as they are. The
    ''' old text and bindings are cleared first so no value from the previous level remains.
    ''' </summary>
    Private Sub mcc_SelectGroup_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles mcc_SelectGroup.CloseUp
        rdb_Cm1.Checked = True
        If mcc_SelectGroup.Text = "" Then
        ElseIf mcc_SelectGroup.Value > 0 Then

            mccS_Cm1.Text = ""
            mccE_Cm1.Text = ""
            mccS_Cm1.DataBindings.Clear()
            mccE_Cm1.DataBindings.Clear()

            mccS_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
            mccE_Cm1.SetDataBinding(ds_Table, "CM" & mcc_SelectGroup.Value)
        End If
    End Sub

    ''' <summary>
    ''' Matches on the control's Name string, so a combo renamed in the designer no longer selects
    ''' its option here.
    ''' </summary>
    Private Sub mcc_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim combo As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        combo = sender
        Select Case combo.Name
            Case "mccE_Cm1", _
                 "mccS_Cm1"
                rdb_Cm1.Checked = True
            Case "mccE_Emp", _
                 "mccS_Emp"
                rdb_IDEmp.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Turns the chosen option into an extra SQL condition and reloads the Person table with name,
    ''' code, ID and e-mail, keeping only people whose PersonDetail e-mail is not empty. When no
    ''' option is checked, strWhere_Cm1 stays Nothing, which concatenates as an empty string and
    ''' selects everyone.
    ''' </summary>
    Sub Load_DataOption()
        Dim strWhere_Cm1 As String

        If rdb_All.Checked = True Then
            strWhere_Cm1 = ""
        End If
        If rdb_Cm1.Checked = True Then
            If Trim(mcc_SelectGroup.Value & "") = "" Then
                ' With group mode chosen but no group picked, the Person table is reloaded empty.
                strWhere_Cm1 = " and 1=0 "
            Else
                If mcc_SelectGroup.Value > 0 Then
                    ' For example, group 2 with range 5 to 9 gives " and (PNT_Person.Cmb2ID
                    ' between 5 and 9) ". A blank range end becomes 0 through Val.
                    strWhere_Cm1 = " and (PNT_Person.Cmb" & mcc_SelectGroup.Value & "ID" & _
                                    " between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
                End If
            End If
        End If
        If rdb_IDEmp.Checked = True Then
            ' The PersonCode range compares codes as text. Single quotes in the typed codes are
            ' doubled so the SQL literal stays intact.
            strWhere_Cm1 = " and (PNT_Person.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If

        Try
            ds_Table.Tables("Person").Clear()
            Reset()
        Catch ex As Exception

        End Try

        sqlStr = " SELECT PNM_Initial.InitialT + ' ' +  PNT_Person.FnameT + ' ' +  PNT_Person.LnameT AS NName, PNT_Person.PersonCode, PNT_Person.PersonID ,PNT_PersonDetail.Email  " & _
                LoginTime.sqlForm & "       INNER Join PNT_PersonDetail ON  PNT_Person.PersonID =  PNT_PersonDetail.PersonID " & _
                LoginTime.L_Wh & "   and PNT_PersonDetail.Email <>''   " & strWhere_Cm1 & "  Order by PNT_Person.PersonCode  "
        da_Table.GetDataset(ds_Table, sqlStr, "Person", False)

    End Sub
    ''' <summary>
    ''' Failure text that Send_mail leaves for Button1's error box; Button1 clears it before each
    ''' call.
    ''' </summary>
    Dim StrMailError As String = ""
    ''' <summary>
    ''' Builds and sends one plain-text UTF-8 mail to mail_to, attaching PathFile plus every path in
    ''' lstAttachments and using the SMTP settings currently on the form. Returns True once sent.
    ''' Returns False when the host or port box is empty or when SmtpClient.Send throws, with the
    ''' reason placed in StrMailError.
    ''' </summary>
    Public Function Send_mail(ByVal mail_to As String, ByVal PathFile As String) As Boolean
        Try
            ValidateEmailAddress(txtFrom)
        Catch exp1 As Exception

            txtFrom.Select(0, txtFrom.Text.Length)
            erpEmailAddresses.SetError(txtFrom, exp1.Message)
            Exit Function
        End Try
        Dim sb As System.Text.StringBuilder
        sb = New System.Text.StringBuilder
        ' The body is a fixed header line followed by the trimmed subject and message text.
        sb.Append("The following email was sent to you from HR")
        sb.Append(ControlChars.CrLf)
        sb.Append(ControlChars.CrLf)
        sb.Append("SUBJECT: ")
        sb.Append(Trim(txtSubject.Text))
        sb.Append(ControlChars.CrLf)
        sb.Append(ControlChars.CrLf)
        sb.Append("MESSAGE: ")
        sb.Append(Trim(txtBody.Text))
        sb.Append(ControlChars.CrLf)


        ' メールを作成

        Dim msg As System.Net.Mail.MailMessage = New System.Net.Mail.MailMessage
        Dim mailClient As System.Net.Mail.SmtpClient = New System.Net.Mail.SmtpClient()


        With msg
            If txtHost.Text.Trim = "" Then
                StrMailError = "กรุณาใส่ Host"
                Return False
            End If
            mailClient.Host = txtHost.Text.Trim
            If numPort.Text.Trim = "" Then
                StrMailError = "กรุณาใส่ Port"
                Return False
            End If
            ' The port comes from numPort.Value, not from the text checked just above.
            mailClient.Port = Convert.ToInt32(numPort.Value)
            ' Credentials are set only when a user name is given; otherwise the client sends
            ' without them.
            If txtUsername.Text.Trim <> "" Then
                mailClient.Credentials = New System.Net.NetworkCredential(txtUsername.Text.Trim, txtPassword.Text.Trim)

            End If

            If chkSSL.Checked = True Then
                mailClient.EnableSsl = True
            Else
                mailClient.EnableSsl = False
            End If
            ' テキストメールにする 
            .IsBodyHtml = False
            ' From,To を設定できる。 
            .From = New System.Net.Mail.MailAddress(txtFrom.Text.Trim())
            ' MailAddressCollection.Add accepts a comma-separated list, so an Email value holding
            ' several addresses mails each of them.
            .To.Add(mail_to.Trim())

            ' .Subject, .Body は文字列。.Body をHTML形式にしたい場合は、.IsBodyHtml を True にセット 
            .Subject = txtSubject.Text.Trim()
            .Body = sb.ToString()
            ' SelectedIndex maps onto MailPriority as Normal 0, Low 1, High 2, the order in which
            ' Load added cboPriority's items.
            .Priority = cboPriority.SelectedIndex
            .BodyEncoding = System.Text.Encoding.UTF8
            arlAttachments = New ArrayList
            arlAttachments.Add(New System.Net.Mail.Attachment(PathFile))

            If Not IsNothing(arlAttachments) Then
                For Each ATTACH As System.Net.Mail.Attachment In arlAttachments
                    .Attachments.Add(ATTACH)
                Next
                For iCntr As Integer = 0 To lstAttachments.Items.Count - 1
                    ' Appending "" turns each list item into a String path; every extra file is
                    ' opened again for each employee's mail.
                    .Attachments.Add(New System.Net.Mail.Attachment(lstAttachments.Items(iCntr) & ""))
                Next
            End If
        End With

        Try
            mailClient.Send(msg)
            Return True
        Catch ex As Exception
            StrMailError = ex.Message
            Return False
        Finally
            ' Disposing the attachments closes their open file handles, so the PDF in TmpSendMail
            ' can be overwritten by a later run.
            msg.Attachments.Dispose()
            msg.Dispose()
            mailClient.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Runs only when Lang is "E"; otherwise the designer text stays. Labels are read by index
    ''' after LoadLabel("G"), then again after LoadLabel(Me.Name), so the two groups of assignments
    ''' must keep this order. Checking T2 here leaves T1 unchecked in the default state, which makes
    ''' Button1 send 'E' to the reports.
    ''' </summary>
    Sub LoadLang()
        If Lang = "E" Then
            T2.Checked = True
            LoginTime.LoadLabel("G")
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 1)
            rdb_All.Text = LoginTime.Ck_Label(Me.Name, 2)
            rdb_IDEmp.Text = LoginTime.Ck_Label(Me.Name, 3)
            mccS_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            mccE_Emp.DropDownList.Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 3)
            rdb_Cm1.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 4)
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
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens FrmSetemailRB modally; LoadConfig is not run again when it closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fs As New FrmSetemailRB
        fs.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Toggles the form between 800 and 560 pixels wide at a fixed height of 372. The button text
    ''' shows which way the next click goes.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '800,372
        If Button4.Text = ">>" Then
            Me.Width = 800
            Me.Height = 372
            Button4.Text = "<<"
        Else
            Me.Width = 560
            Me.Height = 372
            Button4.Text = ">>"
        End If
    End Sub
    ''' <summary>
    ''' Loads the SMTP settings and the webservice flag for LoginTime.ID_Company into the form's
    ''' controls. Rows(0) throws when the table has no row for that company.
    ''' </summary>
    Sub LoadConfig()
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()

        Catch ex As Exception

        End Try
        sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)

        ' Appending "" turns a DBNull column into an empty string.
        txtHost.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpHost") & ""
        txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpUserName") & ""
        txtPassword.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtppassword") & ""
        Try
            ' CBool fails on DBNull or non-boolean data, and SSL then defaults to off.
            chkSSL.Checked = CBool(ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpUsessl"))
        Catch ex As Exception
            chkSSL.Checked = False
        End Try

        ' Val yields 0 for a missing or non-numeric port, so the port box is never blank after
        ' loading.
        numPort.Text = Val(ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpPort") & "")
        Try
            _useWebservice = ds_Table.Tables("TAM_SETUPCompany").Rows(0)("ck_webservice")
        Catch ex As Exception
            _useWebservice = False
        End Try

    End Sub
    ''' <summary>
    ''' Declared as Object because it receives the raw ck_webservice column value; Load compares it
    ''' with True.
    ''' </summary>
    Dim _useWebservice As Object = False
    ''' <summary>
    ''' Writes the current SMTP settings to ConfigSendmail.txt beside the executable, one per line:
    ''' host, user name, password, SSL as 0 or 1, then port. Any existing file is deleted first, and
    ''' FileMode.Create would also truncate it.
    ''' </summary>
    Sub save()
        Dim aFileStream As FileStream
        Try
            If False = False Then
                If System.IO.File.Exists(Application.StartupPath & "\" & "ConfigSendmail.txt") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\" & "ConfigSendmail.txt")
                End If
            End If

        Catch ex As Exception

        End Try

        aFileStream = New FileStream(Application.StartupPath & "\" & "ConfigSendmail.txt", FileMode.Create, FileAccess.Write, FileShare.Read)
        ' Create a new file.
        Dim aFileWriter As StreamWriter = New StreamWriter(aFileStream)
        ' Create a new file writer, passing the FileStream object
        aFileWriter.WriteLine(txtHost.Text)
        aFileWriter.WriteLine(txtUsername.Text)
        aFileWriter.WriteLine(txtPassword.Text)
        If chkSSL.Checked = False Then
            aFileWriter.WriteLine("0")
        Else
            aFileWriter.WriteLine("1")
        End If
        aFileWriter.WriteLine(numPort.Text)

        aFileWriter.Close()
        aFileStream.Close()
        MessageBox.Show(TMsg.การติดตั้งค่า & TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ)

    End Sub


    Private Sub BSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BSave.Click
        save()

    End Sub

End Class
