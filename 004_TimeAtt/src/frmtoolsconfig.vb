''' <summary>
''' Serves as a settings menu in which most buttons open one configuration form as an MDI child of
''' FMain, docked to fill it and holding this form in its FRTool property. On load it sets the
''' captions through LoadLang and then decides visibility and enabled state from flags read off
''' LoginTime and Ck_TypeProgram_Telrovik_Hotel. When Type_OpenMenu is 1, each button's Enabled
''' value comes from Ck_MENU_VADE with that button's own code and "V". Button9 opens a different
''' form depending on whether Ck_TypeProgram_Telrovik_Hotel is 3, and Button1 closes this form.
''' </summary>
Public Class frmtoolsconfig
    
    ''' <summary>
    ''' Captions change only when Lang is "E"; in every other case the designer captions stay.
    ''' LoadLabel runs for this form's name before the Ck_Label lookups, and the indexes do not
    ''' follow button order, for example Button6 reads index 6 while Button7 reads index 5.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 7) ''"ออก"
            Button2.Text = LoginTime.Ck_Label(Me.Name, 1) ''  "ตั้งค่าบริษัท"
            Button3.Text = LoginTime.Ck_Label(Me.Name, 2) ''  "ตั้งกะงาน"
            Button4.Text = LoginTime.Ck_Label(Me.Name, 3) ''  "ตั้งการปัดเศษ"
            Button5.Text = LoginTime.Ck_Label(Me.Name, 4) ''  "ตั้งระดับการลา"
            Button6.Text = LoginTime.Ck_Label(Me.Name, 6) ''  "ตั้งงวดการจ่ายเงิน"
            Button7.Text = LoginTime.Ck_Label(Me.Name, 5) ''  "ตั้งวันหยุดประจำปี"
            Button8.Text = LoginTime.Ck_Label(Me.Name, 8)
            Button9.Text = "Setting WEB"
            ' This check must stay after the Ck_Label assignment to Button5, because type 3
            ' overwrites the caption loaded there with a fixed English text.
            If Ck_TypeProgram_Telrovik_Hotel = 3 Then
                Button5.Text = "Leave Type Setup"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each configuration button follows the same steps: it creates a new form, sets MdiParent to
    ''' FMain so the form opens inside the main window, sets FRTool to this form, shows it and docks
    ''' it to fill.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim F As New frmConfigCompany
        F.MdiParent = FMain
        F.FRTool = Me
        F.Show()
        F.Dock = DockStyle.Fill
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim F As New frmConfigShift
        F.MdiParent = FMain
        F.FRTool = Me
        F.Show()
        F.Dock = DockStyle.Fill
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim F As New frmConfigCutTime
        F.MdiParent = FMain
        F.Dock = DockStyle.Fill
        F.FRTool = Me
        F.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim F As New frmConfigLeaveTime
        F.MdiParent = FMain
        F.Dock = DockStyle.Fill
        F.FRTool = Me
        F.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim F As New frmConfigPeriod
        F.MdiParent = FMain
        F.Dock = DockStyle.Fill
        F.FRTool = Me
        F.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim F As New frmConfigHoliday
        F.MdiParent = FMain
        F.Dock = DockStyle.Fill
        F.FRTool = Me
        F.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim f As New frmSethospital
        f.MdiParent = FMain
        f.Dock = DockStyle.Fill
        f.FRTool = Me
        f.Show()
    End Sub

    Private Sub frmtoolsconfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadLang runs first; the type-3 caption set below applies only when English is not
        ' selected, so the English caption LoadLang gave Button5 stays.
        LoadLang()
        ' Button8's visibility is set in two steps: Type_CaseProgram decides it first, and then a
        ' TypeProcess of 114 can only turn it on. With Type_CaseProgram 2 and TypeProcess 114, the
        ' button is hidden and then shown.
        If LoginTime.Type_CaseProgram = 1 Then
            Button8.Visible = True
        Else
            Button8.Visible = False
        End If
        If LoginTime.TypeProcess = 114 Then
            Button8.Visible = True
        End If
        ' Enabled states change only when Type_OpenMenu is 1; otherwise every button keeps the
        ' state it already had.
        If LoginTime.Type_OpenMenu = 1 Then
            Button2.Enabled = LoginTime.Ck_MENU_VADE("1560", "V")
            Button3.Enabled = LoginTime.Ck_MENU_VADE("1561", "V")
            Button4.Enabled = LoginTime.Ck_MENU_VADE("1562", "V")
            Button5.Enabled = LoginTime.Ck_MENU_VADE("1563", "V")
            Button7.Enabled = LoginTime.Ck_MENU_VADE("1564", "V")
            Button6.Enabled = LoginTime.Ck_MENU_VADE("1565", "V")
            Button9.Enabled = LoginTime.Ck_MENU_VADE("1566", "V")
            Button8.Enabled = LoginTime.Ck_MENU_VADE("1567", "V")
        End If
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then
            If Lang <> "E" Then Button5.Text = "ตั้งสิทธิ์การลา"
            ' Button9's visibility is set only in the type-3 case, so for other types it keeps its
            ' prior setting.
            If LoginTime.Ck_CaseWeb = 1 Then
                Button9.Visible = True
            Else
                Button9.Visible = False
            End If
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Type 3 opens frmSetConfigPlus, and any other value opens frmSetConfigEmail_com; both are
        ' set up the same way as the other configuration forms.
        If Ck_TypeProgram_Telrovik_Hotel = 3 Then
            Dim frm As New frmSetConfigPlus()
            frm.MdiParent = ModulBut.FMain
            frm.FRTool = Me
            frm.Show()
            frm.Dock = DockStyle.Fill
        Else
            Dim f As New frmSetConfigEmail_com
            f.MdiParent = ModulBut.FMain
            f.FRTool = Me
            f.Show()
            f.Dock = DockStyle.Fill
        End If
    End Sub
End Class
