' Sets the captions of this form's group boxes, labels, radio buttons and check boxes, but only
' when Lang equals "E"; for any other value the method does nothing, so the captions set elsewhere
' stay. LoadLang first loads the label set keyed by the form's Name, then reads each caption from
' LoginTime.Ck_Label by that Name and a numeric index. The last few controls get fixed strings or
' a TMsg member instead of a table entry.
Partial Public Class frmConfigCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes directly to the controls, so it can only run once they have been created. LoadLabel
    ''' runs once before any lookup, and every lookup passes the same Me.Name, so renaming the form
    ''' changes which label set is read.
    ''' </summary>
    Public Sub LoadLang()
        If Lang = "E" Then
            LoginTime.LoadLabel(Me.Name)
            GroupBox2.Text = LoginTime.Ck_Label(Me.Name, 1)
            Label2.Text = LoginTime.Ck_Label(Me.Name, 2)
            Label3.Text = LoginTime.Ck_Label(Me.Name, 3)
            Label25.Text = LoginTime.Ck_Label(Me.Name, 4)
            Label4.Text = LoginTime.Ck_Label(Me.Name, 5)
            ' Label4 and Label5 both read index 5, so they always show the same caption, and
            ' editing that entry changes both.
            Label5.Text = LoginTime.Ck_Label(Me.Name, 5)
            Label24.Text = LoginTime.Ck_Label(Me.Name, 6)
            GroupBox12.Text = LoginTime.Ck_Label(Me.Name, 7)
            Label6.Text = LoginTime.Ck_Label(Me.Name, 8)
            Label9.Text = LoginTime.Ck_Label(Me.Name, 9)
            Label11.Text = LoginTime.Ck_Label(Me.Name, 10)
            Label13.Text = LoginTime.Ck_Label(Me.Name, 11)
            Label15.Text = LoginTime.Ck_Label(Me.Name, 12)
            ' Index 13 is shared by five labels (Label7, Label8, Label10, Label12, Label14), so
            ' one table entry drives all of them.
            Label7.Text = LoginTime.Ck_Label(Me.Name, 13)
            Label8.Text = LoginTime.Ck_Label(Me.Name, 13)
            Label10.Text = LoginTime.Ck_Label(Me.Name, 13)
            Label12.Text = LoginTime.Ck_Label(Me.Name, 13)
            Label14.Text = LoginTime.Ck_Label(Me.Name, 13)
            GroupBox1.Text = LoginTime.Ck_Label(Me.Name, 14)
            Label1.Text = LoginTime.Ck_Label(Me.Name, 15)
            rdo_CkTimeNoinout1.Text = LoginTime.Ck_Label(Me.Name, 16)
            rdo_CkTimeNoinout2.Text = LoginTime.Ck_Label(Me.Name, 17)
            rdo_CkTimeNoinout3.Text = LoginTime.Ck_Label(Me.Name, 18)
            GroupBox8.Text = LoginTime.Ck_Label(Me.Name, 19)
            Label23.Text = LoginTime.Ck_Label(Me.Name, 20)
            rdoCKCKSumLateBeforcePeriod1.Text = LoginTime.Ck_Label(Me.Name, 21)
            rdoCKCKSumLateBeforcePeriod2.Text = LoginTime.Ck_Label(Me.Name, 22)
            GroupBox9.Text = LoginTime.Ck_Label(Me.Name, 23)
            GroupBox7.Text = LoginTime.Ck_Label(Me.Name, 24)
            ckb_CK_NoteLeave.Text = LoginTime.Ck_Label(Me.Name, 25)
            ckb_Ck_ShowTypeLeave.Text = LoginTime.Ck_Label(Me.Name, 26)
            CkTimeLeave.Text = LoginTime.Ck_Label(Me.Name, 27)
            Label26.Text = LoginTime.Ck_Label(Me.Name, 28)
            GroupBox3.Text = LoginTime.Ck_Label(Me.Name, 29)
            Label17.Text = LoginTime.Ck_Label(Me.Name, 30)
            ' The three group boxes read index 31, and their inner labels read 32 and 33. This
            ' gives three panels with identical captions, and each index is repeated once per
            ' panel.
            GroupBox4.Text = LoginTime.Ck_Label(Me.Name, 31)
            GroupBox5.Text = LoginTime.Ck_Label(Me.Name, 31)
            GroupBox6.Text = LoginTime.Ck_Label(Me.Name, 31)
            Label16.Text = LoginTime.Ck_Label(Me.Name, 32)
            Label20.Text = LoginTime.Ck_Label(Me.Name, 32)
            Label22.Text = LoginTime.Ck_Label(Me.Name, 32)
            Label18.Text = LoginTime.Ck_Label(Me.Name, 33)
            Label19.Text = LoginTime.Ck_Label(Me.Name, 33)
            Label21.Text = LoginTime.Ck_Label(Me.Name, 33)
            ' Each of the three radio sets reuses indices 34, 35 and 36 in the same order. For
            ' example, rdb_Special11, rdb_Special21 and rdb_Special31 all read index 34.
            rdb_Special11.Text = LoginTime.Ck_Label(Me.Name, 34)
            rdb_Special12.Text = LoginTime.Ck_Label(Me.Name, 35)
            rdb_Special13.Text = LoginTime.Ck_Label(Me.Name, 36)
            rdb_Special21.Text = LoginTime.Ck_Label(Me.Name, 34)
            rdb_Special22.Text = LoginTime.Ck_Label(Me.Name, 35)
            rdb_Special23.Text = LoginTime.Ck_Label(Me.Name, 36)
            rdb_Special31.Text = LoginTime.Ck_Label(Me.Name, 34)
            rdb_Special32.Text = LoginTime.Ck_Label(Me.Name, 35)
            rdb_Special33.Text = LoginTime.Ck_Label(Me.Name, 36)
            ' Indices 37 to 40 repeat for each of the three special groups. ckLateNopaySp2 takes
            ' index 40 within the Special1 group.
            CkH_Special1.Text = LoginTime.Ck_Label(Me.Name, 37)
            CkHD_Special1.Text = LoginTime.Ck_Label(Me.Name, 38)
            CkHDOT_Special1.Text = LoginTime.Ck_Label(Me.Name, 39)
            ckLateNopaySp2.Text = LoginTime.Ck_Label(Me.Name, 40)
            CkH_Special2.Text = LoginTime.Ck_Label(Me.Name, 37)
            CkHD_Special2.Text = LoginTime.Ck_Label(Me.Name, 38)
            CkHDOT_Special2.Text = LoginTime.Ck_Label(Me.Name, 39)
            ckLateNopaySp3.Text = LoginTime.Ck_Label(Me.Name, 40)
            CkH_Special3.Text = LoginTime.Ck_Label(Me.Name, 37)
            CkHD_Special3.Text = LoginTime.Ck_Label(Me.Name, 38)
            CkHDOT_Special3.Text = LoginTime.Ck_Label(Me.Name, 39)
            ckLateNopaySp4.Text = LoginTime.Ck_Label(Me.Name, 40)
            ' From here on, captions bypass the Ck_Label table, so editing the loaded label set
            ' does not affect these controls.
            Label27.Text = "Status In"
            ck_processLeavSave.Text = TMsg.ประมวลผลเมื่อบันทึกใบลา
            CK_Late_Leave.Text = "Late Checking When haft day leave"
            Ck_LeaveTotalNoHoliday.Text = "Count leave in schedule work"
            Ck_processTranferCompany.Text = "Backward processing of cross-company transfer cases"
            Ck_TimeIn_outNot_Show.Text = "Do not show time status for emp. who donot have to check time."
            ck_Hosptial.Text = "Holidays showing the entry and exit times. In case of time stamp"
            ckLeaveDIV2.Text = "Half day leave.Use the base working hours/days divided by 2"
        End If
    End Sub

End Class
