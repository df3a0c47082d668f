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
End Class
