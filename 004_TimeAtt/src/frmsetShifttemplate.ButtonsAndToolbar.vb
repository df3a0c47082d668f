Imports System.Data.OleDb
Imports System.Math

Partial Public Class frmsetShifttemplate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Day checkboxes share this handler; each Tag holds its tx_Day index.
    ''' </summary>
    Private Sub ckHCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.Checked = True Then
            ' Val reads a non-numeric Tag as 0.
            tx_Day(Val(sender.tag)).BackColor = Color.FromArgb(192, 192, 255)
        Else
            tx_Day(Val(sender.tag)).BackColor = Color.LemonChiffon
        End If
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' While a shift is picked (Button15), a click on a day box writes that shift code into it, the
    ''' same way as on the person shift screen.
    ''' </summary>
    Private Sub txtDS_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Ck_S And tmpShift <> "" Then
            If LoginTime.Type_CaseProgram <> 1 Then
                sender.text = tmpShift
            Else
                ' Food codes and "+" go in front of the cell's text instead of replacing it.
                If tmpShift = LoginTime.CodeFood(1) _
               Or tmpShift = LoginTime.CodeFood(2) _
               Or tmpShift = LoginTime.CodeFood(3) _
               Or tmpShift = LoginTime.CodeFood(4) _
               Or tmpShift = LoginTime.CodeFood(5) _
               Or tmpShift = LoginTime.CodeFood(6) _
               Or tmpShift = "+" Then
                    sender.text = tmpShift & sender.text
                Else
                    sender.text = tmpShift
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows month Mmonth of the chosen template and year, after committing the month on show.
    ''' </summary>
    Sub ShowMonth(ByVal Mmonth As Integer)
        If mccYear.Text.Trim = "" Or mcc_Shifttemplate.Text.Trim = "" Then Exit Sub
        If ds_DataWork.Tables.Count < 12 Then Exit Sub
        _S()
        Show_Day(Mmonth)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ds_DataWork.Tables.Count < 12 Then Exit Sub
        If frmsetShift.ShiftAssist(ds_DataWork, mccYear.Text) Then ckEdit = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ShowMonth(1)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ShowMonth(2)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ShowMonth(3)
    End Sub

    ''' <summary>
    ''' Opens the shift detail of the chosen template and year.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Cfm As New frmShiftDetail()
        Cfm.TY = mccYear.Text
        Cfm.TS = mcc_Shifttemplate.Text
        Cfm.Tv = mcc_Shifttemplate.Value
        Cfm.ckuser = False
        Cfm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Button6 to Button11 show months 4 to 9, Button12 to Button14 months 10 to 12.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ShowMonth(4)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ShowMonth(5)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ShowMonth(6)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ShowMonth(7)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ShowMonth(8)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ShowMonth(9)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ShowMonth(10)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ShowMonth(11)
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ShowMonth(12)
    End Sub

    ''' <summary>
    ''' Opens the shift picker above this form; clicks on day boxes then write the picked shift.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim n As New ShowShiftAll
        Ck_S = True
        n.Fr_ = Me
        n.Top = 0
        n.Left = 0
        n.TopMost = True
        n.Show()
    End Sub

    Private Sub frmsetShifttemplate_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FMain.Text = TMsg.ระบบเวลา
    End Sub

    Private Sub frmsetShifttemplate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves to the next control, as Tab does.
        If Asc(e.KeyChar) = Keys.Enter Then
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tag 2 edits the chosen template's days, 4 saves all twelve months, 5 leaves edit mode and
    ''' 13 closes. The other buttons stay disabled on this screen.
    ''' </summary>
    Private Sub tlbMenubar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbMenubar.ButtonClick
        Select Case e.Button.Tag
            Case 2
                If mccYear.Text.Trim = "" Or mcc_Shifttemplate.Text.Trim = "" Then Exit Sub
                Call SetToolsBar(tlbMenubar, False, False, False, True, True, False, False, False, False, False, False, False, True, Ck_codeMenu)
                CkAED = "E"
                ckEdit = False
                _Enabled(True)
                StatusBarPanel2.Text = TMsg.สถานะแก้ไข
            Case 4
                Data_SaveAdd()
                ' Reloaded so the new rows carry their stored template ID and later saves update them.
                Load_DataWork(mcc_Shifttemplate.Value)
                MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ckEdit = False
            Case 5
                If CkAED = "E" And ckEdit = True Then
                    If MessageBox.Show(TMsg.คุณต้องการที่จะบันทึกการแก้ไขข้อมูลใช่หรือไม่, TMsg.ข้อความ, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        Data_SaveAdd()
                    End If
                End If
                Call SetToolsBar(tlbMenubar, False, True, False, False, False, False, False, False, False, False, False, False, True, Ck_codeMenu)
                CkAED = ""
                ckEdit = False
                Ck_S = False
                _Enabled(False)
                StatusBarPanel2.Text = TMsg.สถานะปกติ
            Case 13
                Me.Close()
        End Select
    End Sub
End Class
