Imports Janus.Windows.GridEX
Imports TimeAtt.Common
Imports TimeAtt.CommonDB
Imports TimeAtt.Utility
Partial Public Class frmckLeaveWEB
    Inherits System.Windows.Forms.Form

    Public ckxMain As Integer

    Public Sub LoadR()
        grd_Detail.DataSource = Nothing

        Dim _bathID As String = getdate()
        ' When getdate returns empty, the grid stays cleared and ckxMain keeps its previous value.
        If _bathID <> "" Then

            CkAlert.WelnoVioLeave(False, _bathID, 1, False)
            ' Read from CkAlert only after WelnoVioLeave has run for this period.
            ds_Table = CkAlert.ds_TabletmpLeave
            load_Data()

            ckxMain = 1
        End If
    End Sub
    Public Sub LoadRL()
        grd_Detail.DataSource = Nothing

        Dim _bathID As String = getdate()
        ' An empty getdate result becomes two spaces, so unlike LoadR the fetch below always runs.
        If _bathID = "" Then _bathID = "  "
        CkAlert.WelnoVioLeave(False, _bathID, 1, False)
        ds_Table = CkAlert.ds_TabletmpLeave
        load_Data()


        ckxMain = 1

    End Sub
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
        If ccbDateS.IsNullDate = False And ccbDateE.IsNullDate = False Then
            getdate = " and ( TAP_LeaveForm.Leave_DateS between '" & M_Num.ConvertDate(ccbDateS.Value) & "' AND  '" & M_Num.ConvertDate(ccbDateE.Value) & "' )  "
        End If
    End Function

    ''' <summary>
    ''' Marks every listed request as not approved (and so not approved at the same time).
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        If Not ds_Table.Tables.Contains("TmpTime") Then Exit Sub
        For Each r As DataRow In ds_Table.Tables("TmpTime").Rows
            r("CkNOApp") = True
            r("CkApp") = False
        Next
    End Sub

    ''' <summary>
    ''' Clears the not-approved mark on every listed request.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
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
        Dim txt As TextBox = sender
        If txt.TextLength = 0 Then
            e.Cancel = True
            erpEmailAddresses.SetError(txt, "Email address is a required field")
        ElseIf txt.Text.IndexOf(".") = -1 Or txt.Text.IndexOf("@") = -1 Then
            e.Cancel = True
            txt.Select(0, txt.Text.Length)
            erpEmailAddresses.SetError(txt, "E-mail address must be valid e-mail address format." & Chr(13) & "For example 'someone@microsoft.com'")
        Else
            erpEmailAddresses.SetError(txt, "")
        End If
    End Sub
End Class
