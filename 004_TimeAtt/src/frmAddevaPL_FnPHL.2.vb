Imports System.Threading
Imports System.Web.Mail
Partial Public Class frmAddevaPL_FnPHL
    Inherits System.Windows.Forms.Form

    Dim autoname As String
    Public ds_ As DataSet

    Friend WithEvents GridEX4 As Janus.Windows.GridEX.GridEX
    Friend WithEvents numPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Returns True only when the send succeeds. A bad sender address returns False, but a missing
    ''' host or port throws to the caller.
    ''' </summary>
    Function Send_mail(ByVal mail_to As String) As Boolean
        Try
            ValidateEmailAddress(txtFrom)
        Catch ex As Exception
            txtFrom.Select(0, txtFrom.Text.Length)
            Me.erpEmailAddresses.SetError(txtFrom, ex.Message)
            ' Leaving here returns the Boolean default, False, without sending.
            Exit Function
        End Try
        ' compose body of mail
        Dim sb As New System.Text.StringBuilder
        sb.Append("The following email was sent to you from the Send Mail How-To sample application:")
        sb.Append(ControlChars.CrLf)
        sb.Append(ControlChars.CrLf)
        sb.Append("SUBJECT: ")
        sb.Append(Trim(txtSubject.Text))
        sb.Append(ControlChars.CrLf)
        sb.Append(ControlChars.CrLf)
        sb.Append("MESSAGE: ")
        sb.Append(Trim(txtBody.Text))
        sb.Append(ControlChars.CrLf)

        ' compose the mail message
        Dim mail As New MailMessage()
        With mail
            If txtHost.Text.Trim() = "" Then Throw New Exception("กรุณาใส่ " & "Host")
            ' SmtpServer is shared, so this host also applies to every later send in the process.
            SmtpMail.SmtpServer = txtHost.Text.Trim
            If numPort.Text.Trim = "" Then Throw New Exception("กรุณาใส่ " & "Port")
            ' The Text check only catches an empty box; the port itself comes from Value.
            .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", numPort.Value)
            ' Enable SMTP Authenticate
            If Not (txtUsername.Text.Trim = "") Then
                ' A value of 2 makes CDO send over the network port instead of a local pickup
                ' directory.
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", 2)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", txtUsername.Text.Trim)
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", txtPassword.Text.Trim)
            End If
            If chkSSL.Checked Then
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", "true")
            End If
            .From = txtFrom.Text.Trim
            .To = mail_to.Trim
            ' autoname is Nothing until assigned, and Nothing concatenates as an empty string.
            .Subject = txtSubject.Text.Trim & "" & autoname & ""
            .Body = sb.ToString()
            ' The combo item order must match MailPriority (Normal 0, Low 1, High 2).
            .Priority = cboPriority.SelectedIndex
        End With

        Try
            SmtpMail.Send(mail)
            Return True
        Catch ex As Exception
            ' The exception detail is discarded; callers only see False.
            Return False
        End Try
    End Function


#Region "ส่งอีเมล์ อีก เช็ค "

    Private Sub emailAddresses_Validated(ByVal sender As Object, _
    ByVal e As System.EventArgs)

        Me.erpEmailAddresses.SetError(CType(sender, TextBox), "")
    End Sub

    Private Sub emailAddresses_Validating(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs)

        Dim email As TextBox = CType(sender, TextBox)
        Try
            ValidateEmailAddress(email)
        Catch ex As Exception
            ' Cancelling keeps focus in the box until the address validates.
            e.Cancel = True
            email.Select(0, email.Text.Length)
            Me.erpEmailAddresses.SetError(email, ex.Message)
        End Try
    End Sub

#End Region

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' The export uses whichever grid the chkpl branch treats as active.
        If chkpl = "AKE" Then

            Dim oExport As New frmExportProcess
            ' A copy is needed because a DataTable can belong to only one DataSet.
            oExport.ds_.Tables.Add(ds_Table.Tables("Person").Copy())
            oExport.gdxExport = GridEX1
            Dim myCurrent As String = Globalization.CultureInfo.CurrentCulture.Name
            ' th-TH formats dates with the Thai Buddhist calendar, so en-US is used while the
            ' export dialog is open.
            If myCurrent = "th-TH" Then
                Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            End If
            oExport.ShowDialog()
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(myCurrent)
        Else
            Dim oExport As New frmExportProcess
            oExport.ds_.Tables.Add(ds_Table.Tables("Person").Copy())
            oExport.gdxExport = GridEX4
            Dim myCurrent As String = Globalization.CultureInfo.CurrentCulture.Name
            If myCurrent = "th-TH" Then
                Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            End If
            oExport.ShowDialog()
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(myCurrent)
        End If

    End Sub

    Private Sub เลอกทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles เลอกทงหมดToolStripMenuItem.Click
        If chkpl = "AKE" Then

            With GridEX1
                .MoveFirst()
                ' The loop sets the current row and then moves on, so it must start from
                ' MoveFirst. An empty grid runs zero times.
                For i As Integer = 0 To GridEX1.RowCount - 1
                    ' The ticked column's index differs between the two grids (19 here, 15 in
                    ' GridEX4).
                    .SetValue(19, True)
                    .MoveNext()
                Next
                ' This commits the edit still pending on the last row.
                .UpdateData()
            End With
        Else

            With GridEX4
                .MoveFirst()
                For i As Integer = 0 To GridEX4.RowCount - 1
                    .SetValue(15, True)
                    .MoveNext()
                Next
                .UpdateData()
            End With
        End If
    End Sub

    Private Sub ไมเลอกทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles ไมเลอกทงหมดToolStripMenuItem.Click
        If chkpl = "AKE" Then

            With GridEX1
                .MoveFirst()
                For i As Integer = 0 To GridEX1.RowCount - 1
                    .SetValue(19, False)
                    .MoveNext()
                Next
                .UpdateData()
            End With
        Else

            With GridEX4
                .MoveFirst()
                For i As Integer = 0 To GridEX4.RowCount - 1
                    .SetValue(15, False)
                    .MoveNext()
                Next
                .UpdateData()
            End With
        End If
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        Try
            ' While Column15 is ticked, Column16 is cleared and cannot be selected.
            If GridEX1.GetValue("Column15") = True Then
                GridEX1.RootTable.Columns("Column16").Selectable = False
                GridEX1.SetValue("Column16", "")
            Else
                GridEX1.RootTable.Columns("Column16").Selectable = True
            End If
        Catch ex As Exception
            ' If the read fails, Column16 is cleared and left selectable.
            GridEX1.SetValue("Column16", "")
            GridEX1.RootTable.Columns("Column16").Selectable = True
        End Try

    End Sub

End Class
