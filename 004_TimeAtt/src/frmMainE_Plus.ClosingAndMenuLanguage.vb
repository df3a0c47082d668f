' Handles this form's closing and sets English menu captions. When the form has closed, the
' handler disposes ZKFPEngX1 on the login form held in fLogin, if that form is a
' frmLogin_Telrovik. ObmevikLang acts only when LoginTime.Lang is "E". It first sets TA items from
' Menu_NameMenu and TAR items from Report_NameMenu, using each control's own name as the key. It
' then writes some fixed captions, so where the same item is set twice, the later text is the one
' that shows. With any other language value, every caption keeps the text it already had.
Partial Public Class frmMainE_Plus
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles Me.FormClosed, so this runs after the form is already closed and cannot cancel the
    ''' close.
    ''' </summary>
    Private Sub frmMainTelrovik_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' The ZKFPEngX1 control is disposed only when fLogin is a frmLogin_Telrovik. TypeOf is
            ' False when fLogin is Nothing, so a missing login form is skipped as well. Any
            ' exception from the dispose is swallowed, so closing this window never fails because
            ' of the login form's control.
            If TypeOf fLogin Is frmLogin_Telrovik Then fLogin.ZKFPEngX1.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    'Load menu ตามภาษา 
    Sub ObmevikLang()
        ' Only the exact value "E" enters the block. A Nothing language compares as an empty
        ' string in VB, so it also leaves every caption unchanged.
        If LoginTime.Lang = "E" Then
            ' Each TA key here is the name of the item it fills, so adding a menu item means
            ' adding an entry under that same key.
            Me.TA1.Text = Menu_NameMenu("TA1")
            Me.TA1_1.Text = Menu_NameMenu("TA1_1")
            Me.TA1_2.Text = Menu_NameMenu("TA1_2")
            Me.TA1_3.Text = Menu_NameMenu("TA1_3")
            Me.TA1_3_1.Text = Menu_NameMenu("TA1_3_1")
            Me.TA1_3_2.Text = Menu_NameMenu("TA1_3_2")
            Me.TA1_4.Text = Menu_NameMenu("TA1_4")
            Me.TA1_5.Text = Menu_NameMenu("TA1_5")
            Me.TA1_5_1.Text = Menu_NameMenu("TA1_5_1")
            Me.TA1_5_2.Text = Menu_NameMenu("TA1_5_2")
            Me.TA1_5_3.Text = Menu_NameMenu("TA1_5_3")
            Me.TA1_5_4.Text = Menu_NameMenu("TA1_5_4")
            Me.TA1_6.Text = Menu_NameMenu("TA1_6")
            Me.TA1_6_1.Text = Menu_NameMenu("TA1_6_1")
            Me.TA1_6_2.Text = Menu_NameMenu("TA1_6_2")
            Me.TA1_6_3.Text = Menu_NameMenu("TA1_6_3")
            Me.TA1_6_4.Text = Menu_NameMenu("TA1_6_4")
            Me.TA1_6_5.Text = Menu_NameMenu("TA1_6_5")
            Me.TA1_7.Text = Menu_NameMenu("TA1_7")

            Me.TA2.Text = Menu_NameMenu("TA2")
            Me.TA2_1.Text = Menu_NameMenu("TA2_1")
            Me.TA2_2.Text = Menu_NameMenu("TA2_2")
            Me.TA2_3.Text = Menu_NameMenu("TA2_3")
            Me.TA2_4.Text = Menu_NameMenu("TA2_4")
            Me.TA2_5.Text = Menu_NameMenu("TA2_5")
            Me.TA2_6.Text = Menu_NameMenu("TA2_6")
            Me.TA2_7.Text = Menu_NameMenu("TA2_7")
            Me.TA2_8.Text = Menu_NameMenu("TA2_8")
            ' TA2_9 is read with key "TA2_7", so it shows the same caption as TA2_7 and does not
            ' change if a "TA2_9" entry is added.
            Me.TA2_9.Text = Menu_NameMenu("TA2_7")

            ' TA3 gets fixed text, so changing its entry in the lookup has no effect on what is
            ' shown in English.
            Me.TA3.Text = "Report"

            Me.TA4.Text = Menu_NameMenu("TA4")
            Me.TA4_1.Text = Menu_NameMenu("TA4_1")
            Me.TA4_2.Text = Menu_NameMenu("TA4_2")
            Me.TA4_3.Text = Menu_NameMenu("TA4_3")
            Me.TA4_4.Text = Menu_NameMenu("TA4_4")
            Me.TA4_4_1.Text = Menu_NameMenu("TA4_4_1")
            Me.TA4_4_2.Text = Menu_NameMenu("TA4_4_2")
            Me.TA4_5.Text = Menu_NameMenu("TA4_5")
            Me.TA4_6.Text = Menu_NameMenu("TA4_6")
            ' TA4_7 is fixed text and does not come from Menu_NameMenu, unlike the other TA4 items
            ' around it.
            Me.TA4_7.Text = "Export Time Summary XML File"
            Me.TA4_8.Text = Menu_NameMenu("TA4_8")
            Me.TA4_9.Text = Menu_NameMenu("TA4_9")
            Me.TA4_17.Text = Menu_NameMenu("TA4_17")

            Me.TA5.Text = Menu_NameMenu("TA5")
            Me.TA5_1.Text = Menu_NameMenu("TA5_1")
            Me.TA5_2.Text = Menu_NameMenu("TA5_2")
            Me.TA5_3.Text = Menu_NameMenu("TA5_3")
            Me.TA5_4.Text = Menu_NameMenu("TA5_4")
            Me.TA5_5.Text = Menu_NameMenu("TA5_5")
            Me.TA5_6.Text = Menu_NameMenu("TA5_6")
            Me.TA5_7.Text = Menu_NameMenu("TA5_7")
            Me.TA5_8.Text = Menu_NameMenu("TA5_8")
            Me.TA5_9.Text = Menu_NameMenu("TA5_9")

            ' TA1_9 is set outside the TA1 group, but no other line in this method writes it, so
            ' its position in the method does not matter.
            Me.TA1_9.Text = "Exit"

            ' From here on the TAR items are read through Report_NameMenu, again keyed by each
            ' control's own name.
            Me.TAR1.Text = Report_NameMenu("TAR1")
            Me.TAR1_1.Text = Report_NameMenu("TAR1_1")
            Me.TAR1_2.Text = Report_NameMenu("TAR1_2")
            Me.TAR1_3.Text = Report_NameMenu("TAR1_3")

            Me.TAR2.Text = Report_NameMenu("TAR2")
            Me.TAR2_1.Text = Report_NameMenu("TAR2_1")
            Me.TAR2_2.Text = Report_NameMenu("TAR2_2")
            Me.TAR2_3.Text = Report_NameMenu("TAR2_3")
            Me.TAR2_4.Text = Report_NameMenu("TAR2_4")
            Me.TAR2_5.Text = Report_NameMenu("TAR2_5")
            Me.TAR2_6.Text = Report_NameMenu("TAR2_6")
            Me.TAR2_7.Text = Report_NameMenu("TAR2_7")
            Me.TAR2_8.Text = Report_NameMenu("TAR2_8")

            Me.TAR3.Text = Report_NameMenu("TAR3")
            Me.TAR3_1.Text = Report_NameMenu("TAR3_1")
            Me.TAR3_2.Text = Report_NameMenu("TAR3_2")

            Me.TAR4.Text = Report_NameMenu("TAR4")
            Me.TAR4_1.Text = Report_NameMenu("TAR4_1")
            Me.TAR4_2.Text = Report_NameMenu("TAR4_2")
            Me.TAR4_3.Text = Report_NameMenu("TAR4_3")

            Me.TAR5.Text = Report_NameMenu("TAR5")
            Me.TAR5_1.Text = Report_NameMenu("TAR5_1")
            Me.TAR5_2.Text = Report_NameMenu("TAR5_2")
            Me.TAR5_3.Text = Report_NameMenu("TAR5_3")
            Me.TAR5_4.Text = Report_NameMenu("TAR5_4")
            Me.TAR5_5.Text = Report_NameMenu("TAR5_5")
            Me.TAR5_6.Text = Report_NameMenu("TAR5_6")
            Me.TAR5_7.Text = Report_NameMenu("TAR5_7")

            Me.TAR6.Text = Report_NameMenu("TAR6")
            Me.TAR6_1.Text = Report_NameMenu("TAR6_1")
            Me.TAR6_2.Text = Report_NameMenu("TAR6_2")
            Me.TAR6_3.Text = Report_NameMenu("TAR6_3")
            Me.TAR6_4.Text = Report_NameMenu("TAR6_4")

            ' TAR7 is the only item in its group set here, so any items under it keep the text
            ' they already had.
            Me.TAR7.Text = Report_NameMenu("TAR7")

            Me.TAR8.Text = Report_NameMenu("TAR8")
            Me.TAR8_1.Text = Report_NameMenu("TAR8_1")
            Me.TAR8_2.Text = Report_NameMenu("TAR8_2")
            Me.TAR8_3.Text = Report_NameMenu("TAR8_3")
            Me.TAR8_4.Text = Report_NameMenu("TAR8_4")

            Me.TAR9.Text = Report_NameMenu("TAR9")
            Me.TAR9_1.Text = Report_NameMenu("TAR9_1")
            Me.TAR9_2.Text = Report_NameMenu("TAR9_2")
            Me.TAR9_3.Text = Report_NameMenu("TAR9_3")
            Me.TAR9_4.Text = Report_NameMenu("TAR9_4")

            Me.TAR10.Text = Report_NameMenu("TAR10")
            Me.TAR10_1.Text = Report_NameMenu("TAR10_1")
            Me.TAR10_2.Text = Report_NameMenu("TAR10_2")
            Me.TAR10_3.Text = Report_NameMenu("TAR10_3")
            Me.TAR10_4.Text = Report_NameMenu("TAR10_4")
            Me.TAR10_5.Text = Report_NameMenu("TAR10_5")
            Me.TAR10_6.Text = Report_NameMenu("TAR10_6")

            ' TAR11 through TAR14 are set as single items with no sub-items, and TAR15 then gets
            ' ten sub-items keyed TAR15_1 to TAR15_10.
            Me.TAR11.Text = Report_NameMenu("TAR11")
            Me.TAR12.Text = Report_NameMenu("TAR12")
            Me.TAR13.Text = Report_NameMenu("TAR13")
            Me.TAR14.Text = Report_NameMenu("TAR14")
            Me.TAR15.Text = Report_NameMenu("TAR15")
            Me.TAR15_1.Text = Report_NameMenu("TAR15_1")
            Me.TAR15_2.Text = Report_NameMenu("TAR15_2")
            Me.TAR15_3.Text = Report_NameMenu("TAR15_3")
            Me.TAR15_4.Text = Report_NameMenu("TAR15_4")
            Me.TAR15_5.Text = Report_NameMenu("TAR15_5")
            Me.TAR15_6.Text = Report_NameMenu("TAR15_6")
            Me.TAR15_7.Text = Report_NameMenu("TAR15_7")
            Me.TAR15_8.Text = Report_NameMenu("TAR15_8")
            Me.TAR15_9.Text = Report_NameMenu("TAR15_9")
            Me.TAR15_10.Text = Report_NameMenu("TAR15_10")


            ' The four hotel items get English captions only when Ck_TypeProgram_Telrovik_Hotel is 1.
            ' With any other value they keep their designer text even in English. TA4_13 and
            ' TA4_14 are read through Report_NameMenu, not Menu_NameMenu, so their entries must
            ' exist under that lookup.
            If Ck_TypeProgram_Telrovik_Hotel = 1 Then
                Me.TA4_13.Text = Report_NameMenu("TA4_13")
                Me.TAR10_7.Text = Report_NameMenu("TAR10_7")
                Me.TA4_14.Text = Report_NameMenu("TA4_14")
                Me.TAR9_5.Text = Report_NameMenu("TAR9_5")
            End If

            ' TAR2_12 and TAR2_9 are fixed text and are not read from Report_NameMenu, so lookup
            ' entries for them would be ignored.
            Me.TAR2_12.Text = "Irregular aggregated report(Select list)"
            Me.TAR2_9.Text = "Irregular aggregated report(Break time)"

            ' TA1_5_4 was already set from Menu_NameMenu above, and this later line overwrites it.
            ' If this line were moved above the lookup, the lookup text would show instead.
            Me.TA1_5_4.Text = "Entry remaining OT to the system (Text File)"

            ' This replaces the Report_NameMenu caption set earlier for TAR9_3 with the TMsg
            ' member's text. It runs last, so it wins whatever Report_NameMenu returns for that
            ' key.
            Me.TAR9_3.Text = TMsg.รายงานการเปลี่ยนกะงาน

        End If

    End Sub

End Class
