' Sends notification mail from the SMTP settings typed on this form, and loads, ticks and exports
' the evaluation lists that the mail is built from. Each list loader (Evadata, Evadatacheckresign,
' EvadataAKE) builds one SQL query from chkpl, the range radio buttons and the period controls,
' clears the shared "Person" table in ds_Table and refills it through da_Table. The AKE list is
' bound to GridEX1, and every other list is bound to GridEX4. The export button and the select-all
' and clear-all menu items use chkpl in the same way to pick the grid, so they act on whatever a
' loader last put in the table. Send_mail checks the sender address with the same validator that
' the sender box runs on leaving focus.
Imports System.Threading
Imports System.Web.Mail
Partial Public Class frmAddevaPL_FnPHL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appended to every mail subject by Send_mail. While it is Nothing it joins as an empty
    ''' string, so the subject is only the typed text.
    ''' </summary>
    Dim autoname As String
    ''' <summary>
    ''' Public dataset that the form exposes. The loaders in this file fill ds_Table instead.
    ''' </summary>
    Public ds_ As New DataSet

    ''' <summary>
    ''' Grid for every list except AKE. Evadata and Evadatacheckresign bind it, and the export and
    ''' tick menus use it when chkpl is not "AKE".
    ''' </summary>
    Friend WithEvents GridEX4 As Janus.Windows.GridEX.GridEX
    ''' <summary>
    ''' Port field that Send_mail puts into the CDO configuration. Its Text is tested for blank, but
    ''' its Value is what is sent.
    ''' </summary>
    Friend WithEvents numPort As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' When checked, Send_mail adds the CDO field that turns on SSL for the connection.
    ''' </summary>
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When blank, no authentication fields are added and the password box is ignored.
    ''' </summary>
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its SelectedIndex is assigned straight to MailMessage.Priority, so the item order must match
    ''' the numbering of the MailPriority enum.
    ''' </summary>
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Sends one message to mail_to. It returns True only when SmtpMail.Send completes, and it
    ''' returns False on a bad sender address or a send failure. A blank host or port throws instead
    ''' of returning.
    ''' </summary>
    Function Send_mail(ByVal mail_to As String) As Boolean
        Try
            ' The sender address is checked first, so no message is built and no server setting
            ' changes for a bad sender.
            ValidateEmailAddress(txtFrom)
        Catch ex As Exception
            txtFrom.Select(0, txtFrom.Text.Length)
            Me.erpEmailAddresses.SetError(txtFrom, ex.Message)
            ' Exit Function leaves the result at the Boolean default, so a bad sender reads as
            ' False to the caller while the error icon explains why.
            Exit Function
        End Try
        ' compose body of mail
        Dim sb As New System.Text.StringBuilder
        ' The body is fixed text followed by the trimmed subject and message, each separated by
        ' blank lines (CrLf pairs).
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
            ' These checks throw outside any Try in this method, so the exception reaches the
            ' caller instead of turning into a False result.
            If txtHost.Text.Trim() = "" Then Throw New Exception("กรุณาใส่ " & "Host")
            ' SmtpServer is a shared property of SmtpMail, so the host set here stays in force for
            ' any later send in the process until it is set again.
            SmtpMail.SmtpServer = txtHost.Text.Trim
            ' Only the control text is tested. A NumericUpDown whose text was erased would
            ' otherwise send a stale Value.
            If numPort.Text.Trim = "" Then Throw New Exception("กรุณาใส่ " & "Port")
            ' The Fields collection passes CDO configuration settings by schema name. This one
            ' sets the server port from the numeric control.
            .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpserverport", numPort.Value)
            ' Enable SMTP Authenticate
            If Not (txtUsername.Text.Trim = "") Then
                ' Authentication fields are added only when a user name is given. The value 2
                ' selects sending over the network to the SMTP port in CDO, which is needed for
                ' the login fields to apply.
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusing", 2)
                ' The value "1" selects basic authentication with the user name and password that
                ' follow.
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate", "1")
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendusername", txtUsername.Text.Trim)
                ' The password is trimmed like the other boxes, so leading or trailing spaces in
                ' it are not sent.
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/sendpassword", txtPassword.Text.Trim)
            End If
            If chkSSL.Checked Then
                ' The SSL field is left out entirely when the box is unchecked, which means CDO
                ' uses its default of no SSL.
                .Fields.Add("http://schemas.microsoft.com/cdo/configuration/smtpusessl", "true")
            End If
            .From = txtFrom.Text.Trim
            ' mail_to is trimmed and used as the whole To string, so the caller decides whether it
            ' holds one address or several.
            .To = mail_to.Trim
            ' No separator is added: subject "Result" with autoname "E001  Name" gives "ResultE001
            ' Name". The empty-string concatenations change nothing.
            .Subject = txtSubject.Text.Trim & "" & autoname & ""
            .Body = sb.ToString()
            ' An unselected combo gives index -1, which is not a named MailPriority value.
            .Priority = cboPriority.SelectedIndex
        End With

        Try
            ' Any send failure is swallowed and reported only as False, so the exception detail
            ' never reaches the caller.
            SmtpMail.Send(mail)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


