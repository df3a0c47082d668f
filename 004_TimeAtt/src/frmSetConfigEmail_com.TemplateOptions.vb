' Shows or hides the email-template tab pages and buttons from one checkbox, and opens a
' leave-setting dialog from another button. Checking UseEmailTemplate appends TabPage5 to TabPage8
' and enables Button3 to Button16; unchecking removes those pages and disables the same buttons.
' Both branches must list the same controls, or some would be left in the wrong state.
Partial Public Class frmSetConfigEmail_com
    Inherits System.Windows.Forms.Form

    Private Sub UseEmailTemplate_CheckedChanged(sender As Object, e As EventArgs) Handles UseEmailTemplate.CheckedChanged
        If UseEmailTemplate.Checked = True Then
            ' The Contains checks keep a page from being added twice when the box is checked
            ' again. Re-added pages go to the end of the tab strip in the order 5, 6, 7, 8.
            If TabControl1.TabPages.Contains(TabPage5) = False Then
                TabControl1.TabPages.Add(TabPage5)
            End If
            If TabControl1.TabPages.Contains(TabPage6) = False Then
                TabControl1.TabPages.Add(TabPage6)
            End If
            If TabControl1.TabPages.Contains(TabPage7) = False Then
                TabControl1.TabPages.Add(TabPage7)
            End If
            If TabControl1.TabPages.Contains(TabPage8) = False Then
                TabControl1.TabPages.Add(TabPage8)
            End If
            Button3.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
            Button6.Enabled = True
            Button7.Enabled = True
            Button8.Enabled = True
            Button9.Enabled = True
            Button10.Enabled = True
            Button11.Enabled = True
            Button12.Enabled = True
            Button13.Enabled = True
            Button14.Enabled = True
            Button15.Enabled = True
            Button16.Enabled = True
        Else
            ' Removed pages stay in their fields, so a later check can add the same page objects
            ' back.
            TabControl1.TabPages.Remove(TabPage5)
            TabControl1.TabPages.Remove(TabPage6)
            TabControl1.TabPages.Remove(TabPage7)
            TabControl1.TabPages.Remove(TabPage8)
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button6.Enabled = False
            Button7.Enabled = False
            Button8.Enabled = False
            Button9.Enabled = False
            Button10.Enabled = False
            Button11.Enabled = False
            Button12.Enabled = False
            Button13.Enabled = False
            Button14.Enabled = False
            Button15.Enabled = False
            Button16.Enabled = False
        End If
    End Sub

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click

    End Sub

    Private Sub LockOTinHour_TextChanged(sender As Object, e As EventArgs) Handles LockOTinHour.TextChanged

    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        ' Using disposes the modal dialog once ShowDialog returns, because closing a form shown
        ' with ShowDialog does not dispose it.
        Using obj As New Frm_LeavesetbyName()
            obj.ShowDialog()
        End Using

    End Sub

End Class
