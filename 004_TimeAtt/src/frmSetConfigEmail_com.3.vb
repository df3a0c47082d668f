Partial Public Class frmSetConfigEmail_com
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the visible captions to English. Call it only after the controls exist, because
    ''' setting Text on an unassigned field throws a NullReferenceException.
    ''' </summary>
    Public Sub TorE()
        ' Any value other than "E" leaves the captions as they are. Nothing here switches them
        ' back, so calling this again after Lang changes does not restore the other language.
        If Lang = "E" Then
            Button2.Text = "Copy To All Company"
            Label14.Text = "Time"
            Ck_webService.Text = "Send Email by web service"
            Label24.Text = "Path upload file doctor guarantee (If left blank, it will close. Upload file)"
            Label25.Text = "Ex: C:\LanvaVia\DocumentSick      (It refers to the server storage.)"
            Label29.Text = "Set a warning date when the time expires."
            Label8.Text = "Set Date not recorded (days)"
            Label7.Text = "Set the date(Edit Shift) back to work."
            Label13.Text = "**Configure the named leave**"
            HasSendmailTime.Text = "Use scheduled email."

            ' All six reset buttons get the same caption.
            Button3.Text = "Reset"
            Button5.Text = "Reset"
            Button10.Text = "Reset"
            Button12.Text = "Reset"
            Button14.Text = "Reset"
            Button16.Text = "Reset"

        End If
    End Sub

    Private Sub frmSetConfigEmail_com_Leave(sender As System.Object, e As System.EventArgs) Handles Me.Leave
    End Sub
End Class
