' Lets the user set up shift schedules: it loads the company's shifts into a right-click menu that
' fills shift-code boxes, then records the chosen mode and dates when one of four buttons is
' clicked. Each button copies a start and end date into TSdate, sets CKCaseSetShift to a value
' from 1 to 4 naming the mode, and closes the form. Only the weekly button also copies the seven
' shift codes, the seven second codes and the seven check states. The public fields are the form's
' only results, and they are filled just before Me.Close. Closing without a button leaves
' CKCaseSetShift unchanged.
Option Explicit On 
Imports VBReport
Imports System.Data.SqlClient
Public Class frmshiftAssist
    Inherits System.Windows.Forms.Form
    Dim ds_Shift As New DataSet, da_Shift As New Mydata(adoConn, "", "")
    ''' <summary>
    ''' Index 0 of every array goes unused. TSdate(1) and TSdate(2) hold the start and end of the
    ''' range, and indexes 1 to 7 of the other arrays follow the seven weekday rows.
    ''' </summary>
    Public TSdate(2) As Date, TShift(7) As String, TShiftB(7) As String, TCKH(7) As Boolean
    ''' <summary>
    ''' Records which button closed the form: 1 for weekly, 2 for Button2's range, 3 for the
    ''' non-continuous range and 4 for the TabPage4 range.
    ''' </summary>
    Public CKCaseSetShift As Byte
    ''' <summary>
    ''' Holds the control the context menu was opened on, so that the menu item handler knows which
    ''' box to fill.
    ''' </summary>
    Private TmpObiect As Object
    ''' <summary>
    ''' When this is set to 1 before the form loads, the weekly, Button2 and Button3 date pickers
    ''' keep their preset values instead of being reset to Now.
    ''' </summary>
    Public ck As Integer = 0
    ''' <summary>
    ''' Runs only for English. Each label text is looked up by this form's name and an index, and
    ''' several controls share one index so that the tabs match. For any other language the designer
    ''' text stays.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            TabPage1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 6)
            Label5.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 8)
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 9)
            GroupBox4.Text = LoginTime.Ck_Label(Me.Name, 9)
            GroupBox6.Text = LoginTime.Ck_Label(Me.Name, 9)
            Label8.Text = LoginTime.Ck_Label(Me.Name, 10)
            Label12.Text = LoginTime.Ck_Label(Me.Name, 10)
            Label26.Text = LoginTime.Ck_Label(Me.Name, 10)
            Button1.Text = LoginTime.Ck_Label(Me.Name, 11)
            Button2.Text = LoginTime.Ck_Label(Me.Name, 11)
            Button3.Text = LoginTime.Ck_Label(Me.Name, 11)
            TabPage2.Text = LoginTime.Ck_Label(Me.Name, 12)
            Label10.Text = LoginTime.Ck_Label(Me.Name, 13) 'เปลี่ยนกะทุก
            Label18.Text = LoginTime.Ck_Label(Me.Name, 14) 'วันหยุด
            Label19.Text = LoginTime.Ck_Label(Me.Name, 14) 'วันหยุด
            Label13.Text = LoginTime.Ck_Label(Me.Name, 14) 'วันหยุด
            Label14.Text = LoginTime.Ck_Label(Me.Name, 17)
            Label15.Text = LoginTime.Ck_Label(Me.Name, 18)
            Label16.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label17.Text = LoginTime.Ck_Label(Me.Name, 20)
            Label11.Text = LoginTime.Ck_Label(Me.Name, 21) 'วัน
            Label9.Text = LoginTime.Ck_Label(Me.Name, 21) 'วัน
            Label23.Text = LoginTime.Ck_Label(Me.Name, 17)
            Label22.Text = LoginTime.Ck_Label(Me.Name, 18)
            Label21.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label20.Text = LoginTime.Ck_Label(Me.Name, 20)
            Label25.Text = LoginTime.Ck_Label(Me.Name, 16) 'วันทำงาน
            Label24.Text = LoginTime.Ck_Label(Me.Name, 16) 'วันทำงาน
            Me.Text = LoginTime.Ck_Label(Me.Name, 22) 'ตัวช่วยตั้งกะงาน
            TabPage3.Text = LoginTime.Ck_Label(Me.Name, 23) 'ช่วงวันไม่ต่อเนื่อง
        End If
    End Sub

    Private Sub frmshiftAssist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadLang()
        ' Process type 19 moves the first weekday column to x = 280 and changes its tab order.
        If LoginTime.TypeProcess = 19 Then
            Label7.Left = 280
            txt_Week1.Left = 280
            txt_Week1.TabIndex = 25
            txt_Week1B.Left = 280
            CKH1.Left = 280
        End If
        ' The TabPage4 pickers are always reset, whatever ck holds.
        ccm_Loop1.Value = Now : ccm_Loop2.Value = Now
        Try : ds_Shift.Clear() : Reset() : Catch ex As Exception : End Try
        sqlStr = "SELECT   ID_Shift, ID_Company, Shift_Code, Shift_Name FROM TAM_Shift " & _
                       "Where ID_Company=" & LoginTime.ID_Company & " Order by ID_Shift"
        Me.da_Shift.GetDataset(ds_Shift, sqlStr, "Navigation", False)
        If ck <> 1 Then
            ccm_Obmevik1.Value = Now : ccm_Obmevik2.Value = Now
            ccm_Week1.Value = Now : ccm_Week2.Value = Now
            cmb_Ess1.Value = Now : cmb_Ess2.Value = Now
        End If
        ''====================================================
        Dim dsShift As New DataSet, da_Shift As New Mydata(adoConn, "", "")
        ' dsShift is brand new here, so this Clear fails on the missing table, and the empty Catch
        ' absorbs the error.
        Try : dsShift.Tables("TAM_Shift").Clear() : Reset() : Catch ex As Exception : End Try
        sqlStr = "SELECT  TAM_Shift.* FROM TAM_Shift " & _
                           "Where ID_Company=" & LoginTime.ID_Company & " Order by Shift_Code"
        da_Shift.GetDataset(dsShift, sqlStr, "TAM_Shift", False)
        Dim Rs As DataRow
        Dim i As Integer = 0, TS As String
        ' Each row becomes one menu entry of the form code, "  -  ", then X or a blank from
        ' Shift_Type, then the in and out times and the name. For example, code D1 gives "D1  -  X
        ' …", and C_MenuItem later cuts this back to "D1".
        For Each Rs In dsShift.Tables("TAM_Shift").Rows
            If Rs.Item("Shift_Type") = True Then
                TS = Rs.Item("Shift_Code") & "  -  " & "X"
            Else
                TS = Rs.Item("Shift_Code") & "  -  " & " "
            End If
            TS = TS & "  " & Rs.Item("Timein") & "   " & Rs.Item("TimeOut") & "  " & Rs.Item("Shift_Name")
            CM2.MenuItems.Add(TS)
            ' i counts the rows, so Item(i) is the entry just added, provided CM2 held no items
            ' before the loop.
            AddHandler Me.CM2.MenuItems.Item(i).Click, AddressOf Me.C_MenuItem
            i = i + 1
        Next
        ' For this program type and hotel variant the second-shift boxes are hidden. Button1 still
        ' reads them into TShiftB.
        If Ck_TypeProgram_Telrovik = 2 Then
            If Ck_TypeProgram_Telrovik_Hotel = 0 Or Ck_TypeProgram_Telrovik_Hotel = 3 Then
                txt_Week1B.Visible = False
                txt_Week2B.Visible = False
                txt_Week3B.Visible = False
                txt_Week4B.Visible = False
                txt_Week5B.Visible = False
                txt_Week6B.Visible = False
                txt_Week7B.Visible = False

                txt_2Shift1B.Visible = False
                txt_2Holiday1B.Visible = False
                txt_2Shift2B.Visible = False
                txt_2Holiday2B.Visible = False
                txt_2Shift3B.Visible = False
                txt_2Holiday3B.Visible = False
                txt_2Shift4B.Visible = False
                txt_2Holiday4B.Visible = False
            End If
        End If
        ' TabPage4, which holds Button4 and the loop date pickers, stays only for process type 91.
        ' Otherwise mode 4 can't be reached.
        If LoginTime.TypeProcess <> 91 Then
            Me.TabControl1.Controls.Remove(TabPage4)
        End If
    End Sub
    Private Sub CM2_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles CM2.Popup
        ' SourceControl is the box that was right-clicked, and it is kept until an item is chosen.
        Me.TmpObiect = CType(sender, ContextMenu).SourceControl
    End Sub
    Private Sub C_MenuItem(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This local ck hides the field ck. Only the text before the first hyphen is kept, so a
        ' shift code that itself contains a hyphen would be cut short.
        Dim ck() As String = Split(sender.text, "-")
        TmpObiect.text = ck(0).Trim
    End Sub
    '''''กะสัปดาห์
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Collects the weekly pattern by copying each weekday row's main code, second code and
        ' check box into the arrays at indexes 1 to 7, together with the date range.
        TSdate(1) = ccm_Week1.Value
        TSdate(2) = ccm_Week2.Value
        TShift(1) = Me.txt_Week1.Text.Trim
        TShift(2) = Me.txt_Week2.Text.Trim
        TShift(3) = Me.txt_Week3.Text.Trim
        TShift(4) = Me.txt_Week4.Text.Trim
        TShift(5) = Me.txt_Week5.Text.Trim
        TShift(6) = Me.txt_Week6.Text.Trim
        TShift(7) = Me.txt_Week7.Text.Trim
        TShiftB(1) = Me.txt_Week1B.Text.Trim
        TShiftB(2) = Me.txt_Week2B.Text.Trim
        TShiftB(3) = Me.txt_Week3B.Text.Trim
        TShiftB(4) = Me.txt_Week4B.Text.Trim
        TShiftB(5) = Me.txt_Week5B.Text.Trim
        TShiftB(6) = Me.txt_Week6B.Text.Trim
        TShiftB(7) = Me.txt_Week7B.Text.Trim
        TCKH(1) = CKH1.Checked
        TCKH(2) = CKH2.Checked
        TCKH(3) = CKH3.Checked
        TCKH(4) = CKH4.Checked
        TCKH(5) = CKH5.Checked
        TCKH(6) = CKH6.Checked
        TCKH(7) = CKH7.Checked
        CKCaseSetShift = 1
        Me.Close()
    End Sub

    Private Sub TabPage1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub
    '''''เปลี่ยนกะทุก
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only the date range is passed on. The meaning of mode 2 is left to whoever reads
        ' CKCaseSetShift.
        TSdate(1) = ccm_Obmevik1.Value
        TSdate(2) = ccm_Obmevik2.Value
        CKCaseSetShift = 2
        Me.Close()
    End Sub
    ''' '''ตั้งกะงานช่วงวันไม่ต่อเนื่อง
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Mode 3 likewise passes only its two dates.
        TSdate(1) = cmb_Ess1.Value
        TSdate(2) = cmb_Ess2.Value
        CKCaseSetShift = 3
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Mode 4 takes its range from the TabPage4 pickers.
        TSdate(1) = ccm_Loop1.Value
        TSdate(2) = ccm_Loop2.Value
        CKCaseSetShift = 4
        Me.Close()
    End Sub
End Class
