' Drives the approver-group maintenance form. The toolbar handler picks an action from each
' button's numeric Tag: add, edit, delete, save, cancel, navigate, search or close. The Load
' handler builds the search dialog, the navigation list and the data bindings, and sets the user's
' permission flags and the option checkboxes from m_OtLeave and iCmb. The gexTree grid walks
' ds_Navigation, while the record being edited lives in ds_DataLoad's TAM_Approvegroup table,
' bound to Panel2. The shared chkPos_noEvent flag is raised around refetches, saves and moves, and
' lowered before LoadData runs. Option Compare Text makes string tests here, such as m_OtLeave =
' "ot", case-insensitive.
Option Compare Text

Imports System.IO

Partial Public Class frmApproveToPerson
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    Friend WithEvents XpGradientPanel1 As mdobler.XPCommonControls.XPGradientPanel
    Friend WithEvents ButtonBar1 As Janus.Windows.ButtonBar.ButtonBar
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl_personid3 As System.Windows.Forms.Label
#End Region

#Region "Variable Menu Working"

    ''' <summary>
    ''' Search dialog built once in Load, whatever iCmb is, and reused by button 10. Its m_Result
    ''' carries the chosen group id back.
    ''' </summary>
    Private frmFind As FrmSearchApprove

#End Region

    ''' <summary>
    ''' Tags 1 to 10 and 13 each map to an action; any other Tag falls through and does nothing.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            ' Add. The tree is disabled so the user cannot move to another record until Save or
            ' Cancel re-enables it.
            Case 1
                _ClickAdd()
                SetEnable(True)
                sta_status.Text = TMsg.สถานะเพิ่ม
                gexTree.Enabled = False
            Case 2
                gexTree.Enabled = False
                sta_status.Text = TMsg.สถานะแก้ไข
                SetToolbarADE(mDBType.Add)
                SetEnable(True)
            ' Delete runs only when the navigation list has rows. Button2 (No) is the default, so
            ' pressing Enter cancels.
            Case 3
                If ds_Navigation.Tables("navigation").Rows.Count > 0 Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะลบข้อมูลใช่หรือไม่, "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                    ' Deletes row 0 of TAM_Approvegroup. An error here, such as an empty table, is
                    ' swallowed and SaveData still runs.
                    Try
                        ds_DataLoad.Tables("TAM_Approvegroup").Rows(0).Delete()
                    Catch ex As Exception
                    End Try
                    ' When SaveData returns False, the current navigation row is removed and the
                    ' removal is accepted, so the grid no longer lists it. LoadData then reads
                    ' whatever record the position now points at.
                    If Not SaveData() Then
                        Try
                            Me.BindingContext(ds_Navigation, "navigation").RemoveAt(Me.BindingContext(ds_Navigation, "navigation").Position)
                            ds_Navigation.AcceptChanges()
                        Catch ex As Exception
                        End Try
                        LoadData()
                    End If
                End If
            Case 4
                ' A pending edit in the gexLeaveForm grid is committed first; if that fails, the
                ' save stops. Focusing the toolbar and calling Validate makes the bound controls
                ' push their values into the data source before SaveData reads it.
                If Not gexLeaveForm.UpdateData() Then
                    Exit Sub
                End If
                tlbMenubar.Focus()
                Me.Validate()
                chkPos_noEvent = True
                ' The flag stays raised during SaveData. On a False result it is lowered before
                ' LoadData, and lowered again on both paths.
                If Not SaveData() Then
                    chkPos_noEvent = False
                    LoadData()
                End If
                chkPos_noEvent = False
            ' Cancel. Refetch drops uncommitted grid edits, the toolbar and fields return to the
            ' read-only state, and LoadData reloads the record to discard changes.
            Case 5
                gexTree.Enabled = True
                chkPos_noEvent = True
                gexLeaveForm.Refetch()
                sta_status.Text = TMsg.สถานะปกติ
                SetToolbarADE(mDBType.NORMAL)
                SetEnable(False)
                chkPos_noEvent = False
                LoadData()
                sta_status.Text = TMsg.สถานะปกติ
            ' First, previous, next and last. When ckEditData_FormTextBox returns True, the move
            ' is abandoned and the current record stays loaded.
            Case 6, 7, 8, 9
                chkPos_noEvent = True
                gexLeaveForm.Refetch()
                If ckEditData_FormTextBox() Then
                    chkPos_noEvent = False
                    Exit Sub
                End If
                Try
                    Select Case e.Button.Tag
                        Case 6
                            gexTree.MoveFirst()
                        Case 7
                            ' On the filter row, Previous and Next both land on the first data row
                            ' instead of moving relative to the filter row.
                            If gexTree.GetRow().RowType = Janus.Windows.GridEX.RowType.FilterRow Then
                                gexTree.MoveFirst()
                            Else
                                gexTree.MovePrevious()
                            End If
                        Case 8
                            If gexTree.GetRow().RowType = Janus.Windows.GridEX.RowType.FilterRow Then
                                gexTree.MoveFirst()
                            Else
                                gexTree.MoveNext()
                            End If
                        Case 9
                            gexTree.MoveLast()
                    End Select
                Catch ex As Exception
                End Try
                ' Errors from the moves, such as stepping past either end, are swallowed. The
                ' record under the resulting position is then loaded.
                chkPos_noEvent = False
                LoadData()
            Case 10
                ' The search dialog is modal. An empty or non-numeric m_Result makes CDec throw,
                ' so groupID stays 0 and no Find is made. Otherwise the grid is searched for the
                ' row whose GroupID equals the result.
                frmFind.ShowDialog()
                Dim groupID As Decimal = 0
                Try
                    groupID = CDec(frmFind.m_Result)
                Catch ex As Exception
                    groupID = 0
                End Try
                If groupID <> 0 Then
                    gexTree.Find(gexTree.RootTable.Columns("GroupID"), Janus.Windows.GridEX.ConditionOperator.Equal, groupID, -1, 1)
                End If
            ' Tag 13 closes the form.
            Case 13
                Close()
        End Select
    End Sub

    Private Sub frmsetShift_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For program type 2, the form gets another color scheme. The personid3 to personid6 grid
        ' columns, their input controls and their labels are also hidden.
        If Sys.Ck_TypeProgram_Telrovik = 2 Then
            tlbMenubar.EndColor = Color.FromArgb(235, 192, 231)
            tlbMenubar.OverEndColor = Color.FromArgb(194, 62, 182)
            tlbMenubar.OverFontColor = Color.Black
            XpGradientPanel1.StartColor = Color.White
            XpGradientPanel1.EndColor = Color.FromArgb(235, 192, 231)
            XpGradientPanel1.Refresh()
            gexTree.BackColor = Color.WhiteSmoke
            gexTree.RowFormatStyle.BackColor = Color.FromArgb(255, 192, 255)
            Splitter1.BackColor = Color.FromArgb(194, 62, 182)
            gexTree.RootTable.Columns("personid3").Visible = False
            gexTree.RootTable.Columns("personid4").Visible = False
            gexTree.RootTable.Columns("personid5").Visible = False
            gexTree.RootTable.Columns("personid6").Visible = False
            mcc_PersonID3.Visible = False
            mcc_PersonID4.Visible = False
            mcc_PersonID5.Visible = False
            mcc_PersonID6.Visible = False
            lbl_personid3.Visible = False
            Label1.Visible = False
            Label2.Visible = False
            Label3.Visible = False
        End If

        ' The engine text box shows only for that process case in OT mode. Otherwise it is hidden
        ' and its Tag is cleared.
        If Sys.TypeCaseProcess = TypeCaseProcess.telrevexเอ็นจิ้น_136 AndAlso m_OtLeave = "ot" Then
            lbl_norrarix_engin.Visible = True
            txt_norrarix_engin.Visible = True
        Else
            lbl_norrarix_engin.Visible = False
            txt_norrarix_engin.Visible = False
            txt_norrarix_engin.Tag = ""
        End If

        ' m_OtLeave and iCmb are copied onto the dialog before LoadSelect is called.
        frmFind = New FrmSearchApprove(m_CompanyID)
        frmFind.Focus()
        frmFind.m_OtLeave = m_OtLeave
        frmFind.iCmb = iCmb
        frmFind.LoadSelect()
        frmFind.StartPosition = FormStartPosition.CenterParent

        ' Everything else in Load runs only when iCmb is nonzero. With iCmb 0 the form opens with
        ' no navigation, bindings or permission check.
        If iCmb <> 0 Then
            LoadLang()
            LoadNavigation()
            ' The navigation CurrencyManager is taken and the grid is set up before the first
            ' LoadData. PositionChanged is attached only afterwards, so that first load cannot
            ' raise PosNa_PositionChanged.
            pos_na = CType(Me.BindingContext(ds_Navigation, "navigation"), CurrencyManager)
            _SetGrdNavigation()
            LoadData()
            AddHandler pos_na.PositionChanged, AddressOf PosNa_PositionChanged
            ' pos_da tracks the TAM_Approvegroup record; SetDataBindings then binds Panel2's
            ' controls to that table.
            pos_da = CType(Me.BindingContext(ds_DataLoad, "TAM_Approvegroup"), CurrencyManager)
            loadDataSelect()
            Me.SetDataBindings("TAM_Approvegroup", Panel2)

            ' Reads this user's rights for the menu code that matches the mode: 1120 for ot, 1040
            ' for leave, 1041 for timeinout.
            If Sys.AppName <> "Comapny" Then
                Try
                    ds_Table.Tables("ckMenu").Clear()
                Catch ex As Exception
                End Try
                Dim strSQL As String = ""
                If m_OtLeave = "ot" Then
                    strSQL = "select * from ADM_ckMenu inner join ADM_Menu on ADM_ckMenu.ID_Menu=ADM_Menu.ID_Menu   where Menu_Prog='TA' and Menu_Code='1120' and ID_User=" & Sys.LoginUserID
                ElseIf m_OtLeave = "leave" Then
                    strSQL = "select * from ADM_ckMenu inner join ADM_Menu on ADM_ckMenu.ID_Menu=ADM_Menu.ID_Menu   where Menu_Prog='TA' and Menu_Code='1040' and ID_User=" & Sys.LoginUserID
                ElseIf m_OtLeave = "timeinout" Then
                    strSQL = "select * from ADM_ckMenu inner join ADM_Menu on ADM_ckMenu.ID_Menu=ADM_Menu.ID_Menu   where Menu_Prog='TA' and Menu_Code='1041' and ID_User=" & Sys.LoginUserID
                End If
                da_Table.GetDataset(ds_Table, strSQL, "ckMenu")
                ' With no row, all three flags are blank. With a row, a flag becomes "N" only when
                ' its column is False. A value that cannot be compared throws, the error is caught
                ' and the flag stays blank. For example, ckadd True, ckedit False and ckdel null
                ' give "", "N" and "".
                If ds_Table.Tables("ckMenu").Rows.Count = 0 Then
                    Sys.MenuADD = ""
                    Sys.MenuEDIT = ""
                    Sys.MenuDEL = ""
                Else
                    Sys.MenuADD = ""
                    Try
                        If ds_Table.Tables("ckMenu").Rows(0)("ckadd") = False Then Sys.MenuADD = "N"
                    Catch ex As Exception
                    End Try
                    Sys.MenuEDIT = ""
                    Try
                        If ds_Table.Tables("ckMenu").Rows(0)("ckedit") = False Then Sys.MenuEDIT = "N"
                    Catch ex As Exception
                    End Try
                    Sys.MenuDEL = ""
                    Try
                        If ds_Table.Tables("ckMenu").Rows(0)("ckdel") = False Then Sys.MenuDEL = "N"
                    Catch ex As Exception
                    End Try
                End If
            End If

            SetToolbarADE(mDBType.NORMAL)
            SetEnable(False)

            ' The Excel import link and button stay visible only when iCmb is 7.
            If iCmb <> 7 Then
                LinkLabel1.Visible = False
                btnImportExcel.Visible = False
            End If

            ' The handler is added after the checkbox is set from ShowAllCompany, so this first
            ' assignment does not call LoadPerson.
            Try
                CheckBox2.Checked = CBool(TAM_ConfigProgramTime_Row()("ShowAllCompany"))
            Catch ex As Exception
                CheckBox2.Checked = False
            End Try
            AddHandler CheckBox2.CheckedChanged, AddressOf CheckBox2_CheckedChanged

            Try
                ' If reading the company setup row fails, each lookup below lands in its Catch and
                ' leaves CheckBox1 unchecked.
                da_Table.GetDataset(ds_Table, "select * from TAM_SETUPCompany where id_company = " & m_CompanyID, "tam_setupcompany")
            Catch ex As Exception
            End Try

            ' Each mode binds CheckBox1 to its own HR alert column. Allowance hides the box and
            ' trainning relabels it by language. Any other mode uses CkHR_AlertTimeInOut, or hides
            ' the box when that column is absent.
            If m_OtLeave = "leave" Then
                Try
                    CheckBox1.Checked = CBool(ds_Table.Tables("tam_setupcompany").Rows(0)("CkHR_Alert"))
                Catch ex As Exception
                    CheckBox1.Checked = False
                End Try
            ElseIf m_OtLeave = "ot" Then
                Try
                    CheckBox1.Checked = CBool(ds_Table.Tables("tam_setupcompany").Rows(0)("CkHR_AlertOT"))
                Catch ex As Exception
                    CheckBox1.Checked = False
                End Try
            ElseIf m_OtLeave = "welfare" Then
                Try
                    CheckBox1.Checked = CBool(ds_Table.Tables("tam_setupcompany").Rows(0)("CkHR_AlertWelfare"))
                Catch ex As Exception
                    CheckBox1.Checked = False
                End Try
            ElseIf m_OtLeave = "allowance" Then
                CheckBox1.Visible = False
                CheckBox1.Checked = False
            ElseIf m_OtLeave = "trainning" Then
                If Sys.Lang = "T" Then
                    CheckBox1.Text = "ฝ่ายบุคคลอนุมัติแทนผู้อนุมัติได้(ไม่ต้องรอให้สิ้นสุดการอนุมัติคนสุดท้าย)"
                Else
                    CheckBox1.Text = "HR can apporve for apporval"
                End If
                Try
                    CheckBox1.Checked = CBool(ds_Table.Tables("tam_setupcompany").Rows(0)("CkHR_AlertTrainning"))
                Catch ex As Exception
                    CheckBox1.Checked = False
                End Try
            Else
                If Not ds_Table.Tables("tam_setupcompany").Columns.Contains("CkHR_AlertTimeInOut") Then
                    CheckBox1.Visible = False
                Else
                    Try
                        CheckBox1.Checked = CBool(ds_Table.Tables("tam_setupcompany").Rows(0)("CkHR_AlertTimeInOut"))
                    Catch ex As Exception
                        CheckBox1.Checked = False
                    End Try
                End If
            End If

            ' Extra leave fields shown only for that process case in leave mode.
            If Sys.TypeCaseProcess = TypeCaseProcess.JALTELIX_30 AndAlso m_OtLeave = "leave" Then
                txtJALTELIX1.Visible = True
                txtJALTELIX2.Visible = True
                txtJALTELIX3.Visible = True
                txtJALTELIX4.Visible = True
                txtJALTELIX5.Visible = True
                txtJALTELIX6.Visible = True
                Label4.Visible = True
                ComboBox1.Visible = True
            End If

            ' English captions are applied only when the language is E; Thai stays as designed.
            If Sys.Lang = "E" Then
                TMsg.SetCtrl(Me)
                TMsg.SetCtrl(ButtonBar1, gexTree, Panel1)
                TMsg.SetCtrl(Panel2)
            End If

            ' Runs last, after the navigation, bindings and checkboxes are ready.
            LostApprovePerson()
        End If
    End Sub

    Private Sub frmsetShift_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter (character 13) is turned into a Tab, moving focus to the next control. Handled
        ' stops the default key handling.
        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Not wired by a Handles clause. Adds the people picked in frmSetApprove to
    ''' TAM_ApprovecmbShow, skipping ids already in cmbid. For example, with picks 5 and 7 and cmbid
    ''' 5 already present, only 7 is added. An error stops the remaining rows, and the dialog is
    ''' disposed either way.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim drNew As DataRow
        Dim frm As New frmSetApprove(m_CompanyID)
        frm.iCmb = iCmb
        frm.m_OtLeave = m_OtLeave
        frm.ShowDialog()
        Try
            For Each dr As DataRow In frm.m_Person.Rows
                If ds_DataLoad.Tables("TAM_ApprovecmbShow").Select("cmbid=" & dr("id")).Length = 0 Then
                    drNew = ds_DataLoad.Tables("TAM_ApprovecmbShow").NewRow()
                    drNew("code") = dr("code")
                    drNew("name") = dr("name")
                    drNew("cmbid") = dr("id")
                    ds_DataLoad.Tables("TAM_ApprovecmbShow").Rows.Add(drNew)
                End If
            Next
        Catch ex As Exception
        End Try
        frm.Dispose()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With unsaved edits nothing opens; with an empty navigation list a message is shown
        ' instead.
        If ckEditData_FormTextBox() Then
            chkPos_noEvent = False
        Else
            If ds_Navigation.Tables("navigation").Rows.Count = 0 Then
                MsgBox("ไม่มีข้อมูล", MsgBoxStyle.Information)
            Else
                Dim frm As New frmCopyTo(m_CompanyID)
                frm.m_OtLeave = m_OtLeave
                ' The copy dialog shares ds_Navigation and the person lookup table. The menu item
                ' for the current mode is disabled; welfare and allowance disable the OT item.
                frm.gexTree.SetDataBinding(ds_Navigation, "navigation")
                frm.gexTree.DropDowns(0).SetDataBinding(ds_Table, "pnt_person")
                If m_OtLeave = "leave" Then
                    frm.ToolStripMenuItemLeave.Enabled = False
                ElseIf m_OtLeave = "ot" Then
                    frm.ToolStripMenuItemOt.Enabled = False
                ElseIf m_OtLeave = "welfare" Then
                    frm.ToolStripMenuItemOt.Enabled = False
                ElseIf m_OtLeave = "allowance" Then
                    frm.ToolStripMenuItemOt.Enabled = False
                ElseIf m_OtLeave = "trainning" Then
                    frm.ToolStripMenuItemTranning.Enabled = False
                ElseIf m_OtLeave = "timeinout" Then
                    frm.ToolStripMenuItemTimeInout.Enabled = False
                End If
                Try
                    ' The current group is found in the copy dialog's grid and pre-checked. A
                    ' failure simply leaves nothing checked.
                    frm.gexTree.Find(frm.gexTree.RootTable.Columns("groupid"), Janus.Windows.GridEX.ConditionOperator.Equal, GetGropID, -1, 1)
                    Dim row As Janus.Windows.GridEX.GridEXRow = frm.gexTree.GetRow()
                    row.IsChecked = True
                Catch ex As Exception
                End Try
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the person list, with or without other companies, to match the checkbox.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        LoadPerson(CheckBox2.Checked)
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Builds a path under the startup folder, such as
        ' <startup>\ImportFormat\ImportApproveLeaveSample.xls, and opens it with the shell's file
        ' association.
        Dim filePath As Object = Path.Combine("ImportFormat", "ImportApproveLeaveSample.xls")
        filePath = Path.Combine(Application.StartupPath, filePath)
        Try
            Process.Start(filePath)
        Catch ex As Exception
            ' An error whose message contains "cannot find" shows a not-found message in the
            ' current language. Any other error shows its own message.
            If ex.Message.ToLower().Contains("cannot find") Then
                If Sys.Lang = "T" Then
                    MsgBox("หาไฟล์ ไม่พบ : " & filePath, MsgBoxStyle.Exclamation)
                Else
                    MsgBox("File not found : " & filePath, MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End If
        End Try
    End Sub

End Class