#Region "ส่งอีเมล์ อีก เช็ค "

    ''' <summary>
    ''' Runs only after Validating passes, and removes the error icon that an earlier failed check
    ''' left on the box.
    ''' </summary>
    Private Sub emailAddresses_Validated(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles txtFrom.Validated

        ' An empty message is how the error provider hides its icon for this control.
        Me.erpEmailAddresses.SetError(CType(sender, TextBox), "")
    End Sub

    ''' <summary>
    ''' Runs when the sender box loses focus, using the same check that Send_mail repeats before
    ''' sending.
    ''' </summary>
    Private Sub emailAddresses_Validating(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFrom.Validating

        Dim email As TextBox = CType(sender, TextBox)
        Try
            ValidateEmailAddress(email)
        Catch ex As Exception
            ' Cancelling keeps focus in the box until the address passes, so the user cannot tab
            ' away from an invalid sender.
            e.Cancel = True
            ' The whole text is selected so that typing replaces it at once.
            email.Select(0, email.Text.Length)
            Me.erpEmailAddresses.SetError(email, ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Opens the export dialog on a copy of the current "Person" list, using the grid that matches
    ''' chkpl for the column layout.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Nothing has been loaded yet, so there is nothing to export.
        If ds_Table.Tables("Person") Is Nothing Then Exit Sub
        ' AKE lists live in GridEX1 (see EvadataAKE), and every other kind lives in GridEX4.
        If chkpl = "AKE" Then

            Dim oExport As New frmExportProcess
            ' Copy gives the export form its own table, so the dialog neither shares rows with
            ' ds_Table nor breaks the rule that a DataTable may belong to only one DataSet.
            oExport.ds_.Tables.Add(ds_Table.Tables("Person").Copy())
            oExport.gdxExport = GridEX1
            ' The culture name is saved so that it can be restored after the dialog closes.
            Dim myCurrent As String = Globalization.CultureInfo.CurrentCulture.Name
            ' Only a Thai culture is switched. The thread uses en-US while the dialog runs, so
            ' values the export formats get en-US date and number conventions.
            If myCurrent = "th-TH" Then
                Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            End If
            ' ShowDialog blocks here, so the en-US culture covers the whole export.
            oExport.ShowDialog()
            ' The saved culture is restored by name, which also restores th-TH after the switch
            ' above.
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(myCurrent)
            ' Forms shown with ShowDialog are not disposed when they close, so the dialog is
            ' released here.
            oExport.Dispose()
        Else
            ' Same steps as the AKE branch, except that the export form gets GridEX4 as its layout
            ' source.
            Dim oExport As New frmExportProcess
            oExport.ds_.Tables.Add(ds_Table.Tables("Person").Copy())
            oExport.gdxExport = GridEX4
            Dim myCurrent As String = Globalization.CultureInfo.CurrentCulture.Name
            If myCurrent = "th-TH" Then
                Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            End If
            oExport.ShowDialog()
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(myCurrent)
            oExport.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Ticks every row of the visible list by walking the grid cursor from the first row to the
    ''' last.
    ''' </summary>
    Private Sub เลอกทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles เลอกทงหมดToolStripMenuItem.Click
        If chkpl = "AKE" Then

            ' AKE ticks go to column 19 of GridEX1, and other kinds go to column 15 of GridEX4, to
            ' match the layouts the loaders bind.
            With GridEX1
                ' SetValue writes to the current row, so the cursor must start at the top for the
                ' loop to reach every row.
                .MoveFirst()
                ' RowCount passes of SetValue and MoveNext visit each row once. With no rows the
                ' loop body never runs.
                For i As Integer = 0 To GridEX1.RowCount - 1
                    .SetValue(19, True)
                    .MoveNext()
                Next
                ' UpdateData commits the pending edits to the bound "Person" table, so code
                ' reading the DataTable sees the ticks.
                .UpdateData()
            End With
        Else

            ' Non-AKE lists tick column 15 of GridEX4 in the same walk-the-cursor way.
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

    ''' <summary>
    ''' Mirror of select-all: it walks every row and writes False into the same tick column for the
    ''' active grid, then commits.
    ''' </summary>
    Private Sub ไมเลอกทงหมดToolStripMenuItem_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles ไมเลอกทงหมดToolStripMenuItem.Click
        If chkpl = "AKE" Then

            With GridEX1
                .MoveFirst()
                For i As Integer = 0 To GridEX1.RowCount - 1
                    .SetValue(19, False)
                    .MoveNext()
                Next
                ' Commits the cleared ticks to the bound table in the same way as select-all does.
                .UpdateData()
            End With
        Else

            With GridEX4
                .MoveFirst()
                For i As Integer = 0 To GridEX4.RowCount - 1
                    .SetValue(15, False)
                    .MoveNext()
                Next
                ' The GridEX4 branch commits in the same way.
                .UpdateData()
            End With
        End If
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    ''' <summary>
    ''' Keeps Column16 usable only while Column15 of the current row is not True, and clears it when
    ''' Column15 is True.
    ''' </summary>
    Private Sub GridEX1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.SelectionChanged
        Try
            ' The comparison runs late-bound on the cell value, so a value that cannot be compared
            ' with True throws and lands in the Catch below.
            If GridEX1.GetValue("Column15") = True Then
                ' Making the column not selectable stops the user from entering a value that the
                ' line below would otherwise clear again.
                GridEX1.RootTable.Columns("Column16").Selectable = False
                ' Clearing the cell keeps the row from holding a Column16 value while Column15 is
                ' ticked.
                GridEX1.SetValue("Column16", "")
            Else
                ' Any other value of Column15 reopens Column16 without restoring what was cleared
                ' before.
                GridEX1.RootTable.Columns("Column16").Selectable = True
            End If
        Catch ex As Exception
            ' If the read fails, Column16 keeps its value and is left selectable.
            GridEX1.RootTable.Columns("Column16").Selectable = True
        End Try

    End Sub

    ''' <summary>
    ''' Builds the list query for the current kind (chkpl) and range choice, then reloads "Person"
    ''' and binds it to GridEX4. Email and autoid come from the person joined through
    ''' EVM_GroupDetail, and PersonCodeEMP and FnameTP1 come from the person joined through the
    ''' evaluation record.
    ''' </summary>
    Private Sub Evadata()


        Dim cmdText As String
        ' VB names are case-insensitive, so CMD and the cmd used below are one variable. It starts
        ' as Nothing and joins as an empty string when no range radio is checked.
        Dim CMD As String
        ' Single quotes are doubled because the number is placed inside a quoted SQL literal: 3'A
        ' becomes '3''A'.
        Dim evaNo As String = Replace(Txtno.Text, "'", "''")
        ' Val reads the leading number and gives 0 for empty or non-numeric text, so an unset
        ' month filters on mon_id = 0 and matches only rows stored with 0.
        Dim monId As Double = Val(ccmMonth.Value & "")
        Dim yeaId As Double = Val(cmbYear.Value & "")
        ' The group number becomes part of a column name: 3 gives PNT_Person_1.Cmb3ID. It is
        ' reduced through Val and CInt so that only digits reach the SQL text.
        Dim groupNo As Integer = CInt(Val(mcc_SelectGroup.Value & ""))
        ' PL lists load unticked (pt = 0) and leave out evaluations whose BlockOutPL is 1. They do
        ' not use the month, year or number.
        If chkpl = "PL" Then

            If rdb_All.Checked = True Then
                ' The full PL list with no range. It needs a set name, the evaluated person's
                ' surname, a Cmb2 name and both person codes.
                cmdText = "SELECT DISTINCT  cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
"                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonId " & _
"     FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
"                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
"                        EVM_SetEvolution RIGHT OUTER JOIN " & _
"                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
"                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
"                        PNM_Cmb3 RIGHT OUTER JOIN " & _
"                        PNM_Cmb4 RIGHT OUTER JOIN " & _
"                        PNT_Person LEFT OUTER JOIN " & _
"                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
"                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
"                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
"                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
"                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null  and  (EVM_PersonEvaluation.BlockOutPL = 0   " & _
" or EVM_PersonEvaluation.BlockOutPL is null )   and  PNT_Person_1.PersonCode  is not null and         PNT_Person.PersonCode  is not null ORDER BY autoid"
            Else
                ' Only one range applies. Cm1 wins when both radios are somehow checked, and with
                ' neither checked cmd stays Nothing.
                If rdb_Cm1.Checked = True Then
                    ' Numeric range on the chosen group column: group 2, from 5, to 9 gives "and
                    ' (PNT_Person_1.Cmb2ID between 5 and 9)". Both bounds go through Val, so blank
                    ' bounds become 0.
                    cmd = " and (PNT_Person_1.Cmb" & groupNo & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ")  and  (EVM_PersonEvaluation.BlockOutPL = 0   " & _
                        " or EVM_PersonEvaluation.BlockOutPL is null )  "

                ElseIf rdb_IDEmp.Checked = True Then
                    ' The code range compares strings, so 'E001' to 'E050' includes E010 but
                    ' ordering follows the database collation, not numeric value. Quotes in either
                    ' bound are doubled.
                    cmd = " and (PNT_Person_1.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "')  and  (EVM_PersonEvaluation.BlockOutPL = 0   " & _
                        " or EVM_PersonEvaluation.BlockOutPL is null )  "
                End If
                ' Same joins and null rules as the full PL list, with the range text spliced into
                ' the WHERE. FnameTP1 here starts with the evaluated person's code.
                cmdText = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
"    PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID" & _
" FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
"                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
"                        EVM_SetEvolution RIGHT OUTER JOIN " & _
"                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
"                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
"                        PNM_Cmb3 RIGHT OUTER JOIN " & _
"                        PNM_Cmb4 RIGHT OUTER JOIN " & _
"                        PNT_Person LEFT OUTER JOIN " & _
"                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
"                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
"                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
"                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
"                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID " & _
" where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & cmd & "  and  (EVM_PersonEvaluation.BlockOutPL = 0   " & _
" or EVM_PersonEvaluation.BlockOutPL is null )  and  PNT_Person_1.PersonCode  is not null and         PNT_Person.PersonCode  is not null   ORDER BY autoid"
            End If
        Else
            ' These are the non-PL kinds. QUAVITIX ignores period and number. The other kinds show
            ' only rows that reached the approval or sending stage for the chosen period and
            ' number, and those rows load already ticked (pt = 1).
            If rdb_All.Checked = True Then
                ' QUAVITIX skips the surname and Cmb2 null checks and instead drops sets flagged
                ' set_unup = 1.
                If chkpl = "QUAVITIX" Then
                    ' Rows load unticked, and pt is the last selected column here.
                    cmdText = "SELECT DISTINCT     EVM_PersonEvaluation.pev_id   ,    PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
"                     PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, EVM_PersonEvaluation.PersonID, CAST(0 AS bit)   " & _
"                    AS pt  FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
"                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
"                       EVM_SetEvolution RIGHT OUTER JOIN " & _
"                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
"                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
"                        PNM_Cmb3 RIGHT OUTER JOIN " & _
"                        PNM_Cmb4 RIGHT OUTER JOIN " & _
"                        PNT_Person LEFT OUTER JOIN " & _
"                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
"                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
"                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
"                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
"                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where EVM_SetEvolution.set_name is not null and  EVM_SetEvolution.set_unup  <> 1   and  PNT_Person_1.PersonCode  is not null and         PNT_Person.PersonCode  is not null  ORDER BY autoid"
                Else
                    ' CheckBox6 chooses between two stage tests. Checked uses the HR-approval or
                    ' "sent" filters, and unchecked uses the acceptance or sendtoper4 = 1 filters.
                    If CheckBox6.Checked = True Then
                        ' PHL lists select SETink1 to SETink3, and the other kinds select
                        ' fn_point1 to fn_point3, so the grid columns differ by kind.
                        If chkpl = "PHL" Then
                            ' PHL, CheckBox6 checked. The evaluated person needs per1HRProve = 1
                            ' in this period and number, and the EVM_GroupDetail person must be
                            ' the evaluator (mev_evl) of an approved record with all three SETink
                            ' values filled.
                            cmdText = "SELECT DISTINCT                    PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, " & _
                         "  EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.SETink1, EVP_MainEvolution.SETink2, EVP_MainEvolution.SETink3,EVP_MainEvolution.mev_code ,    EVP_MainEvolution.HRProve     ,  EVP_MainEvolution.HRReason ,EVM_PersonEvaluation.per1" & _
                         " FROM            EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                    " PNT_Person LEFT OUTER JOIN " & _
                             "                       PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                          "                      EVM_GroupDetail RIGHT OUTER JOIN " & _
                           "                     EVP_MainEvolution LEFT OUTER JOIN " & _
                          "                       EVM_PersonEvaluation ON EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND " & _
                          "                        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                       PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "WHERE    (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  PNT_Person_1.PersonCode is not null and  EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID  IN " & _
                    "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and EVP_MainEvolution.per1HRProve = 1) and EVM_GroupDetail.PersonID  in ( SELECT     mev_evl  " & _
            "                        FROM          EVP_MainEvolution  " & _
            "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.per1HRProve = 1 and PNT_Person_1.PersonCode is not null   and EVP_MainEvolution.SETink1 is not null and EVP_MainEvolution.SETink2 is not null and EVP_MainEvolution.SETink3 is not null  )   " & _
            " )ORDER BY autoid"
                        Else
                            ' Other kinds, CheckBox6 checked. Any main record in the period
                            ' qualifies the evaluated person, while the evaluator side needs
                            ' sendtoper4 not null and all three fn_point values filled.
                            cmdText = "SELECT DISTINCT                    PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT +  '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, " & _
                         "  EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.fn_point1, EVP_MainEvolution.fn_point2, EVP_MainEvolution.fn_point3,EVP_MainEvolution.mev_code ,    EVP_MainEvolution.HRProve     ,  EVP_MainEvolution.HRReason ,EVM_PersonEvaluation.per1" & _
                         " FROM            EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                    " PNT_Person LEFT OUTER JOIN " & _
                             "                       PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                          "                      EVM_GroupDetail RIGHT OUTER JOIN " & _
                           "                     EVP_MainEvolution LEFT OUTER JOIN " & _
                          "                       EVM_PersonEvaluation ON EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND " & _
                          "                        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                       PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "WHERE    (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  PNT_Person_1.PersonCode is not null and  EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID  IN " & _
                    "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ")) and EVM_GroupDetail.PersonID  in ( SELECT     mev_evl  " & _
            "                        FROM          EVP_MainEvolution  " & _
            "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.sendtoper4 IS not NULl and PNT_Person_1.PersonCode is not null   and EVP_MainEvolution.fn_point1 is not null and EVP_MainEvolution.fn_point2 is not null and EVP_MainEvolution.fn_point3 is not null  )   " & _
            " )ORDER BY autoid"
                        End If
                    Else
                        ' With CheckBox6 unchecked, PHL keys on employee acceptance and the other
                        ' kinds key on sendtoper4 = 1.
                        If chkpl = "PHL" Then
                            ' PHL, CheckBox6 unchecked. Both subqueries require UserAcepttoAll = 1
                            ' for this month, year and number, and the evaluator side also needs
                            ' the three SETink values.
                            cmdText = "SELECT DISTINCT                    PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                     "    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, " & _
                     "  EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.SETink1, EVP_MainEvolution.SETink2, EVP_MainEvolution.SETink3,EVP_MainEvolution.mev_code ,    EVP_MainEvolution.HRProve     ,  EVP_MainEvolution.HRReason ,EVM_PersonEvaluation.per1" & _
                     " FROM            EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                " PNT_Person LEFT OUTER JOIN " & _
                         "                       PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                         "                        EVM_GroupDetail RIGHT OUTER JOIN " & _
                         "                        EVP_MainEvolution LEFT OUTER JOIN " & _
                           "                     EVM_PersonEvaluation ON EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND " & _
                         "                        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                       PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "WHERE    (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  PNT_Person_1.PersonCode is not null and  EVM_SetEvolution.set_name is not null and   (EVM_PersonEvaluation.PersonID  IN " & _
                    "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ")" & _
                     "and  EVP_MainEvolution.UserAcepttoAll = 1 )" & _
                     " and EVM_GroupDetail.PersonID  in ( SELECT     mev_evl  " & _
        "                        FROM          EVP_MainEvolution  " & _
        "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.UserAcepttoAll = 1 and PNT_Person_1.PersonCode is not null   and EVP_MainEvolution.SETink1 is not null and EVP_MainEvolution.SETink2 is not null and EVP_MainEvolution.SETink3 is not null  )   " & _
        " )ORDER BY autoid"
                        Else
                            ' Other kinds, CheckBox6 unchecked. sendtoper4 = 1 is required on the
                            ' joined record and in both subqueries, plus the three fn_point values
                            ' on the evaluator side.
                            cmdText = "SELECT DISTINCT                    PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP,PNT_Person_1.PersonCode + ' ' + PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                         "    PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVM_PersonEvaluation.PersonID, CAST(1 AS bit) AS pt, " & _
                         "  EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.fn_point1, EVP_MainEvolution.fn_point2, EVP_MainEvolution.fn_point3,EVP_MainEvolution.mev_code ,    EVP_MainEvolution.HRProve     ,  EVP_MainEvolution.HRReason ,EVM_PersonEvaluation.per1" & _
                         " FROM            EVM_SetEvolution RIGHT OUTER JOIN " & _
                                                    " PNT_Person LEFT OUTER JOIN " & _
                             "                       PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID RIGHT OUTER JOIN " & _
                          "                      EVM_GroupDetail RIGHT OUTER JOIN " & _
                           "                     EVP_MainEvolution LEFT OUTER JOIN " & _
                          "                       EVM_PersonEvaluation ON EVP_MainEvolution.PersonID = EVM_PersonEvaluation.PersonID ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND " & _
                          "                        EVM_GroupDetail.grd_id = EVM_PersonEvaluation.grd_id ON PNT_Person.PersonID = EVM_GroupDetail.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id LEFT OUTER JOIN " & _
                          "                        PNT_Person AS PNT_Person_1 LEFT OUTER JOIN " & _
                         "                       PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID ON EVM_PersonEvaluation.PersonID = PNT_Person_1.PersonID " & _
                         "WHERE    (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  PNT_Person_1.PersonCode is not null and  EVM_SetEvolution.set_name is not null and  EVP_MainEvolution.sendtoper4 = 1 and   (EVM_PersonEvaluation.PersonID  IN " & _
                    "                         (SELECT     PersonID " & _
                     "                           FROM          EVP_MainEvolution " & _
                     "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.sendtoper4 = 1) and EVM_GroupDetail.PersonID  in ( SELECT     mev_evl  " & _
        "                        FROM          EVP_MainEvolution  " & _
        "                          WHERE      (mon_id = " & monId & ") AND (mev_no = '" & evaNo & "') AND (yea_id = " & yeaId & ") and  EVP_MainEvolution.sendtoper4 = 1 and PNT_Person_1.PersonCode is not null   and EVP_MainEvolution.fn_point1 is not null and EVP_MainEvolution.fn_point2 is not null and EVP_MainEvolution.fn_point3 is not null  )   " & _
        " )ORDER BY autoid"
                        End If
                    End If
                End If

            Else
                ' Range lists for every non-PL kind, including QUAVITIX and PHL, share one query.
                ' It has no period, number or stage condition, and no BlockOutPL test.
                If rdb_Cm1.Checked = True Then
                    ' Same shape as the PL range, but without the BlockOutPL condition.
                    cmd = " and (PNT_Person_1.Cmb" & groupNo & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "

                ElseIf rdb_IDEmp.Checked = True Then
                    ' Code range with doubled quotes, as in the PL branch.
                    cmd = " and (PNT_Person_1.PersonCode between '" & Replace(Trim(mccS_Emp.Text & ""), "'", "''") & "' and '" & Replace(Trim(mccE_Emp.Text & ""), "'", "''") & "') "
                End If
                ' Rows from this generic range query load unticked (pt = 0), unlike the stage
                ' lists above, which load ticked.
                cmdText = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
"                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
"                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID" & _
" FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
"                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
"                        EVM_SetEvolution RIGHT OUTER JOIN " & _
"                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
"                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
"                        PNM_Cmb3 RIGHT OUTER JOIN " & _
"                        PNM_Cmb4 RIGHT OUTER JOIN " & _
"                        PNT_Person LEFT OUTER JOIN " & _
"                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
"                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
"                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
"                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
"                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID " & _
" where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & cmd & "  and  PNT_Person_1.PersonCode  is not null and         PNT_Person.PersonCode  is not null  ORDER BY autoid"
            End If
        End If


        Try
            ' The table may not exist before the first load, so the failed lookup is swallowed.
            ' Clearing gives the new query an empty table to fill.
            Me.ds_Table.Tables("Person").Clear()
        Catch ex As Exception

        End Try
        Try

            ' da_Table.GetDataset receives the dataset, the query and the table name "Person". Any
            ' failure is swallowed with no message, and the grid shows whatever the table then
            ' holds.
            da_Table.GetDataset(Me.ds_Table, cmdText, "Person", False)
            ' Rebinding points GridEX4 at the "Person" table, which holds the rows of this query.
            GridEX4.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same lists as Evadata, limited to rows where both the evaluated person and the
    ''' EVM_GroupDetail person have ResignStatus = 1. It never filters by month, year or number, and
    ''' rows load unticked.
    ''' </summary>
    Private Sub Evadatacheckresign()
        Dim strCommand As String

        ' PL keeps the BlockOutPL condition, and the other kinds do not.
        If chkpl = "PL" Then
            If rdb_All.Checked = True Then
                ' pev_id is selected twice in this PL query, so the resulting table carries a
                ' second column for it.
                strCommand = "SELECT DISTINCT  cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonId  ,EVM_PersonEvaluation.pev_id " & _
                                    "    FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
                                    "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                                    "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                        PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                                    "                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
                                    "                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1) ORDER BY autoid"
            Else
                ' strSelect stays Nothing when neither radio is checked, which leaves only the
                ' conditions built into the main query.
                Dim strSelect As String

                If rdb_Cm1.Checked = True Then
                    ' The group value is spliced in raw, not through Val as in Evadata: group 4
                    ' gives Cmb4ID, and a blank value gives "CmbID".
                    strSelect = " and (PNT_Person_1.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ")  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  "
                ElseIf rdb_IDEmp.Checked = True Then
                    ' Code range with doubled quotes, followed by the same BlockOutPL and resign
                    ' conditions that the main query repeats.
                    strSelect = " and (PNT_Person_1.PersonCode between '" & Trim(Me.mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(Me.mccE_Emp.Text & "").Replace("'", "''") & "')  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  "
                End If
                ' The main WHERE repeats the BlockOutPL and resign tests, so they apply even when
                ' strSelect is Nothing.
                strCommand = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
                                    "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                                    "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                        PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                                    "                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
                                    "                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & strSelect & "  and  (EVM_PersonEvaluation.BlockOutPL = 0    or EVM_PersonEvaluation.BlockOutPL is null ) and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  ORDER BY autoid"
            End If
        Else
            ' Non-PL lists drop the BlockOutPL test. The full list keys on set_unup <> 1, as the
            ' QUAVITIX list does in Evadata.
            If rdb_All.Checked = True Then
                ' The full non-PL resign list skips the surname and Cmb2 null checks and puts pt
                ' last.
                strCommand = "SELECT DISTINCT      EVM_PersonEvaluation.pev_id ,   PNM_Cmb2.Cmb2NameT,              EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, EVM_PersonEvaluation.PersonID, CAST(0 AS bit) " & _
                                    "                      AS pt FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
                                    "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                                    "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                        PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                                    "                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
                                    "                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where EVM_SetEvolution.set_name is not null and  EVM_SetEvolution.set_unup  <> 1   and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1) ORDER BY autoid"
            Else
                ' As in the PL branch, strSelect stays Nothing without a checked radio.
                Dim strSelect As String

                If rdb_Cm1.Checked = True Then
                    ' In the non-PL range query, the resign conditions exist only inside
                    ' strSelect, so with neither radio checked they do not apply.
                    strSelect = " and (PNT_Person_1.Cmb" & Me.mcc_SelectGroup.Value & "ID between " & Val(Me.mccS_Cm1.Value & "") & " and " & Val(Me.mccE_Cm1.Value & "") & ") and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  "
                ElseIf rdb_IDEmp.Checked = True Then
                    ' Code range with doubled quotes, followed by the resign conditions.
                    strSelect = " and (PNT_Person_1.PersonCode between '" & Trim(Me.mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(Me.mccE_Emp.Text & "").Replace("'", "''") & "') and      PNT_Person_1.ResignStatus  = 1     and (PNT_Person.ResignStatus =1)  "
                End If
                ' This main query adds no resign test of its own, unlike the full-list queries
                ' above.
                strCommand = "SELECT DISTINCT   cast(0 as bit) as pt ,  EVM_PersonEvaluation.pev_id,    PNM_Cmb2.Cmb2NameT          ,     EVM_PersonEvaluation.grd_id, PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, " & _
                                    "                      PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
                                    "                      PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNT_Person.PersonID FROM            PNM_Cmb2 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person AS PNT_Person_1 ON PNM_Cmb2.Cmb2ID = PNT_Person_1.Cmb2ID RIGHT OUTER JOIN " & _
                                    "                        EVM_SetEvolution RIGHT OUTER JOIN " & _
                                    "                      EVM_PersonEvaluation LEFT OUTER JOIN " & _
                                    "                        EVM_GroupDetail ON EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb3 RIGHT OUTER JOIN " & _
                                    "                        PNM_Cmb4 RIGHT OUTER JOIN " & _
                                    "                        PNT_Person LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb6 ON PNT_Person.cmb6ID = PNM_Cmb6.cmb6ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb5 ON PNT_Person.Cmb5ID = PNM_Cmb5.Cmb5ID ON PNM_Cmb4.Cmb4ID = PNT_Person.Cmb4ID ON PNM_Cmb3.Cmb3ID = PNT_Person.Cmb3ID LEFT OUTER JOIN " & _
                                    "                        PNM_Cmb1 ON PNT_Person.Cmb1ID = PNM_Cmb1.Cmb1ID LEFT OUTER JOIN " & _
                                    "                        PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID ON EVM_GroupDetail.PersonID = PNT_Person.PersonID ON EVM_SetEvolution.set_id = EVM_GroupDetail.set_id ON " & _
                                    "                         PNT_Person_1.PersonID = EVM_PersonEvaluation.PersonID where  EVM_SetEvolution.set_name is not null and PNT_Person_1.LnameT is not null and  PNM_Cmb2.Cmb2NameT is not null " & strSelect & " ORDER BY autoid"
            End If
        End If

        Try
            ' The table is emptied before reloading, and the error is swallowed when it does not
            ' exist yet.
            ds_Table.Tables("Person").Clear()  ' Clear table before filling
        Catch ex As Exception
        End Try
        Try
            ' The load follows the same swallow-on-error pattern as Evadata, so a failed query
            ' gives no message.
            da_Table.GetDataset(ds_Table, strCommand, "Person", False)
            ' Resign lists also show in GridEX4, so the export and tick menus treat them like any
            ' other non-AKE list.
            GridEX4.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The AKE approval list: the round's evaluations the employee has accepted (UserAcepttoAll = 1),
    ''' in the range the radio buttons choose. HRProve (the approval tick, column 19) and HRReason
    ''' are what the confirm button reads back, keyed by mev_code.
    ''' </summary>
    Private Sub EvadataAKE()
        ' Starts empty so that, with no range radio checked, nothing extra is added to the query.
        Dim strSelect As String = ""
        ' The group number goes through Val here: group 2, from 1, to 3 gives "Cmb2ID between 1
        ' and 3".
        If rdb_Cm1.Checked = True Then
            strSelect = " and (PNT_Person_1.Cmb" & Val(mcc_SelectGroup.Value & "") & "ID between " & Val(mccS_Cm1.Value & "") & " and " & Val(mccE_Cm1.Value & "") & ") "
        ElseIf rdb_IDEmp.Checked = True Then
            strSelect = " and (PNT_Person_1.PersonCode between '" & Trim(mccS_Emp.Text & "").Replace("'", "''") & "' and '" & Trim(mccE_Emp.Text & "").Replace("'", "''") & "') "
        End If
        ' Driven from EVP_MainEvolution, so only existing main records for the chosen month, year
        ' and number can appear. The evaluated person comes from PersonID and the PNT_Person row
        ' from mev_evl. EVM_GroupDetail is matched on both mev_evl and set_id so that
        ' EVM_PersonEvaluation can supply per1 to per3.
        Dim cmdText As String = "SELECT DISTINCT PNT_PersonDetail.Email, PNT_Person.PersonCode, PNT_Person_1.PersonCode AS PersonCodeEMP, PNT_Person_1.FnameT + '  ' + PNT_Person_1.LnameT AS FnameTP1, EVM_SetEvolution.set_name, " & _
            " PNT_Person.PersonCode + '  ' + PNT_Person.FnameT + '  ' + PNT_Person.LnameT AS autoid, PNM_Cmb2.Cmb2NameT, EVP_MainEvolution.PersonID, CAST(1 AS bit) AS pt, " & _
            " EVP_MainEvolution.Grade_Name, EVP_MainEvolution.Finalpoint, EVP_MainEvolution.fn_point1, EVP_MainEvolution.fn_point2, EVP_MainEvolution.fn_point3, EVP_MainEvolution.mev_code, " & _
            " EVM_PersonEvaluation.per1, EVM_PersonEvaluation.per2, EVM_PersonEvaluation.per3, EVP_MainEvolution.UserAcepttoAll, EVP_MainEvolution.HRProve, EVP_MainEvolution.HRReason " & _
            " FROM EVP_MainEvolution LEFT OUTER JOIN PNT_Person AS PNT_Person_1 ON EVP_MainEvolution.PersonID = PNT_Person_1.PersonID " & _
            " LEFT OUTER JOIN PNT_Person ON EVP_MainEvolution.mev_evl = PNT_Person.PersonID " & _
            " LEFT OUTER JOIN PNT_PersonDetail ON PNT_Person.PersonID = PNT_PersonDetail.PersonID " & _
            " LEFT OUTER JOIN PNM_Cmb2 ON PNT_Person_1.Cmb2ID = PNM_Cmb2.Cmb2ID " & _
            " LEFT OUTER JOIN EVM_SetEvolution ON EVP_MainEvolution.set_id = EVM_SetEvolution.set_id " & _
            " LEFT OUTER JOIN EVM_GroupDetail ON EVM_GroupDetail.PersonID = EVP_MainEvolution.mev_evl AND EVM_GroupDetail.set_id = EVP_MainEvolution.set_id " & _
            " LEFT OUTER JOIN EVM_PersonEvaluation ON EVM_PersonEvaluation.PersonID = EVP_MainEvolution.PersonID AND EVM_PersonEvaluation.grd_id = EVM_GroupDetail.grd_id " & _
            " WHERE (EVP_MainEvolution.mon_id = " & Val(ccmMonth.Value & "") & ") AND (EVP_MainEvolution.mev_no = '" & Replace(Txtno.Text, "'", "''") & "') AND (EVP_MainEvolution.yea_id = " & Val(cmbYear.Value & "") & ") " & _
            " and EVP_MainEvolution.UserAcepttoAll = 1 and PNT_Person_1.PersonCode is not null " & strSelect & " ORDER BY autoid"
        Try
            ' The table is emptied first, and the error is swallowed when it does not exist yet.
            ds_Table.Tables("Person").Clear()
        Catch ex As Exception
        End Try
        Try
            ' Loads into the same "Person" table that the GridEX4 lists use, so switching kinds
            ' replaces the rows either grid was showing.
            da_Table.GetDataset(ds_Table, cmdText, "Person", False)
            ' AKE binds GridEX1, matching the grid that Button8 and the tick menus pick when chkpl
            ' is "AKE".
            GridEX1.DataSource = ds_Table.Tables("Person")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reports a bad address by throwing an Exception whose message the callers show in the error
    ''' provider. It never returns a result.
    ''' </summary>
    Private Sub ValidateEmailAddress(ByVal txt As TextBox)
        ' must have value
        If txt.TextLength = 0 Then
            ' An empty box fails before the format test, so the user sees the required-field
            ' message.
            Throw New Exception("Email address is a required field")
        End If
        ' The format test needs only a "." and an "@" anywhere in the text: "a.b@c" passes,
        ' "user@host" fails for lack of a dot, and their order is not checked.
        If txt.Text.IndexOf(".") = -1 Or _
            txt.Text.IndexOf("@") = -1 Then
            ' Chr(13) splits the message onto two lines in the error provider tooltip.
            Throw New Exception("E-mail address must be valid e-mail address format." & Chr(13) & "For example 'someone@microsoft.com'")
        End If

    End Sub
End Class
