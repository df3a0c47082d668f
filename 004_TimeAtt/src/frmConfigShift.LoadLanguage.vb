' When Lang is "E", LoadLang replaces the captions on this form's labels, check boxes, group
' boxes, radio buttons and grid columns. Most captions come from numbered entries returned by
' LoginTime.Ck_Label, keyed by the form's Name; a few are fixed English strings set directly. For
' any other Lang value the method changes nothing, so the designer captions stay in place.
Imports System.Data.SqlClient
Imports Utility.ModUtility


Partial Public Class frmConfigShift
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers must invoke this after the controls exist, because every line writes to a control or
    ''' grid column.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            ' LoadLabel is called once with the form name before any Ck_Label lookup uses that
            ' same key.
            LoginTime.LoadLabel(Me.Name)

            ' Each entry number selects one caption, and several numbers are reused further down,
            ' so changing an entry changes every control that reads it.
            Label1.Text = LoginTime.Ck_Label(Me.Name, 1) '"ตารางการทำงาน "
            Label22.Text = LoginTime.Ck_Label(Me.Name, 2) 'ช่วงวันเข้างาน
            Label4.Text = LoginTime.Ck_Label(Me.Name, 5) 'เวลาเข้างาน  
            Label8.Text = LoginTime.Ck_Label(Me.Name, 7) 'เวลาออกงาน  
            Label9.Text = LoginTime.Ck_Label(Me.Name, 23) 'เผือนเวลาเข้างาน
            ckb_BeforeTimeBreak.Text = LoginTime.Ck_Label(Me.Name, 24) 'ก่อนเวลา
            ckb_LateTimeBreak.Text = LoginTime.Ck_Label(Me.Name, 25) 'หลังเวลา  

            ' Entries 24 and 25 are reused here and for the OT pair below, so all three check-box
            ' pairs show the same two captions.
            ckbLate_N.Text = LoginTime.Ck_Label(Me.Name, 24) 'ก่อนเวลา
            ckbBeforce_N.Text = LoginTime.Ck_Label(Me.Name, 25) 'หลังเวลา  

            ckbLateOT.Text = LoginTime.Ck_Label(Me.Name, 24) 'ก่อนเวลา
            ckbBeforceOT.Text = LoginTime.Ck_Label(Me.Name, 25) 'หลังเวลา  

            ckbA.Text = LoginTime.Ck_Label(Me.Name, 20) '"คำนวณเฉพาะ"
            ckbB.Text = LoginTime.Ck_Label(Me.Name, 17) '"คำนวณเฉพาะ"
            ' Entry 11 feeds two group boxes and one label, and entry 12 does the same below.
            GroupBox4.Text = LoginTime.Ck_Label(Me.Name, 11) '"ค่าอาหาร"
            GroupBox14.Text = LoginTime.Ck_Label(Me.Name, 11) '"ค่าอาหาร"
            Label11.Text = LoginTime.Ck_Label(Me.Name, 11) '"ค่าอาหาร"
            GroupBox3.Text = LoginTime.Ck_Label(Me.Name, 12) '"ค่าเบี้ยขยัน"
            GroupBox16.Text = LoginTime.Ck_Label(Me.Name, 12) '"ค่าเบี้ยขยัน"
            Label12.Text = LoginTime.Ck_Label(Me.Name, 12) '"ค่าเบี้ยขยัน"
            Label26.Text = LoginTime.Ck_Label(Me.Name, 13) '"เกินเวลา"
            Label2.Text = LoginTime.Ck_Label(Me.Name, 13) '"เกินเวลา"
            Label43.Text = LoginTime.Ck_Label(Me.Name, 13) '"เกินเวลา"
            Label25.Text = LoginTime.Ck_Label(Me.Name, 14) '"เกิน"
            Label10.Text = LoginTime.Ck_Label(Me.Name, 14) '"เกิน"
            Label42.Text = LoginTime.Ck_Label(Me.Name, 14) '"เกิน"
            Label45.Text = LoginTime.Ck_Label(Me.Name, 18) '"บาท/นาที"
            Label41.Text = LoginTime.Ck_Label(Me.Name, 18) '"บาท/นาที"
            Label17.Text = LoginTime.Ck_Label(Me.Name, 18) '"บาท/นาที"
            Label28.Text = LoginTime.Ck_Label(Me.Name, 18) '"บาท/นาที"
            Label20.Text = LoginTime.Ck_Label(Me.Name, 19) '"ทุก"
            ckShiftFood_Leave.Text = LoginTime.Ck_Label(Me.Name, 15) '"โดยใช้กะแรกชดเชย"
            Label44.Text = LoginTime.Ck_Label(Me.Name, 21)
            Label40.Text = LoginTime.Ck_Label(Me.Name, 26)
            Label21.Text = LoginTime.Ck_Label(Me.Name, 16)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 27)
            Label7.Text = LoginTime.Ck_Label(Me.Name, 28)
            ckPayholidayShift_Food.Text = LoginTime.Ck_Label(Me.Name, 10)
            ' This caption and a few others are fixed English strings rather than Ck_Label
            ' lookups.
            GroupBox17.Text = "Rang OT"
            rdb_1.Text = LoginTime.Ck_Label(Me.Name, 30) '"แรงงานต่างด้าว"
            rdb_2.Text = LoginTime.Ck_Label(Me.Name, 31) '"แรงงานคนไทย"


            Label5.Text = LoginTime.Ck_Label(Me.Name, 32)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 33) '"ข้อความอิสระ"
            Label27.Text = LoginTime.Ck_Label(Me.Name, 34) '"ข้อความอิสระ"
            '-------------------------------------------------------

            ckbTimeFIN.Text = "Compare check in"
            ' Both compare check boxes use fixed English text.
            ckbTimeFOut.Text = "Compare check Out" '"เทียบเวลาออกงาน"

            '-------------------------------------------------------
            Label14.Text = LoginTime.Ck_Label(Me.Name, 5) ' "เข้า"
            ' Entry 7 also feeds Label8 above, so Label18 and Label8 always match.
            Label19.Text = LoginTime.Ck_Label(Me.Name, 6) '"ออก"
            Label18.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label15.Text = LoginTime.Ck_Label(Me.Name, 8) '"นาที"
            Label16.Text = LoginTime.Ck_Label(Me.Name, 9) '"นาที"

            Label13.Text = LoginTime.Ck_Label(Me.Name, 3) ' "ชม."


            ToolBarButton13.Text = "Close"
            ' Only the first two columns of the grid's first table are renamed, and they reuse
            ' entries 1 and 2.
            gexShift.Tables(0).Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 1) ' "กะงาน"
            gexShift.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 2) ' "ช่วงเวลา"


            ' These two captions come from members of TMsg instead of Ck_Label.
            Label29.Text = TMsg.นาที
            Label24.Text = TMsg.กะ

            cksplitShift.Text = "Split Shift"
            ckCalOTAutoShift.Text = "Automatic calculation after work."
            ' The check box height is set to 30 at the same time its caption is replaced with the
            ' longer English sentence.
            ckCalOTAutoShift.Height = 30

        End If
    End Sub

End Class
