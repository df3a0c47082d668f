' Loads, edits and saves the logged-in company's time-attendance settings across three tables: the
' company row in TAM_SETUPCompany, the program-wide TAM_ConfigProgramTime row and the OT rate
' names in PR_Configcompany. Each table has a builder that maps column names to form controls, and
' LoadConfig and SaveConfig both go through the same builder, so the boxes filled on load are the
' ones written back. LoadConfig fills the shared ds_DataLoad dataset and then snapshots the
' controls into TmpEditData through SaveLog. SaveConfig reads table columns from that dataset, so
' it needs LoadConfig to have run first. The toolbar drives a view, edit, save or cancel cycle,
' with CkAED and the panel's Enabled state deciding whether the boxes can be changed.
Partial Public Class frmConfigCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the controls into TmpEditData slots 1 to 44 in a fixed order, strings from text boxes
    ''' and Booleans from check and radio boxes; slot 0 is not set here. A value is known only by
    ''' its slot, so inserting or reordering a line shifts every later slot for whatever reads the
    ''' array. Only the first late-sum option is stored, since LoadConfig always makes the second
    ''' its opposite.
    ''' </summary>
    Public Sub SaveLog()
        TmpEditData(1) = mskHPD.Text
        TmpEditData(2) = mskHPM.Text
        TmpEditData(3) = TxtDperMonth.Text

        TmpEditData(4) = txtOT1.Text
        TmpEditData(5) = txtOT2.Text
        TmpEditData(6) = txtOT3.Text
        TmpEditData(7) = txtOT4.Text
        TmpEditData(8) = txtOT5.Text
        TmpEditData(9) = txt_Name_Special1.Text
        TmpEditData(10) = CkH_Special1.Checked
        TmpEditData(11) = CkHD_Special1.Checked
        TmpEditData(12) = CkHDOT_Special1.Checked
        TmpEditData(13) = ckLateNopaySp2.Checked
        TmpEditData(14) = rdb_Special11.Checked
        TmpEditData(15) = rdb_Special12.Checked
        TmpEditData(16) = rdb_Special13.Checked
        TmpEditData(17) = txt_Name_Special2.Text
        TmpEditData(18) = CkH_Special2.Checked
        TmpEditData(19) = CkHD_Special2.Checked
        TmpEditData(20) = CkHDOT_Special2.Checked
        TmpEditData(21) = ckLateNopaySp3.Checked
        TmpEditData(22) = rdb_Special21.Checked
        TmpEditData(23) = rdb_Special22.Checked
        TmpEditData(24) = rdb_Special23.Checked
        TmpEditData(25) = txt_Name_Special3.Text
        TmpEditData(26) = CkH_Special3.Checked
        TmpEditData(27) = CkHD_Special3.Checked
        TmpEditData(28) = CkHDOT_Special3.Checked
        TmpEditData(29) = ckLateNopaySp4.Checked
        TmpEditData(30) = rdb_Special31.Checked
        TmpEditData(31) = rdb_Special32.Checked
        TmpEditData(32) = rdb_Special33.Checked
        TmpEditData(33) = rdo_CkTimeNoinout1.Checked
        TmpEditData(34) = rdo_CkTimeNoinout2.Checked
        TmpEditData(35) = rdo_CkTimeNoinout3.Checked
        TmpEditData(36) = TXT_Ck_IN_Manchine.Text
        TmpEditData(37) = TxtNumberMachine.Text
        TmpEditData(38) = ckb_CK_NoteLeave.Checked
        TmpEditData(39) = ckb_Ck_ShowTypeLeave.Checked
        TmpEditData(40) = CkTimeLeave.Checked
        TmpEditData(41) = CK_Late_Leave.Checked
        TmpEditData(42) = ck_processLeavSave.Checked
        TmpEditData(43) = rdoCKCKSumLateBeforcePeriod1.Checked
        TmpEditData(44) = ckLeaveDIV2.Checked

    End Sub


    ''' <summary>
    ''' Boxes of the company row (TAM_SETUPCompany): the working hours, days per month and machine
    ''' number by their column names, every other box named like a column (see ModulSetupCompany).
    ''' </summary>
    Private Function CompanyControls(ByVal Cols As DataColumnCollection) As Dictionary(Of String, Control)
        ' Keys ignore case, so a column spelled in a different case in the database still finds
        ' its box; these entries cover columns whose names differ from their control names.
        Dim Fixed As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        Fixed("HP_D") = mskHPD
        Fixed("HP_M") = mskHPM
        Fixed("DperMonth") = TxtDperMonth
        Fixed("Company_Machine") = TxtNumberMachine
        Return MatchControls(Me, Cols, Fixed)
    End Function

    ''' <summary>
    ''' The OT rate names are kept apart, in PR_Configcompany.OT1 to OT5.
    ''' </summary>
    Private Function OTControls(ByVal Cols As DataColumnCollection) As Dictionary(Of String, Control)
        Dim Fixed As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        Fixed("OT1") = txtOT1
        Fixed("OT2") = txtOT2
        Fixed("OT3") = txtOT3
        Fixed("OT4") = txtOT4
        Fixed("OT5") = txtOT5
        ' Only OT columns that the loaded table really has are kept, so a missing column is
        ' skipped on both load and save instead of failing on a lookup.
        Dim map As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        For Each kv As KeyValuePair(Of String, Control) In Fixed
            If Cols.Contains(kv.Key) Then map(kv.Key) = kv.Value
        Next
        Return map
    End Function

    ''' <summary>
    ''' The program-wide boxes, kept in the one TAM_ConfigProgramTime row: the day process's web
    ''' address (frmProcessDay) and whether leave counts only the scheduled work days.
    ''' </summary>
    Private Function ProgramControls(ByVal Cols As DataColumnCollection) As Dictionary(Of String, Control)
        Dim map As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
        ' The control's own Name is the column key here, and a control is dropped when the table
        ' lacks that column.
        For Each c As Control In New Control() {HttpProcess_Onweb, Ck_LeaveTotalNoHoliday}
            If Cols.Contains(c.Name) Then map(c.Name) = c
        Next
        Return map
    End Function

    ''' <summary>
    ''' Shows the logged-in company's settings and keeps a copy of them for the change log.
    ''' </summary>
    Sub LoadConfig()
        ' Emptying the dataset first means the row counts below see only this load's rows, not
        ' rows kept from an earlier load or save.
        ds_DataLoad.Clear()
        Reset()
        sqlStr = "SELECT * FROM TAM_SETUPCompany Where ID_Company=" & LoginTime.ID_Company
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "TAM_SETUPCompany", False)
        ' With no company row the company boxes and the late-sum pair are not filled from data.
        If ds_DataLoad.Tables("TAM_SETUPCompany").Rows.Count > 0 Then
            ShowRow(CompanyControls(ds_DataLoad.Tables("TAM_SETUPCompany").Columns), ds_DataLoad.Tables("TAM_SETUPCompany").Rows(0))
            ' "N": the month run counts late/early before the period's adjustment, "P": after it.
            rdoCKCKSumLateBeforcePeriod2.Checked = ds_DataLoad.Tables("TAM_SETUPCompany").Rows(0)("CKSumLateBeforcePeriod") & "" = "P"
            ' Any other stored value, including a null that the & "" turns into an empty string,
            ' checks option 1, so exactly one of the pair is checked.
            rdoCKCKSumLateBeforcePeriod1.Checked = Not rdoCKCKSumLateBeforcePeriod2.Checked
        End If
        ' There is no filter, and only Rows(0) is shown, so the table is treated as holding one
        ' row for the whole program.
        sqlStr = "SELECT * FROM TAM_ConfigProgramTime"
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "TAM_ConfigProgramTime", False)
        If ds_DataLoad.Tables("TAM_ConfigProgramTime").Rows.Count > 0 Then
            ShowRow(ProgramControls(ds_DataLoad.Tables("TAM_ConfigProgramTime").Columns), ds_DataLoad.Tables("TAM_ConfigProgramTime").Rows(0))
        End If
        sqlStr = "SELECT OT1,OT2,OT3,OT4,OT5 FROM PR_Configcompany Where ID_Company=" & LoginTime.ID_Company
        da_DataLoad.GetDataset(ds_DataLoad, sqlStr, "PR_Configcompany", False)
        If ds_DataLoad.Tables("PR_Configcompany").Rows.Count > 0 Then
            ShowRow(OTControls(ds_DataLoad.Tables("PR_Configcompany").Columns), ds_DataLoad.Tables("PR_Configcompany").Rows(0))
        End If
        ' The snapshot is taken after all three loads, so it holds the values as read from the
        ' database, before any edit.
        SaveLog()
    End Sub

    ''' <summary>
    ''' Writes the boxes back and reloads the company settings the program runs with.
    ''' </summary>
    Sub SaveConfig()
        ' Each table is written only when it exists in ds_DataLoad, and its loaded columns decide
        ' which boxes are saved.
        If ds_DataLoad.Tables("TAM_SETUPCompany") IsNot Nothing Then
            Dim map As Dictionary(Of String, Control) = CompanyControls(ds_DataLoad.Tables("TAM_SETUPCompany").Columns)
            ' Val turns the company ID into a number; an empty ID gives 0.
            SaveRow("TAM_SETUPCompany", map, map.Keys, Val(LoginTime.ID_Company & ""))
            ' No box maps to this column, so it is written on its own, reversing the load rule:
            ' option 2 gives "P", anything else "N".
            SaveValues("TAM_SETUPCompany", New Dictionary(Of String, Object) From {{"CKSumLateBeforcePeriod", If(rdoCKCKSumLateBeforcePeriod2.Checked, "P", "N")}}, Val(LoginTime.ID_Company & ""))
        End If
        If ds_DataLoad.Tables("TAM_ConfigProgramTime") IsNot Nothing Then
            Dim map As Dictionary(Of String, Control) = ProgramControls(ds_DataLoad.Tables("TAM_ConfigProgramTime").Columns)
            ' No company key is passed, matching the single unfiltered row loaded for this table.
            SaveRow("TAM_ConfigProgramTime", map, map.Keys, Nothing)
        End If
        If ds_DataLoad.Tables("PR_Configcompany") IsNot Nothing Then
            Dim map As Dictionary(Of String, Control) = OTControls(ds_DataLoad.Tables("PR_Configcompany").Columns)
            SaveRow("PR_Configcompany", map, map.Keys, Val(LoginTime.ID_Company & ""))
        End If
        ' Runs after all three writes, so the reloaded company and OT settings include the values
        ' just saved.
        Load_Com(LoginTime.ID_Company)
        LoadOT(LoginTime.ID_Company)
    End Sub

    Private Sub frmConfigCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadLang()
        FMain.Text = TMsg.ระบบเวลา
        ' The tool form's group box stays locked while this form is open; the Closed handler
        ' unlocks it again.
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = False
        LoadConfig()
        ' An empty CkAED marks view mode; the edit button sets it to "E".
        CkAED = ""
        ' The settings panel stays read-only until the edit button is pressed.
        XpGradientPanel1.Enabled = False
        SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
    End Sub

    Private Sub frmConfigCompany_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา
        If FRTool IsNot Nothing Then FRTool.GroupBox1.Enabled = True
    End Sub

    Private Sub frmConfigCompany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves to the next box, as Tab does.
        If e.KeyChar = vbCr Then
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tag 2 unlocks the settings, 4 saves them, 5 drops the edits and 13 closes.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 2
                SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, "")
                CkAED = "E"
                ' ckEdit starts false on each entry into edit mode and is set by the change
                ' handler below.
                ckEdit = False
                XpGradientPanel1.Enabled = True
            Case 4
                SaveConfig()
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reloading after the save refills the boxes and the TmpEditData snapshot from
                ' what the database now holds.
                LoadConfig()
                CkAED = ""
                XpGradientPanel1.Enabled = False
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 5
                ' Cancel reloads from the database, overwriting every unsaved edit in the boxes.
                LoadConfig()
                CkAED = ""
                XpGradientPanel1.Enabled = False
                SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, "")
            Case 13
                Me.Close()
        End Select
    End Sub

    Private Sub rdb_Special11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_Special11.CheckedChanged
        ' A change counts as an edit only while CkAED is "E", so values filled in view mode do not
        ' set ckEdit.
        If CkAED = "E" Then ckEdit = True
    End Sub

    Private Sub GroupBox10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox10.Enter

    End Sub

    Private Sub XpGradientPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles XpGradientPanel1.Paint

    End Sub

    ''' <summary>
    ''' The special-setting dialogs get the login company and the three special-money names shown
    ''' on this form.
    ''' </summary>
    Private Function SpecialNames() As String()
        ' Slot 0 is a placeholder, so the names of specials 1 to 3 sit at indexes 1 to 3; the
        ' names are read from the boxes when a dialog opens, unsaved edits included.
        Return New String() {"", txt_Name_Special1.Text, txt_Name_Special2.Text, txt_Name_Special3.Text}
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New frmSetCompanyS
        frm.Case_Process = 2
        frm.TSp = SpecialNames()
        frm.tmpID = LoginTime.ID_Company
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Both Button2 and Button3 open the same dialog with the same inputs.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button3.Click
        Dim frm As New FrmInTerF
        frm.Case_Process = 2
        frm.TSp = SpecialNames()
        frm.tmpID = LoginTime.ID_Company
        frm.ShowDialog()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New frmSettingSP
        ' This dialog gets only the special names, with no company ID or Case_Process.
        frm.S = SpecialNames()
        frm.ShowDialog()
    End Sub
End Class
