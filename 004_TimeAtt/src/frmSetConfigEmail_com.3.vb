Partial Public Class frmSetConfigEmail_com
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the visible captions to English. Call it only after the controls exist, because
    ''' setting Text on an unassigned field throws a NullReferenceException.
    ''' </summary>
    Public Sub TorE()
        ' Any value other than "E" leaves the captions as they are. Nothing here switches them
        ' back, so calling this again after Lang changes does not restore the other language.
        If Lang = "E" Then
            Button2.Text = "Copy To All Company"
            Label14.Text = "Time"
            Ck_webService.Text = "Send Email by web service"
            Label24.Text = "Path upload file doctor guarantee (If left blank, it will close. Upload file)"
            Label25.Text = "Ex: C:\LanvaVia\DocumentSick      (It refers to the server storage.)"
            Label29.Text = "Set a warning date when the time expires."
            Label8.Text = "Set Date not recorded (days)"
            Label7.Text = "Set the date(Edit Shift) back to work."
            Label13.Text = "**Configure the named leave**"
            HasSendmailTime.Text = "Use scheduled email."

            ' All six reset buttons get the same caption.
            Button3.Text = "Reset"
            Button5.Text = "Reset"
            Button10.Text = "Reset"
            Button12.Text = "Reset"
            Button14.Text = "Reset"
            Button16.Text = "Reset"

        End If
    End Sub

    Private Sub frmSetConfigEmail_com_Leave(sender As System.Object, e As System.EventArgs) Handles Me.Leave
    End Sub

    ''' <summary>
    ''' The company-row columns this screen edits: the mail server boxes by their column names,
    ''' and every other box whose name is a TAM_SETUPCompany column (with or without a leading
    ''' "txt"/"txt_"), compared without case.
    ''' </summary>
    Private Function SetupControls(ByVal Cols As DataColumnCollection) As Dictionary(Of String, Control)
        Dim map As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        map("smtpHost") = txtHost
        map("smtpUserName") = txtUsername
        map("smtppassword") = txtPassword
        map("smtpUsessl") = chkSSL
        map("smtpPort") = numPort
        Dim Pending As New List(Of Control)({Me})
        Do While Pending.Count > 0
            Dim c As Control = Pending(0)
            Pending.RemoveAt(0)
            Pending.AddRange(c.Controls.Cast(Of Control))
            If c Is Me OrElse c.Name = "" OrElse map.ContainsValue(c) Then Continue Do
            For Each n As String In {c.Name, System.Text.RegularExpressions.Regex.Replace(c.Name, "^txt_?", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)}
                If Cols.Contains(n) AndAlso Not map.ContainsKey(n) Then
                    map(n) = c
                    Exit For
                End If
            Next
        Loop
        For Each k As String In map.Keys.ToList()
            If Not Cols.Contains(k) Then map.Remove(k)
        Next
        Return map
    End Function

    Private Function ControlValue(ByVal c As Control) As Object
        If TypeOf c Is CheckBox Then Return CType(c, CheckBox).Checked
        If TypeOf c Is NumericUpDown Then Return CType(c, NumericUpDown).Value
        If TypeOf c Is Janus.Windows.CalendarCombo.CalendarCombo Then Return CType(c, Janus.Windows.CalendarCombo.CalendarCombo).Value
        If TypeOf c Is Janus.Windows.GridEX.EditControls.MultiColumnCombo Then Return CType(c, Janus.Windows.GridEX.EditControls.MultiColumnCombo).Value
        Return c.Text
    End Function

    ''' <summary>
    ''' Reads the logged-in company's row into the boxes.
    ''' </summary>
    Sub LoadConfig()
        Try
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count = 0 Then Exit Sub
        Dim dr As DataRow = ds_Table.Tables("TAM_SETUPCompany").Rows(0)
        For Each kv As KeyValuePair(Of String, Control) In SetupControls(ds_Table.Tables("TAM_SETUPCompany").Columns)
            Dim v As Object = dr(kv.Key)
            Try
                If TypeOf kv.Value Is CheckBox Then
                    CType(kv.Value, CheckBox).Checked = Not IsDBNull(v) AndAlso CBool(v)
                ElseIf TypeOf kv.Value Is NumericUpDown Then
                    CType(kv.Value, NumericUpDown).Value = Val(v & "")
                ElseIf TypeOf kv.Value Is Janus.Windows.CalendarCombo.CalendarCombo Then
                    If Not IsDBNull(v) Then CType(kv.Value, Janus.Windows.CalendarCombo.CalendarCombo).Value = CDate(v)
                ElseIf TypeOf kv.Value Is Janus.Windows.GridEX.EditControls.MultiColumnCombo Then
                    CType(kv.Value, Janus.Windows.GridEX.EditControls.MultiColumnCombo).Value = v
                Else
                    kv.Value.Text = v & ""
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Writes the boxes back into the company row; with AllCompany every company gets the mail
    ''' server settings.
    ''' </summary>
    Sub SaveConfig(ByVal AllCompany As Boolean)
        If ds_Table.Tables("TAM_SETUPCompany") Is Nothing Then Exit Sub
        Dim map As Dictionary(Of String, Control) = SetupControls(ds_Table.Tables("TAM_SETUPCompany").Columns)
        Dim cols As New List(Of String)
        If AllCompany Then
            For Each k As String In {"smtpHost", "smtpUserName", "smtppassword", "smtpUsessl", "smtpPort"}
                If map.ContainsKey(k) Then cols.Add(k)
            Next
        Else
            cols.AddRange(map.Keys)
        End If
        If cols.Count = 0 Then Exit Sub
        cExecute = New connExecute("")
        Dim sets As New List(Of String)
        For i As Integer = 0 To cols.Count - 1
            sets.Add(cols(i) & "=@p" & (i + 1))
        Next
        cExecute.sqlStr = "Update TAM_SETUPCompany set " & String.Join(",", sets.ToArray()) & If(AllCompany, "", " Where ID_Company=@p" & (cols.Count + 1))
        cExecute.cmdConnection()
        For i As Integer = 0 To cols.Count - 1
            cExecute.parameter("@p" & (i + 1), ControlValue(map(cols(i))))
        Next
        If Not AllCompany Then cExecute.parameter("@p" & (cols.Count + 1), Val(LoginTime.ID_Company & ""))
        cExecute.ExecuteNonQuery()
    End Sub

    Private Sub frmSetConfigEmail_com_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TorE()
        LoadConfig()
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
        TabControl1.Enabled = False
    End Sub

    Private Sub frmSetConfigEmail_com_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    ''' <summary>
    ''' Copies the mail server settings on screen to every company.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.คำเตือน, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        SaveConfig(True)
        MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Tag 2 unlocks the settings, 4 saves them, 5 drops the edits and 13 closes.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 2
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
                TabControl1.Enabled = True
            Case 4
                SaveConfig(False)
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                LoadConfig()
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
                TabControl1.Enabled = False
            Case 5
                LoadConfig()
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
                TabControl1.Enabled = False
            Case 13
                Me.Close()
        End Select
    End Sub
End Class
