' Replaces the captions of the form's labels, tabs, check boxes, group boxes, menu items and grid
' columns with English text when the program's language setting is "E". Most captions come from
' LoginTime.Ck_Label, keyed by the form's Name and a number. The rest come from TMsg members or
' are fixed strings written here. For any other language value the method changes nothing, so the
' captions set at design time stay.
Partial Public Class frmTmpEmp
    Inherits System.Windows.Forms.Form

    Public Sub LoadLang()
        ' Only the exact value "E" triggers the switch. Every line below writes straight to a
        ' control, so LoadLang must run after the controls have been created.
        If ModulClass.Lang = "E" Then
            ' LoadLabel is called once, with the same form name, before any Ck_Label lookup; keep
            ' it first so every lookup below follows it.
            LoginTime.LoadLabel(Me.Name)
            ' Each Ck_Label call pairs the form's Name with a caption number. The numbers do not
            ' follow control order (TabPage3 takes 42 while TabPage7 takes 13), so a new control
            ' needs its own number checked rather than the next in sequence.
            Me.Label1.Text = LoginTime.Ck_Label(Me.Name, 1)
            Me.Label2.Text = LoginTime.Ck_Label(Me.Name, 2)
            Me.Label71.Text = LoginTime.Ck_Label(Me.Name, 9)
            Me.Label72.Text = LoginTime.Ck_Label(Me.Name, 10)
            Me.TabPage1.Text = LoginTime.Ck_Label(Me.Name, 11)
            Me.TabPage2.Text = LoginTime.Ck_Label(Me.Name, 12)
            Me.TabPage3.Text = LoginTime.Ck_Label(Me.Name, 42)
            Me.TabPage4.Text = LoginTime.Ck_Label(Me.Name, 43)
            Me.TabPage5.Text = LoginTime.Ck_Label(Me.Name, 44)
            Me.TabPage6.Text = LoginTime.Ck_Label(Me.Name, 45)
            Me.TabPage7.Text = LoginTime.Ck_Label(Me.Name, 13)
            Me.Label10.Text = LoginTime.Ck_Label(Me.Name, 14)
            Me.Label17.Text = LoginTime.Ck_Label(Me.Name, 15)
            Me.Label18.Text = LoginTime.Ck_Label(Me.Name, 16)
            Me.ckb_CkTimeIn.Text = LoginTime.Ck_Label(Me.Name, 21)
            Me.ckb_CkTimeOut.Text = LoginTime.Ck_Label(Me.Name, 22)
            Me.ckb_CkPayFood.Text = LoginTime.Ck_Label(Me.Name, 23)
            Me.ckb_CkPayBeforce.Text = LoginTime.Ck_Label(Me.Name, 24)
            Me.ckb_CkLate.Text = LoginTime.Ck_Label(Me.Name, 25)
            Me.Label35.Text = ""
            Me.ckb_CkBeforce.Text = LoginTime.Ck_Label(Me.Name, 26)
            Me.ckb_CkPayShift.Text = LoginTime.Ck_Label(Me.Name, 27)
            Me.ckb_CkPayLate.Text = LoginTime.Ck_Label(Me.Name, 28)
            Me.Label36.Text = LoginTime.Ck_Label(Me.Name, 29)
            Me.GroupBox5.Text = LoginTime.Ck_Label(Me.Name, 30)
            Me.Label16.Text = LoginTime.Ck_Label(Me.Name, 31)
            Me.Label12.Text = LoginTime.Ck_Label(Me.Name, 32)
            Me.Label13.Text = LoginTime.Ck_Label(Me.Name, 33)
            Me.Label19.Text = LoginTime.Ck_Label(Me.Name, 17)
            Me.Label21.Text = LoginTime.Ck_Label(Me.Name, 18)
            ' Label20 and Label26 share number 34, and the next two pairs share 35 and 36, so one
            ' entry sets both captions of each pair.
            Me.Label20.Text = LoginTime.Ck_Label(Me.Name, 34)
            Me.Label26.Text = LoginTime.Ck_Label(Me.Name, 34)
            Me.Label22.Text = LoginTime.Ck_Label(Me.Name, 35)
            Me.Label25.Text = LoginTime.Ck_Label(Me.Name, 35)
            Me.Label23.Text = LoginTime.Ck_Label(Me.Name, 36)
            Me.Label24.Text = LoginTime.Ck_Label(Me.Name, 36)
            Me.Label27.Text = LoginTime.Ck_Label(Me.Name, 19)
            Me.Label9.Text = LoginTime.Ck_Label(Me.Name, 20)
            Me.Button1.Text = LoginTime.Ck_Label(Me.Name, 40)
            Me.Label15.Text = LoginTime.Ck_Label(Me.Name, 37)
            Me.Label14.Text = LoginTime.Ck_Label(Me.Name, 38)
            Me.Label11.Text = LoginTime.Ck_Label(Me.Name, 39)
            Me.ButtonBar1.Groups(0).Text = LoginTime.Ck_Label(Me.Name, 41)
            Me.mcc_Holiday.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 46)
            Me.mcc_Shifttemplate.DropDownList.Columns(0).Caption = LoginTime.Ck_Label(Me.Name, 47)
            ' Number 52 is written to seven labels here and to grid column 3 below, so changing
            ' that one entry changes all eight captions.
            Me.Label30.Text = LoginTime.Ck_Label(Me.Name, 52)
            Me.Label37.Text = LoginTime.Ck_Label(Me.Name, 52)
            Me.Label29.Text = LoginTime.Ck_Label(Me.Name, 52)
            Me.Label32.Text = LoginTime.Ck_Label(Me.Name, 52)
            Me.Label38.Text = LoginTime.Ck_Label(Me.Name, 52)
            Me.Label39.Text = LoginTime.Ck_Label(Me.Name, 52)
            Me.Label40.Text = LoginTime.Ck_Label(Me.Name, 52)
            ' Grid columns 1 to 3 of the first table are renamed; column 0 keeps its designer
            ' caption.
            Me.grd_Detail.Tables(0).Columns(1).Caption = LoginTime.Ck_Label(Me.Name, 53)
            Me.grd_Detail.Tables(0).Columns(2).Caption = LoginTime.Ck_Label(Me.Name, 54)
            Me.grd_Detail.Tables(0).Columns(3).Caption = LoginTime.Ck_Label(Me.Name, 52)
            Me.ckb_CK_CUTOT.Text = LoginTime.Ck_Label(Me.Name, 48)
            Me.ckb_CkPayOT.Text = LoginTime.Ck_Label(Me.Name, 49)
            Me.ckb_OTPayB.Text = LoginTime.Ck_Label(Me.Name, 50)
            Me.Label28.Text = LoginTime.Ck_Label(Me.Name, 51)
            Me.Label31.Text = LoginTime.Ck_Label(Me.Name, 55)
            ' Menu items take their text from TMsg members rather than Ck_Label, so they do not
            ' depend on the numbered entries.
            Me.MenuItem1.Text = TMsg.ยกเลิก
            Me.MenuItem2.Text = TMsg.ตำแหน่ง
            Me.MenuItem12.Text = TMsg.การ์ด
            Me.MenuItem13.Text = TMsg.ตาราง
            ' From here on, most captions are fixed English strings in the code and do not go
            ' through Ck_Label.
            Me.TabPage8.Text = "Setting Shift"
            LL1.Text = "Sun"
            LL2.Text = "Mon"
            LL3.Text = "Tue"
            LL4.Text = "Wed"
            LL5.Text = "Thu"
            LL6.Text = "Fri"
            LL7.Text = "Sat"
            Ck123_ShiftAuto.Text = "Week"
            Ck123_ShiftAut1.Text = "Auto"
            Label73.Text = "Shift Report (sort by early in day to end of day)"
            GroupBox6.Text = ""
            ' In Windows Forms text a doubled ampersand shows as a single "&" instead of marking a
            ' mnemonic key, so the check box reads Day&OT=0.
            CkNoProcessDayToPayroll.Text = "Day&&OT=0"
            ' This column is found by its key "NName" rather than by position, so the caption
            ' follows the column if columns are reordered but depends on that key staying the
            ' same.
            gexTree.Tables(0).Columns("NName").Caption = "Name-Surname"
            ck_OTAutoHDbyEmp.Text = "Auto OT on holiday"


            CK_TotalOT6ALL.Text = "Obmevik All OT6"

            ck_NocutEarlyTime.Text = "Not rounding(Early)"
            ck_NocutLateTime.Text = "Not rounding(Late)"

            ' Label92 takes its text from a TMsg member, like the menu items above, amid the fixed
            ' strings.
            Label92.Text = TMsg.ฐานชั่วโมงการทำงานต่อวัน

            GroupBox7.Text = "Rights of leave accumulated"
            Label93.Text = "Compensate accumulated"
            Label70.Text = "Position"
        End If
    End Sub
End Class
