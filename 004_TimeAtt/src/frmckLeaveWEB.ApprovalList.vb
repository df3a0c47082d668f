' Lists pending leave requests for a chosen range of start dates, lets HR tick each one as
' approved or refused, and writes those choices back to TAP_LeaveForm. When a date picker closes,
' LoadR builds a filter with getdate, runs CkAlert.WelnoVioLeave, and then reads
' CkAlert.ds_TabletmpLeave into the shared ds_Table for load_Data. The menu items and Button2 all
' work on the "TmpTime" table in ds_Table, so they do nothing until a list has been loaded. After
' saving, LoadRL reloads the list. TAP_LeaveFormByIdLeave reads approver names for one form into
' the "UserApp" table of the same ds_Table.
Imports Janus.Windows.GridEX
Imports TimeAtt.Common
Imports TimeAtt.CommonDB
Imports TimeAtt.Utility
Partial Public Class frmckLeaveWEB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LoadR and LoadRL set this to 1 once a list has been loaded.
    ''' </summary>
    Public ckxMain As Integer

    ''' <summary>
    ''' Reloads only when both dates are picked; otherwise the grid is left empty.
    ''' </summary>
    Public Sub LoadR()
        ' The grid is unbound first, so it shows nothing while the data is being replaced.
        grd_Detail.DataSource = Nothing

        ' _bathID holds the where-clause fragment from getdate, not an ID.
        Dim _bathID As String = getdate()
        If _bathID <> "" Then

            CkAlert.WelnoVioLeave(False, _bathID, 1, False)
            ' Read from CkAlert only after WelnoVioLeave has run for this period.
            ds_Table = CkAlert.ds_TabletmpLeave
            load_Data()

            ckxMain = 1
        End If
    End Sub
    ''' <summary>
    ''' Unlike LoadR, this always reloads: an empty filter is replaced with two spaces, so the load
    ''' still runs when no dates are picked.
    ''' </summary>
    Public Sub LoadRL()
        grd_Detail.DataSource = Nothing

        Dim _bathID As String = getdate()
        If _bathID = "" Then _bathID = "  "
        CkAlert.WelnoVioLeave(False, _bathID, 1, False)
        ds_Table = CkAlert.ds_TabletmpLeave
        load_Data()


        ckxMain = 1

    End Sub
    ''' <summary>
    ''' Closing either picker reloads, but getdate returns "" until both dates are set, so nothing
    ''' loads before that.
    ''' </summary>
    Private Sub ccbDateS_CloseUp(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                    Handles ccbDateS.CloseUp
        LoadR()
    End Sub

    Private Sub ccbDateE_CloseUp(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) _
                                    Handles ccbDateE.CloseUp
        LoadR()
    End Sub

    ''' <summary>
    ''' The leave-date filter for the pending list: leave forms starting between the two picked
    ''' dates, or "" while either date is empty.
    ''' </summary>
    Function getdate() As String
        getdate = ""
        ' Both dates are needed; the fragment starts with "and" so it can follow other conditions,
        ' e.g. " and ( TAP_LeaveForm.Leave_DateS between 'S' AND 'E' )" with each date passed
        ' through M_Num.ConvertDate.
        If ccbDateS.IsNullDate = False And ccbDateE.IsNullDate = False Then
            getdate = " and ( TAP_LeaveForm.Leave_DateS between '" & M_Num.ConvertDate(ccbDateS.Value) & "' AND  '" & M_Num.ConvertDate(ccbDateE.Value) & "' )  "
        End If
    End Function

    ''' <summary>
    ''' Marks every listed request as not approved (and so not approved at the same time).
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        ' TmpTime exists only after a load, so this does nothing before the first one.
        If Not ds_Table.Tables.Contains("TmpTime") Then Exit Sub
        For Each r As DataRow In ds_Table.Tables("TmpTime").Rows
            ' CkApp is cleared as well, so no row is left ticked both ways.
            r("CkNOApp") = True
            r("CkApp") = False
        Next
    End Sub

    ''' <summary>
    ''' Saves the ticked requests: CkApp approves ('A'), CkNOApp refuses ('N'), with the HR user and
    ''' time, as the other web approval windows save theirs; then the pending list is read again.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not ds_Table.Tables.Contains("TmpTime") Then Exit Sub
        ' The Try covers the whole loop, so an error on one row stops the rows after it from being
        ' saved.
        Dim c As New connExecute("")
        Try
            For Each r As DataRow In ds_Table.Tables("TmpTime").Rows
                ' Appending "" turns DBNull into "", so a null flag counts as false; a Boolean
                ' True becomes "True", which the lowercase test accepts.
                Dim app As Boolean = (r("CkApp") & "").ToLower = "true"
                ' Rows with neither tick are skipped and stay pending; if both are ticked, app
                ' wins and the row is saved as 'A'.
                If Not app And (r("CkNOApp") & "").ToLower <> "true" Then Continue For
                ' @u stores the user name, three spaces and the local time as text, while
                ' HR_approvedate takes the SQL server's getdate(), not the form's getdate
                ' function.
                c.ExecuteNonQuery("Update TAP_LeaveForm set Meno_AppHR1=@u, HR_approvedate=getdate(), Approve=@a Where ID_LeaveForm=@id", _
                    New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@u", LoginTime.L_User & "   " & Now), _
                    New SqlClient.SqlParameter("@a", If(app, "A", "N")), New SqlClient.SqlParameter("@id", r("ID_LeaveForm"))})
            Next
            MessageBox.Show(TMsg.บันทึกเสร็จเรียบร้อย, TMsg.ข้อความ, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(TMsg.ไม่สามารถบันทึกได้, TMsg.คำเตือน, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Runs after both success and failure, so the list is re-read from the database and any
        ' unsaved ticks are lost.
        LoadRL()
    End Sub

    ''' <summary>
    ''' Clears the not-approved mark on every listed request.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        ' Only the refusal tick is cleared; CkApp is left as it is.
        If Not ds_Table.Tables.Contains("TmpTime") Then Exit Sub
        For Each r As DataRow In ds_Table.Tables("TmpTime").Rows
            r("CkNOApp") = False
        Next
    End Sub

    ''' <summary>
    ''' The sender address must be filled and look like an e-mail address; otherwise focus stays in
    ''' the box and the error icon says why.
    ''' </summary>
    Private Sub txtFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFrom.Validating
        ' This handler is bound only to txtFrom, so the sender is always that TextBox.
        Dim txt As TextBox = sender
        If txt.TextLength = 0 Then
            e.Cancel = True
            erpEmailAddresses.SetError(txt, "Email address is a required field")
        ElseIf txt.Text.IndexOf(".") = -1 Or txt.Text.IndexOf("@") = -1 Then
            e.Cancel = True
            txt.Select(0, txt.Text.Length)
            erpEmailAddresses.SetError(txt, "E-mail address must be valid e-mail address format." & Chr(13) & "For example 'someone@microsoft.com'")
        Else
            ' An empty message removes the error icon.
            erpEmailAddresses.SetError(txt, "")
        End If
    End Sub

    ''' <summary>
    ''' Name of approver I (1 to 6) of leave form xID, as on the OT/leave approval screen; 0 gives
    ''' the names of all approvers.
    ''' </summary>
    Function TAP_LeaveFormByIdLeave(ByVal xID As String, ByVal I As Integer) As String
        Dim sqlStr As String
        Dim sqltable As String
        ' The Thai names have no isnull, so a missing approver gives NULL there, and the checks
        ' below read that as empty.
        sqlStr = "SELECT TAP_LeaveForm.* ,p1.FnameT + '  ' + p1.LnameT as P1NameT , isnull(p1.FnameE,'') + '  ' + isnull(p1.LnameE,'') as P1NameE " & _
        ",p2.FnameT + '  ' + p2.LnameT as P2NameT , isnull(p2.FnameE,'') + '  ' + isnull(p2.LnameE,'') as P2NameE " & _
        ",p3.FnameT + '  ' + p3.LnameT as p3NameT , isnull(p3.FnameE,'') + '  ' + isnull(p3.LnameE,'') as p3NameE " & _
        ",p4.FnameT + '  ' + p4.LnameT as p4NameT , isnull(p4.FnameE,'') + '  ' + isnull(p4.LnameE,'') as p4NameE " & _
        ",p5.FnameT + '  ' + p5.LnameT as p5NameT , isnull(p5.FnameE,'') + '  ' + isnull(p5.LnameE,'') as p5NameE " & _
        ",p6.FnameT + '  ' + p6.LnameT as p6NameT , isnull(p6.FnameE,'') + '  ' + isnull(p6.LnameE,'') as p6NameE "

        sqltable = " FROM TAP_LeaveForm left outer join pnt_person on tap_leaveform.personid = pnt_person.personid "

        ' Group 7 links the person's ID straight to TAM_ApproveLeaveCmb.cmbid; any other number
        ' picks a cmb table. For example, 3 joins pnm_cmb3 on pnt_person.cmb3id.
        Dim ApproveGroup = LoginTime.ApproveGrop
        If ApproveGroup = 7 Then
            sqltable &= " left outer join TAM_ApproveLeaveCmb on pnt_person.personid = TAM_ApproveLeaveCmb.cmbid "
        Else
            sqltable &= " left outer join pnm_cmb{0} on pnt_person.cmb{0}id = pnm_cmb{0}.cmb{0}id " _
                & " left outer join TAM_ApproveLeaveCmb on PNM_Cmb{0}.cmb{0}id = TAM_ApproveLeaveCmb.cmbid "
            ' Format fills all four {0} placeholders with the group number.
            sqltable = String.Format(sqltable, ApproveGroup)
        End If

        ' The companyid test sits in WHERE, so a form with no matching approval group in the
        ' person's company gives no row, and the function returns Nothing. The single quotes in
        ' xID are doubled so it stays inside its literal.
        sqltable &= " left outer join TAM_ApproveLeaveGroup on TAM_ApproveLeaveCmb.groupid = TAM_ApproveLeaveGroup.groupid " & _
                    " Left join PNT_Person as p1 on TAM_ApproveLeaveGroup.personid1 = p1.PersonID " & _
                    " Left join PNT_Person as p2 on TAM_ApproveLeaveGroup.personid2 = p2.PersonID " & _
                    " Left join PNT_Person as p3 on TAM_ApproveLeaveGroup.personid3 = p3.PersonID " & _
                    " Left join PNT_Person as p4 on TAM_ApproveLeaveGroup.personid4 = p4.PersonID " & _
                    " Left join PNT_Person as p5 on TAM_ApproveLeaveGroup.personid5 = p5.PersonID " & _
                    " Left join PNT_Person as p6 on TAM_ApproveLeaveGroup.personid6 = p6.PersonID " & _
                    " where TAM_ApproveLeaveGroup.companyid = PNT_Person.CompanyID and ID_LeaveForm = '" & Replace(xID & "", "'", "''") & "'"
        'for unAPP
        Try
            ' The first call has no UserApp table yet, so the error is ignored; clearing keeps
            ' rows from an earlier call out of the table.
            ds_Table.Tables("UserApp").Clear()
        Catch ex As Exception
        End Try
        da_Table.GetDataset(ds_Table, sqlStr & " " & sqltable, "UserApp", False)
        ' Only the first joined row is used.
        If ds_Table.Tables("UserApp").Rows.Count > 0 Then
            Dim ro = ds_Table.Tables("UserApp").Rows(0)
            ' I = 0 shows the names in a message box and then returns Nothing.
            If I = 0 Then
                If Lang = "T" Then
                    ' Approver 1 is always listed; the others appear only when their name is not
                    ' empty, and each entry is separated by vbCr.
                    sqltable = คนอนุมัติที่1 & ro("P1NameT") & vbCr
                    If ro("P2NameT") & "" <> "" Then sqltable &= คนอนุมัติที่2 & ro("P2NameT") & vbCr
                    If ro("P3NameT") & "" <> "" Then sqltable &= คนอนุมัติที่3 & ro("P3NameT") & vbCr
                    If ro("P4NameT") & "" <> "" Then sqltable &= คนอนุมัติที่4 & ro("P4NameT") & vbCr
                    If ro("P5NameT") & "" <> "" Then sqltable &= คนอนุมัติที่5 & ro("P5NameT") & vbCr
                    If ro("P6NameT") & "" <> "" Then sqltable &= คนอนุมัติที่6 & ro("P6NameT")
                Else
                    sqltable = คนอนุมัติที่1 & ro("P1NameE") & vbCr
                    If ro("P2NameE") & "" <> "" Then sqltable &= คนอนุมัติที่2 & ro("P2NameE") & vbCr
                    If ro("P3NameE") & "" <> "" Then sqltable &= คนอนุมัติที่3 & ro("P3NameE") & vbCr
                    If ro("P4NameE") & "" <> "" Then sqltable &= คนอนุมัติที่4 & ro("P4NameE") & vbCr
                    If ro("P5NameE") & "" <> "" Then sqltable &= คนอนุมัติที่5 & ro("P5NameE") & vbCr
                    If ro("P6NameE") & "" <> "" Then sqltable &= คนอนุมัติที่6 & ro("P6NameE")
                End If
                MessageBox.Show(sqltable, "ตรวจสอบการอนุมัติ / Check Approve", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If Lang = "T" Then
                    Select Case I
                        Case 1
                            Return ro("P1NameT") & ""
                        Case 2
                            Return ro("P2NameT") & ""
                        Case 3
                            Return ro("P3NameT") & ""
                        Case 4
                            Return ro("P4NameT") & ""
                        Case 5
                            Return ro("P5NameT") & ""
                        Case 6
                            Return ro("P6NameT") & ""
                    End Select
                Else
                    Select Case I
                        Case 1
                            Return ro("P1NameE") & ""
                        Case 2
                            Return ro("P2NameE") & ""
                        Case 3
                            Return ro("P3NameE") & ""
                        Case 4
                            Return ro("P4NameE") & ""
                        Case 5
                            Return ro("P5NameE") & ""
                        Case 6
                            Return ro("P6NameE") & ""
                    End Select
                End If
            End If
        End If
        Return Nothing
    End Function

    ' Approver captions for TAP_LeaveFormByIdLeave, in the language of the session.
    Private คนอนุมัติที่1 As String = If(Lang = "E", "Apporval 1  ", "คนอนุมัติที่ 1")
    Private คนอนุมัติที่2 As String = If(Lang = "E", "Apporval 2  ", "คนอนุมัติที่ 2")
    Private คนอนุมัติที่3 As String = If(Lang = "E", "Apporval 3  ", "คนอนุมัติที่ 3")
    Private คนอนุมัติที่4 As String = If(Lang = "E", "Apporval 4  ", "คนอนุมัติที่ 4")
    Private คนอนุมัติที่5 As String = If(Lang = "E", "Apporval 5  ", "คนอนุมัติที่ 5")
    Private คนอนุมัติที่6 As String = If(Lang = "E", "Apporval 6  ", "คนอนุมัติที่ 6")
End Class
