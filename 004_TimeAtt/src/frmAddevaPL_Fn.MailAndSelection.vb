' Sends a notification email through System.Web.Mail and handles row selection and export for two
' grids on the form. Send_mail checks the sender address, builds a plain-text body from the
' subject and message boxes, and sets the SMTP server, port, login and SSL options from form
' controls before sending. The chkpl field decides whether GridEX1 or GridEX4 is used by the
' export, select-all and clear-all handlers. The Validating and Validated handlers share
' erpEmailAddresses with Send_mail to show and clear address errors.
Imports System.Data.SqlClient
Imports System.Web.Mail
Imports System.Windows.Forms
Partial Public Class frmAddevaPL_Fn
    Inherits System.Windows.Forms.Form

    Public Function Send_mail(ByVal mail_to As String) As Boolean
        Dim strMail As New Text.StringBuilder()
        Try
            ' If the sender address is invalid, the error is shown next to txtFrom and the
            ' function exits without setting a result, so it returns False.
            ValidateEmailAddress(txtFrom)
        Catch ex As Exception
            txtFrom.Select(0, txtFrom.Text.Length)
            erpEmailAddresses.SetError(txtFrom, ex.Message)
            Exit Function
        End Try

        strMail.Append("The following email was sent to you from the Send Mail How-To sample application:")
        strMail.Append(ControlChars.CrLf)
        strMail.Append(ControlChars.CrLf)
        strMail.Append("SUBJECT: ")
        strMail.Append(Trim(txtSubject.Text))
        strMail.Append(ControlChars.CrLf)
        strMail.Append(ControlChars.CrLf)
        strMail.Append("MESSAGE: ")
        strMail.Append(Trim(txtBody.Text))
        strMail.Append(ControlChars.CrLf)

        Dim objMessage As New System.Web.Mail.MailMessage()
        With objMessage
            ' An empty host or port throws here, outside any Try block, so the exception reaches
            ' the caller instead of producing a False result.
            If txtHost.Text.Trim = "" Then Throw New Exception("กรุณาใส่ Host")
            SmtpMail.SmtpServer = txtHost.Text.Trim
            If numPort.Text.Trim = "" Then Throw New Exception("กรุณาใส่ Port")
            .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", numPort.Value)

            ' The login fields are added only when a username is given, so an empty username sends
            ' without SMTP authentication.
            If txtUsername.Text.Trim <> "" Then
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", 2)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", txtUsername.Text.Trim)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", txtPassword.Text.Trim)
            End If

            If chkSSL.Checked = True Then .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", "true")

            .From = txtFrom.Text.Trim
            .To = mail_to.Trim
            .Subject = txtSubject.Text.Trim & " โดย " & autoname & ""
            .Body = strMail.ToString
            ' The cast relies on the order of the combo items matching the MailPriority values:
            ' index 0 gives Normal, 1 gives Low and 2 gives High.
            .Priority = CType(cboPriority.SelectedIndex, MailPriority)
        End With
        ' Any failure during sending is caught and turned into a False result, and the exception
        ' details are discarded.
        Try
            SmtpMail.Send(objMessage)
            Send_mail = True
        Catch eSend As Exception
            Send_mail = False
        End Try


    End Function


    Private Sub emailAddresses_Validated( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs _
    )

        ' Runs only after Validating succeeds, so clearing the error here removes the message set
        ' on an earlier failed attempt.
        erpEmailAddresses.SetError(CType(sender, TextBox), "")
    End Sub

    Private Sub emailAddresses_Validating( _
        ByVal sender As System.Object, _
        ByVal e As System.ComponentModel.CancelEventArgs _
    )

        Dim txtEmailAddresses As TextBox = CType(sender, TextBox)
        Try
            ValidateEmailAddress(txtEmailAddresses)
        Catch ex As Exception
            ' Setting Cancel keeps focus in the box and selects its text, so the user cannot leave
            ' until the address passes ValidateEmailAddress.
            e.Cancel = True
            txtEmailAddresses.Select(0, txtEmailAddresses.Text.Length)
            erpEmailAddresses.SetError(txtEmailAddresses, ex.Message)
        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If chkpl = "AKE" Then
            Dim frm As New frmExportProcess
            ' The export form gets a copy of the Person table, so changes it makes do not reach
            ' ds_Table.
            frm.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
            frm.gdxExport = GridEX1

            Dim cultureName As String = System.Globalization.CultureInfo.CurrentCulture.Name
            ' Under th-TH the thread is switched to en-US while the export dialog is open, which
            ' avoids the Thai Buddhist calendar in date formatting, and the saved culture is
            ' restored after the dialog closes.
            If cultureName = "th-TH" Then
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            End If
            frm.ShowDialog()
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(cultureName)
            frm.Dispose()
        Else
            Dim frm As New frmExportProcess
            frm.ds_.Tables.Add(ds_Table.Tables("Person").Copy)
            frm.gdxExport = GridEX4

            Dim cultureName As String = System.Globalization.CultureInfo.CurrentCulture.Name
            If cultureName = "th-TH" Then
                System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            End If
            frm.ShowDialog()
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(cultureName)
            frm.Dispose()
        End If


    End Sub
    Private Sub เลอกทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles เลอกทงหมดToolStripMenuItem.Click
        If chkpl = "AKE" Then
            GridEX1.MoveFirst()
            ' Walks the grid once per row from the first row, setting the column at index 19 on
            ' the current row before moving on, and UpdateData then commits the edits. An empty
            ' grid skips the loop.
            For row As Integer = 0 To GridEX1.RowCount - 1
                GridEX1.SetValue(19, True)
                GridEX1.MoveNext()
            Next
            GridEX1.UpdateData()
        Else
            GridEX4.MoveFirst()
            For row As Integer = 0 To GridEX4.RowCount - 1
                GridEX4.SetValue(15, True)
                GridEX4.MoveNext()
            Next
            GridEX4.UpdateData()
        End If
    End Sub

    Private Sub ไมเลอกทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ไมเลอกทงหมดToolStripMenuItem.Click
        If chkpl = "AKE" Then
            GridEX1.MoveFirst()
            ' Mirrors the select-all handler but writes False, using index 19 for GridEX1 and
            ' index 15 for GridEX4.
            For row As Integer = 0 To GridEX1.RowCount - 1
                GridEX1.SetValue(19, False)
                GridEX1.MoveNext()
            Next
            GridEX1.UpdateData()
        Else
            GridEX4.MoveFirst()
            For row As Integer = 0 To GridEX4.RowCount - 1
                GridEX4.SetValue(15, False)
                GridEX4.MoveNext()
            Next
            GridEX4.UpdateData()
        End If
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        Try
            ' Object.Equals returns False for Nothing or a non-Boolean value, so in that case
            ' Column16 stays selectable. When Column15 is True, Column16 is cleared and locked.
            If Object.Equals(GridEX1.GetValue("Column15"), True) Then
                GridEX1.RootTable.Columns("Column16").Selectable = False
                GridEX1.SetValue("Column16", "")
            Else
                GridEX1.RootTable.Columns("Column16").Selectable = True
            End If
        Catch ex As Exception
            ' If reading or setting the columns fails, Column16 is cleared and made selectable
            ' again, so the row is never left locked.
            GridEX1.SetValue("Column16", "")
            GridEX1.RootTable.Columns("Column16").Selectable = True
        End Try

    End Sub
End Class
