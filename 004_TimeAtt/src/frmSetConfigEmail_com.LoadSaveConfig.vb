' Edits one company's row of TAM_SETUPCompany, chiefly its mail server settings, on a form whose
' settings tab stays disabled until the toolbar unlocks it. On load it sets English captions when
' Lang is "E", reads the logged-in company's row into the boxes and locks the tab. The toolbar
' then unlocks, saves or reloads that row. SaveConfig builds its column-to-control map from the
' table that LoadConfig filled in ds_Table, so a load must come before any save.
Partial Public Class frmSetConfigEmail_com
    Inherits System.Windows.Forms.Form

    Public Sub TorE()
        ' For any other Lang value the designer captions are left as they are.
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
    ''' The company-row columns this screen edits: the mail server boxes by their column names and
    ''' every box named like a TAM_SETUPCompany column (see ModulSetupCompany).
    ''' </summary>
    Private Function SetupControls(ByVal Cols As DataColumnCollection) As Dictionary(Of String, Control)
        ' The five mail server boxes are named unlike their columns, so they are paired by hand.
        ' Ignoring case lets "smtppassword" match however the column's case is written, and the
        ' same keys are reused by SaveConfig.
        Dim Fixed As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        Fixed("smtpHost") = txtHost
        Fixed("smtpUserName") = txtUsername
        Fixed("smtppassword") = txtPassword
        Fixed("smtpUsessl") = chkSSL
        Fixed("smtpPort") = numPort
        Return MatchControls(Me, Cols, Fixed)
    End Function

    ''' <summary>
    ''' Reads the logged-in company's row into the boxes.
    ''' </summary>
    Sub LoadConfig()
        Try
            ' The table is Nothing before the first load, so Clear throws and the error is
            ' swallowed. On later loads this empties the old rows before the refill.
            ds_Table.Tables("TAM_SETUPCompany").Clear()
        Catch ex As Exception
        End Try
        sqlStr = "select * from TAM_SETUPCompany  where  ID_Company=" & LoginTime.ID_Company
        da_Table.GetDataset(ds_Table, sqlStr, "TAM_SETUPCompany", False)
        ' When the company has no row, the boxes keep whatever they last showed.
        If ds_Table.Tables("TAM_SETUPCompany").Rows.Count = 0 Then Exit Sub
        ShowRow(SetupControls(ds_Table.Tables("TAM_SETUPCompany").Columns), ds_Table.Tables("TAM_SETUPCompany").Rows(0))
    End Sub

    ''' <summary>
    ''' Writes the boxes back into the company row; with AllCompany every company gets the mail
    ''' server settings.
    ''' </summary>
    Sub SaveConfig(ByVal AllCompany As Boolean)
        ' If no load ever created the table, nothing is written.
        If ds_Table.Tables("TAM_SETUPCompany") Is Nothing Then Exit Sub
        Dim map As Dictionary(Of String, Control) = SetupControls(ds_Table.Tables("TAM_SETUPCompany").Columns)
        If AllCompany Then
            ' Only the five server columns are passed, with Nothing for the company. The branch
            ' below passes every mapped column along with the current company's id.
            SaveRow("TAM_SETUPCompany", map, {"smtpHost", "smtpUserName", "smtppassword", "smtpUsessl", "smtpPort"}, Nothing)
        Else
            ' Appending "" before Val turns an empty or Nothing id into 0 rather than throwing.
            SaveRow("TAM_SETUPCompany", map, map.Keys, Val(LoginTime.ID_Company & ""))
        End If
    End Sub

    Private Sub frmSetConfigEmail_com_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are set and the row is loaded before the tab is disabled, so the screen opens
        ' read-only until toolbar tag 2.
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
        ' No is the default button, so pressing Enter leaves everything unsaved.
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
                ' Reloading after the save shows what is now stored in the database, then the tab
                ' is locked again.
                LoadConfig()
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
                TabControl1.Enabled = False
            Case 5
                ' Edits are dropped by rereading the row from the database rather than undoing
                ' them on screen.
                LoadConfig()
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
                TabControl1.Enabled = False
            Case 13
                Me.Close()
        End Select
    End Sub
End Class
