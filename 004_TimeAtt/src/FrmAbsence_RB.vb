' Finds employees of the login company whose daily time records in a chosen date range meet one of
' four conditions (absence, late, no clock-in, no clock-out) at least a threshold number of times,
' shows them in a grid, and emails each approver an HTML table of their employees. On load,
' LoadConfig makes sure the template table and its columns exist and reads SMTP settings,
' LoadEmailText caches the template row, and the radio handler fills subject and body from it.
' Evadata fills the "Person" and "tmp" tables in ds_Table, and Button1 reads both, so sending
' depends on a search having run first.
Imports System.Net.Mail

Public Class FrmAbsence_RB
    ''' <summary>
    ''' Command helper for the schema changes, template reads and threshold update; each use sets
    ''' sqlStr, prepares the command, then executes.
    ''' </summary>
    Dim exe As New connExecute("")

    Dim LoadTableMaster As ConnLoadTableMaster = New ConnLoadTableMaster
    ''' <summary>
    ''' ds_Table holds the "TAM_SETUPCompany", "Person" and "tmp" tables, each cleared by name
    ''' before refilling so repeated runs replace rows instead of appending.
    ''' </summary>
    Private ds_Table As New DataSet, da_Table As Mydata = New Mydata(adoConn, "", "")
    Dim GetMasterData As New GetMasterData
    Dim ds As DataSet = New DataSet
    Dim da As Mydata = New Mydata(adoConn, "", "")

    ''' <summary>
    ''' Cached template row; the radio handler reads row 0 of it, and it is reloaded after the body
    ''' editor closes.
    ''' </summary>
    Dim dtEmail As DataTable

    ''' <summary>
    ''' Order matters: LoadConfig creates the table and seed row that LoadEmailText reads, and
    ''' LoadEmailText fills dtEmail before the radio handler reads it; calling the handler with
    ''' Nothing applies the template for the preselected radio.
    ''' </summary>
    Private Sub FrmSendmailPL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.SelectedIndex = 0

        LoadConfig()
        LoadEmailText()

        RadioButton1_CheckedChanged(Nothing, Nothing)

        GetMasterData.GetCmb2(ds, da)

        ' Both dates start at today, so an unchanged search covers a single day.
        ccb_S1.Value = Date.Today
        ccb_S2.Value = Date.Today
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New FrmSetemailRB
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Copies the stored threshold into TextBox1 through Val, so a non-numeric value shows as 0 and
    ''' a blank one leaves the box as it was; query errors are swallowed.
    ''' </summary>
    Sub LoadEmailText()
        Try
            dtEmail = exe.GetDataTable("select * from TAM_Email_BrireRo", Nothing, CommandBehavior.Default)
        Catch ex As Exception
        End Try
        ' Only the first row is used; LoadConfig seeds exactly one row when the table is empty.
        If dtEmail.Rows.Count > 0 Then
            If dtEmail.Rows(0)("AbsentQua") & "" <> "" Then
                TextBox1.Text = Val(dtEmail.Rows(0)("AbsentQua") & "")
            End If
        End If

    End Sub
    ''' <summary>
    ''' A failed select means the table is missing, leaving dt Nothing, which triggers CREATE TABLE
    ''' and a fresh read.
    ''' </summary>
    Sub LoadConfig()
        Dim dt As DataTable
        Try
            dt = exe.GetDataTable("select * from TAM_Email_BrireRo", Nothing, CommandBehavior.Default)
        Catch ex As Exception
        End Try
        If dt Is Nothing Then
            cmdsqlStr = "CREATE TABLE [dbo].[TAM_Email_BrireRo]([RBID] [numeric](18, 0) IDENTITY(1,1) NOT NULL,[AbsentQua] [int] NULL,[Day] INT NULL,[Subject] [nvarchar](1000) NULL,[Body] [nvarchar](2000) NULL,CONSTRAINT [PK_TAM_Email_BrireRo] PRIMARY KEY CLUSTERED ([RBID] ASC) )"
            exe.sqlStr = cmdsqlStr
            exe.cmdConnection()
            exe.ExecuteNonQuery()
            dt = exe.GetDataTable("select * from TAM_Email_BrireRo", Nothing, CommandBehavior.Default)
        End If
        ' Seeds one row (Day=1) so the unfiltered threshold update and every Rows(0) read have a
        ' row to work on.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            cmdsqlStr = "insert into tam_email_brirero (day) values(1)"
            exe.sqlStr = cmdsqlStr
            exe.cmdConnection()
            exe.ExecuteNonQuery()
        End If
        ' Each added column is guarded by an INFORMATION_SCHEMA check, so rerunning on every load
        ' is harmless, and each has its own Try so one failure does not stop the rest; Subject is
        ' already in CREATE TABLE, so its check finds it on new tables.
        Try
            cmdsqlStr = "if not exists (select * from  INFORMATION_SCHEMA.columns" & _
                        " where TABLE_NAME='TAM_Email_BrireRo' and COLUMN_NAME='BodyOut') "
            cmdsqlStr = cmdsqlStr & " alter table TAM_Email_BrireRo add BodyOut nvarchar(max) null"

            exe.sqlStr = cmdsqlStr
            exe.cmdConnection()
            exe.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = "if not exists (select * from  INFORMATION_SCHEMA.columns" & _
                        " where TABLE_NAME='TAM_Email_BrireRo' and COLUMN_NAME='SubjectOut') "
            cmdsqlStr = cmdsqlStr & " alter table TAM_Email_BrireRo add SubjectOut nvarchar(max) null"

            exe.sqlStr = cmdsqlStr
            exe.cmdTxt()
            exe.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = "if not exists (select * from  INFORMATION_SCHEMA.columns" & _
                        " where TABLE_NAME='TAM_Email_BrireRo' and COLUMN_NAME='Subject') "
            cmdsqlStr = cmdsqlStr & " alter table TAM_Email_BrireRo add Subject nvarchar(max) null"

            exe.sqlStr = cmdsqlStr
            exe.cmdTxt()
            exe.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = "if not exists (select * from  INFORMATION_SCHEMA.columns" & _
                        " where TABLE_NAME='TAM_Email_BrireRo' and COLUMN_NAME='SubjectAbsence') "
            cmdsqlStr = cmdsqlStr & " alter table TAM_Email_BrireRo add SubjectAbsence nvarchar(max) null"

            exe.sqlStr = cmdsqlStr
            exe.cmdTxt()
            exe.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = "if not exists (select * from  INFORMATION_SCHEMA.columns" & _
                        " where TABLE_NAME='TAM_Email_BrireRo' and COLUMN_NAME='SubjectLate') "
            cmdsqlStr = cmdsqlStr & " alter table TAM_Email_BrireRo add SubjectLate nvarchar(max) null"

            exe.sqlStr = cmdsqlStr
            exe.cmdTxt()
            exe.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = "if not exists (select * from  INFORMATION_SCHEMA.columns" & _
                        " where TABLE_NAME='TAM_Email_BrireRo' and COLUMN_NAME='BodyAbsence') "
            cmdsqlStr = cmdsqlStr & " alter table TAM_Email_BrireRo add BodyAbsence nvarchar(max) null"

            exe.sqlStr = cmdsqlStr
            exe.cmdTxt()
            exe.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            cmdsqlStr = "if not exists (select * from  INFORMATION_SCHEMA.columns" & _
                        " where TABLE_NAME='TAM_Email_BrireRo' and COLUMN_NAME='BodyLate') "
            cmdsqlStr = cmdsqlStr & " alter table TAM_Email_BrireRo add BodyLate nvarchar(max) null"

            exe.sqlStr = cmdsqlStr
            exe.cmdTxt()
            exe.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The Try covers the first load, when the table does not exist in the DataSet yet.
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_SETUPCompany " & _
        " where  ID_Company=" & M_Declared.LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        ' Assumes the login company has a setup row; null columns become empty strings through the
        ' & "" concatenation.
        txtHost.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpHost") & ""
        txtUsername.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpUserName") & ""
        txtPassword.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtppassword") & ""
        txtFrom.Text = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpFrom") & ""
        ' A null or non-boolean smtpUsessl fails the conversion and leaves SSL unchecked.
        Try
            chkSSL.Checked = ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpUsessl")
        Catch ex As Exception
            chkSSL.Checked = False
        End Try
        ' A blank port stays blank (Button1 then uses 25); otherwise Val normalises it, e.g. "587"
        ' gives 587.
        If ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpPort") & "" = "" Then
            numPort.Text = ""
        Else
            numPort.Text = Val(ds_Table.Tables("TAM_SETUPCompany").Rows(0).Item("smtpPort") & "")
        End If

    End Sub
    Private Sub Evadata()
        ' Stops before querying when the from-date is after the to-date or the threshold is 0 or
        ' less; both cases show the same message.
        If ccb_S1.Value > ccb_S2.Value Then
            MsgBox("กรุณาใส่ตรวจสอบย้อนหลัง", MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf Val(TextBox1.Text) <= 0 Then
            MsgBox("กรุณาใส่ตรวจสอบย้อนหลัง", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim Startdate, Enddate As Date
        Startdate = ccb_S1.Value
        Enddate = ccb_S2.Value
        Dim strSQL As String
        ' Counts, per person, the TAM_TimeDay rows that match the filters added below.
        strSQL = "select p.PersonID,PersonCode ,FnameT ,LnameT,Cmb2namet ,TypeProcessSalary,COUNT(*) as qua" & _
            " from TAM_TimeDay inner join PNT_Person p on TAM_TimeDay.PersonID=p.PersonID " & _
            " inner join  PNM_Cmb2 on p.Cmb2ID=PNM_Cmb2.Cmb2ID "
        strSQL = strSQL + " where p.ResignStatus = 1 and p.chkDeletePerson = 1 and p.CompanyID=" & M_Declared.LoginTime.ID_Company & _
            ""
        ' Dates are written with CIEn as yyyy-MM-dd so the literal does not depend on the UI
        ' culture; both ends are inclusive.
        strSQL = strSQL + " and WorkDay >= '" & Startdate.ToString("yyyy-MM-dd", M_Declared.CIEn) & _
            "' and WorkDay <= '" & Enddate.ToString("yyyy-MM-dd", M_Declared.CIEn) & "'"

        ' Index 0 selects monthly staff ('M'), 1 daily ('D'); any other index, such as -1, aborts.
        If ComboBox1.SelectedIndex = 0 Then
            strSQL = strSQL + " and  p.TypeProcessSalary='M'  "
        ElseIf ComboBox1.SelectedIndex = 1 Then
            strSQL = strSQL + " and  p.TypeProcessSalary='D'  "
        Else
            MsgBox("กรุณา เลือกรายวัน / รายเดือน", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Radio 3 counts days with the no-in flag set, no timein and the no-out flag clear on
        ' typeot 'N' days; radio 4 is the mirror. With no radio checked, no condition is added.
        If RadioButton1.Checked Then
            strSQL = strSQL + " and  C_DayAbs_D>0  "
        ElseIf RadioButton2.Checked Then
            strSQL = strSQL + " and  late_timein>0  "
        ElseIf RadioButton3.Checked Then
            strSQL = strSQL + " and   ckNo_TimeIn>0   and timein is null and ckNo_Timeout  = 0 and typeot='N' "
        ElseIf RadioButton4.Checked Then
            strSQL = strSQL + " and   ckNo_Timeout>0 and timeout is null and ckNo_TimeIn = 0  and typeot='N'  "
        End If
        ' Keeps people at or above the threshold: with 3, a person with 2 matching days is dropped
        ' and one with 3 is kept.
        strSQL = strSQL & _
            " group by p.PersonID,PersonCode,FnameT,LnameT,Cmb2NameT,TypeProcessSalary" & _
            " having COUNT(*) >=" & Val(TextBox1.Text)

        Try
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        Dim ApproveGrop = M_Declared.LoginTime.ApproveGrop
        da_Table.GetDataset(ds_Table, strSQL, "Person", False)
        ' Rewrites the rows in memory: FnameT becomes the full name and the salary type code
        ' becomes a display label; Button1 later reads fnamet from these rows.
        For Each R As DataRow In ds_Table.Tables("Person").Rows
            R.Item("FnameT") = R.Item("FnameT") & " " & R.Item("LnameT")
            If R.Item("TypeProcessSalary") & "" = "M" Then
                R.Item("TypeProcessSalary") = "รายเดือน"
            Else
                R.Item("TypeProcessSalary") = "รายวัน"
            End If
        Next
        ' The "name" column receives the comma-joined approver emails; the Try absorbs the
        ' duplicate-column error on later searches.
        Try
            ds_Table.Tables("Person").Columns.Add("name", GetType(String))
        Catch ex As Exception
        End Try
        GridEX4.DataSource = ds_Table.Tables("Person")

        ' Finds approver emails per person through TAM_ApproveTimeInoutCmb and
        ' TAM_ApproveTimeInoutGroup, with personid1 of the group used for the email lookup.
        Dim strSQL2 As String
        strSQL2 = "Select TAM_ApproveTimeInoutGroup.*,pnt_persondetail.email,pnt_person.personid FROM PNT_Person "
        ' With ApproveGrop 7 the cmbid is matched directly to the person id; any other value picks
        ' the PNM_Cmb table, e.g. 3 joins PNT_Person.Cmb3ID to PNM_Cmb3.
        If ApproveGrop = 7 Then
            strSQL2 += " left outer join TAM_ApproveTimeInoutCmb on PNT_Person.personid = TAM_ApproveTimeInoutCmb.cmbid "
            strSQL2 += " left outer join TAM_ApproveTimeInoutGroup on TAM_ApproveTimeInoutCmb.groupid = TAM_ApproveTimeInoutGroup.groupid "
        Else
            strSQL2 += String.Format(" left outer join PNM_Cmb{0} ON PNT_Person.Cmb{0}ID = PNM_Cmb{0}.Cmb{0}ID left outer join TAM_ApproveTimeInoutCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveTimeInoutCmb.cmbid ", ApproveGrop)
            strSQL2 += " left outer join TAM_ApproveTimeInoutGroup on TAM_ApproveTimeInoutCmb.groupid = TAM_ApproveTimeInoutGroup.groupid "
        End If
        strSQL2 += " left outer join pnt_persondetail on TAM_ApproveTimeInoutGroup.personid1 = pnt_persondetail.personid "

        strSQL2 = strSQL2 & " where TAM_ApproveTimeInoutGroup.companyid = PNT_Person.CompanyID and PNT_Person.CompanyID=" & M_Declared.LoginTime.ID_Company
        ' strSQL ends in its HAVING clause, so the appended condition joins that clause; this is
        ' allowed because p.PersonID is grouped, and it limits "tmp" to people who also appear in
        ' "Person".
        strSQL2 = strSQL2 & " and exists (" & strSQL & " and p.personid=pnt_person.personid  )"

        Try
            ds_Table.Tables("tmp").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, strSQL2, "tmp", False)

        ' For each person, joins the matching tmp emails with commas, e.g. approvers a and b give
        ' "a,b".
        Dim dr As DataRow()
        For Each R As DataRow In ds_Table.Tables("Person").Rows
            dr = ds_Table.Tables("tmp").Select("personid=" & R("personid"))
            For Each r1 As DataRow In dr

                Try
                    If R.Item("name") & "" <> "" Then
                        R.Item("name") &= "," & r1("email") & ""
                    Else
                        R.Item("name") = r1("email") & ""
                    End If

                Catch ex As Exception

                End Try
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs the search that fills both tables Button1 needs.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Evadata()
    End Sub

    ''' <summary>
    ''' Saves the threshold to the single template row before sending; the helper binds the "?"
    ''' placeholder by position.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        exe.sqlStr = "update [dbo].[TAM_Email_BrireRo] set [AbsentQua]=?"

        exe.cmdConnection()
        exe.sqlParameter_Value("@p1", "I", Val(TextBox1.Text))
        exe.ExecuteNonQuery()

        Dim drRecord As DataRow
        Dim dtRecord As DataTable
        Dim dv As DataView
        Dim ArrRecord(2) As Long
        Dim Mail As System.Net.Mail.MailMessage
        Dim Smtp_Server As New SmtpClient
        Dim dr As DataRow()
        ' If no search has run, Tables("Person") is Nothing, and the catch shows the same no-data
        ' message.
        Try
            If ds_Table.Tables("Person").Rows.Count = 0 Then
                MsgBox("ไม่มีข้อมูล", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("ไม่มีข้อมูล", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        ' ArrRecord(0) holds the number of distinct addresses and ArrRecord(1) the count
        ' processed, for the progress bar.
        ArrRecord(0) = 0
        ArrRecord(1) = 0
        ArrRecord(2) = 0
        XtraProgressBar1.BarValue = 0
        xgp1.Visible = True
        XtraProgressBar1.TextBegin = ""

        Smtp_Server.Host = txtHost.Text.Trim

        If chkSSL.Checked = True Then
            Smtp_Server.EnableSsl = True
        End If

        If txtFrom.Text.Trim <> "" Then
            ' The SMTP user name is the login name, or the From address when it is blank. No
            ' credentials are set when the From address is blank.
            Dim smtpUser As String = txtUsername.Text.Trim
            If smtpUser = "" Then smtpUser = txtFrom.Text.Trim
            Smtp_Server.Credentials = New System.Net.NetworkCredential(smtpUser, txtPassword.Text.Trim)
        End If

        ' A blank port falls back to 25.
        If numPort.Text.Trim = "" Then
            Smtp_Server.Port = 25
        Else
            Smtp_Server.Port = CInt(numPort.Text.Trim)
        End If

        ' Distinct email values from "tmp", so each approver gets one mail however many employees
        ' they cover.
        dv = New DataView(ds_Table.Tables("tmp"))
        dtRecord = dv.ToTable(True, "email")


        ArrRecord(0) = dtRecord.Rows.Count
        For Each drRecord In dtRecord.Rows
            ArrRecord(1) += 1
            ' Progress is the whole percentage done: the 2nd of 3 addresses gives Int(2/3*100) =
            ' 66.
            If XtraProgressBar1.BarValue < XtraProgressBar1.BarMax Then
                XtraProgressBar1.BarValue = CInt(Int(ArrRecord(1) / ArrRecord(0) * 100))
                XtraProgressBar1.TextBegin = drRecord("email") & "... "
                XtraProgressBar1.BarPerformStep(False)
            End If
            ' Lets the form repaint between the blocking Send calls.
            Application.DoEvents()
            ' Blank or null addresses still advance the progress bar but get no mail.
            If drRecord("email") & "" = "" Then Continue For

            ' Quotes are doubled for the filter expression; each row returned is one employee
            ' mapped to this approver.
            dr = ds_Table.Tables("tmp").Select("email='" & (drRecord("email") & "").Replace("'", "''") & "'")
            ' The second column header depends on the condition chosen with the radios.
            Dim txt As String = "<table style='border-collapse: collapse;width:600px;'>"
            txt += "<tr width='60%' align='left'><th>ชื่อสกุลพนักงาน</th><th width='40%' align='center'>"
            If RadioButton1.Checked Then
                txt += "จำนวนวันที่ขาดงาน"
            ElseIf RadioButton2.Checked Then
                txt += "จำนวนวันที่สาย /<br/>ไม่บันทึกเวลา"
            ElseIf RadioButton3.Checked Then
                txt += "ไม่บันทึกเวลา"
            ElseIf RadioButton4.Checked Then
                txt += "ไม่บันทึกเวลา"
            End If
            txt += "</th></tr>"
            For Each R1 As DataRow In dr
                txt += "<tr>"
                Try
                    ' Takes the name and count from the Person row; if the lookup fails the row is
                    ' emitted empty rather than stopping the mail.
                    Dim RR As DataRow = ds_Table.Tables("person").Select("personid=" & R1("personid"))(0)
                    txt &= "<td>" & RR("fnamet") & "</td><td align='center'>" & RR("qua") & "</td>"

                Catch ex As Exception
                End Try

                txt += "</tr>"
            Next
            txt += "</table>"
            ' The template's three brace placeholders become the employee table and the start and
            ' end dates, formatted with CITH as "d MMMM yyyy".
            Dim e_body As String = txtBody.Text
            e_body = e_body.Replace("{พนักงาน}", txt)
            e_body = e_body.Replace("{จาก}", ccb_S1.Value.ToString("d MMMM yyyy", M_Declared.CITH))
            e_body = e_body.Replace("{ถึง}", ccb_S2.Value.ToString("d MMMM yyyy", M_Declared.CITH))

            ' A failed send shows the error and the loop moves on to the next address.
            Try
                Mail = New System.Net.Mail.MailMessage()
                Mail.BodyEncoding = System.Text.Encoding.UTF8
                Mail.IsBodyHtml = True
                Mail.To.Add(drRecord("Email").Trim)
                Mail.From = New MailAddress(txtFrom.Text.Trim)
                Mail.Subject = txtSubject.Text.Trim & ""
                Mail.Body = e_body

                Smtp_Server.Send(Mail)
            Catch ex As Exception
                MessageBox.Show("Error: " & ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next
        ' The completion message appears even if some sends failed.
        Smtp_Server.Dispose()
        xgp1.Visible = False
        MessageBox.Show(TMsg.เสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Walks every grid row from the first, setting column index 5 to True, then commits the edits
    ''' to the bound table.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GridEX4.MoveFirst()
        For i As Integer = 0 To GridEX4.RowCount - 1
            GridEX4.SetValue(5, True)
            GridEX4.MoveNext()
        Next
        GridEX4.UpdateData()
    End Sub

    ''' <summary>
    ''' One handler for all four radios; each switch fires it for both the old and new button, and
    ''' both calls apply the newly checked template. Radio 3 uses Subject/Body and radio 4
    ''' SubjectOut/BodyOut. Unsaved edits in the subject and body boxes are overwritten; errors,
    ''' such as an empty dtEmail, are swallowed.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged, RadioButton3.CheckedChanged, RadioButton1.CheckedChanged, RadioButton2.CheckedChanged
        Try
            If RadioButton1.Checked Then
                Label13.Text = "การขาดงาน >="
                txtSubject.Text = dtEmail.Rows(0)("subjectAbsence") & ""
                txtBody.Text = dtEmail.Rows(0)("BodyAbsence") & ""
                GridEX4.RootTable.Columns("qua").Caption = "จำนวนการขาดงาน"
            ElseIf RadioButton2.Checked Then
                Label13.Text = "การสาย >="
                txtSubject.Text = dtEmail.Rows(0)("subjectlate") & ""
                txtBody.Text = dtEmail.Rows(0)("Bodylate") & ""
                GridEX4.RootTable.Columns("qua").Caption = "จำนวนการสาย"
            ElseIf RadioButton3.Checked Then
                Label13.Text = "ไม่ได้รูดเข้า >="
                txtSubject.Text = dtEmail.Rows(0)("subject") & ""
                txtBody.Text = dtEmail.Rows(0)("Body") & ""
                GridEX4.RootTable.Columns("qua").Caption = "จำนวนไม่ได้รูดเข้า"
            ElseIf RadioButton4.Checked Then
                Label13.Text = "จำนวนไม่ได้รูดออก >="
                txtSubject.Text = dtEmail.Rows(0)("subjectout") & ""
                txtBody.Text = dtEmail.Rows(0)("Bodyout") & ""
                GridEX4.RootTable.Columns("qua").Caption = "จำนวนไม่ได้รูดออก"
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' After the editor closes, reloads the template row and reapplies it so edited text shows
    ''' straight away.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ff As New frmEmailBody_RB

        ff.ShowDialog()
        LoadEmailText()
        RadioButton1_CheckedChanged(Nothing, Nothing)

    End Sub
End Class
